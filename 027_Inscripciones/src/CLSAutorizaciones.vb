''' <summary>
''' Stores seven strings for one authorization request, each kept in a private field that is set
''' only by the constructor.
''' </summary>
Public Class CLSAutorizaciones
    Private materia As String
    Private claveMateria As String
    Private materiaSeleccionada As String
    Private claveMateriaSeleccionada As String
    Private claveGRupo As String
    Private Asunto As String
    Private Motivo As String

    ''' <summary>
    ''' Copies each argument unchecked into its same-named field, so Nothing or empty strings are
    ''' kept as passed.
    ''' </summary>
    Public Sub New(ByVal materia As String, ByVal claveMateria As String, ByVal materiaSeleccionada As String, ByVal claveMateriaSeleccionada As String, ByVal claveGRupo As String, ByVal Asunto As String, ByVal Motivo As String)
        Me.materia = materia

        Me.claveMateria = claveMateria

        Me.materiaSeleccionada = materiaSeleccionada

        Me.claveMateriaSeleccionada = claveMateriaSeleccionada

        Me.claveGRupo = claveGRupo

        Me.Asunto = Asunto

        Me.Motivo = Motivo
    End Sub
End Class
