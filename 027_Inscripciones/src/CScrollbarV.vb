Option Compare Text
Imports System.Windows.Forms
''' <summary>
''' Shifts every other control on the form up or down as the vertical bar scrolls.
''' </summary>
Public Class CScrollbarV


    Dim WithEvents ScrollBar2 As New VScrollBar
    Dim aPos As Integer
    Dim Cargado As Boolean
    Dim form As Form

    Private Sub ScrollBar_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ScrollBar2.Scroll
        Cambiar()
    End Sub

    Private Sub ScrollBar_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollBar2.SizeChanged
        Cambiar()
    End Sub

    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollBar2.ValueChanged
        Cambiar()
    End Sub

    Public Sub DibujarScrollBar(ByRef form1 As Form, ByRef creado As Boolean)
        form = form1

        ' The bar is added only once; later calls just re-run Ajustar. creado becomes True only if
        ' setup completes without an exception.
        If Me.Cargado = False Then
            Try
                'CARGAR VSCROLLBAR
                form.Controls.Add(Me.ScrollBar2)
                Me.ScrollBar2.Maximum = form.Height
                Me.Ajustar()
                Me.ScrollBar2.Visible = True
                Me.ScrollBar2.SmallChange = 50
                Me.ScrollBar2.LargeChange = 100
                Me.ScrollBar2.Width = 50

                Me.Cargado = True
                creado = Me.Cargado
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        ' Runs again so that Left uses the final width of 50 set above.
        Me.Ajustar()


    End Sub

    Private Sub Ajustar()
        On Error Resume Next
        Dim MAX_HEIGHT As Integer
        Dim ctl As Control


        Dim area As Integer

        Me.ScrollBar2.Value = 0

        For Each ctl In form.Controls
            If ctl IsNot Me.ScrollBar2 AndAlso ctl.Top + ctl.Height > MAX_HEIGHT Then MAX_HEIGHT = ctl.Top + ctl.Height
        Next

        If Me.ScrollBar2.Height > MAX_HEIGHT Then
            Me.ScrollBar2.Maximum = 0
        Else
            Me.ScrollBar2.Maximum = MAX_HEIGHT - Me.ScrollBar2.Height
        End If

        Me.ScrollBar2.Height = form.Height - area
        Me.ScrollBar2.Top = 0
        Me.ScrollBar2.Left = form.Width - Me.ScrollBar2.Width
        ' Value was already reset above, moving the controls back; aPos and Value are both 0 here,
        ' so no control moves.
        Me.aPos = 0
        Me.ScrollBar2.Value = 0


    End Sub

    Private Sub Cambiar()
        'Move the controls by the amount that the scrollbar has scrolled by.
        On Error Resume Next
        Dim diff As Integer
        Dim ctl As Control

        'Calculate the number of pixels the scrollbar has scrolled
        diff = aPos - ScrollBar2.Value

        'Move all controls on the form up or down depending on the change in value
        For Each ctl In form.Controls
            'The scrollbar is also in this list, hence why we have to check
            'that the control is not the scrollbar
            If TypeName(ctl) <> "VScrollBar" AndAlso TypeName(ctl) <> "HScrollBar" Then
                ctl.Top = ctl.Top + diff
            End If
        Next

        ' Keeping the last value means the three handlers firing for one scroll move the controls
        ' only once. Example: aPos 0 and Value 50 give a diff of -50, so the controls rise by 50.
        aPos = Me.ScrollBar2.Value

    End Sub
End Class
