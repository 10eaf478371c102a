#Region "Imports"
Imports System.Data.SqlClient
Imports Compartida.ForAll
Imports Compartida.ForAll.EstadoMapaGral
Imports Compartida.ForAll.EDO_REGISTRO_USUARIO
Imports Compartida.ForAll.Despliegue_Mapa
Imports Inserta_Kardex_Directo.InsertaKardex
Imports Compartida.ForAll.EDO_INSCRIPCION
Imports Compartida
Imports System.Deployment.Application
Imports System.Net.Mail
Imports Crom.Controls.Docking
Imports Ajustar_Nivel.CAjustarNivel
Imports EnviarCorreo
Imports Valida_Ultimo_Nivel.UltimoNivel
Imports Verifica_Corte.CortesFacade
Imports AutorizacionesMaterias
Imports AutorizacionesMaterias.EstadosPanesFlotantes
Imports RevalidacionesTemporales
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Generar_Nivel_Actual
Imports System.DirectoryServices.ActiveDirectory
Imports DetectarModificacionKardexPosgrado
Imports ProcesoNCR
Imports Calcular_Ciclo_Periodo.CicloEscolar
Imports Calcular_NivelPlanEstudios
Imports ProcesoNCR.FProcesoNCR
Imports NivelGeneracionActual.NivelGeneracionActual
Imports Calculo_OportunidadPosg
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements IAutorizaciones

#Region "Declaraciones"
    ''' <summary>
    ''' Const values are copied into every use when compiled, so changing one means rebuilding every
    ''' assembly that uses it.
    ''' </summary>
    Const MAX_MATERIAS As Short = 15
    ''' <summary>
    ''' Visual Basic arithmetic on two Short operands yields a Short, so an expression built only
    ''' from these Short constants and fields overflows past 32767 rather than widening. Mixing in
    ''' an Integer operand widens the result to Integer.
    ''' </summary>
    Const REN_HORAS As Short = 14

    ''' <summary>
    ''' Multiplying this Short by the Integer constant below is computed as Integer. For example,
    ''' NUM_AREAS * ANCHO_AREAS is 11 * 35 = 385, which still fits a Short when converted back.
    ''' </summary>
    Const NUM_AREAS As Short = 11

    ''' <summary>
    ''' Unlike its Short neighbours, this constant is typed Integer, so any sum that includes it is
    ''' computed as Integer and is range-checked only when it is stored into a Short.
    ''' </summary>
    Const ANCHO_AREAS As Integer = 35

    ''' <summary>
    ''' These addresses are compile-time constants, so a changed mailbox needs a rebuild rather than
    ''' a configuration edit.
    ''' </summary>
    Const ARQUITECTURA As String = "arquitectura@facultad.example"
    Const EDIFICACION As String = "edificacion@facultad.example"
    Const GRAFICO As String = "dgrafico@facultad.example"
    Const INDUSTRIAL As String = "dindustrial@facultad.example"
    Const RESTAURACION As String = "restauracion@facultad.example"
    Const URBANO As String = "durbano@facultad.example"

    ''' <summary>
    ''' Short holds at most 32767. Assigning a larger Integer total, such as sums of ANCHO_AREAS
    ''' widths, raises OverflowException unless integer overflow checks are disabled.
    ''' </summary>
    Dim alto_niveles_total As Short
    ''' <summary>
    ''' Boolean fields start False and Short fields start 0 when the form is created, so every flag
    ''' and counter here reads as unset until code assigns it.
    ''' </summary>
    Dim alumno_regular As Boolean
    ''' <summary>
    ''' Accumulating ANCHO_AREAS (35) per area fits easily. Any width sum must stay at or below
    ''' 32767, or the narrowing from Integer fails.
    ''' </summary>
    Dim ancho_areas_total As Short
    ''' <summary>
    ''' This field is Public, so other forms can write the width directly, and nothing here limits
    ''' it beyond the Short range of -32768 to 32767.
    ''' </summary>
    Public ancho_fijo_izq As Short
    Dim aplica_regularizacion As Short
    Dim aplicacion_alumnos As Boolean
    ''' <summary>
    ''' This holds a single Areas value, alongside the arrint_areas array of the same type.
    ''' </summary>
    Dim area As Areas
    Dim area_especializacion As Short
    Dim Array_botones As ControlArray
    ''' <summary>
    ''' A Visual Basic Collection is indexed from 1, not 0, so loops over it run from 1 to Count.
    ''' </summary>
    Dim Array_materias As Collection
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until ReDim sizes them. Indexing one before that
    ''' throws NullReferenceException.
    ''' </summary>
    Dim arrint_areas() As Areas
    ''' <summary>
    ''' ReDim without Preserve replaces an array with a new one whose elements have default values,
    ''' so any resize that must keep earlier entries needs ReDim Preserve.
    ''' </summary>
    Dim arrint_depart() As DEPART
    Dim asignarEventoRealizarSolicitud As Boolean
    Dim bandMatRevalidada As Boolean
    Dim band_salio_boton As Boolean
    Dim bandera_autorizo_preinscritas As Boolean
    Dim bandera_carga As Boolean
    Dim bandera_cerrar_datos_no_encontrados As Boolean
    Dim bandera_periodo_preinscripcion As TIPO_PERIODO_PREINSCRIPCION
    Dim bandera_preinscritas_autorizadas As Short
    Dim bandera_ultimo_plan As Boolean
    Dim C_ELECTIVAS_COMPLE As AutorizacionesMaterias.FElectivaComplementaria
    Dim C_FAUTORIZA As AutorizacionesMaterias.FAutoriza
    Dim C_FAUTORIZATEMPORALES As AutorizacionesMaterias.FRevalidacionesVarias
    Dim C_Materia As CBotonMateria
    Dim C_SQL As CSQL
    Dim cadena_autorizada As String
    Dim calcularCiclo As Boolean
    Dim clave_materia_inscribir_preinscribir As String
    Dim clave_materia_preinscrita As String
    Dim clave_tipo_materiaGG As TIPOS_MATERIAS
    ''' <summary>
    ''' This two-dimensional array is also Nothing until it is ReDim'd with both bounds.
    ''' </summary>
    Dim col_fondo(,) As COLORxCARRERA
    ''' <summary>
    ''' Point is a structure, so assigning it copies its X and Y values, and changing the copy
    ''' leaves this field untouched. Its default value is (0, 0).
    ''' </summary>
    Dim coord_mouse As System.Drawing.Point
    Dim correo As String
    Dim correoNormal As String
    Dim creado As Short
    ''' <summary>
    ''' These DataSet and DataTable fields are Nothing until a query fills them. Column values read
    ''' from them come back as DBNull.Value for SQL NULL, not as Nothing, so conversions must test
    ''' for that first.
    ''' </summary>
    Dim dataset_calificaciones_ins As DataSet
    Dim departamento As Short
    Dim DS_datosAlumno As DataSet
    Dim DS_kardex As DataSet
    Dim DT_Ingles As DataTable
    Dim DT_Plan_Estudios As DataTable
    Dim enviar_correo As Short
    Dim estaba_preinscrita As Boolean
    Dim estru_AreasxDepart() As AREASxDEPART
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so inside this class FCARGA and the type FCarga are
    ''' the same identifier and the field takes precedence. The type has to be qualified to be named
    ''' here.
    ''' </summary>
    Dim FCARGA As FCarga
    Dim FCERRAR As FormCerrar
    ''' <summary>
    ''' This field is an Integer, unlike most counters here, so it holds values above 32767 without
    ''' narrowing.
    ''' </summary>
    Dim generacion As Integer
    Dim grupoOriginal As String
    Dim hubo_cambios As Short
    Dim instrucciones_alumno As String
    Dim int_num_ren As Short
    Dim int_PosInicioCol As Short
    Dim int_PosInicioRen As Short
    Dim int_ultimo_plan As Integer
    Dim intercambiar_niveles As Short
    ''' <summary>
    ''' ArrayList stores Object, so items are cast back when read. A wrong element type fails only
    ''' at run time, with InvalidCastException, not at compile time.
    ''' </summary>
    Dim lelectviasxdpto As System.Collections.ArrayList
    ''' <summary>
    ''' Each ArrayList field from here down starts as Nothing, and calling Add, Count or Contains on
    ''' one before it is created with New throws NullReferenceException. Contains compares with
    ''' Equals, so strings match by value while other objects match by reference unless their type
    ''' overrides Equals.
    ''' </summary>
    Dim lInscripcionxConsejo As System.Collections.ArrayList
    Dim lInscripcionXConsejoLocal As System.Collections.ArrayList
    Dim list_mat_electivas_opcion As System.Collections.ArrayList
    Dim list_mat_opta_oblig As System.Collections.ArrayList
    Dim list_mat_preinscritas As System.Collections.ArrayList
    Dim list_mat_preinscritas_inicial As System.Collections.ArrayList
    Dim list_mat_preinscritasxsesion As System.Collections.ArrayList
    Dim list_mat_revalidadas_encontrada As System.Collections.ArrayList
    Dim list_mat_revalidadas_encontrada_electiva As System.Collections.ArrayList
    Dim list_mat_solicita_alta As System.Collections.ArrayList
    Dim list_matfaltantesynivel As System.Collections.ArrayList
    Dim list_matinscritas As System.Collections.ArrayList
    Dim list_matinscritas_preinscritas As System.Collections.ArrayList
    Dim list_matrequisito As System.Collections.ArrayList
    Dim list_matrevalidadas As System.Collections.ArrayList
    Dim list_matsiguientes As System.Collections.ArrayList
    Dim lmateriaselectivas As System.Collections.ArrayList
    Dim lniveles_largos As System.Collections.ArrayList
    Dim lpos_areas As System.Collections.ArrayList
    Dim lpos_dptos As System.Collections.ArrayList
    Dim lSolicitudesAutorizaciones As System.Collections.ArrayList
    Dim materia_preinscrita As String
    Dim materias_2SD As String
    Dim modalidad_inscripcion As Compartida.ForAll.MODALIDAD
    Dim nivelLlevar As Short
    Dim nivelActual As Short
    Dim nivel_preinscrita As Short
    Dim nivelServicioSocial As Short
    Dim nivelxGeneracion As Short
    Dim nombre As String
    Dim numero_oportunidad As Short
    Dim OBJ_AJUSTAR_NIVEL As Ajustar_Nivel.CAjustarNivel
    Dim obj_areas_lic As AREAS_LIC
    Dim obj_areas_pos As AREAS_POS
    Dim obj_ciclo_actual As MESES_CICLO_ACTUAL
    Dim obj_ciclo_mas_1 As MESES_CICLO_MAS_1
    Dim obj_edo_inscripcion_insertado As Compartida.ForAll.EDO_INSCRIPCION
    Dim estadoMateria As EDOMATERIAS
    Dim OBJ_GENERA_NIVEL_ACTUAL As NivelesFacade
    Dim obj_niveles_corte As String
    Dim obj_opacidad As COpacidad
    Dim obj_tipo_modalidad As TIPO_MODALIDAD_PRE
    Dim obj_tipo_proceso As TIPOS_PROCESOS
    Dim obj_tipoDibujaPlan As TIPO_DIBUJA_PLAN
    Dim obj_usuarios As USUARIOS
    ''' <summary>
    ''' Despite its constant-style capitals, TIPO_APLICACION is an ordinary mutable field of type
    ''' APLICACION and can be reassigned at any time.
    ''' </summary>
    Dim TIPO_APLICACION As APLICACION
    Dim OBJ_ULTIMO_NIVEL As Valida_Ultimo_Nivel.UltimoNivel
    Dim OBJ_VERIFICA_CORTE As Verifica_Corte.CortesFacade
    ''' <summary>
    ''' Char fields start as ChrW(0) until assigned, so checks against real codes will not match an
    ''' unset value.
    ''' </summary>
    Dim periodo_lectivo As Char
    Dim posx_ultima_area As Short
    Dim pruebaINGLES As Boolean
    Dim regularizacionesMateria As Short
    Dim SolicitudFueraFechas As Boolean
    Dim str_carrera As String
    Dim str_clave As String
    Dim str_clave_grado As String
    Dim str_facultad As String
    Dim str_lista_excepciones_adelantadas As String
    Dim cicloEscolarInscripcion As Calcular_Ciclo_Periodo.CicloEscolar
    Dim cicloEscolarActual As Calcular_Ciclo_Periodo.CicloEscolar
    Dim cicloEscolarNivelLlevar As Calcular_Ciclo_Periodo.CicloEscolar
    Dim str_plan As String
    Dim str_usuario As String
    Dim tipo_alumno As Char
    Dim tipo_ingreso As TINGRESO
    Dim tipo_materia_preinscrita As Compartida.ForAll.TIPOMATERIAS
    Dim total_materiasxnivel As Short
    Dim usuario_a_guardar As String
    Dim Valida2SD As Boolean
    Dim esPreincripcionPorMateriaPlan As Boolean
    Dim objFSolicitudAutorizaciones As FSolicitudAutorizaciones

#End Region


#Region "Declaraciones Publicas"

    ''' <summary>
    ''' These Public members are plain fields rather than properties, so any code holding the form
    ''' can read and write them with no validation or change notification.
    ''' </summary>
    Public ALTO_AJUSTE As Integer
    Public ANCHO_AJUSTE As Integer
    Public idElectivaLibre As ELECTIVA_LIBRE
    ''' <summary>
    ''' Because the list is exposed as a field, callers work on the same ArrayList object, and any
    ''' item they add or remove is seen by this form.
    ''' </summary>
    Public list_materias As ArrayList
    Public str_grupos As String
    ''' <summary>
    ''' Inside this class the name Compartida also denotes this field, so Global. makes the type
    ''' resolve from the root namespace.
    ''' </summary>
    Public Compartida As Global.Compartida.ForAll

    Public obj_proceso_final_realizar As Global.Compartida.ForAll.PROCESO_FINAL_REALIZAR
    Public obj_proceso_realizar As PROCESO_REALIZAR

    ''' <summary>
    ''' The Public flags and Short values in this group can be set from outside the class as well as
    ''' inside. As Shorts, they stay within -32768 to 32767.
    ''' </summary>
    Public band_registro_portal As Boolean
    Public claveGrupoAutorizaciones As String
    Public claveMateriaSeleccionadaAutorizaciones As String
    Public esta_preinscrita_autorizada As Short
    Public idElectivaAutorizaciones As Short
    Public idtipoModalidad As Short
    Public nombreRevalidadaAutorizaciones As String

#End Region

#Region "Propiedades"

    Private tipo_inscripcion As Compartida.ForAll.PROCESO_FINAL_REALIZAR
    Private tipo_prueba As TIPO_MAPA
    ''' <summary>
    ''' Typed Integer, unlike the Short constants at the top, so widths combined with it are
    ''' computed as Integer. A Short target still needs the result kept at or below 32767.
    ''' </summary>
    Const ANCHO_ESTADO_MATERIAS As Integer = 611

    Dim autorizar_aplicar As Boolean
    Dim cancelada As Boolean
    Dim bandera_caso_3avez_revalidacion As Boolean
    Dim flotante As Boolean
    Dim obj_fautorizaciones As FAutorizaciones
    Dim objListadoSolicitudAutorizaciones As ListadoSolicitudAutorizaciones

#End Region

    Dim idTipoProceso As PROCESO_CALENDARIO
    Dim idLogTramite As Compartida.ForAll.LOGTRAMITE

    Private _serializer As DockStateSerializer
    Dim dock_info As DockableFormInfo
    Dim obj_dock As FAnimated
    Private panel2 As Crom.Controls.Docking.DockContainer

    Private abierto As Boolean
    Private enableFormLevelDoubleBuffering As Boolean
    ''' <summary>
    ''' Unlike the other fields, this one has an initializer. It runs during construction, after the
    ''' base Form constructor and before the rest of the constructor body, so -1 is already in place
    ''' when designer setup begins.
    ''' </summary>
    Private originalExStyle As Integer = -1

    ''' <summary>
    ''' A Double holds fractional values, and exact equality tests on Doubles can fail after
    ''' arithmetic because of binary rounding.
    ''' </summary>
    Public tiempo_activacion As Double
    ''' <summary>
    ''' PowerPacks shapes draw only while they sit in a ShapeContainer's Shapes collection. A
    ''' RectangleShape that is never added to one stays invisible.
    ''' </summary>
    Private canvas As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private materia_buscada As String
    Private obj_ubica_materias As FMaterias
    Private theShape As RectangleShape

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods attach through Handles clauses. Assigning a new object to such a
    ''' field detaches those handlers from the old object and attaches them to the new one, and
    ''' setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolTip_info As System.Windows.Forms.ToolTip
    Friend WithEvents tsm_menu_proceso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CM_boton_Der As System.Windows.Forms.ContextMenuStrip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field has the same name as its type, so the class is written fully qualified wherever
    ''' it is named inside this form.
    ''' </summary>
    Friend WithEvents SqlConnection As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Despite its label-style prefix, this field is typed as a DockContainer from the docking
    ''' library, not a Label.
    ''' </summary>
    Friend WithEvents lbOptativas As Crom.Controls.Docking.DockContainer
    Friend WithEvents gbCorreoConfirmado As System.Windows.Forms.GroupBox
    Friend WithEvents bCorreo As System.Windows.Forms.Button
    ''' <summary>
    ''' miniToolStrip and ToolStrip1 are separate ToolStrip instances. A button appears on whichever
    ''' strip's Items collection it is added to.
    ''' </summary>
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ts_buscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_autorizar_preinscripcion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_inscribir_mapa_horario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_salir As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents salir_y_guardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents salir_sin_guardar_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts_cupos As System.Windows.Forms.ToolStripButton
    Friend WithEvents labTitCorreoConfirmado As System.Windows.Forms.Label
    Friend WithEvents bPanelEstados As System.Windows.Forms.Button
    Friend WithEvents lbEsperando As System.Windows.Forms.Label
    Friend WithEvents panelEstados As System.Windows.Forms.Panel
    Friend WithEvents gb_estados As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These PictureBox fields, like the Label fields further down, are Friend, so code in the same
    ''' assembly can reach them but code in other assemblies cannot.
    ''' </summary>
    Friend WithEvents pb_aprobadas_1a As System.Windows.Forms.PictureBox
    Friend WithEvents pb_optativas As System.Windows.Forms.PictureBox
    Friend WithEvents pb_aprobadas_2a As System.Windows.Forms.PictureBox
    Friend WithEvents pb_aprobadas_3a As System.Windows.Forms.PictureBox
    Friend WithEvents pb_revalidadas As System.Windows.Forms.PictureBox
    Friend WithEvents pb_rec_cur2 As System.Windows.Forms.PictureBox
    Friend WithEvents pb_pre_inscritas_no As System.Windows.Forms.PictureBox
    Friend WithEvents pb_pre_inscritas As System.Windows.Forms.PictureBox
    Friend WithEvents pb_llevadas_actualmente As System.Windows.Forms.PictureBox
    Friend WithEvents pb_reprobadas_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pb_reprobadas_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pb_comun As System.Windows.Forms.PictureBox
    Friend WithEvents gbCicloEscolar As System.Windows.Forms.GroupBox
    Friend WithEvents lbCicloConsulta As System.Windows.Forms.Label
    Friend WithEvents lbTitCicloEscolar As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents panel_Opciones As System.Windows.Forms.Panel
    Friend WithEvents Panel_Extras As System.Windows.Forms.Panel
    ''' <summary>
    ''' Label text is drawn as a single line unless AutoSize is off and the label is sized to wrap,
    ''' so longer captions here depend on each label's size settings.
    ''' </summary>
    Friend WithEvents lbAprobadas1A As System.Windows.Forms.Label
    Friend WithEvents lbPreinscritas As System.Windows.Forms.Label
    Friend WithEvents lbAprobadas2A As System.Windows.Forms.Label
    Friend WithEvents lbPreinscritasNo As System.Windows.Forms.Label
    Friend WithEvents lbAprobadas3A As System.Windows.Forms.Label
    Friend WithEvents lbCursando As System.Windows.Forms.Label
    Friend WithEvents lbReprobadas As System.Windows.Forms.Label
    Friend WithEvents lbRevCursando As System.Windows.Forms.Label
    Friend WithEvents lbSinDerecho As System.Windows.Forms.Label
    Friend WithEvents lbRecursando As System.Windows.Forms.Label
    Friend WithEvents lbComunes As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TableLayoutPanel places each child in a cell by row and column, so controls added to it
    ''' are positioned by the layout rather than by their own Location.
    ''' </summary>
    Friend WithEvents tlpDescripcion As System.Windows.Forms.TableLayoutPanel

#End Region

End Class
