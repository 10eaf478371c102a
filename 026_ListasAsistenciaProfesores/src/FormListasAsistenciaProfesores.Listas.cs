/*
 * Builds professors' attendance lists from a typed date and the combo settings, and sets the
 * form's school period and reference dates. It parses "dd/mm/yyyy" text, checks dates against
 * Sunday and the server's date, and picks the period from CICLOS using the date picker. A click on
 * buttonGeneraLista checks the date and professor and stores DIA and DESCRIPCION_FECHA. It then
 * starts timerIniciaGenerarLista, which fills one or two datasets through llenaLista. That timer
 * starts timerMuestraListas, which shows the report viewers and re-enables the button. The shared
 * fields HORA_INICIO, HORA_FINAL, RPE_LISTA and FICHA_ACTUAL carry the choices between these
 * steps.
 */
using System;
using System.Data;
using System.Globalization;
using System.Windows.Forms;

namespace ListasAsistenciaProfesores
{
    // The form's members that the other partial files call: the date helpers, the second loading
    // step (timerCargaYConfigura) and the attendance lists of tab 1 (combos, buttonGeneraLista and its timers).
    public partial class FormListasAsistenciaProfesores : Form
    {
        #region FECHAS

        /// <summary>
        /// "dd/mm/yyyy" (also d/m/yyyy, and followed by a time as a DataRow's text brings it) to its date; null when
        /// the text is not such a date.
        /// </summary>
        private DateTime? convierteCadenaAFecha(string cadena)
        {
            // A null text returns before Trim is called on it.
            if (cadena == null) return null;
            // Only the text before the first space is parsed, so a DataRow's "05/03/2024 00:00:00"
            // is read as "05/03/2024".
            string[] partes = cadena.Trim().Split(' ');
            DateTime fecha;
            // With InvariantCulture, the '/' in the formats matches a literal slash whatever the
            // machine's culture is.
            if (DateTime.TryParseExact(partes[0], new[] { "d/M/yyyy", "dd/MM/yyyy" }, CultureInfo.InvariantCulture, DateTimeStyles.None, out fecha))
                return fecha.Date;
            return null;
        }

        /// <summary>Monday = 1 ... Saturday = 6; Sunday = 0.</summary>
        private int obtenNumeroDiaSemana(DayOfWeek dia)
        {
            return (int)dia;
        }

        /// <summary>
        /// Absences are recorded and reported only for class days (not Sundays) up to the server's date.
        /// </summary>
        private bool validaFecha(DateTime fecha)
        {
            if (obtenNumeroDiaSemana(fecha.DayOfWeek) == 0)
            {
                MessageBox.Show("El domingo no tiene clases, elija otro día.", "FECHA NO VÁLIDA", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            // The server is queried on every call, and the code reads Rows[0] directly. If that
            // text doesn't parse, hoy stays null and the future-date check is skipped.
            DateTime? hoy = convierteCadenaAFecha(fechaActualTableAdapter.GetData().Rows[0]["fecha_actual"].ToString());
            // Only the date parts are compared, so today itself passes.
            if (hoy != null && fecha.Date > hoy.Value)
            {
                MessageBox.Show("No se pueden registrar ni revisar faltas de días posteriores a hoy.", "FECHA NO VÁLIDA", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            return true;
        }

        #endregion

        // Second loading step: the school period of the server's date (the newest one if none holds it) and the
        // reference dates of the capture and report tabs.
        private void timerCargaYConfigura_Tick(object sender, EventArgs e)
        {
            timerCargaYConfigura.Stop();
            // The time is dropped so the inclusive comparisons against a period's bounds work on
            // whole days.
            DateTime hoy = dateTimePickerFecha.Value.Date;
            // The first row is the fallback when no period contains the date. On an empty table
            // ciclo is null, and CLAVE_CICLO_ESCOLAR and PERIODO keep their earlier values.
            DataRow ciclo = CICLOS.Rows.Count > 0 ? CICLOS.Rows[0] : null;
            foreach (DataRow r in CICLOS.Rows)
            {
                // Rows missing either bound are skipped, and the first row that holds the date
                // wins.
                if (r["fecha_inicio"] != DBNull.Value && r["fecha_fin"] != DBNull.Value &&
                    (DateTime)r["fecha_inicio"] <= hoy && hoy <= (DateTime)r["fecha_fin"])
                {
                    ciclo = r;
                    break;
                }
            }
            if (ciclo != null)
            {
                CLAVE_CICLO_ESCOLAR = ciclo["clave_ciclo_escolar"].ToString();
                PERIODO = ciclo["periodo"].ToString();
            }

            // Invariant "dd/MM/yyyy" produces text that convierteCadenaAFecha parses back.
            string texto = hoy.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture);
            textBoxFecha.Text = texto;
            textBoxFechaReferenciaCaptura.Text = texto;
            textBoxFechaReferenciaReportes.Text = texto;
            asignaSemana();
        }

        #region LISTAS DE ASISTENCIA

        private void comboBoxModalidad_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Index 1 selects PorFacultad. Any other index, including -1 for no selection, selects
            // PorJornada.
            MODALIDAD_FIRMAS = comboBoxModalidad.SelectedIndex == 1 ? ModalidadFirmas.PorFacultad : ModalidadFirmas.PorJornada;
            textBoxModalidad.Text = comboBoxModalidad.Text;
        }

        private void comboBoxModImpresion_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Math.Max turns -1 into 0, so the combo's item order must match the enum's value
            // order.
            MODALIDAD_IMPRESION = (ModalidadImpresion)Math.Max(0, comboBoxModImpresion.SelectedIndex);
            textBoxModImpresion.Text = comboBoxModImpresion.Text;
        }

        private void comboBoxTipo_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The array order must match the combo's item order. Index -1 falls back to
            // EntradaSalida.
            TiposListas[] tipos = { TiposListas.EntradaSalida, TiposListas.SalidaEntrada, TiposListas.Entrada, TiposListas.Salida };
            TIPOS_LISTAS = tipos[Math.Max(0, comboBoxTipo.SelectedIndex)];
            textBoxTipo.Text = comboBoxTipo.Text;
        }

        // The final hour is offered from one hour after the initial one to 22:00, the last one chosen.
        private void comboBoxHoraInicio_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Index 0 stands for 7:00, so index 3 gives HORA_INICIO = 10.
            HORA_INICIO = 7 + Math.Max(0, comboBoxHoraInicio.SelectedIndex);
            textBoxHoraInicio.Text = comboBoxHoraInicio.Text;
            comboBoxHoraFinal.Items.Clear();
            // With HORA_INICIO = 10 this adds "11:00" through "22:00", which is 12 items.
            for (decimal h = HORA_INICIO + 1; h <= 22; h++) comboBoxHoraFinal.Items.Add(h.ToString("00") + ":00");
            comboBoxHoraFinal.SelectedIndex = comboBoxHoraFinal.Items.Count - 1;
        }

        private void comboBoxHoraFinal_SelectedIndexChanged(object sender, EventArgs e)
        {
            // This reverses the list built from HORA_INICIO + 1. With HORA_INICIO = 10, index 11
            // gives 10 + 1 + 11 = 22, so HORA_INICIO must be set before this runs.
            HORA_FINAL = HORA_INICIO + 1 + Math.Max(0, comboBoxHoraFinal.SelectedIndex);
            textBoxHoraFinal.Text = comboBoxHoraFinal.Text;
        }

        // The professor whose lists are printed: all (-1), one searched now, or the one searched in the capture tab.
        private decimal RPE_LISTA = -1;

        private void buttonGeneraLista_Click(object sender, EventArgs e)
        {
            // The date comes from the text box, not from the picker.
            DateTime? fecha = convierteCadenaAFecha(textBoxFecha.Text);
            if (fecha == null)
            {
                MessageBox.Show("La fecha no tiene el formato correcto", "EROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                textBoxFecha.Focus();
                return;
            }
            // The value is reset so a professor from an earlier run isn't reused when printing
            // everyone.
            RPE_LISTA = -1;
            if (MODALIDAD_IMPRESION == ModalidadImpresion.BuscarProfesor)
            {
                var Fbuscaprofesores = new BuscaProfesores.FormBuscaProfesores(CADENA_CONEXION);
                Fbuscaprofesores.ShowDialog();
                RPE_LISTA = Fbuscaprofesores.RPE_ENCONTRADO;
                Fbuscaprofesores.Dispose();
                // A search dialog closed without a result leaves -1, and printing is cancelled.
                if (RPE_LISTA == -1) return;
            }
            else if (MODALIDAD_IMPRESION == ModalidadImpresion.Individual)
            {
                if (RPE_PROFESOR == -1)
                {
                    MessageBox.Show("Primero busque al profesor en la pestaña de control de faltas.", "LISTAS", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
                RPE_LISTA = RPE_PROFESOR;
            }

            // The day is passed as text, with "0" for Sunday.
            DIA = obtenNumeroDiaSemana(fecha.Value.DayOfWeek).ToString();
            // es-MX gives Spanish names. For example, 5 March 2024 becomes "MARTES 5 DE MARZO DE
            // 2024".
            DESCRIPCION_FECHA = fecha.Value.ToString("dddd d 'DE' MMMM 'DE' yyyy", new CultureInfo("es-MX")).ToUpper();
            // The button stays disabled until timerMuestraListas re-enables it, which blocks a
            // second overlapping run.
            buttonGeneraLista.Enabled = false;
            reportViewerListasAsistenciaProfesores.Visible = false;
            reportViewerListasAsistenciaProfesoresES.Visible = false;
            pictureBoxEspera.Visible = true;
            // The fills run on a later tick, after this handler returns, so the wait image can be
            // shown first.
            timerIniciaGenerarLista.Start();
        }

        // Fills the first list (escolarDataSet) and, when two are printed, the second (escolarDataSet1).
        private void timerIniciaGenerarLista_Tick(object sender, EventArgs e)
        {
            timerIniciaGenerarLista.Stop();
            // Salida and SalidaEntrada start with "S". EntradaSalida and Entrada start with "E".
            TIPO_ENTRADA = TIPOS_LISTAS == TiposListas.Salida || TIPOS_LISTAS == TiposListas.SalidaEntrada ? "S" : "E";
            llenaLista(escolarDataSet, TIPO_ENTRADA);
            FICHA_ACTUAL = 1;
            // The second dataset is emptied on every run, so a single list doesn't keep rows from
            // an earlier two-list run.
            escolarDataSet1.Impresion_ListasAsistenciaProfesores.Clear();
            if (TIPOS_LISTAS == TiposListas.EntradaSalida || TIPOS_LISTAS == TiposListas.SalidaEntrada)
            {
                // The second list uses the opposite type. SalidaEntrada fills "S" first, then "E".
                llenaLista(escolarDataSet1, TIPO_ENTRADA == "E" ? "S" : "E");
                // FICHA_ACTUAL = 2 tells timerMuestraListas to show the second viewer as well.
                FICHA_ACTUAL = 2;
            }
            timerMuestraListas.Start();
        }

        private void llenaLista(escolarDataSet datos, string tipo)
        {
            // The last argument is true only for PorJornada.
            Impresion_ListasAsistenciaProfesoresTableAdapter.Fill(datos.Impresion_ListasAsistenciaProfesores, tipo, DESCRIPCION_FECHA, DIA,
                HORA_INICIO, HORA_FINAL, CLAVE_CICLO_ESCOLAR, PERIODO, RPE_LISTA, CLAVE_ENTIDAD, CLAVE_SUBENTIDAD,
                MODALIDAD_FIRMAS == ModalidadFirmas.PorJornada);
        }

        private void timerMuestraListas_Tick(object sender, EventArgs e)
        {
            // The timer is stopped first so this handler runs once per start.
            timerMuestraListas.Stop();
            pictureBoxEspera.Visible = false;
            reportViewerListasAsistenciaProfesores.Visible = true;
            reportViewerListasAsistenciaProfesores.RefreshReport();
            if (FICHA_ACTUAL == 2)
            {
                reportViewerListasAsistenciaProfesoresES.Visible = true;
                reportViewerListasAsistenciaProfesoresES.RefreshReport();
            }
            buttonGeneraLista.Enabled = true;
        }

        #endregion
    }
}
