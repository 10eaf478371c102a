/*
 * A test form whose buttons each forward to one method of a single Grupos01 object, which opens
 * the matching screen. The constructor copies its four strings into fields and builds that object
 * from them before InitializeComponent creates the buttons and attaches the click handlers. The
 * form keeps no other state and does no work of its own. Two of the buttons call the same method
 * with different text.
 */
using System;
using System.Windows.Forms;

namespace Menu_Grupos01
{
    public partial class FormPrueba : Form
    {
        String CADENA_CONEXION = "";
        String ID_DEPENDENCIA = "";
        String GRUPO = "";
        String USUARIO = "";

        /// <summary>
        /// Shared by every click handler, so all screens opened from this form use the same
        /// connection, dependency, group and user values.
        /// </summary>
        Menu_Grupos01.Grupos01 GRUPOS = null;

        public FormPrueba(String cadena_conexion,String id_dependencia,String grupo,String usuario) {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;

            // Built in the constructor, so it is already assigned when any button can be clicked.
            GRUPOS = new Menu_Grupos01.Grupos01(CADENA_CONEXION,ID_DEPENDENCIA,GRUPO,USUARIO);

            InitializeComponent();
        }

        private void buttonGrupos_Captura_Click(object sender, EventArgs e) {
            GRUPOS.Capturas();
        }

        private void buttonMapaDeAulas_PorEdificio_Click(object sender, EventArgs e) {
            GRUPOS.MapaDeAulas_PorEdificio();
        }

        private void buttonMapaDeAulas_Horario_Click(object sender, EventArgs e) {
            GRUPOS.MapaDeAulas_Horario();
        }

        private void buttonImpresionDeHorarioDePaquetes_Click(object sender, EventArgs e) {
            GRUPOS.ImpresionDeHorarioDePaquetes();
        }

        private void buttonGruposPorPeriodoEscolar_ConsultarEnPantalla_Click(object sender, EventArgs e) {
            GRUPOS.GruposPorPeriodoEscolar_ConsultarEnPantalla();
        }

        private void buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos_Click(object sender, EventArgs e) {
            GRUPOS.GruposPorPeriodoEscolar_ImprimirReporteDeGrupos();
        }

        /// <summary>
        /// This text is passed to the same Grupos01 method as the next handler's. Because it is not
        /// "Revisar Horarios de Materias", that method always takes its three-argument branch.
        /// </summary>
        private void buttonListasDeAsistenciasCalificacionesYActasFinales_Click(object sender, EventArgs e) {
            GRUPOS.ListasDeAsistenciasCalificacionesYActasFinales("Listas de Asistencias, Calificaciones y Actas Finales");
        }

        /// <summary>
        /// This exact, case-sensitive text is what that method compares against. If the group also
        /// contains one of its three markers, the search form opens with only the connection
        /// string.
        /// </summary>
        private void buttonRevisarHorariosDeMaterias_Click(object sender, EventArgs e) {
            GRUPOS.ListasDeAsistenciasCalificacionesYActasFinales("Revisar Horarios de Materias");
        }

        private void buttonListasEtRegPas_Examenes_Click(object sender, EventArgs e) {
            GRUPOS.ListasEtRegPas_Examenes();
        }

        private void buttonListasEtRegPas_CargaArchivoDePagos_Click(object sender, EventArgs e) {
            GRUPOS.ListasEtRegPas_CargaArchivoDePagos();
        }

        private void buttonListasEtRegPas_SolicitarExamenesAutomaticamente_Click(object sender, EventArgs e) {
            GRUPOS.ListasEtRegPas_SolicitarExamenesAutomaticamente();
        }
    }
}
