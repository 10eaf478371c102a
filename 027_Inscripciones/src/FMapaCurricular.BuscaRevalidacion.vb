' Handles the curricular map form's authorization, hour-based enrollment, confirmation mail and
' status panel, and looks up subject data and revalidations among the subject buttons in
' Array_materias. Busca_Materia_Arreglo_MapaCurricular2 copies the chosen button's type, level,
' area and department into form fields, and the revalidation path later reads them.
' BuscarMateriaRevalidacionOAutorizacion drives that path: CargarDatosMateriaRevalidada queries
' authorizations and revalidated subjects, one of two processing branches follows, and
' ProcesarMateriaRevalidada gives the final answer from how many revalidations remain. With Option
' Compare Text, every = and <> comparison of strings in this file ignores letter case.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data
Imports Calcular_Ciclo_Periodo
Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements IAutorizaciones

    ''' <summary>
    ''' Opens the authorization follow-up only when the final process is subject enrollment, or when
    ''' the user is in a supervisor or school-direction group and chose the authorize-only menu
    ''' entry. Any other sender does nothing here.
    ''' </summary>
    Private Sub AutorizarSolicitud(ByVal sender As Object, ByVal e As EventArgs)
        'abre siempre su seguimiento de autorizacion 

        If (Me.obj_proceso_final_realizar = Global.Compartida.ForAll.PROCESO_FINAL_REALIZAR.INSCRIBIR_MATERIAS_ALUMNO OrElse ((Me.str_grupos.Contains("supervisoresescolarvisual") OrElse Me.str_grupos.Contains("direccionescolarvisual")) _
                AndAlso DirectCast(sender, ToolStripMenuItem).Text.Contains("Solo AUTORIZAR SOLICITUD"))) Then
            'agrege esta validacion antes de inscribir
            'que verifique si el alumno ya pago inscripcion antes de enviar a inscribirlo

            If Not (tipo_prueba <> Global.Compartida.ForAll.TIPO_MAPA.FACULTADES_PRUEBA AndAlso tipo_prueba <> Global.Compartida.ForAll.TIPO_MAPA.PREFACULTAD_PRUEBA AndAlso tipo_prueba <> Global.Compartida.ForAll.TIPO_MAPA.NORMALES_PRUEBA) OrElse tipo_prueba = Global.Compartida.ForAll.TIPO_MAPA.PREFACULTADES Then 'FACULTADES UNICO
                Dim objCompartida As Compartida.ForAll = New Compartida.ForAll
                ' The payment query uses the current school cycle, while the authorization dialog
                ' below uses the enrollment cycle. A non-empty returned message means no
                ' enrollment payment is recorded, and the method stops before the form is hidden.
                Dim v_mensaje_pago As String = objCompartida.Consulta_Pago_inscripcion_BD(Me.str_clave, Me.cicloEscolarActual.Ciclo, Me.cicloEscolarActual.Periodo, Me.SqlConnection)
                If v_mensaje_pago <> "" Then
                    System.Windows.Forms.MessageBox.Show("No tiene registrado el Pago de su Inscripción", "ERROR", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            ' The form stays hidden while the authorization dialog runs. Each path through this
            ' branch reaches the line that makes the form visible again.
            Me.Visible = False
            ' The apply flag is true only for the supervisor group together with the "AUTORIZAR Y
            ' APLICAR SOLICITUD" menu text, so the direction group can never apply. The support
            ' email is read from row 0 of table 7, so that row must exist.
            Dim obj_autorizaciones As FAutorizaciondeSolicitudesAutorizacionAlumnos = New FAutorizaciondeSolicitudesAutorizacionAlumnos(Me.str_clave, Me.str_carrera, Me.generacion, Me.str_plan, Me.cicloEscolarInscripcion.Ciclo, Me.cicloEscolarInscripcion.Periodo, Me.str_usuario, Me.clave_materia_preinscrita, Me.str_grupos.Contains("supervisoresescolarvisual") AndAlso DirectCast(sender, ToolStripMenuItem).Text.Contains("AUTORIZAR Y APLICAR SOLICITUD"), Me.nombre, Me.correo, Me.correoNormal, Me.str_facultad, DS_datosAlumno.Tables(7).Rows(0)("correo_soporte"))
            Dim v_pendiente As Boolean = False
            Dim v_estatus As ESTATUS_AUTORIZACION = ESTATUS_AUTORIZACION.PENDIENTE
            ' v_estatus starts as PENDIENTE. If the dialog leaves it unchanged, neither the
            ' accepted branch nor the rejected branch below runs, and the form is simply shown
            ' again.
            Dim v_alerta As Boolean = obj_autorizaciones.MostrarDialogo(v_pendiente, v_estatus, Me.idTipoProceso)
            ' A True return from MostrarDialogo is reported as there being no authorizations to
            ' process.
            If v_alerta Then
                System.Windows.Forms.MessageBox.Show("No existen autorizaciones para autorizar")
            End If
            obj_autorizaciones = Nothing
            If v_estatus = ESTATUS_AUTORIZACION.ACEPTADA Then
                Me.Visible = True
                ' On acceptance the form is shown first, and then the request listing opens for
                ' the enrollment cycle with the form's subject and request lists.
                Me.Mostrar_Dialogo_ListadoSolicitudAutorizaciones(Me.SqlConnection, Me.cicloEscolarInscripcion.Ciclo, Me.cicloEscolarInscripcion.Periodo, Me.str_plan, Me.str_carrera, Me.generacion, Me.str_clave, True, True, Me.list_materias, Me.lSolicitudesAutorizaciones)
            Else
                ' On rejection the preinscribed subject is marked with state ERROR, passing -1, so
                ' that it can be enrolled again.
                If v_estatus = ESTATUS_AUTORIZACION.RECHAZADA Then
                    'cambia estado de la materia a 0 para volver a inscribir
                    Me.Cambia_Edo_MateriaXCalificaciones(clave_materia_preinscrita, -1, Global.Compartida.ForAll.EDOMATERIAS.ERROR)
                    'si no la cambia el query se cambia en el FAutorizaciones
                    '8 noviembre 2019
                End If
            End If

            Me.Visible = True
        End If

    End Sub

    Private Sub b_cerrar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub b_inscribirxhoras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only students of type "R" reach the hourly map. When the period is not REGULAR_NORMAL,
        ' an "R" student gets neither a dialog nor a message; every other student type gets the
        ' notice in the Else branch.
        If Me.tipo_alumno = "R" Then
            If bandera_periodo_preinscripcion = Global.Compartida.ForAll.TIPO_PERIODO_PREINSCRIPCION.REGULAR_NORMAL Then
                ' Needs a student key and at least one preinscribed subject. Otherwise an
                ' information notice is shown.
                If Me.str_clave <> "" AndAlso Me.list_mat_preinscritas IsNot Nothing AndAlso Me.list_mat_preinscritas.Count > 0 Then
                    ' A DBNull photo is passed as Nothing and any other value is cast to Byte().
                    ' The name fields are read from row 0 of table 0, so that row must exist.
                    Dim obj_mapahorario As Consultas_Alumnos.FMapaHorario = New Consultas_Alumnos.FMapaHorario(My.Settings.TMP_escolarConnectionString.ToString, Me.str_clave, Me.cicloEscolarInscripcion, Me.SqlConnection, Me.str_carrera, DS_datosAlumno.Tables(0).Rows(0).Item("nombres").ToString, CType(IIf(DS_datosAlumno.Tables(0).Rows(0).Item("fotografia") Is DBNull.Value, Nothing, DS_datosAlumno.Tables(0).Rows(0).Item("fotografia")), Byte()), Me.list_mat_preinscritas, Me.Compartida, DS_datosAlumno.Tables(0).Rows(0).Item("nombre").ToString, Me.obj_tipo_proceso, Me.obj_edo_inscripcion_insertado, Me.list_mat_solicita_alta, Me.list_mat_revalidadas_encontrada, Me.tipo_alumno, Me.str_plan, Me.estadoMateria, Me.obj_proceso_final_realizar, Me.list_matrevalidadas, Me.int_ultimo_plan, Me.modalidad_inscripcion, Me.str_facultad, Me.str_usuario, Me.str_clave_grado, Me.nivel_preinscrita, Me.generacion, Me.pruebaINGLES, Me.list_materias, Me.DT_Ingles)
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    'asignar la lsita de inscritas de DB no las pantalla
                    Dim lNoInscritas As ArrayList = Respalda_Lista_Inscritas(list_matinscritas, False)
                    ' The dialog receives the backup of enrolled subjects taken from
                    ' list_matinscritas and the wait cursor. The cursor is reset to Arrow only
                    ' after the dialog returns and has been disposed.
                    obj_mapahorario.Mostrar_Dialogo_MapaHorario(Me, lNoInscritas, Me.Cursor, Me.list_mat_solicita_alta)
                    If obj_mapahorario IsNot Nothing Then
                        obj_mapahorario.Dispose()
                        obj_mapahorario = Nothing 'VB6 NO LO HACE
                    End If
                    Me.Cursor = System.Windows.Forms.Cursors.Arrow 'VB6 NO LO HACE
                    'no quitar
                    list_matinscritas = Me.Compartida.Elimina_lMaterias_Inscritas(list_matinscritas)

                    Dim mensaje As String = ""
                    'no hacerlo dos veces
                    Dim lInscritas As ArrayList = Me.Actualiza_Listas_Despues_InscribirxHoras(lNoInscritas, CShort(Me.generacion), Me.str_plan, mensaje, DS_datosAlumno.Tables(1), False)
                    If mensaje <> "" Then
                        System.Windows.Forms.MessageBox.Show(mensaje, "ERROR", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    Else
                        Me.Actualiza_Pantalla_Materias_Inscritas(lInscritas, Me.estadoMateria)
                        lInscritas = Me.Compartida.Elimina_lMaterias_Inscritas(lInscritas)
                    End If
                Else
                    System.Windows.Forms.MessageBox.Show("NO TIENE MATERIAS PRE-INSCRITAS", "AVISO", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                End If
            End If
        Else
            System.Windows.Forms.MessageBox.Show("Cargar nueva forma de inscribir")
        End If
    End Sub

    ''' <summary>
    ''' Shows the sending indicator and forces a repaint with Update, so it is visible before the
    ''' mail dialog blocks the form. The indicator is cleared at the end whatever the outcome.
    ''' </summary>
    Private Sub bCorreo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCorreo.Click
        Dim MsgAux As String = ""
        Me.MostrarMensajeCorreoEnviando(True)
        Me.Update()
        Dim obj_correo As FCorreos = New FCorreos(Me.correo, Me.SqlConnection, Me.Compartida, nombre, "http://escolar.example", "confirmar", list_materias, list_mat_preinscritas, str_grupos)
        obj_correo.MuestraDlg(MsgAux, lInscripcionxConsejo)
        ' When the dialog closes in state CERRO nothing more happens. A non-empty message is shown
        ' as a warning. When there is no message and the state is ENVIO, a second dialog opens
        ' with the same arguments and uses the same message variable.
        If obj_correo.objEstado <> FCorreos.ESTADO.CERRO Then
            If MsgAux <> "" Then
                System.Windows.Forms.MessageBox.Show(MsgAux, "AVISO", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            Else
                If obj_correo.objEstado = FCorreos.ESTADO.ENVIO Then
                    obj_correo = Nothing
                    obj_correo = New FCorreos(Me.correo, Me.SqlConnection, Me.Compartida, nombre, "http://escolar.example", "confirmar", list_materias, list_mat_preinscritas, str_grupos)
                    obj_correo.MuestraDlg(MsgAux, lInscripcionxConsejo)
                End If
            End If
        End If
        obj_correo = Nothing
        Me.MostrarMensajeCorreoEnviando(False)
        Me.Update()
    End Sub

    ''' <summary>
    ''' Toggles the side status panel. Opening widens it in steps of 10 until it is wider than
    ''' ANCHO_ESTADO_MATERIAS. For example, from width 0 with a limit of 95, the loop stops at 100,
    ''' and Panel_Extras grows by the same 100. Closing sets both widths to 0, so that loop body
    ''' runs only once.
    ''' </summary>
    Private Sub bPanelEstados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPanelEstados.Click
        Dim v_mover As Object = 10
        Me.panelEstados.Visible = True
        ' The status group box is hidden while the widths change and shown again afterwards. The
        ' button text becomes "<" when the panel is open and ">" when it is closed.
        Me.gb_estados.Visible = False
        If Me.panelEstados.Width <= Me.ANCHO_ESTADO_MATERIAS Then
            While Me.panelEstados.Width <= Me.ANCHO_ESTADO_MATERIAS
                Me.panelEstados.Width += v_mover
                Me.Panel_Extras.Width += v_mover
            End While
            Me.bPanelEstados.Text = "<"
        Else
            While Me.panelEstados.Width > 1
                Me.panelEstados.Width = 0
                Me.Panel_Extras.Width = 0
            End While
            Me.bPanelEstados.Text = ">"
        End If
        Me.gb_estados.Visible = True
    End Sub
    Private Sub bPanelEstados_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPanelEstados.MouseLeave
        DirectCast(sender, Button).BackColor = Color.White
        DirectCast(sender, Button).ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Reacts to MouseMove rather than MouseEnter, so the highlight colors are assigned again on
    ''' every pointer move. MouseLeave restores white and blue.
    ''' </summary>
    Private Sub bPanelEstados_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bPanelEstados.MouseMove
        DirectCast(sender, Button).BackColor = Color.Blue
        DirectCast(sender, Button).ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Walks Array_materias from index 1 to Count, reading it as a one-based collection, and
    ''' returns the state of the first button whose Name equals the key. When no button matches, the
    ''' enum keeps the zero value it got from Nothing.
    ''' </summary>
    Private Function Busca_EdoMateria_ArrayMaterias(ByVal clave_materia As String) As Compartida.ForAll.EDOMATERIAS
        Dim obj_boton As CBotonMateria = Nothing
        Dim edo_materia As Compartida.ForAll.EDOMATERIAS = Nothing
        Dim ultimo As Integer = Me.Array_materias.Count
        For indice As Integer = 1 To ultimo
            obj_boton = Me.Array_materias(indice)
            If obj_boton.Regresa_Boton.Name = clave_materia Then
                edo_materia = obj_boton.Regresa_EdoMateria
                Exit For
            End If
        Next
        Return edo_materia
    End Function

    ''' <summary>
    ''' Scans a fixed 12 areas by 3 departments, so estruct must have at least 12 entries, each with
    ''' at least 3 departments. Returns the first match as X = area index and Y = department index,
    ''' for example (4,2) when entry 4 has the area and its department 2 matches. Returns (-1,-1)
    ''' when nothing matches.
    ''' </summary>
    Private Function Busca_indice_Departamento(ByVal estruct As AREASxDEPART(), ByVal depa As DEPART, ByVal area As Compartida.ForAll.AREAS, ByVal nivel_limite As Compartida.ForAll.NIVELES) As Point
        Dim indice As Point = Nothing
        indice.X = -1
        indice.Y = -1
        For indice_area As Short = 0 To 11
            For indice_depa As Short = 0 To 2
                If estruct(indice_area).Area = area AndAlso estruct(indice_area).Depa(indice_depa) = depa Then
                    indice.X = indice_area
                    indice.Y = indice_depa
                    Return indice
                End If
            Next
        Next
        Return indice
    End Function

    ''' <summary>
    ''' encontro_plan_estudios is passed ByVal, so resetting it affects only the local copy, and the
    ''' caller learns the result only from the return value. Returns True as soon as any button
    ''' matches.
    ''' </summary>
    Private Function Busca_Materia_ArrayMaterias(ByVal obj_inscrita As Compartida.ForAll.MAT_INSCRITAA, ByVal encontro_plan_estudios As Boolean, ByVal obj_pre_inscrita As Compartida.ForAll.MAT_PRE_INSCRITAA, ByVal buscar_revalidada As Boolean) As Boolean
        Dim obj_boton As CBotonMateria = Nothing
        encontro_plan_estudios = False
        Dim edo_materia As Compartida.ForAll.EDOMATERIAS
        If Not buscar_revalidada Then
            Dim ultimo As Integer = Me.Array_materias.Count
            For indice As Integer = 1 To ultimo
                obj_boton = Me.Array_materias(indice)
                edo_materia = obj_boton.Regresa_EdoMateria
                ' A subject enrolled through REVALIDACION is matched by its revalidated subject
                ' key. Any other modality is matched by its study plan key.
                If obj_inscrita.RegresaTipoModalidad = Global.Compartida.ForAll.TIPO_MODALIDAD_PRE.REVALIDACION Then
                    If obj_boton.Regresa_Boton.Name = obj_inscrita.RegresaMateriaRevalidada Then
                        encontro_plan_estudios = True
                        Exit For
                    End If
                Else
                    If obj_boton.Regresa_Boton.Name = obj_inscrita.RegresaMateriaPlanEstudio Then
                        encontro_plan_estudios = True
                        Exit For
                    End If

                End If
            Next
        Else
            Dim ultimo As Integer = Me.Array_materias.Count
            For indice As Integer = 1 To ultimo
                obj_boton = Me.Array_materias(indice)
                edo_materia = obj_boton.Regresa_EdoMateria
                ' In revalidation mode, the first button whose name is in
                ' list_mat_revalidadas_encontrada, checked with filter NINGUNO, decides the
                ' result. obj_inscrita is not consulted in this mode.
                If Me.Compartida.Existe_Materia_lmaterias_revalidadas(obj_boton.Regresa_Boton.Name, Me.list_mat_revalidadas_encontrada, Global.Compartida.ForAll.EDOBUSCAPRE.NINGUNO) Then
                    encontro_plan_estudios = True
                    Exit For
                End If
            Next
        End If
        Return encontro_plan_estudios
    End Function
 


#Region "MAPA CURRICULAR"

    ''' <summary>
    ''' Copies the matching button's database subject type, level, area and department into form
    ''' fields. The revalidation code reads these fields later. If no button matches, the fields
    ''' keep their previous values.
    ''' </summary>
    Private Sub Busca_Materia_Arreglo_MapaCurricular2(ByVal nombre_boton As String)
        'Este arreglo es de 10 por informacion la cual esta en Codificacion de arreglo de mapa curricular
        Try
            For Each obj_materia As CBotonMateria In Me.Array_materias
                If obj_materia.Regresa_Boton.Name = nombre_boton Then
                    Dim indice_cambio As Short = obj_materia.Regresa_Boton.Text.LastIndexOf(vbNewLine)
                    clave_tipo_materiaGG = obj_materia.Regresa_Tipo_Materia_Base_Datos
                    nivel_preinscrita = obj_materia.Regresa_Nivel
                    area = obj_materia.Regresa_Area
                    departamento = obj_materia.Regresa_Departamento
                    Exit For
                End If
            Next
        Catch exc As Exception
            System.Windows.Forms.MessageBox.Show("Ocurrió un error al intentar Buscar Materia", "ERROR", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
        ' Runs after the Try block, so estadoMateria becomes PRE_INSCRITA even when no button
        ' matched or an error was shown.
        estadoMateria = Global.Compartida.ForAll.EDOMATERIAS.PRE_INSCRITA
    End Sub

    ''' <summary>
    ''' Returns True when the key appears as CLaveRevalidada in the found list or as
    ''' MateriaRevalidada in the revalidated list. A list that is Nothing or empty is skipped, so
    ''' two empty lists give False. The list parameters hide the form fields that have the same
    ''' names.
    ''' </summary>
    Private Function Busca_Materia_Revalidacion(ByVal list_mat_revalidadas_encontrada As ArrayList, ByVal clave_materia As String, ByVal list_matrevalidadas As ArrayList, ByVal carrera As String) As Boolean
        'Debe existir la autorizacion para dar substitucion
        Dim indice As Short
        If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
            For indice = 0 To list_mat_revalidadas_encontrada.Count - 1
                Dim objMatEncontrada As Compartida.ForAll.MAT_REV_USADAA = CType(list_mat_revalidadas_encontrada.Item(indice), Compartida.ForAll.MAT_REV_USADAA)
                If objMatEncontrada.CLaveRevalidada = clave_materia Then
                    Return True
                End If
            Next
        End If

        If list_matrevalidadas IsNot Nothing AndAlso list_matrevalidadas.Count > 0 Then
            For Each obj_mat_revalidada As Compartida.ForAll.MAT_REVALIDADAA In list_matrevalidadas
                If obj_mat_revalidada.MateriaRevalidada = clave_materia Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Function BuscarMateriaRevalidacionOAutorizacion(ByVal ultimoPlan As Integer, _
                                    ByRef encontroMateria As Boolean, _
                                    ByRef modalidadPreinscripcion As Compartida.ForAll.TIPO_MODALIDAD_PRE, _
                                    ByVal area As Compartida.ForAll.AREAS, _
                                    ByVal validacion As Compartida.ForAll.RETURN_FUNCTION, _
                                    ByVal procesoFinalRealizar As Compartida.ForAll.PROCESO_FINAL_REALIZAR, _
                                    ByRef bandConfirmaPreiscribir As Boolean, _
                                    ByRef bandcadenAutorizacion As Boolean, _
                                    ByVal aplicoCorte As Boolean, _
                                    ByRef electivaIntermedia As Boolean, _
                                    ByVal lplanes As ArrayList, ByRef [Error] As String, _
                                    ByVal cumpleRequisitosCreditos As Boolean, _
                                    ByRef mostrarMsgRevAutorizada As Boolean, _
                                    ByRef rpeAutoriza As String, _
                                    ByVal opcionPreinscripcion As Compartida.ForAll.OPCION_PREINSCRIPCION, _
                                    ByRef LMateriasRevalidadas As ArrayList) As Boolean
        Dim cadenaAutoriza As String = ""

        ' The caller's list is replaced by a new one, so a list passed in is never reused.
        ' CargarDatosMateriaRevalidada then fills or replaces it.
        LMateriasRevalidadas = New ArrayList(1)

        ' This call may change encontroMateria, the modality, rpeAutoriza and [Error] through
        ' ByRef. The branch below is chosen from those updated values.
        CargarDatosMateriaRevalidada([Error], rpeAutoriza, encontroMateria,
                                     modalidadPreinscripcion, LMateriasRevalidadas,
                                     cadenaAutoriza, procesoFinalRealizar,
                                     validacion, lplanes,
                                     ultimoPlan, opcionPreinscripcion)

        ' The authorization option, or a modality that came back as REVALIDACION, goes to
        ' authorization processing. Otherwise the equivalence path runs only when the subject was
        ' found, no cut-off was applied and the credit requirements are met. If not, the list
        ' stays as it was loaded.
        If opcionPreinscripcion = Global.Compartida.ForAll.OPCION_PREINSCRIPCION.AUTORIZACION OrElse modalidadPreinscripcion = Global.Compartida.ForAll.TIPO_MODALIDAD_PRE.REVALIDACION Then
            ProcesarRevaidacionPorAutorizacion(encontroMateria,
                                               modalidadPreinscripcion,
                                               bandConfirmaPreiscribir,
                                               bandcadenAutorizacion,
                                               [Error],
                                               mostrarMsgRevAutorizada,
                                               ultimoPlan,
                                               procesoFinalRealizar,
                                               LMateriasRevalidadas,
                                               cadenaAutoriza)
        Else

            If encontroMateria AndAlso
             Not aplicoCorte AndAlso
             cumpleRequisitosCreditos Then
                LMateriasRevalidadas = ObtenerLMateriasRevalidadas(procesoFinalRealizar)
                ProcesarPorEquivalencia(encontroMateria,
                                        electivaIntermedia,
                                        mostrarMsgRevAutorizada,
                                        LMateriasRevalidadas,
                                        procesoFinalRealizar)
            End If
        End If
        ' Whichever branch ran, the final answer depends only on the size and content of the
        ' resulting list.
        Return ProcesarMateriaRevalidada(LMateriasRevalidadas)
    End Function

    Private Function ProcesarMateriaRevalidada(ByRef LMateriasRevalidadas As ArrayList) As Boolean
        ' Zero or one revalidation needs no choice and gives True. With two or more, True comes
        ' back when VerificarMateriasIncluyentes accepts them. Otherwise the
        ' exclusive-revalidation panel decides the result.
        If LMateriasRevalidadas.Count < 2 Then
            Return True
        Else
            Dim mostrarMateria As Boolean = VerificarMateriasIncluyentes(LMateriasRevalidadas)
            If mostrarMateria Then
                Return True
            End If
            Return CargarPanelRevalidacionExcluyente(LMateriasRevalidadas)
        End If
    End Function

    Private Sub CargarDatosMateriaRevalidada(ByRef [Error] As String,
                                             ByRef rpeAutoriza As String,
                                             ByRef encontroMateria As Boolean,
                                             ByRef modalidadPreinscripcion As Compartida.ForAll.TIPO_MODALIDAD_PRE,
                                             ByRef LMateriasRevalidadas As ArrayList,
                                             ByRef cadenaAutoriza As String,
                                             ByVal procesoFinalRealizar As Compartida.ForAll.PROCESO_FINAL_REALIZAR,
                                             ByVal validacion As Compartida.ForAll.RETURN_FUNCTION,
                                             ByVal lplanes As ArrayList,
                                             ByVal ultimoPlan As Integer,
                                             ByVal opcionPreinscripcion As Compartida.ForAll.OPCION_PREINSCRIPCION)
        ' The engineering exception applies only when the validation result is EDO_GRADO_ACTUAL
        ' and the area field set from the selected button is IngenieriaSistemas.
        Dim esIngenieria As Boolean = validacion = Global.Compartida.ForAll.RETURN_FUNCTION.EDO_GRADO_ACTUAL AndAlso
                                    area = Global.Compartida.ForAll.AREAS.IngenieriaSistemas

        ' Requirements count as met when there is no requirement list at all, or when every
        ' requirement of the preinscribed subject is approved.
        Dim requisitos As Boolean = (list_matrequisito Is Nothing OrElse BuscaTodas_MateriasRequisito_Aprobadas(clave_materia_preinscrita))

        Dim listaTipoPreinscripcion() As Compartida.ForAll.TIPO_MODALIDAD_PRE =
                {Global.Compartida.ForAll.TIPO_MODALIDAD_PRE.REINICIO,
                 Global.Compartida.ForAll.TIPO_MODALIDAD_PRE.EQUIVALENCIA,
                 Global.Compartida.ForAll.TIPO_MODALIDAD_PRE.EQUIVALENCIA_PLAN_ANTERIOR}

        'REINICIO Y EQUIVALENCIAS DE UN PLAN DE ESTUDIO ANTERIOR          

        Me.Compartida.Existe_Autorizacion_Revalidacion(Me.SqlConnection,
                                                       Me.cicloEscolarInscripcion,
                                                       Me.str_carrera,
                                                       Me.str_plan,
                                                       Me.generacion,
                                                       Me.str_clave,
                                                       Me.clave_materia_preinscrita,
                                                       modalidadPreinscripcion,
                                                       [Error], lInscripcionXConsejoLocal,
                                                       Me.list_materias, rpeAutoriza)

        ' Only the restart and equivalence modalities returned by the authorization query copy the
        ' local council entries into lInscripcionxConsejo.
        If listaTipoPreinscripcion.Contains(modalidadPreinscripcion) Then
            Me.Compartida.Insertar_lInscripcionxConsejoLocal_Insertar_lInscripcionxConsejo(Me.lInscripcionxConsejo, lInscripcionXConsejoLocal)
        End If

        ' The list returned by Busca_Materia_Autorizada replaces the one passed in. The call also
        ' receives encontroMateria and the modality, and it uses row 0 of table 0 for the
        ' admission type, so that row must exist.
        LMateriasRevalidadas =
            Me.Compartida.Busca_Materia_Autorizada(clave_materia_preinscrita,
                                                   cadena_autorizada, encontroMateria,
                                                   modalidadPreinscripcion,
                                                   True, bandera_caso_3avez_revalidacion,
                                                   Me.cicloEscolarInscripcion, Me.str_carrera, nivel_preinscrita,
                                                   Me.DS_datosAlumno.Tables(6), Me.str_plan, Me.generacion, ultimoPlan,
                                                   False, False,
                                                   cadenaAutoriza, DT_Ingles, str_clave, [Error], LMateriasRevalidadas,
                                                   list_matrevalidadas, Me.list_materias, Me.str_facultad,
                                                   CShort(Me.DS_datosAlumno.Tables(0).Rows(0).Item("tipo_ingreso")),
                                                   Me.nivelxGeneracion, Me.SqlConnection, lInscripcionXConsejoLocal, Me.periodo_lectivo, Me.area_especializacion)

        ' The fallback search runs only when the engineering exception or the requirements hold.
        ' It is also skipped for a REVALIDACION modality outside the restart process, and when the
        ' authorized search already found the subject.
        If (esIngenieria OrElse requisitos) Then
            If Not (modalidadPreinscripcion = Global.Compartida.ForAll.TIPO_MODALIDAD_PRE.REVALIDACION AndAlso procesoFinalRealizar <> Global.Compartida.ForAll.PROCESO_FINAL_REALIZAR.REINICIO_MATERIAS_ALUMNO) Then
                If Not encontroMateria Then
                    ' Both found lists are cleared before BuscaMateriaRevalidada searches again,
                    ' so entries left from an earlier subject cannot be read by
                    ' ObtenerLMateriasRevalidadas or Busca_Materia_ArrayMaterias.
                    If list_mat_revalidadas_encontrada IsNot Nothing Then
                        list_mat_revalidadas_encontrada.Clear()
                    End If
                    If list_mat_revalidadas_encontrada_electiva IsNot Nothing Then
                        list_mat_revalidadas_encontrada_electiva.Clear()
                    End If

                    Me.Compartida.BuscaMateriaRevalidada(list_matrevalidadas, clave_materia_preinscrita, str_plan, str_carrera,
                                                         encontroMateria, modalidadPreinscripcion, estadoMateria,
                                                         list_mat_revalidadas_encontrada,
                                                         lplanes,
                                                         list_mat_revalidadas_encontrada_electiva,
                                                         DS_datosAlumno.Tables(1),
                                                         list_materias,
                                                         opcionPreinscripcion)

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prefers the non-elective found list, falls back to the elective list, and otherwise returns
    ''' a new empty list. The returned object is the field's own ArrayList unless the restart filter
    ''' below builds a new one.
    ''' </summary>
    Private Function ObtenerLMateriasRevalidadas(ByVal procesoFinalRealizar As Compartida.ForAll.PROCESO_FINAL_REALIZAR) As ArrayList
        Dim LMateriasRevalidadas As New ArrayList(1)
        If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
            LMateriasRevalidadas = list_mat_revalidadas_encontrada
        ElseIf list_mat_revalidadas_encontrada_electiva IsNot Nothing AndAlso list_mat_revalidadas_encontrada_electiva.Count > 0 Then
            LMateriasRevalidadas = list_mat_revalidadas_encontrada_electiva
        End If
        ' For the restart process, only revalidations are kept whose Clave is the ClaveMateria of
        ' a preinscribed entry whose ClaveMateriaPlan is the current subject. For example, if plan
        ' subject A is preinscribed as X and the list holds X and Y, only X remains.
        If procesoFinalRealizar = Global.Compartida.ForAll.PROCESO_FINAL_REALIZAR.REINICIO_MATERIAS_ALUMNO Then
            Dim lClaves As List(Of String) = (From m As Compartida.ForAll.MAT_PRE_INSCRITAA In list_mat_preinscritas
                                              Where m.ClaveMateriaPlan = clave_materia_preinscrita
                                              Select m.ClaveMateria).ToList()
            LMateriasRevalidadas = New ArrayList(LMateriasRevalidadas.Cast(Of Compartida.ForAll.MAT_REV_USADAA)().Where(Function(m As Compartida.ForAll.MAT_REV_USADAA) lClaves.Contains(m.Clave())).ToArray())
        End If
        Return LMateriasRevalidadas
    End Function

    Private Sub ProcesarPorEquivalencia(ByRef encontroMateria As Boolean,
                                        ByRef electivaIntermedia As Boolean,
                                        ByRef mostrarMsgRevAutorizada As Boolean,
                                        ByRef LMateriasRevalidadas As ArrayList,
                                        ByVal procesoFinalRealizar As Compartida.ForAll.PROCESO_FINAL_REALIZAR)
        Dim nombres As String = ""
        ' Starts as an empty entry. ObtenerRevalidacionesDeMaterias overwrites it with the last
        ' matching revalidation.
        Dim materiaRevalidada As New Compartida.ForAll.MAT_REV_USADAA()
        Dim conteoRevalidadas As Short = 0

        Dim conteoMaterias As Boolean = {Global.Compartida.ForAll.TIPOS_MATERIAS.Intermedia,
                                         Global.Compartida.ForAll.TIPOS_MATERIAS.Especialidad}.Contains(clave_tipo_materiaGG)

        Dim nombreRevalidacion As String = ""
        ObtenerRevalidacionesDeMaterias(encontroMateria, conteoRevalidadas,
                                        nombres, materiaRevalidada,
                                        LMateriasRevalidadas,
                                        procesoFinalRealizar)

        ' No matching revalidation means nothing to process. Exactly one match stops here when
        ' that subject is already enrolled. Two or more matches always go on to the elective check
        ' and the message.
        If conteoRevalidadas = 0 Then
            Exit Sub
        End If
        If conteoRevalidadas = 1 Then
            Dim YaMateriaInscrita As Boolean = MateriaRevalidacionYaInscrita(encontroMateria, mostrarMsgRevAutorizada, materiaRevalidada.Clave)
            If YaMateriaInscrita Then
                Exit Sub
            End If
        End If
        ' Uses the last matched revalidation to decide whether the subject is an elective, setting
        ' electivaIntermedia, before the enrollment message is built.
        EsRevalidacionDeElectiva(electivaIntermedia, materiaRevalidada)

        MensajeInscribirRevalidacion(mostrarMsgRevAutorizada, encontroMateria, conteoRevalidadas, nombres, LMateriasRevalidadas)

    End Sub

    ''' <summary>
    ''' Counts distinct revalidations of the current preinscribed subject and builds a
    ''' newline-separated list of their names. bandMatRevalidada is set whenever the list is
    ''' non-empty, even if no entry matches.
    ''' </summary>
    Private Sub ObtenerRevalidacionesDeMaterias(ByRef EncontroMateria As Boolean,
                                                ByRef ConteoRevalidaciones As Short,
                                                ByRef nombresMateriasRevalidar As String,
                                                ByRef materiaRevalidada As Compartida.ForAll.MAT_REV_USADAA,
                                                ByVal LMateriasRevalidadas As ArrayList,
                                                ByVal procesoFinalRealizar As Compartida.ForAll.PROCESO_FINAL_REALIZAR)

        If LMateriasRevalidadas IsNot Nothing AndAlso LMateriasRevalidadas.Count > 0 Then
            bandMatRevalidada = True
            For Each revalidacion As Compartida.ForAll.MAT_REV_USADAA In LMateriasRevalidadas
                Dim claveRev As String = revalidacion.CLaveRevalidada
                Dim clave As String = revalidacion.Clave
                Dim Revalidando As Boolean = Me.Compartida.Esta_PreInscrita_Revalidando(clave, list_mat_preinscritas)
                ' Outside the restart process every entry counts as enrolled. During restart, only
                ' subjects that are preinscribed as revalidating count.
                Dim inscrita As Boolean = If(procesoFinalRealizar <> Global.Compartida.ForAll.PROCESO_FINAL_REALIZAR.REINICIO_MATERIAS_ALUMNO, True, Revalidando)
                If claveRev = clave_materia_preinscrita AndAlso
                    inscrita Then
                    Dim nombreMatRevalidar As String = Me.Compartida.Busca_Nombre_Materia2(clave, list_materias).Trim()

                    Dim YaExiste As Boolean = nombresMateriasRevalidar.Contains(nombreMatRevalidar)
                    ' A name is added only when the key differs from the previous match and the
                    ' text does not already contain the name. For example, entries A "Calculo", A,
                    ' B "Fisica" give the text "Calculo", "Fisica", count 2, and the last match is
                    ' B.
                    If materiaRevalidada.Clave <> clave AndAlso Not YaExiste Then
                        nombresMateriasRevalidar = nombresMateriasRevalidar + nombreMatRevalidar + vbNewLine
                        ConteoRevalidaciones += 1
                    End If
                    materiaRevalidada = revalidacion
                    EncontroMateria = True
                End If
            Next
        End If
    End Sub

#End Region
 

End Class
