/*
 * Every button on this form forwards its click to one method of a single Grupos02 object. That
 * object is built once in the constructor from the connection string, dependency id, group and
 * user the form receives. The handlers pass no arguments and discard any result, so every button
 * runs against the same instance and shares whatever state it keeps between calls. The instance is
 * created before InitializeComponent, so it already exists by the time any control can raise
 * Click.
 */
using System;
using System.Windows.Forms;

namespace Menu_Grupos02
{
    /// <summary>
    /// Test form of the menu: a button per entry point of Grupos02.
    /// </summary>
    public partial class FormPrueba : Form
    {
        /// <summary>
        /// These four values are read only once, in the constructor, to build GRUPOS; no handler
        /// reads them again, so changing them afterwards would not reach the existing Grupos02
        /// object.
        /// </summary>
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        /// <summary>
        /// Stays null only until the constructor assigns it; every handler below dereferences it
        /// without a check.
        /// </summary>
        private Grupos02 GRUPOS = null;

        public FormPrueba(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;

            // A single instance for the form's whole lifetime; a fresh one per click would lose
            // any state kept between calls.
            GRUPOS = new Grupos02(CADENA_CONEXION, ID_DEPENDENCIA, GRUPO, USUARIO);

            InitializeComponent();
        }

        /// <summary>
        /// Like every handler below, this ignores sender and e and has no try/catch, so an
        /// exception from the called method propagates out of the click event.
        /// </summary>
        private void buttonSIIA_ListadoParaCapturas_Click(object sender, EventArgs e)
        {
            GRUPOS.SIIA_ListadoParaCapturas();
        }

        private void buttonSIIA_CargarActividades_Click(object sender, EventArgs e)
        {
            GRUPOS.SIIA_CargarActividades();
        }

        private void buttonSIIA_CargarSinodales_Click(object sender, EventArgs e)
        {
            GRUPOS.SIIA_CargarSinodales();
        }

        private void buttonDUI_ImportarExportarInscripciones_Click(object sender, EventArgs e)
        {
            GRUPOS.DUI_ImportarExportarInscripciones();
        }

        private void buttonDUI_ImportarExportarGrupos_Click(object sender, EventArgs e)
        {
            GRUPOS.DUI_ImportarExportarGrupos();
        }

        private void buttonDUI_ActualizarDatos_Click(object sender, EventArgs e)
        {
            GRUPOS.DUI_ActualizarDatos();
        }

        private void buttonDUI_ActualizarGrupos_Click(object sender, EventArgs e)
        {
            GRUPOS.DUI_ActualizarGrupos();
        }

        private void buttonDUI_ConfigurarServicioDUI_Click(object sender, EventArgs e)
        {
            GRUPOS.DUI_ConfigurarServicioDUI();
        }

        private void buttonDUI_ExportarAlumnosParaExamenDeUbicacion_Click(object sender, EventArgs e)
        {
            GRUPOS.DUI_ExportarAlumnosParaExamenDeUbicacion();
        }

        private void buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio_Click(object sender, EventArgs e)
        {
            GRUPOS.EvaluacionDocente_GenerarArchivoExcelParaEnvio();
        }

        private void buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion_Click(object sender, EventArgs e)
        {
            GRUPOS.EvaluacionDocente_ActualizarDatosDeLaEvaluacion();
        }

        private void buttonPreinscripciones_AnalisisGruposPreinscripciones_Click(object sender, EventArgs e)
        {
            GRUPOS.Preinscripciones_AnalisisGruposPreinscripciones();
        }

        private void buttonPreinscripciones_AutorizarPreinscripcionesEnBloque_Click(object sender, EventArgs e)
        {
            GRUPOS.Preinscripciones_AutorizarPreinscripcionesEnBloque();
        }

        private void buttonEstructuraCarpetasTalleres_Click(object sender, EventArgs e)
        {
            GRUPOS.EstructuraCarpetasTalleres();
        }

        private void buttonEstructuraCarpetasEvidencias_Click(object sender, EventArgs e)
        {
            GRUPOS.EstructuraCarpetasEvidencias();
        }

        private void buttonGruposSaturados_Click(object sender, EventArgs e)
        {
            GRUPOS.GruposSaturados();
        }

        private void buttonBuscaHorarioParaMateriaEnListaDeEspera_Click(object sender, EventArgs e)
        {
            GRUPOS.BuscaHorarioParaMateriaEnListaDeEspera();
        }

        private void buttonExportarDatosParaCHAMILO_Click(object sender, EventArgs e)
        {
            GRUPOS.ExportarDatosParaCHAMILO();
        }
    }
}
