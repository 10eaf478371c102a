Imports Belbedex

Public Class BelbedexTests

    ''' <summary>
    ''' Presses the named button once the dialog is shown, or closes it when the name is empty, and
    ''' returns what Cargar_Dialogo reports: 1, 2 and 0 in this test.
    ''' </summary>
    Private Shared Function Responder(boton As String) As Short
        Dim dlg As New ExistingDataDialog()
        AddHandler dlg.Shown, Sub()
                                  If boton = "" Then dlg.Close() Else CType(dlg.Controls.Find(boton, True)(0), Button).PerformClick()
                              End Sub
        Return dlg.Cargar_Dialogo()
    End Function

    <Fact>
    Public Sub Cargar_Dialogo_devuelve_la_opcion_elegida()
        Assert.Equal(1S, Responder("b_existen"))
        Assert.Equal(2S, Responder("b_nuevos"))
        Assert.Equal(0S, Responder(""))
    End Sub
End Class
