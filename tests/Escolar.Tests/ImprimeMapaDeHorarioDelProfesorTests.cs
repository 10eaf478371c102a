/*
 * Tests the professor schedule-map form. Reflection sets the private fields Load would fill after
 * its directory check: faculty 904 and the current and next periods. The test then runs the
 * list-filling methods, chooses a period and either a professor or the full-time option, and
 * invokes the report action. Genera returns the HorarioDelProfesor table and the viewer's
 * transposed grid, which Visto reads field by field. Cases cover the hour-by-weekday grid, an hour
 * late in the day, a full-time run with one row per scheduled professor, and a professor or period
 * without a schedule.
 */
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ImprimeMapaDeHorarioDelProfesor;
using Xunit;

namespace Escolar.Tests
{
    // 004 FormImprimeHorarioProfesor against db/004: professors 90401 (full time: CALCULO group 01 on Mon
    // and Wed 7-9, TUTORIAS on Wed 10-11), 90402 (hourly, nothing scheduled) and 90403 (full time:
    // ALGEBRA on Tue 12-13), all in 2093-2094 S1. The form's Load first checks the user's directory
    // groups ([directorio]); the tests do what Load does after that check and then press "VER REPORTE".
    [Collection("ImprimeMapasDeHorarios")]
    public class ImprimeMapaDeHorarioDelProfesorTests
    {
        const string Ciclo = "2093-2094";
        /// <summary>
        /// Expected cell text for a group and for an activity: name, habitat with group, room and
        /// ACTIVO, each on its own line.
        /// </summary>
        const string Materia = "CALCULO\r\nH1 - 01\r\nA1\r\nACTIVO", Tutoria = "TUTORIAS\r\nH1\r\nA1\r\nACTIVO";

        /// <summary>
        /// xUnit builds a new instance per test, so these deletes and inserts reseed the cycle
        /// before each case.
        /// </summary>
        public ImprimeMapaDeHorarioDelProfesorTests()
        {
            Bd.Ejecuta("DELETE FROM Profesores WHERE rpe_profesor IN (90401, 90402, 90403)");
            Bd.Ejecuta("DELETE FROM Grupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM HorariosGrupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM ActividadesProfesores WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM Materias WHERE clave_materia IN (90401, 90403)");
            Bd.Ejecuta("DELETE FROM Actividades WHERE clave_actividad = 'TUT94'");
            Bd.Ejecuta("DELETE FROM Salones WHERE clave_salon = 'A1'");
            Bd.Ejecuta("INSERT INTO Profesores (rpe_profesor, nombre, apellido_paterno, apellido_materno, horas_periodo1, horas_periodo2, clave_percepcion, id_dependencia) " +
                       "VALUES (90401, 'ANA', 'PEREZ', 'LOPEZ', 6, 4, 1, '904'), (90402, 'LUIS', 'QUIROZ', 'MEZA', 3, 3, 2, '904'), (90403, 'EVA', 'RUIZ', 'SOTO', 2, 2, 1, '904')");
            Bd.Ejecuta("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo) VALUES (@p0, 'S1')", Ciclo);
            Bd.Ejecuta("INSERT INTO Materias (clave_materia, nombre, clave_habitat) VALUES (90401, 'CALCULO', 'H1'), (90403, 'ALGEBRA', 'H1')");
            Bd.Ejecuta("INSERT INTO Salones (clave_salon, nombre_salon) VALUES ('A1', 'AULA 1')");
            Bd.Ejecuta("INSERT INTO Actividades (clave_actividad, nombre_actividad, clave_habitat) VALUES ('TUT94', 'TUTORIAS', 'H1')");
            // Each tuple is (key, days, start, end). The same number serves as clave_materia and
            // rpe_profesor, and every group is '01' in room A1.
            foreach (var g in new[] { (90401, "13", 7, 9), (90403, "2", 12, 13) })
            {
                Bd.Ejecuta("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, clave_materia_estatus) " +
                           "VALUES (@p0, 'S1', @p1, '01', @p1, 30, 1)", Ciclo, g.Item1);
                Bd.Ejecuta("INSERT INTO HorariosGrupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, dias, hora_inicio, hora_final, clave_salon) " +
                           "VALUES (@p0, 'S1', @p1, '01', @p2, @p3, @p4, 'A1')", Ciclo, g.Item1, g.Item2, g.Item3, g.Item4);
            }
            // Only 90401 gets an activity, and no appointment type or substitute is set for it.
            Bd.Ejecuta("INSERT INTO ActividadesProfesores (clave_ciclo_escolar, periodo, rpe_profesor, clave_actividad, dias, hora_inicio, hora_final, clave_salon) " +
                       "VALUES (@p0, 'S1', 90401, 'TUT94', '3', 10, 11, 'A1')", Ciclo);
        }

        // The form as Load leaves it for a user in an allowed group: current period 2093-2094 S1, the next
        // one ("SIGUIENTE SEMESTRE") 2093-2094 S2, faculty 904.
        static FormImprimeHorarioProfesor Forma()
        {
            var f = new FormImprimeHorarioProfesor(Bd.Cadena);
            // These are the fields Load fills after the directory check. The next period shares
            // the cycle string and differs only in being S2.
            foreach (var c in new[] { ("g_id_dependencia", "904"), ("g_clave_ciclo_escolar_act", Ciclo), ("g_periodo_act", "S1"),
                                      ("g_clave_ciclo_escolar_sig", Ciclo), ("g_periodo_sig", "S2") })
                typeof(FormImprimeHorarioProfesor).GetField(c.Item1, BindingFlags.NonPublic | BindingFlags.Instance).SetValue(f, c.Item2);
            // The combos must be filled before Elige can look up items in them.
            foreach (var m in new[] { "formateaReportViewer", "llenaPeriodos", "llenaListaDeMaestros" })
                Llama(f, m);
            return f;
        }

        /// <summary>
        /// GetMethod returns null for a renamed method, so Invoke then fails with a
        /// NullReferenceException.
        /// </summary>
        static void Llama(Form f, string metodo) =>
            typeof(FormImprimeHorarioProfesor).GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, null);

        static T Control<T>(Form f, string nombre) where T : Control => (T)f.Controls.Find(nombre, true)[0];

        static void Elige(Form f, string combo, string fin)
        {
            var c = Control<ComboBox>(f, combo);
            // If no item ends with the suffix, FindIndex returns -1 and the selection is cleared.
            c.SelectedIndex = c.Items.Cast<object>().Select(i => i.ToString()).ToList().FindIndex(i => i.EndsWith(fin));
        }

        // "VER REPORTE": the staged rows that reached the report's data set, and the viewer's grid of them.
        static (escolarDataSet.HorarioDelProfesorDataTable, DataGridView) Genera(Form f)
        {
            // The method name is used as it stands. It is the action behind the report button.
            Llama(f, "accionBoronGeneraReporte");
            var ds = (escolarDataSet)typeof(FormImprimeHorarioProfesor).GetField("escolarDataSet", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
            var visor = Control<Control>(f, "reportViewerHorarioDelProfesor");
            // FirstOrDefault yields null when the viewer built no grid for an empty table.
            return (ds.HorarioDelProfesor, visor.Controls.Find("escolarDataSet_HorarioDelProfesor", true).OfType<DataGridView>().FirstOrDefault());
        }

        // What the viewer shows of a field of the report's n-th row.
        static object Visto(DataGridView rejilla, string campo, int fila) =>
            rejilla.Rows.Cast<DataGridViewRow>().Single(v => (string)v.Cells[0].Value == campo).Cells[fila].Value;

        /// <summary>
        /// Joins the six weekday slots, Monday first, with '~'; for example, dias '13' fills slots
        /// 1 and 3.
        /// </summary>
        static string Renglon(params string[] dias) => string.Join("~", dias);

        [Fact]
        public void Materias_y_actividades_de_dos_dias_quedan_en_sus_celdas_y_llegan_al_visor()
        {
            var f = Forma();
            Elige(f, "comboBoxPeriodo", "~" + Ciclo + "~S1");
            Elige(f, "comboBoxProfesor", "~90401");
            var (tabla, rejilla) = Genera(f);

            var r = Assert.Single(tabla.Rows.Cast<escolarDataSet.HorarioDelProfesorRow>());
            // The 7-9 class fills horario07 and horario08 but not horario09, because hora_final is
            // excluded.
            Assert.Equal(Renglon(Materia, " ", Materia, " ", " ", " "), r.horario07);
            Assert.Equal(Renglon(Materia, " ", Materia, " ", " ", " "), r.horario08);
            Assert.Equal(Renglon(" ", " ", " ", " ", " ", " "), r.horario09);
            // Tutoring on day '3' lands in the third slot of the 10 o'clock column.
            Assert.Equal(Renglon(" ", " ", Tutoria, " ", " ", " "), r["horario10"]);
            Assert.Equal("PEREZ LOPEZ ANA", r["nombre_profesor"]);
            // S1 of 2093-2094 is headed with the cycle's first year.
            Assert.Equal("PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n(PERIODO: AGOSTO - DICIEMBRE 2093)", r["desc_periodo"]);
            // Proposed hours are 2 x 2 h + 1 h = 5, against horas_periodo1 = 6, so the difference
            // is 5 - 6 = -1.
            Assert.Equal(new object[] { "5", "6", "-1" }, new[] { r["horas_esta_propuesta"], r["horas_definitivas"], r["diferencia_horas"] });

            // Column 1 of the transposed grid is the first report row, so it must show the same
            // text as the table.
            Assert.Equal(r.horario07, Visto(rejilla, "horario07", 1));
            Assert.Empty(Bd.Lista("SELECT id FROM ImprimeMapasDeHorarios WHERE rpe_profesor = 90401"));   // staging emptied again
        }

        [Fact]
        public void Una_hora_desde_las_22_queda_fuera_de_la_rejilla()
        {
            // ALGEBRA moves to 21-23. The test checks only that the 21 hour is placed, in the
            // Tuesday slot from dias '2'.
            Bd.Ejecuta("UPDATE HorariosGrupos SET hora_inicio = 21, hora_final = 23 WHERE clave_ciclo_escolar = @p0 AND clave_materia = 90403", Ciclo);
            var f = Forma();
            Elige(f, "comboBoxPeriodo", "~" + Ciclo + "~S1");
            Elige(f, "comboBoxProfesor", "~90403");
            var (tabla, _) = Genera(f);

            var r = Assert.Single(tabla.Rows.Cast<escolarDataSet.HorarioDelProfesorRow>());
            Assert.Equal(Renglon(" ", "ALGEBRA\r\nH1 - 01\r\nA1\r\nACTIVO", " ", " ", " ", " "), r["horario21"]);
        }

        [Fact]
        public void Tiempo_completo_da_una_hoja_por_profesor_con_horario()
        {
            var f = Forma();
            Elige(f, "comboBoxPeriodo", "~" + Ciclo + "~S1");
            // With the full-time option no single professor is chosen.
            Control<RadioButton>(f, "radioButtonTiempoCompleto").Checked = true;
            var (tabla, rejilla) = Genera(f);

            // Rows come back for 90401 and 90403 and not for 90402, which has nothing scheduled.
            // Sorting is needed because the row order is not part of the contract.
            Assert.Equal(new[] { 90401m, 90403m }, tabla.Rows.Cast<System.Data.DataRow>().Select(r => (decimal)r["rpe_profesor"]).OrderBy(x => x));
            var eva = tabla.Rows.Cast<escolarDataSet.HorarioDelProfesorRow>().Single(r => (decimal)r["rpe_profesor"] == 90403m);
            Assert.Equal(Renglon(" ", "ALGEBRA\r\nH1 - 01\r\nA1\r\nACTIVO", " ", " ", " ", " "), eva["horario12"]);
            // Two professors give two report rows, hence two grid columns after the names column.
            Assert.Equal(2, rejilla.Columns.Count - 1);
        }

        [Fact]
        public void Profesor_sin_horario()
        {
            // In a period of the database: nothing to print, the viewer gets nothing.
            var f = Forma();
            Elige(f, "comboBoxPeriodo", "~" + Ciclo + "~S1");
            Elige(f, "comboBoxProfesor", "~90402");
            var (tabla, rejilla) = Genera(f);
            // A professor with nothing in a period that has scheduled rows gives an empty table
            // and no grid.
            Assert.Equal(0, tabla.Rows.Count);
            Assert.Null(rejilla);

            // Next semester: the blank sheet with the professor's definitive hours (S2) as the heading.
            f = Forma();
            // Picks the first period item directly. The heading and S2 hours expected below show
            // that it is the next semester.
            Control<ComboBox>(f, "comboBoxPeriodo").SelectedIndex = 0;
            Elige(f, "comboBoxProfesor", "~90401");
            (tabla, rejilla) = Genera(f);
            var r = Assert.Single(tabla.Rows.Cast<escolarDataSet.HorarioDelProfesorRow>());
            Assert.Equal(Renglon(" ", " ", " ", " ", " ", " "), r.horario07);
            // Nothing is proposed and horas_periodo2 = 4 is definitive, so the difference is 0 - 4
            // = -4.
            Assert.Equal(new object[] { "0", "4", "-4" }, new[] { r["horas_esta_propuesta"], r["horas_definitivas"], r["diferencia_horas"] });
            // S2 of 2093-2094 is headed with the cycle's second year.
            Assert.Equal("PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n(PERIODO: ENERO - JUNIO 2094)", r["desc_periodo"]);
            // The blank sheet still reaches the viewer as a one-column grid.
            Assert.Equal(r.horario07, Visto(rejilla, "horario07", 1));
        }
    }
}
