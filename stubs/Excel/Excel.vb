' Stands in for Microsoft Excel driven through COM (Microsoft.Office.Interop.Excel): the application,
' its workbooks, sheets and ranges, with only the members 035 CExcel calls. Each workbook is a real
' .xlsx held by EPPlus. Excel's user saves the workbook from the visible window; here Quit saves
' every open workbook as LibroN.xlsx in the folder named by EXCEL_STANDIN_DIR (else My Documents)
' and prints its path.
Imports System.Runtime.InteropServices
Imports OfficeOpenXml.Style

Public Enum XlMousePointer
    xlDefault = -4143
    xlWait = 2
End Enum

Public Enum XlSheetVisibility
    xlSheetHidden = 0
    xlSheetVisible = -1
    xlSheetVeryHidden = 2
End Enum

Public Enum XlBorderWeight
    xlHairline = 1
    xlThin = 2
    xlMedium = -4138
    xlThick = 4
End Enum

Public Class Application
    ''' <summary>
    ''' Setting Visible or Cursor only stores the value here, while Excel shows its window or
    ''' changes the mouse pointer.
    ''' </summary>
    Public Property Visible As Boolean
    Public Property Cursor As XlMousePointer = XlMousePointer.xlDefault
    ' A new workbook of Excel 2013 and later holds one sheet.
    Public ReadOnly Property Version As String = "16.0"
    Public ReadOnly Property Workbooks As New Workbooks()

    ' The sheets of the active (last added) workbook.
    Public ReadOnly Property Worksheets As Sheets
        Get
            Return Workbooks.Libros(Workbooks.Libros.Count - 1).Worksheets
        End Get
    End Property

    Public Sub Quit()
        Dim carpeta = Environment.GetEnvironmentVariable("EXCEL_STANDIN_DIR")
        If String.IsNullOrEmpty(carpeta) Then carpeta = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Try
            For Each libro In Workbooks.Libros
                Dim ruta = Path.Combine(carpeta, libro.Name & ".xlsx")
                libro.Paquete.SaveAs(New FileInfo(ruta))
                Console.WriteLine("Excel: " & ruta)
            Next
        Finally
            For Each libro In Workbooks.Libros
                libro.Paquete.Dispose()
            Next
            Workbooks.Libros.Clear()
        End Try
    End Sub
End Class

Public Class Workbooks
    Private Shared numero As Integer
    Friend ReadOnly Libros As New List(Of Workbook)

    Public Function Add() As Workbook
        Dim libro As New Workbook("Libro" & Threading.Interlocked.Increment(numero))
        Libros.Add(libro)
        Return libro
    End Function
End Class

Public Class Workbook
    Friend ReadOnly Paquete As New ExcelPackage()
    Friend ReadOnly Name As String

    Friend Sub New(nombre As String)
        Name = nombre
        Paquete.Workbook.Worksheets.Add("Hoja1")
    End Sub

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(Paquete.Workbook.Worksheets)
        End Get
    End Property
End Class

Public Class Sheets
    Private ReadOnly hojas As ExcelWorksheets

    Friend Sub New(hojas As ExcelWorksheets)
        Me.hojas = hojas
    End Sub

    ' Index is the sheet's position (from 1) or its name.
    Default Public ReadOnly Property Item(Index As Object) As Object
        Get
            Dim hoja = If(TypeOf Index Is String, hojas(CStr(Index)), If(CInt(Index) >= 1 AndAlso CInt(Index) <= hojas.Count, hojas(CInt(Index)), Nothing))
            If hoja Is Nothing Then Throw New COMException("Subíndice fuera del intervalo", &H8002000B)
            Return New Worksheet(hoja)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return hojas.Count
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly hoja As ExcelWorksheet

    Friend Sub New(hoja As ExcelWorksheet)
        Me.hoja = hoja
    End Sub

    Public Property Name As String
        Get
            Return hoja.Name
        End Get
        Set(value As String)
            hoja.Name = value
        End Set
    End Property

    Public Property Visible As XlSheetVisibility
        Get
            Return If(hoja.Hidden = eWorkSheetHidden.Visible, XlSheetVisibility.xlSheetVisible, If(hoja.Hidden = eWorkSheetHidden.Hidden, XlSheetVisibility.xlSheetHidden, XlSheetVisibility.xlSheetVeryHidden))
        End Get
        Set(value As XlSheetVisibility)
            hoja.Hidden = If(value = XlSheetVisibility.xlSheetVisible, eWorkSheetHidden.Visible, If(value = XlSheetVisibility.xlSheetHidden, eWorkSheetHidden.Hidden, eWorkSheetHidden.VeryHidden))
        End Set
    End Property

    ' The sheet's position in its workbook, from 1.
    Public ReadOnly Property Index As Integer
        Get
            Return hoja.Index
        End Get
    End Property

    Public Sub Activate()
        hoja.Workbook.View.ActiveTab = hoja.Index - 1
    End Sub

    Public Sub Delete()
        ' Deletes with no check that another sheet remains, unlike Excel, which refuses to delete
        ' a workbook's last visible sheet.
        hoja.Workbook.Worksheets.Delete(hoja)
    End Sub

    ' Cell1 is an address ("A1", "A2:L2"); Cell2, when given, the opposite corner.
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Return New Range(hoja.Cells(If(Cell2 Is Nothing, CStr(Cell1), CStr(Cell1) & ":" & CStr(Cell2))))
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(hoja.Cells(1, 1, ExcelPackage.MaxRows, ExcelPackage.MaxColumns))
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly celdas As ExcelRange

    Friend Sub New(celdas As ExcelRange)
        Me.celdas = celdas
    End Sub

    ' The cell at RowIndex, ColumnIndex (from 1, the column as a number or letters) of this range.
    Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
        Get
            Dim columna As Integer
            If TypeOf ColumnIndex Is String Then
                For Each letra In CStr(ColumnIndex).ToUpperInvariant()
                    columna = columna * 26 + AscW(letra) - 64
                Next
            Else
                columna = CInt(ColumnIndex)
            End If
            Return New Range(celdas.Worksheet.Cells(celdas.Start.Row + CInt(RowIndex) - 1, celdas.Start.Column + columna - 1))
        End Get
        Set(value As Object)
            Item(RowIndex, ColumnIndex).Value = value
        End Set
    End Property

    ' Sets every cell (a merged area only in its first cell). A cell formatted as text ("@") keeps
    ' the value as text, as Excel does.
    Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
        Get
            Return celdas.Value
        End Get
        Set(valor As Object)
            If IsDBNull(valor) Then valor = Nothing
            Dim ultimaFila = If(celdas.Merge, celdas.Start.Row, celdas.End.Row)
            Dim ultimaColumna = If(celdas.Merge, celdas.Start.Column, celdas.End.Column)
            For fila = celdas.Start.Row To ultimaFila
                For columna = celdas.Start.Column To ultimaColumna
                    Dim celda = celdas.Worksheet.Cells(fila, columna)
                    celda.Value = If(valor IsNot Nothing AndAlso celda.Style.Numberformat.Format = "@", Convert.ToString(valor), valor)
                Next
            Next
        End Set
    End Property

    Public ReadOnly Property EntireColumn As Range
        Get
            Return New Range(celdas.Worksheet.Cells(1, celdas.Start.Column, ExcelPackage.MaxRows, celdas.End.Column))
        End Get
    End Property

    ''' <summary>
    ''' Rows and Columns give back this same range rather than its row or column collections, so
    ''' Rows.AutoFit here widens columns where Excel would set row heights.
    ''' </summary>
    Public ReadOnly Property Rows As Range
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(celdas.Style.Font)
        End Get
    End Property

    Public Property NumberFormat As Object
        Get
            Return celdas.Style.Numberformat.Format
        End Get
        Set(value As Object)
            celdas.Style.Numberformat.Format = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' LineStyle, ColorIndex and Color are ignored here, while Excel applies them to the border.
    ''' </summary>
    Public Function BorderAround(Optional LineStyle As Object = Nothing, Optional Weight As Object = Nothing, Optional ColorIndex As Object = Nothing, Optional Color As Object = Nothing) As Object
        Dim estilo = ExcelBorderStyle.Thin
        Select Case If(Weight Is Nothing, XlBorderWeight.xlThin, CType(Weight, XlBorderWeight))
            Case XlBorderWeight.xlHairline : estilo = ExcelBorderStyle.Hair
            Case XlBorderWeight.xlMedium : estilo = ExcelBorderStyle.Medium
            Case XlBorderWeight.xlThick : estilo = ExcelBorderStyle.Thick
        End Select
        celdas.Style.Border.BorderAround(estilo)
        Return True
    End Function

    Public Function [Select]() As Object
        celdas.Worksheet.Select(celdas.Address)
        Return True
    End Function

    ''' <summary>
    ''' Always fits column widths, even for a range that is not whole rows or columns, where Excel
    ''' raises an error.
    ''' </summary>
    Public Function AutoFit() As Object
        celdas.AutoFitColumns()
        Return True
    End Function

    ''' <summary>
    ''' Across is ignored, so the whole range becomes one merged area, while Excel with Across true
    ''' merges each row separately.
    ''' </summary>
    Public Sub Merge(Optional Across As Object = Nothing)
        celdas.Merge = True
    End Sub
End Class

Public Class Font
    Private ReadOnly letra As ExcelFont

    Friend Sub New(letra As ExcelFont)
        Me.letra = letra
    End Sub

    Public Property Size As Object
        Get
            Return letra.Size
        End Get
        Set(value As Object)
            letra.Size = CSng(value)
        End Set
    End Property

    Public Property Bold As Object
        Get
            Return letra.Bold
        End Get
        Set(value As Object)
            letra.Bold = CBool(value)
        End Set
    End Property
End Class
