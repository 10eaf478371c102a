Namespace label_vertical
    ''' <summary>
    ''' A label whose text reads from bottom to top, centred in the control (the names of the
    ''' areas on the left side of the curricular map).
    ''' </summary>
    Public Class VerticalLabel
        Inherits Label

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            Dim tamanio As SizeF = e.Graphics.MeasureString(Text, Font)
            e.Graphics.TranslateTransform((Width - tamanio.Height) / 2, (Height + tamanio.Width) / 2)
            e.Graphics.RotateTransform(-90)
            Using pincel As New SolidBrush(ForeColor)
                e.Graphics.DrawString(Text, Font, pincel, 0, 0)
            End Using
            e.Graphics.ResetTransform()
        End Sub
    End Class
End Namespace
