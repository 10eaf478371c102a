using System;
using Calcular_Ciclo_Periodo;
using Generar_Nivel_Actual;
using Xunit;
using static Escolar.Tests.CalcularCicloPeriodoTests;

namespace Escolar.Tests
{
    // 034 NivelesFacade against the SQL Server stand-in. Career T34: semester plan 2090 ("1-9") and yearly
    // plan 2080 ("1-5"). Plan 2090 has three required subjects at level 1, two at level 2, one elective at
    // level 3, one required at level 4 and two of area 2 at level 5. Student 9003401 took 93401, 93402
    // and 93409, 93410 (area 2) and is enrolled in 93404 and 93406 in 2090-2091 S2.
    public class GenerarNivelActualTests
    {
        static readonly CicloEscolar S1 = new CicloEscolar { Ciclo = "2090-2091", Periodo = "S1" };
        static readonly CicloEscolar S2 = new CicloEscolar { Ciclo = "2090-2091", Periodo = "S2" };

        public GenerarNivelActualTests()
        {
            Sql("DELETE FROM Carreras WHERE clave_carrera = 'T34'");
            Sql("DELETE FROM PlanesEstudios WHERE clave_carrera = 'T34'");
            Sql("DELETE FROM MateriasxPlan WHERE clave_carrera = 'T34'");
            Sql("DELETE FROM Kardex WHERE clave_unica = 9003401");
            Sql("DELETE FROM Inscripciones WHERE clave_unica = 9003401");
            Sql("INSERT INTO Carreras (clave_carrera, nombrecorto, nombre, clave_grado) VALUES ('T34', 'PRUEBA', 'CARRERA DE PRUEBA', 'L')");
            Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, periodo_lectivo, orden_niveles) VALUES ('T34', 2090, 0, 'S', '1-9'), ('T34', 2080, 0, 'A', '1-5')");
            Sql("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel, clave_tipo_materia) VALUES " +
                "('T34', 2090, 0, 93401, 1, 1), ('T34', 2090, 0, 93402, 1, 1), ('T34', 2090, 0, 93403, 1, 1), ('T34', 2090, 0, 93404, 2, 1), ('T34', 2090, 0, 93405, 2, 1), " +
                "('T34', 2090, 0, 93406, 3, 4), ('T34', 2090, 0, 93408, 4, 1), ('T34', 2090, 2, 93409, 5, 1), ('T34', 2090, 2, 93410, 5, 1)");
            Sql("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo) VALUES (9003401, 93401, '2090-2091', 'S1'), (9003401, 93402, '2090-2091', 'S1'), " +
                "(9003401, 93409, '2090-2091', 'S1'), (9003401, 93410, '2090-2091', 'S1')");
            Sql("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios) VALUES " +
                "(9003401, '2090-2091', 'S2', 93404, '001', 'T34', 2090), (9003401, '2090-2091', 'S2', 93406, '001', 'T34', 2090)");
        }

        static NivelesFacade Facade() => new NivelesFacade(C, "015");

        [Fact]
        public void GetNivelInicial_y_GetNivelFinal_leen_el_orden_de_niveles_y_fallan_sin_plan()
        {
            Assert.Equal(1, Facade().GetNivelInicial("T34", 2090));
            Assert.Equal(9, Facade().GetNivelFinal("T34", 2090));
            Assert.Equal("No se pudo obtener el nivel inicial del plan.", Assert.Throws<InvalidOperationException>(() => Facade().GetNivelInicial("T34", 2070)).Message);
            Assert.Equal("No se pudo obtener el nivel final del plan.", Assert.Throws<InvalidOperationException>(() => Facade().GetNivelFinal("T34", 2070)).Message);
        }

        [Fact]
        public void GetNivelActual_y_GetNivelLlevar_toman_el_mayor_nivel_con_dos_materias_o_completo()
        {
            // Level 1: two taken; level 2: one of two enrolled; level 3: its only elective enrolled (complete).
            Assert.Equal((short)3, Facade().GetNivelActual(9003401, "T34", 2090, 2090, 0, S2));
            Assert.Equal(4, Facade().GetNivelLlevar(9003401, "T34", 2090, 2090, 0, S2));
            // Area 2 adds level 5, both subjects taken.
            Assert.Equal(6, Facade().GetNivelLlevar(9003401, "T34", 2090, 2090, 2, S2));
            // In S1 the enrolments of S2 do not count: level 1 only.
            Assert.Equal((short)1, Facade().GetNivelActual(9003401, "T34", 2090, 2090, 0, S1));
            // A student with nothing is at the plan's first level.
            Assert.Equal((short)1, Facade().GetNivelActual(9003402, "T34", 2090, 2090, 0, S2));
        }

        [Fact]
        public void GetNivelGeneracion_cuenta_semestres_o_anios_desde_la_generacion()
        {
            Assert.Equal(5, Facade().GetNivelGeneracion("T34", 2090, 0, 2088, S1));   // 1 + 2 años x 2
            Assert.Equal(6, Facade().GetNivelGeneracion("T34", 2090, 0, 2088, S2));
            Assert.Equal(3, Facade().GetNivelGeneracion("T34", 2080, 0, 2088, S2));   // plan anual: 1 + 2
            Assert.Throws<InvalidOperationException>(() => Facade().GetNivelGeneracion("T34", 2070, 0, 2088, S1));
        }
    }
}
