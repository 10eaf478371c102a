''' <summary>
''' A modal dialog shows a subject name and asks the user to choose one of two check boxes.
''' MuestraDlg fills the label, blocks in ShowDialog and then returns resultado: 0 for chbNueva, 1
''' for chbIgual, and -1 for Cancel. The check-state handlers clear the other box, so the pair acts
''' like radio buttons. Closing the window any other way leaves resultado unchanged, which is -1
''' unless an earlier call set it.
''' </summary>
Public Class FOpciones
    ''' <summary>
    ''' -1 stands for "no choice made" and is returned if the dialog closes without Accept.
    ''' </summary>
    Dim resultado As Short = -1

    ''' <summary>
    ''' Checking one box unchecks the other, which fires that box's handler. That handler takes the
    ''' Else branch and only resets its color, so the chain stops after one step.
    ''' </summary>
    Private Sub chbNueva_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbNueva.CheckStateChanged
        If CType(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            CType(sender, CheckBox).ForeColor = Color.Blue
            chbIgual.CheckState = Windows.Forms.CheckState.Unchecked
        Else
            CType(sender, CheckBox).ForeColor = Color.Black
        End If
    End Sub

    Private Sub chbIgual_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbIgual.CheckStateChanged
        If CType(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            CType(sender, CheckBox).ForeColor = Color.Blue
            chbNueva.CheckState = Windows.Forms.CheckState.Unchecked
        Else
            CType(sender, CheckBox).ForeColor = Color.Black
        End If
    End Sub

    Private Sub bCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancelar.Click
        resultado = -1
        Me.Close()
    End Sub

    Private Sub bAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAceptar.Click
        ' With neither box checked, a warning appears and the dialog stays open.
        If chbNueva.CheckState = Windows.Forms.CheckState.Unchecked AndAlso chbIgual.CheckState = Windows.Forms.CheckState.Unchecked Then
            MessageBox.Show("Es necesario que seleccione alguna opción...", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The handlers keep both boxes from being checked at once. chbNueva is tested first
            ' anyway.
            If chbNueva.CheckState = Windows.Forms.CheckState.Checked Then
                resultado = 0
                Me.Close()
            ElseIf chbIgual.CheckState = Windows.Forms.CheckState.Checked Then
                resultado = 1
                Me.Close()
            End If
        End If
    End Sub

    Public Function MuestraDlg(ByVal materia As String) As Short
        lbMateria.Text = materia
        ' ShowDialog returns only after Close runs, so the next line reads the value the button
        ' handler set.
        ShowDialog()
        Return resultado
    End Function

    ''' <summary>
    ''' MouseMove fires over and over while the pointer moves and sets the same colors each time.
    ''' MouseLeave restores a white background with colored text.
    ''' </summary>
    Private Sub bAceptar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bAceptar.MouseMove
        CType(sender, Button).BackColor = Color.Blue
        CType(sender, Button).ForeColor = Color.White
    End Sub

    Private Sub bAceptar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAceptar.MouseLeave
        CType(sender, Button).BackColor = Color.White
        CType(sender, Button).ForeColor = Color.Blue
    End Sub

    Private Sub bCancelar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancelar.MouseLeave
        CType(sender, Button).BackColor = Color.White
        CType(sender, Button).ForeColor = Color.Red
    End Sub

    Private Sub bCancelar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bCancelar.MouseMove
        CType(sender, Button).BackColor = Color.Red
        CType(sender, Button).ForeColor = Color.White
    End Sub

End Class
