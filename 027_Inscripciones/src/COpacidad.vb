''' <summary>
''' Fade-in of a form: Comenzar sets the form's opacity to opacidad_inicial percent and raises it
''' by 10 points every intervalo milliseconds until the form is fully opaque.
''' </summary>
Public Class COpacidad
    Private WithEvents reloj As Timer
    Private forma As Form

    Public Sub Comenzar(ByVal forma As Form, ByVal opacidad_inicial As Integer, ByVal intervalo As Integer)
        Me.forma = forma
        forma.Opacity = Math.Max(0, Math.Min(100, opacidad_inicial)) / 100.0
        reloj = New Timer With {.Interval = Math.Max(1, intervalo)}
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        If forma.IsDisposed OrElse forma.Opacity >= 1.0 Then
            reloj.Stop()
            reloj.Dispose()
            Exit Sub
        End If
        forma.Opacity = Math.Min(1.0, forma.Opacity + 0.1)
    End Sub
End Class
