/*
 * Drives FormListasAsistenciaProfesores without a user: private methods, fields and event handlers
 * are reached by reflection and called directly, and dialogs are answered by polling timers. The
 * constructor seeds the professor, subject, activity, room, a justification and a cycle that spans
 * today and tomorrow. Forma then starts the form and inserts the group, its schedule and the
 * activity into whatever cycle and period the form loaded, so those rows must come after start-up.
 * Falta writes absences straight into Profesores_Inasistencias and Faltas reads them back as
 * slash-joined rows, so each test compares what the form saved against exact strings.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ListasAsistenciaProfesores;
using OfficeOpenXml;
using Xunit;

namespace Escolar.Tests
{
    // 026 FormListasAsistenciaProfesores against db/026 (and 004's schedule procedures): professor 92601 (entity E26/S26)
    // teaches FISICA (92601) group 01 on Monday and Wednesday 7-9 in room B26 and has ASESORIAS (activity 92601) on
    // Monday 10-11, in the school period the form takes at start-up. The week is the one two weeks before today.
    // The form starts as timerCargando_Tick leaves it after the directory check ([directorio]), for a supervisor.
    public class ListasAsistenciaProfesoresTests : IDisposable
    {
        /// <summary>
        /// Private instance members, the kind every reflection helper below looks up.
        /// </summary>
        const BindingFlags Todo = BindingFlags.NonPublic | BindingFlags.Instance;
        /// <summary>
        /// (d + 6) % 7 counts days since Monday, with Sunday as 6. A Thursday gives 3, so the
        /// result is this week's Monday minus 14 days: Thursday 21 March 2024 gives Monday 4 March
        /// 2024.
        /// </summary>
        static readonly DateTime Lunes = DateTime.Today.AddDays(-(((int)DateTime.Today.DayOfWeek + 6) % 7) - 14);
        static readonly DateTime Miercoles = Lunes.AddDays(2);
        /// <summary>
        /// The same dd/MM/yyyy text the form's date boxes take and that Faltas produces for
        /// Fecha_Inasistencia.
        /// </summary>
        static string Texto(DateTime f) => f.ToString("dd/MM/yyyy");

        public ListasAsistenciaProfesoresTests()
        {
            // Rows are deleted by the test's keys first, so reruns start from the same data.
            // Groups are deleted by professor because Forma inserts them into a cycle not known
            // here.
            Bd.Ejecuta("DELETE FROM Profesores WHERE rpe_profesor = 92601");
            Bd.Ejecuta("DELETE FROM Grupos WHERE rpe_profesor = 92601");
            Bd.Ejecuta("DELETE FROM HorariosGrupos WHERE clave_materia = 92601");
            Bd.Ejecuta("DELETE FROM ActividadesProfesores WHERE rpe_profesor = 92601");
            Bd.Ejecuta("DELETE FROM Profesores_Inasistencias WHERE rpe_profesor = 92601");
            Bd.Ejecuta("DELETE FROM Materias WHERE clave_materia = 92601");
            Bd.Ejecuta("DELETE FROM Actividades WHERE clave_actividad = '92601'");
            Bd.Ejecuta("DELETE FROM Salones WHERE clave_salon = 'B26'");
            Bd.Ejecuta("DELETE FROM JustificacionesInasistenciasProfesores WHERE id_motivo = 92");
            Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = 'T026-2699'");
            Bd.Ejecuta("INSERT INTO Profesores (rpe_profesor, nombre, apellido_paterno, apellido_materno, clave_percepcion, clave_entidad, clave_subentidad) " +
                       "VALUES (92601, 'MARIA', 'TORRES', 'VEGA', 2, 'E26', 'S26')");
            // Starting today and ending tomorrow puts today inside this cycle.
            Bd.Ejecuta("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin) VALUES ('T026-2699', 'S1', @p0, @p1)",
                       DateTime.Today, DateTime.Today.AddDays(1));
            Bd.Ejecuta("INSERT INTO Materias (clave_materia, nombre, clave_habitat) VALUES (92601, 'FISICA', 'F1')");
            Bd.Ejecuta("INSERT INTO Actividades (clave_actividad, nombre_actividad, clave_habitat) VALUES ('92601', 'ASESORIAS', 'F1')");
            Bd.Ejecuta("INSERT INTO Salones (clave_salon, nombre_salon, edificio, piso) VALUES ('B26', 'AULA B26', 'B', '1')");
            // Motive 92 is the one the justification test picks by its description, and the one
            // Falta uses to store a justified absence.
            Bd.Ejecuta("INSERT INTO JustificacionesInasistenciasProfesores (id_motivo, descripcion_motivo) VALUES (92, 'COMISION 026')");
        }

        // The period around today would be every other test's current period.
        public void Dispose() => Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = 'T026-2699'");

        // The form after start-up, with the week's schedule put in the period it took.
        static FormListasAsistenciaProfesores Forma()
        {
            // Shown before any handler is invoked, as in normal use.
            var f = new FormListasAsistenciaProfesores(Bd.Cadena, "SUPERVISORESESCOLARVISUAL");
            f.Show();
            ((Timer)Campo(f, "timerCargando")).Stop();         // what it starts is done here, after the directory check
            // The two start-up steps are called synchronously, parameters first, so the form is
            // ready when Forma returns rather than after timer ticks.
            Llama(f, "cargaParametros");
            Llama(f, "timerCargaYConfigura_Tick", null, EventArgs.Empty);
            // Entity and subentity are set to the professor's E26/S26, the value the report rows
            // later show in their first column.
            Campo(f, "CLAVE_ENTIDAD", "E26");
            Campo(f, "CLAVE_SUBENTIDAD", "S26");
            // The cycle and period are read back from the form so the schedule rows land where the
            // form will look for them.
            string ciclo = (string)Campo(f, "CLAVE_CICLO_ESCOLAR"), periodo = (string)Campo(f, "PERIODO");
            Bd.Ejecuta("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, clave_materia_estatus) " +
                       "VALUES (@p0, @p1, 92601, '01', 92601, 30, 1)", ciclo, periodo);
            // Days are digits with Monday as 1, so '13' is Monday and Wednesday. Hours 7 to 9
            // cover hour rows 0 and 1 as Clic addresses them.
            Bd.Ejecuta("INSERT INTO HorariosGrupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, dias, hora_inicio, hora_final, clave_salon) " +
                       "VALUES (@p0, @p1, 92601, '01', '13', 7, 9, 'B26')", ciclo, periodo);
            // The activity has no group and meets on Monday from 10 to 11 only.
            Bd.Ejecuta("INSERT INTO ActividadesProfesores (clave_ciclo_escolar, periodo, rpe_profesor, clave_actividad, dias, hora_inicio, hora_final, clave_salon) " +
                       "VALUES (@p0, @p1, 92601, '92601', '1', 10, 11, 'B26')", ciclo, periodo);
            return f;
        }

        // Tab n chosen, as the user does before working in it.
        static void Pestaña(Form f, int n) => Control<TabControl>(f, "tabControlListasAsistenciasProfesores").SelectedIndex = n;

        // "BUSCAR PROFESOR" in the capture tab: the finder, answered with 92601, then the reference day.
        static void ConProfesor(Form f, DateTime dia)
        {
            // Tab 1 is the capture tab, where the professor search and the reference day live.
            Pestaña(f, 1);
            // The finder is opened through its click handler while Responde waits for it to
            // appear, and Avisos.Durante closes any message box raised meanwhile.
            Avisos.Durante(() => Responde<BuscaProfesores.FormBuscaProfesores>(b =>
            {
                b.Controls.Find("textBoxNombre", true)[0].Text = "TORRES VEGA MARIA";
                ((Button)b.Controls.Find("buttonBuscar", true)[0]).PerformClick();
                var rejilla = (DataGridView)b.Controls.Find("dataGridViewProfesores", true)[0];
                // Choosing the first row relies on the search returning the seeded professor
                // first.
                rejilla.CurrentCell = rejilla.Rows[0].Cells[0];
                ((Button)b.Controls.Find("buttonAceptar", true)[0]).PerformClick();
            }, () => Llama(f, "buttonBuscaProfesor_Click", null, EventArgs.Empty)));
            // Setting the text is enough for the form to take the new date, as the date-rules test
            // shows for the week bounds.
            Control<TextBox>(f, "textBoxFechaReferenciaCaptura").Text = Texto(dia);
        }

        // Runs accion and, once a dialog T is on screen, does to it what respuesta says.
        static void Responde<T>(Action<T> respuesta, Action accion) where T : Form
        {
            // Polls every 50 ms on the UI thread, which keeps ticking while a modal dialog runs
            // its message loop.
            var t = new Timer { Interval = 50 };
            t.Tick += (s, e) =>
            {
                var d = Application.OpenForms.OfType<T>().FirstOrDefault(x => x.Visible);
                if (d == null) return;
                // Stopping before respuesta runs means it acts only once, even if the dialog is
                // still visible on a later tick. If the dialog never appears, respuesta never
                // runs.
                t.Stop();
                respuesta(d);
            };
            t.Start();
            try { accion(); }
            finally { t.Dispose(); }
        }

        /// <summary>
        /// Looks the method up by name among private instance members and returns its result, which
        /// is null for a void handler.
        /// </summary>
        static object Llama(Form f, string metodo, params object[] args) =>
            typeof(FormListasAsistenciaProfesores).GetMethod(metodo, Todo).Invoke(f, args);

        static object Campo(Form f, string campo) => typeof(FormListasAsistenciaProfesores).GetField(campo, Todo).GetValue(f);
        static void Campo(Form f, string campo, object valor) => typeof(FormListasAsistenciaProfesores).GetField(campo, Todo).SetValue(f, valor);

        /// <summary>
        /// Searches nested controls and takes the first match, so a wrong name throws instead of
        /// returning null.
        /// </summary>
        static T Control<T>(Form f, string nombre) where T : Control => (T)f.Controls.Find(nombre, true)[0];

        // A click on the label of cell (day d, hour row h), as the user gives it.
        static void Clic(Form f, int d, int h, MouseButtons boton = MouseButtons.Left) =>
            Llama(f, "labelCelda_" + d.ToString("00") + "_" + h.ToString("00") + "_MouseClick", null, new MouseEventArgs(boton, 1, 5, 5, 0));

        static void Confirma(Form f) => Llama(f, "buttonConfirmar_Click", null, EventArgs.Empty);

        /// <summary>
        /// Each row reads subject/group/date/start/end/hours/day/motive/type, ordered by date and
        /// then start hour, matching the strings the tests expect.
        /// </summary>
        static string[] Faltas() => Bd.Lista("SELECT clave_materia, clave_grupo, DATE_FORMAT(Fecha_Inasistencia, '%d/%m/%Y'), hora_inicio, hora_final, " +
                                            "Horas_Inasistencia, dia, motivo, tipo_falta FROM Profesores_Inasistencias WHERE rpe_profesor = 92601 ORDER BY Fecha_Inasistencia, hora_inicio");

        /// <summary>
        /// Stores an absence whose hours are fin - inicio, so 7 to 9 gives 2, in the form's cycle
        /// and period. Motive 0 is what the tests treat as unjustified.
        /// </summary>
        static void Falta(Form f, DateTime fecha, int inicio, int fin, string dia, int motivo = 0) =>
            Bd.Ejecuta("INSERT INTO Profesores_Inasistencias (rpe_profesor, clave_materia, clave_grupo, clave_ciclo_escolar, periodo, Fecha_Inasistencia, " +
                       "Horas_Inasistencia, motivo, hora_inicio, hora_final, dia, tipo_falta) " +
                       "VALUES (92601, 92601, '001', @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, 'E')",
                       Campo(f, "CLAVE_CICLO_ESCOLAR"), Campo(f, "PERIODO"), fecha, fin - inicio, motivo, inicio, fin, dia);

        [Fact]
        public void Marca_la_falta_de_la_clase_del_dia_y_la_guarda_al_confirmar()
        {
            using (var f = Forma())
            {
                // Wednesday is the reference day, so only its column, index 2, reacts to clicks.
                ConProfesor(f, Miercoles);
                Assert.Equal("FISICA\r\nF1-01      B26\r\nSI FIRMA", Control<Label>(f, "labelCelda_02_00").Text);
                Clic(f, 0, 0);                                      // Monday is not the reference day: nothing
                Assert.False(Control<Panel>(f, "panelConfirmacion").Visible);
                // A left click on the class's second hour marks the whole 7-9 class and opens the
                // confirmation panel; nothing is saved yet.
                Clic(f, 2, 1);                                      // the class's two hours, 7-9
                Assert.True(Control<Panel>(f, "panelConfirmacion").Visible);
                Assert.Equal("FISICA\r\nF1-01      B26\r\nFALTA NO JUSTIFICADA (Entrada)", Control<Label>(f, "labelCelda_02_00").Text);
                Confirma(f);
                // One row for the class: 7 to 9, two hours, day 3, motive 0, type E, stored under
                // group 001.
                Assert.Equal(new[] { "92601/001/" + Texto(Miercoles) + "/7.00/9.00/2/3/0/E" }, Faltas());
                // Reloaded from the database, both hours show it.
                Assert.Equal("FISICA\r\nF1-01      B26\r\nFALTA NO JUSTIFICADA (Entrada)", Control<Label>(f, "labelCelda_02_01").Text);
                Assert.False(Control<Panel>(f, "panelConfirmacion").Visible);
            }
        }

        [Fact]
        public void Quita_la_falta_con_un_segundo_clic()
        {
            using (var f = Forma())
            {
                // The absence exists before the form loads the week, so the cell starts marked.
                Falta(f, Miercoles, 7, 9, "3");
                ConProfesor(f, Miercoles);
                // A right click on the 7-8 hour removes only that hour, leaving 8-9 as one hour.
                Clic(f, 2, 0, MouseButtons.Right);                  // one hour only
                Confirma(f);
                Assert.Equal(new[] { "92601/001/" + Texto(Miercoles) + "/8.00/9.00/1/3/0/E" }, Faltas());
                // A left click on the marked class removes what is left, so the table empties and
                // the cell returns to SI FIRMA.
                Clic(f, 2, 1);
                Confirma(f);
                Assert.Empty(Faltas());
                Assert.Equal("FISICA\r\nF1-01      B26\r\nSI FIRMA", Control<Label>(f, "labelCelda_02_01").Text);
            }
        }

        [Fact]
        public void Justifica_la_falta_con_el_motivo_elegido()
        {
            using (var f = Forma())
            {
                Falta(f, Miercoles, 7, 9, "3");
                ConProfesor(f, Miercoles);
                // After this handler, a click applies the chosen justification instead of toggling
                // the absence.
                Llama(f, "buttonTIPO_FUNCIONALIDAD_CAP_Click", null, EventArgs.Empty);
                var motivos = Control<ComboBox>(f, "comboBoxJustificaciones");
                // The motive is picked by its description, which must match the seeded row.
                motivos.SelectedIndex = motivos.Items.IndexOf("COMISION 026");
                Clic(f, 2, 0);
                Confirma(f);
                // The absence keeps its hours and day; only the motive changes, from 0 to 92.
                Assert.Equal(new[] { "92601/001/" + Texto(Miercoles) + "/7.00/9.00/2/3/92/E" }, Faltas());
                Assert.Equal("FISICA\r\nF1-01      B26\r\nFALTA JUSTIFICADA (Entrada):\r\nCOMISION 026", Control<Label>(f, "labelCelda_02_00").Text);
            }
        }

        // The fortnight's report: unjustified absences only, with the days the class meets; the one on a day without
        // class is offered for deletion ("ATENCIÓN").
        [Fact]
        public void Reporte_de_la_quincena_y_faltas_sin_clase()
        {
            using (var f = Forma())
            {
                Falta(f, Miercoles, 7, 9, "3");
                // Day digit 2 is Tuesday, when FISICA does not meet, so this is the row the report
                // flags.
                Falta(f, Lunes.AddDays(1), 7, 9, "2");             // Tuesday: FISICA has no class
                Falta(f, Lunes, 7, 9, "1", 92);                    // justified: not reported
                // Tab 2 is the reports tab, and its own reference date decides the fortnight.
                Pestaña(f, 2);
                Control<TextBox>(f, "textBoxFechaReferenciaReportes").Text = Texto(Miercoles);
                Llama(f, "buttonVerReporteInasistencias_Click", null, EventArgs.Empty);
                var filas = Control<DataGridView>(f, "dataGridViewTablaFaltas").Rows.Cast<DataGridViewRow>()
                    .Select(r => string.Join("|", r.Cells.Cast<DataGridViewCell>().Select(c => c.Value))).ToArray();
                // Cells are joined with "|" and dates appear as dd,MM,yyyy. The Tuesday row, on a
                // day the class does not meet, has an empty days column, Wednesday's shows 13, and
                // the justified Monday row is absent.
                Assert.Equal(new[] { "E26|92601|TORRES VEGA MARIA|FISICA|7|9||HORA CLASE|2|E|" + Lunes.AddDays(1).ToString("dd,MM,yyyy"),
                                     "E26|92601|TORRES VEGA MARIA|FISICA|7|9|13|HORA CLASE|2|E|" + Miercoles.ToString("dd,MM,yyyy") }, filas);
                var ds = (escolarDataSet)Campo(f, "escolarDataSet");
                // Both unjustified rows also go into the dataset behind the printed review.
                Assert.Equal(2, ds.DatosBase_EnvioInasistencias.Rows.Count);   // the printed review's data
                Assert.True(Control<Button>(f, "buttonAtencion").Visible);

                // Accepting the notice deletes the absence on the day without class; the justified
                // Monday row and the Wednesday row stay.
                Responde<FormAvisoQuitaFaltas>(d => ((Button)d.Controls.Find("buttonAceptar", true)[0]).PerformClick(),
                                               () => Llama(f, "buttonAtencion_Click", null, EventArgs.Empty));
                Assert.Equal(new[] { "92601/001/" + Texto(Lunes) + "/7.00/9.00/2/1/92/E", "92601/001/" + Texto(Miercoles) + "/7.00/9.00/2/3/0/E" }, Faltas());
                // Only the Wednesday row remains in the grid, and with nothing left to flag the
                // button is hidden.
                Assert.Equal(1, Control<DataGridView>(f, "dataGridViewTablaFaltas").Rows.Count);
                Assert.False(Control<Button>(f, "buttonAtencion").Visible);
            }
        }

        [Fact]
        public void Imprime_las_listas_de_entrada_y_salida_del_dia()
        {
            using (var f = Forma())
            {
                ConProfesor(f, Miercoles);
                Pestaña(f, 0);
                // Monday is chosen because both the class and the activity meet that day.
                Control<TextBox>(f, "textBoxFecha").Text = Texto(Lunes);
                Control<ComboBox>(f, "comboBoxModImpresion").SelectedIndex = 2;          // the professor searched
                // The click only starts the work and shows the wait picture. The two timer
                // handlers that finish it are then called directly, in order.
                Llama(f, "buttonGeneraLista_Click", null, EventArgs.Empty);
                Assert.True(Control<PictureBox>(f, "pictureBoxEspera").Visible);
                Llama(f, "timerIniciaGenerarLista_Tick", null, EventArgs.Empty);
                Llama(f, "timerMuestraListas_Tick", null, EventArgs.Empty);
                string Lista(string dataset) => string.Join(";", ((escolarDataSet)Campo(f, dataset)).Impresion_ListasAsistenciaProfesores.Rows
                    .Cast<DataRow>().Select(r => r["tipo_lista"] + " " + r["hora"] + " " + r["nombre_materia"] + " " + r["clave_grupo"] + " " + r["edificio"]));
                // The entry list uses start hours and the exit list end hours. The activity has no
                // group, hence the double space, and the building B comes from room B26.
                Assert.Equal("ENTRADA 7.00 FISICA 01 B;ENTRADA 10.00 ASESORIAS  B", Lista("escolarDataSet"));
                Assert.Equal("SALIDA 9.00 FISICA 01 B;SALIDA 11.00 ASESORIAS  B", Lista("escolarDataSet1"));
                Assert.True(Control<Control>(f, "reportViewerListasAsistenciaProfesoresES").Visible);
                Assert.False(Control<PictureBox>(f, "pictureBoxEspera").Visible);
            }
        }

        [Fact]
        public void Exporta_el_reporte_a_Excel()
        {
            // A unique folder per run, so the Single call below finds only this test's workbook.
            string carpeta = Path.Combine(Path.GetTempPath(), "lap_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(carpeta);
            // Set before the form is built. The finally block clears it and deletes the folder
            // even when the test fails.
            Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", carpeta);
            try
            {
                using (var f = Forma())
                {
                    Falta(f, Miercoles, 7, 9, "3");
                    Control<TextBox>(f, "textBoxFechaReferenciaReportes").Text = Texto(Miercoles);
                    Llama(f, "buttonVerReporteInasistencias_Click", null, EventArgs.Empty);
                    Llama(f, "buttonGenerarArchivoExcel_Click", null, EventArgs.Empty);
                }
                // Single fails unless exactly one .xlsx was written, and the form has already been
                // disposed when the file is opened.
                var hoja = new ExcelPackage(new FileInfo(Directory.GetFiles(carpeta, "*.xlsx").Single())).Workbook.Worksheets[1];
                Assert.Contains("REPORTE DE INASISTENCIAS DEL DIA", hoja.Cells["A2"].Text);
                // Row 3 holds the headings and row 4 the single absence.
                Assert.Equal(new[] { "DEP", "RPE", "NOMBRE", "MATERIA", "E26", "92601", "TORRES VEGA MARIA", "FISICA" },
                             new[] { "A3", "B3", "C3", "D3", "A4", "B4", "C4", "D4" }.Select(c => hoja.Cells[c].Text));
            }
            finally
            {
                Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", null);
                Directory.Delete(carpeta, true);
            }
        }

        // The date rules: dd/mm/yyyy text (a DataRow's, with time), Monday-Saturday weeks, fortnights, and which days
        // may be captured.
        [Fact]
        public void Reglas_de_fechas()
        {
            using (var f = Forma())
            {
                // The time suffix is ignored, so a DataRow's date text still converts.
                Assert.Equal(new DateTime(2024, 3, 5), Llama(f, "convierteCadenaAFecha", "05/03/2024 12:00:00 a. m."));
                // Year-first text and an impossible date such as 31 February both give null
                // instead of throwing.
                Assert.Null(Llama(f, "convierteCadenaAFecha", "2024-03-05"));
                Assert.Null(Llama(f, "convierteCadenaAFecha", "31/02/2024"));

                // Any day yields the Monday-to-Saturday span around it: Thursday 7 March 2024
                // gives 4 to 9 March, and the Monday box shows LUNES 4 MAR.
                Control<TextBox>(f, "textBoxFechaReferenciaCaptura").Text = "07/03/2024";          // a Thursday
                Assert.Equal(new DateTime(2024, 3, 4), Campo(f, "INICIO_SEMANA"));
                Assert.Equal(new DateTime(2024, 3, 9), Campo(f, "TERMINO_SEMANA"));
                Assert.Equal("LUNES 4 MAR", Control<TextBox>(f, "textBoxLunes").Text);

                // The last two parameters are by-reference, so Invoke writes the fortnight's
                // bounds back into the array.
                object[] q = { new DateTime(2024, 2, 20), null, null };
                typeof(FormListasAsistenciaProfesores).GetMethod("obtenQuincena", Todo).Invoke(f, q);
                // 20 February falls in the second half of the month, which runs from the 16th to
                // the last day, the 29th in leap-year 2024.
                Assert.Equal(new object[] { new DateTime(2024, 2, 16), new DateTime(2024, 2, 29) }, new[] { q[1], q[2] });

                // Today passes unless it is Sunday, in which case Saturday is used.
                Assert.True((bool)Llama(f, "validaFecha", DateTime.Today.AddDays(DateTime.Today.DayOfWeek == DayOfWeek.Sunday ? -1 : 0)));
                bool valida = true;
                Assert.Equal("El domingo no tiene clases, elija otro día.", Avisos.Durante(() => valida = (bool)Llama(f, "validaFecha", new DateTime(2024, 3, 10))));
                Assert.False(valida);
                Assert.Equal("No se pueden registrar ni revisar faltas de días posteriores a hoy.",
                             Avisos.Durante(() => valida = (bool)Llama(f, "validaFecha", DateTime.Today.AddDays(DateTime.Today.DayOfWeek == DayOfWeek.Saturday ? 2 : 1))));
                Assert.False(valida);
            }
        }
    }
}
