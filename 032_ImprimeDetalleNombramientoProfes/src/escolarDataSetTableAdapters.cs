// The typed data set's table adapters. Each one runs
// the stored procedure of its name (db/004_ImprimeMapaDeHorarioDelProfesor.sql for the professors and
// periods; db/006_HorarioCompletoProfesor.sql for the appointment detail and the staging table;
// db/032_ImprimeDetalleNombramientoProfes.sql for the rest) on the connection the form gives it.
using System.Data;
using System.Data.SqlClient;

namespace ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters
{
    /// <summary>
    /// Base for every adapter below: it keeps one connection per adapter and builds
    /// stored-procedure commands on it, either filling a typed table or running a non-query.
    /// </summary>
    [System.ComponentModel.DesignerCategory("code")]
    public class TableAdapterBase : System.ComponentModel.Component
    {
        /// <summary>
        /// Stays null until first read or set, so adapters the form never uses allocate no
        /// connection.
        /// </summary>
        private SqlConnection _connection;

        // The connection string is set by the form (cambiaCadenaConexion) before any query runs.
        internal SqlConnection Connection
        {
            get
            {
                // The lazily created connection has no connection string, so any query run before
                // the form assigns one fails when the connection opens.
                if (_connection == null) _connection = new SqlConnection();
                return _connection;
            }
            set { _connection = value; }
        }

        /// <summary>
        /// Only Llena reads this; Datos always fills a fresh table, so the flag has no effect on
        /// GetData methods.
        /// </summary>
        public bool ClearBeforeFill { get; set; } = true;

        /// <summary>
        /// Turns a C# null into DBNull.Value, so a null string argument is sent as SQL NULL rather
        /// than as a parameter with no value.
        /// </summary>
        protected static SqlParameter P(string nombre, object valor)
        {
            return new SqlParameter(nombre, valor ?? System.DBNull.Value);
        }

        /// <summary>
        /// Each call gets new SqlParameter objects from P, which matters because a parameter can
        /// belong to only one command's collection at a time.
        /// </summary>
        protected SqlCommand Comando(string procedimiento, SqlParameter[] parametros)
        {
            SqlCommand comando = new SqlCommand(procedimiento, Connection);
            comando.CommandType = CommandType.StoredProcedure;
            comando.Parameters.AddRange(parametros);
            return comando;
        }

        /// <summary>
        /// With ClearBeforeFill true the table holds only this result; set false and each call
        /// appends, e.g. two fills of 5 rows leave 10 (duplicates too if the table has no primary
        /// key). Fill opens and closes a closed connection itself and returns the number of rows
        /// added.
        /// </summary>
        protected int Llena(DataTable tabla, string procedimiento, params SqlParameter[] parametros)
        {
            if (ClearBeforeFill) tabla.Clear();
            return new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
        }

        /// <summary>
        /// Returns a table created here and owned by the caller, so repeated calls never share or
        /// accumulate rows.
        /// </summary>
        protected T Datos<T>(string procedimiento, params SqlParameter[] parametros) where T : DataTable, new()
        {
            T tabla = new T();
            new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
            return tabla;
        }

        /// <summary>
        /// Unlike the Fill paths, ExecuteNonQuery needs an open connection, so this opens it when
        /// needed.
        /// </summary>
        protected int Ejecuta(string procedimiento, params SqlParameter[] parametros)
        {
            SqlCommand comando = Comando(procedimiento, parametros);
            // Remembers whether the connection was closed so the finally block restores that
            // state: a caller that opened it keeps it open across several calls, otherwise each
            // call opens and closes it.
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

    public class ListaProfesoresTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Runs the procedure named Profesores, while ProfesoresTableAdapter below runs
        /// Profesores_Horas; the two names are easy to swap.
        /// </summary>
        public escolarDataSet.ListaProfesoresDataTable GetData() { return Datos<escolarDataSet.ListaProfesoresDataTable>("Profesores"); }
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

    public class ProfesoresTableAdapter : TableAdapterBase
    {
        public escolarDataSet.ProfesoresDataTable GetData(decimal rpe_profesor)
        {
            // rpe_profesor is a value type, so this parameter is never sent as NULL.
            return Datos<escolarDataSet.ProfesoresDataTable>("Profesores_Horas", P("@rpe_profesor", rpe_profesor));
        }
    }

    public class HorasSemana_MateriasTableAdapter : TableAdapterBase
    {
        public escolarDataSet.HorasSemana_MateriasDataTable GetData(decimal rpe_profesor, string clave_ciclo_escolar, string periodo)
        {
            // The same three parameters are used by the next two adapters; a null ciclo or periodo
            // reaches the procedure as NULL.
            return Datos<escolarDataSet.HorasSemana_MateriasDataTable>("HorasSemana_Materias", P("@rpe_profesor", rpe_profesor), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class HorasSemana_ActividadesTableAdapter : TableAdapterBase
    {
        public escolarDataSet.HorasSemana_ActividadesDataTable GetData(decimal rpe_profesor, string clave_ciclo_escolar, string periodo)
        {
            return Datos<escolarDataSet.HorasSemana_ActividadesDataTable>("HorasSemana_Actividades", P("@rpe_profesor", rpe_profesor), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class DetalleNombramientoProfesorTableAdapter : TableAdapterBase
    {
        public escolarDataSet.DetalleNombramientoProfesorDataTable GetData(decimal rpe_profesor, string clave_ciclo_escolar, string periodo)
        {
            return Datos<escolarDataSet.DetalleNombramientoProfesorDataTable>("DetalleNombramientoProfesor", P("@rpe_profesor", rpe_profesor), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo));
        }
    }

    public class ImprimeTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Fills the caller's table instead of returning one, clearing it first unless
        /// ClearBeforeFill is false.
        /// </summary>
        public int Fill(escolarDataSet.ImprimeDataTable dataTable) { return Llena(dataTable, "ImprimeDetalleNombramiento"); }
    }

    public class ImprimeMapasDeHorariosTableAdapter : TableAdapterBase
    {
        /// <summary>
        /// Returns ExecuteNonQuery's affected-row count, which is -1 if the procedure suppresses
        /// row counts.
        /// </summary>
        public int Borra() { return Ejecuta("ImprimeMapasDeHorarios_Borra"); }

        /// <summary>
        /// Each of the 19 arguments is bound by name, so the parameter names must match the
        /// procedure's; their order here does not matter. A loop of calls opens and closes the
        /// connection per row unless the caller opens it first.
        /// </summary>
        public int Nuevo(long id, string clave_ciclo_escolar, string periodo, string clave_habitat, string clave_grupo,
                         string nombre_materia_actividad, string dias, decimal hora_inicio, decimal hora_final, string clave_salon,
                         string tipo_nombramiento, string nombre_sustituye, string motivo, decimal rpe_profesor, string nombre_profesor,
                         string horas_definitivas, string horas_esta_propuesta, string diferencia_horas, string desc_periodo)
        {
            return Ejecuta("ImprimeMapasDeHorarios_Nuevo", P("@id", id), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo), P("@clave_habitat", clave_habitat), P("@clave_grupo", clave_grupo),
                           P("@nombre_materia_actividad", nombre_materia_actividad), P("@dias", dias), P("@hora_inicio", hora_inicio), P("@hora_final", hora_final), P("@clave_salon", clave_salon),
                           P("@tipo_nombramiento", tipo_nombramiento), P("@nombre_sustituye", nombre_sustituye), P("@motivo", motivo), P("@rpe_profesor", rpe_profesor), P("@nombre_profesor", nombre_profesor),
                           P("@horas_definitivas", horas_definitivas), P("@horas_esta_propuesta", horas_esta_propuesta), P("@diferencia_horas", diferencia_horas), P("@desc_periodo", desc_periodo));
        }
    }
}
