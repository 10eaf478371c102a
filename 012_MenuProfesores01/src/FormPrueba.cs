/*
 * Menu window whose buttons each forward to one method of a single Profesores01 instance, built in
 * the constructor from the connection string, dependency id, group and user it receives. The
 * designer part wires each button's Click to its handler here, so this form adds nothing beyond
 * that delegation.
 */
using System;
using System.Windows.Forms;

namespace Menu_Profesores01
{
    public partial class FormPrueba : Form
    {
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        private Profesores01 PROFESORES = null;

        public FormPrueba(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;

            // Created before InitializeComponent and never reassigned, so PROFESORES is already
            // set by the time any Click handler can run.
            PROFESORES = new Profesores01(CADENA_CONEXION, ID_DEPENDENCIA, GRUPO, USUARIO);

            InitializeComponent();
        }

        private void buttonDatos_Click(object sender, EventArgs e)
        {
            PROFESORES.Datos();
        }

        private void buttonListasDeProfesores_Click(object sender, EventArgs e)
        {
            PROFESORES.ListadosDeProfesores();
        }

        private void buttonImpresion_Horario_Click(object sender, EventArgs e)
        {
            PROFESORES.Impresion_Horario();
        }

        private void buttonHorarioDetalle_Click(object sender, EventArgs e)
        {
            PROFESORES.Impresion_HorarioADetalle();
        }

        private void buttonCompletoAmbasCaras_Click(object sender, EventArgs e)
        {
            PROFESORES.Impresion_CompletoAmbasCaras();
        }

        private void buttonPropuestasDeNombramiento_Click(object sender, EventArgs e)
        {
            PROFESORES.PropuestasDeNombramiento();
        }

        private void buttonListasDeAsistencia_Click(object sender, EventArgs e)
        {
            // Each click opens a new window instead of reusing an earlier one.
            PROFESORES.ListasDeAsistencias();
        }
    }
}
