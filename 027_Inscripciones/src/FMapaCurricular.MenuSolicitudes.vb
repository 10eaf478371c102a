' Drives the curricular map's right-click menu, the window for requesting an authorization,
' deletion of a student's authorization request and a blinking highlight over a subject button.
' Ajustar_Menu_Auxiliar shapes the menu from the process and subject state and sets the form field
' obj_proceso_final_realizar. Mostrar_Dialogo_FSolicitudAutorizaciones later reads that field to
' either open FSolicitudAutorizaciones or call EventoEliminarSolicitud. Both paths end by
' reloading the request list, one from the window's FormClosed handler and the other right after
' deletion. Dibuja_Marcado and Timer1_Tick share canvas, theShape and tiempo_activacion. Option
' Compare Text makes every string = and <> here ignore case, but String.Contains stays
' case-sensitive.
Option Compare Text

Imports Compartida
Imports Compartida.ForAll
Imports System.Data.SqlClient
Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form

    Implements IAutorizaciones

#Region "REGION VARIABLES"


#End Region

#Region "REGION CARGA Y VISUALIZACION DE INFORMACION"

#Region "DESPUES DE CARGAR EL MAPA"


    ''' <summary>
    ''' Shadows hides any inherited member named ESTADO_LOG, and with no As clause the auto-property
    ''' is typed Object.
    ''' </summary>
    Public Shadows Property ESTADO_LOG

#End Region

#End Region

    ''' <summary>
    ''' Removes at most one entry from the list in place and returns that same list. An entry
    ''' qualifies when its ClaveMateria equals claveMateria and either its ClaveMateriaPlan or its
    ''' ClaveMateria is "-1", comparing without regard to case. For example, with claveMateria "-1"
    ''' the first entry whose ClaveMateria is "-1" goes. With any other key, only an entry with that
    ''' ClaveMateria and a ClaveMateriaPlan of "-1" can match. A Nothing or empty list comes back
    ''' untouched.
    ''' </summary>
    Public Function Actualiza_list_mat_preinscritas(ByVal list_mat_preinscritas As ArrayList, ByVal claveMateria As String) As ArrayList

        Dim v_materias As MAT_PRE_INSCRITAA

        If list_mat_preinscritas IsNot Nothing AndAlso list_mat_preinscritas.Count > 0 Then

            v_materias = New MAT_PRE_INSCRITAA

            For i As Int16 = 0 To list_mat_preinscritas.Count - 1

                ' Every item must be a MAT_PRE_INSCRITAA, or CType throws.
                v_materias = CType(list_mat_preinscritas(i), MAT_PRE_INSCRITAA)

                If (v_materias.ClaveMateriaPlan = "-1" OrElse v_materias.ClaveMateria = "-1") AndAlso v_materias.ClaveMateria = claveMateria Then

                    ' Leaving the loop right after RemoveAt keeps the index from running past the
                    ' shortened list and stops at the first match, so later duplicates stay.
                    list_mat_preinscritas.RemoveAt(i)

                    Exit For

                End If

            Next

        End If

        Return list_mat_preinscritas

    End Function


    ''' <summary>
    ''' ESTA FUNCION es para que no Parpadee al Cargar Todo Item.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get

            ' The unmodified extended style is captured once, the first time the property is read
            ' while originalExStyle still holds -1, so turning buffering off can restore it later.
            If (Me.originalExStyle = -1) Then

                Me.originalExStyle = MyBase.CreateParams.ExStyle

            End If

            Dim cp As CreateParams = MyBase.CreateParams

            ' The framework reads CreateParams when it creates the window or re-applies its
            ' styles, so a change to enableFormLevelDoubleBuffering takes effect only at the next
            ' such read.
            If (Me.enableFormLevelDoubleBuffering) Then

                ' When the flag is on, an extra extended-style bit is ORed onto the current
                ' styles; otherwise the captured original replaces them entirely.
                cp.ExStyle = (cp.ExStyle Or 33554432)

            Else

                cp.ExStyle = Me.originalExStyle

            End If

            Return cp

        End Get

    End Property


    ''' <summary>
    ''' Reduces the strip to its second item alone and returns the same strip. For items [A, B, C]
    ''' the result is [B], and with zero or one item nothing changes. Adding B to the temporary
    ''' strip moves it out of CM_boton_Der, because a ToolStripItem belongs to one owner collection
    ''' at a time, so the Clear that follows only drops A and C. B is then moved back and the
    ''' temporary strip emptied. Errors are shown in a message box, and the strip is returned in
    ''' whatever state it reached.
    ''' </summary>
    Private Function Actualizar_CM_boton_Der(ByVal CM_boton_Der As System.Windows.Forms.ContextMenuStrip) As ContextMenuStrip

        Dim num_items As Int16 = CM_boton_Der.Items.Count
        Dim CM_Nuevo As ContextMenuStrip

        CM_Nuevo = New System.Windows.Forms.ContextMenuStrip

        Try

            If num_items > 1 Then

                CM_Nuevo.Items.Add(CM_boton_Der.Items(1))
                CM_boton_Der.Items.Clear()
                CM_boton_Der.Items.Add(CM_Nuevo.Items(0))
                CM_Nuevo.Items.Clear()

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try


        Return CM_boton_Der

    End Function


    ''' <summary>
    ''' Rebuilds the right-click menu for one subject and sets the form field
    ''' obj_proceso_final_realizar, which Mostrar_Dialogo_FSolicitudAutorizaciones reads later; it
    ''' also reads the form field tipo_inscripcion. Each branch that keeps a caption first trims the
    ''' menu to one item with Actualizar_CM_boton_Der, so Items.Count - 1 then points at that kept
    ''' item. That item's text comes from Mostrar_Mensaje_MenuContextualxUsuario. Process values
    ''' other than the three cases leave the menu as it is.
    ''' </summary>
    Private Sub Ajustar_Menu_Auxiliar(ByRef CM_boton_Der As System.Windows.Forms.ContextMenuStrip,
                                      ByRef tsm_menu_proceso As System.Windows.Forms.ToolStripMenuItem,
                                      ByVal obj_proceso_realizar As PROCESO_REALIZAR,
                                      ByVal obj_edo_materia As EDOMATERIAS,
                                      ByVal obj_usuarios As ForAll.USUARIOS,
                                      ByVal obj_edo_inscripcion_insertado As ForAll.EDO_INSCRIPCION,
                                      ByVal bandera_periodo_preinscripcion As TIPO_PERIODO_PREINSCRIPCION,
                                      ByVal materia_preinscrita As String,
                                      ByVal str_grupos As String,
                                      ByRef mensaje_mostrar As String,
                                      ByVal clave_tipo_materia As TIPOS_MATERIAS)


        Select Case obj_proceso_realizar

            Case Is = PROCESO_REALIZAR.INSCRITO

                ' For an inscribed subject the single item gets a blue bold caption, and no extra
                ' entries are added.
                If obj_edo_materia = EDOMATERIAS.INSCRITA Then

                    CM_boton_Der = Actualizar_CM_boton_Der(CM_boton_Der)

                    tsm_menu_proceso.Text = Mostrar_Mensaje_MenuContextualxUsuario(obj_edo_materia,
                                                                             obj_proceso_realizar,
                                                                             obj_usuarios,
                                                                             mensaje_mostrar,
                                                                             obj_edo_inscripcion_insertado,
                                                                             obj_proceso_final_realizar,
                                                                             tsm_menu_proceso,
                                                                             tipo_inscripcion)

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Text = tsm_menu_proceso.Text

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).ForeColor = Color.Blue

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 9, System.Drawing.FontStyle.Bold)


                ElseIf {EDOMATERIAS.NO_PREINSCRITO, EDOMATERIAS.PREINSCRITO_ACEPTADO, EDOMATERIAS.PREINSCRITO_RECHAZADO}.Contains(obj_edo_materia) Then


                    ' For a subject that is not pre-enrolled, or whose pre-enrolment was accepted
                    ' or rejected, the caption is red and a green "Ver Horarios" entry is appended
                    ' after it, giving a two-item menu.
                    CM_boton_Der = Actualizar_CM_boton_Der(CM_boton_Der)

                    tsm_menu_proceso.Text = Mostrar_Mensaje_MenuContextualxUsuario(obj_edo_materia,
                                                                             obj_proceso_realizar,
                                                                             obj_usuarios,
                                                                             mensaje_mostrar,
                                                                             obj_edo_inscripcion_insertado,
                                                                             obj_proceso_final_realizar,
                                                                             tsm_menu_proceso,
                                                                             tipo_inscripcion)

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Text = tsm_menu_proceso.Text

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).ForeColor = Color.Red

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 9, System.Drawing.FontStyle.Bold)

                    CM_boton_Der = Inserta_CM_boton_Der(CM_boton_Der, "Ver Horarios", Color.Green, 1)

                Else

                    ' Any other subject state clears the final action to -1 and blanks the
                    ' caption, marking that no final action applies.
                    obj_proceso_final_realizar = -1

                    CM_boton_Der = Actualizar_CM_boton_Der(CM_boton_Der)

                    tsm_menu_proceso.Text = ""

                End If


            Case Is = PROCESO_REALIZAR.PREINSCRITO

                ' Pre-enrolment entries appear only while the period is active and the user's
                ' group string names one of four groups. A user in none of them leaves the menu
                ' untouched.
                If bandera_periodo_preinscripcion = TIPO_PERIODO_PREINSCRIPCION.ACTIVO Then

                    If (str_grupos.Contains("supervisoresescolarvisual") OrElse str_grupos.Contains("grupo-computacion") OrElse str_grupos.Contains("coordinadores-licenciatura") OrElse str_grupos.Contains("coordinadoresposgrado")) Then


                        CM_boton_Der = Actualizar_CM_boton_Der(CM_boton_Der)

                        tsm_menu_proceso.Text = Mostrar_Mensaje_MenuContextualxUsuario(obj_edo_materia,
                                                                                 obj_proceso_realizar,
                                                                                 obj_usuarios,
                                                                                 mensaje_mostrar,
                                                                                 obj_edo_inscripcion_insertado,
                                                                                 obj_proceso_final_realizar,
                                                                                 tsm_menu_proceso,
                                                                                  tipo_inscripcion)

                        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Text = tsm_menu_proceso.Text

                        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 9, System.Drawing.FontStyle.Bold)

                        ' Caption colour by state: red for an inscribed subject, blue for any
                        ' state outside the five listed ones, and the default colour for those
                        ' five.
                        If obj_edo_materia = EDOMATERIAS.INSCRITA Then

                            CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).ForeColor = Color.Red

                        ElseIf obj_edo_materia <> EDOMATERIAS.EN_PROCESO AndAlso
                               obj_edo_materia <> EDOMATERIAS.PREINSCRITO_OPC1AS_ACEPTADO AndAlso
                               obj_edo_materia <> EDOMATERIAS.PREINSCRITO_OPC2AS_ACEPTADO AndAlso
                               obj_edo_materia <> EDOMATERIAS.PREINSCRITO_RECHAZADO AndAlso
                               obj_edo_materia <> EDOMATERIAS.NO_PREINSCRITO Then

                            CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).ForeColor = Color.Blue

                            ' Only users of the first group get three more appended entries, so
                            ' their menu ends with four items: the caption, then plan,
                            ' revalidation and equivalence.
                            If str_grupos.Contains("supervisoresescolarvisual") Then

                                CM_boton_Der = Inserta_CM_boton_Der(CM_boton_Der, "PreInscribir Materia del Plan", Color.Gray, 2)

                                CM_boton_Der = Inserta_CM_boton_Der(CM_boton_Der, "PreInscribir por Revalidación", Color.Orange, 3)

                                CM_boton_Der = Inserta_CM_boton_Der(CM_boton_Der, "PreInscribir por Equivalencia", Color.Green, 4)

                            End If

                        End If

                    End If


                Else

                    ' Outside an active period the current last item is blanked instead of the
                    ' menu being trimmed, and the final action is cleared to -1.
                    tsm_menu_proceso.Text = ""

                    CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Text = tsm_menu_proceso.Text

                    obj_proceso_final_realizar = -1

                End If

            Case Is = PROCESO_REALIZAR.EN_PROCESO_PREINSCRIPCION


                ' This state only shows a notice; the menu and the final action are left as they
                ' were.
                MessageBox.Show("CASO PRE-INS PENDIENTE")


        End Select

    End Sub




    ''' <summary>
    ''' Evento que pone mensaje de Cerrado y entonces pregunta si se ha realizado alguna solicitud de autorizaciones
    ''' </summary>
    Private Sub FSolicitudAutorizaciones_Closed(sender As Object, e As System.EventArgs)

        ' Runs when the request window closes, and acts only if that window reports that a request
        ' was added. The subject is then redrawn with PENDIENTE, passing the state the window
        ' holds in edoMateria. The subject becomes the selected one, the group is cleared, and the
        ' list is reloaded.
        If objFSolicitudAutorizaciones IsNot Nothing AndAlso objFSolicitudAutorizaciones.agregoSolicitudAutorizacion Then

            'INGRESAR EN EL MAPA LA VENTANA COMO PENDIENTE

            Cambia_Edo_Materia_PRE_INS(EDOMATERIAS.PENDIENTE,
                                       clave_materia_preinscrita,
                                       str_carrera,
                                       nivel_preinscrita,
                                       list_matrequisito,
                                       tipo_materia_preinscrita,
                                       False,
                                       esta_preinscrita_autorizada,
                                       Nothing,
                                       clave_materia_inscribir_preinscribir,
                                       False,
                                       str_facultad,
                                       lniveles_largos,
                                       objFSolicitudAutorizaciones.edoMateria)

            ' Points the selection at the subject just requested and clears any group, then
            ' reloads the list with the ciclo and periodo of the enrolment cycle.
            claveMateriaSeleccionadaAutorizaciones = clave_materia_inscribir_preinscribir

            claveGrupoAutorizaciones = ""



            'REFRESCAR EL MAPA DE Autorizaciones
            Mostrar_Dialogo_ListadoSolicitudAutorizaciones(SqlConnection,
                                                           cicloEscolarInscripcion.Ciclo,
                                                           cicloEscolarInscripcion.Periodo,
                                                           str_plan, str_carrera,
                                                           generacion, str_clave, True,
                                                           True, list_materias, lSolicitudesAutorizaciones)

        End If

    End Sub

    ''' <summary>
    ''' Appends one bold, enabled, coloured entry wired to tsm_menu_proceso_Click and returns the
    ''' same strip. The new item is reached through Items.Count - 1, which holds because Add appends
    ''' at the end.
    ''' </summary>
    Private Function Inserta_CM_boton_Der(ByVal CM_boton_Der As System.Windows.Forms.ContextMenuStrip,
                                          ByVal texto As String,
                                          ByVal colore As System.Drawing.Color,
                                          ByVal indice As Int16) As ContextMenuStrip

        CM_boton_Der.Items.Add(texto, Nothing, AddressOf tsm_menu_proceso_Click)

        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Text = texto

        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).ForeColor = colore

        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Enabled = True

        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Font = New Font(System.Drawing.FontFamily.GenericSansSerif, 9, System.Drawing.FontStyle.Bold)

        CM_boton_Der.Items(CM_boton_Der.Items.Count - 1).Owner = CM_boton_Der

        Return CM_boton_Der

    End Function

    ''' <summary>
    ''' Handles the menu action and proceeds only while the first item of the form's CM_boton_Der is
    ''' pressed. All further work needs obj_proceso_realizar = -1, a session outside the students'
    ''' application and a PREINSCRIPCION or MODIFICACION_DE_PREINSCRIPCION map. It then opens the
    ''' request window or deletes an existing request, depending on obj_proceso_final_realizar as
    ''' Ajustar_Menu_Auxiliar left it.
    ''' </summary>
    Private Sub Mostrar_Dialogo_FSolicitudAutorizaciones(sender As Object, e As EventArgs)

        Dim mensaje As String = ""

        'solamente es valido para los casos: 5

        If CM_boton_Der.Items(0).Pressed Then

            ' Subjects in NO_PREINSCRITO_MODIFICACIONES are refused before any database access,
            ' with a notice that written authorization is required.
            If obj_proceso_realizar = -1 AndAlso Not aplicacion_alumnos AndAlso
               (tipo_prueba = TIPO_MAPA.PREINSCRIPCION OrElse tipo_prueba = TIPO_MAPA.MODIFICACION_DE_PREINSCRIPCION) AndAlso
               estadoMateria = EDOMATERIAS.NO_PREINSCRITO_MODIFICACIONES Then

                MessageBox.Show("No es posible realizar una solicitud para el estatus de la materia." &
                                vbCrLf & vbCrLf & "Es necesaria una autorización por escrito del CONSEJO TÉCNICO",
                                "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Exit Sub

            End If

            If obj_proceso_realizar = -1 AndAlso Not aplicacion_alumnos AndAlso
               (tipo_prueba = TIPO_MAPA.PREINSCRIPCION OrElse tipo_prueba = TIPO_MAPA.MODIFICACION_DE_PREINSCRIPCION) Then

                ' Given the enclosing test, only PREINSCRIPCION and MODIFICACION_DE_PREINSCRIPCION
                ' reach here, and both are listed, so the payment check runs on every pass.
                If tipo_prueba = TIPO_MAPA.MODIFICACION_DE_PREINSCRIPCION OrElse
               tipo_prueba = TIPO_MAPA.MODIFICACION_DE_PRE_INSCRITA OrElse
               tipo_prueba = TIPO_MAPA.PREINSCRIPCION OrElse
               tipo_prueba = TIPO_MAPA.BAJA_DE_MATERIA_PREINSCRITA Then

                    'VERIFICO SI YA HA PAGADO SU INSCRIPCION PARA PODER PEDIR AUTORIZACIONES
                    Dim obj_forall As ForAll
                    Dim mensaje_pago As String

                    obj_forall = New ForAll

                    ' Payment is checked against cicloEscolarActual, while the request itself is
                    ' built with cicloEscolarInscripcion. Any non-empty message from this query
                    ' means no payment is recorded, and the action stops.
                    mensaje_pago = obj_forall.Consulta_Pago_inscripcion_BD(str_clave, cicloEscolarActual.Ciclo, cicloEscolarActual.Periodo, SqlConnection)


                    If mensaje_pago <> "" Then

                        MessageBox.Show("No tiene registrado el Pago de su Inscripción", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub

                    End If

                End If

                ' A new request window opens only when the subject is not already PENDIENTE.
                If obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.SOLICITAR_AUTORIZACION AndAlso
            estadoMateria <> EDOMATERIAS.PENDIENTE Then
                    ' Local switches for how the window is shown: floating means a modeless window
                    ' owned by this form; otherwise it is a modal dialog.
                    Dim flotante As Boolean = True
                    Dim transparencia As Boolean = False
                    Dim mostrar As Boolean = True
                    Dim __dock__ As Boolean = False

                    '1.- Verificar volver a abrirla

                    If flotante Then

                        ' Closes an already open request window found by form name, matched
                        ' without regard to case; only the first match is closed.
                        If OwnedForms IsNot Nothing AndAlso OwnedForms.Length > 0 Then

                            For w As Int16 = 0 To OwnedForms.Length - 1

                                If OwnedForms(w).Name = "FSolicitudAutorizaciones" Then

                                    OwnedForms(w).Close()

                                    Exit For

                                End If

                            Next

                        End If

                    End If

                    ' The subject key is clave_materia_preinscrita when that is not empty and
                    ' clave_materia_inscribir_preinscribir otherwise. EventoEliminarSolicitud
                    ' picks its key by the same rule.
                    objFSolicitudAutorizaciones = _
                        New FSolicitudAutorizaciones(str_clave, str_carrera, generacion, str_plan, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, usuario_a_guardar, _
                                                     IIf(clave_materia_preinscrita = "", clave_materia_inscribir_preinscribir, clave_materia_preinscrita), estadoMateria, SolicitudFueraFechas)

                    If flotante Then

                        ' Docks the window at the form's lower left: Y = form top + form height -
                        ' window height - ANCHO_AREAS_EXTRA. For example, a form at Y 50 that is
                        ' 800 high, a 200-high window and an extra area of 40 give Y = 610.
                        objFSolicitudAutorizaciones.Location = New Point(Me.Location.X, Me.Location.Y + Me.Height - objFSolicitudAutorizaciones.Height - ANCHO_AREAS_EXTRA)
                        objFSolicitudAutorizaciones.myCaller = Me

                        objFSolicitudAutorizaciones.AllowTransparency = transparencia

                        ' Owning the window keeps it above the map. The FormClosed handler added
                        ' next is what refreshes the map when a request has been added.
                        Me.AddOwnedForm(objFSolicitudAutorizaciones)

                        AddHandler objFSolicitudAutorizaciones.FormClosed, AddressOf FSolicitudAutorizaciones_Closed

                    Else

                        objFSolicitudAutorizaciones.AllowTransparency = transparencia

                    End If

                    ' Inicia_Dialogo runs before Show so the window is filled with the subject
                    ' name and type looked up in list_materias and with the state text.
                    objFSolicitudAutorizaciones.Inicia_Dialogo(flotante,
                                                               mostrar,
                                                               materia_preinscrita,
                                                               RegresaTextoEstadoMateria(estadoMateria),
                                                               str_grupos,
                                                               Compartida.Busca_Nombre_Materia2(clave_materia_inscribir_preinscribir, list_materias),
                                                               clave_materia_inscribir_preinscribir, Compartida.RegresaNombreElectivaLibre(idElectivaLibre), CType(Compartida.Busca_ClaveTipoMateria(clave_materia_inscribir_preinscribir, list_materias), TIPOS_MATERIAS))

                    If flotante Then

                        ' Show returns at once, and focusing the map afterwards lets the user keep
                        ' working on it while the window stays open.
                        objFSolicitudAutorizaciones.Show()

                        Me.Focus()

                    Else

                        objFSolicitudAutorizaciones.ShowDialog()

                    End If

                    ' The window can ask to be closed through its cerrar flag. With Show the flag
                    ' is read right after showing, and with ShowDialog after the dialog returns.
                    If objFSolicitudAutorizaciones.cerrar Then

                        objFSolicitudAutorizaciones.Close()

                    End If

                ElseIf obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.SOLICITAR_TRAMITE_ORDINARIO OrElse obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.CANCELO_SOLICITUD_DE_TRAMITORDINARIO Then

                    ' Requesting an ordinary procedure and cancelling one both go through deletion
                    ' of the existing request.
                    EventoEliminarSolicitud()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fucniona para determinar si poner o no el doble buffer, esta usualmente desactivado, lo puedo activar e iniciar
    ''' con esta funcion solamente finalizada la carga del mapa, y no antes para que no parpadee al cargarse en memoria
    ''' </summary>
    Private Sub TurnOffFormLevelDoubleBuffering()

        ' Turning the flag off and then assigning MaximizeBox makes WinForms re-apply the form
        ' styles, which reads CreateParams again and restores the captured original extended
        ' style.
        enableFormLevelDoubleBuffering = False

        MaximizeBox = True

    End Sub


    ''' <summary>
    ''' Deletes the request for the current subject and, only when that succeeds, restores the
    ''' subject's state, reorders the remaining requests of its group and reloads the list. The
    ''' subject key follows the same rule as the request window. For the state change, a cancelled
    ''' ordinary procedure is passed as SOLICITAR_TRAMITE_ORDINARIO, with PRESENTACION_RAPIDA as the
    ''' third argument.
    ''' </summary>
    Private Sub EventoEliminarSolicitud()

        Dim mensajeEliminar As String = ""

        ' Deletion runs on a new connection built from the settings connection string, and
        ' Eliminar_AutorizacionAlumnos_BD closes it. The later steps use the form's SqlConnection
        ' instead.
        If Eliminar_AutorizacionAlumno(str_clave, str_carrera, generacion, str_plan, cicloEscolarInscripcion.Ciclo,
                                       cicloEscolarInscripcion.Periodo, New SqlConnection(My.Settings.TMP_escolarConnectionString), usuario_a_guardar,
                                       IIf(clave_materia_preinscrita = "", clave_materia_inscribir_preinscribir, clave_materia_preinscrita)) Then

            'las materias canceladas regresan a su estado anterior

            Cambia_Edo_MateriaXCalificaciones(IIf(clave_materia_preinscrita = "", clave_materia_inscribir_preinscribir, clave_materia_preinscrita), _
                                           IIf(obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.CANCELO_SOLICITUD_DE_TRAMITORDINARIO, PROCESO_FINAL_REALIZAR.SOLICITAR_TRAMITE_ORDINARIO, obj_proceso_final_realizar), EDOMATERIAS.PRESENTACION_RAPIDA)

            ' The group is looked up in lSolicitudesAutorizaciones before the list is reloaded and
            ' before claveGrupoAutorizaciones is cleared below, since both of those steps would
            ' lose it.
            Me.claveGrupoAutorizaciones = BuscaGrupoMateriaAutorizaciones(lSolicitudesAutorizaciones, IIf(clave_materia_preinscrita = "", clave_materia_inscribir_preinscribir, clave_materia_preinscrita))

            Compartida.Ordena_Sobrecupo_AutorizacionAlumnos_DB(IIf(clave_materia_preinscrita = "", clave_materia_inscribir_preinscribir, clave_materia_preinscrita),
                                                                    claveGrupoAutorizaciones,
                                                                           cicloEscolarInscripcion.Ciclo,
                                                                           cicloEscolarInscripcion.Periodo,
                                                                           SqlConnection,
                                                                           mensajeEliminar)
            ' A non-empty message from the reorder step is shown as an error, but the refresh
            ' still runs.
            If mensajeEliminar <> "" Then
                MessageBox.Show(mensajeEliminar, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            'REFRESCAR EL MAPA DE Autorizaciones
            claveMateriaSeleccionadaAutorizaciones = ""
            claveGrupoAutorizaciones = ""

            Mostrar_Dialogo_ListadoSolicitudAutorizaciones(SqlConnection,
                                                           cicloEscolarInscripcion.Ciclo,
                                                           cicloEscolarInscripcion.Periodo,
                                                           str_plan, str_carrera,
                                                           generacion, str_clave, True,
                                                           True, list_materias, lSolicitudesAutorizaciones)

        End If

    End Sub

    ''' <summary>
    ''' Resolves today's calendar process and its log procedure, then deletes the request through
    ''' Eliminar_AutorizacionAlumnos_BD with fixed application and process log codes. The outcome is
    ''' reported in a message box. Returns True only when the procedure reports status 1.
    ''' </summary>
    Public Function Eliminar_AutorizacionAlumno(ByVal claveUnica As String, ByVal claveCarrera As String, ByVal generacion As Int16, ByVal clavePlanEstudios As Int16, ByVal ciclo As String, ByVal periodo As String, ByVal sqlconexion As SqlConnection, ByVal usuario As String, ByVal claveMateria As String) As Boolean

        Dim mensaje As String = ""
        Dim obj_forall As ForAll
        Dim obj_proceso_calendario_actual As PROCESO_CALENDARIO
        Dim obj_log_tramite As LOGTRAMITE


        obj_forall = New ForAll


        ' Date.Today decides which calendar process is logged with the deletion.
        obj_proceso_calendario_actual = CType(obj_forall.RetornaProcesoCalendarioActual(sqlconexion, Date.Today), PROCESO_CALENDARIO)

        obj_log_tramite = obj_forall.RetornaLogTramite(obj_proceso_calendario_actual)


        If Me.Eliminar_AutorizacionAlumnos_BD(claveUnica, claveCarrera, Me.generacion, clavePlanEstudios, ciclo, periodo, sqlconexion, usuario, LOGAPLICACION.AUTORIZACIONES, obj_log_tramite, LOGPROCESO.AUTORIZACION_ALUMNOS, obj_proceso_calendario_actual, mensaje, claveMateria) Then

            MessageBox.Show("La solicitud fue eliminada correctametne.", "ELIMINACIÓN REALIZADA", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True
        Else

            MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End If

    End Function

    ''' <summary>
    ''' Calls the stored procedure Eliminar_AutorizacionAlumnos and reads its status from the first
    ''' cell. 1 returns True, 2 sets a not-found message and 0 a failure message. Any other value,
    ''' an empty result or an exception returns False. The connection is closed on every path.
    ''' </summary>
    Private Function Eliminar_AutorizacionAlumnos_BD(ByVal claveUnica As String, ByVal claveCarrera As String, ByVal generacion As Int16, ByVal clavePlanEstudios As Int16, ByVal ciclo As String, ByVal periodo As String, ByVal sqlconexion As SqlConnection,
                                                     ByVal usuario As String, ByVal id_logaplicacion As LOGAPLICACION, ByVal id_logtramite As LOGTRAMITE, ByVal id_logproceso As LOGPROCESO, ByVal idTipoProceso As PROCESO_CALENDARIO, ByRef mensaje As String, ByVal claveMateria As String) As Boolean

        Dim sqldataadapter As SqlDataAdapter
        Dim sqlparametercollection As SqlParameterCollection
        Dim datatable_autorizaciones As DataTable

        datatable_autorizaciones = New DataTable
        ' The procedure runs through a data adapter, so its status comes back as the first cell of
        ' a result table; Fill opens a closed connection by itself.
        sqldataadapter = New SqlDataAdapter("Eliminar_AutorizacionAlumnos", sqlconexion)
        sqldataadapter.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure
        sqlparametercollection = sqldataadapter.SelectCommand.Parameters

        sqlparametercollection.AddWithValue("@clave_unica", claveUnica)
        sqlparametercollection.AddWithValue("@clave_materia", claveMateria)
        sqlparametercollection.AddWithValue("@clave_ciclo_escolar", ciclo)
        sqlparametercollection.AddWithValue("@periodo", periodo)
        sqlparametercollection.AddWithValue("@clave_plan_estudios", clavePlanEstudios)
        sqlparametercollection.AddWithValue("@clave_carrera", claveCarrera)
        sqlparametercollection.AddWithValue("@generacion", generacion)
        sqlparametercollection.AddWithValue("@elimino", usuario)
        sqlparametercollection.AddWithValue("@errror", "")
        sqlparametercollection.AddWithValue("@id_logaplicacion", id_logaplicacion)
        sqlparametercollection.AddWithValue("@id_logtramite", id_logtramite)
        sqlparametercollection.AddWithValue("@id_logproceso", id_logproceso)
        ' A NULO calendar process is sent as DBNull instead of its enum value.
        sqlparametercollection.AddWithValue("@id_logtipo_proceso", If(idTipoProceso = PROCESO_CALENDARIO.NULO, DBNull.Value, idTipoProceso))

        ' Only the local reference is dropped; the parameters stay on the command.
        sqlparametercollection = Nothing

        Try

            sqldataadapter.Fill(datatable_autorizaciones)

            If Not datatable_autorizaciones Is Nothing AndAlso datatable_autorizaciones.Rows.Count > 0 Then


                If Not sqldataadapter Is Nothing Then
                    sqldataadapter.Dispose()
                    sqldataadapter = Nothing
                End If

                sqlconexion.Close()

                ' Negative statuses skip the checks and, like 2 and 0, fall through to the shared
                ' cleanup and False. A non-numeric first cell makes CInt throw, and the Catch
                ' turns that into the generic failure message.
                If CInt(datatable_autorizaciones.Rows(0)(0)) >= 0 Then


                    If CInt(datatable_autorizaciones.Rows(0)(0)) = 1 Then

                        datatable_autorizaciones = Nothing

                        ' Status 1 returns here, after the adapter has been disposed and the
                        ' connection closed above.
                        Return True

                    ElseIf CInt(datatable_autorizaciones.Rows(0)(0)) = 2 Then

                        mensaje = "No se encontró la SOLICITUD."

                    ElseIf CInt(datatable_autorizaciones.Rows(0)(0)) = 0 Then

                        mensaje = "Ocurrió un error al eliminar la SOLICiTUD," & vbNewLine & "favor de intentarlo nuevamente."

                    End If

                    datatable_autorizaciones = Nothing

                End If

            End If

        Catch ex As Exception

            ' Any exception, whether from the connection, the procedure or the conversion,
            ' replaces mensaje with this generic text.
            mensaje = "Ocurrió un error al intentar eliminarla."

            If Not datatable_autorizaciones Is Nothing Then
                datatable_autorizaciones = Nothing
            End If

        End Try

        If Not datatable_autorizaciones Is Nothing Then
            datatable_autorizaciones = Nothing
        End If

        If Not sqldataadapter Is Nothing Then
            sqldataadapter.Dispose()
            sqldataadapter = Nothing
        End If

        ' Reached on every path except success. Closing an already closed connection does nothing,
        ' so the earlier Close above does no harm.
        sqlconexion.Close()
        Return False

    End Function

#Region "Pinta las 5 Opciones avanzadas"



    ''' <summary>
    ''' Scans Array_materias in order and returns the first button whose Name equals nombre_boton,
    ''' ignoring case under Option Compare Text. Returns Nothing when there is no match, or when the
    ''' scan throws, in which case an error message is shown first.
    ''' </summary>
    Public Function Busca_Materia_Arreglo_MapaCurricular_Ubicar(nombre_boton As String) As Button

        Try

            For Each mat As CBotonMateria In Array_materias

                If mat.Regresa_Boton.Name = nombre_boton Then

                    Return mat.Regresa_Boton

                End If

            Next

        Catch ex As Exception

            MessageBox.Show("Ocurrió un error al intentar Buscar Materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Places a rounded, white-filled rectangle with a thick border over the given button and
    ''' starts the blink timer. The container and shape are created on the first call only and
    ''' reused afterwards. Each later call just moves and resizes the shape and restarts the
    ''' countdown at 15 ticks.
    ''' </summary>
    Public Sub Dibuja_Marcado(boton As System.Windows.Forms.Button, ancho_fijo_izq As Short) Implements IAutorizaciones.Dibuja_Marcado

        Dim CO As Int32 = 70

            If (canvas Is Nothing) Then

                canvas = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
                If (theShape Is Nothing) Then
                    theShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape
                End If
                canvas.Parent = Me
                theShape.Parent = canvas

                theShape.CornerRadius = 5
                theShape.FillColor = Color.White
                theShape.FillStyle = PowerPacks.FillStyle.Solid
                theShape.BorderWidth = 3

            End If

        theShape.Size = New Size(boton.Width, boton.Height)
            ' The shape is shifted right by ancho_fijo_izq. For example, a button at (120, 300)
            ' with an offset of 30 gets the shape at (150, 300), at the button's own size.
            theShape.Location = New Point(boton.Location.X + ancho_fijo_izq, boton.Location.Y)

            canvas.Visible = True
            ' Bringing the container to the front keeps the shape drawn above the form's other
            ' controls.
            canvas.BringToFront()
            canvas.Refresh()

            tiempo_activacion = 15

            Timer1.Enabled = True



    End Sub


    ''' <summary>
    ''' Kept between ticks and never reset by Dibuja_Marcado, so a new highlight continues the
    ''' colour cycle from where the last one stopped.
    ''' </summary>
    Dim fase_parpadeo As Int16

    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        ' fase_parpadeo cycles 1 (red), 2 (no change), 3 (blue), then reset to 0. Over 15 ticks this shows
        ' red on ticks 1, 5, 9 and 13 and blue on ticks 3, 7, 11 and 15.
        fase_parpadeo = fase_parpadeo + 1
        ' tiempo_activacion counts the ticks left; Dibuja_Marcado sets it to 15.
        tiempo_activacion -= 1

        If fase_parpadeo = 1 Then

            theShape.BorderColor = Color.Red

        ElseIf fase_parpadeo = 2 Then


        ElseIf fase_parpadeo = 3 Then

            theShape.BorderColor = Color.Blue

        Else

            fase_parpadeo = 4

            fase_parpadeo = 0

        End If


        ' When the countdown runs out, the timer stops and the whole container is hidden, which
        ' removes the highlight. The shape keeps its last border colour for the next call.
        If tiempo_activacion <= 0 Then

            Timer1.Enabled = False

            canvas.Visible = False

        End If


    End Sub

#End Region

#Region "METODOS PARA VER MATERIAS MAPA CURRICULAR"


    ''' <summary>
    ''' Opens the subject search window built from the current career, plan and area, first closing
    ''' an earlier one when floating. The floating layout and closing rule match the request window,
    ''' except that this window sits 10 pixels higher: Y = form top + form height - window height -
    ''' ANCHO_AREAS_EXTRA - 10.
    ''' </summary>
    Private Sub Mostrar_Dialogo_Materias(flotante As Boolean, texto As String, color_fondo As System.Drawing.Color, transparencia As Boolean)

        If flotante Then

            If OwnedForms IsNot Nothing AndAlso OwnedForms.Length > 0 Then

                For w As Int16 = 0 To OwnedForms.Length - 1

                    If OwnedForms(w).Name = "FMaterias" Then

                        OwnedForms(w).Close()

                        Exit For

                    End If

                Next

            End If

        End If

        obj_ubica_materias = New FMaterias(str_carrera, str_plan, area_especializacion)

        obj_ubica_materias.Text = texto

        obj_ubica_materias.BackColor = color_fondo

        If flotante Then

            obj_ubica_materias.Location = New Point(Me.Location.X, Me.Location.Y + Me.Height - obj_ubica_materias.Height - ANCHO_AREAS_EXTRA - 10)
            obj_ubica_materias.myCaller = Me

            obj_ubica_materias.AllowTransparency = transparencia

            Me.AddOwnedForm(obj_ubica_materias)

        Else

            obj_ubica_materias.AllowTransparency = transparencia

        End If

        ' The window loads its content before it is shown, whether floating or modal.
        obj_ubica_materias.Muestra_Horario_Materias(flotante)

        If flotante Then

            obj_ubica_materias.Show()

        Else

            obj_ubica_materias.ShowDialog()

        End If

        ' The cerrar flag lets the window ask to be closed once shown, or once the modal call
        ' returns.
        If obj_ubica_materias.cerrar Then

            obj_ubica_materias.Close()

        End If

    End Sub
    Private Sub ts_buscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_buscar.Click
        ' The search button always opens the floating variant with a white background and
        ' transparency allowed.
        Mostrar_Dialogo_Materias(True, "Buscar Materias ...", Color.White, True)
    End Sub

#End Region

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are disposed only on an explicit dispose. The base form is
            ' disposed in Finally, so that still runs if a component throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
