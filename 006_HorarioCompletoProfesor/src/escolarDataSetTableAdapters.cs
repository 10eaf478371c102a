// The typed data set's table adapters. Each one runs
// the stored procedure of its name (db/004_ImprimeMapaDeHorarioDelProfesor.sql for the schedules, professors
// and periods; db/006_HorarioCompletoProfesor.sql for the rest) on the connection the form gives it.
using System.Data;
using System.Data.SqlClient;

namespace HorarioCompletoProfesor.escolarDataSetTableAdapters
{
    /// <summary>
    /// Base for every adapter in this namespace: holds one connection and turns a procedure name
    /// plus parameters into a stored-procedure command that either fills a table or runs without
    /// results.
    /// </summary>
    [System.ComponentModel.DesignerCategory("code")]
    public class TableAdapterBase : System.ComponentModel.Component
    {
        /// <summary>
        /// Shared by every command this adapter builds, so all its queries run on the same
        /// connection object and see the same open or closed state.
        /// </summary>
        private SqlConnection _connection;

        // The connection string is set by the form (cambiaCadenaConexion) before any query runs.
        internal SqlConnection Connection
        {
            get
            {
                // Created lazily and empty; a query that runs before the connection string is set
                // fails when the connection is opened.
                if (_connection == null) _connection = new SqlConnection();
                return _connection;
            }
            // Replacing the connection only affects commands built afterwards, because each
            // command captures the connection when Comando creates it.
            set { _connection = value; }
        }

        /// <summary>
        /// Read only by Llena; the GetData methods always fill a brand-new table, so this setting
        /// has no effect on them.
        /// </summary>
        public bool ClearBeforeFill { get; set; } = true;

        /// <summary>
        /// Turns a C# null into DBNull.Value, so the procedure receives SQL NULL instead of a
        /// parameter with no value, which ADO.NET would not send at all.
        /// </summary>
        protected static SqlParameter P(string nombre, object valor)
        {
            return new SqlParameter(nombre, valor ?? System.DBNull.Value);
        }

        protected SqlCommand Comando(string procedimiento, SqlParameter[] parametros)
        {
            SqlCommand comando = new SqlCommand(procedimiento, Connection);
            // The first argument is a procedure name, not SQL text; parameters bind by name, so
            // the order of the P calls does not have to match the procedure's declaration.
            comando.CommandType = CommandType.StoredProcedure;
            comando.Parameters.AddRange(parametros);
            return comando;
        }

        /// <summary>
        /// Fills a table the caller owns and returns the number of rows Fill added; SqlDataAdapter
        /// opens and closes the connection itself when it finds it closed.
        /// </summary>
        protected int Llena(DataTable tabla, string procedimiento, params SqlParameter[] parametros)
        {
            // Without the clear, a second Fill would add its rows after those already in the
            // table.
            if (ClearBeforeFill) tabla.Clear();
            return new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
        }

        /// <summary>
        /// Returns a new table on each call, so earlier results held by the caller are never
        /// touched.
        /// </summary>
        protected T Datos<T>(string procedimiento, params SqlParameter[] parametros) where T : DataTable, new()
        {
            T tabla = new T();
            new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
            return tabla;
        }

        /// <summary>
        /// Runs a procedure that returns no rows and gives back ExecuteNonQuery's affected-row
        /// count.
        /// </summary>
        protected int Ejecuta(string procedimiento, params SqlParameter[] parametros)
        {
            SqlCommand comando = Comando(procedimiento, parametros);
            // Opens only a closed connection and, in the finally block, closes only what it
            // opened; a caller that opened the connection itself, for example around many Inserta
            // calls, keeps it open between them.
            bool cerrada = Connection.State == ConnectionState.Closed;
            if (cerrada) Connection.Open();
            try { return comando.ExecuteNonQuery(); }
            finally { if (cerrada) Connection.Close(); }
        }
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

    public class HorarioDeMateriasTableAdapter : TableAdapterBase
    {
        public escolarDataSet.HorarioDeMateriasDataTable GetData(string clave_ciclo_escolar, string periodo, decimal rpe_profesor)
        {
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

    public class DetalleNombramientoProfesorTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Takes rpe_profesor first, unlike the two schedule adapters; callers must follow this
        /// order, although the names are what bind the values on the server side.
        /// </summary>
        public escolarDataSet.DetalleNombramientoProfesorDataTable GetData(decimal rpe_profesor, string clave_ciclo_escolar, string periodo)
        {
            return Datos<escolarDataSet.DetalleNombramientoProfesorDataTable>("DetalleNombramientoProfesor", P("@rpe_profesor", rpe_profesor), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class ImprimeTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// The only adapter that fills a caller-supplied table, so it follows ClearBeforeFill; the
        /// GetData adapters never do.
        /// </summary>
        public int Fill(escolarDataSet.ImprimeDataTable dataTable) { return Llena(dataTable, "ImprimeHorarioCompleto"); }
    }

    public class ImprimeMapasDeHorariosTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Sends no parameters, so nothing in this call limits the procedure to a particular
        /// professor, cycle or period.
        /// </summary>
        public int Borra() { return Ejecuta("ImprimeMapasDeHorarios_Borra"); }

        // One staging row per line of the appointment detail: the professor's heading and weekly grid,
        // repeated, with the line's subject or activity.
        public int Inserta(long id, string clave_ciclo_escolar, string periodo, decimal rpe_profesor, string desc_periodo,
                           string nombre_profesor, string horas_esta_propuesta, string horas_definitivas, string diferencia_horas, string horario07,
                           string horario08, string horario09, string horario10, string horario11, string horario12,
                           string horario13, string horario14, string horario15, string horario16, string horario17,
                           string horario18, string horario19, string horario20, string horario21, string clave_habitat,
                           string clave_grupo, string nombre_materia_actividad, string dias, decimal hora_inicio, decimal hora_final,
                           string clave_salon, string tipo_nombramiento, string nombre_sustituye, string motivo)
        {
            // Every string argument may be null and arrives as SQL NULL through P; hora_inicio and
            // hora_final are decimals and id is a long, so those can never be null.
            return Ejecuta("ImprimeMapasDeHorarios_InsertaDetalle", P("@id", id), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo), P("@rpe_profesor", rpe_profesor), P("@desc_periodo", desc_periodo),
                           P("@nombre_profesor", nombre_profesor), P("@horas_esta_propuesta", horas_esta_propuesta), P("@horas_definitivas", horas_definitivas), P("@diferencia_horas", diferencia_horas), P("@horario07", horario07),
                           P("@horario08", horario08), P("@horario09", horario09), P("@horario10", horario10), P("@horario11", horario11), P("@horario12", horario12),
                           P("@horario13", horario13), P("@horario14", horario14), P("@horario15", horario15), P("@horario16", horario16), P("@horario17", horario17),
                           P("@horario18", horario18), P("@horario19", horario19), P("@horario20", horario20), P("@horario21", horario21), P("@clave_habitat", clave_habitat),
                           P("@clave_grupo", clave_grupo), P("@nombre_materia_actividad", nombre_materia_actividad), P("@dias", dias), P("@hora_inicio", hora_inicio), P("@hora_final", hora_final),
                           P("@clave_salon", clave_salon), P("@tipo_nombramiento", tipo_nombramiento), P("@nombre_sustituye", nombre_sustituye), P("@motivo", motivo));
        }
    }
}
