/*
 * A window of buttons that forwards each click to the matching method of a single Alumnos03 object
 * built from the four strings given to the constructor. The designer half of this partial class
 * creates the buttons and wires their Click events to the handlers here. Every handler makes one
 * call and adds no logic of its own, so which forms open depends on Alumnos03.
 */
using System;
using System.Windows.Forms;

namespace Menu_Alumnos03
{
    // NOTA: se excluyeron en este Menu: Estatuto del Alumno y Tesis.

    public partial class FormPrueba : Form
    {
        /// <summary>
        /// Copies of the constructor arguments. After construction the handlers use only ALUMNO.
        /// </summary>
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        /// <summary>
        /// Created once per window, so every click reaches the same Alumnos03 and its stored
        /// values.
        /// </summary>
        private Alumnos03 ALUMNO = null;

        public FormPrueba(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;

            // Built before InitializeComponent attaches the Click handlers, so ALUMNO is already
            // set by the time any button can be pressed.
            ALUMNO = new Alumnos03(CADENA_CONEXION, ID_DEPENDENCIA, GRUPO, USUARIO);

            InitializeComponent();
        }

        /// <summary>
        /// The button name carries SSSS while the method is SS_CapturaPlazas. Renaming a handler
        /// here means changing the designer's Click wiring too.
        /// </summary>
        private void buttonSSSS_CapturaPlazas_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_CapturaPlazas();
        }

        private void buttonSS_CondicionesParaCursar_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_CondicionesParaCursar();
        }

        private void buttonSS_ReporteDePlazas_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_ReporteDePlazas();
        }

        private void buttonSS_CapturaDeHistorialDePlazasAsignadas_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_CapturaDeHistorialDePlazasAsignadas();
        }

        private void buttonSS_ReportesDeAlumnos_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_ReportesDeAlumnos();
        }

        private void buttonSS_Est_AsignacionesYLiberaciones_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_Est_AsignacionesYLiberaciones();
        }

        private void buttonSS_Est_Porcentajes_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_Est_Porcentajes();
        }

        /// <summary>
        /// Each click builds a new form in Alumnos03, so pressing a button twice opens two windows.
        /// </summary>
        private void buttonSS_Est_EncuestaDeCalidad_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_Est_EncuestaDeCalidad();
        }

        private void buttonSS_Enc_EncuestaDeSatisfaccion_Click(object sender, EventArgs e)
        {
            ALUMNO.SS_Enc_EncuestaDeSatisfaccion();
        }

        private void buttonExportar_Reingreso_Click(object sender, EventArgs e)
        {
            ALUMNO.Exportar_Reingreso();
        }

        private void buttonCorreoDeLaUniversidad_SolicitudDeReactivacion_Click(object sender, EventArgs e)
        {
            ALUMNO.CorreoDeLaUniversidad_SolicitudDeReactivacion();
        }

        private void buttonCorreoDeLaUniversidad_ActualizacionDeCorreos_Click(object sender, EventArgs e)
        {
            ALUMNO.CorreoDeLaUniversidad_ActualizacionDeCorreos();
        }

        private void buttonDatosParaPRONABE_Click(object sender, EventArgs e)
        {
            ALUMNO.DatosParaPRONABE();
        }

        private void buttonRevisaKardex_Click(object sender, EventArgs e)
        {
            ALUMNO.RevisaKardex();
        }

        private void buttonSeguroFacultativo_Click(object sender, EventArgs e)
        {
            ALUMNO.SeguroFacultativo();
        }

        /// <summary>
        /// The group-based choice of tutoring role happens inside Alumnos03.Tutorias, not in this
        /// handler.
        /// </summary>
        private void buttonTutorias_Click(object sender, EventArgs e)
        {
            ALUMNO.Tutorias();
        }

        private void buttonAvisosPortalWeb_Click(object sender, EventArgs e)
        {
            ALUMNO.AvisosPortalWeb();
        }
    }
}
