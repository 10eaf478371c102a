' Modal dialog that returns the group picked in ComboBox1; Button1 closes it only after a
' selection has set grupo.
Option Compare Text

Public Class FGrupos
  Dim grupo As String = ""

  Public Sub New()
    InitializeComponent()
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    If grupo <> "" Then
      Me.Close()
    End If
  End Sub

  Public Function Muestra_Dialogo() As String
    Me.ShowDialog()
    Return grupo
  End Function

  Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    ' Index -1 means nothing is selected, so a cleared selection keeps the previous group.
    If CType(sender, ComboBox).SelectedIndex <> -1 Then
      grupo = CType(sender, ComboBox).Text
    End If
  End Sub
End Class
