/*
 * Turns the repository's DataTable results into plain values and DatosNivel objects for the
 * service. Each method makes one repository call and reads columns by name. A null or empty table
 * becomes a sentinel (-1 or "-1") or an empty list rather than an exception, and the service
 * decides whether that is an error.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;
using Calcular_Ciclo_Periodo;
namespace Generar_Nivel_Actual
{
    class NivelesQuery
    {
        private readonly NivelesRepository _repository;

        internal NivelesQuery( string connectionString ) => this._repository = new NivelesRepository( connectionString );
        
        /// <summary>
        /// Returns the plan's level order as stored, or "-1" when the plan has no row, which
        /// callers must detect before splitting on '-'.
        /// </summary>
        internal string GetOrdenNiveles(string carrera, short plan)
        {
            var orden = this._repository.GetOrdenNivelesBD(carrera, plan);

            if (orden != null && orden.Rows.Count > 0)
                return orden.Rows[0]["orden_niveles"].ToString();

            // Split on '-', the sentinel "-1" would give an empty first part and "1" as the second.
            return Conversions.ToString(-1);
        }

        internal short GetNivelGeneracion(string carrera, short plan, short areaEspecializacion, short generacion, CicloEscolar cicloEscolar, short nivelInicial)
        {
            var nivel = this._repository.GetNivelGeneracionBD(carrera, plan, areaEspecializacion, generacion, cicloEscolar, nivelInicial);

            // Only the first row is read, and Conversions.ToShort throws if nivel_generacion
            // cannot be converted to a short.
            if (nivel != null && nivel.Rows.Count > 0)
                return Conversions.ToShort(nivel.Rows[0]["nivel_generacion"]);

            // -1 is the not-found sentinel that NivelesService.GetNivelGeneracion turns into an
            // InvalidOperationException.
            return -1;
        }

        internal List<DatosNivel> GetDatosNivel(string claveUnica, string carrera, short plan, short generacion, short areaEspecializacion, CicloEscolar cicloescolar)
        {
            var listaNiveles = new List<DatosNivel>();

            var datosNivel = this._repository.GetDatosNivelBD(claveUnica, carrera, plan, generacion, areaEspecializacion, cicloescolar);

            // With no rows the empty list is returned, and the service treats a count of zero as
            // an error.
            if (datosNivel != null && datosNivel.Rows.Count > 0)
            {
                foreach (DataRow dr in datosNivel.Rows)
                {
                    // One DatosNivel is built per row, in the table's row order. The column names
                    // must match those the stored procedure returns, and any value not convertible
                    // to short throws.
                    listaNiveles.Add(
                        new DatosNivel(
                            Conversions.ToShort(dr["nivel"]),
                            Conversions.ToShort(dr["inscritas"]),
                            Conversions.ToShort(dr["cursadas"]),
                            Conversions.ToShort(dr["inscritasOCursadas"]),
                            Conversions.ToShort(dr["optativas"]),
                            Conversions.ToShort(dr["Obligatorias"])
                        )
                    );
                }
            }
            return listaNiveles;
        }
    }
}
