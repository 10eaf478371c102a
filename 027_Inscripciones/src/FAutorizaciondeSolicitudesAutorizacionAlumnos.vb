Imports System.Data.SqlClient

''' <summary>
''' Authorizes or rejects a student's pending authorization requests of one subject (all of them
''' when clave_materia is ""). With aplicar the authorization is also recorded as applied. The
''' student is mailed the state of the requests.
''' </summary>
Public Class FAutorizaciondeSolicitudesAutorizacionAlumnos
    Inherits Form

    ' Values of the map's ESTATUS_AUTORIZACION.
    Private Const RECHAZADA As Integer = 0, ACEPTADA As Integer = 1, PENDIENTE As Integer = 2

    ''' <summary>
    ''' Copied once from the constructor and read by MostrarDialogo, Resuelve and EnviaCorreo;
    ''' clave_materia = "" means every subject of the period, and plan must be numeric because both
    ''' queries pass CShort(plan).
    ''' </summary>
    Private ReadOnly clave, carrera, plan, ciclo, periodo, usuario, clave_materia, nombre, correo, correoNormal, facultad, correo_soporte As String
    Private ReadOnly generacion As Short
    Private ReadOnly aplicar As Boolean
    ''' <summary>
    ''' Only Resuelve changes it, and only after every request was updated, so closing the window
    ''' any other way leaves PENDIENTE, which MostrarDialogo reports as pendiente = True.
    ''' </summary>
    Private estatus As Integer = PENDIENTE
    ''' <summary>
    ''' Set by MostrarDialogo before ShowDialog, so it is never Nothing when a button runs Resuelve.
    ''' </summary>
    Private solicitudes As DataTable
    Friend ReadOnly dgvSolicitudes As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend ReadOnly tbJustificacion As New TextBox With {.Dock = DockStyle.Bottom, .MaxLength = 300}
    Friend ReadOnly bAutorizar As New Button With {.Text = "Autorizar", .Width = 100}
    Friend ReadOnly bRechazar As New Button With {.Text = "Rechazar", .Width = 100}

    Public Sub New(ByVal clave As String, ByVal carrera As String, ByVal generacion As Short, ByVal plan As String, ByVal ciclo As String, ByVal periodo As String,
                   ByVal usuario As String, ByVal clave_materia As String, ByVal aplicar As Boolean, ByVal nombre As String, ByVal correo As String,
                   ByVal correoNormal As String, ByVal facultad As String, ByVal correo_soporte As String)
        Me.clave = clave : Me.carrera = carrera : Me.generacion = generacion : Me.plan = plan : Me.ciclo = ciclo : Me.periodo = periodo
        Me.usuario = usuario : Me.clave_materia = clave_materia : Me.aplicar = aplicar : Me.nombre = nombre : Me.correo = correo
        Me.correoNormal = correoNormal : Me.facultad = facultad : Me.correo_soporte = correo_soporte
        Text = If(aplicar, "AUTORIZAR Y APLICAR SOLICITUD", "AUTORIZAR SOLICITUD")
        Size = New Size(800, 400)
        StartPosition = FormStartPosition.CenterScreen
        Dim botones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 35}
        botones.Controls.AddRange(New Control() {bAutorizar, bRechazar})
        Controls.Add(dgvSolicitudes)
        Controls.Add(New Label With {.Text = "Justificación del rechazo:", .Dock = DockStyle.Bottom})
        Controls.Add(tbJustificacion)
        Controls.Add(botones)
        ' Both buttons share Resuelve; the flag picks authorization or rejection.
        AddHandler bAutorizar.Click, Sub() Resuelve(True)
        AddHandler bRechazar.Click, Sub() Resuelve(False)
    End Sub

    ''' <summary>
    ''' Shows the pending requests. True (and nothing shown) when there are none. estatus gets
    ''' ACEPTADA, RECHAZADA or, when the user closed the window, PENDIENTE (pendiente = True).
    ''' </summary>
    Public Function MostrarDialogo(ByRef pendiente As Boolean, ByRef estatus As Integer, ByVal proceso As Compartida.ForAll.PROCESO_CALENDARIO) As Boolean
        Dim [error] As String = ""
        ' [error] is filled by the call when the query fails, and is shown only when no table came
        ' back.
        Dim ds As DataSet = New Compartida.ForAll().Consulta_Datos_AutorizacionAlumnos_BD2(clave, carrera, generacion, CShort(plan), ciclo, periodo,
                                                                                       New SqlConnection(My.Settings.TMP_escolarConnectionString), [error], False)
        ' No data is treated like no pending requests: True, and the window is not shown.
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then
            If [error] <> "" Then MessageBox.Show([error], "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End If
        solicitudes = ds.Tables(0)
        If clave_materia <> "" Then
            ' CLng throws on a non-numeric clave_materia. With "1203" the filter is
            ' "clave_materia_plan <> 1203", so the rows of every other subject are deleted;
            ' AcceptChanges then removes them from Rows, otherwise Resuelve would read
            ' id_autorizacion from deleted rows.
            For Each r As DataRow In solicitudes.Select("clave_materia_plan <> " & CLng(clave_materia))
                r.Delete()
            Next
            solicitudes.AcceptChanges()
        End If
        ' Every request belonged to other subjects, so there is nothing to show.
        If solicitudes.Rows.Count = 0 Then Return True
        dgvSolicitudes.DataSource = solicitudes
        ShowDialog()
        ' Copied back through the ByRef parameters after the dialog closes.
        estatus = Me.estatus
        pendiente = (Me.estatus = PENDIENTE)
        Return False
    End Function

    Private Sub Resuelve(ByVal autorizar As Boolean)
        ' Only a rejection carries a justification, and it must not be blank.
        Dim justificacion As String = If(autorizar, "", tbJustificacion.Text.Trim())
        If Not autorizar AndAlso justificacion = "" Then
            MessageBox.Show("Escriba la justificación del rechazo", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim conexion As New SqlConnection(My.Settings.TMP_escolarConnectionString)
        Dim sql As New CSQL
        ' Rows are updated in order; a failure stops here, rows already updated stay updated,
        ' estatus stays PENDIENTE and the window stays open for another try.
        For Each r As DataRow In solicitudes.Rows
            Dim msg As String = ""
            Dim id As Long = CLng(r("id_autorizacion"))
            ' The authorizer and the applied flag are sent only when authorizing with aplicar;
            ' otherwise "" and False.
            If Not sql.Actualiza_Autorizo_Aplico_AutorizacionAlumnos_BD(clave, carrera, generacion, CShort(plan), ciclo, periodo, usuario, conexion, msg, id,
                                                                      justificacion, If(autorizar AndAlso aplicar, usuario, ""), autorizar AndAlso aplicar) Then
                MessageBox.Show(If(msg = "", "No fue posible actualizar la solicitud", msg), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next
        ' Reached only when every row was updated.
        estatus = If(autorizar, ACEPTADA, RECHAZADA)
        EnviaCorreo()
        Close()
    End Sub

    ''' <summary>Mails the student (copy to support) the state of the requests of the period.</summary>
    Private Sub EnviaCorreo()
        ' With no student address nothing is mailed, and the decision still stands.
        If String.IsNullOrEmpty(correo) Then Exit Sub
        Dim correoBD As String = ""
        Dim html As String = New CCorreoSolicitudesAutorizaciones().GenerarCorreo_EnvioSolicitudesAutorizaciones(clave, carrera, generacion, plan, ciclo, periodo,
                                  New SqlConnection(My.Settings.TMP_escolarConnectionString), New Compartida.ForAll(), correoBD, nombre)
        Dim copias As New ArrayList
        If Not String.IsNullOrEmpty(correo_soporte) Then copias.Add(correo_soporte)
        ' A failed mailing is only a warning; estatus is already set and the window still closes.
        If Not New EnviarCorreo.Enviar(facultad, facultad).Enviar_Correo_v2(New ArrayList From {correo}, "Solicitudes de Autorización", html, copias, New ArrayList, False, "", True) Then
            MessageBox.Show("No fue posible enviar el correo al alumno", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
