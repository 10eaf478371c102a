/*
 * Loads a teacher's timetable for the week around a reference date into a grid, and turns mouse
 * clicks on the grid cells into marking or clearing absences and justifications.
 * cargaDatosNombramiento fills INFO_CELDAS, a [day, hour] array of '~'-separated records, from
 * FormCalculaNombramientoProfesor and then redraws the grid. Each cell's MouseClick handler
 * forwards its coordinates to clickEnCelda, which checks the user group, the editable day and the
 * cell's flags before calling aplicaAccion for one cell or seleccionaVariasCeldas for a run of
 * adjacent hours. aplicaAccion rewrites fields 19 and 20 of the record, stores it back through
 * armaInfoCelda and repaints the matching CtrlCelda in CELDAS. TIPO_ACCION is shared state that is
 * cleared before each click, so the first cell touched decides whether the whole selection adds or
 * removes. The visible panel, panelCAPTURANDO_FALTAS or panelJUSTIFICANDO_FALTAS, chooses between
 * the two modes.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Drawing;
using System.DirectoryServices;
using CalculaNombramientoProfesor;
using MandarGridAExcel;
using BuscaProfesores;
namespace ListasAsistenciaProfesores
{
    public partial class FormListasAsistenciaProfesores : Form
    {
        /// <summary>
        /// Loads the Monday-to-Saturday week that holds the reference date for the selected teacher
        /// and shows it in the grid. While RPE_PROFESOR is -1, only the one-time cell setup runs. A
        /// date rejected by validaFecha leaves the grid unchanged, and text that cannot be parsed
        /// shows an error.
        /// </summary>
        void cargaDatosNombramiento()
        {
            // Cell controls are bound only once. CELDAS_ENLAZADAS also gates clickEnCelda, so
            // clicks are ignored until this has run.
            if (!CELDAS_ENLAZADAS)
            {
                inicializaCeldas();
                CELDAS_ENLAZADAS = true;
            }
            if (RPE_PROFESOR != -1)
            {
                // The week comes from the typed text. convierteCadenaAFecha returns null when the
                // text cannot be read as a date, which leads to the error branch below.
                DateTime? fecha = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);
                if (fecha != null)
                {
                    DateTime fechaTmp = fecha.Value;
                    // When validaFecha returns false, nothing is loaded and no message is shown
                    // from this method.
                    if (validaFecha(fechaTmp.Date))
                    {
                        fechaTmp = fecha.Value;
                        // The time of day is dropped so that the week boundaries computed below
                        // are plain dates.
                        fechaTmp = fechaTmp.Date;
                        int lunes = 1;//primer dia de la semana (lunes)
                        DateTime primerDia;
                        DateTime ultimoDia;
                        // Steps back to Monday using the weekday of the date picker's value
                        // (DayOfWeek counts Sunday as 0 and Monday as 1). Example: a picker on
                        // Thursday (4) gives 1 - 4 = -3, so a typed Thursday yields the Monday
                        // three days earlier, while a Sunday (0) gives +1, the following Monday.
                        // The result is a Monday only when the picker and the text box hold the
                        // same weekday.
                        primerDia = fechaTmp.AddDays(lunes - Convert.ToInt16(dateTimePickerFechaReferenciaCaptura.Value.Date.DayOfWeek));
                        // Monday plus 5 days is Saturday, giving a six-day span.
                        ultimoDia = primerDia.AddDays(5);//sabado
                        FormCalculaNombramientoProfesor calculonombramientoprofesor;
                        // The calculator takes each end of the week as separate day, month and
                        // year integers, the teacher key as text and a fixed group name string.
                        calculonombramientoprofesor = new FormCalculaNombramientoProfesor(
                            CADENA_CONEXION,
                            RPE_PROFESOR.ToString(),
                            CLAVE_CICLO_ESCOLAR,
                            PERIODO,                            
                            "SUPERVISORESESCOLARVISUAL",
                            primerDia.Date.Day,
                            primerDia.Date.Month,
                            primerDia.Date.Year,
                            ultimoDia.Date.Day,
                            ultimoDia.Date.Month,
                            ultimoDia.Date.Year);
                        calculonombramientoprofesor.calculaNombrameintoProfesor();
                        // The calculated array replaces the form's INFO_CELDAS reference, so any
                        // edits made by aplicaAccion to the previous array are no longer shown
                        // once the grid is redrawn.
                        INFO_CELDAS = calculonombramientoprofesor.INFO_CELDAS;
                        muestraCeldasNombramiento();
                    }
                }
                else
                {
                    // Only text that cannot be parsed reaches this branch. Focus returns to the
                    // text box so the date can be corrected.
                    MessageBox.Show("La fecha no tiene el formato correcto", "EROR",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    textBoxFechaReferenciaCaptura.Focus();
                }
            }
        }
        /// <summary>
        /// Moving focus to the picture box whenever this text box is entered keeps the user from
        /// typing into it.
        /// </summary>
        void textBoxProfesor_Enter(object sender, EventArgs e)
        {
            //quitar foco al textbox
            pictureBoxPROFESOR.Focus();
        }
        /// <summary>
        /// Entry point for every cell handler, where dia is the day column and hora the hour row of
        /// INFO_CELDAS and CELDAS. A left click works on a run of adjacent hours through
        /// seleccionaVariasCeldas, and a right click acts on one cell only.
        /// </summary>
        void clickEnCelda(int dia, int hora, MouseButtons boton, int clicks) 
        {
            // Contains is a substring test on the group text, so any group string that includes
            // either name passes.
            if (GRUPO_USUARIO.Contains("SUPERVISORESESCOLARVISUAL") || GRUPO_USUARIO.Contains("CONTROLASISTENCIAS"))
            {
                // Clicks before cargaDatosNombramiento has bound the cells are ignored.
                if (CELDAS_ENLAZADAS)
                {
                    DateTime? fecha = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);
                    if (fecha != null)
                    {
                        // Only the column for the reference date's weekday can be edited:
                        // obtenNumeroDiaSemana's result minus one is taken as the zero-based
                        // column. Clicks on the other days fall through without a message.
                        if (dia == obtenNumeroDiaSemana(fecha.Value.DayOfWeek) - 1)
                        {
                            // An empty string means the cell has no record, so nothing is split or
                            // changed.
                            if (INFO_CELDAS[dia, hora].Trim() != "")
                            {
                                string[] info = INFO_CELDAS[dia, hora].Split('~');
                                // A field 18 equal to "FALSE" blocks editing of the cell, and the
                                // same test ends the runs in seleccionaVariasCeldas. The split
                                // record must have at least 21 fields, since fields 19 and 20 are
                                // read later.
                                if (info[18] != "FALSE")
                                {
                                    if (boton == MouseButtons.Left)//SELECCION MULTIPLE
                                    {
                                        // In justification mode, a cell whose field 19 is "(falta
                                        // n/d)" has no absence to justify, so a left click there
                                        // starts no run. In capture mode, any editable cell can
                                        // start one.
                                        if (panelCAPTURANDO_FALTAS.Visible || (panelJUSTIFICANDO_FALTAS.Visible && info[19] != "(falta n/d)"))
                                            seleccionaVariasCeldas(dia, hora);
                                    }
                                    else if (boton == MouseButtons.Right)//SELECCION SENCILLA
                                    {
                                        // Cleared so that aplicaAccion picks add-or-remove from
                                        // this cell alone instead of reusing the choice of an
                                        // earlier click.
                                        TIPO_ACCION = "";
                                        if (panelJUSTIFICANDO_FALTAS.Visible)
                                        {
                                            // Applies the same no-absence filter as the left-click
                                            // branch, here to a single cell.
                                            if (INFO_CELDAS[dia, hora].Split('~')[19] != "(falta n/d)")
                                                aplicaAccion(dia, hora);
                                        }
                                        else
                                            aplicaAccion(dia, hora);
                                    }
                                }
                            }
                        }
                    }
                    else
                    {
                        MessageBox.Show("La fecha no tiene el formato correcto", "EROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        textBoxFechaReferenciaCaptura.Focus();
                    }
                }
            }
        }
        /// <summary>
        /// Applies the current action to one cell by updating fields 19 and 20 of its record, then
        /// repaints the matching CtrlCelda's color, text and tooltips. When TIPO_ACCION is empty,
        /// the cell's own state chooses the action, and that choice then holds for later cells of
        /// the same selection.
        /// </summary>
        void aplicaAccion(int dia, int hora)
        {
            // The first edit opens the confirmation panel, disables the mode and day panels and
            // starts the reminder timer. Later calls skip this step while the panel stays visible.
            if (!panelConfirmacion.Visible)
            {
                panelModo.Enabled = false;
                panelDias.Enabled = false;
                panelConfirmacion.Visible = true;
                timerRemarcaAviso.Start();
            }
            if (panelCAPTURANDO_FALTAS.Visible)
            {
                string[] info = INFO_CELDAS[dia, hora].Split('~');
                string informacion = "";
                // Toggle rule: a cell with no absence ("(falta n/d)") makes the selection add
                // absences, and any other value makes it remove them. Example: left-clicking a
                // cell already marked absent clears the whole run, and cells in that run that had
                // no absence are set to "(falta n/d)" again.
                if (TIPO_ACCION == "")
                {
                    if (info[19] == "(falta n/d)")
                        TIPO_ACCION = "poniendo faltas";
                    else
                        TIPO_ACCION = "quitando faltas";
                }
                if (TIPO_ACCION == "poniendo faltas")
                {
                    // Field 19 holds "<motive id>⌂<text>". Id 0 with this text is the unjustified
                    // state that the justification toggle tests for.
                    info[19] = "0⌂FALTA NO JUSTIFICADA";
                    // Field 20 records which mark is missing: E, S or A, taken from the radio
                    // buttons. A is also used when none of them is checked.
                    info[20] = radioButtonFALTA_ENTRADA.Checked ? "E" : radioButtonFALTA_SALIDA.Checked ? "S" : radioButtonFALTA_ENTRADA_SALIDA.Checked ? "A" : "A";
                    INFO_CELDAS[dia, hora] = "";
                    INFO_CELDAS[dia, hora] = armaInfoCelda(info);
                    CtrlCelda celda = CELDAS[dia, hora];

                    // Coral marks an unjustified absence, and the same color returns when a
                    // justification is removed.
                    celda.casilla.BackColor = Color.FromArgb(255, 255, 127, 80);
                    string tipoFaltaEncontrada = info[20] == "E" ? "Entrada" : info[20] == "S" ? "Salida" : info[20] == "A" ? "Entrada/Salida" : "Entrada/Salida";
                    informacion = "FALTA NO JUSTIFICADA (" + tipoFaltaEncontrada + ")";
                    // The cell text is built from fields 2, 1, 3 and 13 of the record plus a
                    // status line. The tooltips on both controls show field 2 and the status.
                    celda.info.Text = info[2] + "\r\n" + info[1] + "-" + info[3] + "      " + info[13] + "\r\n" + informacion;
                    toolTip1.SetToolTip(celda.casilla, info[2] + "\r\n" + informacion);
                    toolTip1.SetToolTip(celda.info, info[2] + "\r\n" + informacion);
                }
                else if (TIPO_ACCION == "quitando faltas")
                {
                    // Clearing resets both fields to their "n/d" placeholders, the values that the
                    // toggle rule and the justification filters test for.
                    info[19] = "(falta n/d)";
                    info[20] = "(tipo_falta n/d)";
                    INFO_CELDAS[dia, hora] = "";
                    INFO_CELDAS[dia, hora] = armaInfoCelda(info);
                    CtrlCelda celda = CELDAS[dia, hora];
                    // A pale blue background with the "SI FIRMA" status replaces the absence
                    // display.
                    celda.casilla.BackColor = Color.FromArgb(255, 240, 248, 255);
                    informacion = "SI FIRMA";
                    celda.info.Text = info[2] + "\r\n" + info[1] + "-" + info[3] + "      " + info[13] + "\r\n" + informacion;
                    toolTip1.SetToolTip(celda.casilla, info[2] + "\r\n" + informacion);
                    toolTip1.SetToolTip(celda.info, info[2] + "\r\n" + informacion);
                }
            }
            else if (panelJUSTIFICANDO_FALTAS.Visible)
            {
                string[] info = INFO_CELDAS[dia, hora].Split('~');
                string informacion = "";
                if (TIPO_ACCION == "")
                {
                    // Toggle rule: id "0" before the '⌂' makes the selection add justifications,
                    // and any other id removes them. Example: "0⌂FALTA NO JUSTIFICADA" gives
                    // "poniendo justificaciones", while "7⌂..." gives "quitando justificaciones".
                    if (info[19].Split('⌂')[0] == "0")
                        TIPO_ACCION = "poniendo justificaciones";
                    else
                        TIPO_ACCION = "quitando justificaciones";
                }
                if (TIPO_ACCION == "poniendo justificaciones")
                {
                    // The motive id and description come from the JUSTIFICACIONES row at the combo
                    // box's selected index. This needs the combo items and the table rows in the
                    // same order, and it needs an item to be selected. Field 20 is left untouched,
                    // so the E/S/A type is kept.
                    info[19] = JUSTIFICACIONES.Rows[comboBoxJustificaciones.SelectedIndex]["id_motivo"].ToString() + "⌂" + JUSTIFICACIONES.Rows[comboBoxJustificaciones.SelectedIndex]["descripcion_motivo"].ToString();
                    INFO_CELDAS[dia, hora] = "";
                    INFO_CELDAS[dia, hora] = armaInfoCelda(info);
                    CtrlCelda celda = CELDAS[dia, hora];
                    // Light green marks a justified absence.
                    celda.casilla.BackColor = Color.FromArgb(255, 144, 238, 144);
                    string tipoFalta = info[20] == "E" ? "Entrada" : info[20] == "S" ? "Salida" : info[20] == "A" ? "Entrada/Salida" : "Entrada/Salida";
                    informacion = "FALTA JUSTIFICADA (" + tipoFalta + "):\r\n" + JUSTIFICACIONES.Rows[comboBoxJustificaciones.SelectedIndex]["descripcion_motivo"].ToString();
                    celda.info.Text = info[2] + "\r\n" + info[1] + "-" + info[3] + "      " + info[13] + "\r\n" + informacion;
                    toolTip1.SetToolTip(celda.casilla, info[2] + "\r\n" + informacion);
                    toolTip1.SetToolTip(celda.info, info[2] + "\r\n" + informacion);
                }
                else if (TIPO_ACCION == "quitando justificaciones")
                {
                    // Removing a justification restores the unjustified value of field 19 and
                    // keeps field 20's E/S/A, so the status text still names the missing mark.
                    info[19] = "0⌂FALTA NO JUSTIFICADA";
                    INFO_CELDAS[dia, hora] = "";
                    INFO_CELDAS[dia, hora] = armaInfoCelda(info);
                    CtrlCelda celda = CELDAS[dia, hora];
                    celda.casilla.BackColor = Color.FromArgb(255, 255, 127, 80);
                    string tipoFalta = info[20] == "E" ? "Entrada" : info[20] == "S" ? "Salida" : info[20] == "A" ? "Entrada/Salida" : "Entrada/Salida";
                    informacion = "FALTA NO JUSTIFICADA (" + tipoFalta + ")";
                    celda.info.Text = info[2] + "\r\n" + info[1] + "-" + info[3] + "      " + info[13] + "\r\n" + informacion;
                    toolTip1.SetToolTip(celda.casilla, info[2] + "\r\n" + informacion);
                    toolTip1.SetToolTip(celda.info, info[2] + "\r\n" + informacion);
                }
            }
        }
        /// <summary>
        /// Rebuilds a record by joining the fields with '~', the reverse of the Split('~') used
        /// throughout. Example: {"a","b","c"} gives "a~b~c~" and then "a~b~c".
        /// </summary>
        string armaInfoCelda(string[] info) 
        {
            string retorno = "";
            for (int i = 0; i < info.Length; i++)
                retorno += info[i] + "~";
            // Trim('~') strips the separator added after the last field. It also strips any '~'
            // belonging to empty fields at either end, so those fields are absent after a later
            // Split.
            return retorno.Trim('~');
        }
        /// <summary>
        /// Applies the current action to the clicked cell and then to each adjacent hour in the
        /// same day column, spreading up and then down. It stops at an empty cell, a cell whose
        /// field 18 is "FALSE", or the edge of the grid. Example: clicking hour 5 with hours 3 to 7
        /// filled and hour 2 empty applies to 5, 4 and 3, then to 6 and 7.
        /// </summary>
        void seleccionaVariasCeldas(int dia, int hora) 
        {
            // Cleared once for the whole run, so the clicked cell, processed first, sets the
            // action and every other cell in the run gets the same one.
            TIPO_ACCION = "";
            if (panelCAPTURANDO_FALTAS.Visible)
            {
                int i;
                bool paraAgarraAnteriores;
                // The do-while applies the clicked cell without testing it again, because
                // clickEnCelda has already checked it.
                i = hora;
                do
                {
                    aplicaAccion(dia, i);
                    i--;
                    // Testing i >= 0 first short-circuits the condition, so row -1 is never read
                    // once the top of the column is passed.
                    paraAgarraAnteriores = (i >= 0 && INFO_CELDAS[dia, i] != "" && INFO_CELDAS[dia, i].Split('~')[18] != "FALSE");
                }
                while (paraAgarraAnteriores);
                i = hora + 1;
                // Hour rows run from 0 to 14, so the downward scan stops after row 14. That bound
                // is written here as a constant, not taken from the array size.
                while (i <= 14 && INFO_CELDAS[dia, i] != "" && INFO_CELDAS[dia, i].Split('~')[18] != "FALSE")
                {
                    aplicaAccion(dia, i);
                    i++;
                }
            }
            else if (panelJUSTIFICANDO_FALTAS.Visible)
            {
                int i;
                bool paraAgarraAnteriores;
                i = hora;
                do
                {
                    aplicaAccion(dia, i);
                    i--;
                    // Justification runs also stop at a cell with no absence, so only consecutive
                    // absent hours are justified or cleared together.
                    paraAgarraAnteriores = (i >= 0 && INFO_CELDAS[dia, i] != "" && INFO_CELDAS[dia, i].Split('~')[18] != "FALSE" && INFO_CELDAS[dia, i].Split('~')[19] != "(falta n/d)");
                }
                while (paraAgarraAnteriores);
                i = hora + 1;
                while (i <= 14 && INFO_CELDAS[dia, i] != "" && INFO_CELDAS[dia, i].Split('~')[18] != "FALSE" && INFO_CELDAS[dia, i].Split('~')[19] != "(falta n/d)")
                {
                    aplicaAccion(dia, i);
                    i++;
                }
            }
        }
        /// <summary>
        /// Each grid cell has a panel handler and a label handler that forward the same
        /// coordinates, so clicking either control of a cell behaves the same. The two numbers in a
        /// handler's name match its day and hour arguments.
        /// </summary>
        void panelCelda_00_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 0, e.Button, e.Clicks);
        }
        void labelCelda_00_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 0, e.Button, e.Clicks);
        }
        void panelCelda_00_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 1, e.Button, e.Clicks);
        }
        void labelCelda_00_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 1, e.Button, e.Clicks);
        }
        void panelCelda_00_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 2, e.Button, e.Clicks);
        }
        void labelCelda_00_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 2, e.Button, e.Clicks);
        }
        void panelCelda_00_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 3, e.Button, e.Clicks);
        }
        void labelCelda_00_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 3, e.Button, e.Clicks);
        }
        void panelCelda_00_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 4, e.Button, e.Clicks);
        }
        void labelCelda_00_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 4, e.Button, e.Clicks);
        }
        void panelCelda_00_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 5, e.Button, e.Clicks);
        }
        void labelCelda_00_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 5, e.Button, e.Clicks);
        }
        void panelCelda_00_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 6, e.Button, e.Clicks);
        }
        void labelCelda_00_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 6, e.Button, e.Clicks);
        }
        void panelCelda_00_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 7, e.Button, e.Clicks);
        }
        void labelCelda_00_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 7, e.Button, e.Clicks);
        }
        void panelCelda_00_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 8, e.Button, e.Clicks);
        }
        void labelCelda_00_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 8, e.Button, e.Clicks);
        }
        void panelCelda_00_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 9, e.Button, e.Clicks);
        }
        void labelCelda_00_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 9, e.Button, e.Clicks);
        }
        void panelCelda_00_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 10, e.Button, e.Clicks);
        }
        void labelCelda_00_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 10, e.Button, e.Clicks);
        }
        void panelCelda_00_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 11, e.Button, e.Clicks);
        }
        void labelCelda_00_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 11, e.Button, e.Clicks);
        }
        void panelCelda_00_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 12, e.Button, e.Clicks);
        }
        void labelCelda_00_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 12, e.Button, e.Clicks);
        }
        void panelCelda_00_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 13, e.Button, e.Clicks);
        }
        void labelCelda_00_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 13, e.Button, e.Clicks);
        }
        void panelCelda_00_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 14, e.Button, e.Clicks);
        }
        void labelCelda_00_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(0, 14, e.Button, e.Clicks);
        }
        /// <summary>
        /// Day column 1 handlers follow the same pattern and, like every column, act only when
        /// clickEnCelda finds that column is the reference date's weekday.
        /// </summary>
        void panelCelda_01_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 0, e.Button, e.Clicks);
        }
        void labelCelda_01_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 0, e.Button, e.Clicks);
        }
        void panelCelda_01_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 1, e.Button, e.Clicks);
        }
        void labelCelda_01_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 1, e.Button, e.Clicks);
        }
        void panelCelda_01_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 2, e.Button, e.Clicks);
        }
        void labelCelda_01_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 2, e.Button, e.Clicks);
        }
        void panelCelda_01_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 3, e.Button, e.Clicks);
        }
        void labelCelda_01_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 3, e.Button, e.Clicks);
        }
        void panelCelda_01_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 4, e.Button, e.Clicks);
        }
        void labelCelda_01_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 4, e.Button, e.Clicks);
        }
        void panelCelda_01_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 5, e.Button, e.Clicks);
        }
        void labelCelda_01_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 5, e.Button, e.Clicks);
        }
        void panelCelda_01_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 6, e.Button, e.Clicks);
        }
        void labelCelda_01_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 6, e.Button, e.Clicks);
        }
        void panelCelda_01_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 7, e.Button, e.Clicks);
        }
        void labelCelda_01_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 7, e.Button, e.Clicks);
        }
        void panelCelda_01_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 8, e.Button, e.Clicks);
        }
        void labelCelda_01_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 8, e.Button, e.Clicks);
        }
        void panelCelda_01_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 9, e.Button, e.Clicks);
        }
        void labelCelda_01_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 9, e.Button, e.Clicks);
        }
        void panelCelda_01_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 10, e.Button, e.Clicks);
        }
        void labelCelda_01_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 10, e.Button, e.Clicks);
        }
        void panelCelda_01_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 11, e.Button, e.Clicks);
        }
        void labelCelda_01_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 11, e.Button, e.Clicks);
        }
        void panelCelda_01_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 12, e.Button, e.Clicks);
        }
        void labelCelda_01_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 12, e.Button, e.Clicks);
        }
        void panelCelda_01_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 13, e.Button, e.Clicks);
        }
        void labelCelda_01_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 13, e.Button, e.Clicks);
        }
        void panelCelda_01_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 14, e.Button, e.Clicks);
        }
        void labelCelda_01_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(1, 14, e.Button, e.Clicks);
        }


        void panelCelda_02_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 0, e.Button, e.Clicks);
        }
        void labelCelda_02_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 0, e.Button, e.Clicks);
        }
        void panelCelda_02_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 1, e.Button, e.Clicks);
        }
        void labelCelda_02_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 1, e.Button, e.Clicks);
        }
        void panelCelda_02_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 2, e.Button, e.Clicks);
        }
        void labelCelda_02_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 2, e.Button, e.Clicks);
        }
        void panelCelda_02_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 3, e.Button, e.Clicks);
        }
        void labelCelda_02_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 3, e.Button, e.Clicks);
        }
        void panelCelda_02_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 4, e.Button, e.Clicks);
        }
        void labelCelda_02_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 4, e.Button, e.Clicks);
        }
        void panelCelda_02_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 5, e.Button, e.Clicks);
        }
        void labelCelda_02_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 5, e.Button, e.Clicks);
        }
        void panelCelda_02_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 6, e.Button, e.Clicks);
        }
        void labelCelda_02_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 6, e.Button, e.Clicks);
        }
        void panelCelda_02_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 7, e.Button, e.Clicks);
        }
        void labelCelda_02_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 7, e.Button, e.Clicks);
        }
        void panelCelda_02_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 8, e.Button, e.Clicks);
        }
        void labelCelda_02_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 8, e.Button, e.Clicks);
        }
        void panelCelda_02_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 9, e.Button, e.Clicks);
        }
        void labelCelda_02_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 9, e.Button, e.Clicks);
        }
        void panelCelda_02_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 10, e.Button, e.Clicks);
        }
        void labelCelda_02_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 10, e.Button, e.Clicks);
        }
        void panelCelda_02_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 11, e.Button, e.Clicks);
        }
        void labelCelda_02_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 11, e.Button, e.Clicks);
        }
        void panelCelda_02_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 12, e.Button, e.Clicks);
        }
        void labelCelda_02_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 12, e.Button, e.Clicks);
        }
        void panelCelda_02_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 13, e.Button, e.Clicks);
        }
        void labelCelda_02_13_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 13, e.Button, e.Clicks);
        }
        void panelCelda_02_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 14, e.Button, e.Clicks);
        }
        void labelCelda_02_14_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(2, 14, e.Button, e.Clicks);
        }
        #region TARDE
        /// <summary>
        /// Day column 3 handlers; the region only groups them, and the arguments alone set the
        /// coordinates passed to clickEnCelda.
        /// </summary>
        void panelCelda_03_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 0, e.Button, e.Clicks);
        }
        void labelCelda_03_00_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 0, e.Button, e.Clicks);
        }
        void panelCelda_03_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 1, e.Button, e.Clicks);
        }
        void labelCelda_03_01_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 1, e.Button, e.Clicks);
        }
        void panelCelda_03_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 2, e.Button, e.Clicks);
        }
        void labelCelda_03_02_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 2, e.Button, e.Clicks);
        }
        void panelCelda_03_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 3, e.Button, e.Clicks);
        }
        void labelCelda_03_03_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 3, e.Button, e.Clicks);
        }
        void panelCelda_03_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 4, e.Button, e.Clicks);
        }
        void labelCelda_03_04_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 4, e.Button, e.Clicks);
        }
        void panelCelda_03_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 5, e.Button, e.Clicks);
        }
        void labelCelda_03_05_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 5, e.Button, e.Clicks);
        }
        void panelCelda_03_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 6, e.Button, e.Clicks);
        }
        void labelCelda_03_06_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 6, e.Button, e.Clicks);
        }
        void panelCelda_03_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 7, e.Button, e.Clicks);
        }
        void labelCelda_03_07_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 7, e.Button, e.Clicks);
        }
        void panelCelda_03_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 8, e.Button, e.Clicks);
        }
        void labelCelda_03_08_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 8, e.Button, e.Clicks);
        }
        void panelCelda_03_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 9, e.Button, e.Clicks);
        }
        void labelCelda_03_09_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 9, e.Button, e.Clicks);
        }
        void panelCelda_03_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 10, e.Button, e.Clicks);
        }
        void labelCelda_03_10_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 10, e.Button, e.Clicks);
        }
        void panelCelda_03_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 11, e.Button, e.Clicks);
        }
        void labelCelda_03_11_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 11, e.Button, e.Clicks);
        }
        void panelCelda_03_12_MouseClick(object sender, MouseEventArgs e)
        {
            clickEnCelda(3, 12, e.Button, e.Clicks);
        }
        #endregion
    }
}
