''' <summary>
''' The grid exporter that 001 and 026 call: 035's FExcel2 writes the title, the headers and the
''' rows into the first sheet of a new workbook.
''' </summary>
Public Class ExportadorUltra
    Public Shared Sub ExportarDatosExcelUltra(ByVal dgv As DataGridView, ByVal titulo As String)
        Using excel As New CExcel.FExcel2()
            excel.ExportarDatosExcel(dgv, titulo, titulo, 1, "Hoja1")
        End Using
    End Sub
End Class
