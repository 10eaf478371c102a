Imports System.Data.SqlClient

''' <summary>
''' Floating list of a student's authorization requests of the inscription period (subject,
''' subject requested, reason, matter, state), over the map.
''' </summary>
Public Class ListadoSolicitudAutorizaciones
    Inherits Form

    Private ReadOnly conexion As SqlConnection
    Private ReadOnly ciclo, periodo, plan, carrera, clave As String
    Private ReadOnly generacion As Short
    Friend ReadOnly dgvSolicitudes As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    ''' <summary>The requests shown (Consulta_Datos_AutorizacionAlumnos_BD2, table 0).</summary>
    Public Property Solicitudes As DataTable

    Public Sub New(ByVal conexion As SqlConnection, ByVal ciclo As String, ByVal periodo As String, ByVal plan As String, ByVal carrera As String,
                   ByVal generacion As Short, ByVal clave As String)
        Me.conexion = conexion : Me.ciclo = ciclo : Me.periodo = periodo : Me.plan = plan : Me.carrera = carrera
        Me.generacion = generacion : Me.clave = clave
        Name = "ListadoSolicitudAutorizaciones"
        Text = "Solicitudes de Autorización"
        Size = New Size(700, 250)
        Controls.Add(dgvSolicitudes)
    End Sub

    ''' <summary>
    ''' Loads the requests (those already resolved too with con_resueltas) and shows them,
    ''' owned by the map when flotante, modal otherwise. "" or the error's message.
    ''' </summary>
    Public Function Muestra_Dlg(ByVal duenio As Form, ByVal flotante As Boolean, ByVal con_resueltas As Boolean) As String
        Dim [error] As String = ""
        Dim ds As DataSet = New Compartida.ForAll().Consulta_Datos_AutorizacionAlumnos_BD2(clave, carrera, generacion, CShort(plan), ciclo, periodo, conexion, [error], con_resueltas)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return If([error] = "", "No fue posible consultar las solicitudes", [error])
        Solicitudes = ds.Tables(0)
        dgvSolicitudes.DataSource = Solicitudes
        If flotante Then
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            If duenio IsNot Nothing Then duenio.AddOwnedForm(Me)
            Show()
        Else
            ShowDialog(duenio)
        End If
        Return ""
    End Function
End Class
