/*
 * Tests UltimoNivel's last-level checks against rows that the constructor seeds again before every
 * test. Sql and C come from CalcularCicloPeriodoTests through the static import. Es_Ultimo_Nivel
 * compares a level with the highest level of a plan. Es_Ultimo_Nivel2 also counts the passed and
 * enrolled credits, explains what is missing in a message, and records a council condition when
 * credits are short.
 */
using System.Collections;
using System.Data.SqlClient;
using Compartida;
using Valida_Ultimo_Nivel;
using Xunit;
using static Escolar.Tests.CalcularCicloPeriodoTests;

namespace Escolar.Tests
{
    // 030 UltimoNivel against the SQL Server stand-in. Career T30, plan 2090: 93001 (level 1, mandatory,
    // 10 credits), 93002 (level 2, mandatory, 10), 93003 (level 2, optional, 8), 93004 (level 3, the last,
    // mandatory, 6). The plan asks 26 mandatory and 8 optional credits. Student 9003001 passed 93001 and is
    // enrolled in 93002 in 2090-2091 S1.
    public class ValidaUltimoNivelTests
    {
        /// <summary>
        /// Every row this class uses is deleted before it is inserted, including the extra Kardex
        /// row that the credits test adds. Each test therefore starts from the same plan and
        /// student history.
        /// </summary>
        public ValidaUltimoNivelTests()
        {
            Sql("DELETE FROM MateriasxPlan WHERE clave_carrera = 'T30'");
            Sql("DELETE FROM PlanesEstudios WHERE clave_carrera = 'T30'");
            Sql("DELETE FROM Materias WHERE clave_materia BETWEEN 93001 AND 93004");
            Sql("DELETE FROM Kardex WHERE clave_unica = 9003001");
            Sql("DELETE FROM Inscripciones WHERE clave_unica = 9003001");
            Sql("INSERT INTO Materias (clave_materia, nombre, creditos) VALUES (93001, 'UNO', 10), (93002, 'DOS', 10), (93003, 'OPTATIVA', 8), (93004, 'ULTIMA', 6)");
            Sql("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel, clave_tipo_materia) VALUES " +
                "('T30', 2090, 0, 93001, 1, 1), ('T30', 2090, 0, 93002, 2, 1), ('T30', 2090, 0, 93003, 2, 2), ('T30', 2090, 0, 93004, 3, 1)");
            Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, creditos_obligatorios, creditos_optativos_cursar) VALUES ('T30', 2090, 0, 26, 8)");
            // 93001 is passed ('A') in 2089-2090 S2 and gives the 10 passed mandatory credits.
            Sql("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, estado_materia) VALUES (9003001, 93001, '2089-2090', 'S2', 'T30', 2090, 'A')");
            // The enrolment in 93002 for 2090-2091 S1 is what supplies the 10 enrolled mandatory
            // credits.
            Sql("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios) VALUES (9003001, '2090-2091', 'S1', 93002, '001', 'T30', 2090)");
        }

        [Fact]
        public void Es_Ultimo_Nivel_compara_con_el_nivel_mas_alto_del_plan()
        {
            var u = new UltimoNivel();
            // Level 3 is the highest level in plan 2090, so it is the last level. Each call gets a
            // new, unopened SqlConnection.
            Assert.True(u.Es_Ultimo_Nivel(3, "T30", 2090, new SqlConnection(C)));
            Assert.False(u.Es_Ultimo_Nivel(2, "T30", 2090, new SqlConnection(C)));
            // Plan 2091 has no rows, so even level 3 is not reported as last.
            Assert.False(u.Es_Ultimo_Nivel(3, "T30", 2091, new SqlConnection(C)));
        }

        [Fact]
        public void El_ultimo_nivel_pide_los_creditos_del_plan_y_si_faltan_va_al_consejo()
        {
            var u = new UltimoNivel();
            bool mostrar = false;
            string mensaje = "";
            var consejo = new ArrayList();
            // The local function fixes everything except faculty and level while enrolling in
            // 93004. Its ref arguments are the test's own variables, so mostrar and mensaje are
            // overwritten and consejo accumulates across every call.
            bool Valida(string facultad, short nivel) => u.Es_Ultimo_Nivel2(nivel, "T30", "93004", "9003001", 2090, "2090-2091", "S1",
                UltimoNivel.PROCESO_FINAL_REALIZAR.I_INSCRIPCION, ref mostrar, facultad, new SqlConnection(C), false, ref mensaje, 2089, ref consejo);

            // Mandatory: 10 passed + 10 enrolled of 26 - 6 (last level); optional: 0 of 8.
            Assert.False(Valida("015", 3));
            Assert.True(mostrar);
            Assert.Contains("Tienes: 0 de 8 optativos necesarios.", mensaje);
            // Since the mandatory credits are met, the message says nothing about them.
            Assert.DoesNotContain("obligatorios", mensaje);
            // Exactly one council entry is added, of the last-level type and for the subject being
            // enrolled.
            var condicion = Assert.IsType<ForAll.INSCRIPCIONXCONSEJO>(Assert.Single(consejo));
            Assert.Equal(ForAll.TIPOSCONDICION._ULTIMONIVEL, condicion.RegresaTipoCondicion());
            Assert.Equal("93004", condicion.RegresaClaveMateria());

            // Another faculty, or a level below the last, passes without the credits.
            Assert.True(Valida("001", 3));
            Assert.True(Valida("015", 2));

            // Passing the optional 93003 adds its 8 credits, giving 8 of 8.
            Sql("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, estado_materia) VALUES (9003001, 93003, '2089-2090', 'S2', 'T30', 2090, 'A')");
            Assert.True(Valida("015", 3));
            // The list still holds the first entry only, so a passing call adds no council
            // condition.
            Assert.Single(consejo);
        }
    }
}
