using System;
using System.Data;
using System.Linq;

namespace Ajustar_Nivel
{
    /// <summary>
    /// Maps a level of one edition of a career's study plan onto another edition.
    /// DT_Planes_Estudios holds the editions (clave_plan_estudios, orden_niveles "start-end");
    /// DT_Plan_Estudios holds their subjects (clave_plan_estudios, clave_materia, nivel).
    /// </summary>
    public class CAjustarNivel
    {
        /// <summary>
        /// The level of edition planVerificar that matches level nivelUltimoPlan of the newest
        /// edition. ultimoPlan is non-zero (True from VB) when planVerificar is the newest edition
        /// itself; the level is then returned unchanged. planAlumno is the student's edition.
        /// </summary>
        public short Regresa_Nivel_Ajustado(short planAlumno, short ultimoPlan, short nivelUltimoPlan, DataTable DT_Plan_Estudios, DataTable DT_Planes_Estudios, short planVerificar)
        {
            if (ultimoPlan != 0) return nivelUltimoPlan;
            short planNuevo = DT_Planes_Estudios.AsEnumerable().Max(r => Convert.ToInt16(r["clave_plan_estudios"]));
            return Mapea_Nivel(nivelUltimoPlan, planNuevo, planVerificar, DT_Plan_Estudios, DT_Planes_Estudios);
        }

        /// <summary>
        /// The level of edition ultimoPlan where the first level of the edition before it lands:
        /// where a student of the older edition starts in the current one. With no older edition it
        /// is the first level of ultimoPlan.
        /// </summary>
        public short Ajusta_Nivel_Inicial_Actual(short ultimoPlan, DataTable DT_Plan_Estudios, DataTable DT_Planes_Estudios)
        {
            var anteriores = DT_Planes_Estudios.AsEnumerable().Select(r => Convert.ToInt16(r["clave_plan_estudios"])).Where(p => p < ultimoPlan).ToList();
            if (anteriores.Count == 0) return Rango(DT_Planes_Estudios, ultimoPlan).inicio;
            short planAnterior = anteriores.Max();
            return Mapea_Nivel(Rango(DT_Planes_Estudios, planAnterior).inicio, planAnterior, ultimoPlan, DT_Plan_Estudios, DT_Planes_Estudios);
        }

        /// <summary>
        /// The subjects of that level in the source edition that the destination edition also has
        /// give the lowest level they hold there. With none in common, the level keeps its place
        /// counted from each edition's first level, inside the destination's range: level 3 of
        /// "1-9" is level 4 of "2-8", and level 9 of "1-9" is level 8 of "2-8".
        /// </summary>
        private short Mapea_Nivel(short nivel, short planOrigen, short planDestino, DataTable DT_Plan_Estudios, DataTable DT_Planes_Estudios)
        {
            if (DT_Plan_Estudios != null)
            {
                var materias = DT_Plan_Estudios.AsEnumerable()
                    .Where(r => Convert.ToInt16(r["clave_plan_estudios"]) == planOrigen && Convert.ToInt16(r["nivel"]) == nivel)
                    .Select(r => r["clave_materia"].ToString()).ToList();
                var niveles = DT_Plan_Estudios.AsEnumerable()
                    .Where(r => Convert.ToInt16(r["clave_plan_estudios"]) == planDestino && materias.Contains(r["clave_materia"].ToString()))
                    .Select(r => Convert.ToInt16(r["nivel"])).ToList();
                if (niveles.Count > 0) return niveles.Min();
            }
            var origen = Rango(DT_Planes_Estudios, planOrigen);
            var destino = Rango(DT_Planes_Estudios, planDestino);
            return (short)Math.Max(destino.inicio, Math.Min(destino.final, nivel - origen.inicio + destino.inicio));
        }

        private static (short inicio, short final) Rango(DataTable DT_Planes_Estudios, short plan)
        {
            var fila = DT_Planes_Estudios.AsEnumerable().FirstOrDefault(r => Convert.ToInt16(r["clave_plan_estudios"]) == plan);
            if (fila == null)
                throw new InvalidOperationException("No se encontró el plan de estudios " + plan + ".");
            string[] orden = fila["orden_niveles"].ToString().Split('-');
            return (Convert.ToInt16(orden[0]), Convert.ToInt16(orden[1]));
        }
    }
}
