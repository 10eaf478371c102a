/*
 * Builds the half-month absence report for teachers and handles the date inputs that feed it. The
 * report action parses the reference date, finds its half-month, loads absence rows into the grid
 * and the report viewer, and builds a parameterized delete filter for rows that get no day text.
 * That filter and its parameter list are shared form state, rebuilt on each load and consumed by
 * the attention button, which deletes those rows and reloads. The report action can run a second
 * time with adjustments allowed after the user accepts a notice. Text boxes and date pickers copy
 * dates to each other as dd/MM/yyyy.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

using BuscaProfesores;
using CalculaNombramientoProfesor;
using ListasAsistenciaProfesores.escolarDataSetTableAdapters;
using Microsoft.Reporting.WinForms;
using Microsoft.Win32;



namespace ListasAsistenciaProfesores
{ 
    public partial class FormListasAsistenciaProfesores : Form
    {

        /// <summary>
        /// Name/value pairs for the placeholders in BUSCA_ESPACIOS_BLANCOS, five per flagged row.
        /// Both are cleared at the start of each successful load, so they only ever describe the
        /// rows of the last half-month shown.
        /// </summary>
        private List<KeyValuePair<string, object>> PARAMETROS_ESPACIOS_BLANCOS = new List<KeyValuePair<string, object>>();

        /// <summary>
        /// Reads the reference date, hides the print preview and, if validaFecha accepts the date,
        /// rebuilds the grid from the absences in that date's half-month. An unparsable date shows
        /// an error and focuses the box. A rejected date does nothing more. A period with no rows
        /// leaves the grid empty, the three buttons hidden and the report not refreshed.
        /// </summary>
        private void llenaTablaFaltas()
        {

            DateTime? FECHA_REFERENCIA_REPORTES = convierteCadenaAFecha(textBoxFechaReferenciaReportes.Text);

            if (FECHA_REFERENCIA_REPORTES != null)
            {

                panelRevisionPrevia.Visible = false;

                if (validaFecha(FECHA_REFERENCIA_REPORTES.GetValueOrDefault().Date))
                {
                    // Grid rows are added by index from zero, so the grid must be empty before the
                    // loop.
                    dataGridViewTablaFaltas.Rows.Clear();

                    buttonGenerarArchivoExcel.Visible = false;
                    buttonRevisionImpresa.Visible = false;
                    buttonAtencion.Visible = false;

                    // State from any earlier load is reset before new rows are read, so no clause
                    // or parameter from another period can reach the delete.
                    DESC_FECHAS_REPORTE = "";
                    BUSCA_ESPACIOS_BLANCOS = "";
                    PARAMETROS_ESPACIOS_BLANCOS.Clear();

                    DateTime INICIO_QUINCENA = new DateTime();
                    DateTime FIN_QUINCENA = new DateTime();
                    // Example: a reference date of 20/03/2024 gives 16/03/2024 to 31/03/2024.
                    obtenQuincena(FECHA_REFERENCIA_REPORTES.GetValueOrDefault().Date, ref INICIO_QUINCENA, ref FIN_QUINCENA);

                    DataTable tablaInasistencias = datosBase_EnvioInasistenciasTableAdapter.GetData(INICIO_QUINCENA, FIN_QUINCENA, CLAVE_ENTIDAD, CLAVE_SUBENTIDAD);

                    if (tablaInasistencias.Rows.Count > 0)
                    {
                        for (int i = 0; i < tablaInasistencias.Rows.Count; i++)
                        {
                            dataGridViewTablaFaltas.Rows.Add();

                            dataGridViewTablaFaltas.Rows[i].Cells[0].Value = tablaInasistencias.Rows[i]["departamento"].ToString();
                            dataGridViewTablaFaltas.Rows[i].Cells[1].Value = tablaInasistencias.Rows[i]["rpe"].ToString();
                            dataGridViewTablaFaltas.Rows[i].Cells[2].Value = tablaInasistencias.Rows[i]["nombre_profesor"].ToString().Trim();
                            dataGridViewTablaFaltas.Rows[i].Cells[3].Value = tablaInasistencias.Rows[i]["nombre_materia"].ToString().Trim();
                            // Keeps only the text before the first period, dropping any fractional
                            // part of the time. The adjusted times below can replace these two
                            // cells.
                            dataGridViewTablaFaltas.Rows[i].Cells[4].Value = tablaInasistencias.Rows[i]["inicio"].ToString().Split('.')[0];
                            dataGridViewTablaFaltas.Rows[i].Cells[5].Value = tablaInasistencias.Rows[i]["fin"].ToString().Split('.')[0];

                            string HORA_INICIO_AJUSTADA = "";
                            string HORA_FIN_AJUSTADA = "";

                            // Returns the day text for the grid and may fill the two adjusted time
                            // strings through the ref arguments.
                            string CADENA_DIAS = obtenDiasReferencia(tablaInasistencias.Rows[i], ref HORA_INICIO_AJUSTADA, ref HORA_FIN_AJUSTADA);

                            // A row with no day text is added to the delete filter. The suffix n
                            // is the current parameter count, so it runs 0, 5, 10 and every
                            // placeholder name stays unique.
                            if (CADENA_DIAS == "")
                            {
                                int n = PARAMETROS_ESPACIOS_BLANCOS.Count;
                                // Each clause ends in " ~ ". The attention button trims the last
                                // one and turns the others into OR.
                                BUSCA_ESPACIOS_BLANCOS +=
                                    " (rpe_profesor = @rpe" + n +
                                    " AND " +
                                    " clave_materia = @clave" + n +
                                    " AND " +
                                    " clave_grupo = @grupo" + n +
                                    " AND " +
                                    " Fecha_Inasistencia = @fecha" + n +
                                    " AND " +
                                    " hora_inicio = @inicio" + n +
                                    ") ~ ";

                                PARAMETROS_ESPACIOS_BLANCOS.Add(new KeyValuePair<string, object>("@rpe" + n, tablaInasistencias.Rows[i]["rpe"]));
                                PARAMETROS_ESPACIOS_BLANCOS.Add(new KeyValuePair<string, object>("@clave" + n, tablaInasistencias.Rows[i]["clave"]));
                                PARAMETROS_ESPACIOS_BLANCOS.Add(new KeyValuePair<string, object>("@grupo" + n, tablaInasistencias.Rows[i]["grupo"].ToString()));
                                // Rebuilds the date as year-month-day from the pieces of its text
                                // form. Example: "07/03/2024 00:00:00" splits into "07", "03",
                                // "2024", giving "2024-03-07 00:00:00.000". This relies on that
                                // text starting day/month/year.
                                PARAMETROS_ESPACIOS_BLANCOS.Add(new KeyValuePair<string, object>("@fecha" + n,
                                    tablaInasistencias.Rows[i]["fecha"].ToString().Split(' ', '/')[2] + "-" +
                                    tablaInasistencias.Rows[i]["fecha"].ToString().Split(' ', '/')[1] + "-" +
                                    tablaInasistencias.Rows[i]["fecha"].ToString().Split(' ', '/')[0] +
                                    " 00:00:00.000"));
                                PARAMETROS_ESPACIOS_BLANCOS.Add(new KeyValuePair<string, object>("@inicio" + n, tablaInasistencias.Rows[i]["inicio"]));
                            }

                            // An adjusted range, when present, replaces the start and end times
                            // written above.
                            if (HORA_INICIO_AJUSTADA != "")
                            {
                                dataGridViewTablaFaltas.Rows[i].Cells[4].Value = HORA_INICIO_AJUSTADA;
                                dataGridViewTablaFaltas.Rows[i].Cells[5].Value = HORA_FIN_AJUSTADA;
                            }

                            dataGridViewTablaFaltas.Rows[i].Cells[6].Value = CADENA_DIAS;

                            dataGridViewTablaFaltas.Rows[i].Cells[7].Value = tablaInasistencias.Rows[i]["nombramiento"].ToString();
                            dataGridViewTablaFaltas.Rows[i].Cells[8].Value = tablaInasistencias.Rows[i]["percepcion"].ToString();
                            dataGridViewTablaFaltas.Rows[i].Cells[9].Value = tablaInasistencias.Rows[i]["tipo"].ToString();

                            string[] separador = {" ", "/"};
                            string[] DATOS_FECHA_FALTA = tablaInasistencias.Rows[i]["fecha"].ToString().Split(separador, StringSplitOptions.None);

                            // Example: "07/03/2024 00:00:00" becomes "07,03,2024".
                            dataGridViewTablaFaltas.Rows[i].Cells[10].Value = DATOS_FECHA_FALTA[0] + "," + DATOS_FECHA_FALTA[1] + "," + DATOS_FECHA_FALTA[2];
                        }

                        // Both days come from the same month. Example: "REPORTE DE INASISTENCIAS
                        // DEL DIA 16 AL 31 DE MARZO DEL 2024".
                        DESC_FECHAS_REPORTE = "REPORTE DE INASISTENCIAS DEL DIA " + INICIO_QUINCENA.Day +
                                                " AL " + FIN_QUINCENA.Day +
                                                " DE " + obtenDescripcionDelMes(INICIO_QUINCENA.Month).ToUpper() +
                                                    " DEL " + INICIO_QUINCENA.Year;

                        buttonGenerarArchivoExcel.Visible = true;
                        buttonRevisionImpresa.Visible = true;

                        // The attention button appears only when at least one row was added to the
                        // delete filter.
                        if (BUSCA_ESPACIOS_BLANCOS != "")
                            buttonAtencion.Visible = true;


                        // Queries the same range again into the dataset table that the report
                        // viewer uses, so the print preview matches the grid's period.
                        this.datosBase_EnvioInasistenciasTableAdapter.Fill(this.escolarDataSet.DatosBase_EnvioInasistencias, INICIO_QUINCENA, FIN_QUINCENA, CLAVE_ENTIDAD,CLAVE_SUBENTIDAD);
                        this.reportViewerRevisionPrevia.RefreshReport();

                    }

                }
            }
            else
            {
                MessageBox.Show("La fecha no tiene el formato correcto", "EROR", MessageBoxButtons.OK, MessageBoxIcon.Error);
                textBoxFechaReferenciaReportes.Focus();
            }

        }

        /// <summary>
        /// Maps 1 to 12 to Spanish month names. Any other value gives an empty string.
        /// </summary>
        private string obtenDescripcionDelMes(int n_mes)
        {
            if (n_mes == 1)
                return "Enero";
            else if (n_mes == 2)
                return "Febrero";
            else if (n_mes == 3)
                return "Marzo";
            else if (n_mes == 4)
                return "Abril";
            else if (n_mes == 5)
                return "Mayo";
            else if (n_mes == 6)
                return "Junio";
            else if (n_mes == 7)
                return "Julio";
            else if (n_mes == 8)
                return "Agosto";
            else if (n_mes == 9)
                return "Septiembre";
            else if (n_mes == 10)
                return "Octubre";
            else if (n_mes == 11)
                return "Noviembre";
            else if (n_mes == 12)
                return "Diciembre";
            else
                return "";
        }

        /// <summary>
        /// Splits a month into halves: days 1 to 15, or day 16 to the last day. The last day is the
        /// first of the next month minus one day, so month length and leap years need no table.
        /// Example: 20/02/2024 gives 16/02 to 29/02. Example: 31/12/2024 gives 01/01/2025 minus a
        /// day, which is 31/12/2024.
        /// </summary>
        private void obtenQuincena(DateTime fecha_referencia, ref DateTime inicio, ref DateTime termino)
        {
            if (fecha_referencia.Day <= 15)
            {
                inicio = new DateTime(fecha_referencia.Year, fecha_referencia.Month, 1);
                termino = new DateTime(fecha_referencia.Year, fecha_referencia.Month, 15);
            }
            else
            {
                inicio = new DateTime(fecha_referencia.Year, fecha_referencia.Month, 16);
                int anio = (fecha_referencia.Month < 12) ? fecha_referencia.Year: (fecha_referencia.Year + 1);
                int mes = (fecha_referencia.Month < 12) ? (fecha_referencia.Month+1): 1;
                termino = new DateTime(anio, mes, 1).AddDays(-1);
            }
        }

        private void buttonVerReporteInasistencias_Click(object sender, EventArgs e)
        {
            botonVerReporte();
        }


        /// <summary>
        /// Loads the table, then shows the notice if MSG_PERMITIR_AJUSTES is not empty. Both
        /// message strings are cleared before the second run, so that run shows the notice again
        /// only if the reload sets the message again. When the user accepts, the method calls
        /// itself with PERMITIR_AJUSTES set, shows the adjustments made and clears that list.
        /// PERMITIR_AJUSTES is set false on every exit, so later loads run without adjustments.
        /// </summary>
        private void botonVerReporte()
        {
            llenaTablaFaltas();
            if (MSG_PERMITIR_AJUSTES != "")
            {
                FormAvisoFaltasCuadranParcialmente formAviso = new FormAvisoFaltasCuadranParcialmente(MSG_PERMITIR_AJUSTES);
                formAviso.ShowDialog();
                // The result is read before Dispose, so it no longer depends on the form.
                bool INDICA_BOTON_ACEPTAR = formAviso.ACEPTAR;
                formAviso.Dispose();
                formAviso = null;

                MSG_PERMITIR_AJUSTES_CLAVES = "";
                MSG_PERMITIR_AJUSTES = "";

                if (INDICA_BOTON_ACEPTAR)
                {
                    PERMITIR_AJUSTES = true;
                    botonVerReporte();

                    muestraMensajeAjustesRealizados();

                    MSG_AJUSTES_REALIZADOS.Clear();
                }
            }
            PERMITIR_AJUSTES = false;
        }

        /// <summary>
        /// Joins the third '~'-separated field of each entry with no separator added. An entry with
        /// fewer than three fields would throw here.
        /// </summary>
        private void muestraMensajeAjustesRealizados()
        {
            String MENSAJE = "";

            for (int i = 0; i < MSG_AJUSTES_REALIZADOS.Count; i++)
            {
                MENSAJE += MSG_AJUSTES_REALIZADOS[i].ToString().Split('~')[2];
            }

            FormAvisoAjustesRealizados formAvisoAjustes = new FormAvisoAjustesRealizados(MENSAJE);
            formAvisoAjustes.ShowDialog();
            formAvisoAjustes.Dispose();
            formAvisoAjustes = null;
        }

        private void buttonGenerarArchivoExcel_Click(object sender, EventArgs e)
        {
            panelRevisionPrevia.Visible = false;
            // The sheet title has three lines joined with CRLF: the institute name,
            // NOMBRE_FACULTAD and the period text from the last load.
            String titulo = "INSTITUTO TECNOLOGICO EJEMPLO" + 
                                "\r\n" +
                                    NOMBRE_FACULTAD  + 
                                "\r\n" +
                                    DESC_FECHAS_REPORTE;
            MandarGridAExcel.ExportadorUltra.ExportarDatosExcelUltra(dataGridViewTablaFaltas, titulo);
        }


        private void buttonRevisionImpresa_Click(object sender, EventArgs e)
        {
            panelRevisionPrevia.Visible = true;
        }

        private void dateTimePickerFechaReferenciaReportes_DropDown(object sender, EventArgs e)
        {
            panelRevisionPrevia.Visible = false;
        }

        private void buttonCerrarRevision_Click(object sender, EventArgs e)
        {
            panelRevisionPrevia.Visible = false;
        }

        /// <summary>
        /// After the user confirms, deletes the absence records named by the filter built in the
        /// last load, then reloads, which rebuilds the filter from the rows that remain.
        /// </summary>
        private void buttonAtencion_Click(object sender, EventArgs e)
        {
            FormAvisoQuitaFaltas formAvisoFaltas = new FormAvisoQuitaFaltas();
            formAvisoFaltas.ShowDialog();

            bool INDICA_BOTON_ACEPTAR = formAvisoFaltas.ACEPTAR;
            formAvisoFaltas.Dispose();
            formAvisoFaltas = null;
            if (INDICA_BOTON_ACEPTAR)
            {
                // Example: "(A) ~  (B) ~ " becomes "(A) OR   (B)". The values stay in parameters,
                // bound by name below.
                BUSCA_ESPACIOS_BLANCOS = BUSCA_ESPACIOS_BLANCOS.TrimEnd(' ', '~').Replace("~", " OR ");
                string consultaEliminaFaltas = " DELETE FROM Profesores_Inasistencias "+
                                                "  WHERE " + BUSCA_ESPACIOS_BLANCOS;

                DataTable TABLA_ELIMINA_FALTAS = new DataTable();

                SqlDataAdapter daEliminaFaltas = new SqlDataAdapter(consultaEliminaFaltas, CADENA_CONEXION);
                foreach (KeyValuePair<string, object> parametro in PARAMETROS_ESPACIOS_BLANCOS)
                    daEliminaFaltas.SelectCommand.Parameters.AddWithValue(parametro.Key, parametro.Value);
                // Fill is used here only to run the statement. The table it fills is not read
                // afterward.
                daEliminaFaltas.Fill(TABLA_ELIMINA_FALTAS);

                llenaTablaFaltas();
            }
        }

        /// <summary>
        /// Writes the picker's date as zero-padded dd/MM/yyyy, the form the text box's TextChanged
        /// handler parses back.
        /// </summary>
        private void dateTimePickerFecha_ValueChanged(object sender, EventArgs e)
        {
            textBoxFecha.Text = dateTimePickerFecha.Value.Day.ToString().PadLeft(2, '0') + "/" +
                                    dateTimePickerFecha.Value.Date.Month.ToString().PadLeft(2, '0')  + "/" +
                                        dateTimePickerFecha.Value.Date.Year.ToString().PadLeft(4, '0');
        }

        private void dateTimePickerFechaReferenciaCaptura_ValueChanged(object sender, EventArgs e)
        {
            textBoxFechaReferenciaCaptura.Text = dateTimePickerFechaReferenciaCaptura.Value.Date.Day.ToString().PadLeft(2, '0') + "/" +
                                                    dateTimePickerFechaReferenciaCaptura.Value.Date.Month.ToString().PadLeft(2, '0') + "/" +
                                                        dateTimePickerFechaReferenciaCaptura.Value.Date.Year.ToString().PadLeft(4, '0');
            // After the text is set, refreshes through asignaSemana and then cargaHorarioProfesor,
            // in that order.
            asignaSemana();
            cargaHorarioProfesor();
        }

        private void dateTimePickerFechaReferenciaReportes_ValueChanged(object sender, EventArgs e)
        {
            textBoxFechaReferenciaReportes.Text = dateTimePickerFechaReferenciaReportes.Value.Date.Day.ToString().PadLeft(2, '0') + "/" +
                                                    dateTimePickerFechaReferenciaReportes.Value.Date.Month.ToString().PadLeft(2, '0') + "/" +
                                                        dateTimePickerFechaReferenciaReportes.Value.Date.Year.ToString().PadLeft(4, '0');
        }

        /// <summary>
        /// Returns false for digits, '/' and backspace (char 8), and true for any other key.
        /// Callers assign the result to Handled, so only those keys reach the box.
        /// </summary>
        private bool teclasPermitidasFecha(char tecla)
        {
            if (tecla == '0' || tecla == '1' || tecla == '2' || tecla == '3' || tecla == '4' || tecla == '5' ||
                tecla == '6' || tecla == '7' || tecla == '8' || tecla == '9' || tecla == '/' || tecla == 8)
                return false;
            else return true;
        }

        private void textBoxFecha_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = teclasPermitidasFecha(e.KeyChar);
        }

        /// <summary>
        /// Updates the picker only when the text parses, so partial input while typing leaves the
        /// picker as it was.
        /// </summary>
        private void textBoxFecha_TextChanged(object sender, EventArgs e)
        {
            DateTime? fecha = convierteCadenaAFecha(textBoxFecha.Text);
            if (fecha != null)
                dateTimePickerFecha.Value = fecha.GetValueOrDefault();
        }

        private void textBoxFechaReferenciaCaptura_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = teclasPermitidasFecha(e.KeyChar);
        }

        private void textBoxFechaReferenciaCaptura_TextChanged(object sender, EventArgs e)
        {
            DateTime? fecha = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);
            if (fecha != null)
            {
                dateTimePickerFechaReferenciaCaptura.Value = fecha.GetValueOrDefault();
            }
        }


        private void textBoxFechaReferenciaReportes_KeyPress(object sender, KeyPressEventArgs e)
        {
            e.Handled = teclasPermitidasFecha(e.KeyChar);
        }

        private void textBoxFechaReferenciaReportes_TextChanged(object sender, EventArgs e)
        {
            DateTime? fecha = convierteCadenaAFecha(textBoxFechaReferenciaReportes.Text);
            if (fecha != null)
                dateTimePickerFechaReferenciaReportes.Value = fecha.GetValueOrDefault();

        }

        /// <summary>
        /// Stops the form's five timers when it closes, so none of them ticks during shutdown.
        /// </summary>
        private void FormListasAsistenciaProfesores_FormClosing(object sender, FormClosingEventArgs e)
        {
            timerCargando.Stop();
            timerCargaYConfigura.Stop();
            timerIniciaGenerarLista.Stop();
            timerMuestraListas.Stop();
            timerRemarcaAviso.Stop();
        }

        /// <summary>
        /// Writes the picker's date into the box only when the box's text doesn't parse, so a valid
        /// typed date is kept.
        /// </summary>
        private void dateTimePickerFechaReferenciaCaptura_CloseUp(object sender, EventArgs e)
        {
            if (convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text) == null)
                textBoxFechaReferenciaCaptura.Text = dateTimePickerFechaReferenciaCaptura.Value.Date.Day.ToString().PadLeft(2, '0') +
                                            "/" +
                                            dateTimePickerFechaReferenciaCaptura.Value.Date.Month.ToString().PadLeft(2, '0') +
                                            "/" +
                                            dateTimePickerFechaReferenciaCaptura.Value.Date.Year.ToString().PadLeft(4, '0');

        }


        /// <summary>
        /// Same rule as the capture picker: invalid or partial text is replaced, valid text is
        /// kept.
        /// </summary>
        private void dateTimePickerFechaReferenciaReportes_CloseUp(object sender, EventArgs e)
        {
            if (convierteCadenaAFecha(textBoxFechaReferenciaReportes.Text) == null)
                textBoxFechaReferenciaReportes.Text = dateTimePickerFechaReferenciaReportes.Value.Date.Day.ToString().PadLeft(2, '0') +
                                        "/" +
                                        dateTimePickerFechaReferenciaReportes.Value.Date.Month.ToString().PadLeft(2, '0') +
                                        "/" +
                                        dateTimePickerFechaReferenciaReportes.Value.Date.Year.ToString().PadLeft(4, '0');
        }

        /// <summary>
        /// Disposes the components container only on explicit disposal, then lets the base form
        /// release its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

    }
}
