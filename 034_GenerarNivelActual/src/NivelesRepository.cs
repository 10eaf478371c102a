/*
 * Runs the three database reads the level calculation needs through the inherited consultor and
 * returns raw DataTables. The plan's level order comes from an inline SELECT on PlanesEstudios.
 * The generation level and the per-level data come from the stored procedures
 * RetornaNivelGeneracion and Consulta_Datos_Nivel. Every value reaches SQL as a named parameter,
 * not spliced into the query text.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic;

using Calcular_Ciclo_Periodo;

namespace Generar_Nivel_Actual
{
    class NivelesRepository : SqlRepositoryBase
    {
        public NivelesRepository( string connectionString ) : base( connectionString )
        {

        }

        internal DataTable GetOrdenNivelesBD(string carrera, short plan)
        {
            string query = @"SELECT TOP 1 orden_niveles 
                               FROM PlanesEstudios
                               WHERE clave_carrera = @carrera
                               AND clave_plan_estudios = @plan";

            var param = new Dictionary<string, object>
            {
                { "@carrera", carrera },
                { "@plan", plan }
            };
            // The flag is false here, where SQL text is passed, and true in the two calls below,
            // which pass only a procedure name. The returned object is cast to DataTable.
            return (DataTable)_consultor.Ejecutar(query, false, SqlHelper.Enumeradores.TipoResultado.DataTable, param);
        }
        internal DataTable GetNivelGeneracionBD( string carrera, short plan, short areaEspecializacion, short generacion, CicloEscolar cicloEscolar, short nivelInicial)
        {
            string query = @"RetornaNivelGeneracion";

            // CicloEscolar is split into separate @ciclo and @periodo parameters. nivelInicial
            // comes from the plan's order string, so the service must resolve it before this call.
            var param = new Dictionary<string, object>
            {
                {  "@carrera", carrera },
                { "@plan", plan },
                { "@area_especializacion", areaEspecializacion },
                { "@generacion",  generacion },
                { "@ciclo", cicloEscolar.Ciclo },
                { "@periodo", cicloEscolar.Periodo },
                { "@nivel_inicial", nivelInicial }
            };

            return (DataTable)_consultor.Ejecutar(query, true, SqlHelper.Enumeradores.TipoResultado.DataTable, param );
        }

        internal DataTable GetDatosNivelBD( 
            string claveUnica, 
            string carrera, 
            short plan, 
            short generacion, 
            short areaEspecializacion, 
            CicloEscolar cicloescolar)
        {
            string query = @"Consulta_Datos_Nivel";

            // claveUnica is sent as a string, because the service converts the long key to a
            // string before calling.
            var param = new Dictionary<string, object>()
            {
                { "@clave_unica", claveUnica },
                { "@carrera", carrera },
                { "@plan", plan },
                { "@generacion", generacion },
                { "@area_especializacion", areaEspecializacion  },
                { "@ciclo", cicloescolar.Ciclo},
                { "@periodo", cicloescolar.Periodo}
            };

            return ( DataTable ) _consultor.Ejecutar( query, true, SqlHelper.Enumeradores.TipoResultado.DataTable, param);
        }
    }
}
