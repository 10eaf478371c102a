/*
 * Handles the clicks and focus changes of the professor absence screen, and writes one day's
 * absences to storage. The grid cell handlers pass a row and column to clickEnCelda, and the day
 * selectors move the reference date within its week through cambiaAlDia. Confirming reads the
 * day's row of INFO_CELDAS, deletes that date's stored absences and inserts one record per run of
 * matching cells. It then hides the blinking confirmation panel and reloads through
 * cargaDatosNombramiento. A separate group of helpers compares an absence's hours with the
 * timetable, can shrink the stored absence to the overlap, and collects messages in the shared
 * MSG_* fields.
 */
using System;
using System.Collections;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

using System.DirectoryServices;

namespace ListasAsistenciaProfesores
{
    public partial class FormListasAsistenciaProfesores : Form
    {
        /// <summary>
        /// Each grid cell is a panel with a label on top, and both get a handler with the same row
        /// and column. A click on either one reaches clickEnCelda with the same coordinates, the
        /// mouse button and the click count.
        /// </summary>
        private void labelCelda_03_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 12, e.Button, e.Clicks);
        }
        /// <summary>
        /// Same pattern as above: the panel and label handlers for cell (3, 13) forward identical
        /// arguments.
        /// </summary>
        private void panelCelda_03_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 13, e.Button, e.Clicks);
        }
        private void labelCelda_03_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 13, e.Button, e.Clicks);
        }
        private void panelCelda_03_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 14, e.Button, e.Clicks);
        }
        private void labelCelda_03_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 14, e.Button, e.Clicks);
        }
        /// <summary>
        /// Row 4 starts here, columns 0 through 14, each column with a panel handler and a label
        /// handler.
        /// </summary>
        private void panelCelda_04_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 0, e.Button, e.Clicks);
        }
        private void labelCelda_04_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 0, e.Button, e.Clicks);
        }
        private void panelCelda_04_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 1, e.Button, e.Clicks);
        }
        private void labelCelda_04_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 1, e.Button, e.Clicks);
        }
        private void panelCelda_04_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 2, e.Button, e.Clicks);
        }
        private void labelCelda_04_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 2, e.Button, e.Clicks);
        }
        private void panelCelda_04_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 3, e.Button, e.Clicks);
        }
        private void labelCelda_04_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 3, e.Button, e.Clicks);
        }
        private void panelCelda_04_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 4, e.Button, e.Clicks);
        }
        private void labelCelda_04_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 4, e.Button, e.Clicks);
        }
        private void panelCelda_04_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 5, e.Button, e.Clicks);
        }
        private void labelCelda_04_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 5, e.Button, e.Clicks);
        }
        private void panelCelda_04_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 6, e.Button, e.Clicks);
        }
        private void labelCelda_04_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 6, e.Button, e.Clicks);
        }
        private void panelCelda_04_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 7, e.Button, e.Clicks);
        }
        private void labelCelda_04_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 7, e.Button, e.Clicks);
        }
        private void panelCelda_04_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 8, e.Button, e.Clicks);
        }
        private void labelCelda_04_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 8, e.Button, e.Clicks);
        }
        private void panelCelda_04_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 9, e.Button, e.Clicks);
        }
        private void labelCelda_04_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 9, e.Button, e.Clicks);
        }
        private void panelCelda_04_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 10, e.Button, e.Clicks);
        }
        private void labelCelda_04_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 10, e.Button, e.Clicks);
        }
        private void panelCelda_04_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 11, e.Button, e.Clicks);
        }
        private void labelCelda_04_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 11, e.Button, e.Clicks);
        }
        private void panelCelda_04_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 12, e.Button, e.Clicks);
        }
        private void labelCelda_04_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 12, e.Button, e.Clicks);
        }
        private void panelCelda_04_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 13, e.Button, e.Clicks);
        }
        private void labelCelda_04_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 13, e.Button, e.Clicks);
        }
        private void panelCelda_04_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 14, e.Button, e.Clicks);
        }
        private void labelCelda_04_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(4, 14, e.Button, e.Clicks);
        }
        /// <summary>
        /// Row 5, columns 0 through 14, follows the same panel and label pairing.
        /// </summary>
        private void panelCelda_05_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 0, e.Button, e.Clicks);
        }
        private void labelCelda_05_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 0, e.Button, e.Clicks);
        }
        private void panelCelda_05_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 1, e.Button, e.Clicks);
        }
        private void labelCelda_05_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 1, e.Button, e.Clicks);
        }
        private void panelCelda_05_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 2, e.Button, e.Clicks);
        }
        private void labelCelda_05_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 2, e.Button, e.Clicks);
        }
        private void panelCelda_05_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 3, e.Button, e.Clicks);
        }
        private void labelCelda_05_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 3, e.Button, e.Clicks);
        }
        private void panelCelda_05_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 4, e.Button, e.Clicks);
        }
        private void labelCelda_05_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 4, e.Button, e.Clicks);
        }
        private void panelCelda_05_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 5, e.Button, e.Clicks);
        }
        private void labelCelda_05_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 5, e.Button, e.Clicks);
        }
        private void panelCelda_05_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 6, e.Button, e.Clicks);
        }
        private void labelCelda_05_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 6, e.Button, e.Clicks);
        }
        private void panelCelda_05_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 7, e.Button, e.Clicks);
        }
        private void labelCelda_05_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 7, e.Button, e.Clicks);
        }
        private void panelCelda_05_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 8, e.Button, e.Clicks);
        }
        private void labelCelda_05_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 8, e.Button, e.Clicks);
        }
        private void panelCelda_05_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 9, e.Button, e.Clicks);
        }
        private void labelCelda_05_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 9, e.Button, e.Clicks);
        }
        private void panelCelda_05_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 10, e.Button, e.Clicks);
        }
        private void labelCelda_05_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 10, e.Button, e.Clicks);
        }
        private void panelCelda_05_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 11, e.Button, e.Clicks);
        }
        private void labelCelda_05_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 11, e.Button, e.Clicks);
        }
        private void panelCelda_05_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 12, e.Button, e.Clicks);
        }
        private void labelCelda_05_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 12, e.Button, e.Clicks);
        }
        private void panelCelda_05_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 13, e.Button, e.Clicks);
        }
        private void labelCelda_05_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 13, e.Button, e.Clicks);
        }
        private void panelCelda_05_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 14, e.Button, e.Clicks);
        }
        private void labelCelda_05_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(5, 14, e.Button, e.Clicks);
        }




        // EVENTOS PARA ENCONTRAR RPE DE PROFESOR
        private void buttonBuscaProfesor_Click(object sender, EventArgs e)
        {
            // The button and the link label run the same search routine, so both stay in step if
            // botonBuscaProfesor changes.
            botonBuscaProfesor();
        }
        private void linkLabelBuscaProfesor_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            botonBuscaProfesor();
        }



        // EVENTOS PARA CAMBIO DE TIPO DE FUNCIONALIDAD
        private void buttonTIPO_FUNCIONALIDAD_CAP_Click(object sender, EventArgs e)
        {
            // Each mode button shows the other mode's panel and hides its own. After either
            // handler runs, exactly one of the two panels is visible.
            panelJUSTIFICANDO_FALTAS.Visible = true;
            panelCAPTURANDO_FALTAS.Visible = false;
        }
        private void buttonTIPO_FUNCIONALIDAD_JUS_Click(object sender, EventArgs e)
        {
            // Mirror of the handler above, switching from justifying back to capturing.
            panelCAPTURANDO_FALTAS.Visible = true;
            panelJUSTIFICANDO_FALTAS.Visible = false;
        }



        // EVENTOS PARA JUSTIFICACIONES
        private void textBoxJustificaciones_Enter(object sender, EventArgs e)
        {
            // Focus is moved off the text box as soon as it is entered, so the user cannot type in
            // it. Its text is set only from the combo box below.
            panelJUSTIFICANDO_FALTAS.Focus();
        }
        private void comboBoxJustificaciones_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The selected justification text is copied into the read-only looking text box, which
            // shows the current choice.
            textBoxJustificaciones.Text = comboBoxJustificaciones.Text;
        }



        // EVENTOS PARA CAMBIAR DE DIA
        private void textBoxLunes_Click(object sender, EventArgs e)
        {
            // The text box and panel of each weekday both call cambiaAlDia. Monday passes 1 and
            // the values rise by one up to Saturday, which passes 6.
            cambiaAlDia(1);
        }
        private void panelLunes_Click(object sender, EventArgs e)
        {
            cambiaAlDia(1);
        }
        private void textBoxMartes_Click(object sender, EventArgs e)
        {
            cambiaAlDia(2);
        }
        private void panelMartes_Click(object sender, EventArgs e)
        {
            cambiaAlDia(2);
        }
        private void textBoxMiercoles_Click(object sender, EventArgs e)
        {
            cambiaAlDia(3);
        }
        private void panelMiercoles_Click(object sender, EventArgs e)
        {
            cambiaAlDia(3);
        }
        private void textBoxJueves_Click(object sender, EventArgs e)
        {
            cambiaAlDia(4);
        }
        private void panelJueves_Click(object sender, EventArgs e)
        {
            cambiaAlDia(4);
        }
        private void textBoxViernes_Click(object sender, EventArgs e)
        {
            cambiaAlDia(5);
        }
        private void panelViernes_Click(object sender, EventArgs e)
        {
            cambiaAlDia(5);
        }
        private void textBoxSabado_Click(object sender, EventArgs e)
        {
            cambiaAlDia(6);
        }
        private void panelSabado_Click(object sender, EventArgs e)
        {
            cambiaAlDia(6);
        }
        private void textBoxLunes_Enter(object sender, EventArgs e)
        {
            // As with the justification box, entering a day text box hands focus to its panel, so
            // the day labels cannot be edited.
            panelLunes.Focus();
        }
        private void textBoxMartes_Enter(object sender, EventArgs e)
        {
            panelMartes.Focus();
        }
        private void textBoxMiercoles_Enter(object sender, EventArgs e)
        {
            panelMiercoles.Focus();
        }
        private void textBoxJueves_Enter(object sender, EventArgs e)
        {
            panelJueves.Focus();
        }
        private void textBoxViernes_Enter(object sender, EventArgs e)
        {
            panelViernes.Focus();
        }
        private void textBoxSabado_Enter(object sender, EventArgs e)
        {
            panelSabado.Focus();
        }



        // EVENTOS PARA ENVIAR Y CONFIRMAR FALTAS DEL PROFESOR
        private void cambiaAlDia(int n)
        {
            // A null from convierteCadenaAFecha is treated as a badly formatted date, and the else
            // branch reports it.
            DateTime? fecha = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);

            if (fecha != null)
            {
                // n is on the same scale as obtenNumeroDiaSemana, so the difference moves the date
                // within its own week. For example, if the reference date maps to 3 and n is 5,
                // two days are added; if n is 1, two days are subtracted.
                fecha = ((DateTime)fecha).AddDays(n - obtenNumeroDiaSemana(((DateTime)fecha).Date.DayOfWeek));
                // The date is written back as day/month/year with zero padding. Day 5, month 3,
                // year 987 gives 05/03/0987.
                textBoxFechaReferenciaCaptura.Text = ((DateTime)fecha).Day.ToString().PadLeft(2, '0') + "/" +
                                                     ((DateTime)fecha).Month.ToString().PadLeft(2, '0') + "/" +
                                                     ((DateTime)fecha).Year.ToString().PadLeft(4, '0');

                // The picker is set by parsing the text just written, which keeps the picker and
                // the text box showing the same date.
                dateTimePickerFechaReferenciaCaptura.Value = (DateTime)convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);
            }
            else
            {
                MessageBox.Show("La fecha no tiene el formato correcto", "EROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Focus goes back to the date box so the user can correct the text.
                textBoxFechaReferenciaCaptura.Focus();
            }
        }
        private void buttonCancelar_Click(object sender, EventArgs e)
        {
            // Cancelling undoes the confirmation state: the warning stops blinking, the panel is
            // hidden, and mode and day selection are enabled again.
            timerRemarcaAviso.Stop();
            panelConfirmacion.Visible = false;
            panelModo.Enabled = true;
            panelDias.Enabled = true;

            // IRSE AL DIA ACTUAL - VERIFICANDO QUE EL DÍA PUEDE CAPTURAR
            DateTime? fechaRef = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);

            if (fechaRef != null)
            {
                // The date is checked again before reloading. If validaFecha rejects it, the form
                // is closed after the error message rather than staying on an invalid day.
                if (validaFecha(((DateTime)fechaRef).Date))
                {
                    // The screen is reloaded from stored data, the same step the confirm path
                    // takes after writing.
                    cargaDatosNombramiento();
                }
                else
                {
                    MessageBox.Show("Ha ocurrido un error inesperado por lo que se cerrará la ventana.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    Close();
                }
            }
            else
            {
                MessageBox.Show("La fecha no tiene el formato correcto", "EROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                textBoxFechaReferenciaCaptura.Focus();
            }
        }
        private void buttonConfirmar_Click(object sender, EventArgs e)
        {
            // The write uses the date in the reference text box, not the picker value.
            DateTime? fecha = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);

            if (fecha != null)
            {
                // Nothing is written unless validaFecha accepts the date. For an accepted date,
                // the day's stored absences for this professor, cycle and period are deleted
                // first, so the inserts below replace them. If the date is rejected, the handler
                // does nothing and the confirmation panel stays as it was.
                if (validaFecha(((DateTime)fecha).Date))
                {
                    // ENVÍO FALTAS
                    // BORRADO DE FALTAS DEL DIA PARA SOBREESCRIBIR
                    profesores_InasistenciasTableAdapter.BorraDia(RPE_PROFESOR, CLAVE_CICLO_ESCOLAR, PERIODO, ((DateTime)fecha).Date);


                    // SE INFORMA QUE DÍA REVISAR
                    int ndia = obtenNumeroDiaSemana(((DateTime)fecha).Date.DayOfWeek) - 1;


                    // BUSCANDO PRIMER SEGMENTO VÁLIDO
                    int n;

                    // Skips the leading empty cells of the day's row, where an empty string means
                    // there is no class in that slot. If all 15 cells are empty, n ends at 15 and
                    // the loop below never runs, so the day is left with no records after the
                    // deletion.
                    for (n = 0; n < 15 && INFO_CELDAS[ndia, n] == ""; n++) ;


                    // RECORRIENDO DÍA
                    string clave_materia = "", nclave_materia = "";
                    // The plain variables hold the run's first cell, and the n-prefixed ones hold
                    // the cell being compared.
                    string jus = "", clave_grupo = "", tipo_falta_celda = "";
                    string njus = "", nclave_grupo = "", ntipo_falta_celda = "";
                    // Each pass of this loop produces one run of adjacent cells and at most one
                    // inserted record.
                    while (n < 15)
                    {
                        // Cell text is a '~'-separated list. Field 0 is the subject key, field 3
                        // is the group, field 5 is checked against "000", field 19 is the
                        // justification and field 20 is the absence type.
                        string[] datos_celda = INFO_CELDAS[ndia, n].Split('~');

                        // ninicio marks the run's first cell. It later becomes both the start hour
                        // and the base for the hour count.
                        int ninicio = n;
                        clave_materia = datos_celda[0];
                        clave_grupo = datos_celda[3];
                        jus = datos_celda[19];
                        tipo_falta_celda = datos_celda[20];

                        // The compare values start equal to the first cell's values, so the inner
                        // loop always takes the first cell in.
                        nclave_materia = clave_materia;
                        nclave_grupo = clave_grupo;
                        njus = jus;
                        ntipo_falta_celda = tipo_falta_celda;


                        // Extends the block while the cells keep the same subject, group and
                        // justification. By the time a differing cell has been read, n has already
                        // moved one cell past it.
                        while (n < 15 &&
                            nclave_materia == clave_materia &&
                            nclave_grupo == clave_grupo &&
                            njus == jus &&
                            ntipo_falta_celda == tipo_falta_celda &&
                            INFO_CELDAS[ndia, n] != "")
                        {
                            // Only subject, group and justification are re-read for each compared
                            // cell.
                            string[] datos_celda_actual = INFO_CELDAS[ndia, n].Split('~');

                            nclave_materia = datos_celda_actual[0];
                            nclave_grupo = datos_celda_actual[3];
                            njus = datos_celda_actual[19];

                            n++;
                        }

                        // Stepping back puts n on the first differing cell, so the run covers
                        // ninicio to n-1 and the next pass starts there. If the loop stopped on an
                        // empty cell or at 15, n already marks the run's end. For example, if
                        // cells 2, 3 and 4 match and cell 5 differs, the loop leaves n at 6, and
                        // stepping back gives 5.
                        if (jus != njus ||
                            clave_materia != nclave_materia ||
                            clave_grupo != nclave_grupo)
                        {
                            n--;
                        }


                        // SI EN LA INFORMACIÓN DE LA CELDA APARECE EL CAMPO DEL RANGO EN JUSTIFICACIÓN ENTONCES SIGNIFICA QUE HAY QUE TRATARLO DIFERENTE
                        if (jus != "(falta n/d)") // RANGO VÁLIDO
                        {
                            // A "000" in field 5 sends group "00". Otherwise field 3
                            // is sent, padded to three digits.
                            string clave_grupo_envio = datos_celda[5] == "000" ? "00" : datos_celda[3].PadLeft(3, '0');

                            // All fields come from the run's first cell. The hour count is n -
                            // ninicio, and cell index plus 7 gives the hour. For cells 2 to 4 (n =
                            // 5), that is 3 hours from 9 to 12. The justification code is the part
                            // of field 19 before '⌂', converted to an integer, and the day is sent
                            // as text from 1 upward.
                            profesores_InasistenciasTableAdapter.AgregaRegistro(RPE_PROFESOR,
                                Convert.ToInt32(datos_celda[0]),
                                clave_grupo_envio,
                                CLAVE_CICLO_ESCOLAR,
                                PERIODO,
                                ((DateTime)fecha).Date,
                                n - ninicio,
                                Convert.ToInt32(datos_celda[19].Split('⌂')[0]),
                                ninicio + 7,
                                n + 7,
                                (ndia + 1).ToString(),
                                datos_celda[20]);
                        }


                        while (n < 15 && INFO_CELDAS[ndia, n] == "") n++;
                    }

                    // SE CARGAN DE NUEVO LOS DATOS
                    timerRemarcaAviso.Stop();
                    // The same clean-up as Cancel, followed by a reload so the grid shows what was
                    // just stored.
                    panelConfirmacion.Visible = false;
                    panelModo.Enabled = true;
                    panelDias.Enabled = true;
                    cargaDatosNombramiento();
                }
            }
            else
            {
                // Reached only when the reference date text cannot be parsed; nothing is deleted
                // or written.
                MessageBox.Show("La fecha no tiene el formato correcto", "EROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                textBoxFechaReferenciaCaptura.Focus();
            }
        }
        private void timerRemarcaAviso_Tick(object sender, EventArgs e)
        {
            // REMARCA_AVISO flips on every tick, and the panel alternates between two alphas of
            // the same color, which makes it blink.
            REMARCA_AVISO = !REMARCA_AVISO;
            if (REMARCA_AVISO)
            {
                // Alpha 255 is fully opaque and 125 is partly transparent. Red 251, green 75 and
                // blue 0 stay fixed.
                panelConfirmacion.BackColor = Color.FromArgb(255, 251, 75, 00);
            }
            else
            {
                panelConfirmacion.BackColor = Color.FromArgb(125, 251, 75, 00);
            }
        }



        // FUNCIONES
        private string obtenDiasReferencia(DataRow datos, ref string hor_ini_mod, ref string hor_fin_mod)
        {
            // The absence row needs a parsable "fecha", because it is cast from nullable below
            // without a check.
            DateTime? fecha = convierteCadenaAFecha(datos["fecha"].ToString());

            DataTable diasr = new DataTable();
            // Group "00" marks an activity. Activities are looked up with the key padded to five
            // characters and no group. Subjects are looked up by numeric key and group. Both
            // lookups use the weekday of the absence date.
            if (datos["grupo"].ToString() == "00") // ACTIVIDADES
            {
                diasr = diasReferenciaDelHorarioDondeOcurrioLaFalta_ActTableAdapter.GetData(CLAVE_CICLO_ESCOLAR, PERIODO, Convert.ToInt32(datos["rpe"].ToString()), obtenNumeroDiaSemana(((DateTime)fecha).DayOfWeek).ToString(), datos["clave"].ToString().PadLeft(5, '0'));
            }
            else // MATERIAS
            {
                diasr = diasReferenciaDelHorarioDondeOcurrioLaFalta_MatTableAdapter.GetData(CLAVE_CICLO_ESCOLAR, PERIODO, Convert.ToInt32(datos["rpe"].ToString()), Convert.ToInt32(datos["clave"].ToString()), datos["grupo"].ToString(), obtenNumeroDiaSemana(((DateTime)fecha).DayOfWeek).ToString());
            }



            // ARMANDO DIAS DE REFERENCIA
            ArrayList dias_ref = new ArrayList();
            string dias = "";
            int hora_inicio, hora_final;
            // determinaHoraInicioFin advances i to the last row of each run of back-to-back rows.
            // With the loop's own i++, the next pass starts after that run.
            for (int i = 0; i < diasr.Rows.Count; i++)
            {
                // DETERMINANDO HORA INICIAL Y HORA FINAL DE PRESENCIA DE LA MATERIA
                hora_inicio = hora_final = 0;
                determinaHoraInicioFin(diasr, ref i, ref hora_inicio, ref hora_final);


                // SE AGREGAN FECHAS DE SER NECESARIO
                dias = diasr.Rows[i]["dias"].ToString();
                // The overlap check does not depend on j and runs once for each character of dias.
                // Any stored update and message it makes therefore repeats for every character
                // that passes.
                for (int j = 0; j < dias.Length; j++)
                {
                    // The absence's "inicio" and "fin" are read as whole hours by removing ".00",
                    // so "9.00" becomes 9. hor_ini_mod and hor_fin_mod receive the adjusted hours
                    // when the check shrinks the absence.
                    if (verificarHorasFalta_Vs_Horario(hora_inicio, hora_final, Convert.ToInt32(datos["inicio"].ToString().Replace(".00", "")),
                                                                                Convert.ToInt32(datos["fin"].ToString().Replace(".00", "")), ref hor_ini_mod, ref hor_fin_mod, datos))
                    {
                        dias_ref.Add(dias[j].ToString());
                    }
                }
            }
            diasr.Clear();
            diasr = null;


            // Sorting and then skipping characters already present gives each day once, in order.
            // For example, rows with dias "135" and "13" give 1,1,3,3,5 and return "135".
            dias_ref.Sort();
            string rd = "";
            for (int i = 0; i < dias_ref.Count; i++)
            {
                if (!rd.Contains(dias_ref[i].ToString())) rd += dias_ref[i].ToString();
            }
            dias_ref.Clear();
            dias_ref = null;



            // An empty string means no timetable run overlapped the absence hours.
            return rd;
        }
        private void determinaHoraInicioFin(DataTable diasr, ref int i, ref int hora_inicio, ref int hora_final)
        {
            // The start hour comes from row i, and the end hour from the last row chained to it.
            hora_inicio = Convert.ToInt32(diasr.Rows[i]["hora_inicio"].ToString().Replace(".00", ""));

            int temp = i;
            // Rows are joined while one row's hora_final text equals the next row's hora_inicio
            // text. The comparison is on text, so the values must match exactly as written.
            for (int j = i; j < diasr.Rows.Count; j++)
            {
                // On the last row there is no next row, so the loop simply ends with temp at the
                // last joined row.
                if ((j + 1) < diasr.Rows.Count)
                {
                    if (diasr.Rows[j]["hora_final"].ToString() == diasr.Rows[j + 1]["hora_inicio"].ToString())
                    {
                        temp = j + 1;
                    }
                    else
                    {
                        break;
                    }
                }
            }

            // Example: rows 7–8, 8–9 and 10–11, starting at row 0, join rows 0 and 1. i becomes 1,
            // and the hours are 7 to 9.
            i = temp;
            hora_final = Convert.ToInt32(diasr.Rows[temp]["hora_final"].ToString().Replace(".00", ""));
        }
        private bool verificarHorasFalta_Vs_Horario(int ini_hor, int fin_hor, int ini_fal, int fin_fal, ref string hor_ini_mod, ref string hor_fin_mod, DataRow datos)
        {
            // VALIDANDO QUE EXISTA INTERSECCIÓN DE HORAS
            ArrayList horas = new ArrayList();
            bool problema = false;
            // Each whole hour of the absence, from ini_fal up to but not including fin_fal, is
            // tested against the timetable range from ini_hor up to but not including fin_hor.
            // Matching hours are collected, and any hour outside the range sets problema.
            for (int i = ini_fal; i < fin_fal; i++)
            {
                bool rangofecha = false;
                for (int j = ini_hor; j < fin_hor; j++)
                {
                    if (i == j)
                    {
                        rangofecha = true;
                        break;
                    }
                }

                if (rangofecha) horas.Add(i);
                else problema = true;
            }

            // No shared hour means this timetable run is unrelated to the absence, and no output
            // is changed.
            if (horas.Count == 0)
            {
                return false;
            }
            else
            {
                // If the absence lies fully inside the timetable run, the method returns true with
                // no side effects. The branches below handle only a partial overlap.
                if (problema)
                {
                    if (PERMITIR_AJUSTES)
                    {
                        try
                        {
                            // IMPRIMIENDO INTERSECCIÓN
                            hor_ini_mod = horas[0].ToString().PadLeft(2, '0');
                            hor_fin_mod = (Convert.ToInt32(horas[horas.Count - 1]) + 1).ToString().PadLeft(2, '0');

                            // ACTUALIZANDO EL HORARIO NORMAL
                            datosBase_EnvioInasistenciasTableAdapter.ActualizaInasistencia(Convert.ToInt32(hor_ini_mod),
                                Convert.ToInt32(hor_fin_mod),
                                Convert.ToInt32(datos["rpe"].ToString()),
                                Convert.ToInt32(datos["clave"].ToString()),
                                datos["grupo"].ToString(),
                                (DateTime)convierteCadenaAFecha(datos["fecha"].ToString()),
                                Convert.ToDecimal(datos["inicio"].ToString()));
                        }
                        catch
                        {
                            // Any failure in the update clears the adjusted hours and reports no
                            // overlap, so the caller adds no day for this run.
                            hor_ini_mod = "";
                            hor_fin_mod = "";
                            return false;
                        }

                        // The message is recorded only after the update succeeds, with the old
                        // hours and the new hours.
                        armaMsgAjustesRealizados(datos, ini_fal.ToString(), fin_fal.ToString(), hor_ini_mod, hor_fin_mod);
                    }
                    else
                    {
                        // When adjustments are not allowed, the partial overlap is only reported.
                        // The key "~rpe,clave,grupo,date~" uses the date text before the first
                        // space, and it keeps a teacher, subject, group and date from being listed
                        // twice.
                        string k = "~" + datos["rpe"].ToString() + "," + datos["clave"].ToString() + "," + datos["grupo"].ToString() + "," + datos["fecha"].ToString().Split(' ')[0] + "~";

                        if (!MSG_PERMITIR_AJUSTES_CLAVES.Contains(k))
                        {
                            MSG_PERMITIR_AJUSTES_CLAVES += k;
                            MSG_PERMITIR_AJUSTES += datos["fecha"].ToString().Split(' ')[0] + " - " + datos["nombre_profesor"].ToString() + "(" + datos["rpe"].ToString() + ")\r\n" +
                                                     "             " + datos["nombre_materia"].ToString() + "\r\n\r\n";
                        }
                    }
                }
                // A partial overlap returns true whether or not it was adjusted, so the caller
                // still counts these days.
                return true;
            }
        }
        private void armaMsgAjustesRealizados(DataRow datos, string ini_fal, string fin_fal, string hor_ini_mod, string hor_fin_mod)
        {
            bool cl = false;
            // Each message entry starts with this same key, which is how a later call for the same
            // absence finds its entry.
            string k = "~" + datos["rpe"].ToString() + "," + datos["clave"].ToString() + "," + datos["grupo"].ToString() + "," + datos["fecha"].ToString().Split(' ')[0] + "~";

            for (int i = 0; i < MSG_AJUSTES_REALIZADOS.Count; i++)
            {
                // An existing entry for this absence is replaced, so the text shows the latest
                // hours. The key stays as the prefix so the entry can be found again.
                if (MSG_AJUSTES_REALIZADOS[i].ToString().Contains(k))
                {
                    cl = true;
                    MSG_AJUSTES_REALIZADOS[i] = k + datos["fecha"].ToString().Split(' ')[0] + " - " + datos["nombre_profesor"].ToString() + "(" + datos["rpe"].ToString() + ")\r\n" +
                                                    "             " + datos["nombre_materia"].ToString() + "\r\n" +
                                                     "             HORARIO ANTERIOR DE FALTA: " + ini_fal.PadLeft(2, '0') + ":00 - " + fin_fal.PadLeft(2, '0') + ":00\r\n" +
                                                    "             HORARIO ACTUAL MODIFICADO DE FALTA: " + hor_ini_mod.PadLeft(2, '0') + ":00 - " + hor_fin_mod.PadLeft(2, '0') + ":00\r\n\r\n";
                    break;
                }
            }

            // The first adjustment for a key adds a new entry. Hours are shown as two-digit values
            // followed by ":00".
            if (!cl)
            {
                MSG_AJUSTES_REALIZADOS.Add(k + datos["fecha"].ToString().Split(' ')[0] + " - " + datos["nombre_profesor"].ToString() + "(" + datos["rpe"].ToString() + ")\r\n" +
                                                     "             " + datos["nombre_materia"].ToString() + "\r\n" +
                                                    "             HORARIO ANTERIOR DE FALTA: " + ini_fal.PadLeft(2, '0') + ":00 - " + fin_fal.PadLeft(2, '0') + ":00\r\n" +
                                                    "             HORARIO ACTUAL MODIFICADO DE FALTA: " + hor_ini_mod.PadLeft(2, '0') + ":00 - " + hor_fin_mod.PadLeft(2, '0') + ":00\r\n\r\n");
            }
        }
    }
}
