// The typed data set and table adapters the form uses.
// Each adapter runs the stored procedure of db/026_ListasAsistenciaProfesores.sql named in it, on the
// connection the form gives it (cambiaCadenasDeConexion). Only the members the form uses.
#pragma warning disable 1591
using System;
using System.Data;
using System.Data.SqlClient;

namespace ListasAsistenciaProfesores
{
    [Serializable]
    [System.ComponentModel.DesignerCategory("code")]
    [System.ComponentModel.ToolboxItem(true)]
    public partial class escolarDataSet : DataSet
    {
        public escolarDataSet()
        {
            DataSetName = "escolarDataSet";
            Tables.Add(DatosBase_EnvioInasistencias = new DatosBase_EnvioInasistenciasDataTable());
            Tables.Add(Impresion_ListasAsistenciaProfesores = new Impresion_ListasAsistenciaProfesoresDataTable());
        }

        public DatosBase_EnvioInasistenciasDataTable DatosBase_EnvioInasistencias { get; private set; }
        public Impresion_ListasAsistenciaProfesoresDataTable Impresion_ListasAsistenciaProfesores { get; private set; }

        /// <summary>A table with the columns its procedure returns (name, type, ...).</summary>
        public class Tabla : DataTable
        {
            protected Tabla(string nombre, params object[] columnas)
            {
                TableName = nombre;
                for (int i = 0; i < columnas.Length; i += 2)
                    Columns.Add((string)columnas[i], (Type)columnas[i + 1]);
            }
        }

        public class FacultadDataTable : Tabla
        {
            public FacultadDataTable() : base("Facultad", "id_dependencia", typeof(string), "nombre", typeof(string)) { }
        }

        public class FechaActualDataTable : Tabla
        {
            public FechaActualDataTable() : base("FechaActual", "fecha_actual", typeof(string)) { }
        }

        public class CiclosEscolaresDataTable : Tabla
        {
            public CiclosEscolaresDataTable() : base("CiclosEscolares", "clave_ciclo_escolar", typeof(string), "periodo", typeof(string),
                                                     "fecha_inicio", typeof(DateTime), "fecha_fin", typeof(DateTime)) { }
        }

        public class FotografiaDataTable : Tabla
        {
            public FotografiaDataTable() : base("Fotografia", "fotografia", typeof(byte[])) { }
        }

        public class JustificacionesInasistenciasProfesoresDataTable : Tabla
        {
            public JustificacionesInasistenciasProfesoresDataTable() : base("JustificacionesInasistenciasProfesores",
                "id_motivo", typeof(int), "descripcion_motivo", typeof(string)) { }
        }

        public class InasistenciasDataTable : Tabla
        {
            public InasistenciasDataTable() : base("Inasistencias", "clave_materia", typeof(decimal), "clave_grupo", typeof(string),
                "dia", typeof(string), "hora_inicio", typeof(decimal), "Horas_Inasistencia", typeof(int), "motivo", typeof(int),
                "descripcion_motivo", typeof(string), "tipo_falta", typeof(string)) { }
        }

        public class DatosBase_EnvioInasistenciasDataTable : Tabla
        {
            public DatosBase_EnvioInasistenciasDataTable() : base("DatosBase_EnvioInasistencias", "departamento", typeof(string),
                "rpe", typeof(decimal), "nombre_profesor", typeof(string), "nombre_materia", typeof(string), "inicio", typeof(decimal),
                "fin", typeof(decimal), "nombramiento", typeof(string), "percepcion", typeof(string), "tipo", typeof(string),
                "fecha", typeof(string), "clave", typeof(decimal), "grupo", typeof(string)) { }
        }

        public class DiasReferenciaDataTable : Tabla
        {
            public DiasReferenciaDataTable() : base("DiasReferencia", "hora_inicio", typeof(decimal), "hora_final", typeof(decimal), "dias", typeof(string)) { }
        }

        public class Impresion_ListasAsistenciaProfesoresDataTable : Tabla
        {
            public Impresion_ListasAsistenciaProfesoresDataTable() : base("Impresion_ListasAsistenciaProfesores",
                "tipo_lista", typeof(string), "descripcion_fecha", typeof(string), "edificio", typeof(string), "piso", typeof(string),
                "hora", typeof(decimal), "rpe_profesor", typeof(decimal), "nombre_profesor", typeof(string), "clave_materia", typeof(string),
                "nombre_materia", typeof(string), "clave_grupo", typeof(string), "clave_salon", typeof(string), "hora_inicio", typeof(decimal),
                "hora_final", typeof(decimal)) { }
        }
    }
}

namespace ListasAsistenciaProfesores.escolarDataSetTableAdapters
{
    [System.ComponentModel.DesignerCategory("code")]
    public class TableAdapterBase : System.ComponentModel.Component
    {
        private SqlConnection _connection;

        internal SqlConnection Connection
        {
            get { return _connection ?? (_connection = new SqlConnection()); }
            set { _connection = value; }
        }

        public bool ClearBeforeFill { get; set; } = true;

        protected static SqlParameter P(string nombre, object valor)
        {
            return new SqlParameter(nombre, valor ?? DBNull.Value);
        }

        protected SqlCommand Comando(string procedimiento, SqlParameter[] parametros)
        {
            SqlCommand comando = new SqlCommand(procedimiento, Connection);
            comando.CommandType = CommandType.StoredProcedure;
            comando.Parameters.AddRange(parametros);
            return comando;
        }

        protected int Llena(DataTable tabla, string procedimiento, params SqlParameter[] parametros)
        {
            if (ClearBeforeFill) tabla.Clear();
            return new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
        }

        protected T Datos<T>(string procedimiento, params SqlParameter[] parametros) where T : DataTable, new()
        {
            T tabla = new T();
            new SqlDataAdapter(Comando(procedimiento, parametros)).Fill(tabla);
            return tabla;
        }

        protected int Ejecuta(string procedimiento, params SqlParameter[] parametros)
        {
            SqlCommand comando = Comando(procedimiento, parametros);
            bool cerrada = Connection.State == ConnectionState.Closed;
            if (cerrada) Connection.Open();
            try { return comando.ExecuteNonQuery(); }
            finally { if (cerrada) Connection.Close(); }
        }
    }

    public class FacultadTableAdapter : TableAdapterBase
    {
        public escolarDataSet.FacultadDataTable GetData() { return Datos<escolarDataSet.FacultadDataTable>("ListasAsistencia_Facultad"); }
    }

    public class FechaActualTableAdapter : TableAdapterBase
    {
        public escolarDataSet.FechaActualDataTable GetData() { return Datos<escolarDataSet.FechaActualDataTable>("FechaActual"); }
    }

    public class CiclosEscolaresTableAdapter : TableAdapterBase
    {
        public escolarDataSet.CiclosEscolaresDataTable GetData() { return Datos<escolarDataSet.CiclosEscolaresDataTable>("ListasAsistencia_CiclosEscolares"); }
    }

    public class FotografiaTableAdapter : TableAdapterBase
    {
        public escolarDataSet.FotografiaDataTable GetData(decimal rpe_profesor)
        {
            return Datos<escolarDataSet.FotografiaDataTable>("Fotografia", P("@rpe_profesor", rpe_profesor));
        }
    }

    public class JustificacionesInasistenciasProfesoresTableAdapter : TableAdapterBase
    {
        public escolarDataSet.JustificacionesInasistenciasProfesoresDataTable GetData()
        {
            return Datos<escolarDataSet.JustificacionesInasistenciasProfesoresDataTable>("JustificacionesInasistenciasProfesores");
        }
    }

    public class InasistenciasTableAdapter : TableAdapterBase
    {
        public escolarDataSet.InasistenciasDataTable GetData(DateTime lunes, DateTime sabado, string clave_ciclo_escolar, string periodo, decimal rpe_profesor)
        {
            return Datos<escolarDataSet.InasistenciasDataTable>("Inasistencias", P("@lunes", lunes), P("@sabado", sabado),
                P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo), P("@rpe_profesor", rpe_profesor));
        }
    }

    public class Profesores_InasistenciasTableAdapter : TableAdapterBase
    {
        public int BorraDia(decimal rpe_profesor, string clave_ciclo_escolar, string periodo, DateTime fecha)
        {
            return Ejecuta("Profesores_Inasistencias_BorraDia", P("@rpe_profesor", rpe_profesor), P("@clave_ciclo_escolar", clave_ciclo_escolar),
                P("@periodo", periodo), P("@fecha", fecha));
        }

        public int AgregaRegistro(decimal rpe_profesor, int clave_materia, string clave_grupo, string clave_ciclo_escolar, string periodo,
                                  DateTime fecha, int horas, int motivo, int hora_inicio, int hora_final, string dia, string tipo_falta)
        {
            return Ejecuta("Profesores_Inasistencias_AgregaRegistro", P("@rpe_profesor", rpe_profesor), P("@clave_materia", clave_materia),
                P("@clave_grupo", clave_grupo), P("@clave_ciclo_escolar", clave_ciclo_escolar), P("@periodo", periodo), P("@fecha", fecha),
                P("@horas", horas), P("@motivo", motivo), P("@hora_inicio", hora_inicio), P("@hora_final", hora_final), P("@dia", dia),
                P("@tipo_falta", tipo_falta));
        }
    }

    public class DatosBase_EnvioInasistenciasTableAdapter : TableAdapterBase
    {
        SqlParameter[] Parametros(DateTime inicio, DateTime fin, string clave_entidad, string clave_subentidad)
        {
            return new[] { P("@inicio", inicio), P("@fin", fin), P("@clave_entidad", clave_entidad), P("@clave_subentidad", clave_subentidad) };
        }

        public escolarDataSet.DatosBase_EnvioInasistenciasDataTable GetData(DateTime inicio, DateTime fin, string clave_entidad, string clave_subentidad)
        {
            return Datos<escolarDataSet.DatosBase_EnvioInasistenciasDataTable>("DatosBase_EnvioInasistencias", Parametros(inicio, fin, clave_entidad, clave_subentidad));
        }

        public int Fill(escolarDataSet.DatosBase_EnvioInasistenciasDataTable dataTable, DateTime inicio, DateTime fin, string clave_entidad, string clave_subentidad)
        {
            return Llena(dataTable, "DatosBase_EnvioInasistencias", Parametros(inicio, fin, clave_entidad, clave_subentidad));
        }

        public int ActualizaInasistencia(int hora_inicio, int hora_final, int rpe_profesor, int clave_materia, string clave_grupo, DateTime fecha, decimal inicio)
        {
            return Ejecuta("Profesores_Inasistencias_Actualiza", P("@hora_inicio", hora_inicio), P("@hora_final", hora_final),
                P("@rpe_profesor", rpe_profesor), P("@clave_materia", clave_materia), P("@clave_grupo", clave_grupo), P("@fecha", fecha), P("@inicio", inicio));
        }
    }

    public class DiasReferenciaDelHorarioDondeOcurrioLaFalta_ActTableAdapter : TableAdapterBase
    {
        public escolarDataSet.DiasReferenciaDataTable GetData(string clave_ciclo_escolar, string periodo, int rpe_profesor, string dia, string clave_actividad)
        {
            return Datos<escolarDataSet.DiasReferenciaDataTable>("DiasReferenciaDelHorarioDondeOcurrioLaFalta_Act", P("@clave_ciclo_escolar", clave_ciclo_escolar),
                P("@periodo", periodo), P("@rpe_profesor", rpe_profesor), P("@dia", dia), P("@clave_actividad", clave_actividad));
        }
    }

    public class DiasReferenciaDelHorarioDondeOcurrioLaFalta_MatTableAdapter : TableAdapterBase
    {
        public escolarDataSet.DiasReferenciaDataTable GetData(string clave_ciclo_escolar, string periodo, int rpe_profesor, int clave_materia, string clave_grupo, string dia)
        {
            return Datos<escolarDataSet.DiasReferenciaDataTable>("DiasReferenciaDelHorarioDondeOcurrioLaFalta_Mat", P("@clave_ciclo_escolar", clave_ciclo_escolar),
                P("@periodo", periodo), P("@rpe_profesor", rpe_profesor), P("@clave_materia", clave_materia), P("@clave_grupo", clave_grupo), P("@dia", dia));
        }
    }

    public class Impresion_ListasAsistenciaProfesoresTableAdapter : TableAdapterBase
    {
        public int Fill(escolarDataSet.Impresion_ListasAsistenciaProfesoresDataTable dataTable, string tipo_lista, string descripcion_fecha, string dia,
                        decimal hora_inicio, decimal hora_final, string clave_ciclo_escolar, string periodo, decimal rpe_profesor,
                        string clave_entidad, string clave_subentidad, bool por_edificio)
        {
            return Llena(dataTable, "Impresion_ListasAsistenciaProfesores", P("@tipo_lista", tipo_lista), P("@descripcion_fecha", descripcion_fecha),
                P("@dia", dia), P("@hora_inicio", hora_inicio), P("@hora_final", hora_final), P("@clave_ciclo_escolar", clave_ciclo_escolar),
                P("@periodo", periodo), P("@rpe_profesor", rpe_profesor), P("@clave_entidad", clave_entidad), P("@clave_subentidad", clave_subentidad),
                P("@por_edificio", por_edificio));
        }
    }

    // The form only sets these three adapters' connections; nothing in it queries them.
    public class EdificiosTableAdapter : TableAdapterBase { }

    public class EdificiosxPisoTableAdapter : TableAdapterBase { }

    public class Profesores_Impresion_ReporteRevisionFaltasTableAdapter : TableAdapterBase { }
}
