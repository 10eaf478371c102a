/*
 * Drives the complete-schedule form without its Load. Reflection runs the first timer's tick, the
 * test checks that the period and the preselected professor were chosen and the second timer
 * armed, and then it runs that timer's tick and reads the filled Imprime table and the report
 * viewer. xUnit builds a new instance for each test, so the constructor reseeds the cycle's
 * professors, groups, schedules and activities before every case. Assertions cover the
 * hour-by-weekday grid, the hour totals, the appointment and substitute columns, and the empty
 * case.
 */
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using HorarioCompletoProfesor;
using Xunit;

namespace Escolar.Tests
{
    // 006 FormHorarioCompleto against db/004 and db/006: professor 90601 (CALCULO group 01, DEFINITIVO, Mon
    // and Wed 7-9; TUTORIAS on Wed 10-11, INTERINO, substituting 90602 on leave) and 90603 (nothing), all in
    // 2096-2097 S1. Load first checks the user's directory groups ([directorio]); the tests do what Load
    // does after that check. Shares the staging table with 004 and 032 (ImprimeMapasDeHorarios).
    [Collection("ImprimeMapasDeHorarios")]
    public class HorarioCompletoProfesorTests
    {
        const string Ciclo = "2096-2097";
        /// <summary>
        /// Expected cell text: name, habitat with group (activities have no group), room and
        /// ACTIVO, each on its own line.
        /// </summary>
        const string Materia = "CALCULO\r\nH6 - 01\r\nA6\r\nACTIVO", Tutoria = "TUTORIAS\r\nH6\r\nA6\r\nACTIVO";

        /// <summary>
        /// Deleting before inserting keeps rows left by an earlier or aborted run from clashing
        /// with the fresh inserts.
        /// </summary>
        public HorarioCompletoProfesorTests()
        {
            Bd.Ejecuta("DELETE FROM Profesores WHERE rpe_profesor IN (90601, 90602, 90603)");
            Bd.Ejecuta("DELETE FROM Grupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM HorariosGrupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM ActividadesProfesores WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM Materias WHERE clave_materia = 90601");
            Bd.Ejecuta("DELETE FROM Actividades WHERE clave_actividad = 'TUT96'");
            Bd.Ejecuta("DELETE FROM Salones WHERE clave_salon = 'A6'");
            Bd.Ejecuta("INSERT INTO Profesores (rpe_profesor, nombre, apellido_paterno, apellido_materno, horas_periodo1, horas_periodo2, clave_percepcion) " +
                       "VALUES (90601, 'ANA', 'PEREZ', 'LOPEZ', 6, 4, 1), (90602, 'LUIS', 'QUIROZ', 'MEZA', 3, 3, 2), (90603, 'EVA', 'RUIZ', 'SOTO', 2, 2, 1)");
            Bd.Ejecuta("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo) VALUES (@p0, 'S1')", Ciclo);
            Bd.Ejecuta("INSERT INTO Materias (clave_materia, nombre, clave_habitat) VALUES (90601, 'CALCULO', 'H6')");
            Bd.Ejecuta("INSERT INTO Salones (clave_salon, nombre_salon) VALUES ('A6', 'AULA 6')");
            Bd.Ejecuta("INSERT INTO Actividades (clave_actividad, nombre_actividad, clave_habitat) VALUES ('TUT96', 'TUTORIAS', 'H6')");
            Bd.Ejecuta("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, clave_materia_estatus, tipo_nombramiento) " +
                       "VALUES (@p0, 'S1', 90601, '01', 90601, 30, 1, 'DEFINITIVO')", Ciclo);
            Bd.Ejecuta("INSERT INTO HorariosGrupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, dias, hora_inicio, hora_final, clave_salon) " +
                       "VALUES (@p0, 'S1', 90601, '01', '13', 7, 9, 'A6')", Ciclo);
            Bd.Ejecuta("INSERT INTO ActividadesProfesores (clave_ciclo_escolar, periodo, rpe_profesor, clave_actividad, dias, hora_inicio, hora_final, clave_salon, " +
                       "tipo_nombramiento, rpe_profesor_sustituye, motivo) VALUES (@p0, 'S1', 90601, 'TUT96', '3', 10, 11, 'A6', 'INTERINO', 90602, 'LICENCIA')", Ciclo);
        }

        /// <summary>
        /// If a private member is renamed, GetField or GetMethod returns null and the test fails
        /// with a NullReferenceException instead of an assertion message.
        /// </summary>
        static object Privado(Form f, string nombre) =>
            typeof(FormHorarioCompleto).GetField(nombre, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);

        static void Llama(Form f, string metodo, params object[] args) =>
            typeof(FormHorarioCompleto).GetMethod(metodo, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, args);

        // What Load starts for an allowed user: the first timer fills the lists and, with a professor
        // preselected, starts the second, which generates the report by itself.
        static (escolarDataSet.ImprimeDataTable, Control) Automatico(string profesor, bool actividades)
        {
            var f = new FormHorarioCompleto(Bd.Cadena, Ciclo, "S1", profesor, actividades);
            Llama(f, "timerInicia_Tick", null, System.EventArgs.Empty);
            Assert.EndsWith("~" + Ciclo + "~S1", ((ComboBox)f.Controls.Find("comboBoxPeriodo", true)[0]).SelectedItem.ToString());
            Assert.EndsWith("~" + profesor, ((ComboBox)f.Controls.Find("comboBoxProfesor", true)[0]).SelectedItem.ToString());
            // The first tick must have armed the second timer, or nothing would generate the
            // report.
            Assert.True(((Timer)Privado(f, "timerMuestraEnAutomatico")).Enabled);
            Llama(f, "timerMuestraEnAutomatico_Tick", null, System.EventArgs.Empty);
            // Returns the form's private data set table and viewer, the only places where the
            // generated report can be observed.
            return (((escolarDataSet)Privado(f, "escolarDataSet")).Imprime, (Control)Privado(f, "reportViewer1"));
        }

        static DataGridView Rejilla(Control visor) =>
            visor.Controls.Find("escolarDataSet_Imprime", true).OfType<DataGridView>().FirstOrDefault();

        /// <summary>
        /// Joins the six weekday slots, Monday first, with '~', which is the layout of each
        /// horarioNN column. For example, dias '13' fills slots 1 and 3.
        /// </summary>
        static string Renglon(params string[] dias) => string.Join("~", dias);

        [Fact]
        public void Profesor_preseleccionado_con_actividades_da_una_linea_por_materia_y_actividad()
        {
            var (tabla, visor) = Automatico("90601", true);

            var filas = tabla.Rows.Cast<System.Data.DataRow>().ToArray();
            Assert.Equal(new object[] { "CALCULO,\r\nACTIVO", "TUTORIAS" }, filas.Select(r => r["nombre_materia_actividad"]));
            foreach (var r in filas)
            {
                // Each hour from hora_inicio up to, but not including, hora_final gets a column:
                // the 7-9 class fills horario07 and horario08, and the 10-11 tutoring fills only
                // horario10. Every line carries the same whole-week grid.
                Assert.Equal(Renglon(Materia, " ", Materia, " ", " ", " "), r["horario07"]);
                Assert.Equal(Renglon(" ", " ", Tutoria, " ", " ", " "), r["horario10"]);
                Assert.Equal("PEREZ LOPEZ ANA", r["nombre_profesor"]);
                // Proposed hours are 2 days x 2 h of CALCULO plus 1 h of TUTORIAS = 5. Definitive
                // hours are horas_periodo1 = 6 for S1. The difference is 5 - 6 = -1.
                Assert.Equal(new object[] { "5", "6", "-1" }, new[] { r["horas_esta_propuesta"], r["horas_definitivas"], r["diferencia_horas"] });
            }
            // The subject line keeps its group and decimal hours. With no substitute,
            // nombre_sustituye is two spaces and motivo is empty.
            Assert.Equal(new object[] { "01", "13", 7m, 9m, "A6", "DEFINITIVO", "  ", "" },
                         new[] { "clave_grupo", "dias", "hora_inicio", "hora_final", "clave_salon", "tipo_nombramiento", "nombre_sustituye", "motivo" }.Select(c => filas[0][c]));
            // The activity line has '~~~' where a group would go. The substitute's name is built
            // as paternal, maternal, given name from professor 90602.
            Assert.Equal(new object[] { "~~~", "INTERINO", "QUIROZ MEZA LUIS", "LICENCIA" },
                         new[] { "clave_grupo", "tipo_nombramiento", "nombre_sustituye", "motivo" }.Select(c => filas[1][c]));

            // The viewer's grid is transposed: column 0 holds field names and each further column
            // holds one report row, so Count - 1 is the row count.
            Assert.Equal(2, Rejilla(visor).Columns.Count - 1);
            Assert.Empty(Bd.Lista("SELECT id FROM ImprimeMapasDeHorarios WHERE rpe_profesor = 90601"));   // staging emptied again
        }

        [Fact]
        public void Profesor_preseleccionado_sin_actividades_solo_muestra_sus_materias()
        {
            var (tabla, visor) = Automatico("90601", false);

            var r = Assert.Single(tabla.Rows.Cast<System.Data.DataRow>());
            Assert.Equal("CALCULO,\r\nACTIVO", r["nombre_materia_actividad"]);
            Assert.Equal(Renglon(Materia, " ", Materia, " ", " ", " "), r["horario08"]);
            Assert.Equal(Renglon(" ", " ", " ", " ", " ", " "), r["horario10"]);
            // Without activities only CALCULO's 4 hours count, so the difference is 4 - 6 = -2.
            Assert.Equal(new object[] { "4", "6", "-2" }, new[] { r["horas_esta_propuesta"], r["horas_definitivas"], r["diferencia_horas"] });
            // One report row gives one grid column after the names column.
            Assert.Equal(1, Rejilla(visor).Columns.Count - 1);
        }

        [Fact]
        public void Una_hora_antes_de_las_7_queda_fuera_de_la_rejilla()
        {
            // The class now starts at 6 and still ends at 9. The test checks only that horario07
            // keeps the subject.
            Bd.Ejecuta("UPDATE HorariosGrupos SET hora_inicio = 6 WHERE clave_ciclo_escolar = @p0", Ciclo);
            var (tabla, _) = Automatico("90601", false);

            var r = Assert.Single(tabla.Rows.Cast<System.Data.DataRow>());
            Assert.Equal(Renglon(Materia, " ", Materia, " ", " ", " "), r["horario07"]);
        }

        [Fact]
        public void Profesor_sin_horario_no_da_reporte()
        {
            // A professor with nothing scheduled yields an empty table.
            var (tabla, visor) = Automatico("90603", true);
            Assert.Equal(0, tabla.Rows.Count);
            // With no rows the viewer builds no grid, so Rejilla returns null.
            Assert.Null(Rejilla(visor));
        }
    }
}
