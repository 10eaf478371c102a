/*
 * Seeds five periods across three school years, then asks the facade which period is current and
 * which one came before it, for given dates. xUnit runs the constructor before each test, so every
 * test starts from the same rows. The Sql helper and the connection string are also imported by
 * CalcularNivelPlanEstudiosTests through using static.
 */
using System;
using System.Collections.Generic;
using Calcular_Ciclo_Periodo;
using SqlHelper;
using Xunit;

namespace Escolar.Tests
{
    // Calcular_Ciclo_Periodo.CiclosEscolaresFacade against the CiclosEscolares table through the SQL Server
    // stand-in: semesters of 2090-2091 to 2092-2093 and a short summer period VE 2090-2091.
    public class CalcularCicloPeriodoTests
    {
        /// <summary>
        /// The connection string shared by both test classes that import this class.
        /// </summary>
        internal static readonly string C = Bd.Cadena;

        internal static void Sql(string sql, params object[] valores)
        {
            var p = new Dictionary<string, object>();
            for (int i = 0; i < valores.Length; i++) p.Add("@p" + i, valores[i]);
            new ConsultorSQL(C).Ejecutar(sql, false, Enumeradores.TipoResultado.NonQuery, p);
        }

        public CalcularCicloPeriodoTests()
        {
            // Removes the three school years before inserting them again, so reruns do not
            // duplicate keys.
            Sql("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar IN ('2090-2091', '2091-2092', '2092-2093')");
            foreach (var c in new[] {
                ("2090-2091", "S2", "2091-01-15", "2091-06-30", 6, "ENERO - JUNIO 2091"),
                ("2090-2091", "VE", "2091-07-01", "2091-07-31", 1, "JULIO 2091"),
                ("2091-2092", "S1", "2091-08-01", "2091-12-20", 6, "AGOSTO - DICIEMBRE 2091"),
                ("2091-2092", "S2", "2092-01-15", "2092-06-30", 6, "ENERO - JUNIO 2092"),
                ("2092-2093", "S1", "2092-08-01", "2092-12-20", 6, "AGOSTO - DICIEMBRE 2092") })
                Sql("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin, meses_periodo, ciclo_meses) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                    c.Item1, c.Item2, DateTime.Parse(c.Item3), DateTime.Parse(c.Item4), c.Item5, c.Item6);
        }

        /// <summary>
        /// Joins cycle and period, for example "2091-2092 S1", so that a single assertion checks
        /// both.
        /// </summary>
        static string Texto(CicloEscolar c) => c.Ciclo + " " + c.Periodo;

        [Fact]
        public void GetCicloEscolarActualYAnterior_toma_el_semestre_en_curso_y_el_anterior()
        {
            var f = new CiclosEscolaresFacade(C);
            // The 6 matches the months of the semester rows. The one-month VE row is therefore
            // passed over, which is why the previous period is S2 and not the summer.
            var r = f.GetCicloEscolarActualYAnterior(6, new DateTime(2091, 10, 10), false);
            Assert.Equal("2091-2092 S1", Texto(r.CicloEscolarActual));
            Assert.Equal("AGOSTO - DICIEMBRE 2091", r.CicloEscolarActual.DetalleMeses);
            Assert.Equal("2090-2091 S2", Texto(r.CicloEscolarAnterior));   // el verano no cuenta

            // Entre dos semestres: el último empezado, o el siguiente cuando es para inscribir.
            r = f.GetCicloEscolarActualYAnterior(6, new DateTime(2092, 7, 15), false);
            // On a date between two semesters, with the flag false, the current period is the last
            // one that has started.
            Assert.Equal("2091-2092 S2", Texto(r.CicloEscolarActual));
            Assert.Equal("2091-2092 S1", Texto(r.CicloEscolarAnterior));
            // With the flag true, the S1 that has not yet started becomes current, and the last
            // started semester becomes the previous one.
            r = f.GetCicloEscolarActualYAnterior(6, new DateTime(2092, 7, 15), true);
            Assert.Equal("2092-2093 S1", Texto(r.CicloEscolarActual));
            Assert.Equal("2091-2092 S2", Texto(r.CicloEscolarAnterior));

            // Crear builds one period from its key and still carries the month description of the
            // summer row.
            Assert.Equal("JULIO 2091", f.Crear("2090-2091", "VE").DetalleMeses);
        }
    }
}
