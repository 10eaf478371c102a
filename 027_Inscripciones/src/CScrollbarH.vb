' Adds a horizontal scrollbar to a form and shifts the form's other controls sideways as its value
' changes. DibujarScrollBar must run first, since it stores the form that the other methods use.
' It picks max_pos from carrera and generacion, adds the bar only once, and calls Ajustar, which
' brings the controls back, sizes the range and places the bar at the bottom. Every Scroll,
' SizeChanged and ValueChanged event runs Cambiar, which moves the controls by the change since
' aPos and then stores the new value in aPos.
Option Compare Text
Imports System.Windows.Forms
Public Class CScrollbarH
    Dim WithEvents ScrollBar As New HScrollBar
    ''' <summary>
    ''' Scrollbar value at which the controls were last placed; Cambiar moves them by the difference
    ''' from this.
    ''' </summary>
    Dim aPos As Integer
    ''' <summary>
    ''' Set after the bar has been added, so later DibujarScrollBar calls only run Ajustar again.
    ''' </summary>
    Dim Cargado As Boolean
    Dim form As Form
    Dim max_pos As Short = 0


    Private Sub ScrollBar_Scroll1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ScrollBar.Scroll
        Cambiar()
    End Sub

    Private Sub ScrollBar_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollBar.SizeChanged
        Cambiar()
    End Sub

    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollBar.ValueChanged
        Cambiar()
    End Sub

    Public Sub DibujarScrollBar(ByRef form1 As Form, ByRef creado As Boolean, ByVal carrera As String, ByVal generacion As Short)
        form = form1

        ' For example, carrera "004" with generacion 1998 gives 164, and any unlisted pair gives
        ' 200.
        If carrera = "001" And generacion = 1991 Then
            max_pos = 867

        ElseIf carrera = "003" And generacion = 1991 Then
            max_pos = 867
        ElseIf carrera = "004" And generacion = 1991 Then
            max_pos = 751
        ElseIf carrera = "002" And generacion = 2006 Then
            max_pos = 640

        ElseIf carrera = "001" And generacion = 2006 Then
            max_pos = 472

        ElseIf carrera = "001" And generacion = 1998 Or carrera = "003" And generacion = 1998 Or carrera = "004" And generacion = 2006 Then
            max_pos = 401

        ElseIf carrera = "002" And generacion = 1991 Or carrera = "002" And generacion = 1998 Or carrera = "003" And generacion = 2006 Then
            max_pos = 266
        ElseIf carrera = "004" And generacion = 1998 Then
            max_pos = 164
        ElseIf carrera = "021" And generacion = 2006 Then
            max_pos = 640
        ElseIf carrera = "020" And generacion = 2006 Then
            max_pos = 401
        Else
            max_pos = 200
        End If



        If Me.Cargado = False Then
            Try
                'CARGAR HSCROLLBAR
                form.Controls.Add(Me.ScrollBar)
                Me.Ajustar(max_pos)
                Me.ScrollBar.Visible = True
                Me.ScrollBar.SmallChange = 50
                ' A track click jumps max_pos pixels, and the user can only reach Maximum -
                ' LargeChange + 1; with a rightmost edge of 1200 and max_pos 401, scrolling stops
                ' at value 800.
                Me.ScrollBar.LargeChange = max_pos
                Me.ScrollBar.Height = 45
                Me.Cargado = True
                ' The ByRef flag is set to True only when the add succeeds; after an exception it
                ' keeps the caller's value.
                creado = Me.Cargado
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        Me.Ajustar(max_pos)

    End Sub

    Private Sub Ajustar(ByVal max_pos As Short)
        On Error Resume Next
        Dim MAX_WIDTH As Integer
        Dim ctl As Control
        Dim area As Integer

        ' Setting Value to 0 raises ValueChanged, so Cambiar moves the controls back to their
        ' unscrolled places before the edges are measured.
        Me.ScrollBar.Value = 0

        For Each ctl In form.Controls
            ' MAX_WIDTH here holds the rightmost control edge found.
            If ctl IsNot Me.ScrollBar AndAlso ctl.Left + ctl.Width > MAX_WIDTH Then MAX_WIDTH = ctl.Left + ctl.Width
        Next
        ' If the bar is taller than the rightmost edge, Maximum keeps its previous value.
        If Me.ScrollBar.Height > MAX_WIDTH Then
        Else
            Me.ScrollBar.Maximum = MAX_WIDTH
        End If

        Me.ScrollBar.Width = form.Width - area
        ' Puts the bar along the bottom of the form's outer height.
        Me.ScrollBar.Top = form.Height - Me.ScrollBar.Height
        ' Value was already reset above, moving the controls back; aPos and Value are both 0 here,
        ' so no control moves.
        Me.aPos = 0
        Me.ScrollBar.Value = 0



    End Sub

    Private Sub Cambiar()
        'Move the controls by the amount that the scrollbar has scrolled by.
        On Error Resume Next
        Dim diff As Integer
        Dim ctl As Control
        'Calculate the number of pixels the scrollbar has scrolled
        diff = aPos - ScrollBar.Value

        'Move all controls on the form left or right depending on the change in value
        For Each ctl In form.Controls
            'The scrollbar is also in this list, hence why we have to check
            'that the control is not the scrollbar
            If TypeName(ctl) <> "HScrollBar" Then
                ' The named controls stay in place while the rest scroll; Option Compare Text
                ' makes these name checks case-insensitive.
                If ctl.Name <> "b_cerrar" And ctl.Name <> "pb_aprobadas_1a" And ctl.Name <> "pb_aprobadas_2a" And ctl.Name <> "pb_aprobadas_3a" And ctl.Name <> "pb_comun" And ctl.Name <> "pb_optativas" And ctl.Name <> "pb_reprobadas_1" And ctl.Name <> "pb_reprobadas_2" And ctl.Name <> "pb_llevadas_actualmente" And ctl.Name <> "pb_pueden_inscribirse" And ctl.Name <> "pb_nopueden_llevarse" And ctl.Name <> "TextBox1" And ctl.Name <> "TextBox2" And ctl.Name <> "TextBox3" And ctl.Name <> "TextBox4" And ctl.Name <> "TextBox5" And ctl.Name <> "TextBox6" And ctl.Name <> "TextBox7" And ctl.Name <> "TextBox8" And ctl.Name <> "TextBox9" And ctl.Name <> "TextBox10" And ctl.Name <> "TextBox12" And ctl.Name <> "lab_cerrar" And ctl.Name <> "TextBox13" And ctl.Name <> "pb_rec_cur2" And ctl.Name <> "TextBox5" And ctl.Name <> "pb_pre_inscritas" And ctl.Name <> "pb_pre_inscritas_no" And ctl.Name <> "pb_pre_inscritas" And ctl.Name <> "pb_revalidadas" And ctl.Name <> "pb_alta_solicitada" And ctl.Name <> "pb_baja_solicitada" And ctl.Name <> "lab_alta_solicitada" And ctl.Name <> "lab_baja_solicitada" Then

                    ctl.Left = ctl.Left + diff
                End If
            ElseIf TypeName(ctl) = "VScrollBar" Then
                MessageBox.Show("VERTICAL")
            End If

        Next

        ' Storing the value keeps the next diff relative, so controls move only by new scrolling.
        aPos = ScrollBar.Value
    End Sub
End Class
