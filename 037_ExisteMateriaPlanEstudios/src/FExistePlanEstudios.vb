' Decides whether a subject can be enrolled for a student under the career's study plans and, if
' not directly, which revalidated subject keys stand in for it. A caller builds the form with the
' student, subject, career, plan, cycle, period, grade and exam type, then calls
' Regresa_Clave_Materia, which runs the button handler and returns the state and the key text. The
' handler first reads the career's plans newest first and then the subject's level in the
' student's plan. It then classifies the case, and for revalidation cases it reads a two-table
' DataSet and joins the keys it finds. All queries share one SqlConnection field, and the newest
' plan key found in the first step feeds the later revalidation query.
Imports System.Data.SqlClient

Public Class FExistePlanEstudios
    ''' <summary>
    ''' Student's study plan key; compared against the career's newest plan and used to look up the
    ''' subject's level.
    ''' </summary>
    Private plan_estudios As Short
    Private ciclo_inscripcion As String
    Private perido_inscripcion As String
    Private clave_grado As String
    Private clave_materia As String
    Private clave_carrera As String
    Private DT_PlanesEstudiosCarreras As DataTable
    Private sqlconexion As SqlConnection
    Private nivel_materia As Short
    Private clave_unica As String
    Private ultimo_plan As Short
    Private estado_regresar As Short 'estado regresar es si inscribe materia completa, si es materia llevada o si se debe de abrir en alguna obligatoria

    Private list_matrevalidadas As ArrayList
    Private list_mat_revalidadas_encontrada As ArrayList
    Private list_materias As ArrayList
    Private obj_tipo_modalidad_pre As TIPO_MODALIDAD_PRE

    ''' <summary>
    ''' Result text: the subject key itself, one or more keys joined by "~", or empty when nothing
    ''' may be enrolled.
    ''' </summary>
    Private clave_materia_revalidada As String
    ''' <summary>
    ''' Exam type; 3 selects the query that maps the subject to its revalidated keys, and any other
    ''' value maps in the reverse direction.
    ''' </summary>
    Private tipo_examen As Short
    Public Sub New()
        InitializeComponent()
        sqlconexion = New SqlConnection(My.Settings.conexion)
        clave_materia_revalidada = ""
        tipo_examen = 3
    End Sub
    Public Sub New(ByVal cadena_conexion As String, ByVal cve_unica As String, ByVal cve_materia As String, ByVal cve_carrera As String, ByVal plan_estudio As Short, ByVal ciclo As String, ByVal periodo As String, ByVal cve_grado As String, ByVal tipo_examen1 As Short)
        clave_unica = cve_unica
        clave_materia = cve_materia
        clave_carrera = cve_carrera
        plan_estudios = plan_estudio
        ciclo_inscripcion = ciclo
        perido_inscripcion = periodo
        clave_grado = cve_grado
        ' The given connection string is assigned to this setting before the connection is created
        ' from My.Settings.conexion.
        My.Settings.ChangeConnectionString = cadena_conexion
        sqlconexion = New SqlConnection(My.Settings.conexion)
        clave_materia_revalidada = ""
        tipo_examen = tipo_examen1
        InitializeComponent()

    End Sub

    Private Sub b_existe_plan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_existe_plan.Click
        Dim mensaje_visualizar As String = ""
        Dim b_visualizar As Boolean = False
        Dim estadovalido As VALIDA_NIVEL_PLAN_ESTUDIO
        Dim DS_Revalidacion_Autorizacion As DataSet

        ' Plans come newest first, so row 0 is the career's latest plan; Nothing means no plan was
        ' found or the query failed.
        DT_PlanesEstudiosCarreras = Consulta_PlanEstudiosxCarrera_BD(sqlconexion)
        If Not DT_PlanesEstudiosCarreras Is Nothing AndAlso DT_PlanesEstudiosCarreras.Rows.Count > 0 Then
            nivel_materia = Consulta_NivelMateria_BD(sqlconexion)
            ' ultimo_plan is refreshed here and reused by the revalidation query in the branches
            ' below.
            estadovalido = Existira_Materia_Vs_PlanEstudios(DT_PlanesEstudiosCarreras, plan_estudios, ciclo_inscripcion, perido_inscripcion, clave_grado, nivel_materia, ultimo_plan, mensaje_visualizar, b_visualizar, clave_materia)
            Select Case estadovalido
                Case VALIDA_NIVEL_PLAN_ESTUDIO.ES_VALIDO
                    estado_regresar = VALIDA_NIVEL_PLAN_ESTUDIO.ES_VALIDO
                    ' A valid subject is enrolled as itself.
                    clave_materia_revalidada = clave_materia
                Case VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDO
                    estado_regresar = VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDO
                    clave_materia_revalidada = ""
                Case VALIDA_NIVEL_PLAN_ESTUDIO.SIGUE_REVALIDACIONES
                    ' Table 0 holds catalog revalidations for the newest plan, and table 1 holds
                    ' temporary ones for this student, cycle and period.
                    DS_Revalidacion_Autorizacion = Consulta_Revalidacion_Autorizacion_Materia_BD(clave_unica, ciclo_inscripcion, perido_inscripcion, clave_carrera, sqlconexion, tipo_examen)
                    If Not DS_Revalidacion_Autorizacion Is Nothing AndAlso DS_Revalidacion_Autorizacion.Tables.Count > 0 Then
                        clave_materia_revalidada = Buscar_Materia_Revalidada_Autorizada(DS_Revalidacion_Autorizacion, clave_materia, tipo_examen, estadovalido)
                        ' If neither table yields a key, the case becomes NO_SE_ABRIRA; otherwise
                        ' the joined keys are returned with SIGUE_REVALIDACIONES.
                        If clave_materia_revalidada = "" Then
                            estado_regresar = VALIDA_NIVEL_PLAN_ESTUDIO.NO_SE_ABRIRA
                        Else
                            estado_regresar = VALIDA_NIVEL_PLAN_ESTUDIO.SIGUE_REVALIDACIONES
                        End If
                    Else
                        estado_regresar = VALIDA_NIVEL_PLAN_ESTUDIO.NO_SE_ABRIRA
                        clave_materia_revalidada = ""
                    End If
                Case VALIDA_NIVEL_PLAN_ESTUDIO.NO_SE_ABRIRA
                    'Aqui ve si esta aprobada la revalidacion o la inscripcion por periodo
                    Dim ds_autorizadas As DataSet = Consulta_Revalidacion_Autorizacion_Materia_BD(clave_unica, ciclo_inscripcion, perido_inscripcion, clave_carrera, sqlconexion, tipo_examen)
                    ' Buscar_Materia_Revalidada_Autorizada returns an empty string when the
                    ' DataSet is Nothing, so a failed or empty query needs no separate check here.
                    clave_materia_revalidada = Buscar_Materia_Revalidada_Autorizada(ds_autorizadas, clave_materia, tipo_examen, estadovalido)
                    ' Callers receive 4 here, a number outside the four enum members (0 to 3),
                    ' whether or not keys were found.
                    estado_regresar = 4
                    If clave_materia_revalidada = "" Then
                        clave_materia_revalidada = ""
                    End If
            End Select
        Else
            ' With no plans the state is NO_VALIDO and the result text is empty.
            MessageBox.Show("NO SE ENCONTRARON PLANES DE ESTUDIO", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            estado_regresar = VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDO
            clave_materia_revalidada = ""
        End If
    End Sub
    ''' <summary>
    ''' Expected level for the cycle and period, counting two levels per year since generacion. The
    ''' year is read from characters 0–3 for S1 and from characters 5–8 for S2. For example, ciclo
    ''' "2015-2016" with generacion 2010 gives (2015-2010)*2 = 10 for S1 and (2016-2010)*2-1 = 11
    ''' for S2. Any other period reaches End Function without a Return and yields 0.
    ''' </summary>
    Private Function Calcula_Nivel_LLevar(ByVal ciclo_inscribir As String, ByVal periodo_inscribir As String, ByVal generacion As Integer) As Integer
        If periodo_inscribir = "S1" Then
            Return (CInt(ciclo_inscribir.Substring(0, 4)) - generacion) * 2
        ElseIf periodo_inscribir = "S2" Then
            Return ((CInt(ciclo_inscribir.Substring(5, 4)) - generacion) * 2) - 1

        End If
    End Function

    ''' <summary>
    ''' Classifies the subject by comparing the student's plan with the career's newest plan (row 0)
    ''' and the subject's level with the expected level. With the same plan, a level above the
    ''' expected one gives NO_SE_ABRIRA and anything else gives ES_VALIDO. With a different plan and
    ''' grade "L", the expected level and the plan's position in the newest-first list decide. Other
    ''' grades, and plans not in the list, end in NO_VALIDO.
    ''' </summary>
    Private Function Existira_Materia_Vs_PlanEstudios(ByVal DT_PlanesEstudiosCarreras As DataTable, _
                                                       ByVal plan_estudios_alumno As String, _
                                                       ByVal ciclo_inscribir As String, _
                                                       ByVal periodo_inscribir As String, _
                                                       ByVal str_clave_grado As String, _
                                                       ByVal nivel_materia As Short, _
                                                       ByRef ultimo_plan As Integer, _
                                                       ByRef mensaje_mostrar As String, _
                                                       ByRef mostrar_mensaje As Boolean, _
                                                       ByVal clave_materia As String) As VALIDA_NIVEL_PLAN_ESTUDIO

        Dim nivel_llevar As Short = 0
        ultimo_plan = 0
        ' Rows are sorted descending, so row 0 is the newest plan; the caller only gets here after
        ' checking that the table has rows.
        ultimo_plan = DT_PlanesEstudiosCarreras.Rows(0).Item("clave_plan_estudios")
        ' The newest plan key serves as the starting year; for example, plan 2010 in cycle
        ' "2015-2016", period S1, gives 10.
        nivel_llevar = Calcula_Nivel_LLevar(ciclo_inscribir, periodo_inscribir, ultimo_plan)
        Dim i As Int16 = 0

        If ultimo_plan = plan_estudios_alumno Then
            If nivel_materia > nivel_llevar Then
                Return VALIDA_NIVEL_PLAN_ESTUDIO.NO_SE_ABRIRA
            Else
                Return VALIDA_NIVEL_PLAN_ESTUDIO.ES_VALIDO
            End If
        Else
            If str_clave_grado = "L" Then
                If nivel_llevar > 10 Then
                    Return VALIDA_NIVEL_PLAN_ESTUDIO.SIGUE_REVALIDACIONES
                ElseIf nivel_llevar <= 10 Then
                    ' Row 0 cannot match here because it equals ultimo_plan, which already
                    ' differed; the loop only tells whether the student's plan is the one just
                    ' before the newest (index 1) or an older one.
                    For i = 0 To DT_PlanesEstudiosCarreras.Rows.Count - 1
                        If DT_PlanesEstudiosCarreras.Rows(i).Item("clave_plan_estudios") = plan_estudios_alumno Then
                            ' On the previous plan, a subject above the expected level is still
                            ' valid, while one at or below it goes to revalidation. For example,
                            ' with expected level 8, subject level 9 gives ES_VALIDO and level 5
                            ' gives SIGUE_REVALIDACIONES.
                            If i = 1 Then
                                If nivel_materia > nivel_llevar Then
                                    Return VALIDA_NIVEL_PLAN_ESTUDIO.ES_VALIDO
                                Else
                                    Return VALIDA_NIVEL_PLAN_ESTUDIO.SIGUE_REVALIDACIONES
                                End If
                            ElseIf i > 1 Then
                                Return VALIDA_NIVEL_PLAN_ESTUDIO.NO_SE_ABRIRA
                            End If
                        End If
                    Next
                End If
            Else
                MessageBox.Show("El Grado del Alumno, no esta validado", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' Reached for grades other than "L" and for a student plan not listed for the career.
        Return VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDO
    End Function
    ''Esta función busca que plan de estudioje la carrera
    Private Function Consulta_PlanEstudiosxCarrera_BD(ByVal sqlconection As SqlConnection) As DataTable
        Dim str_consulta_planes_estudios As String

        ' Plan 2000 is excluded and the order is descending, which
        ' Existira_Materia_Vs_PlanEstudios relies on to take row 0 as the newest plan.
        str_consulta_planes_estudios = " select *	from PlanesEstudios where clave_carrera = @clave_carrera and clave_plan_estudios <> 2000 order by clave_plan_estudios desc"
        Dim DT_PlanEstudios As DataTable = New DataTable()
        Dim _adapter As SqlDataAdapter = New SqlDataAdapter(str_consulta_planes_estudios, sqlconection)
        _adapter.SelectCommand.CommandType = CommandType.Text
        _adapter.SelectCommand.Parameters.AddWithValue("@clave_carrera", clave_carrera)
        Try
            ' The field connection is opened here; the handler passes that same object, so the
            ' later close calls on the parameter close it.
            sqlconexion.Open()
            _adapter.Fill(DT_PlanEstudios)
            _adapter.Dispose()
            sqlconection.Close()
            If DT_PlanEstudios.Rows.Count > 0 Then
                Return DT_PlanEstudios
            Else
                ' An empty result and a SqlException both return Nothing, and the caller treats
                ' either as having no plans.
                DT_PlanEstudios = Nothing
            End If
        Catch ex As SqlException
            MessageBox.Show(ex.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            DT_PlanEstudios = Nothing
        End Try
        ' Closes the connection again in case Fill threw after it was opened.
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        _adapter.Dispose()
        sqlconection.Close()
        Return DT_PlanEstudios
    End Function

    ''' <summary>
    ''' The level of the subject in the student's plan, 0 when the plan does not hold it.
    ''' </summary>
    Private Function Consulta_NivelMateria_BD(ByVal sqlconection As SqlConnection) As Short
        ' The connection is not opened here; SqlDataAdapter.Fill opens a closed connection itself
        ' and closes it again.
        Dim DT_Nivel As DataTable = New DataTable()
        Dim _adapter As SqlDataAdapter = New SqlDataAdapter("select nivel from MateriasxPlan where clave_carrera = @clave_carrera and clave_plan_estudios = @plan_estudios and clave_materia = @clave_materia", sqlconection)
        _adapter.SelectCommand.Parameters.AddWithValue("@clave_carrera", clave_carrera)
        _adapter.SelectCommand.Parameters.AddWithValue("@plan_estudios", plan_estudios)
        _adapter.SelectCommand.Parameters.AddWithValue("@clave_materia", clave_materia)
        Try
            _adapter.Fill(DT_Nivel)
        Catch ex As SqlException
            MessageBox.Show(ex.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        _adapter.Dispose()
        ' Only the first row's level is used. No row or a SqlException gives 0, so the subject is
        ' never above a non-negative expected level.
        If DT_Nivel.Rows.Count > 0 Then Return DT_Nivel.Rows(0).Item("nivel")
        Return 0
    End Function

    ''' <summary>
    ''' Runs two SELECTs in one batch, so Fill creates two tables in order: index 0
    ''' (TABLAS.REVALIDA) for catalog revalidations and index 1 (TABLAS.TEMPORAL) for temporary
    ''' ones.
    ''' </summary>
    Private Function Consulta_Revalidacion_Autorizacion_Materia_BD(ByVal clave_unica As String, ByVal ciclo As String, ByVal periodo As String, ByVal clave_carrera As String, ByVal sqlconexion As SqlConnection, ByVal tipo_examen As Short) As DataSet
        Dim str_consulta_revalidacionAutorizada As String = ""

        ' With exam type 3 the catalog query maps the requested subject to its revalidated keys;
        ' otherwise it finds the subjects whose revalidated key is the requested one. The
        ' temporary query is the same in both branches.
        If tipo_examen = 3 Then
            str_consulta_revalidacionAutorizada = " select distinct mr.clave_materia_revalidada as clave_materia_insertar " & _
                                                  " from materiasrevalidaciones mr " & _
                                                  "  where mr.clave_materia = @clave_materia and mr.clave_carrera = @clave_carrera and mr.clave_plan_estudios = @ultimo_plan" & vbCrLf & _
                                                  " select distinct  rt.clave_materia_revalidada as clave_materia_insertar " & _
                                                  " from RevalidacionesTemporales rt " & _
                                                  " where rt.clave_unica = @clave_unica and rt.clave_materia_inscribir = @clave_materia and rt.clave_ciclo_escolar = @ciclo and rt.periodo = @periodo"
        Else
            str_consulta_revalidacionAutorizada = " select distinct mr.clave_materia as clave_materia_insertar " & _
                                                  " from materiasrevalidaciones mr " & _
                                                  "  where mr.clave_materia_revalidada = @clave_materia and mr.clave_carrera = @clave_carrera and mr.clave_plan_estudios = @ultimo_plan" & vbCrLf & _
                                                  " select distinct  rt.clave_materia_revalidada as clave_materia_insertar " & _
                                                  " from RevalidacionesTemporales rt " & _
                                                  " where rt.clave_unica = @clave_unica and rt.clave_materia_inscribir = @clave_materia and rt.clave_ciclo_escolar = @ciclo and rt.periodo = @periodo"

        End If

        Dim ds_datos As DataSet = New DataSet()
        Dim _adapter As SqlDataAdapter = New SqlDataAdapter(str_consulta_revalidacionAutorizada, sqlconexion)
        _adapter.SelectCommand.CommandType = CommandType.Text
        ' @clave_materia and @ultimo_plan take their values from the class fields, so ultimo_plan
        ' must already hold the newest plan key.
        _adapter.SelectCommand.Parameters.AddWithValue("@clave_materia", clave_materia)
        _adapter.SelectCommand.Parameters.AddWithValue("@clave_carrera", clave_carrera)
        _adapter.SelectCommand.Parameters.AddWithValue("@ultimo_plan", ultimo_plan)
        _adapter.SelectCommand.Parameters.AddWithValue("@clave_unica", clave_unica)
        _adapter.SelectCommand.Parameters.AddWithValue("@ciclo", ciclo)
        _adapter.SelectCommand.Parameters.AddWithValue("@periodo", periodo)
        Try
            sqlconexion.Open()
            _adapter.Fill(ds_datos)
            ' A DataSet is returned only if at least one table has rows; when both are empty or
            ' any exception occurs, the result is Nothing.
            If Not ds_datos Is Nothing AndAlso ds_datos.Tables.Count > 0 AndAlso (ds_datos.Tables(TABLAS.REVALIDA).Rows.Count > 0 OrElse ds_datos.Tables(TABLAS.TEMPORAL).Rows.Count > 0) Then
                sqlconexion.Close()
                If Not _adapter Is Nothing Then
                    _adapter.Dispose()
                    _adapter = Nothing
                End If
                Return ds_datos
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al buscar la revalidación de materias" & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Leaves the shared connection closed on the empty and error paths.
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()

        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Joins subject keys from the DataSet with "~". Catalog keys are taken only for the
    ''' NO_SE_ABRIRA and SIGUE_REVALIDACIONES states, and temporary keys only if no catalog key was
    ''' added. For example, catalog rows A and B give "A~B", while no catalog rows and temporary row
    ''' C give "C". A Nothing or empty DataSet gives an empty string.
    ''' </summary>
    Private Function Buscar_Materia_Revalidada_Autorizada(ByVal DS As DataSet, ByVal clave_materia As String, ByVal tipo_examen As Short, ByVal obj_valida_nivel_plan_estudio_tmp As VALIDA_NIVEL_PLAN_ESTUDIO) As String
        Dim clave_materia_revalidada As String = ""
        Dim ncontadormateria As Int16 = 0
        If Not DS Is Nothing AndAlso DS.Tables.Count > 0 Then
            If DS.Tables(TABLAS.REVALIDA).Rows.Count > 0 Then
                If obj_valida_nivel_plan_estudio_tmp = VALIDA_NIVEL_PLAN_ESTUDIO.NO_SE_ABRIRA OrElse obj_valida_nivel_plan_estudio_tmp = VALIDA_NIVEL_PLAN_ESTUDIO.SIGUE_REVALIDACIONES Then
                    For i As Int16 = 0 To DS.Tables(TABLAS.REVALIDA).Rows.Count - 1
                        ncontadormateria += 1
                        ' The counter puts the separator before every key except the first.
                        If ncontadormateria > 1 Then clave_materia_revalidada += "~"
                        clave_materia_revalidada &= DS.Tables(TABLAS.REVALIDA).Rows(i).Item("clave_materia_insertar")
                    Next
                End If

            End If
            ' The counter is still zero only if no catalog key was appended, which keeps temporary
            ' keys as a fallback.
            If DS.Tables(TABLAS.TEMPORAL).Rows.Count > 0 AndAlso ncontadormateria = 0 Then
                For i As Int16 = 0 To DS.Tables(TABLAS.TEMPORAL).Rows.Count - 1
                    ncontadormateria += 1
                    If ncontadormateria > 1 Then clave_materia_revalidada += "~"
                    clave_materia_revalidada &= DS.Tables(TABLAS.TEMPORAL).Rows(i).Item("clave_materia_insertar")
                Next
            End If
        End If

        Return clave_materia_revalidada
    End Function
    ''' <summary>
    ''' Runs the same logic as the button with Nothing arguments, then returns the state through
    ''' estado_materia (0–3 from VALIDA_NIVEL_PLAN_ESTUDIO, or 4) along with the key text.
    ''' </summary>
    Public Function Regresa_Clave_Materia(ByRef estado_materia As Short) As String
        b_existe_plan_Click(Nothing, Nothing)
        estado_materia = estado_regresar
        Return clave_materia_revalidada
    End Function
    Public Structure MATERIAS
        Public clave_materia As Integer
        Public nombre As String
        Public clave_habitat As String
        Public num_examenes As Short
        Public creditos As Short
        Public tipo_materia As Short
        Public area As AREAS
        Public nivel As Integer

        Public Sub New(ByVal materia As Integer, ByVal str_nombre As String, ByVal habitat As String, ByVal num As Short, ByVal cred As Short, ByVal tmateria As Short, ByVal area1 As AREAS, ByVal nivel1 As Integer)
            clave_materia = materia
            nombre = str_nombre
            clave_habitat = habitat
            num_examenes = num
            creditos = cred
            tipo_materia = tmateria
            area = area1
            nivel = nivel1
        End Sub
    End Structure
    Friend Structure MAT_REVALIDADA
        Private mrevalidada As String
        Private mllevada As String
        Private carrera As String
        Private plan_estudio As String
        ''' <summary>
        ''' Subject keys arrive as Integer and are stored as their text form in the String fields.
        ''' </summary>
        Friend Sub New(ByVal materia_rev As Integer, ByVal materia_llev As Integer, ByVal cve_carrera As String, ByVal cve_plan_estudio As String)
            mrevalidada = materia_rev
            mllevada = materia_llev
            carrera = cve_carrera
            plan_estudio = cve_plan_estudio
        End Sub
        Friend Function Regresa_Carrera() As String
            Return carrera
        End Function
        Friend Function Regresa_PlanEstudio() As String
            Return plan_estudio
        End Function
        Friend Function Regresa_Mllevada() As String
            Return mllevada
        End Function
        Friend Function Regresa_MRevalidada() As String
            Return mrevalidada
        End Function
    End Structure
    ''' <summary>
    ''' Members take the values 0 to 3 in declaration order; the handler can also report 4, which
    ''' has no member.
    ''' </summary>
    Public Enum VALIDA_NIVEL_PLAN_ESTUDIO
        NO_VALIDO
        ES_VALIDO
        SIGUE_REVALIDACIONES
        NO_SE_ABRIRA
    End Enum

    ''' <summary>
    ''' Member values 0 and 1 are the table indexes, matching the order of the two SELECTs in the
    ''' revalidation batch.
    ''' </summary>
    Public Enum TABLAS
        REVALIDA
        TEMPORAL
    End Enum

    Public Enum EDOMATERIA
        NOC = 0
        AP1 = 1
        AP2 = 2
        AP3 = 3
        REP = 4
        SDE = 5
        CUR = 6
        PCU = 7
        NOP = 8
        NOB = 9
        RC2 = 10
        SIG = 11
        PRE = 12
        REV_CUR = 13
    End Enum

    Public Enum TIPO_MODALIDAD_PRE
        NO_ESPECIFICADO = 0
        ''' <summary>
        ''' The members after NO_ESPECIFICADO take the values 1 through 9 in order.
        ''' </summary>
        _3RA_VEZ
        CONDICIONADA
        ADELANTADA
        NORMAL
        REV_NORMAL
        REV_TEMPORAL
        REV_NIVEL_CARRERA
        REV_NIVEL_JALVIVIO
        REV_NIVEL_UNIV_EXTERNA
    End Enum
    Public Enum RETURN_FUNCTION
        ''' <summary>
        ''' Members take the values 0 to 2 in declaration order.
        ''' </summary>
        FALSO
        CORRECTO
        MOSTRAR_MENSAJE
    End Enum
    Public Enum AREAS  'Areas de una carrera  
        TAL = 0
        TEC = 1
        HUM = 2
        EST = 3
        DUI = 4
        SS = 5
        POS = 6
        PEN = 7
        INO = 8
        GES = 9
        ART = 10
        SEM = 11
    End Enum

    ''' <summary>
    ''' The Load handler does nothing; the form's work runs only through a b_existe_plan click or
    ''' Regresa_Clave_Materia.
    ''' </summary>
    Private Sub FExistePlanEstudios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
