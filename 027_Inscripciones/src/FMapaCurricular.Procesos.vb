Option Compare Text

Imports System.Data.SqlClient
Imports Compartida.ForAll

''' <summary>
''' The processes the map runs on the right-clicked subject (pre-enrol, drop the pre-enrolment,
''' enrol in a group, change group, drop, request an alta) and the checks they rest on.
''' </summary>
Partial Public Class FMapaCurricular

    Private Sub ts_inscribir_mapa_horario_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ts_inscribir_mapa_horario.Click
        b_inscribirxhoras_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The process chosen in the subject's menu. Called by the menu items and, to choose a group
    ''' for a request without recording anything (noInsertarParaAutorizaciones), by
    ''' FSolicitudAutorizaciones.
    ''' </summary>
    Public Sub tsm_menu_proceso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsm_menu_proceso.Click
        Dim texto As String = If(TypeOf sender Is ToolStripItem, DirectCast(sender, ToolStripItem).Text, "")

        If objFSolicitudAutorizaciones IsNot Nothing AndAlso objFSolicitudAutorizaciones.noInsertarParaAutorizaciones Then
            Dim clave As String = If(claveMateriaSeleccionadaAutorizaciones <> "", claveMateriaSeleccionadaAutorizaciones, clave_materia_inscribir_preinscribir)
            claveGrupoAutorizaciones = Selecciona_Grupo(clave, False, objFSolicitudAutorizaciones)
            Exit Sub
        End If

        If texto = "Ver Horarios" Then
            Selecciona_Grupo(clave_materia_inscribir_preinscribir, True)
            Exit Sub
        ElseIf texto = "DAR DE BAJA" Then
            Baja_Materia()
            Exit Sub
        ElseIf texto.StartsWith("PreInscribir") Then
            PreInscribe_Materia(If(texto.EndsWith("Revalidación"), TIPO_MODALIDAD_PRE.POR_REVALIDACION, If(texto.EndsWith("Equivalencia"), TIPO_MODALIDAD_PRE.EQUIVALENCIA, TIPO_MODALIDAD_PRE.NORMAL)))
            Exit Sub
        End If

        ' With no process the item only opens the request dialog (on its MouseDown).
        If obj_proceso_realizar = -1 Then Exit Sub
        Select Case obj_tipo_proceso
            Case TIPOS_PROCESOS.PREINSCRIBIR
                PreInscribe_Materia(TIPO_MODALIDAD_PRE.NORMAL)
            Case TIPOS_PROCESOS.BAJA
                If obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION Then
                    Elimina_PreInscripcion()
                ElseIf obj_proceso_realizar = PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
                    Solicita_BAJA(obj_proceso_realizar, estadoMateria)
                Else
                    Baja_Materia()
                End If
            Case TIPOS_PROCESOS.INSCRIBIR
                Inscribe_Materia()
            Case TIPOS_PROCESOS.CAMBIO_GRUPO
                Cambia_Grupo()
            Case TIPOS_PROCESOS.SOLICITAR_ALTA
                If obj_proceso_realizar = PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
                    Solicitad_ALTA(obj_proceso_realizar, CShort(str_plan), CShort(generacion), estadoMateria)
                Else
                    Solicita_Alta()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Text of the process item for the subject's state, and the process it will run
    ''' (obj_tipo_proceso) and its final step. "" when nothing can be done on the subject.
    ''' </summary>
    Private Function Mostrar_Mensaje_MenuContextualxUsuario(ByVal edo As EDOMATERIAS, ByVal proceso As PROCESO_REALIZAR, ByVal usuarios As USUARIOS, ByRef mensaje As String,
                                                            ByVal edo_inscripcion As EDO_INSCRIPCION, ByRef proceso_final As PROCESO_FINAL_REALIZAR,
                                                            ByVal item As ToolStripMenuItem, ByVal tipo_inscripcion As PROCESO_FINAL_REALIZAR) As String
        mensaje = ""
        If proceso = PROCESO_REALIZAR.INSCRITO Then
            proceso_final = PROCESO_FINAL_REALIZAR.INSCRIBIR_MATERIAS_ALUMNO
            Select Case edo
                Case EDOMATERIAS.INSCRITA
                    obj_tipo_proceso = TIPOS_PROCESOS.CAMBIO_GRUPO : mensaje = "CAMBIAR DE GRUPO"
                Case EDOMATERIAS.PREINSCRITO_ACEPTADO
                    obj_tipo_proceso = TIPOS_PROCESOS.INSCRIBIR : mensaje = "INSCRIBIR MATERIA"
                Case Else
                    obj_tipo_proceso = TIPOS_PROCESOS.SOLICITAR_ALTA : mensaje = "SOLICITAR ALTA DE MATERIA"
            End Select
        ElseIf proceso = PROCESO_REALIZAR.PREINSCRITO Then
            Select Case edo
                Case EDOMATERIAS.APROBADA_1, EDOMATERIAS.APROBADA_2, EDOMATERIAS.APROBADA_3, EDOMATERIAS.CURSANDO
                    proceso_final = -1
                Case EDOMATERIAS.PRE_INSCRITA
                    proceso_final = PROCESO_FINAL_REALIZAR.VERIFICAR_INS_PRE
                    obj_tipo_proceso = TIPOS_PROCESOS.BAJA : mensaje = "ELIMINAR PRE-INSCRIPCIÓN"
                Case EDOMATERIAS.PENDIENTE
                    proceso_final = PROCESO_FINAL_REALIZAR.SOLICITAR_TRAMITE_ORDINARIO : mensaje = "ELIMINAR SOLICITUD"
                Case Else
                    proceso_final = PROCESO_FINAL_REALIZAR.VERIFICAR_INS_PRE
                    obj_tipo_proceso = TIPOS_PROCESOS.PREINSCRIBIR : mensaje = "PRE-INSCRIBIR MATERIA"
            End Select
        ElseIf proceso = PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
            ' Subjects without attempts are requested (Solicitad_ALTA); an approved request may be
            ' dropped back to requested (Solicita_BAJA).
            proceso_final = PROCESO_FINAL_REALIZAR.INSCRIBIR_MATERIAS_ALUMNO
            If edo_inscripcion = EDO_INSCRIPCION.Aprovada Then
                obj_tipo_proceso = TIPOS_PROCESOS.BAJA : mensaje = "SOLICITAR BAJA"
            ElseIf Not {EDOMATERIAS.APROBADA_1, EDOMATERIAS.APROBADA_2, EDOMATERIAS.APROBADA_3, EDOMATERIAS.CURSANDO, EDOMATERIAS.PENDIENTE}.Contains(edo) AndAlso
                   Not {EDO_INSCRIPCION.SIN_INSCRIBIR, EDO_INSCRIPCION.Solicitada}.Contains(edo_inscripcion) Then
                obj_tipo_proceso = TIPOS_PROCESOS.SOLICITAR_ALTA : mensaje = "SOLICITAR ALTA"
            End If
        End If
        Return mensaje
    End Function

    '####################################################################################
    '   Procesos
    '####################################################################################

    ''' <summary>
    ''' Pre-enrols the selected subject (AlumnosPre_Inscripciones_Inserta11) once its checks pass:
    ''' calendar, level, requisites and attempt. By revalidation or equivalence the subject that
    ''' revalidates it is recorded, under the plan subject (Inserta_lMateriasPre_Inscritas).
    ''' </summary>
    Private Sub PreInscribe_Materia(ByVal modalidad As TIPO_MODALIDAD_PRE)
        Dim clave As String = clave_materia_inscribir_preinscribir
        If Compartida.Esta_PreInscrita(clave, list_mat_preinscritas) Then
            MessageBox.Show("La materia ya se encuentra PRE-INSCRITA", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not Valida_Proceso_Materia() Then Exit Sub
        ' By revalidation or equivalence the subject recorded is the one that revalidates the plan subject.
        Dim clave_preinscribir As String = clave
        If modalidad <> TIPO_MODALIDAD_PRE.NORMAL Then
            clave_preinscribir = Busca_Materia_Revalida(modalidad)
            If clave_preinscribir = "" Then Exit Sub
        End If
        Dim oportunidad As Integer = Compartida.Inicia_Calculo_Numero_Oportunidad(str_clave, clave, str_carrera, CShort(str_plan), CShort(generacion), SqlConnection)
        If oportunidad < 0 AndAlso Not Validar_Numero_Oportunidad2(OPCION_PREINSCRIPCION.AUTORIZACION) Then Exit Sub
        If oportunidad < 0 Then oportunidad = 3
        Dim id_consejo As Long = 0
        For Each c As INSCRIPCIONXCONSEJO In lInscripcionXConsejoLocal
            If c.RegresaClaveMateria = clave Then id_consejo = c.RegresaId
        Next
        Dim proceso_calendario As PROCESO_CALENDARIO = Compartida.RetornaProcesoCalendarioActual(SqlConnection, Date.Today)
        If Not C_SQL.AlumnosPre_Inscripciones_Inserta_BD(str_clave, clave_preinscribir, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_grupos & " " & str_usuario, SqlConnection, Date.Now,
                                                         modalidad, True, nivel_preinscrita, CShort(tipo_materia_preinscrita), EDO_INSCRIPCION.PREINSCRITA, CShort(oportunidad), "X"c,
                                                         CShort(generacion), CShort(str_plan), str_carrera, str_usuario, LOGAPLICACION.AUTORIZACIONES, TIPOS_PROCESOS.PREINSCRIBIR,
                                                         Compartida.RetornaLogTramite(proceso_calendario), LOGPROCESO.AUTORIZACION_ALUMNOS, proceso_calendario, idElectivaLibre, clave,
                                                         Compartida.RegresaTablaParam(New ArrayList), id_consejo) Then Exit Sub
        list_mat_preinscritas.Add(New MAT_PRE_INSCRITAA(clave_preinscribir, clave_preinscribir, modalidad, 0, CShort(oportunidad), idElectivaLibre, area))
        Inserta_lMateriasPre_Inscritas(list_mat_preinscritas, CShort(list_mat_preinscritas.Count - 1), clave, 0)
        list_mat_preinscritasxsesion.Add(clave)
        Cambia_Edo_Materia_PRE_INS(EDOMATERIAS.PRE_INSCRITA, clave, str_carrera, nivel_preinscrita, list_matrequisito, tipo_materia_preinscrita,
                                   obj_edo_inscripcion_insertado:=EDO_INSCRIPCION.PREINSCRITA, str_facultad:=str_facultad, edoMateriaOriginal:=estadoMateria)
    End Sub

    ''' <summary>
    ''' The subject that revalidates the selected plan subject: by revalidation, those authorized for
    ''' the period (FRevalidacionesVarias); by equivalence, the plan's revalidations
    ''' (BuscarMateriaRevalidacionOAutorizacion). The first valid for a pre-enrolment
    ''' (ValidarRevalidacionParaPreinscripcion) is taken, unless it already revalidates another
    ''' pre-enrolled subject (Regresar_Materia_Tambien_Revalida). "" with a message when none is.
    ''' </summary>
    Private Function Busca_Materia_Revalida(ByVal modalidad As TIPO_MODALIDAD_PRE) As String
        Dim encontro As Boolean = False, confirma As Boolean = False, cadena As Boolean = False, electiva As Boolean = False, mostrar As Boolean = True
        Dim msgError As String = "", rpe As String = "", revalidadas As ArrayList = Nothing
        Dim opcion As OPCION_PREINSCRIPCION = If(modalidad = TIPO_MODALIDAD_PRE.POR_REVALIDACION, OPCION_PREINSCRIPCION.AUTORIZACION, OPCION_PREINSCRIPCION.COMPLEMENTO)
        If BuscarMateriaRevalidacionOAutorizacion(int_ultimo_plan, encontro, modalidad, area, RETURN_FUNCTION.EDO_GRADO_ACTUAL, obj_proceso_final_realizar, confirma, cadena,
                                                  False, electiva, Nothing, msgError, True, mostrar, rpe, opcion, revalidadas) AndAlso encontro Then
            For Each rev As MAT_REV_USADAA In revalidadas
                If Not ValidarRevalidacionParaPreinscripcion(rev) Then Continue For
                Dim mensaje As String = Regresar_Materia_Tambien_Revalida(Regresa_Materias_Revalidadas_Por(rev.Clave), rev.Clave)
                If mensaje <> "" Then
                    MessageBox.Show(mensaje, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return ""
                End If
                Return rev.Clave
            Next
        End If
        MessageBox.Show("La materia " & materia_preinscrita & " no tiene " & If(opcion = OPCION_PREINSCRIPCION.AUTORIZACION, "REVALIDACIÓN autorizada", "EQUIVALENCIA") &
                        " con que PRE-INSCRIBIRSE", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return ""
    End Function

    ''' <summary>
    ''' The plan subjects a subject taken revalidates (the plan's revalidations and its pre-enrolments)
    ''' as Regresar_Materia_Tambien_Revalida reads them: X the plan subject, Width its state, Height
    ''' the subject taken.
    ''' </summary>
    Private Function Regresa_Materias_Revalidadas_Por(ByVal clave As String) As ArrayList
        Dim planes As New List(Of String)
        For Each rev As MAT_REVALIDADAA In list_matrevalidadas
            If rev.MateriaLlevada = clave Then planes.Add(rev.MateriaRevalidada)
        Next
        For Each pre As MAT_PRE_INSCRITAA In list_mat_preinscritas
            If pre.ClaveMateria = clave Then planes.Add(pre.ClaveMateriaPlan)
        Next
        Dim lista As New ArrayList
        For Each plan As String In planes
            Dim indice As Short = 0
            Dim materia As CBotonMateria = Regresa_ObjMateria(plan, indice)
            lista.Add(New Rectangle(CInt(plan), 0, If(materia Is Nothing, 0, CInt(materia.Regresa_EdoMateria)), CInt(clave)))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Deletes the selected subject's pre-enrolment (Elimina_PreInscripcion_Alumno; by revalidation, that of
    ''' the subject recorded under it) and redraws it as the kardex says.
    ''' </summary>
    Private Sub Elimina_PreInscripcion()
        Dim clave As String = clave_materia_inscribir_preinscribir
        Dim clave_preinscrita As String = clave
        For Each pre As MAT_PRE_INSCRITAA In list_mat_preinscritas
            If pre.ClaveMateriaPlan = clave Then clave_preinscrita = pre.ClaveMateria
        Next
        If Ejecuta_Escalar("Elimina_PreInscripcion_Alumno", Parametros_Materia(clave_preinscrita)) <> 1 Then
            MessageBox.Show("Ocurrió un error al eliminar la PRE-INSCRIPCIÓN", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For i As Integer = list_mat_preinscritas.Count - 1 To 0 Step -1
            If CType(list_mat_preinscritas(i), MAT_PRE_INSCRITAA).ClaveMateria = clave_preinscrita Then list_mat_preinscritas.RemoveAt(i)
        Next
        Cambia_Edo_MateriaXCalificaciones(clave, -1, EDOMATERIAS.SIN_DEFINIR)
        If clave_preinscrita <> clave Then Cambia_Edo_MateriaXCalificaciones(clave_preinscrita, -1, EDOMATERIAS.SIN_DEFINIR)
    End Sub

    ''' <summary>
    ''' Enrols the pre-enrolled subject in the group the student chooses (Inscribe_Materia_Alumno), with
    ''' the modality and attempt of its pre-enrolment or, where that has none, the next attempt (017). A
    ''' subject pre-enrolled by revalidation is enrolled under the subject that revalidates it
    ''' (Inserta_Inscripcion_Materia_Revalidada), recorded against the plan subject.
    ''' </summary>
    Private Sub Inscribe_Materia()
        Dim clave As String = clave_materia_inscribir_preinscribir
        If Not Valida_Proceso_Materia() Then Exit Sub
        Dim clave_inscribir As String = clave, modalidad As TIPO_MODALIDAD_PRE = TIPO_MODALIDAD_PRE.NORMAL, autorizada As Short = 0, oportunidad As Short = 0
        If Regresa_Clave_Modalidad_Autorizada_Materia_Inscribir(obj_proceso_realizar, list_mat_preinscritas, clave, clave_inscribir, modalidad, autorizada, oportunidad,
                                                                CShort(generacion), idElectivaLibre) = -1 Then Exit Sub
        Dim grupo As String = Selecciona_Grupo(clave_inscribir, False)
        If grupo = "" Then Exit Sub
        Dim msgError As String = ""
        If Verifica_GrupoInscrito_BD(clave_inscribir, msgError, SqlConnection, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_carrera, str_plan, CShort(generacion), grupo) Then
            MessageBox.Show("La materia ya se encuentra inscrita", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim parametros As List(Of SqlParameter) = Parametros_Materia(clave_inscribir)
        parametros.Add(New SqlParameter("@clave_grupo", SqlDbType.Char, 3) With {.Value = grupo})
        parametros.Add(New SqlParameter("@tipo_modalidad", SqlDbType.Int) With {.Value = modalidad})
        parametros.Add(New SqlParameter("@usuario", SqlDbType.VarChar, 50) With {.Value = str_usuario})
        parametros.Add(New SqlParameter("@num_oportunidad", SqlDbType.Int) With {.Value = oportunidad})
        parametros.Add(New SqlParameter("@clave_materia_plan", SqlDbType.Int) With {.Value = CInt(clave)})
        Select Case Ejecuta_Escalar("Inscribe_Materia_Alumno", parametros)
            Case 1
                obj_tipo_proceso = TIPOS_PROCESOS.INSCRIBIR
                If clave_inscribir <> clave Then
                    Compartida.Inserta_lMatRevalidadas_Encontradas(clave_inscribir, clave, EDOMATERIAS.REVALIDADAS_SIN_AUTORIZAR, list_mat_revalidadas_encontrada,
                                                                   CShort(tipo_materia_preinscrita), CShort(int_ultimo_plan), False)
                    Inserta_Inscripcion_Materia_Revalidada(list_mat_revalidadas_encontrada, clave, modalidad, nivel_preinscrita, tipo_materia_preinscrita, EDOMATERIAS.CURSANDO, grupo,
                                                           estadoMateria, autorizada, list_mat_preinscritas, list_matinscritas, EDO_INSCRIPCION.INSCRITA, clave, False, TIPOS_PROCESOS.INSCRIBIR)
                    Exit Sub
                End If
                Compartida.Inserta_materia_lMaterias_Inscritas(clave, list_matinscritas, list_mat_preinscritas, TIPOS_PROCESOS.INSCRIBIR, list_mat_revalidadas_encontrada, "", grupo)
                Cambia_Edo_Materia_PRE_INS(EDOMATERIAS.CURSANDO, clave, str_carrera, nivel_preinscrita, list_matrequisito, tipo_materia_preinscrita, esta_pre_aut:=1,
                                           obj_edo_inscripcion_insertado:=EDO_INSCRIPCION.INSCRITA, str_facultad:=str_facultad, edoMateriaOriginal:=estadoMateria)
            Case 2
                MessageBox.Show("El grupo " & grupo & " está LLENO", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case Else
                MessageBox.Show("Ocurrió un error al inscribir la materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Sub

    ''' <summary>Moves the enrolled subject to another group with room (Actualiza_GrupoInscrito).</summary>
    Private Sub Cambia_Grupo()
        Dim clave As String = clave_materia_inscribir_preinscribir
        grupoOriginal = RegresaClaveGrupoInscrito(clave, list_matinscritas)
        Dim grupo As String = Selecciona_Grupo(clave, False)
        If grupo = "" OrElse grupo = grupoOriginal Then Exit Sub
        Dim msgError As String = ""
        If Not Actualiza_GrupoInscrito_BD(clave, msgError, SqlConnection, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_carrera, str_plan, CShort(generacion), grupo) Then
            MessageBox.Show(If(msgError = "", "El grupo " & grupo & " está LLENO", msgError), "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        For i As Integer = 0 To list_matinscritas.Count - 1
            Dim ins As MAT_INSCRITAA = list_matinscritas(i)
            If ins.RegresaMateriaPlanEstudio = clave OrElse ins.RegresaMateriaRevalidada = clave Then
                list_matinscritas(i) = New MAT_INSCRITAA(ins.RegresaMateriaPlanEstudio, ins.Regresa_Oportunidad, ins.RegresaMateriaRevalidada, ins.RegresaTipoModalidad, ins.Regresa_Nivel,
                                                         ins.Regresa_TipoMateria_PreInscrita, ins.Regresa_Edo_Inscripcion, ins.Regresa_Paquete, grupo, ins.Regresa_ClaveTipoMateria)
            End If
        Next
        MessageBox.Show("Se cambió al grupo " & grupo, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Drops the enrolled subject (Baja_Materia_Alumno); it goes back to pre-enrolled.</summary>
    Private Sub Baja_Materia()
        Dim clave As String = clave_materia_inscribir_preinscribir
        If Ejecuta_Escalar("Baja_Materia_Alumno", Parametros_Materia(clave)) <> 1 Then
            MessageBox.Show("Ocurrió un error al dar de baja la materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        list_matinscritas = Compartida.Cambiar_Edo_Inscripcion_List_Mat_Inscritas(list_matinscritas, clave, TIPOS_PROCESOS.BAJA, clave_materia_preinscrita, list_mat_revalidadas_encontrada)
        Cambia_Edo_MateriaXCalificaciones(clave, -1, EDOMATERIAS.SIN_DEFINIR)
    End Sub

    ''' <summary>Requests the alta of a subject not pre-enrolled (Inserta_inscripcion_Solicitada2); it is drawn as pending.</summary>
    Private Sub Solicita_Alta()
        Dim clave As String = clave_materia_inscribir_preinscribir
        If Not Valida_Proceso_Materia() Then Exit Sub
        If Not C_SQL.Inserta_inscripcion_Solicitada_BD(str_clave, clave, "000", cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_carrera, 0,
                                                      BuscaTipoModalidadPreInscripcion(clave), SqlConnection, EDO_INSCRIPCION.SIN_INSCRIBIR, CShort(str_plan), CShort(generacion)) Then Exit Sub
        MessageBox.Show("La Materia fué Solicitada como Alta", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        obj_tipo_proceso = TIPOS_PROCESOS.SOLICITAR_ALTA
        Compartida.Inserta_materia_lMaterias_Inscritas(clave, list_matinscritas, list_mat_preinscritas, TIPOS_PROCESOS.SOLICITAR_ALTA, list_mat_revalidadas_encontrada)
        list_mat_solicita_alta.Add(clave)
        Cambia_Edo_Materia_PRE_INS(EDOMATERIAS.PENDIENTE, clave, str_carrera, nivel_preinscrita, list_matrequisito, tipo_materia_preinscrita,
                                   obj_edo_inscripcion_insertado:=EDO_INSCRIPCION.Solicitada, str_facultad:=str_facultad, edoMateriaOriginal:=estadoMateria)
    End Sub

    ''' <summary>
    ''' The groups of the subject in the inscription period (Consulta_Grupos_Materia) in FGrupos;
    ''' only_ver just shows them. A full group is taken for a request (the dialog records it as
    ''' saturated) or when the student's authorized request was for it (Amplia_Grupo_Saturado);
    ''' otherwise it is refused. "" when none is chosen.
    ''' </summary>
    Private Function Selecciona_Grupo(ByVal clave As String, ByVal solo_ver As Boolean, Optional ByVal solicitud As FSolicitudAutorizaciones = Nothing) As String
        Dim p As New List(Of SqlParameter) From {
            New SqlParameter("@clave_materia", SqlDbType.Int) With {.Value = CInt(clave)},
            New SqlParameter("@ciclo", SqlDbType.Char, 9) With {.Value = cicloEscolarInscripcion.Ciclo},
            New SqlParameter("@periodo", SqlDbType.Char, 2) With {.Value = cicloEscolarInscripcion.Periodo}}
        Dim dt As DataTable = Llena_DataSet("Consulta_Grupos_Materia", p.ToArray()).Tables(0)
        If dt.Rows.Count = 0 Then
            MessageBox.Show("No hay grupos abiertos de la materia", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return ""
        End If
        Dim dlg As New FGrupos
        dlg.Text = Compartida.Busca_Nombre_Materia2(clave, list_materias)
        dlg.Carga_Grupos(dt.Rows)
        Dim grupo As String = dlg.Muestra_Dialogo()
        dlg.Dispose()
        If solo_ver OrElse grupo = "" Then Return ""
        Dim fila() As DataRow = dt.Select("clave_grupo = '" & grupo.Replace("'", "") & "'")
        If fila.Length > 0 AndAlso CInt(fila(0)("inscritos")) >= CInt(fila(0)("cupo")) Then
            If solicitud IsNot Nothing Then
                solicitud.grupoSaturado = True
            ElseIf Not Amplia_Grupo_Saturado(clave, grupo) Then
                MessageBox.Show("El grupo " & grupo & " está LLENO", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return ""
            End If
        End If
        Return grupo
    End Function

    ''' <summary>
    ''' True when the full group grew by one place (ValidaIncrementaCapacidadesGrupo_BD, common when
    ''' the group's subject is of another career: Buscar_Carrera_Plan_BD) because the student's
    ''' request for that group was authorized (RegresaNumeroAutorizacionesxMateria) and was made
    ''' for it saturated (ValidaRequisitoAmpliarGrupo).
    ''' </summary>
    Private Function Amplia_Grupo_Saturado(ByVal clave As String, ByVal grupo As String) As Boolean
        Dim del_grupo As DataTable = New DataView(Consulta_Solicitudes(), "clave_Grupo = '" & grupo.Replace("'", "") & "'", "", DataViewRowState.CurrentRows).ToTable()
        If RegresaNumeroAutorizacionesxMateria(del_grupo, clave_materia_preinscrita, clave, False, New ArrayList) = 0 OrElse
           Not ValidaRequisitoAmpliarGrupo(del_grupo, clave_materia_preinscrita, clave) Then Return False
        Dim msgError As String = "", carrera As String = str_carrera, plan As String = str_plan
        Buscar_Carrera_Plan_BD(clave, grupo, msgError, SqlConnection, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, carrera, plan)
        msgError = ""
        If ValidaIncrementaCapacidadesGrupo_BD(clave, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, SqlConnection, grupo, msgError, carrera, carrera <> str_carrera) Then Return True
        If msgError <> "" Then MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ''' <summary>The keys of the student, period and subject every process procedure takes.</summary>
    Private Function Parametros_Materia(ByVal clave As String) As List(Of SqlParameter)
        Return New List(Of SqlParameter) From {
            New SqlParameter("@clave_unica", SqlDbType.Int) With {.Value = CInt(str_clave)},
            New SqlParameter("@clave_materia", SqlDbType.Int) With {.Value = CInt(clave)},
            New SqlParameter("@ciclo", SqlDbType.Char, 9) With {.Value = cicloEscolarInscripcion.Ciclo},
            New SqlParameter("@periodo", SqlDbType.Char, 2) With {.Value = cicloEscolarInscripcion.Periodo},
            New SqlParameter("@carrera", SqlDbType.Char, 3) With {.Value = str_carrera},
            New SqlParameter("@plan", SqlDbType.Int) With {.Value = CInt(str_plan)},
            New SqlParameter("@generacion", SqlDbType.Int) With {.Value = generacion}}
    End Function

    ''' <summary>First cell of a procedure's result; -1 on an error.</summary>
    Private Function Ejecuta_Escalar(ByVal procedimiento As String, ByVal parametros As List(Of SqlParameter)) As Integer
        Try
            Dim ds As DataSet = Llena_DataSet(procedimiento, parametros.ToArray())
            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return -1
            Return CInt(ds.Tables(0).Rows(0)(0))
        Catch ex As Exception
            Return -1
        End Try
    End Function

    '####################################################################################
    '   Validaciones
    '####################################################################################

    ''' <summary>
    ''' The checks before a process on the selected subject: the student's own processes only
    ''' inside the calendar, a subject of the last level (030: its credits), its requisites and a
    ''' service-social pre-enrolment.
    ''' </summary>
    Private Function Valida_Proceso_Materia() As Boolean
        If aplicacion_alumnos AndAlso (dtCalendario Is Nothing OrElse dtCalendario.Rows.Count = 0) Then
            MessageBox.Show("El proceso está FUERA DEL CALENDARIO", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim mostrar_mensaje As Boolean = False, mensaje As String = ""
        If Not OBJ_ULTIMO_NIVEL.Es_Ultimo_Nivel2(nivel_preinscrita, str_carrera, clave_materia_inscribir_preinscribir, str_clave, CShort(str_plan), cicloEscolarInscripcion.Ciclo,
                                                 cicloEscolarInscripcion.Periodo, If(obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION, Valida_Ultimo_Nivel.UltimoNivel.PROCESO_FINAL_REALIZAR.I_PRE_INSCRIPCION,
                                                 Valida_Ultimo_Nivel.UltimoNivel.PROCESO_FINAL_REALIZAR.I_INSCRIPCION), mostrar_mensaje, str_facultad, SqlConnection, False, mensaje,
                                                 CShort(generacion), lInscripcionXConsejoLocal) Then
            If mostrar_mensaje Then MessageBox.Show(mensaje, "ULTIMO NIVEL", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' The subject's level against the level the student goes to (034), then its requisites, the
        ' council's authorization or, for staff, an authorization or revalidation in their place.
        Dim valida_nivel As VALIDA_NIVEL_PLAN_ESTUDIO = Regresa_VALIDA_NIVEL_PLAN_ESTUDIO(str_clave_grado, str_carrera, cicloEscolarInscripcion, periodo_lectivo, CShort(str_plan),
                                                                                         CShort(int_ultimo_plan), clave_materia_preinscrita, DS_datosAlumno.Tables(1),
                                                                                         DS_datosAlumno.Tables(4), DT_Ingles, Nothing, False, nivel_preinscrita, str_facultad,
                                                                                         Nothing, 0, 0, nivelxGeneracion, CShort(generacion))
        Dim modalidad As TIPO_MODALIDAD_PRE = TIPO_MODALIDAD_PRE.NINGUNO, msg_autorizacion As String = "", abrira_plan As Boolean = False
        Dim casos2013 As CASOS_2013 = CASOS_2013.NINGUNO, aplico_corte As Boolean = False, mostrar_msg_rev As Boolean = False, rpe_autoriza As String = ""
        If Not Validar_Inscripcion_Materia(False, modalidad, valida_nivel, False, obj_proceso_final_realizar, msg_autorizacion, False, OPCION_PREINSCRIPCION.COMPLEMENTO,
                                           abrira_plan, CASO_ALUMNO_ADELANTADO.NINGUNO, "", materia_preinscrita, casos2013, aplico_corte, False, mostrar_msg_rev, rpe_autoriza) Then
            Return False
        End If
        Return Not Validar_Pre_Inscrito_Servicio_Social(obj_proceso_realizar, nivel_preinscrita, DS_datosAlumno.Tables(12))
    End Function

    ''' <summary>
    ''' True when every requisite of the subject (table 2 of the student's data) is approved in
    ''' the map; list_matrequisito gets the missing ones.
    ''' </summary>
    Private Function BuscaTodas_MateriasRequisito_Aprobadas(ByVal clave As String) As Boolean
        list_matrequisito = New ArrayList
        For Each r As DataRow In DS_datosAlumno.Tables(2).Select("clave_materia = " & CInt(clave))
            Dim requisito As String = r("clave_materia_requisito").ToString()
            If Not Existe_MateriaRequisito_Aprobada(requisito) Then
                list_matrequisito.Add(New MAT_REGRESAR(requisito, Compartida.Busca_Nombre_Materia2(requisito, list_materias)))
            End If
        Next
        Return list_matrequisito.Count = 0
    End Function

    ''' <summary>True when the subject is approved in the map (any attempt) or in the kardex.</summary>
    Private Function Existe_MateriaRequisito_Aprobada(ByVal clave As String) As Boolean
        Dim indice As Short = 0
        Dim materia As CBotonMateria = Regresa_ObjMateria(clave, indice)
        If materia IsNot Nothing Then
            Select Case materia.Regresa_EdoMateria
                Case EDOMATERIAS.APROBADA_1, EDOMATERIAS.APROBADA_2, EDOMATERIAS.APROBADA_3 : Return True
            End Select
        End If
        Return DS_kardex.Tables(0).Select("clave_materia = " & CInt(clave) & " AND estado_materia = 'A'").Length > 0
    End Function

    ''' <summary>Shows the requisites the subject lacks (list of MAT_REGRESAR).</summary>
    Private Sub Mostrar_Materias_Requisito_Faltantes(ByVal lista As ArrayList, ByRef tiene_requisitos As Boolean, ByVal valida_nivel As VALIDA_NIVEL_PLAN_ESTUDIO,
                                                     ByVal aplicoCorte As Boolean, ByVal lConsejo As ArrayList, ByVal proceso As PROCESO_REALIZAR, ByVal requisitosValidados As Boolean)
        tiene_requisitos = lista IsNot Nothing AndAlso lista.Count > 0
        If Not tiene_requisitos OrElse requisitosValidados Then Exit Sub
        MessageBox.Show(Regresa_Materias_Faltantes_o_Nuevas(lista, "Faltan las materias requisito:"), "REQUISITOS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' The requisite and level check of Validar_Inscripcion_Materia: True when the requisites are
    ''' approved and the level is the student's, or when the council authorized the subject
    ''' (rpeAutoriza, set by Valida_Existe_Autorizacion). Otherwise staff may register an
    ''' authorization or revalidation in its place (ValidaDerechoAutorizacion, then
    ''' FRevalidacionesVarias); missing requisites are left to the caller's list (bandera_valida);
    ''' a subject above the level goes to the revalidation dialog where the rules give the right to
    ''' it, and is refused otherwise.
    ''' </summary>
    Private Function Valida_Requistos_Materia(ByRef lista As ArrayList, ByVal valida_nivel As VALIDA_NIVEL_PLAN_ESTUDIO, ByRef modalidad As TIPO_MODALIDAD_PRE, ByRef bandera_valida As Boolean,
                                              ByVal proceso_final As PROCESO_FINAL_REALIZAR, ByVal responsable As Boolean, ByVal a1 As Object, ByVal a2 As Object, ByVal aplicoCorte As Boolean,
                                              ByRef tiene_requisitos As Boolean, ByRef msg_autorizacion As String, ByVal mostro_mensaje As Boolean, ByVal opcion As OPCION_PREINSCRIPCION,
                                              ByRef lista_rev As ArrayList, ByRef abrira_plan As Boolean, ByVal caso_regular As Boolean, ByVal caso_adelantado As CASO_ALUMNO_ADELANTADO,
                                              ByVal cadenaProceso As String, ByVal nombreMateria As String, ByVal casos2013 As CASOS_2013, ByVal esIngles As Boolean,
                                              ByRef mostrarMsgRev As Boolean, ByVal caso_rev As CASOS_REVALIDACIONES_AUTORIZACIONES, ByRef rpeAutoriza As String) As Boolean
        Dim requisitos As Boolean = BuscaTodas_MateriasRequisito_Aprobadas(clave_materia_preinscrita)
        Dim nivel_valido As Boolean = valida_nivel <> VALIDA_NIVEL_PLAN_ESTUDIO.CAE_NIVEL_DIFERENTE
        lista = list_matrequisito
        tiene_requisitos = Not requisitos
        bandera_valida = False
        If (requisitos AndAlso nivel_valido) OrElse rpeAutoriza <> "" Then Return True
        Dim tipo_plan As AutorizacionesMaterias.FAutoriza.TIPO_PLAN = If(bandera_ultimo_plan, AutorizacionesMaterias.FAutoriza.TIPO_PLAN.TEMPORAL, AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO)
        Dim abrir As Boolean
        If ValidaDerechoAutorizacion(mostro_mensaje, valida_nivel) Then
            Dim aplica_ultimo As Boolean = False, ultimo_plan As Short = CShort(int_ultimo_plan)
            abrir = CasoEspecialMateriasPlanesAntiguos(lista, tiene_requisitos, valida_nivel, aplicoCorte, aplica_ultimo, True, ultimo_plan, tipo_plan, requisitos) = CASO_ESPECIAL.SEGUIR
        ElseIf Not requisitos Then
            bandera_valida = True
            Return False
        Else
            abrir = ValidaDerechoAutorizacionConRevalidacion(tipo_plan, estadoMateria, valida_nivel, aplicoCorte, False) OrElse
                    ValidaDerechoAutorizacionOtroCaso(opcion, casos2013, "", True, valida_nivel, requisitos) OrElse
                    Validar_Materia_Mostrara_Dlg_Seleccionar_Revalidaciones(tipo_plan, aplicoCorte, valida_nivel, nivel_valido, tiene_requisitos)
            If Not abrir Then
                MessageBox.Show("La materia " & nombreMateria & " NO corresponde a tu NIVEL en el Plan de Estudios." & vbCrLf &
                                "Es necesaria la autorización del CONSEJO TÉCNICO.", "NIVEL", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        If abrir Then
            LLamarRevalidacionesVarias(str_grupos, SqlConnection, str_clave, CType(tipo_plan, AutorizacionesMaterias.FRevalidacionesVarias.TIPO_PLAN), CShort(int_ultimo_plan),
                                       str_carrera, area_especializacion, cicloEscolarInscripcion, clave_materia_preinscrita, nombreMateria, nivel_preinscrita.ToString(),
                                       CType(estadoMateria, AutorizacionesMaterias.FRevalidacionesVarias.EDOMATERIA),
                                       CType(valida_nivel, AutorizacionesMaterias.FRevalidacionesVarias.VALIDA_NIVEL_PLAN_ESTUDIO), tiene_requisitos, nivel_valido, aplicoCorte,
                                       CShort(generacion), str_plan, esIngles, str_clave_grado)
        End If
        Return False
    End Function

    ''' <summary>Council authorization of the selected subject (ForAll.Existe_Autorizacion_Revalidacion); sets rpeAutoriza.</summary>
    Private Function Valida_Existe_Autorizacion(ByVal aplicoCorte As Boolean, ByRef msgNumeroOportunidad As String, ByRef casos2013 As CASOS_2013, ByRef casoRegular As Boolean,
                                                ByRef esPasante As Boolean, ByRef rpeAutoriza As String, ByVal esUnica As Boolean, ByVal valida_nivel As VALIDA_NIVEL_PLAN_ESTUDIO) As Boolean
        Dim modalidad As TIPO_MODALIDAD_PRE = TIPO_MODALIDAD_PRE.NINGUNO
        Compartida.Existe_Autorizacion_Revalidacion(SqlConnection, cicloEscolarInscripcion, str_carrera, CShort(str_plan), CShort(generacion), str_clave, clave_materia_preinscrita,
                                                    modalidad, msgNumeroOportunidad, lInscripcionXConsejoLocal, list_materias, rpeAutoriza)
        casoRegular = Busca_Estado_Alumno() = "R"
        Return rpeAutoriza <> ""
    End Function

    ''' <summary>
    ''' Third attempt: True when the technical council authorized the subject, with its modality
    ''' in tipo_modalidad; else mostrar_mensaje says why.
    ''' </summary>
    Private Function Buscar_Autorizacion_Tablas(ByRef mostrar_mensaje As String, ByRef bandera_msg As Boolean, ByRef aplico_corte As Boolean, ByRef mensaje As String, ByRef msg_aux As String,
                                                ByRef tipo_modalidad As TIPO_MODALIDAD_PRE, ByVal clave As String, ByVal tercera_oportunidad As Boolean, ByVal opcion As OPCION_PREINSCRIPCION,
                                                ByVal mostrar As Boolean, ByVal nivel As Short, ByVal ultimo_plan As Integer) As Boolean
        Dim rpe As String = ""
        Compartida.Existe_Autorizacion_Revalidacion(SqlConnection, cicloEscolarInscripcion, str_carrera, CShort(str_plan), CShort(generacion), str_clave, clave,
                                                    tipo_modalidad, mensaje, lInscripcionXConsejoLocal, list_materias, rpe)
        If rpe <> "" OrElse tipo_modalidad <> TIPO_MODALIDAD_PRE.NINGUNO Then
            cadena_autorizada = rpe
            Return True
        End If
        If mensaje <> "" Then
            mostrar_mensaje = mensaje
        ElseIf tercera_oportunidad Then
            mostrar_mensaje = "No se puede inscribir la materia por 3RA. VEZ." & vbCrLf & "Es necesaria la autorización del CONSEJO TÉCNICO."
        End If
        bandera_msg = mostrar_mensaje <> ""
        Return False
    End Function

    ''' <summary>The modality the subject was pre-enrolled with; NORMAL when it was not.</summary>
    Private Function BuscaTipoModalidadPreInscripcion(ByVal clave As String) As Integer
        If list_mat_preinscritas IsNot Nothing Then
            For Each pre As MAT_PRE_INSCRITAA In list_mat_preinscritas
                If pre.ClaveMateria = clave OrElse pre.ClaveMateriaPlan = clave Then Return pre.ModalidadPreinscripcion
            Next
        End If
        Return TIPO_MODALIDAD_PRE.NORMAL
    End Function

    ''' <summary>
    ''' Whether leaving a pre-enrolment records "kardex reviewed": for the student and the staff who
    ''' pre-enrol; the computing group (grupo-computacion) only leaves.
    ''' </summary>
    Private Function Valida_Grupo_PreInscribir(ByVal grupos As String) As Boolean
        Return Not grupos.Contains("grupo-computacion")
    End Function

    ''' <summary>The groups allowed to authorize.</summary>
    Private Function Es_Grupo_Valido_Autorizacion(ByVal grupos As String) As Boolean
        Return grupos.Contains("supervisoresescolarvisual") OrElse grupos.Contains("grupo-computacion") OrElse grupos.Contains("coordinadoresposgrado") OrElse grupos.Contains("coordinadores-licenciatura")
    End Function

    ''' <summary>True when the subject has a request in the list of authorization requests.</summary>
    Private Function Esta_lSolicitudesAutorizaciones(ByVal clave As String, ByVal lista As ArrayList) As Boolean
        If lista Is Nothing Then Return False
        For Each s As SOLICITUDES_AUTORIZACIONES In lista
            If s.claveMateria = clave OrElse s.claveMateriaSolicitud = clave Then Return True
        Next
        Return False
    End Function

    ''' <summary>States of a plan subject that let a revalidation found for it be recorded.</summary>
    Private Function Valida_EdoMateria_Insertar_ListaRevalidaciones(ByVal edo As EDOMATERIAS) As PROCESOMATERIA
        Select Case edo
            Case EDOMATERIAS.APROBADA_1, EDOMATERIAS.APROBADA_2, EDOMATERIAS.APROBADA_3, EDOMATERIAS.CURSANDO, EDOMATERIAS.PRE_INSCRITA
                Return PROCESOMATERIA.NO_INSERTAR
        End Select
        Return PROCESOMATERIA.INSERTAR
    End Function

    ''' <summary>"" when the revalidated subject can be taken normally; else why not (already approved or enrolled).</summary>
    Private Function Es_Materia_RevalidadaNormal_Valida2(ByVal clave As String) As String
        Dim indice As Short = 0
        Dim materia As CBotonMateria = Regresa_ObjMateria(clave, indice)
        If materia Is Nothing Then Return ""
        If Valida_EdoMateria_Insertar_ListaRevalidaciones(materia.Regresa_EdoMateria) = PROCESOMATERIA.NO_INSERTAR Then
            Return "La materia " & Compartida.Busca_Nombre_Materia2(clave, list_materias) & " ya fue " & RegresaTextoEstadoMateria(materia.Regresa_EdoMateria)
        End If
        Return ""
    End Function

    ''' <summary>Whether a revalidation may be chosen for the subject: not for an approved or in-course subject.</summary>
    Private Function Es_Permitido_Elegir_Revalidacion(ByVal tipo_plan As AutorizacionesMaterias.FAutoriza.TIPO_PLAN, ByVal edo As EDOMATERIAS, ByVal clave As String,
                                                      ByVal valida_nivel As VALIDA_NIVEL_PLAN_ESTUDIO) As Boolean
        Return Valida_EdoMateria_Insertar_ListaRevalidaciones(edo) = PROCESOMATERIA.INSERTAR
    End Function

    ''' <summary>Faculty 015: the plan row of the subject when it is the only one of its line of knowledge at its level.</summary>
    Private Function TieneUnaMateriaUnica(ByRef fila As DataRow) As Boolean
        Dim filas() As DataRow = DS_datosAlumno.Tables(1).Select("clave_materia = " & CInt(clave_materia_preinscrita))
        If filas.Length = 0 Then Return False
        fila = filas(0)
        Return DS_datosAlumno.Tables(1).Select("nivel = " & fila("nivel") & " AND linea_conocimiento = " & fila("linea_conocimiento")).Length = 1
    End Function

    ''' <summary>Records the authorization of the selected request (Actualiza_Autorizo_Aplico_AutorizacionAlumnos).</summary>
    Private Function Actualiza_SolicitudAutorizacionBD() As Boolean
        For Each r As DataRow In Consulta_Solicitudes().Rows
            If r("clave_materia_plan").ToString() = clave_materia_preinscrita Then
                Dim msgError As String = "", justificacion As String = ""
                Return C_SQL.Actualiza_Autorizo_Aplico_AutorizacionAlumnos_BD(str_clave, str_carrera, CShort(generacion), CShort(str_plan), cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo,
                                                                              str_usuario, SqlConnection, msgError, CLng(r("id_autorizacion")), justificacion, str_usuario, autorizar_aplicar)
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Marks the pre-enrolled subjects just authorized (lMateriasAutorizar) as authorized in the
    ''' list and redraws them.
    ''' </summary>
    Private Function Autorizar_PreInscritas_en_Mapa(ByVal lPre As ArrayList, ByVal lRev As ArrayList, ByVal lAutorizar As ArrayList, ByVal aplica_reg As Short, ByVal carrera As String,
                                                    ByVal lReq As ArrayList, ByVal facultad As String, ByVal lniveles As ArrayList, ByRef autorizo As Boolean, ByVal edoMateria As EDOMATERIAS) As Boolean
        If lPre Is Nothing OrElse lAutorizar Is Nothing Then Return False
        For i As Integer = 0 To lPre.Count - 1
            Dim pre As MAT_PRE_INSCRITAA = lPre(i)
            If lAutorizar.Contains(pre.ClaveMateria) Then
                pre.Autorizada(1)
                lPre(i) = pre
                Cambia_Edo_Materia_PRE_INS(EDOMATERIAS.PRE_INSCRITA, pre.ClaveMateria, carrera, 0, lReq, esta_pre_aut:=1, str_facultad:=facultad, lniveles_largos:=lniveles, edoMateriaOriginal:=edoMateria)
                autorizo = True
            End If
        Next
        Return autorizo
    End Function

    ''' <summary>
    ''' The floating list of the student's authorization requests (ListadoSolicitudAutorizaciones,
    ''' one at a time); the list of requests is read again so the map knows them.
    ''' </summary>
    Private Sub Mostrar_Dialogo_ListadoSolicitudAutorizaciones(ByVal conexion As SqlConnection, ByVal ciclo As String, ByVal periodo As String, ByVal plan As String, ByVal carrera As String,
                                                               ByVal gen As Integer, ByVal clave As String, ByVal flotante As Boolean, ByVal transparencia As Boolean,
                                                               ByVal lMaterias As ArrayList, ByRef lSolicitudes As ArrayList)
        Dim ds As DataSet = Llena_DataSet("Consulta_Solicitudes_Autorizacion", New SqlParameter("@clave_unica", SqlDbType.Int) With {.Value = CInt(clave)},
                                          New SqlParameter("@ciclo", SqlDbType.Char, 9) With {.Value = ciclo},
                                          New SqlParameter("@periodo", SqlDbType.Char, 2) With {.Value = periodo})
        lSolicitudes = Insertar_lSolicitudesAutorizaciones(lSolicitudes, ds.Tables(0))
        If objListadoSolicitudAutorizaciones IsNot Nothing AndAlso Not objListadoSolicitudAutorizaciones.IsDisposed Then objListadoSolicitudAutorizaciones.Close()
        objListadoSolicitudAutorizaciones = New ListadoSolicitudAutorizaciones(conexion, ciclo, periodo, plan, carrera, CShort(gen), clave)
        Dim msgError As String = objListadoSolicitudAutorizaciones.Muestra_Dlg(Me, flotante, True)
        If msgError <> "" Then MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>The label that says a mail is being sent (the correo group box).</summary>
    Private Sub MostrarMensajeCorreoEnviando(ByVal visible As Boolean)
        lbEsperando.Visible = visible
        bCorreo.Enabled = Not visible
    End Sub

End Class
