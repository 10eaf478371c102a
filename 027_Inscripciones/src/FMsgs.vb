' Shows a modal message dialog. A caller passes text, title and colour to Muestra_Mensaje, which
' fills the label and blocks until the user closes the form with the exit button, Escape or Enter.
Option Compare Text

#Region " Importaciones "

Imports System.Reflection
Imports System.Windows.Forms

#End Region

Public NotInheritable Class FMsgs

#Region " Eventos "

    Private Sub AboutBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape and Chr(13) is Enter, so either key dismisses the dialog.
        If e.KeyChar = Chr(27) OrElse e.KeyChar = Chr(13) Then
            Me.Close()
        End If
    End Sub

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyPress handler see keys even while the exit button has
        ' focus.
        Me.KeyPreview = True
        Dim ApplicationTitle As String = ""
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
    End Sub

    Private Sub b_salir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_salir.Click
        Me.Close()
    End Sub

#End Region

#Region " Muestra_Mensaje "

    Public Sub Muestra_Mensaje(ByVal mensaje As String, ByVal titulo As String, ByVal color As Color)
        lab_mensaje.ForeColor = color
        lab_mensaje.Text = mensaje
        lab_mensaje.Refresh()

        Me.Text = titulo
        ' ShowDialog blocks the caller until the form closes, so the label and title must be set
        ' before this call.
        Me.ShowDialog()
    End Sub

#End Region

End Class
