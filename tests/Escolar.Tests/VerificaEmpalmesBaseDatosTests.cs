/*
 * Checks Verifica_Empalme against real enrolment and schedule rows. The constructor seeds one
 * student in two groups, and the test expects the name of the enrolled subject whose schedule
 * overlaps the proposed one, or an empty string when none does.
 */
using Verifica_Empalmes;
using Xunit;

namespace Escolar.Tests
{
    // 013 Verifica_Empalme through Consulta_InscripcionesxClaveUnica4: student 9001301 is enrolled in
    // FISICA (90131, Mon/Wed 7-9) and HISTORIA (90132, Tue 10-12).
    public class VerificaEmpalmesBaseDatosTests
    {
        /// <summary>
        /// The cycle, period and career are kept apart from other tests' data, and the constructor
        /// uses them for both the deletes and the inserts.
        /// </summary>
        const string Ciclo = "2098-2099", Periodo = "S2", Carrera = "913";

        public VerificaEmpalmesBaseDatosTests()
        {
            Bd.Ejecuta("DELETE FROM Inscripciones WHERE clave_unica = 9001301");
            // Clearing the whole cycle and period removes any schedule left behind by an earlier
            // run.
            Bd.Ejecuta("DELETE FROM HorariosGrupos WHERE clave_ciclo_escolar = @p0 AND periodo = @p1", Ciclo, Periodo);
            Bd.Ejecuta("DELETE FROM Materias WHERE clave_materia IN (90131, 90132)");
            Bd.Ejecuta("INSERT INTO Materias (clave_materia, nombre) VALUES (90131, 'FISICA'), (90132, 'HISTORIA')");
            // Each tuple holds the subject, the days as a string of day digits ("13" is Monday and
            // Wednesday, "2" is Tuesday), and the start and end hours.
            foreach (var h in new[] { (90131, "13", 7, 9), (90132, "2", 10, 12) })
            {
                Bd.Ejecuta("INSERT INTO HorariosGrupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, dias, hora_inicio, hora_final) " +
                           "VALUES (@p0, @p1, @p2, '001', @p3, @p4, @p5)", Ciclo, Periodo, h.Item1, h.Item2, h.Item3, h.Item4);
                Bd.Ejecuta("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios, generacion) " +
                           "VALUES (9001301, @p0, @p1, @p2, '001', @p3, 2099, 2099)", Ciclo, Periodo, h.Item1, Carrera);
            }
        }

        /// <summary>
        /// The student key is passed as text. Plan, generation and career match the seeded
        /// enrolments, which are the rows the query looks up.
        /// </summary>
        static string Empalme(string inicio, string fin, string dias) =>
            new CVerificaEmpalmes(Bd.Cadena).Verifica_Empalme(inicio, fin, dias, "9001301", Ciclo, Periodo, 1, 2099, Carrera, 2099, "", "", false);

        [Fact]
        public void Verifica_Empalme_da_la_materia_inscrita_que_se_empalma()
        {
            // The range 11-13 on days 2 and 4 shares the hour 11-12 with HISTORIA on Tuesday, so
            // HISTORIA's name is returned.
            Assert.Equal("HISTORIA", Empalme("11", "13", "24"));
            // FISICA ends at 9, the hour this range starts, which counts as touching and not
            // overlapping.
            Assert.Equal("", Empalme("9", "11", "135"));   // after FISICA, another day than HISTORIA
        }
    }
}
