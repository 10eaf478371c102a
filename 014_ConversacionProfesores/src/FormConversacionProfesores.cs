#region CLASES Y LIBRERÍAS

#region CLASES USADAS
using BuscaProfesores;
#endregion

#region LIBRERÍAS USADAS
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
#endregion

#endregion

#region DOCUMENTACIÓN

/*
 * En este formulario se cargan, visualizan y manipulan las preguntas de Autoridades a profesores
 * 
*/

#endregion

namespace ConversacionProfesores
{
    public partial class FormConversacionProfesores : Form
    {
        #region VARIABLES Y CONSTANTES DEL FORMULARIO

        #region STRINGS
        string CADENA_CONEXION       = ""; // Para conectarnos a escolar en su versión 2012
        string CLAVE_CICLO_ESCOLAR   = ""; // Clave del ciclo escolar
        string PERIODO               = ""; // Periodo
        string AUTORIDAD             = ""; // ID de cargo 1=rectoria, 2=secretaría, 3=secretaría de educación superior, 4=secretaría de educación media superior
        string NOMBRE_AUTORIDAD      = ""; // Para nombrar correctamente la conversación
        string RPE_PROFSOR           = ""; // RPE del profesor
        string AUTORIDADES           = ""; // Para poder distinguir a cuál de las autoridades preguntar
        string NOMBRES_AUTORIDADES   = ""; // Para poder nombrar a las autoridades y que aparezca en el combo
        #endregion

        #region ESTRUCTURAS
        DataTable CONVERSACION = new DataTable();                    // Contendrá la conversación del profesor seleccionado
        Font      FUENTE_MENSAJE     = new Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point);// Letra del círculo principal, que es la de los mensajes
        Font      FUENTE_FECHA       = new Font("Arial", 8, FontStyle.Italic, GraphicsUnit.Point);  // Letra del círculo de la fecha, que es la segunda letra
        StringFormat STR_FORMAT      = new StringFormat(StringFormat.GenericTypographic);   // Para centrar el texto en el círculo principal y abajo de éste porque tiene outdent
        #endregion

        #region BANDERAS
        bool CARGANDO_CONVERSAION   = true;
        #endregion

        #endregion

        #region CARGA, INICIALIZACIÓN Y CREACIÓN

        #region CONSTRUCTOR E INICIALIZAR
        /// <summary>
        /// Le pasamos la cadena de conexión
        /// </summary>
        public FormConversacionProfesores( string cadena_conexion,     // Para meterla en la propiedad conectionString del equivalente al dataSet que tiene en el formulario secundario
                                           string clave_ciclo_escolar,
                                           string periodo,
                                           string autoridades,
                                           string nombres_autoridades)
        {
            // Pasamos los datos de conexión
            CADENA_CONEXION     = cadena_conexion;
            CLAVE_CICLO_ESCOLAR = clave_ciclo_escolar;
            PERIODO             = periodo;
            AUTORIDADES         = autoridades;
            NOMBRES_AUTORIDADES = nombres_autoridades;
            InitializeComponent();

            // Hacemos que todos los textos se centren en los paintings del panel de la conversación
            STR_FORMAT.Alignment     = StringAlignment.Center;
            STR_FORMAT.LineAlignment = StringAlignment.Center;
        }
        #endregion

        #region CARGA DE LOS OBJETOS
        /// <summary>
        /// Para las labels que estén den el panelCubreI que está abajo del título ponemos en 
        /// foco el panelCubreI que tiene el mismo fondo del form y se convierte en un indicador
        /// visual de que ningún textBox se está utilizando.
        /// Con estos eventos esto se detecta
        /// </summary>

        private void textBoxTitulo_Enter(object sender, EventArgs e)
        {
            // Moving focus to the empty panel keeps read-only boxes and buttons from showing a
            // caret or focus mark.
            panelCubreI.Focus();
        }
        private void textBoxTitulo2_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void buttonEnviar_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void textBoxProfesor_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void textBoxAutoridad_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void buttonContinuarConversacion_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void buttonNuevoMansaje_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void textBoxCaracteres_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        private void textBoxTipo_Enter(object sender, EventArgs e)
        {
            panelCubreI.Focus();
        }
        /// <summary>
        /// Asigna la cadena de conexión al TableAdapter de las conversaciones pendientes y
        /// carga el combo de las autoridades
        /// </summary>
        private void FormConversacionProfesores_Load(object sender, EventArgs e)
        {
            // The typed adapter must get the connection string before the first Fill, which only
            // happens on the timer tick started from cargaAutoridades.
            conversacionesPendientesTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            cargaAutoridades();
        }
        /// <summary>
        /// Esta rutina carga el comboBox del tipo de autridad al que se pude preguntar
        /// </summary>
        private void cargaAutoridades()
        {
            // An empty NOMBRES_AUTORIDADES still splits into one empty item, so the combo always
            // gets at least one entry.
            string[] autoridades = NOMBRES_AUTORIDADES.Split('~');
            for (int i = 0; i < autoridades.Length; i++) comboBoxTipo.Items.Add(autoridades[i]);
            if (comboBoxTipo.Items.Count > 0)
            {
                // With only one authority there is nothing to choose, so both the combo and its
                // text box are hidden. The selection below still fires SelectedIndexChanged, which
                // sets AUTORIDAD.
                if (comboBoxTipo.Items.Count == 1)
                {
                    comboBoxTipo.Visible = false;
                    textBoxTipo.Visible = false;
                }
                // Setting the index here is what first assigns AUTORIDAD and starts the first load
                // of pending conversations.
                comboBoxTipo.SelectedIndex = 0;
            }
        }
        /// <summary>
        /// Cargamos el DGV de conversaciones pendientes, dejamos seleccionado el profesor
        /// con el que se estaba conversando y ocultamos el reloj de arena
        /// </summary>
        private void timerCargarConversacionesPendientes_Tick(object sender, EventArgs e)
        {
            timerCargarConversacionesPendientes.Stop();
            // The tick handler stops the timer first, so each Start() triggers exactly one reload;
            // the hourglass shown by the caller stays up until the grid is filled below.
            int lugar = 0;
            // AUTORIDAD must already hold a numeric id from AUTORIDADES; it is set in
            // comboBoxTipo_SelectedIndexChanged before that handler starts the timer. An empty or
            // non-numeric value makes Convert.ToInt64 throw here.
            conversacionesPendientesTableAdapter.Fill(escolarDataSet.ConversacionesPendientes, CLAVE_CICLO_ESCOLAR, PERIODO, Convert.ToInt64(AUTORIDAD));
            foreach (DataGridViewRow row in dataGridViewConversacionesPendientes.Rows)
            {
                row.Height = 90;
                // Finds the row of the teacher whose conversation was last open, so returning from
                // a chat leaves that teacher selected. If no row matches, lugar stays 0 and the
                // first row is chosen.
                if (row.Cells[1].Value.ToString() == RPE_PROFSOR) lugar = row.Index;
            }
            // Guards the empty grid: with zero rows, lugar 0 needs at least one row, so nothing is
            // selected or scrolled.
            if (dataGridViewConversacionesPendientes.Rows.Count >= (lugar + 1))
            {
                dataGridViewConversacionesPendientes.Rows[lugar].Selected = true;
                dataGridViewConversacionesPendientes.FirstDisplayedScrollingRowIndex = lugar;
            }
            pictureBoxEspera.Visible = false;
        }
        /// <summary>
        /// Carga la conversación principal entre el profesor seleccionado
        /// </summary>
        private void cargaConversacion() 
        {
            string txt_consulta = " SELECT    mensaje, CONVERT(INT, envio_profesor) AS envio_profesor, "
                                + "           CONVERT(VARCHAR, fecha_hora, 103) AS fecha, "
                                + "           CONVERT(VARCHAR, fecha_hora, 108) AS hora "
                                + " FROM      dbo.ConversacionProfesor "
                                + " WHERE     (clave_ciclo_escolar = @clave_ciclo_escolar) "
                                + "       AND(periodo = @periodo) "
                                + "       AND(rpe_profesor = @rpe_profesor) "
                                + "       AND(id_autoridad_cargo = @id_autoridad_cargo) "
                                + " ORDER BY "
                                + "           fecha_hora ";
            // Rows are cleared but the columns stay, so a later Fill reuses the schema from the
            // first query.
            CONVERSACION.Rows.Clear();
            consultaDatos(ref CONVERSACION, txt_consulta, parametrosConversacion());
        }
        /// <summary>
        /// Crea los parámetros que identifican la conversación actual
        /// </summary>
        private SqlParameter[] parametrosConversacion()
        {
            return new SqlParameter[]
            {
                new SqlParameter("@clave_ciclo_escolar", CLAVE_CICLO_ESCOLAR),
                new SqlParameter("@periodo", PERIODO),
                new SqlParameter("@rpe_profesor", RPE_PROFSOR),
                new SqlParameter("@id_autoridad_cargo", AUTORIDAD)
            };
        }
        /// <summary>
        /// Esta rutina es por la que pasan todas las consultas para crear comodamente los DataTable y evitar
        /// que estén unas conexiones abiertas haciendo demasiado lento el acceso a SQLServer
        /// </summary>
        /// <param name="consulta"      >Es el DataTable resultante del query</param>
        /// <param name="txt_consulta"  >Es el query a ser ejecutado</param>
        /// <param name="parametros"    >Son los parámetros del query</param>
        private void consultaDatos(ref DataTable consulta, string txt_consulta, params SqlParameter[] parametros)
        {
            // The adapter opens and closes the connection itself inside Fill, so no connection
            // stays open between queries.
            SqlDataAdapter sql_data = new SqlDataAdapter(txt_consulta, CADENA_CONEXION);
            sql_data.SelectCommand.Parameters.AddRange(parametros);
            sql_data.Fill(consulta);
        }
        #endregion

        #region FUNCIONES Y RUTINAS
        /// <summary>
        /// Redibuja la ventada del panel de la coversación cuando hay scroll
        /// </summary>
        private void panelConversacion_Scroll(object sender, ScrollEventArgs e)
        {
            panelConversacion.Invalidate();
        }
        /// <summary>
        /// Dibuja la conversación en el panel de la conversación, baja automáticamente hasta el
        /// último mensaje si aún no se ha cargado la conversación; y si ya está cargada, 
        /// simplemente se actualiza, en caso de que se mande un mensaje
        /// </summary>
        private void panelConversacion_Paint(object sender, PaintEventArgs e)
        {
            int desplazamientoX = panelConversacion.AutoScrollPosition.X;
            int desplazamientoY = panelConversacion.AutoScrollPosition.Y;
            // Shifting by AutoScrollPosition (zero or negative) lets bubbles be drawn in content
            // coordinates while the panel scrolls.
            e.Graphics.TranslateTransform((float)desplazamientoX, (float)desplazamientoY);
            float alto = 10;
            float left = 0;
            for (int i = 0; i < CONVERSACION.Rows.Count; i++)
            {
                String mensaje = CONVERSACION.Rows[i]["mensaje"].ToString();
                SizeF tamaño = calculaTamaRectangulo(mensaje);
                bool es_prof = CONVERSACION.Rows[i]["envio_profesor"].ToString() == "1";
                // Teacher messages are placed on the left at x=10. Authority messages are
                // right-aligned so they end at x=668 in a 700-pixel panel. For example, a 200-wide
                // bubble starts at 468.
                left = es_prof ? 10 : 668 - tamaño.Width;
                Brush pincel = es_prof ? Brushes.Black : Brushes.Black;
                // A new SolidBrush is created for each message on every paint.
                SolidBrush brush = es_prof ? new SolidBrush(Color.Snow) : new SolidBrush(Color.FromArgb(224,255,196));
                RectangleF rectangulo = new RectangleF(left,
                                                      alto, 
                                                      tamaño.Width,
                                                      tamaño.Height);
                // The corner without rounding is the side the bubble points from: upper-left for
                // authority bubbles, upper-right for teacher bubbles.
                e.Graphics.FillPath(brush, rectanguloRedondeado(rectangulo, 7, 7, es_prof == false, es_prof, true, true));
                e.Graphics.DrawPath(Pens.DarkGray, rectanguloRedondeado(rectangulo, 7, 7, es_prof == false, es_prof, true, true));
                e.Graphics.DrawString(mensaje, FUENTE_MENSAJE, pincel, rectangulo, STR_FORMAT);

                StringFormat strformat_etiqueta = new StringFormat(StringFormat.GenericTypographic);
                strformat_etiqueta.Alignment = StringAlignment.Far;
                strformat_etiqueta.LineAlignment = StringAlignment.Far;
                e.Graphics.DrawString(formateaFechaHora(CONVERSACION.Rows[i]), FUENTE_FECHA, Brushes.Gray, rectangulo, strformat_etiqueta);
                // Bubbles are stacked with a 10-pixel gap; alto ends up as the total content
                // height.
                alto += tamaño.Height + 10;
            }
            if (CARGANDO_CONVERSAION)// Por si hay cambio de perfesor seleccionado, sí hacemos el scrollbar hasta abajo, pero si se AE un nuevo ren solo se mantiene la vista
            {
                // The minimum scroll size is never below the 480-pixel panel height, so a short
                // conversation does not show a scrollbar.
                int tam1 = alto < 480 ? 480 : (int)alto;
                int tam2 = (int)alto;
                panelConversacion.AutoScrollMinSize = new Size(0, tam1);    // EJE DE COORDENADAS DEL AUTO SCROLL MIN, NO SE TOCA
                panelConversacion.AutoScrollPosition = new Point(0, tam2);
                // The flag is cleared after the first paint following a load, so later paints
                // (scroll, Invalidate) keep the user's scroll position.
                CARGANDO_CONVERSAION = false;
            }
        }
        /// <summary>
        /// Convierte la fechaHora en una forma más corta: 
        /// 1 Ene 11:20 AM..
        /// </summary>
        private string formateaFechaHora(DataRow fecha_hora)
        {
            // fecha is SQL style 103, dd/mm/yyyy. DateTime.Parse reads it with the current
            // culture, so the day and month keep their order only under a day-first culture.
            DateTime fecha = DateTime.Parse(fecha_hora["fecha"].ToString());
            String mes = fecha.Month == 1 ? "Ene" :
                         fecha.Month == 2 ? "Feb" :
                         fecha.Month == 3 ? "Mar" :
                         fecha.Month == 4 ? "Abr" :
                         fecha.Month == 5 ? "May" :
                         fecha.Month == 6 ? "Jun" :
                         fecha.Month == 7 ? "Jul" :
                         fecha.Month == 8 ? "Ago" :
                         fecha.Month == 9 ? "Sep" :
                         fecha.Month == 10 ? "Oct" :
                         fecha.Month == 11 ? "Nov" : "Dic";
            string[] hora = fecha_hora["hora"].ToString().Split(':');
            // hora is style 108, HH:mm:ss. Only hours and minutes are kept; for example "14:05:09"
            // becomes "02:05 PM", and the AM/PM text follows the current culture.
            string hora_pm_am = DateTime.ParseExact(hora[0].PadLeft(2,'0') + hora[1].PadLeft(2, '0'), "HHmm", System.Globalization.CultureInfo.CurrentCulture).ToString("hh:mm tt");
            return (fecha.Day.ToString() + " " + mes + " " + hora_pm_am + "..");
        }
        /// <summary>
        /// Calcula el tamaño del rectángulo del mensaje; si es muy ancho, el mínimo y máximo del 
        /// ancho es lo que te determina qué tan grande es y la cantidad de lineas
        /// </summary>
        private SizeF calculaTamaRectangulo( string mensaje)
        {
            SizeF   tamaño = new SizeF();
            // A 1x1 bitmap only supplies a Graphics object for measuring.
            using (System.Drawing.Graphics gfx = System.Drawing.Graphics.FromImage(new Bitmap(1, 1)))
            {
                tamaño = gfx.MeasureString(mensaje, FUENTE_MENSAJE);
            }

            // The measured width is rounded up to a whole pixel.
            tamaño.Width = (int)tamaño.Width + 1;
            // The number of lines is estimated as width/530 plus 2, which leaves room for the date
            // line. For example, a width of 800 gives (int)(1.5+2)=3 times the single-line height.
            int div = (int)((tamaño.Width/530.0)+2);
            tamaño.Height = div * tamaño.Height;
            // Width is capped at 530 so long messages wrap. Anything narrower than 100 is widened
            // to 120, so short messages still fit the date label.
            if (tamaño.Width > 530) tamaño.Width = 530;
            else if (tamaño.Width < 100) tamaño.Width = 120;
            return tamaño;
        }
        #endregion

        #endregion

        #region EVENTOS

        #region FORM BUTTON
        /// <summary>
        /// Continua esta conversación otro momento, regresa a la pantalla de conversaciones 
        /// pendientes
        /// </summary>
        private void buttonContinuarDespues_Click(object sender, EventArgs e)
        {
            DialogResult resultado = DialogResult.No;
            if (textBoxMensaje.Text.Trim() != "") resultado = MessageBox.Show("Hay un mensaje pendiente de enviar.\r\n¿Deseas enviarlo antes de irte?", "ATENCIÓN", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation);
            // Yes sends the message before leaving; No leaves it unsent; Cancel stays on the
            // conversation.
            if ((resultado == DialogResult.Yes)) enviarMensaje();
            if (resultado != DialogResult.Cancel)
            {
                pictureBoxEspera.Visible = true;
                tabControlConversacion.SelectTab(0);
                timerCargarConversacionesPendientes.Start();
            }
        }
        /// <summary>
        /// Dar por terminada la conversación, actualiza la tabla de ConversacionProfesor, y el
        /// status de cualquier conversación   se actualiza a leída 
        /// </summary>
        private void buttonTerminar_Click(object sender, EventArgs e)
        {
            DialogResult resultado = DialogResult.No;
            if (textBoxMensaje.Text.Trim() != "") resultado = MessageBox.Show("Hay un mensaje pendiente de enviar.\r\n¿Deseas enviarlo antes de irte?", "ATENCIÓN", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation);
            if ((resultado == DialogResult.Yes)) enviarMensaje();
            if (resultado != DialogResult.Cancel)
            {
                // Closing a conversation moves every row still marked tipo_mensaje 1 to 2 for this
                // teacher, authority, term and period.
                string txt_update = " UPDATE ConversacionProfesor " 
                                  + " SET tipo_mensaje = 2 " 
                                  + " WHERE clave_ciclo_escolar = @clave_ciclo_escolar" 
                                  + " AND periodo = @periodo" 
                                  + " AND rpe_profesor = @rpe_profesor"
                                  + " AND id_autoridad_cargo = @id_autoridad_cargo"
                                  + " AND tipo_mensaje = 1; ";
                DataTable tab_update = new DataTable();
                // Fill is used only to run the UPDATE; the returned table stays empty.
                consultaDatos(ref tab_update, txt_update, parametrosConversacion());
                pictureBoxEspera.Visible = true;
                tabControlConversacion.SelectTab(0);
                timerCargarConversacionesPendientes.Start();
            }
        }
        /// <summary>
        /// Manda un nuevo mensaje a alguien que no esté en la lista de conversaciones pendientes,
        /// en la conversación cambia el profesor seleccionado
        /// </summary>
        private void buttonNuevoMansaje_Click(object sender, EventArgs e)
        {
            FormBuscaProfesores forma = new FormBuscaProfesores(CADENA_CONEXION);
            forma.ShowDialog();
            // RPE_ENCONTRADO is -1 when the search dialog returns no teacher, and then nothing
            // changes.
            if (forma.RPE_ENCONTRADO != -1)
            {
                RPE_PROFSOR = forma.RPE_ENCONTRADO.ToString();
                // When the name contains ", ", only the part before the last comma is shown.
                if (forma.NOMBRE_ENCONTRADO.Contains(", ")) textBoxProfesor.Text = forma.NOMBRE_ENCONTRADO.Substring(0, forma.NOMBRE_ENCONTRADO.LastIndexOf(','));
                else textBoxProfesor.Text = forma.NOMBRE_ENCONTRADO;
                cargaConversacion();
                CARGANDO_CONVERSAION = true;
                panelConversacion.Refresh();
                tabControlConversacion.SelectTab(1);
                textBoxMensaje.Text = "";
                textBoxMensaje.Focus();
            }
            forma.Dispose(); forma = null;
        }
        /// <summary>
        /// Continua la conversación seleccionada en el DGV
        /// </summary>
        private void buttonContinuarConversacion_Click(object sender, EventArgs e)
        {
            continuarConversacion();
        }
        void continuarConversacion()
        {
            if (dataGridViewConversacionesPendientes.Rows.Count > 0)
            {
                if (dataGridViewConversacionesPendientes.SelectedRows.Count > 0)
                {
                    int indice = dataGridViewConversacionesPendientes.SelectedRows[0].Index;
                    // Cell 1 is the Rpe column and cell 2 is Nombre, following the designer's
                    // column order. Reordering the columns breaks both lookups here.
                    RPE_PROFSOR = dataGridViewConversacionesPendientes.Rows[indice].Cells[1].Value.ToString(); //rpe
                    textBoxProfesor.Text = dataGridViewConversacionesPendientes.Rows[indice].Cells[2].Value.ToString();//nombre
                    cargaConversacion();
                    CARGANDO_CONVERSAION = true;
                    panelConversacion.Refresh();
                    tabControlConversacion.SelectTab(1);
                    textBoxMensaje.Text = "";
                    textBoxMensaje.Focus();
                }
            }
        }
        /// <summary>
        /// Combo de las autoridades a las que se puede consultar
        /// </summary>
        private void comboBoxTipo_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Para hacer visible la autoridad a la que le estamos preguntando
            textBoxTipo.Text = comboBoxTipo.Text;
            NOMBRE_AUTORIDAD = textBoxTipo.Text;
            textBoxTitulo2.Text = "A LA " + NOMBRE_AUTORIDAD;
            textBoxAutoridad.Text = NOMBRE_AUTORIDAD;
            // AUTORIDADES and NOMBRES_AUTORIDADES are parallel '~'-separated lists; the combo
            // index chooses the id at the same position. For example, names "A~B" and ids "1~3"
            // give id "3" when B is picked. If the id list is shorter, this index is out of range.
            AUTORIDAD = AUTORIDADES.Split('~')[comboBoxTipo.SelectedIndex];
            // Each change of authority reloads the pending list for that authority through the
            // timer tick.
            timerCargarConversacionesPendientes.Start();
        }
        /// <summary>
        /// Avisa cuando hay tantos caracteres en los textBox principales TxtMesnaje
        /// </summary>
        private void textBoxMensaje_TextChanged(object sender, EventArgs e)
        {
            textBoxCaracteres.Text = textBoxMensaje.Text.Length.ToString();
        }
        /// <summary>
        /// Por si también se hace doble-click para seleccionar la conversación pendiente
        /// en el DGV para continuar dicha conversación
        /// </summary>
        private void dataGridViewConversacionesPendientes_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            continuarConversacion();
        }
        #endregion

        #region RECTÁNGULO REDONDEADO / REGIÓN GRÁFICA
        /// <summary>
        /// Función para crear un rectángulo redondeado en la región gráfica
        /// </summary>
        private GraphicsPath rectanguloRedondeado(RectangleF rect, float xradius, float yradius, bool round_ul, bool round_ur, bool round_lr, bool round_ll)
        {
            PointF point1, point2;
            GraphicsPath grap_path = new GraphicsPath();

            // Arriba a la izquierda.
            if (round_ul)
            {
                RectangleF corner = new RectangleF(rect.X, rect.Y, 2 * xradius, 2 * yradius);
                grap_path.AddArc(corner, 180, 90);
                point1 = new PointF(rect.X + xradius, rect.Y);
            }
            else
            {
                // Square corners stick out 10 pixels past the rectangle and come back 10 pixels
                // down the side, which draws the bubble's tail.
                point1 = new PointF(rect.X-10, rect.Y);
            }

            // Arriba a la derecha.
            if (round_ur)
            {
                point2 = new PointF(rect.Right - xradius, rect.Y);
            }
            else
            {
                point2 = new PointF(rect.Right+10, rect.Y);
            }
            grap_path.AddLine(point1, point2);
            if (round_ur)
            {
                RectangleF corner = new RectangleF(
                    rect.Right - 2 * xradius, rect.Y, 2 * xradius, 2 * yradius);
                grap_path.AddArc(corner, 270, 90);
                point1 = new PointF(rect.Right, rect.Y + yradius);
            }
            else
            {
                point1 = new PointF(rect.Right+10, rect.Y);
                point2 = new PointF(rect.Right, rect.Top+10);
                grap_path.AddLine(point1, point2);
                point1 = new PointF(rect.Right, rect.Top+10);
            }

            // LADO DERECHO ARRIBA - ABAJO
            if (round_lr)
            {
                point2 = new PointF(rect.Right, rect.Bottom - yradius);
            }
            else
            {
                point2 = new PointF(rect.Right, rect.Bottom);
            }
            grap_path.AddLine(point1, point2);

            if (round_lr)
            {
                RectangleF corner = new RectangleF(
                    rect.Right - 2 * xradius, rect.Bottom - 2 * yradius,
                    2 * xradius, 2 * yradius);
                grap_path.AddArc(corner, 0, 90);
                point1 = new PointF(rect.Right - xradius, rect.Bottom);
            }
            else
            {
                point1 = new PointF(rect.Right, rect.Bottom);
            }

            // ABAJO DE PARED DERECHA A IZQUIERDA
            if (round_ll)
            {
                point2 = new PointF(rect.X + xradius, rect.Bottom);
            }
            else
            {
                point2 = new PointF(rect.X, rect.Bottom);
            }
            grap_path.AddLine(point1, point2);

            if (round_ll)
            {
                RectangleF corner = new RectangleF(
                    rect.X, rect.Bottom - 2 * yradius,
                    2 * xradius, 2 * yradius);
                grap_path.AddArc(corner, 90, 90);
                point1 = new PointF(rect.X, rect.Bottom - yradius);
            }
            else
            {
                point1 = new PointF(rect.X, rect.Bottom);
            }

            // PARED IZQIERDA ABAJO - ARRIBA
            if (round_ul)
            {
                point2 = new PointF(rect.X, rect.Y + yradius);
            }
            else
            {
                point2 = new PointF(rect.X, rect.Y+10);
            }
            grap_path.AddLine(point1, point2);

            // CloseFigure joins the left side back to the start of the top edge.
            grap_path.CloseFigure();
            return grap_path;
        }
        #endregion

        #region SUB CLASE
        /// <summary>
        /// Envio mensaje de la conversación VIA ENTER
        /// </summary>
        private void textBoxMensaje_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter sends the message; the text box is single-line, so it does not insert a new
            // line.
            if (e.KeyCode == Keys.Return) enviarMensaje();
        }
        /// <summary>
        /// Envia un nuevo mensaje que quedará pendiente para el profesor, y actualiza la
        /// tabla para que nada más haya un mensaje del profesor por atender
        /// </summary>
        private void enviarMensaje()
        {
            string mensaje = textBoxMensaje.Text.Trim();
            if (mensaje != "")
            {
                // The text box already limits input to 255 characters; this cut applies the same
                // limit to the value that is stored.
                if (mensaje.Length > 255) mensaje = mensaje.Substring(0, 255);
                // The UPDATE and INSERT go in one batch: earlier rows marked 1 are set to 0, then
                // the new message is inserted as 1. This keeps at most one row marked 1 per
                // conversation. The 0 in envio_profesor marks it as sent by the authority.
                string txt_consulta = " UPDATE ConversacionProfesor "
                                    + " SET tipo_mensaje = 0 "
                                    + " WHERE clave_ciclo_escolar = @clave_ciclo_escolar"
                                    + " AND periodo = @periodo"
                                    + " AND rpe_profesor = @rpe_profesor"
                                    + " AND id_autoridad_cargo = @id_autoridad_cargo"
                                    + " AND tipo_mensaje = 1; "
                                    + " INSERT INTO ConversacionProfesor (clave_ciclo_escolar, periodo, rpe_profesor, id_autoridad_cargo, mensaje, envio_profesor, fecha_hora, tipo_mensaje) "
                                    + " VALUES (@clave_ciclo_escolar, @periodo, @rpe_profesor, @id_autoridad_cargo, @mensaje, 0, GETDATE(), 1); ";
                List<SqlParameter> parametros = new List<SqlParameter>(parametrosConversacion());
                parametros.Add(new SqlParameter("@mensaje", mensaje));
                DataTable consulta = new DataTable();
                consultaDatos(ref consulta, txt_consulta, parametros.ToArray());
                textBoxMensaje.Text = "";
                // Reload from the database instead of adding a row locally, so fecha and hora come
                // from the server's GETDATE().
                cargaConversacion();
                // Raising the flag before Refresh makes the paint step scroll down to the newly
                // sent message.
                CARGANDO_CONVERSAION = true;
                panelConversacion.Refresh();
            }
        }
        #endregion

        #endregion
    }
}
