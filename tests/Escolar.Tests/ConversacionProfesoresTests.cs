/*
 * Drives the conversations form the way a user would, using reflection to reach its private timer,
 * message table, key handler and date formatter. The constructor sets the culture and reseeds
 * three professors and their messages for the period. Abre shows the form and waits until the
 * timer-driven list load has finished. Guardados reads back what the form stored, in send order,
 * so each test can compare the stored rows after clicks and typed messages.
 */
using System;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using BuscaProfesores;
using ConversacionProfesores;
using Xunit;

namespace Escolar.Tests
{
    // 014 FormConversacionProfesores against db/014 and db/BuscaProfesores, period 2094-2095 S1:
    // professor 91401 asked authority 13 (pending), 91402's conversation with 13 is finished, 91403 asked
    // authority 14 (pending). The program runs under a Mexican-Spanish culture (examples/Ejemplos case 014).
    public class ConversacionProfesoresTests
    {
        /// <summary>
        /// The period key shared by the seeding, the form and Guardados.
        /// </summary>
        const string Ciclo = "2094-2095";

        public ConversacionProfesoresTests()
        {
            // Set before every test because the bubble label depends on the culture, for example
            // the Spanish month abbreviation "Ene".
            Thread.CurrentThread.CurrentCulture = new CultureInfo("es-MX");
            Bd.Ejecuta("DELETE FROM Profesores WHERE rpe_profesor IN (91401, 91402, 91403)");
            // Clears every message of the period, not only those of the seeded professors, so the
            // lists see only the rows inserted below.
            Bd.Ejecuta("DELETE FROM ConversacionProfesor WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("INSERT INTO Profesores (rpe_profesor, abreviatura, nombre, apellido_paterno, apellido_materno) VALUES " +
                       "(91401, 'DRA.', 'ANA', 'PEREZ', 'LOPEZ'), (91402, NULL, 'LUIS', 'QUIROZ', 'MEZA'), (91403, 'ING.', 'EVA', 'RUELAS', 'SOSA')");
            // Going by the scenario, type 1 marks a pending conversation and type 2 a finished
            // one. envio_profesor 1 means the professor sent the message.
            Bd.Ejecuta("INSERT INTO ConversacionProfesor (clave_ciclo_escolar, periodo, rpe_profesor, id_autoridad_cargo, mensaje, envio_profesor, fecha_hora, tipo_mensaje) VALUES " +
                       "(@p0, 'S1', 91401, 13, '¿Cuándo es la junta?', 1, '2024-01-15 14:05:09', 1), " +
                       "(@p0, 'S1', 91402, 13, 'Gracias', 1, '2024-01-10 09:00:00', 2), " +
                       "(@p0, 'S1', 91403, 14, '¿Hay clases el lunes?', 1, '2024-01-16 08:30:00', 1)", Ciclo);
        }

        static FormConversacionProfesores Abre(string autoridades, string nombres)
        {
            // autoridades and nombres are parallel "~"-separated lists, as the two-authority test
            // shows.
            var f = new FormConversacionProfesores(Bd.Cadena, Ciclo, "S1", autoridades, nombres);
            // Show is used instead of ShowDialog so the test keeps control and pumps messages
            // itself.
            f.Show();
            EsperaLista(f);
            return f;
        }

        // The list reloads on a timer tick, which stops the timer and hides the hourglass.
        static void EsperaLista(Form f)
        {
            // The private field is read by name, so renaming it in the form breaks the test at run
            // time.
            var reloj = (System.Windows.Forms.Timer)typeof(FormConversacionProfesores).GetField("timerCargarConversacionesPendientes", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
            var fin = DateTime.Now.AddSeconds(10);
            // Pumps the message loop for up to ten seconds so the tick can fire and stop the
            // timer. The assertion then checks that the hourglass is hidden.
            while (reloj.Enabled && DateTime.Now < fin) { Application.DoEvents(); Thread.Sleep(10); }
            Assert.False(C<PictureBox>(f, "pictureBoxEspera").Visible);
        }

        /// <summary>
        /// Find searches nested controls, and [0] throws if no control has that name.
        /// </summary>
        static T C<T>(Form f, string nombre) where T : Control => (T)f.Controls.Find(nombre, true)[0];

        /// <summary>
        /// Cells 1 and 2 hold the RPE and the full name, which yields entries such as "91401 PEREZ
        /// LOPEZ ANA".
        /// </summary>
        static string[] Pendientes(Form f) =>
            C<DataGridView>(f, "dataGridViewConversacionesPendientes").Rows.Cast<DataGridViewRow>().Select(r => r.Cells[1].Value + " " + r.Cells[2].Value).ToArray();

        static DataTable Conversacion(Form f) =>
            (DataTable)typeof(FormConversacionProfesores).GetField("CONVERSACION", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);

        // Types the message and presses Enter in its box.
        static void Escribe(Form f, string mensaje)
        {
            C<TextBox>(f, "textBoxMensaje").Text = mensaje;
            // Calls the private handler directly with an Enter key event, which avoids needing
            // keyboard focus on a real window.
            typeof(FormConversacionProfesores).GetMethod("textBoxMensaje_KeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(f, new object[] { C<TextBox>(f, "textBoxMensaje"), new KeyEventArgs(Keys.Return) });
        }

        // "Mandar un nuevo mensaje a otro Profesor": in the finder, types the name, searches and accepts.
        static void NuevoMensaje(Form f, string nombre)
        {
            // The timer starts before the click so its ticks can run while the finder is open.
            // Each tick returns early until a visible finder exists.
            var t = new System.Windows.Forms.Timer { Interval = 50 };
            t.Tick += (s, e) =>
            {
                var b = Application.OpenForms.OfType<FormBuscaProfesores>().FirstOrDefault(x => x.Visible);
                if (b == null) return;
                // Stopped before filling in the finder so the handler acts only once.
                t.Stop();
                C<TextBox>(b, "textBoxNombre").Text = nombre;
                C<Button>(b, "buttonBuscar").PerformClick();
                C<Button>(b, "buttonAceptar").PerformClick();
            };
            t.Start();
            // The finally block stops and disposes the timer even if the click throws or no finder
            // ever appeared.
            try { C<Button>(f, "buttonNuevoMansaje").PerformClick(); }
            finally { t.Stop(); t.Dispose(); }
        }

        /// <summary>
        /// CONVERT turns the bit column into 0 or 1 for the string. Ordering by fecha_hora and then
        /// id_mensaje keeps messages in the order they were sent.
        /// </summary>
        static string[] Guardados(decimal rpe) =>
            Bd.Lista("SELECT id_autoridad_cargo, mensaje, CONVERT(INT, envio_profesor), tipo_mensaje FROM ConversacionProfesor " +
                     "WHERE clave_ciclo_escolar = @p0 AND periodo = 'S1' AND rpe_profesor = @p1 ORDER BY fecha_hora, id_mensaje", Ciclo, rpe);

        [Fact]
        public void Lista_las_conversaciones_abiertas_de_la_autoridad()
        {
            using (var f = Abre("13", "COORDINACION:DI"))
            {
                // Only 91401 is listed: 91402's conversation with authority 13 is finished, and
                // 91403 wrote to authority 14.
                Assert.Equal(new[] { "91401 PEREZ LOPEZ ANA" }, Pendientes(f));
                Assert.True(C<DataGridView>(f, "dataGridViewConversacionesPendientes").Rows[0].Selected);
                Assert.Equal("A LA COORDINACION:DI", C<TextBox>(f, "textBoxTitulo2").Text);
                // The authority selector stays hidden when only one authority is given.
                Assert.False(C<ComboBox>(f, "comboBoxTipo").Visible);
            }
        }

        [Fact]
        public void Contesta_al_profesor_y_despues_termina_la_conversacion()
        {
            using (var f = Abre("13", "COORDINACION:DI"))
            {
                C<Button>(f, "buttonContinuarConversacion").PerformClick();
                Assert.Equal(1, C<TabControl>(f, "tabControlConversacion").SelectedIndex);
                Assert.Equal("PEREZ LOPEZ ANA", C<TextBox>(f, "textBoxProfesor").Text);
                Assert.Equal("¿Cuándo es la junta?", Conversacion(f).Rows[0]["mensaje"]);
                // The bubble's label: the day-first date and the time in 12 hours.
                string etiqueta = (string)typeof(FormConversacionProfesores).GetMethod("formateaFechaHora", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(f, new object[] { Conversacion(f).Rows[0] });
                // The label is day first, uses a Spanish month abbreviation and a 12-hour clock,
                // so 14:05 becomes 02:05. Whatever follows the time is not checked.
                Assert.StartsWith("15 Ene 02:05 ", etiqueta);

                Escribe(f, "  El viernes a las 10  ");
                // Surrounding spaces are trimmed. The professor's message changes from type 1 to
                // 0, and the reply is stored with envio_profesor 0 and type 1, so only the latest
                // message carries the open type.
                Assert.Equal(new[] { "13/¿Cuándo es la junta?/1/0", "13/El viernes a las 10/0/1" }, Guardados(91401));
                Assert.Equal(2, Conversacion(f).Rows.Count);
                Assert.Equal("", C<TextBox>(f, "textBoxMensaje").Text);
                // Painting the panel to a bitmap runs the bubble drawing code without checking any
                // pixels.
                using (var b = new System.Drawing.Bitmap(700, 480)) C<Panel>(f, "panelConversacion").DrawToBitmap(b, new System.Drawing.Rectangle(0, 0, 700, 480));

                // Leaving the conversation for later keeps it pending and reloads the list through
                // the timer.
                C<Button>(f, "buttonContinuarDespues").PerformClick();
                EsperaLista(f);
                Assert.Equal(new[] { "91401 PEREZ LOPEZ ANA" }, Pendientes(f));

                C<Button>(f, "buttonContinuarConversacion").PerformClick();
                C<Button>(f, "buttonTerminar").PerformClick();
                EsperaLista(f);
                // Terminar sets only the last stored message to type 2, and the conversation then
                // drops out of the pending list.
                Assert.Equal(new[] { "13/¿Cuándo es la junta?/1/0", "13/El viernes a las 10/0/2" }, Guardados(91401));
                Assert.Empty(Pendientes(f));
            }
        }

        [Fact]
        public void Mensaje_nuevo_a_un_profesor_buscado_por_nombre()
        {
            using (var f = Abre("13", "COORDINACION:DI"))
            {
                NuevoMensaje(f, "ruelas eva");
                Assert.Equal(1, C<TabControl>(f, "tabControlConversacion").SelectedIndex);
                Assert.Equal("RUELAS SOSA EVA", C<TextBox>(f, "textBoxProfesor").Text);   // without ", ING."
                Assert.Equal(0, Conversacion(f).Rows.Count);   // 91403 has written only to authority 14

                Escribe(f, "Favor de pasar a la coordinación");
                // The new message goes to authority 13, and 91403's earlier message to authority
                // 14 keeps its type 1.
                Assert.Equal(new[] { "14/¿Hay clases el lunes?/1/1", "13/Favor de pasar a la coordinación/0/1" }, Guardados(91403));
                C<Button>(f, "buttonContinuarDespues").PerformClick();
                EsperaLista(f);
                Assert.Equal(new[] { "91401 PEREZ LOPEZ ANA", "91403 RUELAS SOSA EVA" }, Pendientes(f));
                // The list reloads with the new conversation, and its row, the second one, is
                // selected.
                Assert.True(C<DataGridView>(f, "dataGridViewConversacionesPendientes").Rows[1].Selected);
            }
        }

        [Fact]
        public void Sin_profesor_encontrado_no_abre_conversacion()
        {
            using (var f = Abre("13", "COORDINACION:DI"))
            {
                NuevoMensaje(f, "NADIE CON ESTE NOMBRE");
                // The tab stays on the list (index 0) and no professor name is filled in.
                Assert.Equal(0, C<TabControl>(f, "tabControlConversacion").SelectedIndex);
                Assert.Equal("", C<TextBox>(f, "textBoxProfesor").Text);
            }
        }

        [Fact]
        public void Con_varias_autoridades_se_elige_a_cual_y_el_mensaje_va_a_ella()
        {
            // The names are given in the same order as the authority ids, and the list starts on
            // the first authority.
            using (var f = Abre("13~14", "COORDINACION~SECRETARIA"))
            {
                Assert.True(C<ComboBox>(f, "comboBoxTipo").Visible);
                Assert.Equal(new[] { "91401 PEREZ LOPEZ ANA" }, Pendientes(f));

                // Changing the selection reloads the list through the timer, so the test waits
                // again before reading it.
                C<ComboBox>(f, "comboBoxTipo").SelectedIndex = 1;
                EsperaLista(f);
                Assert.Equal(new[] { "91403 RUELAS SOSA EVA" }, Pendientes(f));
                Assert.Equal("A LA SECRETARIA", C<TextBox>(f, "textBoxTitulo2").Text);

                C<Button>(f, "buttonContinuarConversacion").PerformClick();
                Assert.Equal("SECRETARIA", C<TextBox>(f, "textBoxAutoridad").Text);
                Escribe(f, "No, es día feriado");
                // The reply is stored under authority 14, and the professor's open message changes
                // from type 1 to 0, as in the single-authority case.
                Assert.Equal(new[] { "14/¿Hay clases el lunes?/1/0", "14/No, es día feriado/0/1" }, Guardados(91403));
            }
        }
    }
}
