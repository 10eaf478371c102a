using System;
using System.Collections.Generic;
using System.Data;

namespace Calcular_Ciclo_Periodo
{
    /// <summary>
    /// Reads the school periods from the CiclosEscolares table: one row per period
    /// (clave_ciclo_escolar, periodo) with its start and end dates, its length in months
    /// (meses_periodo: 6 for the semesters S1 and S2, less for the short VE and IV ones) and the
    /// months it covers (ciclo_meses).
    /// </summary>
    public class CiclosEscolaresFacade
    {
        private readonly SqlHelper.ConsultorSQL _consultor;

        public CiclosEscolaresFacade(string connectionString)
        {
            this._consultor = new SqlHelper.ConsultorSQL(connectionString);
        }

        /// <summary>
        /// Among the periods that last mesesPeriodo months, the current one is the last that has
        /// started by fecha. When fecha falls after its end (between two periods) and inscripcion is
        /// true, the next period is taken instead: the one students enrol for. The previous one is
        /// the period of the same length just before the current one. Throws when either is
        /// missing.
        /// </summary>
        public CiclosEscolaresResult GetCicloEscolarActualYAnterior(int mesesPeriodo, DateTime fecha, bool inscripcion)
        {
            var periodos = (DataTable)this._consultor.Ejecutar(
                "SELECT clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin, ciclo_meses FROM CiclosEscolares WHERE meses_periodo = @meses_periodo ORDER BY fecha_inicio",
                false, SqlHelper.Enumeradores.TipoResultado.DataTable, new Dictionary<string, object> { { "@meses_periodo", mesesPeriodo } });

            int actual = -1;
            for (int i = 0; i < periodos.Rows.Count; i++)
                if (Convert.ToDateTime(periodos.Rows[i]["fecha_inicio"]) <= fecha.Date) actual = i;
            if (inscripcion && actual + 1 < periodos.Rows.Count && (actual < 0 || Convert.ToDateTime(periodos.Rows[actual]["fecha_fin"]) < fecha.Date))
                actual++;
            if (actual < 1)
                throw new InvalidOperationException("No se encontró el ciclo escolar actual y el anterior.");

            return new CiclosEscolaresResult
            {
                CicloEscolarActual = Lee(periodos.Rows[actual]),
                CicloEscolarAnterior = Lee(periodos.Rows[actual - 1])
            };
        }

        /// <summary>
        /// The period with that key; one not in the table keeps the given values and no months.
        /// </summary>
        public CicloEscolar Crear(string ciclo, string periodo)
        {
            var filas = (DataTable)this._consultor.Ejecutar(
                "SELECT clave_ciclo_escolar, periodo, ciclo_meses FROM CiclosEscolares WHERE clave_ciclo_escolar = @ciclo AND periodo = @periodo",
                false, SqlHelper.Enumeradores.TipoResultado.DataTable, new Dictionary<string, object> { { "@ciclo", ciclo }, { "@periodo", periodo } });

            return filas.Rows.Count > 0 ? Lee(filas.Rows[0]) : new CicloEscolar { Ciclo = ciclo, Periodo = periodo };
        }

        private static CicloEscolar Lee(DataRow fila)
        {
            return new CicloEscolar
            {
                Ciclo = fila["clave_ciclo_escolar"].ToString().Trim(),
                Periodo = fila["periodo"].ToString().Trim(),
                DetalleMeses = fila["ciclo_meses"].ToString()
            };
        }
    }
}
