''' <summary>
''' Lets the user pick students from a list loaded for the caller's cycle and period, queue them in
''' a grid, and then look up their full data through a stored procedure. The form reads cicloGlobal,
''' periodoGlobal and lab_estado from myCaller, so myCaller must be set before the form loads.
''' Inicia_Dialogo should run before Load, because Load reads the mostrar flag it stores to decide
''' the form's opacity. Shown builds an in-memory table bound to the grid, and each Add click
''' appends one row to it. Finish collects the grid's registration values, passes them as a table
''' parameter, and leaves the rows found in DTAlumnosFinales.
''' </summary>
Public Class FAlumnos
    ''' <summary>
    ''' Owner form; Load and Finish read its cicloGlobal and periodoGlobal, and Shown hides and
    ''' refreshes its lab_estado label.
    ''' </summary>
    Public myCaller As FDatosPRONABE
    Public cerrar As Boolean = False
    Public banderaTerminar As Boolean = False
    ''' <summary>
    ''' Stays False until Shown, so both combo handlers ignore the selection changes raised while
    ''' Load fills the data source.
    ''' </summary>
    Private iniciar As Boolean = False
    ''' <summary>
    ''' Copied from Inicia_Dialogo; Load sets Opacity to 0 when it is False, which includes when
    ''' Inicia_Dialogo was never called.
    ''' </summary>
    Private mostrar As Boolean
    Private _connectionString As String
    ''' <summary>
    ''' Grid data source: built by Shown and grown one row per Add click.
    ''' </summary>
    Private dtAlumnos As DataTable = Nothing
    ''' <summary>
    ''' Filled by Finish with the stored procedure's result; it stays an empty table until then.
    ''' </summary>
    Public DTAlumnosFinales As New DataTable

    Public Sub New(ByVal connectionString As String)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        _connectionString = connectionString
        ' Points the designer table adapter at the same database that the stored procedure call in
        ' Consulta_AlumnosExtrasxCiclo_PRONABE_BD uses.
        Me.AlumnosTableAdapter.Connection.ConnectionString = connectionString
    End Sub
    ''' <summary>
    ''' Stores the visibility flag and, for a non-floating dialog, centres the form. Load later
    ''' overrides the opacity set here, so only the centring survives. It returns the current value
    ''' of cerrar, which nothing in this class changes from False.
    ''' </summary>
    Public Function Inicia_Dialogo(ByVal flotante As Boolean, ByVal mostrar As Boolean)
        Me.mostrar = mostrar
        If flotante = False Then
            Me.Opacity = 1
            Me.StartPosition = FormStartPosition.CenterScreen
        End If
        Return cerrar
    End Function

    Private Sub FAlumnos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the student list behind both combo boxes, filtered by the caller's cycle and
        ' period; this throws if myCaller is Nothing.
        Me.AlumnosTableAdapter.Fill(Me.EscolarDataSet.Alumnos, myCaller.cicloGlobal, myCaller.periodoGlobal)
        If Me.mostrar = False Then
            Me.Opacity = 0
        Else
            Me.Opacity = 100
        End If

    End Sub
    ''' <summary>
    ''' Keeps the name combo and the four labels in step with the chosen key. The selected item is
    ''' read by column position, with 0 the key, 1 the name and 2 to 5 the label values, so the
    ''' adapter query must return columns in that order.
    ''' </summary>
    Private Sub cbClaveUnica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbClaveUnica.SelectedIndexChanged
        If iniciar = True Then
            If cbClaveUnica.SelectedIndex <> -1 Then
                Me.cbAlumno.Text = cbClaveUnica.SelectedItem(1)
                Me.lbCarrera.Text = cbClaveUnica.SelectedItem(2)
                Me.lbGeneracion.Text = cbClaveUnica.SelectedItem(3)
                Me.lbPlan.Text = cbClaveUnica.SelectedItem(4)
                Me.lbEstatus.Text = cbClaveUnica.SelectedItem(5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the key handler: choosing a name writes column 0 into the key combo's text and
    ''' fills the same four labels from columns 2 to 5.
    ''' </summary>
    Private Sub cbAlumno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAlumno.SelectedIndexChanged
        If iniciar = True Then
            If cbAlumno.SelectedIndex <> -1 Then
                Me.cbClaveUnica.Text = cbAlumno.SelectedItem(0)
                Me.lbCarrera.Text = cbAlumno.SelectedItem(2)
                Me.lbGeneracion.Text = cbAlumno.SelectedItem(3)
                Me.lbPlan.Text = cbAlumno.SelectedItem(4)
                Me.lbEstatus.Text = cbAlumno.SelectedItem(5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load, so setting iniciar here first lets the combo handlers react only to user
    ''' selections from now on.
    ''' </summary>
    Private Sub FAlumnos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        iniciar = True
        dtAlumnos = Crea_Columnas_DataTablexCodigo()
        Application.DoEvents()
        ' Clearing the data source before assigning the new table makes the grid generate one
        ' column per table column, named as in the table. Prepara_Columnas_DataGridView looks
        ' those columns up by name.
        dgvAlumnos.DataSource = Nothing
        dgvAlumnos.DataSource = dtAlumnos
        dgvAlumnos = Prepara_Columnas_DataGridView(dgvAlumnos)
        ' The placeholder text is shown until the user makes a choice.
        cbClaveUnica.Text = "[seleccionar]"
        cbAlumno.Text = "[seleccionar]"
        myCaller.lab_estado.Visible = False
        myCaller.lab_estado.Refresh()
        Application.DoEvents()
        myCaller.Refresh()
    End Sub

    Private Sub bAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAgregar.Click
        ' Requires a selected name and a non-empty career label, which the sync handlers fill in.
        ' The key is read from cbClaveUnica.SelectedItem, so that combo also needs a selection,
        ' which comes from the name handler writing its text.
        If cbAlumno.SelectedIndex <> -1 AndAlso lbCarrera.Text <> "" Then
            ' The form is reset only when the row was added, so after a failure the chosen student
            ' stays selected and the user can retry.
            If AgregarAlumnosDataGRidView(cbClaveUnica.SelectedItem(0), cbAlumno.SelectedItem(1)) Then
                lbCarrera.Text = ""
                lbGeneracion.Text = ""
                lbPlan.Text = ""
                lbEstatus.Text = ""
                cbAlumno.Text = "[seleccionar]"
                cbClaveUnica.Text = "[seleccionar]"
            End If
        Else
            MessageBox.Show("favor de seleccionar un alumno", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Wraps the row insert so that any exception is shown to the user and turned into False
    ''' instead of propagating to the click handler.
    ''' </summary>
    Private Function AgregarAlumnosDataGRidView(ByVal claveUnica As String, ByVal alumno As String) As Boolean
        Try
            dtAlumnos = Inserta_Renglones_DataTablexCodigo(claveUnica, alumno, dtAlumnos)
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Fills only the name and the registration key. Every other column gets an empty string, which
    ''' also keeps the non-nullable name column from receiving DBNull. The same table object is
    ''' returned after the row is added.
    ''' </summary>
    Private Function Inserta_Renglones_DataTablexCodigo(ByVal claveUnica As String, ByVal alumno As String, ByVal DT_gridview As DataTable) As DataTable
        Dim dr As DataRow = Nothing

        dr = DT_gridview.NewRow()
        dr.Item("curp") = ""
        dr.Item("nombre del alumno") = alumno
        dr.Item("clave del plantel") = ""
        dr.Item("nombre del plantel") = ""
        dr.Item("clave de la carrera") = ""
        dr.Item("nombre de la carrera") = ""
        dr.Item("total de periodos") = ""
        dr.Item("tipo de periodo") = ""
        dr.Item("periodo actual") = ""
        Try
            ' A failure on this one column only shows the exception text, and the row is still
            ' added with the other values.
            dr.Item("promedio del ciclo anterior") = ""
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
        dr.Item("promedio general") = ""
        dr.Item("matricula") = claveUnica
        dr.Item("regular") = ""
        dr.Item("estatus") = ""
        dr.Item("grado academico") = ""

        DT_gridview.Rows.Add(dr)

        Return DT_gridview
    End Function
    ''' <summary>
    ''' The column names here must match Crea_Columnas_DataTablexCodigo exactly. Only the name and
    ''' registration columns are made visible; the other thirteen stay hidden, though they remain in
    ''' the grid and in the table.
    ''' </summary>
    Private Function Prepara_Columnas_DataGridView(ByVal dgv_alumnos As DataGridView) As DataGridView
        dgv_alumnos = Configura_Columna(dgv_alumnos, "curp", "CURP", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "nombre del alumno", "Nombre de Alumno", True, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft, Color.White, 1)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "clave del plantel", "clave del plantel", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "nombre del plantel", "nombre del plantel", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "clave de la carrera", "clave de la carrera", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "nombre de la carrera", "nombre de la carrera", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "total de periodos", "total de periodos", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "tipo de periodo", "tipo de periodo", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "periodo actual", "periodo actual", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "promedio del ciclo anterior", "promedio del ciclo anterior", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "promedio general", "promedio general", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "matricula", "matricula", True, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "regular", "regular", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "estatus", "estatus", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgv_alumnos = Configura_Columna(dgv_alumnos, "grado academico", "grado academico", False, True, False, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        Return dgv_alumnos
    End Function
    ''' <summary>
    ''' Applies the font, alignments, non-sortable mode, visibility, header text and fill sizing to
    ''' the named column. Columns(col_nombre) must exist or the first lookup throws. The font is
    ''' reset on the whole grid at every call.
    ''' </summary>
    Private Function Configura_Columna(ByVal dgv_alumnos As DataGridView, ByVal col_nombre As String, ByVal encabezado As String, ByVal visible As Boolean, ByVal solo_lectura As Boolean, ByVal agregada As Boolean, ByVal align_header As DataGridViewContentAlignment, ByVal align_cell As DataGridViewContentAlignment, ByVal col_col As Color, Optional ByVal ancho As Short = 0) As DataGridView
        dgv_alumnos.Font = New Font("ARIAL", 9)
        dgv_alumnos.Columns(col_nombre).HeaderCell.Style.Alignment = align_header
        dgv_alumnos.Columns(col_nombre).DefaultCellStyle.Alignment = align_cell
        dgv_alumnos.Columns(col_nombre).SortMode = DataGridViewColumnSortMode.NotSortable
        dgv_alumnos.Columns(col_nombre).Visible = visible
        dgv_alumnos.Columns(col_nombre).HeaderText = encabezado
        dgv_alumnos.Columns(col_nombre).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Return dgv_alumnos
    End Function
    ''' <summary>
    ''' Builds fifteen string columns in a fixed order. Finish reads the registration value by
    ''' position, so inserting or reordering columns here shifts that index.
    ''' </summary>
    Private Function Crea_Columnas_DataTablexCodigo() As DataTable
        Dim dt_datos As New DataTable("Datos")
        Dim dc As DataColumn = Nothing

        dc = New DataColumn("curp")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)

        dc = New DataColumn("nombre del alumno")
        dc.DataType = System.Type.GetType("System.String")
        ' The only column that rejects DBNull, so every added row must supply a name.
        dc.AllowDBNull = False
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)

        dc = New DataColumn("clave del plantel")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)

        dc = New DataColumn("nombre del plantel")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)

        dc = New DataColumn("clave de la carrera")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("nombre de la carrera")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("total de periodos")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("tipo de periodo")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("periodo actual")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("promedio del ciclo anterior")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("promedio general")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("matricula")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)
        dc = New DataColumn("regular")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)

        dc = New DataColumn("estatus")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)

        dc = New DataColumn("grado academico")
        dc.DataType = System.Type.GetType("System.String")
        dc.AllowDBNull = True
        dc.ReadOnly = False
        dt_datos.Columns.Add(dc)


        Return dt_datos
    End Function
    Private Sub dgvAlumnos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlumnos.CellContentClick

    End Sub

    Private Sub bTerminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bTerminar.Click
        ' With an empty grid the click does nothing and the form stays open.
        If (dgvAlumnos.RowCount > 0) Then
            Dim matriculas As New ArrayList
            Dim DTAlumnosbusqueda As DataTable
            Dim i As Short
            For i = 0 To dgvAlumnos.Rows.Count - 1 Step 1
                ' Index 11 is the registration column, the twelfth column counting from 0: curp is
                ' 0, name is 1, then the thirteen columns through promedio general are 2 to 10,
                ' and matricula is 11.
                matriculas.Add(dgvAlumnos.Rows(i).Cells(11).Value)
            Next
            ' Entries equal to "0" are dropped here, so a grid holding only such values falls into
            ' the "nothing found" branch below.
            DTAlumnosbusqueda = Me.RegresaTablaParam(matriculas)
            Dim resultado As String = ""

            If DTAlumnosbusqueda.Rows.Count > 0 Then
                ' resultado is filled by reference only when the procedure returns no rows or the
                ' call fails, and it is then shown in the prompt below.
                DTAlumnosFinales = Me.Consulta_AlumnosExtrasxCiclo_PRONABE_BD(myCaller.cicloGlobal, myCaller.periodoGlobal, DTAlumnosbusqueda, resultado)

                If Not DTAlumnosFinales Is Nothing AndAlso DTAlumnosFinales.Rows.Count > 0 Then
                    ' A successful lookup closes without asking, leaving the rows in
                    ' DTAlumnosFinales.
                    Me.Close()
                Else
                    ' On an empty or failed lookup the user chooses between closing anyway and
                    ' staying to edit the list.
                    If MessageBox.Show(resultado + vbCrLf + vbCrLf + "Desea cerrar la ventana de búsqueda de alumnos y continuar con el proceso ?", "AVISO", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                        Me.Close()
                    End If
                End If
            Else
                If MessageBox.Show("No fueron encontrados datos para agregar..." + vbCrLf + vbCrLf + "Desea cerrar la ventana de búsqueda de alumnos y continuar con el proceso ?", "AVISO", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    Me.Close()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a one-column table, valor1, in the shape passed as the stored procedure's table
    ''' parameter. A null or empty list yields a table with no rows. For example, a list of "A1",
    ''' "0" and "B2" gives two rows.
    ''' </summary>
    Private Function RegresaTablaParam(ByVal lista As ArrayList) As DataTable
        Dim datos As New DataTable
        datos.Columns.Add("valor1", System.Type.GetType("System.String"))
        If Not lista Is Nothing AndAlso lista.Count > 0 Then
            Dim i As Short
            For i = 0 To lista.Count - 1
                If lista(i) <> "0" Then
                    datos.Rows.Add(lista(i))
                End If
            Next
        End If
        Return datos
    End Function
    ''' <summary>
    ''' Calls the stored procedure with the cycle, the period and the key table. On success it
    ''' returns the result rows. On zero rows it sets cadena to a not-found message. On any
    ''' exception it sets cadena to the exception message and returns an empty table.
    ''' </summary>
    Private Function Consulta_AlumnosExtrasxCiclo_PRONABE_BD(ByVal ciclo As String, ByVal periodo As String, ByVal dtAlumnos As DataTable, ByRef cadena As String) As DataTable
        Dim _connection_bdatos As New SqlClient.SqlConnection(Me._connectionString)
        Dim DT_resultado As DataTable = New DataTable
        Dim da_resultado As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("Consulta_AlumnosExtrasxCiclo_PRONABE", _connection_bdatos)
        da_resultado.SelectCommand.CommandType = CommandType.StoredProcedure

        Dim sqlParamObject3 As SqlClient.SqlParameter = New SqlClient.SqlParameter("@ciclo", ciclo)
        da_resultado.SelectCommand.Parameters.Add(sqlParamObject3)
        Dim sqlParamObject5 As SqlClient.SqlParameter = New SqlClient.SqlParameter("@periodo", periodo)
        da_resultado.SelectCommand.Parameters.Add(sqlParamObject5)
        ' AddWithValue with a DataTable sends it as a table-valued parameter, so the procedure
        ' must declare @param with a matching table type.
        da_resultado.SelectCommand.Parameters.AddWithValue("@param", dtAlumnos)
        ' CommandTimeout is in seconds, so the call may wait well over an hour before timing out.
        da_resultado.SelectCommand.CommandTimeout = 5000
        Try
            _connection_bdatos.Open()
            da_resultado.Fill(DT_resultado)
            ' When rows come back, cadena keeps whatever value the caller passed in.
            If Not DT_resultado Is Nothing AndAlso DT_resultado.Rows.Count = 0 Then
                cadena = "No fué encontrado promedio del semestre, para los Alumnos seleccionados..."
            End If
            _connection_bdatos.Close()
        Catch ex As Exception
            ' On any failure the message replaces cadena, and the table returned is empty, even if
            ' Fill loaded some rows before the error.
            cadena = ex.Message
            DT_resultado.Clear()
        End Try
        ' Closes the connection if an exception skipped the Close inside the Try.
        If _connection_bdatos.State = ConnectionState.Open Then
            _connection_bdatos.Close()
        End If

        Return DT_resultado
    End Function
End Class
