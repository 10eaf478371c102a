/*
 * Gives a set of buttons that each open one tool window through a shared Profesores02 object. The
 * constructor takes four settings strings, stores them and builds the Profesores02 object from
 * them before the controls exist. Each Click handler then makes a single call on that object and
 * does nothing else. The controls are declared here, while InitializeComponent builds, places and
 * wires them.
 */
using System;
using System.Windows.Forms;

namespace Menu_Profesores02
{
    public partial class FormPrueba : Form
    {
        /// <summary>
        /// Control fields declared here are assigned only in InitializeComponent, so they stay null
        /// until the constructor has called it.
        /// </summary>
        private Label label1;
        private Label label2;
        private Button buttonHistorialDeHoras_PorPeriodoPromediosYActividades;
        private Button buttonHistorialDeHoras_MateriasPredominantesQueImparte;
        private Button buttonActualizacionDeClaveSIIADeActividades;
        private Button buttonCargarArchivoConJustificacionesSIIA;
        private Button buttonPreguntas;
        private Button buttonProgramaEducativoAsignado;
        private Button buttonCuerposAcademicos;
        private Button buttonEnviarCorreoAProfesores_ConCalificacionesPendientes;
        private Button buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos;
        private Button buttonAutoridades;
        private Button buttonCopiaParaVarios;
        private Button buttonMaterias_HistorialDeMateriaPorProfesor;
        private Label label3;

        /// <summary>
        /// The four settings are copied from the constructor arguments and then passed unchanged to
        /// Profesores02.
        /// </summary>
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        /// <summary>
        /// One instance serves every button for the life of the form, so all windows opened from
        /// here share the same settings.
        /// </summary>
        private Profesores02 PROFESORES = null;

        public FormPrueba(string cadena_conexion,
            string id_dependencia,
            string grupo,
            string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;

            // This must run before InitializeComponent, which wires the Click handlers, so no
            // handler can find PROFESORES null.
            PROFESORES = new Profesores02(CADENA_CONEXION,
                ID_DEPENDENCIA,
                GRUPO,
                USUARIO);

            InitializeComponent();
        }

        private void buttonHistorialDeHoras_PorPeriodoPromediosYActividades_Click(object sender, EventArgs e)
        {
            PROFESORES.HistorialDeHoras_PorPeriodoPromediosYActividades();
        }

        private void buttonHistorialDeHoras_MateriasPredominantesQueImparte_Click(object sender, EventArgs e)
        {
            PROFESORES.HistorialDeHoras_MateriasPredominantesQueImparte();
        }

        private void buttonCuerposAcademicos_Click(object sender, EventArgs e)
        {
            PROFESORES.CuerposAcademicos();
        }

        private void buttonProgramaEducativoAsignado_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Unlike the other buttons, this one supplies arguments: four fixed literals, identical on
        /// every click, which Preguntas forwards to the conversation form.
        /// </summary>
        private void buttonPreguntas_Click(object sender, EventArgs e)
        {
            PROFESORES.Preguntas("2023-2024",
                "S1",
                "13",
                "COORDINACION:DI");
        }

        private void buttonCargarArchivoConJustificacionesSIIA_Click(object sender, EventArgs e)
        {
            PROFESORES.CargarArchivoConJustificacionesSIIA();
        }

        private void buttonActualizacionDeClaveSIIADeActividades_Click(object sender, EventArgs e)
        {
            PROFESORES.ActualizacionDeClaveSIIADeActividades();
        }

        private void buttonEnviarCorreoAProfesores_ConCalificacionesPendientes_Click(object sender, EventArgs e)
        {
            PROFESORES.EnviarCorreoAProfesores_ConCalificacionesPendientes();
        }

        private void buttonMaterias_HistorialDeMateriaPorProfesor_Click(object sender, EventArgs e)
        {
            PROFESORES.HistorialDeMateriasPorProfesor();
        }

        private void buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos_Click(object sender, EventArgs e)
        {
            PROFESORES.EnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos();
        }

        private void buttonCopiaParaVarios_Click(object sender, EventArgs e)
        {
            PROFESORES.EnviaCorreosProfesores_CopiaParaVarios();
        }

        private void buttonAutoridades_Click(object sender, EventArgs e)
        {
            PROFESORES.Autoridades();
        }
    }
}
