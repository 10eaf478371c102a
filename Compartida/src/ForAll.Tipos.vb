' The enumerations, structures and classes the enrolment map (027) and its helpers (021, 030)
' share through ForAll. Values that are stored in or read from the database keep its numbers.
Partial Public Class ForAll

    ''' <summary>State of a subject on the map (button image, menus, lists).</summary>
    Public Enum EDOMATERIAS
        DESCONOCIDO = 0
        APROBADA
        APROBADA_1
        APROBADA_2
        APROBADA_3
        APROBADA_NORMAL
        APROBADA_REVALIDADA
        AUTORIZADA
        AUTORIZADA_LISTA_ESPERA
        CANCELADA
        CANCELADA_SIN_INSCRIBIR
        CANCELADA_X_REPETIDA
        CANCELADA_X_REVALIDACION_USADA
        COMO_LIBRE
        CON_ADEUDO
        CON_ADEUDO_Y_CDI
        CURSADO_AUTORIZADO
        CURSANDO
        CURSO_NO_APROVADO
        CUR_APROBADO
        DESC_CUR_APROBADO
        EN_CURSO_AUTORIZADA
        EN_PROCESO
        [ERROR]
        INSCRITA
        INSCRITA_NORMAL
        INSCRITA_REVALIDADA
        IRREGULAR
        LISTA_DE_ESPERA
        MATERIA_EQUIVALENTE_CON_BAJAS
        NOAPROBADA
        NO_APROBADAS
        NO_OBLIGATORIA
        NO_OFRECIDA
        NO_OPTATIVA
        NO_PREINSCRITO
        NO_PREINSCRITO_MODIFICACIONES
        NULAA
        OMISION
        OTRO_EDO
        PASO_A_HISTORIA
        PENDIENTE
        PREINSCRITA
        PREINSCRITAS
        PREINSCRITO_ACEPTADO
        PREINSCRITO_OPC1AS_ACEPTADO
        PREINSCRITO_OPC2AS_ACEPTADO
        PREINSCRITO_RECHAZADO
        PRESENTACION_RAPIDA
        PRE_INSCRITA
        PRE_INSCRITAS_SIN_AUTORIZAR
        RECURSAR
        REEST_CONOCIMIENTOS
        REGULARIZADAS
        REPROBADA
        REPROBADAS_CON_EVALUACION
        REVALIDADA
        REVALIDADAS_SIN_AUTORIZAR
        REVALIDADA_ANT
        REVALIDADA_AUTORIZADA
        REVALIDADA_INSCRITA
        REVALIDADA_SIN_INSCRIBIR
        REV_CUR
        SIGUIENTE
        SIN_AUTORIZACION_DE_DEPTO
        SIN_CALIFICACION
        SIN_DEFINIR
        SIN_DERECHO
        SIN_DERECHO_REINSCRIBIRSE
        SIN_OPCIONES_POR_CAMPO_BD
        SOLICITO_REVALIDACION
        TERMINADAS
    End Enum

    ''' <summary>State of an inscription row (sent as @edo_inscripcion).</summary>
    Public Enum EDO_INSCRIPCION
        EN_NINGUNO = 0
        PREINSCRITA = 1
        INSCRITA = 2
        Solicitada = 3
        Aprovada = 4
        CANCELADA = 5
        EN_CALIFICACION = 6
        CALIFICADA = 7
        SIN_INSCRIBIR = 8
    End Enum

    Public Enum TIPOMATERIAS
        NORMAL = 0
        CONVALIDADA = 1
        ELECTIVA_LIBRE = 2
    End Enum

    ''' <summary>clave_tipo of a plan subject (4 electiva, 6 libre, 7 profesional as FMaterias.TIPOSM).</summary>
    Public Enum TIPOS_MATERIAS
        NORMAL = 0
        Intermedia = 1
        Especialidad = 2
        ELECTIVA = 4
        ELECTIVA_LIBRE = 6
        ELECTIVA_PROFESIONAL = 7
    End Enum

    Public Enum TIPO_PERIODO_PREINSCRIPCION
        ACTIVO = 0
        PREINSCRIPCION
        PREINSCRIPCION_NUEVOS
        CON_REVALIDACIONES
        REGULAR_NORMAL
    End Enum

    Public Enum PROCESO_REALIZAR
        PRE_INSCRIPCION = 0
        INSCRIBIR = 1
        REINSCRIPCION = 2
        INSCRITO = 3
        PREINSCRITO = 4
        EN_PROCESO_PREINSCRIPCION = 5
        INSCRIPCION_MATERIAS_NO_OPORTUNIDAD = 6
    End Enum

    ''' <summary>-1 stands for "no process".</summary>
    Public Enum PROCESO_FINAL_REALIZAR
        VERIFICAR_INS_PRE = 0
        INSCRIBIR_MATERIAS_ALUMNO
        REINICIO_MATERIAS_ALUMNO
        INSCRIPCION_EXTRATIEMPO
        INSCRIPCION_OPTATIVAS
        SOLICITAR_AUTORIZACION
        SOLICITAR_TRAMITE_ORDINARIO
        CANCELO_SOLICITUD_DE_TRAMITORDINARIO
        CANCELAR
    End Enum

    ''' <summary>
    ''' tipo_modalidad of a pre-enrolment/enrolment: 4 normal (as 002 enrols the basic course),
    ''' 5 and 6 partial revalidation / with equivalence (as the map tests).
    ''' </summary>
    Public Enum TIPO_MODALIDAD_PRE
        NINGUNO = 0
        REINICIO = 1
        INSCR_NORMAL_SEM_ANTERIOR = 2
        REVALIDACION = 3
        NORMAL = 4
        POR_REVALIDACION = 5
        EQUIVALENCIA = 6
        EQUIVALENCIA_PLAN_ANTERIOR = 7
        APROBATORIA_IGUALDAD = 8
        APROBATORIA_EQUIVALENCIA = 9
    End Enum

    Public Enum USUARIOS
        DESCONOCIDO = 0
        OPERADOR
        SUPERVISORES
    End Enum

    Public Enum APLICACION
        WIN_INSCRIP = 0
        WIN_AUTENTICA
        EALUMNOS
        ECONSULTAS
        NIVEL_CENTRAL
        SISTEMA_CONTROL_ESCOLAR
        SUPERVISORES_VISUAL
    End Enum

    Public Enum TIPO_MAPA
        PREINSCRIPCION = 0
        MODIFICACION_DE_PREINSCRIPCION
        MODIFICACION_DE_PRE_INSCRITA
        BAJA_DE_MATERIA_PREINSCRITA
        CARGA_TODAS_LAS_MATERIAS_CON_FORMA_1
        COMPENSATIONSX
        COMPENSATIONS_1SX
        COMPENSATIONS_MASX
        FACULTADES_PRUEBA
        NORMALES_PRUEBA
        PREFACULTADES
        PREFACULTAD_PRUEBA
    End Enum

    ''' <summary>clave_area of a plan subject (5 = social service, as the map tests).</summary>
    Public Enum AREAS
        SERVICIO_SOCIAL = 5
        IngenieriaSistemas = 6
    End Enum

    Public Enum AREAS_ESTOMA
        BASICA = 1
        BASICO_BIOLOGICA
        CLINICA
        CLINICA_BASICA
        CLINICA_FUNDAMENTAL
        PREVENTIVA_RESTAURADORA
        QUIRURGICA
        SOCIAL
        SOCIO_PREVENTIVA
        AFIN_CULTURAL
        AFIN_DISCIPLINARIA
    End Enum

    Public Enum DEPART
        TALL = 0
    End Enum

    ''' <summary>Plan levels, walked 0 to 11 by the map.</summary>
    Public Enum NIVELES
        NIVEL_0 = 0
        NIVEL_11 = 11
    End Enum

    Public Enum VALIDA_NIVEL_PLAN_ESTUDIO
        NO_VALIDADO = 0
        CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL
        CAE_NIVEL_DIFERENTE
    End Enum

    Public Enum OPCION_PREINSCRIPCION
        COMPLEMENTO = 0
        AUTORIZACION
    End Enum

    Public Enum RETURN_FUNCTION
        EDO_GRADO_ACTUAL = 0
    End Enum

    Public Enum CASOS_2013
        NINGUNO = 0
        PUEDE_SER_SOLICITADO_Y_AUTORIZADO
    End Enum

    Public Enum CASO_ALUMNO_ADELANTADO
        NINGUNO = 0
    End Enum

    Public Enum CASOS_REVALIDACIONES_AUTORIZACIONES
        NINGUNO = 0
        CUMPLE_REQUISITOS
    End Enum

    ''' <summary>id_tipoCondicional of table TiposCondicionales (3 = third time, by the regulation).</summary>
    Public Enum TIPOSCONDICION
        NINGUNA = 0
        REGLAMENTO_INSCRIP = 3
        _ULTIMONIVEL = 4
        _TIPO_OPCIONAL = 5
    End Enum

    ''' <summary>id_tipo_electiva (table TiposElectiva); 0 = not a free elective.</summary>
    Public Enum ELECTIVA_LIBRE
        NO_ELECTIVA_LIBRE = 0
    End Enum

    Public Enum TIPOS_PROCESOS
        PREINSCRIBIR = 0
        INSCRIBIR
        SOLICITAR_ALTA
        BAJA
        CAMBIO_GRUPO
    End Enum

    ''' <summary>Converted to Char by the callers.</summary>
    Public Enum TIPOS_HORARIOS
        PREINSCRIPCION = AscW("P"c)
    End Enum

    Public Enum PROCESOMATERIA
        NO_INSERTAR = 0
        INSERTAR
    End Enum

    Public Enum EDOBUSCAPRE
        NINGUNO = 0
    End Enum

    ''' <summary>Log keys sent as @id_logaplicacion / @id_logproceso / @id_logtramite.</summary>
    Public Enum LOGAPLICACION
        AUTORIZACIONES = 1
    End Enum

    Public Enum LOGPROCESO
        AUTORIZACION_ALUMNOS = 1
    End Enum

    Public Enum LOGTRAMITE
        NINGUNO = 0
        ORDINARIO = 1
        EXTEMPORANEO = 2
    End Enum

    ''' <summary>
    ''' id_proceso of table CalendarioProcesos; NULO = no process today (sent as NULL). The login opens
    ''' the map in the process of today's row: the three pre-enrolments (of students, of new students,
    ''' with revalidations), enrolment, re-enrolment, enrolment of subjects without attempts; in the
    ''' requests period (SOLICITUDES) the map runs no process and the subject's menu opens the request.
    ''' </summary>
    Public Enum PROCESO_CALENDARIO
        NULO = 0
        PREINSCRIPCION = 1
        PREINSCRIPCION_NUEVOS = 2
        PREINSCRIPCION_REVALIDACIONES = 3
        INSCRIPCION = 4
        REINSCRIPCION = 5
        INSCRIPCION_MATERIAS_NO_OPORTUNIDAD = 6
        SOLICITUDES = 18
    End Enum

    Public Enum MODALIDAD
        NORMAL = 0
    End Enum

    Public Enum TINGRESO
        NORMAL = 0
    End Enum

    Public Enum TIPO_DIBUJA_PLAN
        NORMAL = 0
    End Enum

    Public Enum INSCRIPCIONES_AUTORIZACIONES
        NINGUNO = 0
        ALTA_MATERIA = 1
        CAMBIO_GRUPO = 2
        ALTA_PREINSCRIPCION = 3
        CAMBIO_ELECTIVA = 4
        QUITAR_SD = 5
    End Enum

    Public Enum ASUNTOS
        alta_materia = 1
        baja_materia
        cambiar_grupo
        alta_materia_cambiar_cupo
        preinscribir
        baja_preinscripcion
        cambiar_opcion_electiva
        quitar_s_d
    End Enum

    Public Enum ESTADO_GUARDAR
        ERRORR = -1
        GUARDAR = 0
        NO_GUARDAR
        REGRESAR
    End Enum

    Public Enum EstadoMapaGral
        MAPA_NORMAL = 0
    End Enum

    Public Enum EDO_REGISTRO_USUARIO
        REGISTRO_NORMAL = 0
    End Enum

    Public Enum Despliegue_Mapa
        DESPLIEGUE_NORMAL = 0
    End Enum

    Public Class CModDatosAlumno
    End Class

End Class
