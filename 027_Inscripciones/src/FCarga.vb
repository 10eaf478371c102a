Imports System.Windows.Forms
Public Class FCarga

    Private Sub FCarga_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub Muestra(ByVal avance As Int16)

        Me.Show()
        ' Each call advances the bar by its Step property.
        prog_bar.PerformStep()
        ' Repaints the label immediately rather than waiting for queued paint messages.
        Label1.Refresh()

    End Sub

End Class
