Option Compare Text

Imports System.Data.SqlClient
Imports Compartida.ForAll

''' <summary>
''' Loading and drawing of the student's plan (Muestra_Plan) and the state changes of its subject
''' buttons. The data come from procedures of db/027_Mapa.sql.
''' </summary>
Partial Public Class FMapaCurricular

    ''' <summary>Separation between level rows of buttons.</summary>
    Private Const SEPARACION_Y As Short = 1

    ''' <summary>The calendar processes of today (Consulta_Calendario_Procesos).</summary>
    Private dtCalendario As DataTable

    ''' <summary>The objects the map's init made before the plan is drawn.</summary>
    Private Sub Inicia_Instancias()
        If Compartida Is Nothing Then Compartida = New Global.Compartida.ForAll
        If C_SQL Is Nothing Then C_SQL = New CSQL
        If panel2 Is Nothing Then panel2 = lbOptativas
        If OBJ_AJUSTAR_NIVEL Is Nothing Then OBJ_AJUSTAR_NIVEL = New Ajustar_Nivel.CAjustarNivel
        If OBJ_ULTIMO_NIVEL Is Nothing Then OBJ_ULTIMO_NIVEL = New Valida_Ultimo_Nivel.UltimoNivel
        Array_materias = New Collection
        ReDim col_fondo(16, 11)
        lpos_areas = New ArrayList : lpos_dptos = New ArrayList
        list_matrequisito = New ArrayList : list_mat_preinscritasxsesion = New ArrayList
        list_mat_revalidadas_encontrada = New ArrayList : list_mat_revalidadas_encontrada_electiva = New ArrayList
        list_mat_solicita_alta = New ArrayList : list_matinscritas_preinscritas = New ArrayList
        list_mat_electivas_opcion = New ArrayList : lelectviasxdpto = New ArrayList : lmateriaselectivas = New ArrayList
        lInscripcionxConsejo = New ArrayList : lInscripcionXConsejoLocal = New ArrayList
        ' With no process (-1) the menu's item opens the request dialog; the item reports Pressed during its MouseDown.
        AddHandler tsm_menu_proceso.MouseDown, AddressOf Mostrar_Dialogo_FSolicitudAutorizaciones
        ' The groups arrive as the directory gives them (SupervisoresEscolarVisual); every test
        ' of the map compares them in lower case.
        str_grupos = If(str_grupos, "").ToLower()
        If str_usuario Is Nothing Then str_usuario = ""
        usuario_a_guardar = str_usuario
        If SqlConnection Is Nothing Then SqlConnection = New System.Data.SqlClient.SqlConnection
        If SqlConnection.ConnectionString = "" Then SqlConnection.ConnectionString = My.Settings.TMP_escolarConnectionString
    End Sub

    ''' <summary>
    ''' Loads the student (data set, kardex, lists, calendar) and draws the plan: one CBotonMateria
    ''' per subject of the plan in Array_materias, placed by area and line of knowledge (column)
    ''' and level (row) on panel2, with the area headers, colours, tooltips and menu.
    ''' </summary>
    Private Sub Muestra_Plan(ByVal clave As String)
        Inicia_Instancias()
        str_clave = clave
        Dim msgError As String = ""

        If Not Carga_Datos_Alumno(clave, msgError) Then
            If msgError <> "" Then MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cerrar_Form_x_SinDatos(EDO_SALIDA.SIN_DATOS)
            Exit Sub
        End If

        dtCalendario = Consulta_Calendario_Procesos_BD(SqlConnection, msgError)
        If dtCalendario Is Nothing Then
            MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cerrar_Form_x_SinDatos(EDO_SALIDA.NO_HAY_DATOS)
            Exit Sub
        End If
        SolicitudFueraFechas = Not ValidaFechaSolicitudes(dtCalendario)
        idTipoProceso = Compartida.RetornaProcesoCalendarioActual(SqlConnection, Date.Today)
        bandera_periodo_preinscripcion = Regresa_Tipo_Periodo_Preinscripcion(idTipoProceso)

        Carga_Listas_Alumno(msgError)
        If msgError <> "" Then MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        lniveles_largos = Regresa_Niveles_Largos()
        If lniveles_largos Is Nothing Then lniveles_largos = New ArrayList
        Carga_Colores_Carreras(col_fondo)

        Configura_ToolTip(True, obj_proceso_realizar)
        Dibuja_Materias()
        ' Enrolled subjects outside the plan mark the plan subject they revalidate.
        Busca_Materias_Inscritas_NO_PlanEstudios()
        Actualiza_Edo_Inscripcion_ArregloMaterias()
        Buscar_MaxMateriasxDpto(lpos_dptos)
        ' A plan with no area order is headed by its departments (orden_departamentos) under COMPONENTES.
        If Regresa_Orden_Areas() Is Nothing Then
            Dibuja_Areas_Departamentos_Nueva(CType(Val(str_carrera), CARRERAS), New Point, New Point)
        Else
            Dibuja_Areas()
        End If
        Configura_ToolTip(False, obj_proceso_realizar)

        lbCicloConsulta.Text = cicloEscolarInscripcion.Ciclo & " - " & cicloEscolarInscripcion.Periodo
        Me.Text = "MAPA CURRICULAR  " & str_clave & "  " & nombre
        gbCorreoConfirmado.Visible = str_facultad = "015"
        ' Staff pre-enrolling see the council's authorizations of the student (lInscripcionxConsejo).
        If obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION AndAlso Validar_Grupos(str_grupos) Then Mostrar_Dialogo_Autorizaciones2(True, False)
    End Sub

    ''' <summary>
    ''' The period type the map's processes read: the regular period when the map enrols, else the
    ''' pre-enrolment of today's calendar process (ACTIVO when it is none).
    ''' </summary>
    Private Function Regresa_Tipo_Periodo_Preinscripcion(ByVal proceso As PROCESO_CALENDARIO) As TIPO_PERIODO_PREINSCRIPCION
        If obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR Then Return TIPO_PERIODO_PREINSCRIPCION.REGULAR_NORMAL
        Select Case proceso
            Case PROCESO_CALENDARIO.PREINSCRIPCION : Return TIPO_PERIODO_PREINSCRIPCION.PREINSCRIPCION
            Case PROCESO_CALENDARIO.PREINSCRIPCION_NUEVOS : Return TIPO_PERIODO_PREINSCRIPCION.PREINSCRIPCION_NUEVOS
            Case PROCESO_CALENDARIO.PREINSCRIPCION_REVALIDACIONES : Return TIPO_PERIODO_PREINSCRIPCION.CON_REVALIDACIONES
        End Select
        Return TIPO_PERIODO_PREINSCRIPCION.ACTIVO
    End Function

    ''' <summary>
    ''' DS_datosAlumno (Consulta_Datos_Mapa_Alumno, 16 tables) and DS_kardex (Consulta_Kardex_Alumno);
    ''' the student's fields are taken from table 0 and the faculty from table 7.
    ''' </summary>
    Private Function Carga_Datos_Alumno(ByVal clave As String, ByRef msgError As String) As Boolean
        Try
            DS_datosAlumno = Llena_DataSet("Consulta_Datos_Mapa_Alumno", New SqlParameter("@clave_unica", SqlDbType.Int) With {.Value = CInt(clave)},
                                           New SqlParameter("@ciclo", SqlDbType.Char, 9) With {.Value = cicloEscolarInscripcion.Ciclo},
                                           New SqlParameter("@periodo", SqlDbType.Char, 2) With {.Value = cicloEscolarInscripcion.Periodo})
        Catch ex As Exception
            msgError = "Ocurrió un error al consultar los datos del alumno" & vbCrLf & ex.Message
            Return False
        End Try
        If DS_datosAlumno.Tables.Count < 16 OrElse DS_datosAlumno.Tables(0).Rows.Count = 0 OrElse DS_datosAlumno.Tables(1).Rows.Count = 0 Then Return False

        Dim alumno As DataRow = DS_datosAlumno.Tables(0).Rows(0)
        nombre = alumno("nombre").ToString()
        correo = alumno("correo").ToString()
        correoNormal = correo
        If str_carrera = "" OrElse str_carrera Is Nothing Then str_carrera = alumno("clave_carrera").ToString()
        If str_plan = "" OrElse str_plan Is Nothing Then str_plan = alumno("clave_plan_estudios").ToString()
        If generacion = 0 Then generacion = CInt(alumno("generacion"))
        area_especializacion = CShort(alumno("clave_area_especializacion"))
        tipo_alumno = If(alumno("condicion").ToString() = "", "R"c, alumno("condicion").ToString()(0))
        If str_clave_grado = "" OrElse str_clave_grado Is Nothing Then str_clave_grado = alumno("clave_grado").ToString()
        str_facultad = DS_datosAlumno.Tables(7).Rows(0)("id_dependencia").ToString()
        Dim plan As DataRow = DS_datosAlumno.Tables(3).Rows(0)
        int_ultimo_plan = CInt(plan("ultimo_plan"))
        bandera_ultimo_plan = (int_ultimo_plan = CInt(str_plan))
        periodo_lectivo = If(plan("periodo_lectivo").ToString() = "", "S"c, plan("periodo_lectivo").ToString()(0))
        DT_Plan_Estudios = DS_datosAlumno.Tables(3)
        DT_Ingles = DS_datosAlumno.Tables(5)
        nivelServicioSocial = 20

        Carga_Kardex()
        Return True
    End Function

    ''' <summary>DS_kardex: the student's kardex in the plan (Consulta_Kardex_Alumno).</summary>
    Private Sub Carga_Kardex()
        DS_kardex = Llena_DataSet("Consulta_Kardex_Alumno", New SqlParameter("@clave_unica", SqlDbType.Int) With {.Value = CInt(str_clave)},
                                  New SqlParameter("@carrera", SqlDbType.Char, 3) With {.Value = str_carrera},
                                  New SqlParameter("@plan", SqlDbType.Int) With {.Value = CInt(str_plan)})
    End Sub

    ''' <summary>Runs a procedure on the map's connection and returns all its result sets.</summary>
    Private Function Llena_DataSet(ByVal procedimiento As String, ByVal ParamArray parametros() As SqlParameter) As DataSet
        Dim ds As New DataSet
        Using da As New SqlDataAdapter(procedimiento, SqlConnection)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.AddRange(parametros)
            da.Fill(ds)
        End Using
        If SqlConnection.State = ConnectionState.Open Then SqlConnection.Close()
        Return ds
    End Function

    ''' <summary>
    ''' The lists the map works with: subjects of the plan, requisites, revalidations, electives by
    ''' department, pre-enrolled (Consulta_PreInscritas_Alumno), enrolled (ForAll) and the
    ''' authorization requests (Consulta_Solicitudes_Autorizacion) of the inscription period.
    ''' </summary>
    Private Sub Carga_Listas_Alumno(ByRef msgError As String)
        list_materias = New ArrayList(DS_datosAlumno.Tables(1).Select())
        list_matrevalidadas = New ArrayList
        For Each r As DataRow In DS_datosAlumno.Tables(10).Rows
            list_matrevalidadas.Add(New MAT_REVALIDADAA(r("materia_llevada").ToString(), r("materia_revalidada").ToString(), CShort(r("plan")), CShort(r("tipo_materia")), CBool(r("incluyente"))))
        Next
        For Each r As DataRow In DS_datosAlumno.Tables(13).Rows
            lelectviasxdpto.Add(New ELECTIVASXDPTO With {.clave_carrera = r("clave_carrera").ToString(), .clave_materia = r("clave_materia").ToString(), .clave_departamento = CShort(r("clave_departamento"))})
            lmateriaselectivas.Add(r("clave_materia").ToString())
        Next

        list_mat_preinscritas = New ArrayList
        Dim dsPre As DataSet = Llena_DataSet("Consulta_PreInscritas_Alumno", New SqlParameter("@clave_unica", SqlDbType.Int) With {.Value = CInt(str_clave)},
                                             New SqlParameter("@ciclo", SqlDbType.Char, 9) With {.Value = cicloEscolarInscripcion.Ciclo},
                                             New SqlParameter("@periodo", SqlDbType.Char, 2) With {.Value = cicloEscolarInscripcion.Periodo})
        For Each r As DataRow In dsPre.Tables(0).Rows
            list_mat_preinscritas.Add(New MAT_PRE_INSCRITAA(r("clave_materia").ToString(), r("clave_materia_plan").ToString(), CInt(r("tipo_modalidad")),
                                                            CShort(r("autorizada")), CShort(r("num_oportunidad")), CShort(r("id_tipo_electiva")), CShort(r("clave_area"))))
        Next
        list_mat_preinscritas_inicial = New ArrayList(list_mat_preinscritas)

        list_matinscritas = Compartida.Regresa_lMateriasINSCRITAS(SqlConnection, str_carrera, CShort(str_plan), cicloEscolarActual, cicloEscolarInscripcion, CShort(generacion), str_clave,
                                                                  CShort(int_ultimo_plan), DS_kardex, list_mat_electivas_opcion, DS_datosAlumno.Tables(1), list_mat_revalidadas_encontrada,
                                                                  msgError, list_matrevalidadas, obj_proceso_realizar, list_matinscritas_preinscritas, New ArrayList, list_mat_solicita_alta, False)
        If list_matinscritas Is Nothing Then list_matinscritas = New ArrayList

        lSolicitudesAutorizaciones = Insertar_lSolicitudesAutorizaciones(lSolicitudesAutorizaciones, Consulta_Solicitudes())
    End Sub

    ''' <summary>The student's authorization requests of the inscription period (Consulta_Solicitudes_Autorizacion).</summary>
    Private Function Consulta_Solicitudes() As DataTable
        Return Llena_DataSet("Consulta_Solicitudes_Autorizacion", New SqlParameter("@clave_unica", SqlDbType.Int) With {.Value = CInt(str_clave)},
                             New SqlParameter("@ciclo", SqlDbType.Char, 9) With {.Value = cicloEscolarInscripcion.Ciclo},
                             New SqlParameter("@periodo", SqlDbType.Char, 2) With {.Value = cicloEscolarInscripcion.Periodo}).Tables(0)
    End Function

    ''' <summary>
    ''' State of a subject from the lists and the kardex: pre-enrolled, enrolled (in course),
    ''' requested, approved in the attempt of its approval, failed (twice: to be taken again), or
    ''' not yet taken.
    ''' </summary>
    Private Function Regresa_Edo_Materia_Inicial(ByVal clave As String, ByRef esta_autorizada As Short, ByRef edo_inscripcion As EDO_INSCRIPCION) As EDOMATERIAS
        esta_autorizada = 0
        edo_inscripcion = EDO_INSCRIPCION.EN_NINGUNO
        For Each ins As MAT_INSCRITAA In list_matinscritas
            If ins.RegresaMateriaPlanEstudio = clave OrElse ins.RegresaMateriaRevalidada = clave Then
                edo_inscripcion = ins.Regresa_Edo_Inscripcion
                If edo_inscripcion = EDO_INSCRIPCION.INSCRITA Then Return EDOMATERIAS.CURSANDO
            End If
        Next
        For Each pre As MAT_PRE_INSCRITAA In list_mat_preinscritas
            If pre.ClaveMateria = clave OrElse pre.ClaveMateriaPlan = clave Then
                esta_autorizada = pre.Autorizada
                edo_inscripcion = EDO_INSCRIPCION.PREINSCRITA
                Return EDOMATERIAS.PRE_INSCRITA
            End If
        Next
        If Esta_lSolicitudesAutorizaciones(clave, lSolicitudesAutorizaciones) Then Return EDOMATERIAS.PENDIENTE
        Dim reprobadas As Short = 0
        For Each k As DataRow In DS_kardex.Tables(0).Rows
            If k("clave_materia").ToString() <> clave Then Continue For
            If k("estado_materia").ToString() = "A" Then
                Select Case CShort(k("numero_oportunidad"))
                    Case Is <= 1 : Return EDOMATERIAS.APROBADA_1
                    Case 2 : Return EDOMATERIAS.APROBADA_2
                    Case Else : Return EDOMATERIAS.APROBADA_3
                End Select
            End If
            reprobadas += 1S
        Next
        If reprobadas >= 2 Then Return EDOMATERIAS.RECURSAR
        If reprobadas = 1 Then Return EDOMATERIAS.REPROBADA
        Return EDOMATERIAS.SIN_DEFINIR
    End Function

    ''' <summary>
    ''' Creates the subject buttons on panel2: areas side by side (orden_areas or key order), inside
    ''' an area one column per line of knowledge, one row per level; records the x of each area
    ''' and department for the headers. With no area order the rows start below the department
    ''' headers (y 34, 23 high) that Dibuja_Areas_Departamentos_Nueva draws.
    ''' </summary>
    Private Sub Dibuja_Materias()
        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)
        Dim posx_inicial As Integer = CInt(DS_datosAlumno.Tables(3).Rows(0)("pos_dibuja_materia_x"))
        Dim ancho_boton As Integer = CBotonMateria.ANCHO + ANCHO_AJUSTE
        Dim areas As New List(Of Short)
        Dim orden As ArrayList = Regresa_Orden_Areas()
        Dim posy_inicial As Short = If(orden Is Nothing, 62S, 40S)
        If orden IsNot Nothing Then
            For Each a As String In orden
                If a.Trim <> "" Then areas.Add(CShort(a))
            Next
        End If
        For Each r As DataRow In dtMaterias.Rows
            If Not areas.Contains(CShort(r("clave_area"))) Then areas.Add(CShort(r("clave_area")))
        Next
        Dim niveles As New List(Of Short)
        For Each r As DataRow In dtMaterias.Rows
            If Not niveles.Contains(CShort(r("nivel"))) Then niveles.Add(CShort(r("nivel")))
        Next
        niveles.Sort()

        Dim col_inicio As Integer = 0
        panel2.SuspendLayout()
        For Each a As Short In areas
            Dim filas() As DataRow = dtMaterias.Select("clave_area = " & a)
            If filas.Length = 0 Then Continue For
            Dim linea_min As Integer = Integer.MaxValue, linea_max As Integer = 0
            For Each r As DataRow In filas
                linea_min = Math.Min(linea_min, CInt(r("linea_conocimiento")))
                linea_max = Math.Max(linea_max, CInt(r("linea_conocimiento")))
            Next
            lpos_areas = Inserta_lPos_Areas_o_Dptos(lpos_areas, a, posx_inicial + col_inicio * ancho_boton, 0, True)
            For Each r As DataRow In filas
                Dim col As Integer = col_inicio + CInt(r("linea_conocimiento")) - linea_min
                lpos_dptos = Inserta_lPos_Areas_o_Dptos(lpos_dptos, CShort(r("clave_departamento")), posx_inicial + col * ancho_boton, 0, False)
                Crea_Materia(r, col, niveles.IndexOf(CShort(r("nivel"))), posx_inicial, posy_inicial)
            Next
            col_inicio += linea_max - linea_min + 1
        Next
        panel2.ResumeLayout()
    End Sub

    ''' <summary>One CBotonMateria for a row of the plan, added to Array_materias and panel2.</summary>
    Private Sub Crea_Materia(ByVal r As DataRow, ByVal col As Integer, ByVal ren As Integer, ByVal posx_inicial As Integer, ByVal posy_inicial As Short)
        Dim clave As String = r("clave_materia").ToString()
        Dim esta_autorizada As Short = 0
        Dim edo_inscripcion As EDO_INSCRIPCION
        Dim edo As EDOMATERIAS = Regresa_Edo_Materia_Inicial(clave, esta_autorizada, edo_inscripcion)
        Dim tipo As TIPOMATERIAS = CType(CShort(r("clave_tipo")), TIPOMATERIAS)
        Dim tipo_dibujo As String = str_carrera
        Dim boton As Button = Nothing
        Dim materia As New CBotonMateria(CShort(r("clave_area")), CShort(r("nivel")), r("nombre").ToString(), CShort(r("horas")), CShort(r("creditos")), CInt(clave), tipo,
                                         CShort(posx_inicial), posy_inicial, CShort(col), CShort(ren), edo, CShort(r("clave_tipo")), str_clave_grado, ALTO_AJUSTE, ANCHO_AJUSTE, "",
                                         tipo_dibujo, esta_autorizada, edo_inscripcion, CShort(r("clave_departamento")), ELECTIVA_LIBRE.NO_ELECTIVA_LIBRE, aplica_regularizacion <> 0, 0)
        materia.Crea_Boton_Materia(materia, "", tipo_dibujo, boton, True, str_clave_grado, bandera_preinscritas_autorizadas, esta_autorizada, bandera_periodo_preinscripcion,
                                   edo_inscripcion, EDO_INSCRIPCION.EN_NINGUNO, str_facultad, CShort(r("clave_area")), lniveles_largos, SEPARACION_Y, intercambiar_niveles = -1, edo)
        materia.Asigna_Tipo_Materia_Dibujo(tipo_dibujo)
        materia.Asigna_Edo_Inscripcion(edo_inscripcion)
        ' A free elective carries its kind (table 14, by the subject's name).
        If CShort(r("clave_tipo")) = TIPOS_MATERIAS.ELECTIVA_LIBRE Then materia.Asigna_Tipo_Electiva_libre(RegresaTipoElectivaLibre(DS_datosAlumno.Tables(14), r("nombre").ToString()))
        boton.BackColor = col_fondo(Regresa_Indice_Carrera_EstructuraColores(CType(Val(str_carrera), CARRERAS)), CShort(r("nivel"))).col_fondo
        AddHandler boton.MouseDown, AddressOf Boton_Materia_MouseDown
        AddHandler boton.Click, AddressOf Boton_Materia_Click
        ToolTip_info.SetToolTip(boton, r("nombre").ToString() & vbCrLf & RegresaTextoEstadoMateria(edo))
        panel2.Controls.Add(boton)
        Array_materias.Add(materia)
    End Sub

    ''' <summary>
    ''' Right button on a subject: it becomes the selected subject (the fields the processes read)
    ''' and the menu is adjusted to what the process allows on it and shown.
    ''' </summary>
    Private Sub Boton_Materia_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim boton As Button = DirectCast(sender, Button)
        Selecciona_Materia(boton.Name)
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim mensaje As String = ""
        Dim proceso As PROCESO_REALIZAR = obj_proceso_realizar
        If obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR Then proceso = PROCESO_REALIZAR.INSCRITO
        If obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION Then proceso = PROCESO_REALIZAR.PREINSCRITO
        Dim edo_menu As EDOMATERIAS = estadoMateria
        If proceso = PROCESO_REALIZAR.INSCRITO Then
            ' In course: enrolled; pre-enrolled: accepted; passed: its own state, which has no process item;
            ' any other: not pre-enrolled (its alta may be requested).
            Select Case estadoMateria
                Case EDOMATERIAS.CURSANDO : edo_menu = EDOMATERIAS.INSCRITA
                Case EDOMATERIAS.PRE_INSCRITA : edo_menu = EDOMATERIAS.PREINSCRITO_ACEPTADO
                Case EDOMATERIAS.APROBADA, EDOMATERIAS.APROBADA_1, EDOMATERIAS.APROBADA_2, EDOMATERIAS.APROBADA_3, EDOMATERIAS.APROBADA_NORMAL, EDOMATERIAS.APROBADA_REVALIDADA
                Case Else : edo_menu = EDOMATERIAS.NO_PREINSCRITO
            End Select
        End If
        Restablece_Menu()
        ' The request dialog is the only process on a map with none (case 5 of Mostrar_Dialogo_FSolicitudAutorizaciones).
        If obj_proceso_realizar = -1 Then obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.SOLICITAR_AUTORIZACION
        Ajustar_Menu_Auxiliar(CM_boton_Der, tsm_menu_proceso, proceso, edo_menu, obj_usuarios, obj_edo_inscripcion_insertado, If(obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION, TIPO_PERIODO_PREINSCRIPCION.ACTIVO, bandera_periodo_preinscripcion),
                              materia_preinscrita, str_grupos, mensaje, clave_tipo_materiaGG)
        If proceso = PROCESO_REALIZAR.PREINSCRITO AndAlso CM_boton_Der.Items.Count = 1 AndAlso tsm_menu_proceso.Text = "" Then
            ' Students and users outside the staff groups get the single process item.
            CM_boton_Der.Items(0).Text = Mostrar_Mensaje_MenuContextualxUsuario(edo_menu, proceso, obj_usuarios, mensaje, obj_edo_inscripcion_insertado, obj_proceso_final_realizar, tsm_menu_proceso, tipo_inscripcion)
        End If
        If proceso = PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
            ' Its requests: alta of a subject without attempts, baja of an approved one.
            CM_boton_Der.Items(0).Text = Mostrar_Mensaje_MenuContextualxUsuario(estadoMateria, proceso, obj_usuarios, mensaje, obj_edo_inscripcion_insertado, obj_proceso_final_realizar, tsm_menu_proceso, tipo_inscripcion)
        End If
        If proceso = PROCESO_REALIZAR.INSCRITO AndAlso estadoMateria = EDOMATERIAS.CURSANDO Then
            CM_boton_Der = Inserta_CM_boton_Der(CM_boton_Der, "DAR DE BAJA", Color.DarkRed, 1)
        End If
        If estadoMateria = EDOMATERIAS.PENDIENTE AndAlso (str_grupos.Contains("supervisoresescolarvisual") OrElse str_grupos.Contains("direccionescolarvisual")) Then
            ' The subject's request is authorized from the menu (AutorizarSolicitud); only the
            ' supervisors may also apply it.
            CM_boton_Der.Items.Add("Solo AUTORIZAR SOLICITUD", Nothing, AddressOf AutorizarSolicitud)
            If str_grupos.Contains("supervisoresescolarvisual") Then CM_boton_Der.Items.Add("AUTORIZAR Y APLICAR SOLICITUD", Nothing, AddressOf AutorizarSolicitud)
        End If
        If CM_boton_Der.Items(0).Text <> "" OrElse CM_boton_Der.Items.Count > 1 Then CM_boton_Der.Show(boton, e.Location)
    End Sub

    ''' <summary>
    ''' A click on a subject where the map runs neither pre-enrolment nor enrolment (the tooltip says
    ''' CALIFICACIONES) shows its grades (FMatxCalif, from Consulta_Datos_CalificacionesBD: the window's
    ''' tables of subject, revalidations, professors, partials and finals). When grades were deleted or
    ''' inserted there, the kardex is read again and the subject redrawn.
    ''' </summary>
    Private Sub Boton_Materia_Click(ByVal sender As Object, ByVal e As EventArgs)
        If obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION OrElse obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR Then Exit Sub
        Dim clave As String = DirectCast(sender, Button).Name
        Selecciona_Materia(clave)
        Dim msgError As String = ""
        Dim dt As DataTable = Consulta_Datos_CalificacionesBD(SqlConnection, str_clave, clave, clave, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, msgError,
                                                              CShort(generacion), CShort(str_plan), str_carrera)
        If dt Is Nothing Then
            MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim ds As New DataSet
        Dim materia As DataTable = ds.Tables.Add("MATERIA")
        materia.Columns.Add("nombreMateria") : materia.Columns.Add("claveMateria")
        materia.Rows.Add(materia_preinscrita, clave)
        Dim revalidaciones As DataTable = ds.Tables.Add("DATOSREVALIDACIONES")
        For Each c As String In {"claveCicloEscolar", "periodo", "claveMateriaRevalidada", "nombreMateriaRevalidada", "modoRevalidacion"}
            revalidaciones.Columns.Add(c)
        Next
        ds.Tables.Add(dt.DefaultView.ToTable("PROFESORES", True, "claveGrupo", "cicloEscolar", "periodo", "profesor", "rpeProfesor"))
        ds.Tables.Add(New DataView(dt, "es_parcial = 1", "", DataViewRowState.CurrentRows).ToTable("PARCIALES"))
        ds.Tables.Add(New DataView(dt, "es_parcial = 0", "", DataViewRowState.CurrentRows).ToTable("FINALES"))
        Dim parciales As Object = dt.Compute("MAX(numeroParcial)", "es_parcial = 1")
        Dim calificaciones As New FMatxCalif
        Dim recargar As Short = calificaciones.Regresa_informacion_materia(clave, ds, list_matrevalidadas, list_materias, list_mat_revalidadas_encontrada, str_plan, str_carrera, area,
                                                                          SqlConnection, str_clave, area_especializacion, str_usuario, str_grupos, obj_proceso_realizar, Me,
                                                                          departamento, nivelServicioSocial, nivel_preinscrita, If(IsDBNull(parciales), 0S, CShort(parciales)),
                                                                          str_usuario, CShort(generacion), aplicacion_alumnos, str_clave_grado, str_facultad, materia_preinscrita,
                                                                          DT_Ingles, RegresaDatoxFiltro(DS_datosAlumno.Tables(1), clave), clave_tipo_materiaGG)
        calificaciones.Dispose()
        If recargar <> 1 Then Exit Sub
        Carga_Kardex()
        Dim indice As Short = 0, aut As Short = 0, edo_ins As EDO_INSCRIPCION
        Dim edo As EDOMATERIAS = Regresa_Edo_Materia_Inicial(clave, aut, edo_ins)
        Cambia_Edo_Materia(Regresa_ObjMateria(clave, indice), clave, list_matrequisito, edo, aut, edo_ins, lniveles_largos, estadoMateria)
    End Sub

    ''' <summary>The menu as the designer made it: the process item alone (the items added for the last subject removed).</summary>
    Private Sub Restablece_Menu()
        CM_boton_Der.Items.Clear()
        CM_boton_Der.Items.Add(tsm_menu_proceso)
        tsm_menu_proceso.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The fields of the selected subject that the processes read: its level, area, department and
    ''' type (Busca_Materia_Arreglo_MapaCurricular2), its keys, name and state.
    ''' </summary>
    Private Sub Selecciona_Materia(ByVal clave As String)
        Dim indice As Short = 0
        Dim materia As CBotonMateria = Regresa_ObjMateria(clave, indice)
        If materia Is Nothing Then Exit Sub
        Busca_Materia_Arreglo_MapaCurricular2(clave)
        clave_materia_preinscrita = clave
        clave_materia_inscribir_preinscribir = clave
        materia_preinscrita = Compartida.Busca_Nombre_Materia2(clave, list_materias)
        tipo_materia_preinscrita = materia.Regresa_TipoMateria
        idElectivaLibre = materia.Regresa_Tipo_Electiva_Libre
        estadoMateria = materia.Regresa_EdoMateria
        obj_edo_inscripcion_insertado = materia.Regresa_Edo_Inscripcion
    End Sub

    '####################################################################################
    '   Cambios de estado de los botones
    '####################################################################################

    ''' <summary>
    ''' Gives the subject's button the new state: its image, tooltip and enrolment state. With
    ''' cambiar_clave2 the button changed is that of clave2 (the revalidated subject).
    ''' </summary>
    Private Function Cambia_Edo_Materia_PRE_INS(ByVal edo As EDOMATERIAS, ByVal clave As String, ByVal carrera As String, ByVal nivel As Short, ByVal list_req As ArrayList,
                                                Optional ByVal criterio As TIPOMATERIAS = 0, Optional ByVal es_revalidada As Boolean = False,
                                                Optional ByVal esta_pre_aut As Short = 0, Optional ByVal obj_edo_inscripcion_insertado As EDO_INSCRIPCION = EDO_INSCRIPCION.EN_NINGUNO,
                                                Optional ByVal clave2 As String = "", Optional ByVal cambiar_clave2 As Boolean = False, Optional ByVal str_facultad As String = "",
                                                Optional ByVal lniveles_largos As ArrayList = Nothing, Optional ByVal edoMateriaOriginal As EDOMATERIAS = EDOMATERIAS.SIN_DEFINIR) As Boolean
        Dim indice As Short = 0
        Dim materia As CBotonMateria = Regresa_ObjMateria(If(cambiar_clave2, clave2, clave), indice)
        ' A revalidating subject outside the plan is drawn on the button of the plan subject (clave2).
        If materia Is Nothing AndAlso clave2 <> "" Then materia = Regresa_ObjMateria(clave2, indice)
        If materia Is Nothing Then Return False
        Return Cambia_Edo_Materia(materia, materia.Regresa_Boton.Name, list_req, edo, esta_pre_aut, obj_edo_inscripcion_insertado, If(lniveles_largos, Me.lniveles_largos), edoMateriaOriginal)
    End Function

    ''' <summary>Sets a button's state and redraws it (CBotonMateria.Asigna_Imagen_Boton).</summary>
    Private Function Cambia_Edo_Materia(ByVal materia As CBotonMateria, ByVal clave As String, ByVal list_req As ArrayList, ByVal edo As EDOMATERIAS, ByVal esta_pre_aut As Short,
                                        ByVal edo_inscripcion As EDO_INSCRIPCION, ByVal lniveles As ArrayList, ByVal edoMateriaOriginal As EDOMATERIAS) As Boolean
        Try
            Dim boton As Button = materia.Regresa_Boton
            materia.Asigna_EdoMateria(edo)
            materia.Asigna_Preinscrita_Autorizada(esta_pre_aut)
            If edo_inscripcion <> EDO_INSCRIPCION.EN_NINGUNO Then materia.Asigna_Edo_Inscripcion(edo_inscripcion)
            Dim largo As Boolean = lniveles IsNot Nothing AndAlso lniveles.Contains(materia.Regresa_Nivel)
            boton.BackgroundImage = Nothing
            materia.Asigna_Imagen_Boton(boton, materia.Regresa_Tipo_Materia_Dibujo, edo, materia.Regresa_Nivel, str_clave_grado, esta_pre_aut, materia.Regresa_Edo_Inscripcion,
                                        str_facultad, materia.Regresa_Area, largo, edoMateriaOriginal)
            ToolTip_info.SetToolTip(boton, Compartida.Busca_Nombre_Materia2(clave, list_materias) & vbCrLf & RegresaTextoEstadoMateria(edo))
            If clave = clave_materia_preinscrita Then estadoMateria = edo
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Back to the state the grades give (a request deleted or rejected: the subject is drawn as
    ''' the kardex and lists say, ignoring the request).
    ''' </summary>
    Private Sub Cambia_Edo_MateriaXCalificaciones(ByVal clave As String, ByVal proceso As PROCESO_FINAL_REALIZAR, ByVal edo_defecto As EDOMATERIAS)
        Dim indice As Short = 0
        Dim materia As CBotonMateria = Regresa_ObjMateria(clave, indice)
        If materia Is Nothing Then Exit Sub
        Dim solicitudes As ArrayList = lSolicitudesAutorizaciones
        lSolicitudesAutorizaciones = New ArrayList
        If solicitudes IsNot Nothing Then
            For Each s As SOLICITUDES_AUTORIZACIONES In solicitudes
                If s.claveMateria <> clave Then lSolicitudesAutorizaciones.Add(s)
            Next
        End If
        Dim aut As Short = 0, edo_ins As EDO_INSCRIPCION
        Dim edo As EDOMATERIAS = Regresa_Edo_Materia_Inicial(clave, aut, edo_ins)
        Cambia_Edo_Materia(materia, clave, list_matrequisito, edo, aut, edo_ins, lniveles_largos, edo_defecto)
    End Sub

    ''' <summary>The enrolment state of the subject in the button, its enrolment row (Actualiza_Edo_Inscripcion) and the enrolled list.</summary>
    Private Sub ActualizaMateria_Edo_Inscripcion(ByVal clave As String, ByVal edo_inscripcion As EDO_INSCRIPCION, ByVal edoMateriaOriginal As EDOMATERIAS)
        Dim indice As Short = 0
        Dim materia As CBotonMateria = Regresa_ObjMateria(clave, indice)
        If materia IsNot Nothing Then materia.Asigna_Edo_Inscripcion(edo_inscripcion)
        Dim parametros As List(Of SqlParameter) = Parametros_Materia(clave)
        parametros.Add(New SqlParameter("@edo_inscripcion", SqlDbType.Int) With {.Value = edo_inscripcion})
        Ejecuta_Escalar("Actualiza_Edo_Inscripcion", parametros)
        If list_matinscritas Is Nothing Then Exit Sub
        For i As Integer = 0 To list_matinscritas.Count - 1
            Dim ins As MAT_INSCRITAA = list_matinscritas(i)
            If ins.RegresaMateriaPlanEstudio = clave OrElse ins.RegresaMateriaRevalidada = clave Then
                ins.Asigna_Edo_Inscripcion(edo_inscripcion)
                list_matinscritas(i) = ins
            End If
        Next
    End Sub

    ''' <summary>After enrolling by days/hours: the enrolled subjects drawn as in course, the cancelled ones back to their state.</summary>
    Private Sub Actualiza_Pantalla_Materias_Inscritas(ByVal lInscritas As ArrayList, ByVal edoMateriaOriginal As EDOMATERIAS)
        If lInscritas Is Nothing Then Exit Sub
        For Each ins As MAT_INSCRITAA In lInscritas
            Dim indice As Short = 0
            Dim materia As CBotonMateria = Regresa_ObjMateria(ins.RegresaMateriaPlanEstudio, indice)
            If materia Is Nothing Then Continue For
            If ins.Regresa_Edo_Inscripcion = EDO_INSCRIPCION.INSCRITA Then
                Cambia_Edo_Materia(materia, ins.RegresaMateriaPlanEstudio, list_matrequisito, EDOMATERIAS.CURSANDO, 1, EDO_INSCRIPCION.INSCRITA, lniveles_largos, edoMateriaOriginal)
            ElseIf ins.Regresa_Edo_Inscripcion = EDO_INSCRIPCION.CANCELADA Then
                Cambia_Edo_Materia(materia, ins.RegresaMateriaPlanEstudio, list_matrequisito, EDOMATERIAS.PRE_INSCRITA, 1, EDO_INSCRIPCION.PREINSCRITA, lniveles_largos, edoMateriaOriginal)
            End If
        Next
    End Sub

    ''' <summary>The modality of the enrolled subjects: the one the process pre-enrolled the subject with.</summary>
    Private Function Actualizar_Edo_Lista_Inscritas(ByVal lista As ArrayList, ByVal modalidad As TIPO_MODALIDAD_PRE, ByVal clave As String) As ArrayList
        If lista Is Nothing Then Return New ArrayList
        For i As Integer = 0 To lista.Count - 1
            Dim ins As MAT_INSCRITAA = lista(i)
            If (ins.RegresaMateriaPlanEstudio = clave OrElse ins.RegresaMateriaRevalidada = clave) AndAlso modalidad <> TIPO_MODALIDAD_PRE.NINGUNO Then
                ins.AsignaTipoModalidad(modalidad)
                lista(i) = ins
            End If
        Next
        Return lista
    End Function

    '####################################################################################
    '   Dibujo: tooltips, tamaños y niveles
    '####################################################################################

    ''' <summary>The tooltip of the map: shown at once, kept while the mouse stays.</summary>
    Private Sub Incia_ToolTip(ByVal tool As ToolTip)
        tool.AutomaticDelay = 200
        tool.AutoPopDelay = 10000
        tool.ShowAlways = True
        tool.IsBalloon = False
        tool.ToolTipTitle = ""
    End Sub

    ''' <summary>The title of the tooltip names the process the map is in.</summary>
    Private Sub Asignar_Texto_Tooltip(ByVal tool As ToolTip, ByVal texto As String)
        tool.ToolTipTitle = texto
    End Sub

    ''' <summary>ToolTip_info is owner-drawn: title in bold, then the text.</summary>
    Private Sub ToolTip_info_Draw(ByVal sender As Object, ByVal e As DrawToolTipEventArgs) Handles ToolTip_info.Draw
        e.DrawBackground()
        e.DrawBorder()
        e.DrawText(TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
    End Sub

    ''' <summary>Height of a vertical area label: about 9 pixels a letter, less when many areas share the side.</summary>
    Private Function Ajusta_TamanioxLetras(ByVal num_letras As Short, ByVal num_areas As Short) As Short
        Dim por_letra As Short = If(num_areas < 5, 9S, 7S)
        Return CShort(Math.Max(40, num_letras * por_letra + 10))
    End Function

    ''' <summary>The level a row of the plan is drawn at; faculties with long levels (niveles_largos) draw them once.</summary>
    Private Function Ajusta_NivelxFacultad_de_Materia(ByVal facultad As String, ByVal fila As DataRow) As Short
        Return CShort(fila("nivel"))
    End Function

    ''' <summary>Stores a department's maximum of subjects and lines of knowledge in the list.</summary>
    Private Function Actualiza_Num_MateriasxDepartamento(ByVal lista As ArrayList, ByVal dpto As Short, ByVal maximo As Short, ByVal num_lineas As Short) As ArrayList
        For i As Integer = 0 To lista.Count - 1
            Dim n As NUM_MATXDEP = lista(i)
            If n.departamento = dpto Then
                lista(i) = New NUM_MATXDEP(dpto, maximo, num_lineas)
                Exit For
            End If
        Next
        Return lista
    End Function

    ''' <summary>The plan the revalidation is checked against: the student's last plan when the given one is not valid.</summary>
    Private Function Regresa_Plan_Valido(ByVal plan As Short) As Short
        For Each r As DataRow In DS_datosAlumno.Tables(4).Rows
            If CShort(r("clave_plan_estudios")) = plan Then Return plan
        Next
        Return CShort(int_ultimo_plan)
    End Function

    ''' <summary>
    ''' Leaving the map: the pre-enrolments staff changed (Regresa_Hubo_Cambios_Materias_PreInscritas,
    ''' against those at load) are shown as the map is left. With the window's X an unchanged map
    ''' is left; a changed one asks FormCerrar: save, don't save (the two items of ts_salir) or stay.
    ''' </summary>
    Private Sub FMapaCurricular_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If bandera_cerrar_datos_no_encontrados OrElse e.CloseReason <> CloseReason.UserClosing OrElse str_clave = "" Then Exit Sub
        Dim cambios As String = Regresa_Hubo_Cambios_Materias_PreInscritas(list_mat_preinscritas, list_mat_preinscritas_inicial, hubo_cambios)
        If band_salio_boton Then
            If hubo_cambios = 1 AndAlso Validar_Grupos(str_grupos) Then MessageBox.Show(cambios, "CAMBIOS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If hubo_cambios = 0 Then Exit Sub
        Dim estado As ESTADO_GUARDAR = ESTADO_GUARDAR.REGRESAR
        FCERRAR = New FormCerrar
        FCERRAR.Muestra_Dialogo_Cerrar(estado, True)
        FCERRAR.Dispose()
        FCERRAR = Nothing
        Select Case estado
            Case ESTADO_GUARDAR.GUARDAR
                BeginInvoke(New Action(Sub() Salir_Por(salir_y_guardarToolStripMenuItem)))
            Case ESTADO_GUARDAR.NO_GUARDAR
                BeginInvoke(New Action(Sub() Salir_Por(salir_sin_guardar_ToolStripMenuItem)))
        End Select
        e.Cancel = True
    End Sub

    ''' <summary>Runs an exit item as if chosen from ts_salir; the form stays open when that path does not close it.</summary>
    Private Sub Salir_Por(ByVal opcion As ToolStripMenuItem)
        band_salio_boton = True
        opcion.PerformClick()
        If Not IsDisposed AndAlso Visible Then band_salio_boton = False
    End Sub

End Class
