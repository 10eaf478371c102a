/*
 * Public entry point for level lookups. The constructor wires a query object over the connection
 * string and a service over that query. Each method then forwards its arguments to the matching
 * service method, with no order of calls required.
 */
using System.Data.SqlClient;

using Calcular_Ciclo_Periodo;

namespace Generar_Nivel_Actual
{
    public class NivelesFacade
    {
        private readonly string _connectionString;
        private readonly NivelesQuery _query;
        private readonly NivelesService _service;
        private readonly string _facultad;

        public NivelesFacade(string connectionString, string facultad)
        {
            this._connectionString = connectionString;
            this._query = new NivelesQuery(this._connectionString);
            this._service = new NivelesService(facultad, this._query);
        }

        public short GetNivelInicial(string carrera, short plan)
        {
            return this._service.GetNivelInicial(carrera, plan);
        }

        public short GetNivelFinal(string carrera, short plan)
        {
            return this._service.GetNivelFinal(carrera, plan);
        }

        public object GetNivelActual(long claveUnica, string carrera, short plan, short generacion, short areaEspecializacion, CicloEscolar cicloEscolar)
        {
            return this._service.GetNivelActual(claveUnica, carrera, plan, generacion, areaEspecializacion, cicloEscolar);
        }
        /// <summary>
        /// generacion arrives as int and is narrowed in a checked context, so a value outside
        /// -32768 to 32767 throws OverflowException before any query runs. The short result widens
        /// to int on return.
        /// </summary>
        public int GetNivelLlevar(long claveUnica, string carrera, short plan, int generacion, short areaEspecializacion, CicloEscolar cicloEscolar)
        {
            return this._service.GetNivelLlevar(claveUnica, carrera, plan, checked((short)generacion), areaEspecializacion, cicloEscolar);
        }
        public int GetNivelGeneracion(string carrera, short plan, short areaEspecializacion, int generacion, CicloEscolar cicloEscolar )
        {
           return this._service.GetNivelGeneracion(carrera, plan, areaEspecializacion, checked((short)generacion), cicloEscolar);
        }

    }
}
