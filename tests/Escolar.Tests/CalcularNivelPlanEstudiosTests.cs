/*
 * Checks that calcular places each study plan of a career at a level worked out from the school
 * year and the period, and marks the final level and the newest plan. The constructor seeds career
 * T03 with two ten-level semester plans and the 2095-2096 S2 period. Planes flattens the result
 * into comparable strings. Iniciar uses fixed August and January start dates, while Iniciar2 takes
 * the date from the period row and also fills in level ranges.
 */
using System;
using System.Data;
using System.Linq;
using Calcular_NivelPlanEstudios;
using Xunit;
using static Escolar.Tests.CalcularCicloPeriodoTests;

namespace Escolar.Tests
{
    // 003 calcular against the SQL Server stand-in. Career T03 has semester plans 2093 and 2088, both
    // "1-10"; period 2095-2096 S2 starts on 15 January 2096.
    public class CalcularNivelPlanEstudiosTests
    {
        public CalcularNivelPlanEstudiosTests()
        {
            // Both tables are cleared before inserting so reruns do not duplicate keys.
            Sql("DELETE FROM Carreras WHERE clave_carrera = 'T03'");
            Sql("DELETE FROM PlanesEstudios WHERE clave_carrera = 'T03'");
            Sql("INSERT INTO Carreras (clave_carrera, nombrecorto, nombre, clave_grado) VALUES ('T03', 'PRUEBA', 'CARRERA DE PRUEBA', 'L')");
            Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, total_periodos, periodo_lectivo, orden_niveles) VALUES " +
                "('T03', 2093, 0, 10, 'S', '1-10'), ('T03', 2088, 0, 10, 'S', '1-10')");
            Sql("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = '2095-2096'");
            Sql("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin, meses_periodo, ciclo_meses) VALUES ('2095-2096', 'S2', @p0, @p1, 6, 'ENERO - JUNIO 2096')",
                new DateTime(2096, 1, 15), new DateTime(2096, 6, 30));
        }

        /// <summary>
        /// Each plan becomes text such as "T03/2093/5/-U/0-0". F marks es_nivel_final, U marks
        /// ultimo_plan, and the last pair is rango_niveles X-Y. Cast throws if the list holds any
        /// other type.
        /// </summary>
        static string Planes(System.Collections.ArrayList l) =>
            string.Join(" ", l.Cast<calcular.Struct_Planes>().Select(p => $"{p.carrera}/{p.plan}/{p.nivel}/{(p.es_nivel_final ? "F" : "-")}{(p.ultimo_plan ? "U" : "-")}/{p.rango_niveles.X}-{p.rango_niveles.Y}"));

        [Fact]
        public void Iniciar_sigue_la_regla_de_fechas_fijas_S1_agosto_S2_enero()
        {
            // Passed by ref and filled in from the plan's periodo_lectivo column, which is 'S' in
            // the seeded rows.
            char periodoLectivo = ' ';
            // S1 counts from August of the first year: 2093 is at 2*2+1 = 5; 2088 at 7*2+1 = 15, past its last level.
            Assert.Equal("T03/2093/5/-U/0-0 T03/2088/15/F-/0-0", Planes(new calcular().Iniciar(C, 'L', false, "T03", "2095-2096", "S1", ref periodoLectivo, 2093)));
            Assert.Equal('S', periodoLectivo);
            // S2 counts from January of the second year.
            Assert.Equal("T03/2093/6/-U/0-0 T03/2088/16/F-/0-0", Planes(new calcular().Iniciar(C, 'L', false, "T03", "2095-2096", "S2", ref periodoLectivo, 2093)));
        }

        [Fact]
        public void Iniciar2_toma_la_fecha_del_periodo_y_marca_el_nivel_final_de_cada_plan()
        {
            // Only the plan key and level-order columns are supplied. The subjects table gets its
            // columns but no rows.
            var planes = new DataTable();
            planes.Columns.Add("clave_plan_estudios");
            planes.Columns.Add("orden_niveles");
            planes.Rows.Add(2093m, "1-10");
            planes.Rows.Add(2088m, "1-10");
            var materias = new DataTable();
            foreach (var c in new[] { "clave_plan_estudios", "clave_materia", "nivel" }) materias.Columns.Add(c);

            char periodoLectivo = ' ';
            // January 2096: 2093 is at 3*2 = 6 of 10; 2088, the older edition, goes on from 7 to 8*2 = 16, past 10.
            Assert.Equal("T03/2093/6/-U/1-6 T03/2088/16/F-/7-16",
                Planes(new calcular().Iniciar2(C, 'L', false, "T03", "2095-2096", "S2", ref periodoLectivo, 2088, materias, planes)));
            Assert.Equal('S', periodoLectivo);

            // With every program of the degree, T02's 2088 row sorts before T03's and ends only T02's scan.
            Sql("DELETE FROM Carreras WHERE clave_carrera = 'T02'");
            Sql("DELETE FROM PlanesEstudios WHERE clave_carrera = 'T02'");
            Sql("INSERT INTO Carreras (clave_carrera, nombrecorto, nombre, clave_grado) VALUES ('T02', 'PRUEBA', 'OTRA CARRERA', 'X')");
            Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, total_periodos, periodo_lectivo, orden_niveles) VALUES ('T02', 2088, 0, 10, 'S', '1-10')");
            // Moving T03 to grade X puts both careers under one degree, so the call for all
            // careers returns plans of each.
            Sql("UPDATE Carreras SET clave_grado = 'X' WHERE clave_carrera = 'T03'");
            // true with an empty career key asks for every career of grade X. The 2088 plan exists
            // in both T02 and T03.
            var todos = new calcular().Iniciar2(C, 'X', true, "", "2095-2096", "S2", ref periodoLectivo, 2088, materias, planes);
            // After filtering to T03, its plans and ranges match the single-career call, so T02's
            // 2088 row did not cut T03's scan short.
            Assert.Equal("T03/2093/6/-U/1-6 T03/2088/16/F-/7-16",
                Planes(new System.Collections.ArrayList(todos.Cast<calcular.Struct_Planes>().Where(p => p.carrera == "T03").ToArray())));
        }
    }
}
