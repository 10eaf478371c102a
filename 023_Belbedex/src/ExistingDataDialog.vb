''' <summary>
''' Shows a modal dialog and reports the user's choice as a code: 1 for the existing-data button, 2
''' for the new button, 0 when closed any other way.
''' </summary>
Public Class ExistingDataDialog

    Private edo As Short
    Private Sub dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        edo = -1
    End Sub

    Private Sub b_existen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_existen.Click
        edo = 1
        Me.Close()
    End Sub

    Private Sub b_nuevos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_nuevos.Click
        edo = 2
        Me.Close()
    End Sub

    Private Sub dlg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a close without a button click still holds Load's -1 here, which becomes 0.
        If edo = -1 Then edo = 0
    End Sub
    Public Function Cargar_Dialogo() As Short
        ' ShowDialog blocks until the form closes, so edo is final when returned.
        Me.ShowDialog()
        Return edo
    End Function
End Class
