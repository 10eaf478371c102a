/*
 * Opens the program's tool windows, each built with the connection string held by this class. The
 * constructor only stores the four settings strings. Each public method then creates a fresh form,
 * keeps it in a field for that kind of window and shows it modelessly. Nothing is shared between
 * calls except the stored settings and these fields. The methods can be called in any order and
 * any number of times.
 */
using System.Windows.Forms;

namespace Menu_Profesores02
{
    public class Profesores02
    {
        /// <summary>
        /// There is one field per kind of window. Each method overwrites its field on every call,
        /// so a field refers only to the most recently opened window of that kind.
        /// </summary>
        private Profesores_HistorialHoras.FormProfesores_HistorialHoras _Profesores_HistorialHoras = null;
        private MateriasMasImpartidasxProfesor.FormMateriasMasImpartidasxProfesor _MateriasMasImpartidasxProfesor = null;
        private Materias_VecesImpartidasxProfesor.FormListadoProfesores _Materias_VecesImpartidasxProfesor = null;
        private CuerposAcademicos.FormCuerposAcademicos _FormCuerposAcademicos = null;
        private ConversacionProfesores.FormConversacionProfesores _FormConversacionProfesores = null;
        private JustificacioneSIIArchivo_ActualizaBD.FormJustificacionesSIIA _FormJustificacionesSIIA = null;
        private ActualizaDesdeArchivoClaveSIIA.FormActualizaClaveSIIA _FormActualizaClaveSIIA = null;
        private EnvioCorreos_ProfFaltanCalifs.FormEnvio _EnvioCorreos_ProfFaltanCalifs = null;
        /// <summary>
        /// This field has the same form type as the field above. The two windows differ only by the
        /// mode string passed as the second constructor argument.
        /// </summary>
        private EnvioCorreos_ProfFaltanCalifs.FormEnvio _EnvioCorreos_ListasDeAsistencia = null;
        private EnviarCorreo_CopiaParaVarios.FormEnvio _FormEnvioCorreoCopiaVariosProfesores = null;
        private Autoridades.FormAutoridades _FormAutoridades = null;

        /// <summary>
        /// These are set once in the constructor and never reassigned. Every form constructor below
        /// receives CADENA_CONEXION as its first argument.
        /// </summary>
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        public Profesores02(string cadena_conexion,
            string id_dependencia,
            string grupo,
            string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
        }

        /// <summary>
        /// Show returns at once without waiting for the window to close. Calling this twice leaves
        /// two windows open, and the field keeps only the second.
        /// </summary>
        public void HistorialDeHoras_PorPeriodoPromediosYActividades()
        {
            _Profesores_HistorialHoras = new Profesores_HistorialHoras.FormProfesores_HistorialHoras(CADENA_CONEXION);
            _Profesores_HistorialHoras.Show();
        }

        public void HistorialDeHoras_MateriasPredominantesQueImparte()
        {
            _MateriasMasImpartidasxProfesor = new MateriasMasImpartidasxProfesor.FormMateriasMasImpartidasxProfesor(CADENA_CONEXION);
            _MateriasMasImpartidasxProfesor.Show();
        }

        public void HistorialDeMateriasPorProfesor()
        {
            _Materias_VecesImpartidasxProfesor = new Materias_VecesImpartidasxProfesor.FormListadoProfesores(CADENA_CONEXION);
            _Materias_VecesImpartidasxProfesor.Show();
        }

        public void CuerposAcademicos()
        {
            // The connection string is passed together with two fixed literal arguments, "E" and
            // an empty string.
            _FormCuerposAcademicos = new CuerposAcademicos.FormCuerposAcademicos(CADENA_CONEXION, "E", "");
            _FormCuerposAcademicos.Show();
        }

        /// <summary>
        /// All four arguments go to the conversation form constructor in the same order, after the
        /// connection string, with no checking here.
        /// </summary>
        public void Preguntas(string CONVERSACION_CICLO,
            string CONVERSACION_PERIODO,
            string CONVERSACION_PROF_AUTORIDADES,
            string CONVERSACION_PROF_NOMBRES_AUTORIDADES)
        {
            _FormConversacionProfesores = new ConversacionProfesores.FormConversacionProfesores(CADENA_CONEXION,
                CONVERSACION_CICLO,
                CONVERSACION_PERIODO,
                CONVERSACION_PROF_AUTORIDADES,
                CONVERSACION_PROF_NOMBRES_AUTORIDADES);
            _FormConversacionProfesores.Show();
        }

        public void CargarArchivoConJustificacionesSIIA()
        {
            _FormJustificacionesSIIA = new JustificacioneSIIArchivo_ActualizaBD.FormJustificacionesSIIA(CADENA_CONEXION);
            _FormJustificacionesSIIA.Show();
        }

        public void ActualizacionDeClaveSIIADeActividades()
        {
            _FormActualizaClaveSIIA = new ActualizaDesdeArchivoClaveSIIA.FormActualizaClaveSIIA(CADENA_CONEXION);
            _FormActualizaClaveSIIA.Show();
        }

        public void EnviarCorreoAProfesores_ConCalificacionesPendientes()
        {
            // This call and the one in the next method build the same form class. They differ only
            // in this string, "FaltanCalificaciones" here and "ListasDeAsistencia" there.
            _EnvioCorreos_ProfFaltanCalifs = new EnvioCorreos_ProfFaltanCalifs.FormEnvio(CADENA_CONEXION, "FaltanCalificaciones");
            _EnvioCorreos_ProfFaltanCalifs.Show();
        }

        public void EnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos()
        {
            _EnvioCorreos_ListasDeAsistencia = new EnvioCorreos_ProfFaltanCalifs.FormEnvio(CADENA_CONEXION, "ListasDeAsistencia");
            _EnvioCorreos_ListasDeAsistencia.Show();
        }

        public void EnviaCorreosProfesores_CopiaParaVarios()
        {
            // The second argument is the fixed string "Profesores".
            _FormEnvioCorreoCopiaVariosProfesores = new EnviarCorreo_CopiaParaVarios.FormEnvio(CADENA_CONEXION, "Profesores");
            _FormEnvioCorreoCopiaVariosProfesores.Show();
        }

        public void Autoridades()
        {
            // The second constructor argument is an empty string.
            _FormAutoridades = new Autoridades.FormAutoridades(CADENA_CONEXION, "");
            _FormAutoridades.Show();
        }
    }
}
