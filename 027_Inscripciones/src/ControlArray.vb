''' <summary>
''' A control array in the manner of Visual Basic 6: the controls added, read back by their
''' position (from 0, in the order Add received them). nombre names the kind of controls held.
''' </summary>
Public Class ControlArray
    Private ReadOnly controles As New List(Of Control)
    Public ReadOnly Property Nombre As String

    Public Sub New(ByVal nombre As String)
        Me.Nombre = nombre
    End Sub

    Public Sub Add(ByVal control As Control)
        controles.Add(control)
    End Sub

    Default Public ReadOnly Property Item(ByVal indice As Integer) As Object
        Get
            Return controles(indice)
        End Get
    End Property
End Class
