/*
 * Fills and paints the weekly attendance grid for one professor. asignaSemana turns the typed
 * reference date into Monday–Saturday header captions and stores the week bounds, and
 * muestraCeldasNombramiento uses those bounds to load absences and color the 6×15 cells, which
 * inicializaCeldas must first bind to their panels and labels. botonBuscaProfesor picks a
 * professor through a search dialog, checks the professor against CLAVE_ENTIDAD and
 * CLAVE_SUBENTIDAD, and then loads the caption, capture panels, justification list and photo. Cell
 * data come from '~'-separated strings in INFO_CELDAS, and absences spanning several hours are
 * carried between cells through HORAS_INASISTENCIA, JUSTIFICACION and TIPO_FALTA.
 */
using System;
using System.Drawing;

namespace ListasAsistenciaProfesores
{
    public partial class FormListasAsistenciaProfesores : System.Windows.Forms.Form
    {
        /// <summary>
        /// Sets the six day-header captions and the week range from the date in
        /// textBoxFechaReferenciaCaptura. It steps back to the nearest Sunday, or stays on it, and
        /// then moves forward one day at a time until Saturday. A Wednesday reference therefore
        /// steps back three days and then visits Monday through Saturday. A Sunday reference gives
        /// the Monday–Saturday that follows it, and a Saturday reference gives the week ending on
        /// it.
        /// </summary>
        private void asignaSemana()
        {
            // convierteCadenaAFecha gives a nullable value here, and null is handled as an
            // unreadable date by the else branch below.
            var fecha_ref = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);

            if (fecha_ref != null)
            {
                // The time of day is dropped, and the bounds stored later are built from year,
                // month and day only, so both fall at midnight.
                var fecha_dia = fecha_ref.Value.Date;

                //ubica el domingo previo al lunes
                while (fecha_dia.Date.DayOfWeek != System.DayOfWeek.Sunday) fecha_dia = fecha_dia.AddDays(-1);

                //mueve a cada día de lunes a sabado
                do
                {
                    // Adding the day before the checks means the Sunday itself is never written.
                    // The first day handled is Monday, and the loop condition stops right after
                    // Saturday is written, which makes six passes.
                    fecha_dia = fecha_dia.AddDays(1);
                    // Each branch writes the header whose obtenNumeroDiaSemana number matches. The
                    // caption is the upper-case weekday name, the day of the month without
                    // padding, and the abbreviation from obtenMesAbreviado.
                    if(obtenNumeroDiaSemana(fecha_dia.Date.DayOfWeek) == 1)
                    {
                        textBoxLunes.Text = "LUNES " + fecha_dia.Date.Day.ToString() + " " + obtenMesAbreviado(fecha_dia.Date.Month);
                        // INICIO_SEMANA is set only in the Monday branch and becomes the lower
                        // bound passed to inasistenciasTableAdapter.GetData in
                        // muestraCeldasNombramiento.
                        INICIO_SEMANA = new DateTime(fecha_dia.Date.Year, fecha_dia.Month, fecha_dia.Day);
                    }
                    else if(obtenNumeroDiaSemana(fecha_dia.Date.DayOfWeek) == 2)
                    {
                        textBoxMartes.Text = "MARTES " + fecha_dia.Date.Day.ToString() + " " + obtenMesAbreviado(fecha_dia.Date.Month);
                    }
                    else if (obtenNumeroDiaSemana(fecha_dia.Date.DayOfWeek) == 3)
                    {
                        textBoxMiercoles.Text = "MIÉRCOLES " + fecha_dia.Date.Day.ToString() + " " + obtenMesAbreviado(fecha_dia.Date.Month);
                    }
                    else if (obtenNumeroDiaSemana(fecha_dia.Date.DayOfWeek) == 4)
                    {
                        textBoxJueves.Text = "JUEVES " + fecha_dia.Date.Day.ToString() + " " + obtenMesAbreviado(fecha_dia.Date.Month);
                    }
                    else if (obtenNumeroDiaSemana(fecha_dia.Date.DayOfWeek) == 5)
                    {
                        textBoxViernes.Text = "VIERNES " + fecha_dia.Date.Day.ToString() + " " + obtenMesAbreviado(fecha_dia.Date.Month);
                    }
                    else if (obtenNumeroDiaSemana(fecha_dia.Date.DayOfWeek) == 6)
                    {
                        textBoxSabado.Text = "SÁBADO " + fecha_dia.Date.Day.ToString() + " " + obtenMesAbreviado(fecha_dia.Date.Month);
                    }
                } while (fecha_dia.Date.DayOfWeek != System.DayOfWeek.Saturday);

                // After the loop fecha_dia is the Saturday, so TERMINO_SEMANA is the upper bound
                // of the same range, five days after INICIO_SEMANA.
                TERMINO_SEMANA = new DateTime(fecha_dia.Date.Year, fecha_dia.Month, fecha_dia.Day);
            }
            else
            {
                // On an unreadable date nothing is changed: the headers keep their text and
                // INICIO_SEMANA and TERMINO_SEMANA keep their previous values, so a later repaint
                // uses the old week.
                System.Windows.Forms.MessageBox.Show("La fecha no tiene el formato correcto", "EROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                // Focus returns to the date box so the user can correct the entry.
                textBoxFechaReferenciaCaptura.Focus();

                return;
            }
        }

        /// <summary>
        /// Maps a month number from 1 to 12 to a three-letter Spanish abbreviation, and any other
        /// number gives an empty string. The only caller here passes DateTime.Month, which is
        /// always between 1 and 12.
        /// </summary>
        private string obtenMesAbreviado(int n)
        {
            if (n == 1) return "ENE";
            else if(n == 2) return "FEB";
            else if (n == 3) return "MAR";
            else if (n == 4) return "ABR";
            else if (n == 5) return "MAY";
            else if (n == 6) return "JUN";
            else if (n == 7) return "JUL";
            else if (n == 8) return "AGO";
            else if (n == 9) return "SEP";
            else if (n == 10) return "OCT";
            else if (n == 11) return "NOV";
            else if (n == 12) return "DIC";
            else return "";
        }


        /// <summary>
        /// Runs the professor search dialog and makes the picked professor the current one if the
        /// membership query accepts them. An RPE_ENCONTRADO of -1 is treated as no selection: the
        /// form's state is left untouched and only the dialog is disposed.
        /// </summary>
        private void botonBuscaProfesor()
        {
            var Fbuscaprofesores = new BuscaProfesores.FormBuscaProfesores(CADENA_CONEXION);
            // ShowDialog blocks until the dialog closes, so RPE_ENCONTRADO and NOMBRE_ENCONTRADO
            // are read only after the user has finished with it.
            Fbuscaprofesores.ShowDialog();
            
            if (Fbuscaprofesores.RPE_ENCONTRADO != -1)
            {
                //valida que es profesor: 
                string SQL = " SELECT rpe_profesor, clave_entidad, clave_subentidad " +
                             " FROM   dbo.Profesores " +
                             " WHERE (clave_entidad LIKE @clave_entidad) AND(clave_subentidad LIKE @clave_subentidad) " +
                             " AND(rpe_profesor = " + Fbuscaprofesores.RPE_ENCONTRADO.ToString() + ") ";

                // The query returns a row only when the picked number also matches the current
                // entity and sub-entity keys. Because the keys are compared with LIKE, any % or _
                // they contain acts as an SQL wildcard.
                System.Data.DataTable lectura = new System.Data.DataTable();
                System.Data.SqlClient.SqlDataAdapter adaptador = new System.Data.SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION);
                // A plain null given to AddWithValue leaves the parameter without a value and
                // makes the command fail, so ?? substitutes an empty string.
                adaptador.SelectCommand.Parameters.AddWithValue("@clave_entidad", CLAVE_ENTIDAD ?? "");
                adaptador.SelectCommand.Parameters.AddWithValue("@clave_subentidad", CLAVE_SUBENTIDAD ?? "");
                // Given a connection string, the adapter opens and closes its own connection
                // during Fill. The table ends up with zero rows when the professor doesn't match.
                adaptador.Fill(lectura);

                // A rejected professor only gets a message, and RPE_PROFESOR and the grid keep the
                // previously loaded professor.
                if (lectura.Rows.Count <= 0) System.Windows.Forms.MessageBox.Show("No es un profesor válido para las carreras que estás revisando");
                else
                {
                     // With the search button hidden, this lookup can't be started from it again
                     // until something makes the button visible.
                     buttonBuscaProfesor.Visible = false;
                     // The current professor must be stored before cargaHorarioProfesor and
                     // asignaFotoProfesor run, since both read RPE_PROFESOR.
                     RPE_PROFESOR = Fbuscaprofesores.RPE_ENCONTRADO;
                     NOMBRE_PROFESOR = Fbuscaprofesores.NOMBRE_ENCONTRADO;

                     cargaHorarioProfesor();

                     //si la ventana estaba vacia, muestra los modos de captura de faltas
                     if (!panelModo.Visible)
                    {
                        // Users whose GRUPO_USUARIO contains either of these names start in
                        // absence-capture mode with the entry-absence option checked. Contains is
                        // a substring test, so a group string holding several names matches if any
                        // of them is one of these.
                        if (GRUPO_USUARIO.Contains("SUPERVISORESESCOLARVISUAL") || GRUPO_USUARIO.Contains("CONTROLASISTENCIAS"))
                        {
                            radioButtonFALTA_ENTRADA.Checked = true;
                            panelCAPTURANDO_FALTAS.Visible = true;
                        }

                        //recupera la lista de justificaciones
                        JUSTIFICACIONES = justificacionesInasistenciasProfesoresTableAdapter.GetData();
                        // Clearing before refilling lists each JUSTIFICACIONES row once and in row
                        // order, so combo item n corresponds to row n of JUSTIFICACIONES.
                        comboBoxJustificaciones.Items.Clear();
                        for(int n = 0; n < JUSTIFICACIONES.Rows.Count; n++)
                        {
                            // DBNull converts to an empty string with ToString, so a missing
                            // description shows as a blank item.
                            comboBoxJustificaciones.Items.Add(JUSTIFICACIONES.Rows[n]["descripcion_motivo"].ToString());
                        }

                        // With an empty justification table no item is selected and SelectedIndex
                        // stays at -1.
                        if(comboBoxJustificaciones.Items.Count > 0) comboBoxJustificaciones.SelectedIndex = 0;

                        // The first load always starts with the justifying panel hidden. Showing
                        // panelModo last also marks this setup as done, so later professor changes
                        // skip the whole block.
                        panelJUSTIFICANDO_FALTAS.Visible = false;
                        panelModo.Visible = true;
                     }

                     // The photo is refreshed for every accepted professor, whether or not the
                     // first-load block ran.
                     asignaFotoProfesor();
                 }
                
            }
         
            // A form shown with ShowDialog is not disposed when it closes, so the dialog is
            // disposed here on both the accepted and the rejected paths.
            Fbuscaprofesores.Dispose();
            Fbuscaprofesores = null;
        }

        /// <summary>
        /// Shows the current professor's photo, or the image held by pictureBoxSIN_FOTO when none
        /// can be read. Any failure here is caught and treated as no photo: no rows, a null column
        /// that can't be cast to byte[], or bytes that aren't a valid image.
        /// </summary>
        private void asignaFotoProfesor()
        {
            var dtFoto = fotografiaTableAdapter.GetData(RPE_PROFESOR);
            Bitmap bitFoto = null;
            try { bitFoto = obtenFoto((byte[])dtFoto.Rows[0]["fotografia"]); }
            catch { bitFoto = null;  }
            
            if (bitFoto != null) pictureBoxPROFESOR.Image = bitFoto;
            else pictureBoxPROFESOR.Image = pictureBoxSIN_FOTO.Image;
           
        }

        /// <summary>
        /// Builds a Bitmap from the stored bytes. The MemoryStream is left open because a GDI+
        /// Bitmap created from a stream needs that stream for as long as the image is used.
        /// </summary>
        private Bitmap obtenFoto(byte[] b_foto)
        {
            System.IO.MemoryStream Stream = new System.IO.MemoryStream(b_foto);
            return new Bitmap(Stream);
        }

        /// <summary>
        /// Writes the caption as "PROFESOR: &lt;name&gt;" with "RPE: 1234" on the next line, or
        /// clears it when RPE_PROFESOR is -1. It then hands on to cargaDatosNombramiento.
        /// </summary>
        private void cargaHorarioProfesor()
        {
            textBoxProfesor.Text = RPE_PROFESOR == -1 ? "" : "PROFESOR: " + NOMBRE_PROFESOR + "\r\nRPE: " + RPE_PROFESOR.ToString();

            cargaDatosNombramiento();
   
        }

        //enlaza control a los paneles centrales
        private void inicializaCeldas()
        {
            // Walks all 6 day columns by 15 hour rows. Each element is copied out, filled through
            // ref by enlazaControlesCeldas, and stored back, so the binding lands in CELDAS
            // whether CtrlCelda is a value type or a reference type. This must run before
            // muestraCeldasNombramiento, which uses casilla and info of every cell.
            for (int x = 0; x < 6; x++)
            {
                for(int y = 0; y < 15; y++)
                {
                    var control = CELDAS[x, y];
                    enlazaControlesCeldas(x, y, ref control);
                    CELDAS[x, y] = control;
                }
            }
        }

        /// <summary>
        /// Binds one grid position to its designer panel and label. d picks the day column and h
        /// the hour row, both counted from zero, so d=2, h=7 gets panelCelda_02_07 and
        /// labelCelda_02_07. A d outside 0–5 or an h outside 0–14 leaves celda unchanged.
        /// </summary>
        private void enlazaControlesCeldas(int d, int h, ref CtrlCelda celda)
        {
            // Column 0 pairs with the Lunes header, number 1 in marcaEncabezadoDia, and with day 1
            // in buscaInasistencia.
            if(d == 0)
            {
                // Row 0 is the first hour; muestraCeldasNombramiento treats row h as hour h+7, so
                // this is hour 7.
                if(h == 0)
                {
                    celda.casilla = panelCelda_00_00;
                    celda.info = labelCelda_00_00;
                }
                else if (h == 1)
                {
                    celda.casilla = panelCelda_00_01;
                    celda.info = labelCelda_00_01;
                }
                else if (h == 2)
                {
                    celda.casilla = panelCelda_00_02;
                    celda.info = labelCelda_00_02;
                }
                else if (h == 3)
                {
                    celda.casilla = panelCelda_00_03;
                    celda.info = labelCelda_00_03;
                }
                else if (h == 4)
                {
                    celda.casilla = panelCelda_00_04;
                    celda.info = labelCelda_00_04;
                }
                else if (h == 5)
                {
                    celda.casilla = panelCelda_00_05;
                    celda.info = labelCelda_00_05;
                }
                else if (h == 6)
                {
                    celda.casilla = panelCelda_00_06;
                    celda.info = labelCelda_00_06;
                }
                else if (h == 7)
                {
                    celda.casilla = panelCelda_00_07;
                    celda.info = labelCelda_00_07;
                }
                else if (h == 8)
                {
                    celda.casilla = panelCelda_00_08;
                    celda.info = labelCelda_00_08;
                }
                else if (h == 9)
                {
                    celda.casilla = panelCelda_00_09;
                    celda.info = labelCelda_00_09;
                }
                else if (h == 10)
                {
                    celda.casilla = panelCelda_00_10;
                    celda.info = labelCelda_00_10;
                }
                else if (h == 11)
                {
                    celda.casilla = panelCelda_00_11;
                    celda.info = labelCelda_00_11;
                }
                else if (h == 12)
                {
                    celda.casilla = panelCelda_00_12;
                    celda.info = labelCelda_00_12;
                }
                else if (h == 13)
                {
                    celda.casilla = panelCelda_00_13;
                    celda.info = labelCelda_00_13;
                }
                else if (h == 14)
                {
                    // Row 14 is the last row, hour 21 in the h+7 numbering.
                    celda.casilla = panelCelda_00_14;
                    celda.info = labelCelda_00_14;
                }
            }
            else if (d == 1)
            {
                // Column 1 pairs with the Martes header and with day 2 in buscaInasistencia.
                if (h == 0)
                {
                    celda.casilla = panelCelda_01_00;
                    celda.info = labelCelda_01_00;
                }
                else if (h == 1)
                {
                    celda.casilla = panelCelda_01_01;
                    celda.info = labelCelda_01_01;
                }
                else if (h == 2)
                {
                    celda.casilla = panelCelda_01_02;
                    celda.info = labelCelda_01_02;
                }
                else if (h == 3)
                {
                    celda.casilla = panelCelda_01_03;
                    celda.info = labelCelda_01_03;
                }
                else if (h == 4)
                {
                    celda.casilla = panelCelda_01_04;
                    celda.info = labelCelda_01_04;
                }
                else if (h == 5)
                {
                    celda.casilla = panelCelda_01_05;
                    celda.info = labelCelda_01_05;
                }
                else if (h == 6)
                {
                    celda.casilla = panelCelda_01_06;
                    celda.info = labelCelda_01_06;
                }
                else if (h == 7)
                {
                    celda.casilla = panelCelda_01_07;
                    celda.info = labelCelda_01_07;
                }
                else if (h == 8)
                {
                    celda.casilla = panelCelda_01_08;
                    celda.info = labelCelda_01_08;
                }
                else if (h == 9)
                {
                    celda.casilla = panelCelda_01_09;
                    celda.info = labelCelda_01_09;
                }
                else if (h == 10)
                {
                    celda.casilla = panelCelda_01_10;
                    celda.info = labelCelda_01_10;
                }
                else if (h == 11)
                {
                    celda.casilla = panelCelda_01_11;
                    celda.info = labelCelda_01_11;
                }
                else if (h == 12)
                {
                    celda.casilla = panelCelda_01_12;
                    celda.info = labelCelda_01_12;
                }
                else if (h == 13)
                {
                    celda.casilla = panelCelda_01_13;
                    celda.info = labelCelda_01_13;
                }
                else if (h == 14)
                {
                    celda.casilla = panelCelda_01_14;
                    celda.info = labelCelda_01_14;
                }
            }
            else if (d == 2)
            {
                // Column 2 pairs with the Miércoles header and with day 3.
                if (h == 0)
                {
                    celda.casilla = panelCelda_02_00;
                    celda.info = labelCelda_02_00;
                }
                else if (h == 1)
                {
                    celda.casilla = panelCelda_02_01;
                    celda.info = labelCelda_02_01;
                }
                else if (h == 2)
                {
                    celda.casilla = panelCelda_02_02;
                    celda.info = labelCelda_02_02;
                }
                else if (h == 3)
                {
                    celda.casilla = panelCelda_02_03;
                    celda.info = labelCelda_02_03;
                }
                else if (h == 4)
                {
                    celda.casilla = panelCelda_02_04;
                    celda.info = labelCelda_02_04;
                }
                else if (h == 5)
                {
                    celda.casilla = panelCelda_02_05;
                    celda.info = labelCelda_02_05;
                }
                else if (h == 6)
                {
                    celda.casilla = panelCelda_02_06;
                    celda.info = labelCelda_02_06;
                }
                else if (h == 7)
                {
                    celda.casilla = panelCelda_02_07;
                    celda.info = labelCelda_02_07;
                }
                else if (h == 8)
                {
                    celda.casilla = panelCelda_02_08;
                    celda.info = labelCelda_02_08;
                }
                else if (h == 9)
                {
                    celda.casilla = panelCelda_02_09;
                    celda.info = labelCelda_02_09;
                }
                else if (h == 10)
                {
                    celda.casilla = panelCelda_02_10;
                    celda.info = labelCelda_02_10;
                }
                else if (h == 11)
                {
                    celda.casilla = panelCelda_02_11;
                    celda.info = labelCelda_02_11;
                }
                else if (h == 12)
                {
                    celda.casilla = panelCelda_02_12;
                    celda.info = labelCelda_02_12;
                }
                else if (h == 13)
                {
                    celda.casilla = panelCelda_02_13;
                    celda.info = labelCelda_02_13;
                }
                else if (h == 14)
                {
                    celda.casilla = panelCelda_02_14;
                    celda.info = labelCelda_02_14;
                }
            }
            else if (d == 3)
            {
                // Column 3 pairs with the Jueves header and with day 4.
                if (h == 0)
                {
                    celda.casilla = panelCelda_03_00;
                    celda.info = labelCelda_03_00;
                }
                else if (h == 1)
                {
                    celda.casilla = panelCelda_03_01;
                    celda.info = labelCelda_03_01;
                }
                else if (h == 2)
                {
                    celda.casilla = panelCelda_03_02;
                    celda.info = labelCelda_03_02;
                }
                else if (h == 3)
                {
                    celda.casilla = panelCelda_03_03;
                    celda.info = labelCelda_03_03;
                }
                else if (h == 4)
                {
                    celda.casilla = panelCelda_03_04;
                    celda.info = labelCelda_03_04;
                }
                else if (h == 5)
                {
                    celda.casilla = panelCelda_03_05;
                    celda.info = labelCelda_03_05;
                }
                else if (h == 6)
                {
                    celda.casilla = panelCelda_03_06;
                    celda.info = labelCelda_03_06;
                }
                else if (h == 7)
                {
                    celda.casilla = panelCelda_03_07;
                    celda.info = labelCelda_03_07;
                }
                else if (h == 8)
                {
                    celda.casilla = panelCelda_03_08;
                    celda.info = labelCelda_03_08;
                }
                else if (h == 9)
                {
                    celda.casilla = panelCelda_03_09;
                    celda.info = labelCelda_03_09;
                }
                else if (h == 10)
                {
                    celda.casilla = panelCelda_03_10;
                    celda.info = labelCelda_03_10;
                }
                else if (h == 11)
                {
                    celda.casilla = panelCelda_03_11;
                    celda.info = labelCelda_03_11;
                }
                else if (h == 12)
                {
                    celda.casilla = panelCelda_03_12;
                    celda.info = labelCelda_03_12;
                }
                else if (h == 13)
                {
                    celda.casilla = panelCelda_03_13;
                    celda.info = labelCelda_03_13;
                }
                else if (h == 14)
                {
                    celda.casilla = panelCelda_03_14;
                    celda.info = labelCelda_03_14;
                }
            }
            else if (d == 4)
            {
                // Column 4 pairs with the Viernes header and with day 5.
                if (h == 0)
                {
                    celda.casilla = panelCelda_04_00;
                    celda.info = labelCelda_04_00;
                }
                else if (h == 1)
                {
                    celda.casilla = panelCelda_04_01;
                    celda.info = labelCelda_04_01;
                }
                else if (h == 2)
                {
                    celda.casilla = panelCelda_04_02;
                    celda.info = labelCelda_04_02;
                }
                else if (h == 3)
                {
                    celda.casilla = panelCelda_04_03;
                    celda.info = labelCelda_04_03;
                }
                else if (h == 4)
                {
                    celda.casilla = panelCelda_04_04;
                    celda.info = labelCelda_04_04;
                }
                else if (h == 5)
                {
                    celda.casilla = panelCelda_04_05;
                    celda.info = labelCelda_04_05;
                }
                else if (h == 6)
                {
                    celda.casilla = panelCelda_04_06;
                    celda.info = labelCelda_04_06;
                }
                else if (h == 7)
                {
                    celda.casilla = panelCelda_04_07;
                    celda.info = labelCelda_04_07;
                }
                else if (h == 8)
                {
                    celda.casilla = panelCelda_04_08;
                    celda.info = labelCelda_04_08;
                }
                else if (h == 9)
                {
                    celda.casilla = panelCelda_04_09;
                    celda.info = labelCelda_04_09;
                }
                else if (h == 10)
                {
                    celda.casilla = panelCelda_04_10;
                    celda.info = labelCelda_04_10;
                }
                else if (h == 11)
                {
                    celda.casilla = panelCelda_04_11;
                    celda.info = labelCelda_04_11;
                }
                else if (h == 12)
                {
                    celda.casilla = panelCelda_04_12;
                    celda.info = labelCelda_04_12;
                }
                else if (h == 13)
                {
                    celda.casilla = panelCelda_04_13;
                    celda.info = labelCelda_04_13;
                }
                else if (h == 14)
                {
                    celda.casilla = panelCelda_04_14;
                    celda.info = labelCelda_04_14;
                }
            }
            else if (d == 5)
            {
                // Column 5, the last one, pairs with the Sábado header and with day 6.
                if (h == 0)
                {
                    celda.casilla = panelCelda_05_00;
                    celda.info = labelCelda_05_00;
                }
                else if (h == 1)
                {
                    celda.casilla = panelCelda_05_01;
                    celda.info = labelCelda_05_01;
                }
                else if (h == 2)
                {
                    celda.casilla = panelCelda_05_02;
                    celda.info = labelCelda_05_02;
                }
                else if (h == 3)
                {
                    celda.casilla = panelCelda_05_03;
                    celda.info = labelCelda_05_03;
                }
                else if (h == 4)
                {
                    celda.casilla = panelCelda_05_04;
                    celda.info = labelCelda_05_04;
                }
                else if (h == 5)
                {
                    celda.casilla = panelCelda_05_05;
                    celda.info = labelCelda_05_05;
                }
                else if (h == 6)
                {
                    celda.casilla = panelCelda_05_06;
                    celda.info = labelCelda_05_06;
                }
                else if (h == 7)
                {
                    celda.casilla = panelCelda_05_07;
                    celda.info = labelCelda_05_07;
                }
                else if (h == 8)
                {
                    celda.casilla = panelCelda_05_08;
                    celda.info = labelCelda_05_08;
                }
                else if (h == 9)
                {
                    celda.casilla = panelCelda_05_09;
                    celda.info = labelCelda_05_09;
                }
                else if (h == 10)
                {
                    celda.casilla = panelCelda_05_10;
                    celda.info = labelCelda_05_10;
                }
                else if (h == 11)
                {
                    celda.casilla = panelCelda_05_11;
                    celda.info = labelCelda_05_11;
                }
                else if (h == 12)
                {
                    celda.casilla = panelCelda_05_12;
                    celda.info = labelCelda_05_12;
                }
                else if (h == 13)
                {
                    celda.casilla = panelCelda_05_13;
                    celda.info = labelCelda_05_13;
                }
                else if (h == 14)
                {
                    celda.casilla = panelCelda_05_14;
                    celda.info = labelCelda_05_14;
                }
            }
        }

        /// <summary>
        /// Turns a signature field into the text shown in a cell. After trimming and upper-casing,
        /// "0", "FALSO" and "FALSE" give "NO FIRMA", and every other value, such as "1", "True" or
        /// "VERDADERO", gives "SI FIRMA". The argument must not be null; the caller here passes a
        /// piece of a Split result, which never is.
        /// </summary>
        private string obtenDescFirma(string campo)
        {
            campo = campo.Trim().ToUpper();
            if (campo == "0" || campo == "FALSO" || campo =="FALSE") return "NO FIRMA";
            else return "SI FIRMA";
        }

        /// <summary>
        /// Finds the first INASISTENCIAS row matching a subject, group, day and start hour. On a
        /// match it copies that row's length, justification and type into HORAS_INASISTENCIA,
        /// JUSTIFICACION and TIPO_FALTA. With no match the three fields are left as they were, so
        /// HORAS_INASISTENCIA stays 0 and the caller paints the hour as a normal class.
        /// </summary>
        private void buscaInasistencia(string clave_materia, string clave_grupo, int dia, int hora)
        {
            //busca si hay una falta en ese nombramiento para pintar la celda
            for (int n = 0; n < INASISTENCIAS.Rows.Count; n++)
            {
                // Keys are compared after left-padding with zeros, so subject "123" matches
                // "00123" and group "7" matches "007". A row whose group is "00" applies to every
                // group of the subject. The day is compared as text against the day number, which
                // starts at 1.
                if (INASISTENCIAS.Rows[n]["clave_materia"].ToString().PadLeft(5, '0') == clave_materia.PadLeft(5, '0')
                    &&
                    (INASISTENCIAS.Rows[n]["clave_grupo"].ToString().PadLeft(3, '0') == clave_grupo.PadLeft(3, '0') || INASISTENCIAS.Rows[n]["clave_grupo"].ToString().Trim() == "00")
                    &&
                    INASISTENCIAS.Rows[n]["dia"].ToString().Trim() == dia.ToString().Trim())
                {
                    //la falta es para le materia y grupo, ahora que sea para el horario, la cual puede estar cubierta con varias horas
                    if ((int)Convert.ToDecimal(INASISTENCIAS.Rows[n]["hora_inicio"].ToString()) == hora)
                    {
                        // Reached only when the start hour, converted to decimal and truncated by
                        // the int cast (9.5 → 9), equals hora. Horas_Inasistencia is the number of
                        // consecutive scheduled cells the caller will paint with this absence,
                        // this one included.
                        HORAS_INASISTENCIA = Convert.ToInt32(INASISTENCIAS.Rows[n]["Horas_Inasistencia"].ToString());
                        // JUSTIFICACION is empty when motivo is "0" and is otherwise
                        // "motivo⌂descripcion", for example "4⌂<description>".
                        // muestraCeldasNombramiento splits it on ⌂ and shows the part after it.
                        JUSTIFICACION = INASISTENCIAS.Rows[n]["motivo"].ToString() == "0" ? "" : INASISTENCIAS.Rows[n]["motivo"].ToString() + "⌂" + INASISTENCIAS.Rows[n]["descripcion_motivo"].ToString();
                        TIPO_FALTA = INASISTENCIAS.Rows[n]["tipo_falta"].ToString();
                        // Returning on the first match means a later row for the same cell is
                        // ignored.
                        return;
                    }
                }
            }
        }

        /// <summary>
        /// Highlights header n in orange, counting from 1 for Lunes to 6 for Sábado, and gives the
        /// other five headers the shared base color. Both the panel and the text box of each header
        /// are colored, so they read as one block.
        /// </summary>
        private void marcaEncabezadoDia(int n)
        {
            //marca encabezado del día, de seleccionado
            if(n == 1)
            {
                panelLunes.BackColor = System.Drawing.Color.Orange;
                textBoxLunes.BackColor = System.Drawing.Color.Orange;

                panelMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
            }
            else if (n == 2)
            {
                panelLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMartes.BackColor = System.Drawing.Color.Orange;
                textBoxMartes.BackColor = System.Drawing.Color.Orange;

                panelMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
            }
            else if (n == 3)
            {
                panelLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMiercoles.BackColor = System.Drawing.Color.Orange;
                textBoxMiercoles.BackColor = System.Drawing.Color.Orange;

                panelJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
            }
            else if (n == 4)
            {
                panelLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelJueves.BackColor = System.Drawing.Color.Orange;
                textBoxJueves.BackColor = System.Drawing.Color.Orange;

                panelViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
            }
            else if (n == 5)
            {
                panelLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelViernes.BackColor = System.Drawing.Color.Orange;
                textBoxViernes.BackColor = System.Drawing.Color.Orange;

                panelSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
            }
            else if (n == 6)
            {
                panelLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelSabado.BackColor = System.Drawing.Color.Orange;
                textBoxSabado.BackColor = System.Drawing.Color.Orange;
            }
            else
            {
                // Any n outside 1–6, such as 0 or 7, lands here and leaves no header highlighted.
                panelLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxLunes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMartes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxMiercoles.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxJueves.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxViernes.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);

                panelSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
                textBoxSabado.BackColor = System.Drawing.Color.FromArgb(214, 221, 231);
            }
        }

        /// <summary>
        /// Loads the current professor's absences for the stored week and repaints all 90 cells
        /// from INFO_CELDAS. Cells in the reference day's column are opaque and the others are
        /// drawn with alpha 100. Free hours are white, attended classes get the base color with
        /// signature text, and unjustified and justified absences each get their own color.
        /// inicializaCeldas must already have bound CELDAS, and asignaSemana must have set the week
        /// bounds.
        /// </summary>
        private void muestraCeldasNombramiento()
        {
            // Every scheduled-cell branch sets descripcion_firma before it is shown, so no text
            // carries over from one cell to the next.
            string descripcion_firma = "";
           
            // The absence table is replaced once per call, and buscaInasistencia reads it for
            // every scheduled cell.
            INASISTENCIAS = inasistenciasTableAdapter.GetData(INICIO_SEMANA, TERMINO_SEMANA, CLAVE_CICLO_ESCOLAR, PERIODO, RPE_PROFESOR);

            for (int d = 0; d < 6; d++)
            {
                // The reference date is parsed again for each column. Since the text is the same
                // each time, an unreadable date fails at the first column, before any cell is
                // repainted but after INASISTENCIAS has been reloaded.
                var fecha_ref = convierteCadenaAFecha(textBoxFechaReferenciaCaptura.Text);
                if (fecha_ref != null)
                {
                    // With Lunes numbered 1, a Wednesday reference gives number 3, so only column
                    // d=2 gets alpha 255. The other five columns get alpha 100 and are drawn
                    // partly transparent.
                    int alfa_dia = d == (obtenNumeroDiaSemana(fecha_ref.Value.DayOfWeek) - 1) ? 255 : 100;

                    // The header gets the same number, so the orange header and the opaque column
                    // line up. Calling it for each column repeats the same coloring.
                    marcaEncabezadoDia(obtenNumeroDiaSemana(fecha_ref.Value.DayOfWeek));

                    for (int h = 0; h < 15; h++)
                    {
                        var celda = CELDAS[d, h];
                        // A scheduled cell is a '~'-separated record, while a string without '~'
                        // splits into one element and is treated as a free hour. Fields up to
                        // index 20 are read, so a scheduled record needs at least 21 fields.
                        var datos_celda = INFO_CELDAS[d, h].Split('~');
                        if (datos_celda.Length > 1)
                        {
                            // The search runs only when no absence is in progress. d+1 gives the
                            // day number and h+7 the hour, so row 0 is hour 7 and row 14 is hour
                            // 21. Field 0 is passed as the subject key and field 3 as the group
                            // key.
                            if (HORAS_INASISTENCIA == 0) buscaInasistencia(datos_celda[0], datos_celda[3], d + 1, h + 7);

                            // A found absence covers HORAS_INASISTENCIA scheduled cells down the
                            // column. With 3 hours found at row 2, rows 2, 3 and 4 are painted as
                            // the count falls 3→2→1→0, and row 5 searches again. Free hours take
                            // the other branch and don't use up the count.
                            if (HORAS_INASISTENCIA > 0)
                            {
                                HORAS_INASISTENCIA--;
                                 
                                 if(JUSTIFICACION == "")
                                 {
                                    celda.casilla.BackColor = System.Drawing.Color.FromArgb(alfa_dia, 255, 127, 80);
                                    // E maps to Entrada and S to Salida, while A or any other code
                                    // maps to Entrada/Salida.
                                    string tipo_fal = TIPO_FALTA == "E" ? "Entrada" : TIPO_FALTA == "S" ? "Salida" : TIPO_FALTA == "A" ? "Entrada/Salida" : "Entrada/Salida";
                                    descripcion_firma = "FALTA NO JUSTIFICADA (" + tipo_fal + ")";
                                    // Fields 19 and 20 get the justification, in the
                                    // motivo⌂descripcion form with motivo 0, and the absence type.
                                    // armaInfoCelda then rebuilds the stored record so that
                                    // INFO_CELDAS carries the absence.
                                    datos_celda[19] = "0⌂FALTA NO JUSTIFICADA";
                                    datos_celda[20] = TIPO_FALTA;
                                    INFO_CELDAS[d, h] = "";
                                    INFO_CELDAS[d, h] = armaInfoCelda(datos_celda);
                                 }
                                else
                                 {
                                    celda.casilla.BackColor = System.Drawing.Color.FromArgb(alfa_dia, 144, 238, 144);
                                    string tipo_fal = TIPO_FALTA == "E" ? "Entrada" : TIPO_FALTA == "S" ? "Salida" : TIPO_FALTA == "A" ? "Entrada/Salida" : "Entrada/Salida";
                                    // Split('⌂')[1] is the description part. JUSTIFICACION as set
                                    // by buscaInasistencia contains ⌂ whenever it isn't empty.
                                    descripcion_firma = "FALTA JUSTIFICADA (" + tipo_fal + "):\r\n" + JUSTIFICACION.Split('⌂')[1];
                                    datos_celda[19] = JUSTIFICACION;
                                    datos_celda[20] = TIPO_FALTA;
                                    INFO_CELDAS[d, h] = "";
                                    INFO_CELDAS[d, h] = armaInfoCelda(datos_celda);
                                    
                                 }
                            }
                            else
                            {
                                // With no absence, the class is painted in the base color and its
                                // text comes from signature field 18 through obtenDescFirma.
                                celda.casilla.BackColor = System.Drawing.Color.FromArgb(alfa_dia, 240, 248, 255);
                                descripcion_firma = obtenDescFirma(datos_celda[18]);
                            }

                            // The record is split again from INFO_CELDAS, so the caption shows
                            // what armaInfoCelda stored rather than the local array edited above.
                            datos_celda = INFO_CELDAS[d, h].Split('~');
                            // The caption has three lines: field 2; then fields 1 and 3 joined by
                            // '-', followed by field 13; then the signature or absence text. The
                            // tooltips repeat field 2 and that text.
                            celda.info.Text = datos_celda[2] + "\r\n" + datos_celda[1] + "-" + datos_celda[3] + "      " + datos_celda[13] + "\r\n" + descripcion_firma;

                            toolTip1.SetToolTip(celda.casilla, datos_celda[2] + "\r\n" + descripcion_firma);
                            toolTip1.SetToolTip(celda.info, datos_celda[2] + "\r\n" + descripcion_firma);
                        }
                        else
                        {
                            // Free hours keep the column's alpha, so the reference day still
                            // stands out in empty rows.
                            celda.casilla.BackColor = System.Drawing.Color.FromArgb(alfa_dia, 255, 255, 255);
                            celda.info.Text = "";
                            toolTip1.SetToolTip(celda.casilla, "HORA LIBRE");
                            toolTip1.SetToolTip(celda.info, "HORA LIBRE");
                        }
                     
                        // Storing the copy back keeps CELDAS consistent if CtrlCelda is a value
                        // type. The colors and texts were already applied to the controls
                        // themselves.
                        CELDAS[d, h] = celda;
                    }
                }
                else
                {
                    // The message and focus match the handling in asignaSemana, and returning here
                    // leaves the grid as it was.
                    System.Windows.Forms.MessageBox.Show("La fecha no tiene el formato correcto", "EROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                    textBoxFechaReferenciaCaptura.Focus();

                    return;
                }
            }
        }
    }
}
