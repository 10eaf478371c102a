// The typed data set's table adapters. Each one runs
// the stored procedure of its name (db/004_ImprimeMapaDeHorarioDelProfesor.sql) on the connection the
// form gives it.
using System.Data;
using System.Data.SqlClient;

namespace ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters
{
    /// <summary>
    /// Base class for every adapter below. Each instance holds its own SqlConnection and offers
    /// three ways to run a stored procedure: Llena fills a table the caller passes in, Datos fills
    /// a new table, and Ejecuta runs a procedure that returns no result set.
    /// DesignerCategory("code") makes Visual Studio open this Component subclass in the code editor
    /// rather than on a designer surface.
    /// </summary>
    [System.ComponentModel.DesignerCategory("code")]
    public class TableAdapterBase : System.ComponentModel.Component
    {
        /// <summary>
        /// Stays null until Connection is first read or the form assigns one. From then on, one
        /// connection serves every command this adapter builds.
        /// </summary>
        private SqlConnection _connection;

        // The connection string is set by the form (cambiaCadenaConexion) before any query runs.
        internal SqlConnection Connection
        {
            get
            {
                // Creates an empty connection on first read, so Comando never binds a null
                // connection. An empty connection has no connection string, so the first Fill or
                // Open on it throws InvalidOperationException.
                if (_connection == null) _connection = new SqlConnection();
                return _connection;
            }
            // Replaces the connection without closing or disposing the previous one. Commands
            // already built keep the connection they were given.
            set { _connection = value; }
        }

        /// <summary>
        /// Only Llena reads this flag, because Datos always starts from a new, empty table. When
        /// the flag is false, Llena appends the new rows to whatever the table already holds.
        /// </summary>
        public bool ClearBeforeFill { get; set; } = true;

        /// <summary>
        /// Builds a named parameter whose SQL type SqlClient infers from the runtime type of valor.
        /// For example, a string becomes NVarChar, a decimal becomes Decimal and a long becomes
        /// BigInt.
        /// </summary>
        protected static SqlParameter P(string nombre, object valor)
        {
            // A null argument is turned into DBNull.Value because SqlClient does not send a
            // parameter whose Value is null. Without this, the procedure would treat the parameter
            // as missing. With DBNull it receives SQL NULL.
            return new SqlParameter(nombre, valor ?? System.DBNull.Value);
        }

        /// <summary>
        /// CommandType.StoredProcedure makes procedimiento a procedure name, not SQL text.
        /// SqlClient binds the parameters to the procedure by name, so each name must match the
        /// procedure's but their order in the array does not matter.
        /// </summary>
        protected SqlCommand Comando(string procedimiento, SqlParameter[] parametros)
        {
            SqlCommand comando = new SqlCommand(procedimiento, Connection);
            comando.CommandType = CommandType.StoredProcedure;
            // A SqlParameter can belong to only one parameter collection. Every caller passes
            // parameters that P has just created, so no parameter is reused across commands.
            comando.Parameters.AddRange(parametros);
            return comando;
        }

        protected int Llena(DataTable tabla, string procedimiento, params SqlParameter[] parametros)
        {
            // Clearing first means a second Fill replaces the earlier rows instead of adding to
            // them.
            if (ClearBeforeFill) tabla.Clear();
            // SqlDataAdapter.Fill opens the connection if it is closed and closes it again
            // afterwards, so Llena needs no Open of its own. It returns the number of rows loaded,
            // which is 0 when the procedure returns no rows.
            return new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
        }

        /// <summary>
        /// Returns a new instance of the typed table on every call, so the results of two calls
        /// never share rows. The new() constraint lets it build T without a data set. An empty
        /// result gives an empty table that still has its declared columns.
        /// </summary>
        protected T Datos<T>(string procedimiento, params SqlParameter[] parametros) where T : DataTable, new()
        {
            T tabla = new T();
            new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
            return tabla;
        }

        /// <summary>
        /// Unlike Fill, ExecuteNonQuery requires an open connection, so this method opens one
        /// itself.
        /// </summary>
        protected int Ejecuta(string procedimiento, params SqlParameter[] parametros)
        {
            SqlCommand comando = Comando(procedimiento, parametros);
            // Records whether it had to open the connection, so that it closes only what it
            // opened. If a caller keeps the connection open across several calls, such as Borra
            // followed by many Inserta, the connection stays open.
            bool cerrada = Connection.State == ConnectionState.Closed;
            if (cerrada) Connection.Open();
            // Returns the number of rows the server reports as affected; SqlClient reports -1 when
            // the procedure sets NOCOUNT ON. The finally block closes the connection even when the
            // procedure raises an error.
            try { return comando.ExecuteNonQuery(); }
            finally { if (cerrada) Connection.Close(); }
        }
    }

    public class FacultadTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// The parameterless adapters call their procedure with no arguments. Whatever result set
        /// it returns is loaded into a new table.
        /// </summary>
        public escolarDataSet.FacultadDataTable GetData() { return Datos<escolarDataSet.FacultadDataTable>("Facultad"); }
    }

    public class BuscaPeriodosTableAdapterTableAdapter : TableAdapterBase
    {
        public escolarDataSet.BuscaPeriodosTableAdapterDataTable GetData() { return Datos<escolarDataSet.BuscaPeriodosTableAdapterDataTable>("BuscaPeriodos"); }
    }

    public class ProfesoresTableAdapter : TableAdapterBase
    {
        public escolarDataSet.ProfesoresDataTable GetData() { return Datos<escolarDataSet.ProfesoresDataTable>("Profesores"); }
    }

    public class Profesores_TodosTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Profesores_TodosDataTable GetData() { return Datos<escolarDataSet.Profesores_TodosDataTable>("Profesores_Todos"); }
    }

    public class Profesores_TiempoCompletoTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Profesores_TiempoCompletoDataTable GetData() { return Datos<escolarDataSet.Profesores_TiempoCompletoDataTable>("Profesores_TiempoCompleto"); }
    }

    public class Profesores_HoraClaseTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Profesores_HoraClaseDataTable GetData() { return Datos<escolarDataSet.Profesores_HoraClaseDataTable>("Profesores_HoraClase"); }
    }

    public class Profesores_SIG_SEMTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Profesores_SIG_SEMDataTable GetData(string id_dependencia, string clave_ciclo_escolar, string periodo)
        {
            // Any of the three strings may be null; P turns a null into SQL NULL.
            return Datos<escolarDataSet.Profesores_SIG_SEMDataTable>("Profesores_SIG_SEM", P("@id_dependencia", id_dependencia), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class Profesores_TC_SSTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Profesores_TC_SSDataTable GetData(string id_dependencia, string clave_ciclo_escolar, string periodo)
        {
            return Datos<escolarDataSet.Profesores_TC_SSDataTable>("Profesores_TC_SS", P("@id_dependencia", id_dependencia), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class Profesores_HC_SSTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Profesores_HC_SSDataTable GetData(string id_dependencia, string clave_ciclo_escolar, string periodo)
        {
            return Datos<escolarDataSet.Profesores_HC_SSDataTable>("Profesores_HC_SS", P("@id_dependencia", id_dependencia), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class HorarioDeMateriasTableAdapter : TableAdapterBase
    {
        public escolarDataSet.HorarioDeMateriasDataTable GetData(string clave_ciclo_escolar, string periodo, decimal rpe_profesor)
        {
            // rpe_profesor is a decimal value type, so it is never null here and always goes to
            // the server as a Decimal parameter.
            return Datos<escolarDataSet.HorarioDeMateriasDataTable>("HorarioDeMaterias", P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo), P("@rpe_profesor", rpe_profesor));
        }
    }

    public class HorarioDeActividadesTableAdapter : TableAdapterBase
    {
        public escolarDataSet.HorarioDeActividadesDataTable GetData(string clave_ciclo_escolar, string periodo, decimal rpe_profesor)
        {
            return Datos<escolarDataSet.HorarioDeActividadesDataTable>("HorarioDeActividades", P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo), P("@rpe_profesor", rpe_profesor));
        }
    }

    public class Datos_NombramientoVacioTableAdapter : TableAdapterBase
    {
        public escolarDataSet.Datos_NombramientoVacioDataTable GetData(decimal rpe_profesor)
        {
            return Datos<escolarDataSet.Datos_NombramientoVacioDataTable>("Datos_NombramientoVacio", P("@rpe_profesor", rpe_profesor));
        }
    }

    public class HorarioDelProfesorTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Fills the form's own table and honours ClearBeforeFill, unlike the GetData methods,
        /// which always return a new table.
        /// </summary>
        public int Fill(escolarDataSet.HorarioDelProfesorDataTable dataTable) { return Llena(dataTable, "HorarioDelProfesor"); }
    }

    public class ImprimeMapasDeHorariosTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Runs the procedure with no parameters. The count it returns comes from Ejecuta.
        /// </summary>
        public int Borra() { return Ejecuta("ImprimeMapasDeHorarios_Borra"); }

        /// <summary>
        /// Sends 24 parameters. Their names and types are those of the first 24 columns of
        /// ImprimeMapasDeHorariosDataTable in HorarioCompletoProfesor.escolarDataSet: id is a long,
        /// rpe_profesor is a decimal and the rest, including horario07 through horario21, are
        /// strings. A null string is stored as NULL. Each call opens and closes the connection
        /// unless the connection is already open.
        /// </summary>
        public int Inserta(long id, string clave_ciclo_escolar, string periodo, decimal rpe_profesor, string horas_esta_propuesta,
                           string desc_periodo, string nombre_profesor, string horas_definitivas, string diferencia_horas,
                           string horario07, string horario08, string horario09, string horario10, string horario11,
                           string horario12, string horario13, string horario14, string horario15, string horario16,
                           string horario17, string horario18, string horario19, string horario20, string horario21)
        {
            return Ejecuta("ImprimeMapasDeHorarios_Inserta", P("@id", id), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo),
                           P("@rpe_profesor", rpe_profesor), P("@horas_esta_propuesta", horas_esta_propuesta), P("@desc_periodo", desc_periodo),
                           P("@nombre_profesor", nombre_profesor), P("@horas_definitivas", horas_definitivas), P("@diferencia_horas", diferencia_horas),
                           P("@horario07", horario07), P("@horario08", horario08), P("@horario09", horario09), P("@horario10", horario10),
                           P("@horario11", horario11), P("@horario12", horario12), P("@horario13", horario13), P("@horario14", horario14),
                           P("@horario15", horario15), P("@horario16", horario16), P("@horario17", horario17), P("@horario18", horario18),
                           P("@horario19", horario19), P("@horario20", horario20), P("@horario21", horario21));
        }
    }
}
