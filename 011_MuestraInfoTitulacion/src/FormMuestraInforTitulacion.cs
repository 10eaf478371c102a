/*
 * Shows a student's titling records, one career and one opportunity at a time, read from SQL
 * Server using the connection string and keys passed to the constructor. On load, a short timer
 * runs cargaOpciones, which fills the CARRERAS and OPORTUNIDADES tables. Then dibujaOpciones shows
 * the career buttons, and seleccionaOpcion starts a second timer whose tick shows the opportunity
 * buttons and calls llenaDatos. IND_CARR and IND_OPOR hold the current selection shared by all
 * these methods; the click handlers only change them and then go back through seleccionaOpcion.
 * Every query runs through consultaDatos.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace MuestraInfoTitulacion
{
    public partial class FormMuestraInforTitulacion : Form
    {
        string CADENA_CONEXION = "";
        string CLAVE_UNICA = "";
        string CLAVE_CARRERA_PRESELEC = "";

        /// <summary>
        /// One row per career found, at most four. Column 0 holds clave_carrera, used as the query
        /// key, and column 1 holds nombrecorto, shown as the career button text.
        /// </summary>
        string[,] CARRERAS = 
        {
            {"", ""},
            {"", ""},
            {"", ""},
            {"", ""}       
        };

        /// <summary>
        /// Row r holds the opportunity numbers of career r in CARRERAS, up to five. Unused slots
        /// stay empty, and that is what decides whether each opportunity button is shown.
        /// </summary>
        string[,] OPORTUNIDADES = 
        {
            {"", "", "", "", ""},
            {"", "", "", "", ""},
            {"", "", "", "", ""},
            {"", "", "", "", ""}            
        };

        /// <summary>
        /// Number of CARRERAS rows filled. N_OPORTUNIDADES counts the slots of the career being
        /// read and only matters inside cargaOpciones.
        /// </summary>
        int N_CARREAS = 0;
        int N_OPORTUNIDADES = 0;

        /// <summary>
        /// Current selection: the CARRERAS row and the OPORTUNIDADES column that llenaDatos queries
        /// with.
        /// </summary>
        int IND_CARR = 0;
        int IND_OPOR = 0;

        public FormMuestraInforTitulacion(string cadena_conexion, string clave_unica, string clave_carrrera_preselec)
        {
            CADENA_CONEXION = cadena_conexion;
            CLAVE_UNICA = clave_unica;
            CLAVE_CARRERA_PRESELEC = clave_carrrera_preselec;

            InitializeComponent();
        }

        private void FormMuestraInforTitulacion_Load(object sender, EventArgs e)
        {
            // Starting a 15 ms timer instead of querying here lets the form appear before the
            // blocking database work runs in the tick.
            timerCARGA.Start();
        }

        private void timerCARGA_Tick(object sender, EventArgs e)
        {
            // Without this stop the tick would fire again every 15 ms and rerun cargaOpciones;
            // since N_CARREAS is never reset, it would keep adding entries to the tables.
            timerCARGA.Stop();

            // The order matters: dibujaOpciones reads N_CARREAS and the career names, and
            // seleccionaOpcion uses IND_CARR and IND_OPOR, all of which cargaOpciones sets.
            cargaOpciones();

            dibujaOpciones();

            seleccionaOpcion();
        }

        #region

        private void seleccionaOpcion()
        {
            // The wait label is shown first and the work is deferred to timeSELECCIONA, so the
            // label can paint before llenaDatos blocks on its queries.
            labelESPERA.Visible = true;

            timeSELECCIONA.Start();
        }

        private void timeSELECCIONA_Tick(object sender, EventArgs e)
        {
            timeSELECCIONA.Stop();

            // A filled slot 1 means the career has at least two opportunities; with only one, the
            // panel stays hidden. Example: a row {"1","2","","",""} shows buttons 1 and 2 and
            // hides buttons 3 to 5.
            if (OPORTUNIDADES[IND_CARR, 1] != "")
            {
                for (int i = 0; i < 5; i++)
                {
                    if (OPORTUNIDADES[IND_CARR, i] != "") dibujaBotonOpotunidad(i, true);
                    else dibujaBotonOpotunidad(i, false);                    
                }

                // Moves the panel horizontally under the selected career button and keeps its Y;
                // for buttonCarr3 that is X = 234.
                panelOportunidades.Location = new Point(obtenUbicacionBotonCarrera(IND_CARR), panelOportunidades.Location.Y);

                panelOportunidades.Visible = true;
            }
            else panelOportunidades.Visible = false;

            llenaDatos();

            labelESPERA.Visible = false;
        }

        private void llenaDatos()
        {
            string txt_consulta;
            DataTable consulta;
            
            // Parameterized query for the titling record of the selected student, career and
            // opportunity. Style 103 in CONVERT gives the date as dd/mm/yyyy text, and the career
            // is shown as short name, dash, full name.
            txt_consulta = " SELECT   " +
                               "dbo.AlumnosTitulados.clave_unica, " +
                               "dbo.AlumnosTitulados.clave_carrera, " +
                               "dbo.AlumnosTitulados.numero_oportunidad, " +
                               "LTRIM(RTRIM(dbo.Carreras.nombrecorto)) " +
                               "+ ' - ' + LTRIM(RTRIM(dbo.Carreras.nombre)) AS carrera, " +
                               "CONVERT(varchar, dbo.AlumnosTitulados.fecha_examen, 103) AS fecha_examen, " +
                               "dbo.AlumnosTitulados.numero_acta, " +
                               "dbo.AlumnosTitulados.numero_libro, " +
                               "dbo.TipoTitulacionTesis.descripcion_titulacion AS tipo_titulacion " +
                           "FROM " +
                               "dbo.AlumnosTitulados " +
                               "INNER JOIN " +
                               "dbo.Carreras ON dbo.AlumnosTitulados.clave_carrera = dbo.Carreras.clave_carrera " +
                               "INNER JOIN " +
                               "dbo.TipoTitulacionTesis ON dbo.AlumnosTitulados.id_tipo_titulacion_tesis = dbo.TipoTitulacionTesis.id_tipo_titulacion_tesis " +
                           "WHERE " +
                               "(dbo.AlumnosTitulados.clave_unica = @clave_unica) " +
                               "AND (dbo.AlumnosTitulados.clave_carrera = @clave_carrera) " +
                               "AND (dbo.AlumnosTitulados.numero_oportunidad = @numero_oportunidad) ";

            consulta = new DataTable();

            consultaDatos(ref consulta, txt_consulta,
                new SqlParameter("@clave_unica", CLAVE_UNICA),
                new SqlParameter("@clave_carrera", CARRERAS[IND_CARR, 0]),
                new SqlParameter("@numero_oportunidad", OPORTUNIDADES[IND_CARR, IND_OPOR]));

            // Only the first row is displayed. With no match, every box is cleared so values from
            // the previous selection don't remain on screen.
            if (consulta.Rows.Count > 0)
            {
                textBoxCARRERA.Text = consulta.Rows[0]["carrera"].ToString();
                textBoxNUMERO_OPORTUNIDAD.Text = consulta.Rows[0]["numero_oportunidad"].ToString();
                textBoxFECHA_EXAMEN.Text = consulta.Rows[0]["fecha_examen"].ToString();
                textBoxNUMERO_ACTA.Text = consulta.Rows[0]["numero_acta"].ToString();
                textBoxNUMERO_LIBRO.Text = consulta.Rows[0]["numero_libro"].ToString();
                textBoxTipoTitulacion.Text = consulta.Rows[0]["tipo_titulacion"].ToString();
            }
            else 
            {
                textBoxCARRERA.Text = "";
                textBoxNUMERO_OPORTUNIDAD.Text = "";
                textBoxFECHA_EXAMEN.Text = "";
                textBoxNUMERO_ACTA.Text = "";
                textBoxNUMERO_LIBRO.Text = "";
                textBoxTipoTitulacion.Text = "";
            }

            // Examining board for the same three keys. Each name is built from the abbreviation,
            // first name and both surnames, joined by spaces and trimmed.
            txt_consulta = " SELECT     " +
                                "dbo.SinodalAlumnosTitulados.clave_unica, " +
                                "dbo.SinodalAlumnosTitulados.clave_carrera, " +
                                "dbo.SinodalAlumnosTitulados.numero_oportunidad, " +
                                "dbo.SinodalAlumnosTitulados.rpe_profesor, " +
                                "LTRIM(LTRIM(RTRIM(dbo.Profesores.abreviatura)) " +
                                "+ ' ' + LTRIM(RTRIM(dbo.Profesores.nombre)) " +
                                "+ ' ' + LTRIM(RTRIM(dbo.Profesores.apellido_paterno)) " +
                                "+ ' ' + LTRIM(RTRIM(dbo.Profesores.apellido_materno))) AS profesor " +
                            "FROM " +
                                "dbo.SinodalAlumnosTitulados " +
                                "INNER JOIN " +
                                "dbo.Profesores ON dbo.SinodalAlumnosTitulados.rpe_profesor = dbo.Profesores.rpe_profesor " +
                            "WHERE " +
                                "(dbo.SinodalAlumnosTitulados.clave_unica = @clave_unica) " +
                                "AND (dbo.SinodalAlumnosTitulados.clave_carrera = @clave_carrera) " +
                                "AND (dbo.SinodalAlumnosTitulados.numero_oportunidad = @numero_oportunidad) ";

            consulta = new DataTable();

            consultaDatos(ref consulta, txt_consulta,
                new SqlParameter("@clave_unica", CLAVE_UNICA),
                new SqlParameter("@clave_carrera", CARRERAS[IND_CARR, 0]),
                new SqlParameter("@numero_oportunidad", OPORTUNIDADES[IND_CARR, IND_OPOR]));

            // Clearing first keeps Rows[i] aligned with consulta.Rows[i], because the grid allows
            // no user-added row.
            dataGridViewSINODALES.Rows.Clear();

            for (int i = 0; i < consulta.Rows.Count; i++)
            {
                DataGridViewRow new_row = new DataGridViewRow();

                new_row.Height = 30;

                dataGridViewSINODALES.Rows.Add(new_row);

                dataGridViewSINODALES.Rows[i].Cells[0].Value = consulta.Rows[i]["rpe_profesor"].ToString();
                dataGridViewSINODALES.Rows[i].Cells[1].Value = consulta.Rows[i]["profesor"].ToString();
            }
        }

        /// <summary>
        /// Returns the X position of the career button at index 0 to 3; any other index gives 0.
        /// </summary>
        private int obtenUbicacionBotonCarrera(int ind_carr)
        {
            if (ind_carr == 0) return buttonCarr1.Location.X;
            if (ind_carr == 1) return buttonCarr2.Location.X;
            if (ind_carr == 2) return buttonCarr3.Location.X;
            if (ind_carr == 3) return buttonCarr4.Location.X;

            return 0;
        }

        /// <summary>
        /// Sets the visibility of opportunity button ind_opor + 1; an index outside 0 to 4 changes
        /// nothing.
        /// </summary>
        private void dibujaBotonOpotunidad(int ind_opor, bool caso)
        {
            if (ind_opor == 0) buttonOp1.Visible = caso;
            if (ind_opor == 1) buttonOp2.Visible = caso;
            if (ind_opor == 2) buttonOp3.Visible = caso;
            if (ind_opor == 3) buttonOp4.Visible = caso;
            if (ind_opor == 4) buttonOp5.Visible = caso;
        }

        private void dibujaOpciones()
        {
            // Career buttons appear only when there are two or more careers; with a single career
            // its data is shown with no choice. Buttons beyond N_CARREAS keep their hidden
            // designer state.
            if(N_CARREAS > 1)
            {
                buttonCarr1.Visible = true;
                buttonCarr1.Text = CARRERAS[0, 1];
                buttonCarr2.Visible = true;
                buttonCarr2.Text = CARRERAS[1, 1];

                if(N_CARREAS > 2)
                {
                    buttonCarr3.Visible = true;
                    buttonCarr3.Text = CARRERAS[2, 1];

                    if(N_CARREAS > 3)
                    {
                        buttonCarr4.Visible = true;
                        buttonCarr4.Text = CARRERAS[3, 1];
                    }
                }
            }
        }

        #endregion

        #region

        private void consultaDatos(ref DataTable consulta, string txt_consulta, params SqlParameter[] parametros)
        {
            // The adapter's Fill opens and closes the connection on its own. Exceptions are not
            // caught here, so they reach the timer tick that asked for the data.
            SqlDataAdapter datos = new SqlDataAdapter(txt_consulta, CADENA_CONEXION);

            datos.SelectCommand.Parameters.AddRange(parametros);

            datos.Fill(consulta);
        }

        private void cargaOpciones()
        {
            string txt_consulta, CARRERA_EN_CAPTURA, OPORTUNIDAD_EN_CAPTURA;
            DataTable consulta;

            // orden_grado turns the letters L, E, M and D in clave_grado into 1 to 4, so rows sort
            // by that order, then by career short name, then by opportunity number. The loop below
            // treats a change of clave_carrera between consecutive rows as a new career.
            txt_consulta = " SELECT     " +
                                "TOP (100) PERCENT dbo.AlumnosTitulados.clave_unica, " +
                                "REPLACE(REPLACE(REPLACE(REPLACE(dbo.AlumnosTitulados.clave_grado, 'L', '1'), 'E', '2'), 'M', '3'), 'D', '4') " +
                                "AS orden_grado, " +
                                "dbo.AlumnosTitulados.clave_grado, " +
                                "dbo.AlumnosTitulados.clave_carrera, " +
                                "dbo.Carreras.nombrecorto, " +
                                "dbo.AlumnosTitulados.numero_oportunidad " +
                            "FROM " +
                                "dbo.AlumnosTitulados " +
                                "INNER JOIN " +
                                "dbo.Carreras ON dbo.AlumnosTitulados.clave_carrera = dbo.Carreras.clave_carrera " +
                            "WHERE " +
                                "(dbo.AlumnosTitulados.clave_unica = @clave_unica) " +
                            "ORDER BY " +
                                "orden_grado, dbo.Carreras.nombrecorto, dbo.AlumnosTitulados.numero_oportunidad ";
                                
            consulta = new DataTable();

            consultaDatos(ref consulta, txt_consulta, new SqlParameter("@clave_unica", CLAVE_UNICA));

            CARRERA_EN_CAPTURA = "";
            OPORTUNIDAD_EN_CAPTURA = "";

            // Walks the rows while keeping the last career and opportunity seen, and records a new
            // entry only when the value differs from the previous row. Example: rows (C1,1),
            // (C1,2), (C2,1) give CARRERAS C1 and C2, OPORTUNIDADES {1,2} and {1}, and N_CARREAS =
            // 2.
            for (int i = 0; i < consulta.Rows.Count; i++)
            {
                if (consulta.Rows[i]["clave_carrera"].ToString() != CARRERA_EN_CAPTURA && N_CARREAS < 4)
                {
                    // The preselected career becomes the starting selection; if none matches,
                    // IND_CARR stays 0, the first career.
                    if (consulta.Rows[i]["clave_carrera"].ToString() == CLAVE_CARRERA_PRESELEC)
                        IND_CARR = N_CARREAS;

                    CARRERAS[N_CARREAS, 0] = consulta.Rows[i]["clave_carrera"].ToString();
                    CARRERAS[N_CARREAS++, 1] = consulta.Rows[i]["nombrecorto"].ToString();

                    CARRERA_EN_CAPTURA = consulta.Rows[i]["clave_carrera"].ToString();

                    // Each new career restarts the opportunity count and clears the last
                    // opportunity seen, so the first row of that career is recorded while slots
                    // remain.
                    N_OPORTUNIDADES = 0;
                    OPORTUNIDAD_EN_CAPTURA = "";
                }

                if (consulta.Rows[i]["numero_oportunidad"].ToString() != OPORTUNIDAD_EN_CAPTURA && N_OPORTUNIDADES < 5)
                {
                    // This is overwritten for every opportunity of the preselected career, so
                    // IND_OPOR ends at its last one in query order. In the example above with C1
                    // preselected, IND_CARR = 0 and IND_OPOR = 1.
                    if (consulta.Rows[i]["clave_carrera"].ToString() == CLAVE_CARRERA_PRESELEC)
                        IND_OPOR = N_OPORTUNIDADES;

                    // Stored in the row of the most recently added career, N_CARREAS - 1.
                    OPORTUNIDADES[N_CARREAS - 1, N_OPORTUNIDADES++] = consulta.Rows[i]["numero_oportunidad"].ToString();

                    OPORTUNIDAD_EN_CAPTURA = consulta.Rows[i]["numero_oportunidad"].ToString();
                }
            }
        }

        #endregion

        #region

        /// <summary>
        /// All nine Enter handlers, one for each career and opportunity button, do the same thing:
        /// they ask for focus on the title label as soon as the button receives it.
        /// </summary>
        private void buttonCarr1_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonCarr2_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonCarr3_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonCarr4_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonOp1_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonOp2_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonOp3_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonOp4_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        private void buttonOp5_Enter(object sender, EventArgs e)
        {
            labelTitulo.Focus();
        }

        /// <summary>
        /// A career button selects that career and resets to its first opportunity, because the
        /// previous IND_OPOR may be beyond the new career's count. Every click then reloads through
        /// seleccionaOpcion.
        /// </summary>
        private void buttonCarr1_Click(object sender, EventArgs e)
        {
            IND_CARR = 0;
            IND_OPOR = 0;

            seleccionaOpcion();
        }

        private void buttonCarr2_Click(object sender, EventArgs e)
        {
            IND_CARR = 1;
            IND_OPOR = 0;

            seleccionaOpcion();
        }

        private void buttonCarr3_Click(object sender, EventArgs e)
        {
            IND_CARR = 2;
            IND_OPOR = 0;

            seleccionaOpcion();
        }

        private void buttonCarr4_Click(object sender, EventArgs e)
        {
            IND_CARR = 3;
            IND_OPOR = 0;

            seleccionaOpcion();
        }

        /// <summary>
        /// Opportunity buttons change only IND_OPOR and keep the current career.
        /// </summary>
        private void buttonOp1_Click(object sender, EventArgs e)
        {
            IND_OPOR = 0;

            seleccionaOpcion();
        }

        private void buttonOp2_Click(object sender, EventArgs e)
        {
            IND_OPOR = 1;

            seleccionaOpcion();
        }

        private void buttonOp3_Click(object sender, EventArgs e)
        {
            IND_OPOR = 2;

            seleccionaOpcion();
        }

        private void buttonOp4_Click(object sender, EventArgs e)
        {
            IND_OPOR = 3;

            seleccionaOpcion();
        }

        private void buttonOp5_Click(object sender, EventArgs e)
        {
            IND_OPOR = 4;

            seleccionaOpcion();
        }

        #endregion
    }
}
