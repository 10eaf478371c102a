' Shared by the forms: fills a ListView with the columns and rows they build.
Public Module MCompartido

    ''' <summary>A ListView column: header text and width (0 keeps it out of sight).</summary>
    Public Class COLUMNAS
        Public nombre As String
        Public ancho As Short

        Public Sub New(ByVal nombre As String, ByVal ancho As Short)
            Me.nombre = nombre
            Me.ancho = ancho
        End Sub
    End Class

    ''' <summary>A ListView row: the item text and its two subitems.</summary>
    Public Class DATOS
        Public valor1 As String
        Public valor2 As String
        Public valor3 As String

        Public Sub New(ByVal valor1 As String, ByVal valor2 As String, ByVal valor3 As String)
            Me.valor1 = valor1
            Me.valor2 = valor2
            Me.valor3 = valor3
        End Sub
    End Class

    ''' <summary>
    ''' Rebuilds lv with one column per COLUMNAS and one item per DATOS (text = valor1); detalle shows
    ''' it as columns (the key column of width 0 stays hidden) instead of a plain list of item texts.
    ''' </summary>
    Public Function ConfiguraListView(ByVal lv As ListView, ByVal columnas As ArrayList, ByVal datos As ArrayList, ByVal detalle As Boolean) As ListView
        lv.Clear()
        For Each columna As COLUMNAS In columnas
            lv.Columns.Add(columna.nombre, columna.ancho)
        Next
        For Each dato As DATOS In datos
            lv.Items.Add(New ListViewItem(New String() {dato.valor1, dato.valor2, dato.valor3}))
        Next
        If detalle Then
            lv.View = View.Details
        End If
        Return lv
    End Function
End Module
