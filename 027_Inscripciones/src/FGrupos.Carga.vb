Partial Public Class FGrupos

    ''' <summary>
    ''' Fills the list of groups to choose from: texts, or DataRows of a groups table (column
    ''' clave_grupo).
    ''' </summary>
    Public Sub Carga_Grupos(ByVal grupos As IEnumerable)
        ComboBox1.Items.Clear()
        For Each g As Object In grupos
            ComboBox1.Items.Add(If(TypeOf g Is DataRow, CType(g, DataRow)("clave_grupo").ToString().Trim(), g.ToString()))
        Next
    End Sub

End Class
