''' <summary>
''' The legend of the subject states that the map docks at its bottom (Muestra_Dock): each state's
''' icon with its name, the same pairs as the map's own states panel.
''' </summary>
Public Class FAnimated
    Inherits Form

    Private ReadOnly tabla As New TableLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.White}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        Name = "FAnimated"
        Text = "Descripción de estados de las materias"
        tabla.ColumnCount = 12
        Controls.Add(tabla)
        Agrega(My.Resources.Aprobada1, "APROBADAS EN 1ra. OPORTUNIDAD")
        Agrega(My.Resources.Aprobada2, "APROBADAS EN 2da. OPORTUNIDAD")
        Agrega(My.Resources.Aprobada3, "APROBADAS EN REGULARIZACIÓN")
        Agrega(My.Resources.Reprobada, "REPROBADAS")
        Agrega(My.Resources.SinDerecho, "SIN DERECHO")
        Agrega(My.Resources.Optativa, "OPTATIVAS")
        Agrega(My.Resources.PreInscrita, "PRE-INSCRITAS")
        Agrega(My.Resources.PreInscrita_NoAutorizada, "PRE-INSCRITAS SIN AUTORIZAR")
        Agrega(My.Resources.EnCurso, "CURSANDO")
        Agrega(My.Resources.EncursoRev, "REVALIDADA CURSANDO")
        Agrega(My.Resources.RepCur2, "RECURSANDO")
        Agrega(My.Resources.Común, "COMUNES")
    End Sub

    ''' <summary>The states shown, in order.</summary>
    Public ReadOnly Property Estados As List(Of String)
        Get
            Return tabla.Controls.OfType(Of Label)().Select(Function(l) l.Text).ToList()
        End Get
    End Property

    Private Sub Agrega(ByVal imagen As Image, ByVal estado As String)
        tabla.Controls.Add(New PictureBox With {.Image = imagen, .Size = New Size(25, 25), .SizeMode = PictureBoxSizeMode.StretchImage})
        tabla.Controls.Add(New Label With {.Text = estado, .AutoSize = True, .Font = New Font("Microsoft Sans Serif", 7.0!, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft})
    End Sub
End Class
