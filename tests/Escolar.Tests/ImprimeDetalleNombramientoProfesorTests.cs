/*
 * Exercises the appointment-detail form. Reflection runs the setup methods Load would run, the
 * test picks the period and professor in their combos, and then it invokes the Generar click
 * handler. The result is the Imprime table plus the viewer's grid. Here the table has one row per
 * subject or activity with its own group, days, hours, appointment type, substitute and reason,
 * while the professor's totals, faculty and period heading repeat on every row.
 */
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ImprimeDetalleNombramientoProfesor;
using Xunit;

namespace Escolar.Tests
{
    // 032 FormDetalleNombramientoProfesor against db/004, db/006 and db/032: professor 93201 of faculty 996
    // (FISICA group 02 as DESCARGA, DEFINITIVO, Tue and Thu 12-14; INVESTIGACION on Fri 9-11, INTERINO,
    // substituting 93202 on sabbatical) and 93203 (nothing), in 2097-2098 S1. Load first checks the user's
    // directory groups ([directorio]); the tests do what Load does after that check and press "Generar".
    // Shares the staging table with 004 and 006 (ImprimeMapasDeHorarios).
    [Collection("ImprimeMapasDeHorarios")]
    public class ImprimeDetalleNombramientoProfesorTests
    {
        const string Ciclo = "2097-2098";

        /// <summary>
        /// Runs before every test. It also recreates faculty 996, whose name must reach the
        /// facultad column of each row.
        /// </summary>
        public ImprimeDetalleNombramientoProfesorTests()
        {
            Bd.Ejecuta("DELETE FROM Profesores WHERE rpe_profesor IN (93201, 93202, 93203)");
            Bd.Ejecuta("DELETE FROM Grupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM HorariosGrupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM ActividadesProfesores WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM Materias WHERE clave_materia = 93201");
            Bd.Ejecuta("DELETE FROM Actividades WHERE clave_actividad = 'INV97'");
            Bd.Ejecuta("DELETE FROM Salones WHERE clave_salon = 'B7'");
            Bd.Ejecuta("DELETE FROM Facultad WHERE id_dependencia = '996'");
            Bd.Ejecuta("INSERT INTO Facultad (id_dependencia, facultad) VALUES ('996', 'FACULTAD 996')");
            Bd.Ejecuta("INSERT INTO Profesores (rpe_profesor, nombre, apellido_paterno, apellido_materno, horas_periodo1, horas_periodo2, clave_percepcion, id_dependencia) " +
                       "VALUES (93201, 'MARIA', 'GARCIA', 'DIAZ', 5, 8, 1, '996'), (93202, 'JUAN', 'NAVA', 'ORTIZ', 3, 3, 2, '996'), (93203, 'EVA', 'SOLIS', 'VEGA', 2, 2, 1, '996')");
            Bd.Ejecuta("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo) VALUES (@p0, 'S1')", Ciclo);
            Bd.Ejecuta("INSERT INTO Materias (clave_materia, nombre, clave_habitat) VALUES (93201, 'FISICA', 'H7')");
            Bd.Ejecuta("INSERT INTO Salones (clave_salon, nombre_salon) VALUES ('B7', 'AULA B7')");
            Bd.Ejecuta("INSERT INTO Actividades (clave_actividad, nombre_actividad, clave_habitat) VALUES ('INV97', 'INVESTIGACION', 'H7')");
            Bd.Ejecuta("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, clave_materia_estatus, tipo_nombramiento) " +
                       "VALUES (@p0, 'S1', 93201, '02', 93201, 30, 8, 'DEFINITIVO')", Ciclo);
            Bd.Ejecuta("INSERT INTO HorariosGrupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, dias, hora_inicio, hora_final, clave_salon) " +
                       "VALUES (@p0, 'S1', 93201, '02', '24', 12, 14, 'B7')", Ciclo);
            Bd.Ejecuta("INSERT INTO ActividadesProfesores (clave_ciclo_escolar, periodo, rpe_profesor, clave_actividad, dias, hora_inicio, hora_final, clave_salon, " +
                       "tipo_nombramiento, rpe_profesor_sustituye, motivo) VALUES (@p0, 'S1', 93201, 'INV97', '5', 9, 11, 'B7', 'INTERINO', 93202, 'SABATICO')", Ciclo);
        }

        // The form as Load leaves it for an allowed user, with the period and professor chosen, after
        // "Generar": the report's table and the viewer's grid of it.
        static (escolarDataSet.ImprimeDataTable, DataGridView) Genera(string profesor)
        {
            var f = new FormDetalleNombramientoProfesor(Bd.Cadena);
            // The order matters: both combos must be filled before Elige can find items in them.
            foreach (var m in new[] { "formateaReportViewer", "llenaPeriodos", "llenaListaDeMaestros" })
                typeof(FormDetalleNombramientoProfesor).GetMethod(m, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, null);
            // Period items end in '~cycle~period' and professor items end in '~key', so a suffix
            // match selects them.
            Elige(f, "comboBoxPeriodo", "~" + Ciclo + "~S1");
            Elige(f, "comboBoxProfesor", "~" + profesor);
            // A null sender is passed, as nothing in these checks depends on which control raised
            // the click.
            typeof(FormDetalleNombramientoProfesor).GetMethod("buttonGenerar_Click", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(f, new object[] { null, System.EventArgs.Empty });
            var ds = (escolarDataSet)typeof(FormDetalleNombramientoProfesor).GetField("escolarDataSet", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
            var visor = f.Controls.Find("reportViewer1", true)[0];
            // FirstOrDefault gives null when the viewer built no grid, which is the empty-report
            // case.
            return (ds.Imprime, visor.Controls.Find("escolarDataSet_Imprime", true).OfType<DataGridView>().FirstOrDefault());
        }

        static void Elige(Form f, string combo, string fin)
        {
            var c = (ComboBox)f.Controls.Find(combo, true)[0];
            // If no item ends with the suffix, FindIndex returns -1, which clears the selection
            // instead of throwing.
            c.SelectedIndex = c.Items.Cast<object>().Select(i => i.ToString()).ToList().FindIndex(i => i.EndsWith(fin));
        }

        static object[] Campos(System.Data.DataRow r, params string[] campos) => campos.Select(c => r[c]).ToArray();

        [Fact]
        public void Detalle_de_un_nombramiento_con_materias_y_actividades()
        {
            var (tabla, rejilla) = Genera("93201");

            var filas = tabla.Rows.Cast<System.Data.DataRow>().ToArray();
            Assert.Equal(2, filas.Length);
            // Days stay as the raw string '24' and hours come back as decimals. With no
            // substitute, nombre_sustituye is two spaces and motivo is empty.
            Assert.Equal(new object[] { "FISICA,\r\nDESCARGA", "02", "H7", "24", 12m, 14m, "B7", "DEFINITIVO", "  ", "" },
                         Campos(filas[0], "nombre_materia_actividad", "clave_grupo", "clave_habitat", "dias", "hora_inicio", "hora_final", "clave_salon", "tipo_nombramiento", "nombre_sustituye", "motivo"));
            // The activity row has '~~~' for its group and carries the substitute, built as
            // paternal, maternal, given name from 93202, along with the reason.
            Assert.Equal(new object[] { "INVESTIGACION", "~~~", "5", 9m, 11m, "INTERINO", "NAVA ORTIZ JUAN", "SABATICO" },
                         Campos(filas[1], "nombre_materia_actividad", "clave_grupo", "dias", "hora_inicio", "hora_final", "tipo_nombramiento", "nombre_sustituye", "motivo"));
            // diferencia_horas is proposed minus definitive: 6 - 5 = 1.
            foreach (var r in filas)
            {
                // Proposed: 4 hours of FISICA and 2 of INVESTIGACION against 5 definitive hours in S1.
                Assert.Equal(new object[] { "GARCIA DIAZ MARIA", "5", "6", "1", "FACULTAD 996", "996" },
                             Campos(r, "nombre_profesor", "horas_definitivas", "horas_esta_propuesta", "diferencia_horas", "facultad", "id_dependencia"));
                // S1 of cycle 2097-2098 is headed with the cycle's first year, AGOSTO - DICIEMBRE
                // 2097.
                Assert.Equal("PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n(PERIODO: AGOSTO - DICIEMBRE 2097)", r["desc_periodo"]);
            }
            // ids count up from 1 in row order, with the subject before the activity.
            Assert.Equal(new object[] { 1L, 2L }, filas.Select(r => r["id"]));

            // The grid is transposed, with names in column 0, so two rows give Count - 1 = 2.
            Assert.Equal(2, rejilla.Columns.Count - 1);
            // The staging rows for the professor must be gone once the report is built, or later
            // runs and the other forms sharing the table would see them.
            Assert.Empty(Bd.Lista("SELECT id FROM ImprimeMapasDeHorarios WHERE rpe_profesor = 93201"));   // staging emptied again
        }

        [Fact]
        public void Profesor_sin_nombramiento_no_da_reporte()
        {
            // A professor with neither groups nor activities gives an empty table and no grid.
            var (tabla, rejilla) = Genera("93203");
            Assert.Equal(0, tabla.Rows.Count);
            Assert.Null(rejilla);
        }
    }
}
