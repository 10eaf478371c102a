Imports System.IO
Imports System.Reflection
Imports OfficeOpenXml

''' <summary>
''' Each test instance points the environment variable set in its constructor at its own temporary
''' folder, expects the export there as a single .xlsx, and reads it back with EPPlus.
''' </summary>
Public Class CExcelTests
    Implements IDisposable

    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "cexcel_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        ' Set per instance and cleared in Dispose, so other tests do not write into this folder.
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Nothing)
        Directory.Delete(carpeta, True)
    End Sub

    ' Clave and Nombre are visible; Oculta is not and must not be exported.
    Private Shared Function Grid() As DataGridView
        Dim dgv As New DataGridView() With {.AllowUserToAddRows = False}
        dgv.Columns.Add("clave", "Clave")
        dgv.Columns.Add("oculta", "Oculta")
        dgv.Columns.Add("nombre", "Nombre")
        dgv.Columns("oculta").Visible = False
        ' The hidden column holds x and y, which must not appear anywhere in the sheet.
        dgv.Rows.Add(217, "x", "ANA PEREZ")
        dgv.Rows.Add(305, "y", "LUIS GOMEZ")
        Return dgv
    End Function

    Private Function Hoja() As ExcelWorksheet
        Dim libros = Directory.GetFiles(carpeta, "*.xlsx")
        ' Exactly one workbook is allowed, so each test must export only once.
        Assert.Single(libros)
        Return New ExcelPackage(New FileInfo(libros(0))).Workbook.Worksheets(1)
    End Function

    <Fact>
    Public Sub ExportarDatosExcel_escribe_encabezados_y_filas_visibles()
        Using f As New CExcel.FExcel2()
            f.ExportarDatosExcel(Grid(), 1S, "Alumnos")
        End Using
        Dim h = Hoja()
        Assert.Equal("Alumnos", h.Name)
        Assert.Equal({"Clave", "Nombre", "217", "ANA PEREZ", "305", "LUIS GOMEZ"},
                     {h.Cells("A1").Value, h.Cells("B1").Value, h.Cells("A2").Value, h.Cells("B2").Value, h.Cells("A3").Value, h.Cells("B3").Value})
        ' An empty C1 shows that the hidden column is skipped, not left as a blank column between
        ' Clave and Nombre.
        Assert.Null(h.Cells("C1").Value)
    End Sub

    <Fact>
    Public Sub ExportadorUltra_escribe_titulo_encabezados_y_filas()
        MandarGridAExcel.ExportadorUltra.ExportarDatosExcelUltra(Grid(), "DATOS PRONABE")
        Dim h = Hoja()
        ' This layout puts the title in A2, the headers in row 3 and the data from row 4 on, so B5
        ' is the second row's Nombre.
        Assert.Equal({"DATOS PRONABE", "Clave", "Nombre", "217", "LUIS GOMEZ"},
                     {h.Cells("A2").Value, h.Cells("A3").Value, h.Cells("B3").Value, h.Cells("A4").Value, h.Cells("B5").Value})
    End Sub

    <Fact>
    Public Sub Sin_poder_escribir_el_libro_avisa_el_error()
        ' Pointing the variable at a subfolder that does not exist makes writing the workbook
        ' fail.
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Path.Combine(carpeta, "no_existe"))
        Dim mensaje = Avisos.Mensaje(Sub()
                                         Using f As New CExcel.FExcel2()
                                             f.ExportarDatosExcel(Grid(), 1S, "Alumnos")
                                         End Using
                                     End Sub)
        Assert.StartsWith("NO es posible realizar la exportación.", mensaje)
        Assert.Contains("no_existe", mensaje)
        ' Searching subfolders too shows that no workbook was written anywhere.
        Assert.Empty(Directory.GetFiles(carpeta, "*.xlsx", SearchOption.AllDirectories))
    End Sub
End Class

' Runs accion, closes the first message box it shows on this thread and returns that box's text ("" if none).
Friend Module Avisos
    ''' <summary>
    ''' A timer firing every 100 ms treats as message boxes only the forms whose type declares the
    ''' private msgbox_text field.
    ''' </summary>
    Function Mensaje(accion As Action) As String
        Dim texto = ""
        Dim reloj As New Timer() With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       ' InvokeRequired limits the search to forms of this thread,
                                       ' and the empty-text check stops it after the first box.
                                       If campo IsNot Nothing AndAlso Not f.InvokeRequired AndAlso texto = "" Then
                                           texto = CStr(campo.GetValue(f))
                                           f.Close()
                                           ' The loop exits right after Close, so
                                           ' Application.OpenForms is not changed under it.
                                           Exit For
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            ' Disposed in Finally so the timer cannot fire after accion, even if accion throws.
            reloj.Dispose()
        End Try
        Return texto
    End Function
End Module
