/*
 * Computes a student's current level, the next level to take, and a generation's level from plan
 * data. The plan's order string, split on '-', gives the first and last levels. The other methods
 * resolve the initial level first, so a plan with no row fails there with
 * InvalidOperationException before any later query runs. Missing data from NivelesQuery arrives as
 * a sentinel and is turned into an exception here.
 */
using System;
using System.Linq;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;
using Calcular_Ciclo_Periodo;
namespace Generar_Nivel_Actual
{
    class NivelesService
    {
        private readonly NivelesQuery _query;
        private readonly string _facultad;

        public NivelesService( string facultad, NivelesQuery query )
        {
            this._query = query;
            this._facultad = facultad;
        }

        internal short GetNivelInicial(string carrera, short plan)
        {
            string ordenSTR = this._query.GetOrdenNiveles(carrera, plan);
            // Takes the part before the first '-'; the "-1" sentinel (plan not found) is read whole.
            var nivelInicial = ordenSTR == "-1" ? (short)-1 : Conversions.ToShort(ordenSTR.Split('-')[0]);
            if (nivelInicial == -1)
                throw new InvalidOperationException("No se pudo obtener el nivel inicial del plan.");

            return nivelInicial;
        }

        internal short GetNivelFinal(string carrera, short plan)
        {
            var ordenSTR = this._query.GetOrdenNiveles(carrera, plan);
            // Takes the second part; the "-1" sentinel (plan not found) is read whole. An order with
            // no '-' throws IndexOutOfRangeException.
            var nivel_final = ordenSTR == "-1" ? (short)-1 : Conversions.ToShort(ordenSTR.Split('-')[1]);
            if (nivel_final == -1)
                throw new InvalidOperationException("No se pudo obtener el nivel final del plan.");

            return nivel_final;
        }

        internal short GetNivelActual(long claveUnica, string carrera, short plan, short generacion, short areaEspecializacion, CicloEscolar cicloescolar)
        {
            // This runs first so that an unknown plan throws before the student query, and so that
            // its value can be the fallback when no level qualifies.
            var nivelInicial = this.GetNivelInicial(carrera, plan);


            var datos_nivel = this._query.GetDatosNivel(Conversions.ToString(claveUnica), carrera, plan, generacion, areaEspecializacion, cicloescolar);
            if (datos_nivel.Count == 0)
                throw new InvalidOperationException("No se pudo obtener la información de los niveles del plan.");

            // A level qualifies with at least 2 enrolled-or-taken subjects, or with a count equal
            // to all the subjects it expects, and the highest qualifying level wins. For levels 1
            // (5 of 5), 2 (1 of 6) and 3 (0 of 6), only level 1 qualifies, giving 1.
            var nivelActual = datos_nivel
            .Where(d => d.InscritasOCursadas >= 2 || d.InscritasOCursadas == d.MateriasACursar)
            .Select(d => d.Nivel)
            .DefaultIfEmpty(nivelInicial)
            .Max();

            return nivelActual;
        }
        internal short GetNivelLlevar(long claveUnica, string carrera, short plan, short generacion, short areaEspecializacion, CicloEscolar cicloescolar )
        {
            var nivelActual = this.GetNivelActual(claveUnica, carrera, plan, generacion, areaEspecializacion, cicloescolar);

            // checked makes 32767 + 1 throw OverflowException instead of wrapping to -32768.
            return checked((short)(nivelActual + 1));
        }

        internal short GetNivelGeneracion(string carrera, short plan, short areaEspecializacion, short generacion, CicloEscolar cicloescolar)
        {
            var nivelInicial = this.GetNivelInicial(carrera, plan);

            var nivelGeneracion = this._query.GetNivelGeneracion(carrera, plan, areaEspecializacion, generacion, cicloescolar, nivelInicial);
            if (nivelGeneracion == -1)
                throw new InvalidOperationException("No se pudo obtener el nivel de la generación.");

            return nivelGeneracion;
        }
    }
}
