Imports System.Configuration
Imports System.Net.Mail

Namespace Global.EnviarCorreo
    ''' <summary>
    ''' The faculty's mailer: sends in the name of the faculty (nombre) through the SMTP server of
    ''' the settings EnviarCorreo.SmtpServidor / EnviarCorreo.SmtpPuerto (127.0.0.1:2525, this
    ''' machine's, by default), from EnviarCorreo.Remitente. 028's EnviarArchivosAdjuntos.Enviar
    ''' can't carry it: it needs exactly two recipients and rewrites the subject.
    ''' </summary>
    Public Class Enviar
        Private ReadOnly facultad As String
        Private ReadOnly nombre As String

        Public Sub New(ByVal facultad As String, ByVal nombre As String)
            Me.facultad = facultad
            Me.nombre = nombre
        End Sub

        ''' <summary>
        ''' Sends one message to every address of destinos (copies to copias; the files adjuntos,
        ''' found in ruta, attached). True once the server took it; on failure False, with a
        ''' message box when mostrarMensajes.
        ''' </summary>
        Public Function Enviar_Correo_v2(ByVal destinos As ArrayList, ByVal asunto As String, ByVal cuerpo As String,
                                         ByVal copias As ArrayList, ByVal adjuntos As ArrayList, ByVal mostrarMensajes As Boolean,
                                         ByVal ruta As String, ByVal esHtml As Boolean) As Boolean
            If destinos Is Nothing OrElse destinos.Count = 0 Then Return False
            Try
                Dim servidor As String = If(ConfigurationManager.AppSettings("EnviarCorreo.SmtpServidor"), "127.0.0.1")
                Dim puerto As Integer = CInt(If(ConfigurationManager.AppSettings("EnviarCorreo.SmtpPuerto"), "2525"))
                Dim remitente As String = If(ConfigurationManager.AppSettings("EnviarCorreo.Remitente"), "avisos@facultad.example")
                Using mensaje As New MailMessage()
                    mensaje.From = New MailAddress(remitente, If(nombre, ""))
                    For Each d As String In destinos
                        mensaje.To.Add(d)
                    Next
                    If copias IsNot Nothing Then
                        For Each c As String In copias
                            mensaje.CC.Add(c)
                        Next
                    End If
                    If adjuntos IsNot Nothing Then
                        For Each a As String In adjuntos
                            mensaje.Attachments.Add(New Attachment(If(ruta, "") & a))
                        Next
                    End If
                    mensaje.Subject = asunto
                    mensaje.Body = cuerpo
                    mensaje.IsBodyHtml = esHtml
                    Using cliente As New SmtpClient(servidor, puerto)
                        cliente.Send(mensaje)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                If mostrarMensajes Then MessageBox.Show("Error: " & ex.Message, "Error al enviar correo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
    End Class
End Namespace
