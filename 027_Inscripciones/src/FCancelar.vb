''' <summary>
''' Modal confirmation dialog: MostrarDlg puts the given text in lbMensaje, shows the form modally,
''' and after it closes returns whether chbCancelar was ticked. Ticking turns both labels red and
''' unticking turns them black again; bContinuar closes the form, and its colours invert while the
''' pointer is over it.
''' </summary>
Public Class FCancelar
  Private Sub chbCancelar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbCancelar.CheckedChanged
    If (CType(sender, CheckBox).CheckState() = CheckState.Checked) Then
      lbCancelar.ForeColor = System.Drawing.Color.Red
      lbMensaje.ForeColor = System.Drawing.Color.Red
    Else
      lbCancelar.ForeColor = System.Drawing.Color.Black
      lbMensaje.ForeColor = System.Drawing.Color.Black
    End If
  End Sub

  Private Sub bContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bContinuar.Click
    Me.Close()
  End Sub

  Public Function MostrarDlg(ByVal texto As String) As Boolean
    lbMensaje.Text = texto
    Me.ShowDialog()

    ' ShowDialog blocks until the form closes, so this reads the box as the user left it,
    ' whichever way the form was closed.
    If chbCancelar.CheckState = CheckState.Checked Then
      Return True
    Else
      Return False
    End If
  End Function

  Private Sub bContinuar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bContinuar.MouseLeave
    CType(sender, Button).BackColor = System.Drawing.Color.White
    CType(sender, Button).ForeColor = System.Drawing.Color.Blue
  End Sub

  ''' <summary>
  ''' Blue background while over the button; MouseLeave restores white.
  ''' </summary>
  Private Sub bContinuar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bContinuar.MouseMove
    CType(sender, Button).BackColor = System.Drawing.Color.Blue
    CType(sender, Button).ForeColor = System.Drawing.Color.White
  End Sub
End Class
