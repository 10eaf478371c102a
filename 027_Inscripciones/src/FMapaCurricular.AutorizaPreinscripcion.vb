' Handles the curricular map form's exit menu actions, the requests to add or drop a subject, and
' the authorization of a student's pre-enrolled subjects followed by an optional notification
' email. Authorization runs in a fixed order. For faculty "015", the reply of
' FCorreos.ValidarEstadoEnvioCorreo is first turned into an AUTORIZARXENVIO_CORREO state. The
' pending subject keys are then collected and adjusted against lInscripcionxConsejo according to
' that state, GeneraAutorizaciones writes them to the database and the in-memory map, and only
' then is the email started on a BackgroundWorker. All steps share form fields such as str_clave,
' str_carrera, str_plan, generacion, cicloEscolarInscripcion, str_grupos and one SqlConnection.
' Option Compare Text makes the = and <> string comparisons case-insensitive, while the
' String.Contains checks on group and message text stay case-sensitive.
Option Compare Text

Imports System.Windows.Forms
Imports Compartida
Imports Compartida.ForAll.EDO_INSCRIPCION
Imports System.Data.SqlClient
Imports Compartida.ForAll
Imports System.ComponentModel
Imports MateriasInscribir

#Disable Warning BC42016 ' Conversión de "Object" a "Integer".
#Disable Warning BC42016 ' Conversión de "Object" a "String".


Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements IAutorizaciones

#Region "VARIABLES"

#End Region

#Region "EVENTOS"

    ''' <summary>
    ''' Closes the form by a different path per state. In a preinscription period outside INSCRIBIR,
    ''' users allowed to preinscribe close directly from the consultation or student applications,
    ''' and elsewhere the kardex review call runs first. Users not allowed to preinscribe can close
    ''' only if str_grupos contains "grupo-computacion"; anyone else stays on the form. When
    ''' bandera_cerrar_datos_no_encontrados is set and nothing was authorized, neither inner branch
    ''' runs and the form also stays open.
    ''' </summary>
    Private Sub salir_sin_guardar_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salir_sin_guardar_ToolStripMenuItem.Click
        If (bandera_periodo_preinscripcion = TIPO_PERIODO_PREINSCRIPCION.PREINSCRIPCION_NUEVOS Or bandera_periodo_preinscripcion = TIPO_PERIODO_PREINSCRIPCION.PREINSCRIPCION) AndAlso obj_proceso_realizar <> ForAll.PROCESO_REALIZAR.INSCRIBIR Then

            If Valida_Grupo_PreInscribir(str_grupos) Then
                If TIPO_APLICACION = APLICACION.ECONSULTAS Or TIPO_APLICACION = APLICACION.EALUMNOS Then
                    band_salio_boton = True
                    Me.Close()
                Else
                    ' Both branches make the same database call and differ only in the flag
                    ' combination that reaches it: data found with nothing authorized yet, or
                    ' preinscriptions already authorized.
                    If Not bandera_cerrar_datos_no_encontrados And Not bandera_autorizo_preinscritas Then
                        Dim MateriaPreInscrita As ForAll.MAT_PRE_INSCRITAA = Nothing

                        Dim str_clave_materia As String = ""
                        Dim str_nombre_materia As String = ""

                        ' band_salio_boton is set before Me.Close, so code run by the form's
                        ' closing events already sees that the exit came from this menu.
                        band_salio_boton = True

                        ' Calls Actualiza_RevisoKardex_Alumnos_BD for the current student, school
                        ' cycle and period, career, plan and generation before the form closes.
                        C_SQL.Actualiza_RevisoKardex_Alumnos_BD(str_clave, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, SqlConnection, str_carrera, str_plan, generacion)
                        Me.Close()
                    ElseIf bandera_autorizo_preinscritas Then
                        band_salio_boton = True
                        C_SQL.Actualiza_RevisoKardex_Alumnos_BD(str_clave, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, SqlConnection, str_carrera, str_plan, generacion)
                        Me.Close()
                    End If
                End If
            Else
                ' The check is a substring match on the whole str_grupos text, so any group text
                ' containing "grupo-computacion" also matches.
                If str_grupos.Contains("grupo-computacion") Then
                    Me.Close()
                End If
            End If

        ElseIf obj_proceso_realizar = ForAll.PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
            'Se agrego para las solicitudes
            If str_facultad = "015" Then
                ' For faculty "015" in the non-opportunity process, the survey is shown unless
                ' str_grupos contains any of the three listed group names. ShowDialog blocks until
                ' the survey closes, and only then does this form close.
                If Not str_grupos.Contains("grupo-computacion") Then
                    If Not str_grupos.Contains("supervisoresescolarvisual") Then
                        If Not str_grupos.Contains("coordinadoresposgrado") Then
                            ' FEncuesta receives the student key. It is disposed explicitly
                            ' because a form shown with ShowDialog is not disposed when it closes.
                            Dim frmEncuesta As New FEncuesta(str_clave)
                            frmEncuesta.ShowDialog()
                            If frmEncuesta IsNot Nothing Then
                                frmEncuesta.Dispose()
                                frmEncuesta = Nothing
                            End If
                        End If
                    End If
                End If
            End If

            band_salio_boton = True
            Me.Close()
        Else
            band_salio_boton = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Takes the same decisions as the exit-without-saving handler, including the paths where the
    ''' form stays open.
    ''' </summary>
    Private Sub salir_y_guardarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salir_y_guardarToolStripMenuItem.Click

        If (bandera_periodo_preinscripcion = TIPO_PERIODO_PREINSCRIPCION.PREINSCRIPCION_NUEVOS Or bandera_periodo_preinscripcion = TIPO_PERIODO_PREINSCRIPCION.PREINSCRIPCION) AndAlso obj_proceso_realizar <> ForAll.PROCESO_REALIZAR.INSCRIBIR Then

            If Valida_Grupo_PreInscribir(str_grupos) Then
                If TIPO_APLICACION = ForAll.APLICACION.ECONSULTAS Or TIPO_APLICACION = ForAll.APLICACION.EALUMNOS Then
                    band_salio_boton = True
                    Me.Close()
                Else
                    If Not bandera_cerrar_datos_no_encontrados And Not bandera_autorizo_preinscritas Then
                        band_salio_boton = True
                        C_SQL.Actualiza_RevisoKardex_Alumnos_BD(str_clave, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, SqlConnection, str_carrera, str_plan, generacion)
                        Me.Close()
                    ElseIf bandera_autorizo_preinscritas Then
                        band_salio_boton = True
                        C_SQL.Actualiza_RevisoKardex_Alumnos_BD(str_clave, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, SqlConnection, str_carrera, str_plan, generacion)
                        Me.Close()
                    End If
                End If
            Else
                If str_grupos.Contains("grupo-computacion") Then
                    Me.Close()
                End If
            End If

        ElseIf obj_proceso_realizar = ForAll.PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
            'Se agrego para las solicitudes
            If str_facultad = "015" Then
                If Not str_grupos.Contains("grupo-computacion") Then
                    If Not str_grupos.Contains("supervisoresescolarvisual") Then
                        If Not str_grupos.Contains("coordinadoresposgrado") Then
                            Dim frmEncuesta As New FEncuesta(str_clave)
                            frmEncuesta.ShowDialog()
                            If frmEncuesta IsNot Nothing Then
                                frmEncuesta.Dispose()
                                frmEncuesta = Nothing
                            End If
                        End If
                    End If
                End If
            End If

            band_salio_boton = True
            Me.Close()
        Else
            band_salio_boton = True
            Me.Close()
        End If

    End Sub

#End Region

#Region "FUNCIONES Y PROCEDIMIENTOS"


    ''' <summary>
    ''' Turns an approved enrollment into a drop request, only in the
    ''' INSCRIPCION_MATERIAS_NO_OPORTUNIDAD process. The parameter obj_proceso_realizar shadows the
    ''' form field of the same name, so the check uses the caller's value. Any other value of
    ''' obj_edo_inscripcion_insertado, including Solicitada, leaves everything unchanged, so a
    ''' second call does nothing.
    ''' </summary>
    Private Sub Solicita_BAJA(ByVal obj_proceso_realizar As Compartida.ForAll.PROCESO_REALIZAR, ByVal edoMateriaOriginal As ForAll.EDOMATERIAS)
        If obj_proceso_realizar = ForAll.PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
            If obj_edo_inscripcion_insertado = ForAll.EDO_INSCRIPCION.Aprovada Then
                obj_edo_inscripcion_insertado = ForAll.EDO_INSCRIPCION.Solicitada
                ' The field is changed before the call, so ActualizaMateria_Edo_Inscripcion
                ' receives the new Solicitada state together with the subject's original
                ' EDOMATERIAS value.
                ActualizaMateria_Edo_Inscripcion(clave_materia_inscribir_preinscribir, obj_edo_inscripcion_insertado, edoMateriaOriginal)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records an add request for clave_materia_inscribir_preinscribir in the non-opportunity
    ''' process and, if the insert succeeds, mirrors it in the map and in-memory lists. Nothing in
    ''' memory changes when Inserta_inscripcion_Solicitada_BD returns False.
    ''' </summary>
    Private Sub Solicitad_ALTA(ByVal obj_proceso_realizar As Compartida.ForAll.PROCESO_REALIZAR, ByVal plan As Short, ByVal generacion As Short, ByVal edoMateriaOriginal As ForAll.EDOMATERIAS)
        If obj_proceso_realizar = ForAll.PROCESO_REALIZAR.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD Then
            ' The row is inserted with SIN_INSCRIBIR as its state and with the modality that
            ' BuscaTipoModalidadPreInscripcion returns for the same subject key.
            If (C_SQL.Inserta_inscripcion_Solicitada_BD(str_clave, clave_materia_inscribir_preinscribir, "000", cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_carrera, 0, BuscaTipoModalidadPreInscripcion(clave_materia_inscribir_preinscribir), SqlConnection, ForAll.EDO_INSCRIPCION.SIN_INSCRIBIR, plan, generacion)) Then
                MessageBox.Show("La Materia fué Solicitada como Alta", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)

                obj_edo_inscripcion_insertado = ForAll.EDO_INSCRIPCION.SIN_INSCRIBIR
                Dim edoMateria As ForAll.EDOMATERIAS
                ' The pre-enrolled subject's map cell gets CURSO_NO_APROVADO when the requested
                ' subject is that same subject, and MATERIA_EQUIVALENTE_CON_BAJAS when another key
                ' is requested in its place. For example, preinscrita "A" with requested "A" gives
                ' the first state, and requested "B" gives the second.
                If clave_materia_preinscrita = clave_materia_inscribir_preinscribir Then
                    edoMateria = ForAll.EDOMATERIAS.CURSO_NO_APROVADO
                Else
                    edoMateria = ForAll.EDOMATERIAS.MATERIA_EQUIVALENTE_CON_BAJAS
                End If

                ' The lists change only when the map cell changed. The subject is first inserted
                ' into list_matinscritas, and then list_matinscritas is replaced by the list
                ' returned from the state change.
                If Cambia_Edo_Materia_PRE_INS(edoMateria, clave_materia_preinscrita, str_carrera, nivel_preinscrita, list_matrequisito, criterio:=tipo_materia_preinscrita, obj_edo_inscripcion_insertado:=obj_edo_inscripcion_insertado, str_facultad:=str_facultad, lniveles_largos:=lniveles_largos, edoMateriaOriginal:=edoMateriaOriginal) Then
                    'Agrega la materia para estado de Inscripcion Solicitada 
                    Compartida.Inserta_materia_lMaterias_Inscritas(clave_materia_inscribir_preinscribir, list_matinscritas, list_mat_preinscritas, obj_tipo_proceso, list_mat_revalidadas_encontrada)
                    'Cambia el edo a la materia dada de alta
                    list_matinscritas = Compartida.Cambiar_Edo_Inscripcion_List_Mat_Inscritas(list_matinscritas, clave_materia_inscribir_preinscribir, obj_tipo_proceso, clave_materia_preinscrita, list_mat_revalidadas_encontrada)
                End If
            End If
        End If
    End Sub

    Private Sub ts_autorizar_preinscripcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_autorizar_preinscripcion.Click
        If list_mat_preinscritas IsNot Nothing AndAlso list_mat_preinscritas.Count > 0 Then
            ' NADA is the starting state. It reaches the filtering step only when inserting the
            ' conditional email record reports an error, and then neither filtering branch below
            ' runs.
            Dim estadoAutorizacion As AUTORIZARXENVIO_CORREO = AUTORIZARXENVIO_CORREO.NADA
            Dim dtEnvio_Correo As New DataTable
            Dim boolExistenCondicionadas As Boolean = False

            Dim dtTablaParam As DataTable
            Dim referencia As Short = 0
            Dim msgReferencia As String = ""

            Dim LclavesMaterias As New ArrayList()

            Dim msgErrorEstadoEnvioCorreo As String = ""

            If str_facultad = "015" Then 'Si es de computacion
                Dim obj_correos As New FCorreos(SqlConnection, Compartida, list_materias, list_mat_preinscritas, str_grupos)
                ' The reply is a text message tested by substring below. This call is also relied
                ' on to fill dtEnvio_Correo, whose first row is read in the already-registered
                ' branch.
                msgErrorEstadoEnvioCorreo = obj_correos.ValidarEstadoEnvioCorreo(lInscripcionxConsejo, dtEnvio_Correo)

                'Puede iniciar autorizar-Envio de Correo
                If msgErrorEstadoEnvioCorreo = "" Then
                    ' Here an empty reply counts as an invalid option and aborts. After the
                    ' ActualizarFechaCorreoCondicional_BD and Inserta_EnvioCorreoCondicional_BD
                    ' calls, by contrast, an empty message means success.
                    MessageBox.Show("Opción no válida" + ControlChars.CrLf + ControlChars.CrLf + "No fueron autorizadas las preinscripciones.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.ERROR
                    Exit Sub
                Else
                    ' The reply text is tested in this order: no authorizations, email already
                    ' confirmed, email already registered, then "Continua". A reply matching none
                    ' of them is shown and aborts.
                    If msgErrorEstadoEnvioCorreo.Contains("no hay autorizaciones") Then
                        estadoAutorizacion = AUTORIZARXENVIO_CORREO.TODO

                    ElseIf msgErrorEstadoEnvioCorreo.Contains("Ya se encuentra confirmado el correo") Then
                        ' With the email confirmed, authorization continues only if at least one
                        ' pre-enrolled subject still has Autorizada = 0. Otherwise there is
                        ' nothing left to do, so the message is shown and the handler leaves.
                        Dim banderaEncontrada As Boolean = False
                        For i As Short = 0 To list_mat_preinscritas.Count - 1
                            Dim MateriaPreInscrita As ForAll.MAT_PRE_INSCRITAA = DirectCast(list_mat_preinscritas.Item(i), ForAll.MAT_PRE_INSCRITAA)
                            If MateriaPreInscrita.Autorizada = 0 Then
                                banderaEncontrada = True
                                Exit For
                            End If
                        Next

                        If banderaEncontrada Then
                            estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                        Else
                            MessageBox.Show(msgErrorEstadoEnvioCorreo, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            estadoAutorizacion = AUTORIZARXENVIO_CORREO.ERROR
                            Exit Sub
                        End If

                    ElseIf msgErrorEstadoEnvioCorreo.Contains("Ya se encuentra registrado, el envio del correo.") Then
                        ' Only a user whose groups contain "supervisoresescolarvisual" may go past
                        ' a sent but unanswered email. Every other user, and a supervisor who
                        ' answers No, gets SIN_AUTORIZACIONES.
                        If str_grupos.Contains("supervisoresescolarvisual") Then
                            If MessageBox.Show("Ya fué enviado el correo de confirmación para materias condicionadas, pero aún no ha sido respondido" + ControlChars.CrLf + ControlChars.CrLf + "¿ Aún así, desea autorizar las materias condicionadas ?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.Yes Then
                                ' The id comes from the first row of dtEnvio_Correo.
                                ' msgErrorEstadoEnvioCorreo is passed in and tested right after,
                                ' so the call reports its outcome through it: empty means
                                ' everything is authorized, and any text limits authorization to
                                ' non-conditioned subjects.
                                obj_correos.ActualizarFechaCorreoCondicional_BD(dtEnvio_Correo.Rows(0)("id_envioCorreoCondicional"), SqlConnection, msgErrorEstadoEnvioCorreo, str_clave, str_carrera, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_plan, generacion, 0)

                                If msgErrorEstadoEnvioCorreo = "" Then
                                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.TODO
                                Else
                                    MessageBox.Show(msgErrorEstadoEnvioCorreo + ControlChars.CrLf + ControlChars.CrLf + "Solo serán autorizadas las preinscripciones sin autorizaciones.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                                End If
                            Else
                                ' termina
                                estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                            End If
                        Else
                            estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                        End If

                    ElseIf msgErrorEstadoEnvioCorreo.Contains("Continua") Then 'Buscar las materias condicionadas 
                        ' Because of the AndAlso order, the question box appears only for
                        ' supervisors; other users go straight to the Else branch without being
                        ' asked.
                        If str_grupos.Contains("supervisoresescolarvisual") AndAlso MessageBox.Show("No ha sido enviado el correo de confirmación de las materias condicionadas." + ControlChars.CrLf + ControlChars.CrLf + "¿ Aún así, desea autorizar las materias condicionadas ?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.Yes Then
                            ' A new conditional email record is inserted first. Column 1 of the
                            ' first row of the returned table is then passed as the id whose date
                            ' is updated, and the outcome is checked the same way as in the
                            ' registered-email branch.
                            Dim dtCorreosCondicionales As DataTable = obj_correos.Inserta_EnvioCorreoCondicional_BD("avisos@facultad.example", SqlConnection, dtEnvio_Correo, msgErrorEstadoEnvioCorreo, "")

                            If msgErrorEstadoEnvioCorreo = "" Then
                                obj_correos.ActualizarFechaCorreoCondicional_BD(dtCorreosCondicionales.Rows(0).Item(1), SqlConnection, msgErrorEstadoEnvioCorreo, str_clave, str_carrera, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_plan, generacion, 0)

                                If msgErrorEstadoEnvioCorreo = "" Then
                                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.TODO
                                Else
                                    MessageBox.Show(msgErrorEstadoEnvioCorreo + ControlChars.CrLf + ControlChars.CrLf + "Solo serán autorizadas las preinscripciones sin autorizaciones.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                                End If
                            End If
                        Else
                            ' Users in "grupo-computacion" must send the conditional email from
                            ' its own button first, so the handler stops here without authorizing
                            ' anything.
                            If str_grupos.Contains("grupo-computacion") Then
                                MessageBox.Show("Es necesario que presione el botón..." + ControlChars.CrLf + ControlChars.CrLf + "'CORREO CONDICIONAL'" +
                                                 ControlChars.CrLf + ControlChars.CrLf + "y enviar el correo al alumno," + ControlChars.CrLf + "para poder continuar con la autorización de la preinscripción.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                estadoAutorizacion = AUTORIZARXENVIO_CORREO.NADA
                                Exit Sub
                            Else
                                ' Every remaining user, including a supervisor who answered No,
                                ' continues with SIN_AUTORIZACIONES.
                                If Not str_grupos.Contains("grupo-computacion") AndAlso Not str_grupos.Contains("supervisoresescolarvisual") Then
                                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                                Else
                                    estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES
                                End If
                            End If
                        End If
                    Else
                        MessageBox.Show(msgErrorEstadoEnvioCorreo + ControlChars.CrLf + ControlChars.CrLf + "No fueron autorizadas las preinscripciones.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        estadoAutorizacion = AUTORIZARXENVIO_CORREO.ERROR
                        Exit Sub
                    End If
                End If
            Else
                'Es diferente de Computación 
                estadoAutorizacion = AUTORIZARXENVIO_CORREO.TODO
            End If

            ' Only subjects still unauthorized (Autorizada = 0) become candidates, so already
            ' authorized ones are never sent again.
            For i As Short = 0 To list_mat_preinscritas.Count - 1
                Dim MateriaPreInscrita As ForAll.MAT_PRE_INSCRITAA = DirectCast(list_mat_preinscritas.Item(i), ForAll.MAT_PRE_INSCRITAA)
                If MateriaPreInscrita.Autorizada = 0 Then
                    LclavesMaterias.Add(DirectCast(list_mat_preinscritas.Item(i), ForAll.MAT_PRE_INSCRITAA).ClaveMateria)
                End If
            Next

            If estadoAutorizacion = AUTORIZARXENVIO_CORREO.TODO Then
                If lInscripcionxConsejo IsNot Nothing AndAlso lInscripcionxConsejo.Count > 0 Then
                    Dim existe_clave As Boolean = False
                    For i As Short = 0 To lInscripcionxConsejo.Count - 1
                        For j As Short = 0 To LclavesMaterias.Count - 1
                            If DirectCast(lInscripcionxConsejo(i), ForAll.INSCRIPCIONXCONSEJO).Regresa_claveMateriaRev = LclavesMaterias.Item(j) Then
                                existe_clave = True
                                Exit For
                            End If
                        Next

                        If Not existe_clave Then
                            LclavesMaterias.Add(DirectCast(lInscripcionxConsejo(i), ForAll.INSCRIPCIONXCONSEJO).Regresa_claveMateriaRev)
                        End If
                        ' The flag is reset for each council entry, so a match on one entry does
                        ' not block adding the next.
                        existe_clave = False
                    Next
                End If

            ElseIf estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES Then
                ' SIN_AUTORIZACIONES does the opposite and removes each council key from the
                ' pending list, marking that conditioned subjects exist. For example, pending {A,
                ' B, C} with council {B} leaves {A, C} and sets boolExistenCondicionadas. Exit For
                ' removes at most one copy per council entry and stops the loop right after
                ' RemoveAt shifts the indexes.
                If LclavesMaterias IsNot Nothing AndAlso LclavesMaterias.Count > 0 Then
                    If lInscripcionxConsejo IsNot Nothing AndAlso lInscripcionxConsejo.Count > 0 Then
                        For i As Short = 0 To lInscripcionxConsejo.Count - 1
                            For j As Short = 0 To LclavesMaterias.Count - 1
                                If DirectCast(lInscripcionxConsejo(i), ForAll.INSCRIPCIONXCONSEJO).Regresa_claveMateriaRev = LclavesMaterias.Item(j) Then
                                    LclavesMaterias.RemoveAt(j)
                                    boolExistenCondicionadas = True
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                End If
            End If

            ' When faculty "015" has nothing left to authorize, only a message is shown, chosen by
            ' the user's groups and by whether the email was already registered. Without
            ' conditioned subjects, the message says there is nothing to authorize. For any other
            ' faculty, an empty list still goes on to GeneraAutorizaciones.
            If LclavesMaterias.Count = 0 AndAlso str_facultad = "015" Then 'Computacion

                If str_grupos.Contains("grupo-computacion") AndAlso boolExistenCondicionadas Then
                    MessageBox.Show("Faltan por autorizar materias condicionadas. " + ControlChars.CrLf + ControlChars.CrLf + "Para que sean autorizadas, es necesario que el alumno confirme las materias en el portal de la facultad.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf (Not str_grupos.Contains("grupo-computacion") AndAlso Not str_grupos.Contains("supervisoresescolarvisual") AndAlso Not msgErrorEstadoEnvioCorreo.Contains("Ya se encuentra registrado, el envio del correo.")) AndAlso boolExistenCondicionadas Then
                    MessageBox.Show("Faltan por autorizar materias condicionadas. " + ControlChars.CrLf + ControlChars.CrLf + "Para estas materias, es necesario pasar al DPTO. DE COMPUTACIÓN, para que sean autorizadas.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ElseIf (Not str_grupos.Contains("grupo-computacion") AndAlso Not str_grupos.Contains("supervisoresescolarvisual") AndAlso msgErrorEstadoEnvioCorreo.Contains("Ya se encuentra registrado, el envio del correo.")) AndAlso boolExistenCondicionadas Then
                    MessageBox.Show("Faltan por autorizar materias condicionadas. " + ControlChars.CrLf + ControlChars.CrLf + "Para que sean autorizadas, es necesario que el alumno confirme las materias en el portal de la facultad.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    'No hay materias para autorizar.
                    MessageBox.Show("NO hay materias para autorizar.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

            Else
                ' RegresaTablaParam turns the key list into a DataTable, and GeneraAutorizaciones
                ' reads each key from column 0 of its rows.
                dtTablaParam = Compartida.RegresaTablaParam(LclavesMaterias)
                If GeneraAutorizaciones(dtTablaParam) = True Then
                    If str_facultad = "015" Then
                        ' After a partial authorization, the note about conditioned subjects is
                        ' skipped when the email was already confirmed. For users outside both
                        ' named groups, it is shown only when council subjects were actually
                        ' removed.
                        If (str_grupos.Contains("grupo-computacion") AndAlso estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES AndAlso Not msgErrorEstadoEnvioCorreo.Contains("Ya se encuentra confirmado el correo")) Then
                            MessageBox.Show("Solo fueron autorizadas las materias que no son condicionadas." + ControlChars.CrLf + ControlChars.CrLf + "Para las materias condicionadas, es necesario que el alumno entre al portal de la facultad y las confirme, y le serán autorizadas automáticamente.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf (Not str_grupos.Contains("grupo-computacion") AndAlso Not str_grupos.Contains("supervisoresescolarvisual") AndAlso estadoAutorizacion = AUTORIZARXENVIO_CORREO.SIN_AUTORIZACIONES AndAlso Not msgErrorEstadoEnvioCorreo.Contains("Ya se encuentra confirmado el correo")) Then

                            If boolExistenCondicionadas Then
                                MessageBox.Show("Solo fueron autorizadas las materias que no son condicionadas." + ControlChars.CrLf + ControlChars.CrLf + "Para las materias condicionadas, es necesario que el alumno entre al portal de la facultad, las confirme, y le serán autorizadas automáticamente.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        End If
                    End If

                    IniciarEnvioCorreoAutorización(LclavesMaterias)
                Else
                    MessageBox.Show("Ocurrio un error a intentar autorizar las materias", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If
            End If
        Else
            MessageBox.Show("No existen Materias PreInscritas para Autorizar", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#Region "ENVIO DE CORREO DE AUTORIZACION"


    ''' <summary>
    ''' Created on first use by EnviarCorreo and then reused for every later send.
    ''' </summary>
    Private WithEvents bgWorker As BackgroundWorker

    Private Sub IniciarEnvioCorreoAutorización(ByVal materias_preinscritas As ArrayList) '//Se inicia el envio del correo
        ' When the connection's DataSource contains the server name written here, the run counts
        ' as test mode: the subjects stay authorized but no email is sent. The test check is made
        ' before the missing-address check.
        Dim bandera_envio_prueba As Boolean = InStr(SqlConnection.DataSource.ToString, "10.115.128.11\ESCOLAR") > 0
        Dim bandera_correo As Boolean = Not String.IsNullOrEmpty(correo) ' Verifica que el correo del alumno exista

        If bandera_envio_prueba Then
            MessageBox.Show("Se han Autorizado las materias sin enviar el correo al alumno", "MODO DE PRUEBA", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf Not bandera_correo Then
            MessageBox.Show("Se han Autorizado las materias, sin embargo alumno no tiene un correo electrónico registrado, por lo que no se pudo completar el envío del mensaje.", "MATERIAS AUTORIZADAS SIN ENVÍO DE CORREO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' RunWorkerAsync returns at once, so this confirmation appears while the message is
            ' still being built and sent on the worker thread. The send result is not reported to
            ' the user here.
            EnviarCorreo(materias_preinscritas)
            MessageBox.Show("Se han autorizado las materias correctamente. Ahora se procedera con el envio del correo", "MATERIAS AUTORIZADAS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub EnviarCorreo(ByVal materias_preinscritas As ArrayList)
        ' The worker and its DoWork handler are set up once, and attaching the handler inside this
        ' guard keeps repeated sends from running DoWork twice. A call made while the previous
        ' send is still running makes RunWorkerAsync throw InvalidOperationException.
        If bgWorker Is Nothing Then
            bgWorker = New BackgroundWorker
            bgWorker.WorkerReportsProgress = False
            bgWorker.WorkerSupportsCancellation = False

            AddHandler bgWorker.DoWork, AddressOf bgWorker_DoWork
        End If

        bgWorker.RunWorkerAsync(materias_preinscritas)
    End Sub

    ''' <summary>
    ''' Builds and sends the authorization email on the worker thread. It reads the form's correo,
    ''' DS_datosAlumno and instrucciones_alumno, and reaches the shared SqlConnection through
    ''' RetornaInformacionMateria. The send result is stored in e.Result.
    ''' </summary>
    Private Sub bgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim materias_preinscritas As ArrayList = e.Argument

        Dim str_asunto As String = "Materias PreInscritas Autorizadas"
        Dim lista_correos_destino As ArrayList

        lista_correos_destino = New ArrayList
        lista_correos_destino.Add(correo)

        Dim str_cuerpo As String = ""
        ' The first row of table 7 of DS_datosAlumno supplies both the name passed to the sender
        ' and the student page link.
        Dim correoEnviar As EnviarCorreo.Enviar = New EnviarCorreo.Enviar(str_facultad, DS_datosAlumno.Tables(7).Rows(0)("nombre"))

        Dim link As String = DS_datosAlumno.Tables(7).Rows(0)("dir_pagina_alumnos")
        Dim dtMateriasAutorizadas As DataTable = RetornaInformacionMateria(materias_preinscritas)

        ' The body is HTML: the instructions text, a fixed notice, one list item per subject
        ' returned by the lookup, and then the page link.
        str_cuerpo = instrucciones_alumno + "<br>Se ha revisado tu solicitud de PreInscripción y ha sido autorizada de acuerdo a lo solicitado.<br><br><lu>"

        For Each mat As DataRow In dtMateriasAutorizadas.Rows
            ' Each item shows the key in parentheses followed by the name, e.g. key 1234 named
            ' Álgebra becomes an item reading "(1234)  Álgebra".
            str_cuerpo += "<li>(" & mat("clave_materia") & ")  " & mat("nombre") & "</li>"
        Next

        str_cuerpo += "</lu><br> Verifica tus Materias PreInscritas en: <a href=""" & link & """>" & link & "</a><br>Si tienes alguna duda o aclaración, puedes pasar con el coordinador de la carrera."

        ' Only the student's address is a recipient; the two empty lists and the remaining flags
        ' are passed exactly as written.
        Dim Correo_Enviado As Boolean = correoEnviar.Enviar_Correo_v2(lista_correos_destino, str_asunto, str_cuerpo, New ArrayList(), New ArrayList(), False, "", True)

        e.Result = Correo_Enviado
    End Sub

    Private Function RetornaInformacionMateria(ByVal clavesMaterias As ArrayList)
        Dim consulta As String = ""
        Dim dt As New DataTable
        consulta = "SELECT clave_materia, nombre FROM materias WHERE clave_materia IN ("

        For i = 0 To clavesMaterias.Count - 1
            ' The comma goes after every placeholder except the last.
            If i < clavesMaterias.Count - 1 Then
                consulta &= "@clave" & i & ", "
            Else
                consulta &= "@clave" & i
            End If
        Next

        consulta += ")"

        Dim sqlDa As New SqlDataAdapter(consulta, SqlConnection)

        For i = 0 To clavesMaterias.Count - 1
            ' AddWithValue infers each parameter's SQL type from the runtime value of the key.
            sqlDa.SelectCommand.Parameters.AddWithValue("@clave" & i, clavesMaterias(i))
        Next

        Try
            ' The connection is opened explicitly on the form's shared SqlConnection. Open throws
            ' if the connection is already open, and the catch then closes it and returns Nothing.
            SqlConnection.Open()
            ' Fill leaves an explicitly opened connection open, which is why Close follows right
            ' after.
            sqlDa.Fill(dt)
            sqlDa.Dispose()
            SqlConnection.Close()

            ' An empty result returns Nothing rather than an empty table, so the caller gets
            ' Nothing both when no rows match and on an error.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            SqlConnection.Close()
            Return Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Writes the authorization for each key and then updates the in-memory map. If
    ''' Actualiza_SolicitudAutorizacionBD fails, no key is touched and False is returned. Keys whose
    ''' database update fails are kept out of the map step, and the return value reflects only the
    ''' outcome of Autorizar_PreInscritas_en_Mapa. Declared without a return type, it returns a
    ''' Boolean as Object, which the caller compares with True.
    ''' </summary>
    Private Function GeneraAutorizaciones(ByRef dtClaves As DataTable)
        Dim lMateriasNoAutorizadas As New ArrayList()
        Dim lMateriasAutorizar As New ArrayList

        If (Actualiza_SolicitudAutorizacionBD() = True) Then
            For Each row As DataRow In dtClaves.Rows
                Dim clave_materia As String = row.Item(0)
                Dim msgError As String = ""

                ' Each key is updated separately with the current cycle, period, career, plan and
                ' generation, plus a text built from str_grupos, a space and str_usuario.
                If (Actualiza_AutorizadoAlumnosPre_Inscripciones_BD(clave_materia, msgError, SqlConnection, cicloEscolarInscripcion.Ciclo, cicloEscolarInscripcion.Periodo, str_carrera, str_plan, generacion, str_grupos + " " + str_usuario)) Then
                    'Se mando autorizar la materia
                    lMateriasAutorizar.Add(row.Item(0))
                Else
                    lMateriasNoAutorizadas.Add(row.Item(0))
                End If
            Next

            ' Only keys whose database update succeeded reach the map step, which also receives
            ' bandera_autorizo_preinscritas and estadoMateria among its arguments.
            If (Autorizar_PreInscritas_en_Mapa(list_mat_preinscritas, list_mat_revalidadas_encontrada, lMateriasAutorizar, aplica_regularizacion, str_carrera, list_matrequisito, str_facultad, lniveles_largos, bandera_autorizo_preinscritas, estadoMateria) = True) Then
                Return True
            Else
                'Ocurrio un error al tratar de autorizar las materias
                Return False
            End If
        End If

        Return False
    End Function


#End Region


End Class
