using System.Data;
using System.Data.SqlClient;

namespace Menu_Grupos02
{
    /// <summary>
    /// Menu hub. Every public method builds a new window from the values stored at construction and
    /// shows it without waiting. Each field keeps only the most recent window of its kind.
    /// </summary>
    public class Grupos02
    {
        /// <summary>
        /// These start as "" and are set once in the constructor; no method changes them later.
        /// </summary>
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";
        //El formulario de la lista para las capturas por grupo de SIIA

        ListaCapturasSIIA.FormListaCapturasSIIA _FormListaCapturasSIIA = null;

        //El formulario para crear actividades de los grupos de SIIA

        CargarSinodales.FormActividades _FormActividades = null;

        //El formulario para crear los exámenes de los grupos de SIIA

        CargarSinodales.FormExamenes _FormExamenes = null;

        //El formulario para seleccionar los datos para las exportaciones o importaciones de DUI

        SeleccionaExpImp.FSeleccionaExpImp _FSeleccionaExpImp = null;

        //El formulario para realizar las importaciones de datos de los grupos de DUI

        Importacion_DUI.FImportar_Grupos_DUI _FImportar_DUI_Grupos = null;

        //El formulario para realizar la exportación del profesor y los datos que se pueden actualizar

        Exportar_DUI.FExportar_Actualizar_Datos _FExportar_Actualizar_Datos = null;

        //El formulario de las opciones de la actualización de los grupos

        ActualizaGruposDeIngles.FormOpcionesActualizacion _FormOpcionesActualizacion = null;

        //El formilario de configuración de los servicios del DUI

        ActualizaGruposDeIngles.FormConfigSericioDUI _FormConfigSericioDUI = null;

        //El formilario de exportación de los alumnos para las ubicaciones

        Exportar_DUI.FExportarExamenUbicacion _FExportarExamenUbicacion = null;

        //El formulario para la exportación de los datos de los grupos a un archivo Excel de evaluación docente

        Evaluacion_Docente.FEvaluacionDocente _FEvaluacionDocente = null;

        //El formulario para la actualización de las evaluaciones de docente

        ActualizaTramitesPreinscripcion_PorArchivo.FormActualizaTramitesPreinscripcion _FormActualizaTramitesPreinscripcion = null;

        //El formulario para la consulta de las listas de espera

        Mostrar_Listas_Espera.FMostrar _FMostrar = null;
        /// <summary>
        /// Used only when the department is "011"; otherwise the list view field is used instead.
        /// </summary>
        Mostrar_Listas_Espera.FPaquetes _FPaquetes = null;

        //El formulario que muestra el número de preinscripciones por grupo en un ciclo escolar

        Grupos_PreInscritosxCicloEscolar.FDatosPreinscritas _GposPreInsxCicEsc = null;

        //El formulario donde se realizan las autorizaciones en bloque

        AutorizacionPreInscripcionesEnBloque.FormAutorizaciones _AutorizacionPreInscripcionesEnBloque = null;

        //El formulario para buscar los posibles horarios para un grupo dentro de una lista de espera

        BuscaHorarioParaMateriaEnListaDeEspera.FormBuscaHorarioParaMateriaEnListaDeEspera _FormBuscaHorarioParaMateriaEnListaDeEspera = null;

        //El formulario para la exportación de los datos de chamilo

        ExportarDatosChamilo.FormExportarDatosCHAMILO _FormExportarDatosCHAMILO = null;

        // Los formularios para la creación de carpetas en Dispositivo

        CarpetasDeProfesores.FormGenerarCarpetas _FormGenerarCarpetas = null;
        /// <summary>
        /// Separate from the workshop folder window, so both kinds of window can be open at the
        /// same time.
        /// </summary>
        CarpetasDeProfesores.FormGenerarCarpetasDeEvidencia _FormGenerarCarpetasDeEvidencia = null;

        /// <summary>
        /// The values are kept as they arrive, with no checks. A null or empty connection string
        /// only fails once a window or query tries to use it.
        /// </summary>
        public Grupos02(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
        }

        /// <summary>
        /// Runs the query text as given against the shared connection string and appends the
        /// resulting rows to the table passed in; rows already in it are kept. The adapter opens
        /// and closes the connection itself. A query or connection failure surfaces as an exception
        /// to the caller.
        /// </summary>
        private void consultaDatos(ref DataTable consulta, string txt_consulta)
        {
            SqlDataAdapter da = new SqlDataAdapter(txt_consulta, CADENA_CONEXION);
            da.Fill(consulta);
        }

        public void SIIA_ListadoParaCapturas()
        {
            _FormListaCapturasSIIA = new ListaCapturasSIIA.FormListaCapturasSIIA(CADENA_CONEXION);
            // Show is modeless and returns at once. Calling this again creates a second window and
            // overwrites the field, while the earlier window stays open on its own.
            _FormListaCapturasSIIA.Show();
        }

        public void SIIA_CargarActividades()
        {
            _FormActividades = new CargarSinodales.FormActividades(CADENA_CONEXION);
            _FormActividades.Show();
        }

        public void SIIA_CargarSinodales()
        {
            _FormExamenes = new CargarSinodales.FormExamenes(CADENA_CONEXION);
            _FormExamenes.Show();
        }

        public void DUI_ImportarExportarInscripciones()
        {
            // Unlike most windows here, this one also receives the user and the department, so all
            // three constructor values must be set before calling.
            _FSeleccionaExpImp = new SeleccionaExpImp.FSeleccionaExpImp(CADENA_CONEXION, USUARIO, ID_DEPENDENCIA);
            _FSeleccionaExpImp.Show();
        }

        public void DUI_ImportarExportarGrupos()
        {
            // Takes the same three values as the enrollment import/export window, passed in the
            // same order: connection, user, department.
            _FImportar_DUI_Grupos = new Importacion_DUI.FImportar_Grupos_DUI(CADENA_CONEXION, USUARIO, ID_DEPENDENCIA);
            _FImportar_DUI_Grupos.Show();
        }

        public void DUI_ActualizarDatos()
        {
            // Takes the department but not the user.
            _FExportar_Actualizar_Datos = new Exportar_DUI.FExportar_Actualizar_Datos(CADENA_CONEXION,ID_DEPENDENCIA);
            _FExportar_Actualizar_Datos.Show();
        }

        public void DUI_ActualizarGrupos()
        {
            _FormOpcionesActualizacion = new ActualizaGruposDeIngles.FormOpcionesActualizacion(CADENA_CONEXION);
            _FormOpcionesActualizacion.Show();
        }

        public void DUI_ConfigurarServicioDUI()
        {
            _FormConfigSericioDUI = new ActualizaGruposDeIngles.FormConfigSericioDUI(CADENA_CONEXION);
            _FormConfigSericioDUI.Show();
        }

        public void DUI_ExportarAlumnosParaExamenDeUbicacion()
        {
            // Uses the department as well, and passes it in the same position as the data update
            // window does.
            _FExportarExamenUbicacion = new Exportar_DUI.FExportarExamenUbicacion(CADENA_CONEXION, ID_DEPENDENCIA);
            _FExportarExamenUbicacion.Show();
        }

        public void EvaluacionDocente_GenerarArchivoExcelParaEnvio()
        {
            _FEvaluacionDocente = new Evaluacion_Docente.FEvaluacionDocente(CADENA_CONEXION);
            _FEvaluacionDocente.Show();
        }

        public void EvaluacionDocente_ActualizarDatosDeLaEvaluacion()
        {
            _FormActualizaTramitesPreinscripcion = new ActualizaTramitesPreinscripcion_PorArchivo.FormActualizaTramitesPreinscripcion(CADENA_CONEXION);
            _FormActualizaTramitesPreinscripcion.Show();
        }

        public void GruposSaturados()
        {
            // Only the exact string "011" opens the package view, which also receives the
            // department; any other value, including "" or "11", opens the plain list view, which
            // gets only the connection string.
            if (ID_DEPENDENCIA == "011")
            {
                _FPaquetes = new Mostrar_Listas_Espera.FPaquetes(CADENA_CONEXION, ID_DEPENDENCIA);
                _FPaquetes.Show();
            }
            else
            {
                _FMostrar = new Mostrar_Listas_Espera.FMostrar(CADENA_CONEXION);
                _FMostrar.Show();
            }
        }

        public void Preinscripciones_AnalisisGruposPreinscripciones()
        {
            _GposPreInsxCicEsc = new Grupos_PreInscritosxCicloEscolar.FDatosPreinscritas(CADENA_CONEXION);
            _GposPreInsxCicEsc.Show();
        }

        public void EstructuraCarpetasTalleres()
        {
            _FormGenerarCarpetas = new CarpetasDeProfesores.FormGenerarCarpetas(CADENA_CONEXION);
            _FormGenerarCarpetas.Show();
        }

        public void EstructuraCarpetasEvidencias()
        {
            _FormGenerarCarpetasDeEvidencia = new CarpetasDeProfesores.FormGenerarCarpetasDeEvidencia(CADENA_CONEXION);
            _FormGenerarCarpetasDeEvidencia.Show();
        }

        public void Preinscripciones_AutorizarPreinscripcionesEnBloque()
        {
            _AutorizacionPreInscripcionesEnBloque = new AutorizacionPreInscripcionesEnBloque.FormAutorizaciones(CADENA_CONEXION);
            _AutorizacionPreInscripcionesEnBloque.Show();
        }

        public void BuscaHorarioParaMateriaEnListaDeEspera()
        {
            _FormBuscaHorarioParaMateriaEnListaDeEspera = new BuscaHorarioParaMateriaEnListaDeEspera.FormBuscaHorarioParaMateriaEnListaDeEspera(CADENA_CONEXION);
            _FormBuscaHorarioParaMateriaEnListaDeEspera.Show();
        }

        public void ExportarDatosParaCHAMILO()
        {
            _FormExportarDatosCHAMILO = new ExportarDatosChamilo.FormExportarDatosCHAMILO(CADENA_CONEXION);
            _FormExportarDatosCHAMILO.Show();
        }
    }
}
