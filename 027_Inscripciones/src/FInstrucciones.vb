Public Class FInstrucciones

    Private Sub FInstrucciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub New(ByVal imagen As Image)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Try
            ' A Nothing image or any exception here leaves the picture blank instead of stopping
            ' construction.
            pb_informacion.Image = imagen
            pb_informacion.Refresh()
        Catch
        End Try

    End Sub

    Private Sub b_cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_cerrar.Click
        Me.Close()
    End Sub

End Class
