/*
 * Opens the forms behind a menu. The constructor stores a connection string, a dependency id, a
 * group and a user, and each public method builds one new form from some of those values and calls
 * Show on it. Show returns at once, so several windows can be open together, and calling a method
 * again opens another copy. Each field keeps only the last form its method created and is not used
 * after the Show call.
 */
using System;
using System.Windows.Forms;

namespace Menu_Alumnos03
{
    public class Alumnos03
    {
        /// <summary>
        /// Passed to every form constructor below. The other three values reach only the forms that
        /// take them.
        /// </summary>
        private string CADENA_CONEXION = "";
        /// <summary>
        /// Used only by Exportar_Reingreso and DatosParaPRONABE.
        /// </summary>
        private string ID_DEPENDENCIA = "";
        /// <summary>
        /// Raw group text. SS_CapturaDeHistorialDePlazasAsignadas passes only its first
        /// space-separated word, while Tutorias both classifies it and passes it whole.
        /// </summary>
        private string GRUPO = "";
        /// <summary>
        /// Used only by RevisaKardex and Tutorias.
        /// </summary>
        private string USUARIO = "";

        private CapturasSS.FormBuscaTIDP _FormBuscaTIDP = null;
        private CapturasSS.FormCondicionesParaCursar _FormCondicionesParaCursar = null;
        private CapturasSS.FormAlumosServicioSocial _FormAlumosServicioSocial = null;
        private CapturasSS.FormReportePlazas _FormReportePlazas = null;
        private CapturasSS.FormImpresionReportes _FormImpresionReportes = null;
        /// <summary>
        /// Shared by SS_Est_AsignacionesYLiberaciones and SS_Est_Porcentajes, so opening either one
        /// replaces the reference the other stored.
        /// </summary>
        private CapturasSS.FormEstadisticasBasicas_AsigLiber _FormEstadisticasBasicas_AsigLiber = null;
        /// <summary>
        /// Same form type as the next field. The two are kept in separate fields and told apart by
        /// the integer 1 or 2 given to the constructor.
        /// </summary>
        private CapturasSS.FormEstadisticasEncuestas _FormEstadisticasEncuestas_Calidad = null;
        private CapturasSS.FormEstadisticasEncuestas _FormEstadisticasEncuestas_Satisfaccion = null;
        private Exportar_Reingreso.FExportar _FExportar = null;
        private SolicitudesCorreo_Revision.FormSolicitudesCorreo_Revision _SolicitudesCorreo_Revision = null;
        private ActualizaCorreosPorArchivo.FormActualizaCorreos _ActualizaCorreosPorArchivo = null;
        private DatosPRONABE.FDatosPRONABE _FDatosPRONABE = null;
        private VerificarKardex.FormPorBloques _FormRevisarPorBloques = null;
        private AlumnosSeguroFacultativo.FormSeguroFacultativo _FormSeguroFacultativo = null;
        private Alumnos_Tutorias.FormAlumnosTutorias _FormAlumnosTutorias = null;
        private CargarAvisosPortalAlumnos.FormAvisosPortalWeb _FormAvisosPortalWeb = null;

	    /// <summary>
	    /// Only stores the values. No form is created until a menu method runs, and nothing here
	    /// checks for null or empty strings.
	    /// </summary>
	    public Alumnos03(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
        }

        //
        // Captura de Plazas
        // 
        public void SS_CapturaPlazas() // Captura Plazas
        {
            // Apart from the connection string, every argument is fixed: "0" in the sixth place, a
            // freshly built CicloEscolar, and empty strings elsewhere.
            _FormBuscaTIDP = new CapturasSS.FormBuscaTIDP(CADENA_CONEXION, "", "", "", "", "0", "", "", "", new Calcular_Ciclo_Periodo.CicloEscolar(), "", "", "");
            _FormBuscaTIDP.Show();
        }
        public void SS_CondicionesParaCursar() // Condiciones para cursar
        {
            _FormCondicionesParaCursar = new CapturasSS.FormCondicionesParaCursar(CADENA_CONEXION);
            _FormCondicionesParaCursar.Show();
        }

        public void SS_CapturaDeHistorialDePlazasAsignadas() // Captura de Historial de Plazas Asignadas
        {
            // Split(' ')[0] keeps the text before the first space. A group of "Grupo Uno" passes
            // "Grupo", a group with no space passes whole, and a null group throws
            // NullReferenceException before the form is built.
            _FormAlumosServicioSocial = new CapturasSS.FormAlumosServicioSocial(CADENA_CONEXION, GRUPO.Split(' ')[0]);
            _FormAlumosServicioSocial.Show();
        }

        public void SS_ReporteDePlazas() // Reporte de Plazas
        {
            _FormReportePlazas = new CapturasSS.FormReportePlazas(CADENA_CONEXION);
            _FormReportePlazas.Show();
        }

        public void SS_ReportesDeAlumnos() // Reportes de Alumnos
        {
            _FormImpresionReportes = new CapturasSS.FormImpresionReportes(CADENA_CONEXION, "S");
            _FormImpresionReportes.Show();
        }

        public void SS_Est_AsignacionesYLiberaciones() // Estadisticas básicas
        {
           // This passes "A", and SS_Est_Porcentajes passes "P" to the same form type. Only this
           // letter differs.
           _FormEstadisticasBasicas_AsigLiber = new CapturasSS.FormEstadisticasBasicas_AsigLiber(CADENA_CONEXION, "A");
           _FormEstadisticasBasicas_AsigLiber.Show();
        }

        public void SS_Est_Porcentajes() // Estadisticas básicas
        {
            _FormEstadisticasBasicas_AsigLiber = new CapturasSS.FormEstadisticasBasicas_AsigLiber(CADENA_CONEXION, "P");
            _FormEstadisticasBasicas_AsigLiber.Show();
        }

        public void SS_Est_EncuestaDeCalidad() // Encuestas
        {
            // Passes 1 here and 2 in SS_Enc_EncuestaDeSatisfaccion to the same form type.
            _FormEstadisticasEncuestas_Calidad = new CapturasSS.FormEstadisticasEncuestas(CADENA_CONEXION, 1);
            _FormEstadisticasEncuestas_Calidad.Show();
        }

        public void SS_Enc_EncuestaDeSatisfaccion() // Encuestas
        {
            _FormEstadisticasEncuestas_Satisfaccion = new CapturasSS.FormEstadisticasEncuestas(CADENA_CONEXION, 2);
            _FormEstadisticasEncuestas_Satisfaccion.Show();
        }

        public void Exportar_Reingreso()//Alumnos con derecho a reinscripción
        {
            // One of two forms that also receive the dependency id.
            _FExportar = new Exportar_Reingreso.FExportar(CADENA_CONEXION, ID_DEPENDENCIA);
           _FExportar.Show();
        }

        public void CorreoDeLaUniversidad_SolicitudDeReactivacion() // Solicitudes de Reactivación de Correo
        {
            _SolicitudesCorreo_Revision = new SolicitudesCorreo_Revision.FormSolicitudesCorreo_Revision(CADENA_CONEXION);
            _SolicitudesCorreo_Revision.Show();
        }

        public void CorreoDeLaUniversidad_ActualizacionDeCorreos()// Actualización de Correos
        {
            _ActualizaCorreosPorArchivo = new ActualizaCorreosPorArchivo.FormActualizaCorreos(CADENA_CONEXION);
            _ActualizaCorreosPorArchivo.Show();
        }

        public void DatosParaPRONABE() // Datos PRONABE
        {
            _FDatosPRONABE = new DatosPRONABE.FDatosPRONABE(CADENA_CONEXION, ID_DEPENDENCIA);
            _FDatosPRONABE.Show();
        }

        public void RevisaKardex()
        {
            // Receives the user name rather than the group.
            _FormRevisarPorBloques = new VerificarKardex.FormPorBloques(CADENA_CONEXION, USUARIO);
            _FormRevisarPorBloques.Show();
        }

        public void SeguroFacultativo() // Seguro Facultativo
        {
            _FormSeguroFacultativo = new AlumnosSeguroFacultativo.FormSeguroFacultativo(CADENA_CONEXION);
            _FormSeguroFacultativo.Show();
        }

        public void Tutorias()
        {
            // Checked in order. The upper-cased group containing "PSICOLOGIA" gives "Psicologia",
            // so this test ignores case and wins first. Otherwise a case-sensitive match on
            // "SupervisoresEscolarVisual" or "CoordinacionTutoria" gives "CoordinacionTutoria",
            // and anything else falls to "SupervisoresTutoria". For example,
            // "PsicologiaCoordinacionTutoria" gives "Psicologia", while "coordinaciontutoria"
            // gives "SupervisoresTutoria".
            string tipo_usuario = GRUPO.ToUpper().Contains("PSICOLOGIA") ? "Psicologia" : (GRUPO.Contains("SupervisoresEscolarVisual") || GRUPO.Contains("CoordinacionTutoria") ? "CoordinacionTutoria" : "SupervisoresTutoria");

            // The form gets both the derived type and the unmodified group string.
            _FormAlumnosTutorias = new Alumnos_Tutorias.FormAlumnosTutorias(CADENA_CONEXION, tipo_usuario, USUARIO, GRUPO);
            _FormAlumnosTutorias.Show();
        }

        public void AvisosPortalWeb() // Avisos Portal Web
        {
            _FormAvisosPortalWeb = new CargarAvisosPortalAlumnos.FormAvisosPortalWeb(CADENA_CONEXION);
            _FormAvisosPortalWeb.Show();
        }
    }
}
