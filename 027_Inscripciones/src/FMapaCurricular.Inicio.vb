Option Compare Text

Imports Compartida.ForAll

''' <summary>
''' How the map is opened: the constructor takes the connection and the student's plan (carrera, plan,
''' generation); the method FMapaCurricular takes the student, who opens it and for which period, and
''' starts the map the way its application type asks (IniciarVariables_*), which draws the plan.
''' Callers: LoginForm (the student or staff who signed in) and 021's FSeleccionaInscripcion.
''' </summary>
Partial Public Class FMapaCurricular

    Public Sub New(ByVal conexion As String, ByVal clave_carrera As String, ByVal clave_plan_estudios As Short, ByVal generacion As Short)
        InitializeComponent()

        ' The part's dialogs and queries that build their own connection read the setting.
        My.Settings.ChangeConnectionString = conexion
        SqlConnection.ConnectionString = conexion
        str_carrera = clave_carrera
        str_plan = clave_plan_estudios.ToString()
        Me.generacion = generacion
    End Sub

    Public Sub FMapaCurricular(ByVal clave_unica As String, ByVal grupo As String, ByVal usuario As String, ByVal clave_grado As String,
                               ByVal proceso As String, ByVal ciclo_act As String, ByVal periodo_act As String, ByVal ciclo_ins As String,
                               ByVal periodo_ins As String, ByVal aplicacion As APLICACION, ByVal tipo_alumno As Char, ByVal aplicacion_alumnos As Boolean)
        str_clave = clave_unica
        ' The groups arrive as the directory names them (SupervisoresEscolarVisual); the map tests them
        ' in lower case.
        str_grupos = If(grupo, "").ToLower()
        str_usuario = If(usuario, "")
        str_clave_grado = clave_grado
        cicloEscolarActual = New Calcular_Ciclo_Periodo.CicloEscolar With {.Ciclo = ciclo_act, .Periodo = periodo_act}
        cicloEscolarInscripcion = New Calcular_Ciclo_Periodo.CicloEscolar With {.Ciclo = ciclo_ins, .Periodo = periodo_ins}
        TIPO_APLICACION = aplicacion
        Me.tipo_alumno = tipo_alumno
        Me.aplicacion_alumnos = aplicacion_alumnos

        ' The names of the calendar's processes (PROCESO_CALENDARIO) as the login passes them; any other
        ' (the requests period, no process) opens the map with none.
        Select Case proceso
            Case "PREINSCRIPCION", "PRE_INSCRIPCION", "PREINSCRIPCION_NUEVOS", "PREINSCRIPCION_REVALIDACIONES"
                obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION
            Case "INSCRIPCION"
                obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR
            Case "REINSCRIPCION"
                obj_proceso_realizar = PROCESO_REALIZAR.REINSCRIPCION
            Case "INSCRIPCION_MATERIAS_NO_OPORTUNIDAD"
                obj_proceso_realizar = PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD
            Case Else
                obj_proceso_realizar = CType(-1, PROCESO_REALIZAR)
        End Select

        Select Case aplicacion
            Case APLICACION.WIN_INSCRIP
                IniciarVariables_WIN_INSCRIP()
            Case APLICACION.WIN_AUTENTICA, APLICACION.EALUMNOS
                IniciarVariables_WIN_AUTENTICA_DLL_AUTENTICA()
            Case Else
                IniciarVariables_DLL_TODOS()
        End Select
    End Sub

End Class
