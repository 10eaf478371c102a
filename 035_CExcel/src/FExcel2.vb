' Copies the visible columns and all rows of a DataGridView into an Excel worksheet through COM
' automation, writing headers, cell values and borders, then auto-fitting the columns. The first
' ExportarDatosExcel overload starts a new Excel instance on each call, keeps only the chosen
' sheet of a new workbook, fills it from row 1 and quits Excel when done. The second overload
' shares one Excel instance and workbook held in the form's fields, so successive calls can fill
' different sheets of the same workbook; it adds a merged title in row 2 and places the grid from
' row 3. Both overloads turn column positions into letter names with the same counter scheme, and
' both report any failure in a message box instead of throwing.
Imports Microsoft.Office.Interop.Excel
Imports Excel = Microsoft.Office.Interop.Excel
Public Class FExcel2
    ''' <summary>
    ''' Excel and its workbook are started by the first export of the second overload and closed
    ''' when the form is disposed.
    ''' </summary>
    Dim m_Excel As Microsoft.Office.Interop.Excel.Application
    ''' <summary>
    ''' Workbook created once together with m_Excel; every call of the second overload writes into
    ''' it.
    ''' </summary>
    Dim objLibroExcel As Workbook 'Documento Excel
    ''' <summary>
    ''' Sheet picked by the latest call of the second overload; it is reassigned on each call.
    ''' </summary>
    Dim objHojaExcel As Worksheet 'Hoja de calculo

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

    End Sub

    Private Sub FExcel2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' Fills sheet num_hoja of a fresh workbook: headers in row 1, one Excel row per grid row from
    ''' row 2, borders, then AutoFit. Only visible columns are exported, packed to the left with no
    ''' gaps, so the Excel column of a grid column depends on how many visible columns come before
    ''' it.
    ''' </summary>
    Sub ExportarDatosExcel(ByVal DataGridView1 As DataGridView, ByVal num_hoja As Short, ByVal nombre_hoja As String)
        'EXPORTAR DATOS AL EXCEL
        Try
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application
            xlApp.Cursor = Excel.XlMousePointer.xlWait
            xlApp.Visible = True
            Dim xlLibro As Excel.Workbook = xlApp.Workbooks.Add
            Dim xlHoja As Excel.Worksheet
            Dim xlRango As Excel.Range
            Dim xlRango1 As Excel.Range

            xlHoja = xlLibro.Worksheets(num_hoja)
            ' And binds tighter than Or here, so the sheets are trimmed when the active workbook
            ' has more than one sheet or when the version string is neither "15.0" nor "16.0".
            If xlApp.Worksheets.Count > 1 Or xlApp.Version <> "15.0" And xlApp.Version <> "16.0" Then
                ' Every sheet except the one chosen for xlHoja is removed, from the last one
                ' backwards.
                For i As Integer = xlLibro.Worksheets.Count To 1 Step -1
                    If i <> xlHoja.Index Then xlLibro.Worksheets(i).Delete()
                Next
            End If

            With xlHoja
                .Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible
                .Name = nombre_hoja
                .Activate()

                ' col holds the character code of the last letter, starting one below "A" at 64,
                ' and col2 the code of the optional leading letter; columna2 stays empty for the
                ' first 26 visible columns.
                Dim col As Byte = 64
                Dim sepdecimales As String = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim sepmiles As String = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberGroupSeparator
                Dim columna As String = ""
                Dim columna2 As String = ""
                Dim col2 As Byte = 64
                Dim columna_letra As Char = "A"
                Dim fila As Byte

                'BUCLE PARA RECORRER LAS COLUMNAS DEL GRID
                fila = 1
                For Each column As DataGridViewColumn In DataGridView1.Columns
                    If column.Visible Then
                        ' Worked example: the 26th visible column gets "Z"; on the 27th,
                        ' columna_letra is "Z", so the letter restarts at "A" and col2 goes from
                        ' 64 to 65, giving "AA"; the 52nd gives "AZ" and the 53rd "BA".
                        If columna_letra = "Z" Then
                            columna_letra = "A"
                            col = 65
                            col2 = col2 + 1
                            columna2 = Chr(col2)
                        Else
                            col = col + 1
                            columna_letra = Chr(col)
                        End If

                        columna = columna2 & columna_letra & fila.ToString

                        xlRango = .Range(columna)
                        xlRango.Value() = column.HeaderText
                        xlRango.EntireColumn.Font.Size = 8
                        ' The text format "@" on the whole column makes the values written later
                        ' land as text instead of being converted to numbers or dates.
                        xlRango.EntireColumn.NumberFormat = "@"
                    End If
                Next

                ' After the header loop the counters describe the last visible column, which
                ' becomes the right edge of every later range; with no visible column they stay at
                ' "A".
                Dim letra_final As Char = columna_letra
                Dim letra_columna_final As String = columna2
                Dim fila_datos As Integer = fila + 1

                'BUCLE PARA RECORRER LAS FILAS DEL GRID
                For Each row As DataGridViewRow In DataGridView1.Rows

                    ' The counters are reset for every grid row so each row starts again at column
                    ' A.
                    columna2 = ""
                    col2 = 64
                    columna_letra = "A"
                    col = 64

                    'BUCLE PARA RECORRER COLUMNAS Y ENVIAR LOS DATOS A LA CELDA RESPECTIVA
                    For Each column As DataGridViewColumn In DataGridView1.Columns
                        If column.Visible Then
                            If columna_letra = "Z" Then
                                columna_letra = "A"
                                col = 65
                                col2 = col2 + 1
                                columna2 = Chr(col2)
                            Else
                                col = col + 1
                                columna_letra = Chr(col)
                            End If

                            columna = columna2 & columna_letra

                            ' Cells takes the row number and a column letter string; DBNull values
                            ' become empty strings, other values are passed as they are.
                            .Cells(fila_datos, columna) = IIf(IsDBNull(row.Cells(column.Index).Value), "", row.Cells(column.Index).Value)
                        End If

                    Next

                    ' columna now holds only the letters of the last visible column, so this range
                    ' runs from A to that column on the current row.
                    xlRango1 = .Range("A" & fila_datos.ToString, columna & fila_datos.ToString)
                    xlRango1.Rows.BorderAround(, XlBorderWeight.xlHairline, , )
                    xlRango1.Select()
                    fila_datos += 1

                Next

                ' fila_final is one past the last data row, hence the fila_final - 1 below; with
                ' no grid rows it is 2, so the ranges end at header row 1.
                Dim fila_final As Integer = fila_datos
                columna2 = ""
                ' Unlike the loops above, these counters start on "A" itself and advance after
                ' use, and columna2 takes Chr(col2) before col2 is raised, so the same letter
                ' sequence comes out.
                col2 = 65
                col = 65
                columna_letra = "A"

                'BUCLE PARA UNIR TODAS LAS CELDAS EN 1 SOLA
                For Each column As DataGridViewColumn In DataGridView1.Columns
                    If column.Visible Then
                        xlRango = .Range(columna2 & columna_letra & "1", letra_columna_final & letra_final & CShort(fila_final - 1).ToString)

                        xlRango.BorderAround(, XlBorderWeight.xlHairline, , )
                        If columna_letra = "Z" Then
                            columna_letra = "A"
                            col = 65
                            columna2 = Chr(col2)
                            col2 = col2 + 1
                        Else
                            col = col + 1
                            columna_letra = Chr(col)
                        End If

                    End If

                Next


                ' The whole block from A1 to the last data cell is selected, its columns are
                ' fitted to their content and it is framed with a medium border.
                xlRango1 = .Range("A" & "1", letra_columna_final & letra_final & CShort(fila_final - 1).ToString)
                xlRango1.Select()
                xlRango1.Columns.AutoFit()
                xlRango1.Columns.BorderAround(1, XlBorderWeight.xlMedium, , )


            End With
            xlHoja = Nothing
            xlApp.Cursor = Excel.XlMousePointer.xlDefault
            ' Quit ends the instance created for this call; nothing in this method saves the
            ' workbook.
            xlApp.Quit()
        Catch ex As Exception
            MessageBox.Show("NO es posible realizar la exportación." & vbNewLine & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same layout logic as the first overload, but with a title merged over A2:L2, headers in row
    ''' 3, data from row 4 and thin borders. Calls with different num_hoja fill different sheets of
    ''' one shared workbook; a repeated num_hoja writes again over the same cells.
    ''' </summary>
    Sub ExportarDatosExcel(ByVal DataGridView1 As DataGridView, ByVal titulo As String, ByVal titulo_principal As String, ByVal num_hoja As Short, ByVal nombre_hoja As String)
        'EXPORTAR DATOS AL EXCEL
        Try
            ' Excel starts only on the first call; later calls reuse the instance and workbook
            ' until FExcel2_Disposed quits it.
            If m_Excel Is Nothing Then
                m_Excel = New Microsoft.Office.Interop.Excel.Application
                objLibroExcel = m_Excel.Workbooks.Add
            End If
            m_Excel.Cursor = Excel.XlMousePointer.xlWait
            m_Excel.Visible = True
            Dim xlHoja As Excel.Worksheet
            Dim xlRango As Excel.Range
            Dim xlRango1 As Excel.Range

            ' num_hoja is a 1-based index into the workbook's sheets; an index with no sheet
            ' raises an error that ends in the Catch below. Unlike the first overload, no sheets
            ' are removed.
            objHojaExcel = objLibroExcel.Worksheets(num_hoja)


            With objHojaExcel


                .Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible
                .Name = nombre_hoja
                .Activate()

                ' The title always spans the fixed twelve columns A to L, whatever the number of
                ' visible grid columns.
                .Range("A2:L2").Merge()
                .Range("A2:L2").Value() = titulo
                .Range("A2:L2").Font.Bold = True
                .Range("A2:L2").Font.Size = 12

                Dim col As Byte = 64
                Dim sepdecimales As String = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
                Dim sepmiles As String = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberGroupSeparator
                Dim columna As String = ""
                Dim columna2 As String = ""
                Dim col2 As Byte = 64
                Dim columna_letra As Char = "A"
                Dim fila As Integer

                'BUCLE PARA RECORRER LAS COLUMNAS DEL GRID
                fila = 3
                For Each column As DataGridViewColumn In DataGridView1.Columns
                    If column.Visible Then
                        If columna_letra = "Z" Then
                            columna_letra = "A"
                            col = 65
                            col2 = CByte(col2 + 1)
                            columna2 = Chr(col2)
                        Else
                            col = CByte(col + 1)
                            columna_letra = Chr(col)
                        End If

                        columna = columna2 & columna_letra & fila.ToString

                        xlRango = .Range(columna)
                        xlRango.Value() = column.HeaderText
                        xlRango.EntireColumn.Font.Size = 8
                        xlRango.EntireColumn.NumberFormat = "@"
                    End If
                Next

                ' The header row alone is framed with a medium border from A3 to the last header
                ' cell.
                xlRango1 = .Range("A" & fila.ToString, columna2 & columna_letra & fila.ToString)
                xlRango1.BorderAround(1, XlBorderWeight.xlMedium, , )

                Dim letra_final As Char = columna_letra
                Dim letra_columna_final As String = columna2
                Dim fila_datos As Integer = fila + 1

                'BUCLE PARA RECORRER LAS FILAS DEL GRID
                For Each row As DataGridViewRow In DataGridView1.Rows

                    columna2 = ""
                    col2 = 64
                    columna_letra = "A"
                    col = 64

                    'BUCLE PARA RECORRER COLUMNAS Y ENVIAR LOS DATOS A LA CELDA RESPECTIVA
                    For Each column As DataGridViewColumn In DataGridView1.Columns
                        If column.Visible Then
                            If columna_letra = "Z" Then
                                columna_letra = "A"
                                col = 65
                                col2 = CByte(col2 + 1)
                                columna2 = Chr(col2)
                            Else
                                col = CByte(col + 1)
                                columna_letra = Chr(col)
                            End If

                            columna = columna2 & columna_letra

                            .Cells(fila_datos, columna) = IIf(IsDBNull(row.Cells(column.Index).Value), "", row.Cells(column.Index).Value)
                        End If

                    Next

                    xlRango1 = .Range("A" & fila_datos.ToString, columna & fila_datos.ToString)
                    xlRango1.Rows.BorderAround(, XlBorderWeight.xlThin, , )
                    xlRango1.Select()
                    fila_datos += 1

                Next

                Dim fila_final As Integer = fila_datos
                columna2 = ""
                col2 = 65
                col = 65
                columna_letra = "A"

                'BUCLE PARA UNIR TODAS LAS CELDAS EN 1 SOLA
                For Each column As DataGridViewColumn In DataGridView1.Columns
                    If column.Visible Then
                        ' Here each visible column gets its own thin border from row 3 down to the
                        ' last data row, instead of a block reaching the right edge as in the
                        ' first overload.
                        xlRango = .Range(columna2 & columna_letra & "3", columna2 & columna_letra & (fila_final - 1).ToString)
                        xlRango.BorderAround(, XlBorderWeight.xlThin, , )
                        If columna_letra = "Z" Then
                            columna_letra = "A"
                            col = 65
                            columna2 = Chr(col2)
                            col2 = CByte(col2 + 1)
                        Else
                            col = CByte(col + 1)
                            columna_letra = Chr(col)
                        End If
                    End If

                Next

                ' The frame and AutoFit start at row 3, so the merged title in row 2 lies outside
                ' the fitted range.
                xlRango1 = .Range("A" & "3", letra_columna_final & letra_final & (fila_final - 1).ToString)
                xlRango1.Select()
                xlRango1.Columns.AutoFit()
                xlRango1.Columns.BorderAround(1, XlBorderWeight.xlMedium, , )

            End With
            xlHoja = Nothing
            ' Excel is not quit here, so it stays open for the user and for later calls.
            m_Excel.Cursor = Excel.XlMousePointer.xlDefault
        Catch ex As Exception
            MessageBox.Show("NO es posible realizar la exportación." & vbNewLine & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Quits the shared instance when the form is disposed, but only if the second overload ever
    ''' started it. A failure is reported with the export message, and the reference is cleared
    ''' either way.
    ''' </summary>
    Private Sub FExcel2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If m_Excel Is Nothing Then Return
        Try
            m_Excel.Quit()
        Catch ex As Exception
            MessageBox.Show("NO es posible realizar la exportación." & vbNewLine & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_Excel = Nothing
    End Sub

End Class
