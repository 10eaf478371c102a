' Builds a PRONABE student report in a Windows form. At startup the form loads the current and
' previous school cycles from the cycles facade. On generate, it copies the chosen cycle, period,
' graduate and average options into fields, and a BackgroundWorker runs two stored procedures into
' DS and dsDatos. When the worker completes, RegresaValoresContadores estimates how many progress
' steps the run will take. Configura_DataGridView_PRONABE then turns table 0, and table 7 of
' graduates when requested, into text rows of dgv_promedio for export. A second path skips the
' worker and fills the same grid from students picked in the FAlumnos dialog, while the teacher
' routines join rows on "rpe_profesor" to rank hours by career and subject; the result sets, the
' error flag and the progress counters are fields shared by all these steps, and contadorGeneral
' is zeroed only by bReiniciar_Click.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports CalcularAlumnosDatosFacultad
Imports Calcular_Ciclo_Periodo
Imports Actualiza_Inscritos

Public Class FDatosPRONABE

    ''' <summary>
    ''' Shared connection used by Regresa_Claves_PRONABE_BD and Regresa_Datos_Materia_Principal_BD.
    ''' It is created in Load but not opened there; each data adapter fill opens it when closed and
    ''' closes it again.
    ''' </summary>
    Private sqlconection As SqlConnection
    ''' <summary>
    ''' Progress steps done so far. ActualizaAvance increments it and bReiniciar_Click resets it, so
    ''' it keeps growing across every loop of one run.
    ''' </summary>
    Private contadorGeneral As Long = 0
    ''' <summary>
    ''' Estimated total of progress steps and the divisor in ActualizaAvance.
    ''' RegresaValoresContadores sets it before the grid is built, and Calcula_Materia_Principal
    ''' raises it while it runs.
    ''' </summary>
    Private numeroVueltasTotal As Long = 0
    ''' <summary>
    ''' Runs the two report queries off the UI thread. Its handlers are attached once in
    ''' InicialzaBWorkers.
    ''' </summary>
    Private hiloEspera As BackgroundWorker = New BackgroundWorker()

    ''' <summary>
    ''' Validity range of the selected period as dd/MM/yyyy text. Generar clears it and fills it
    ''' through RegresaFechasVigenciaxCiclo.
    ''' </summary>
    Private fechaStringInicioGlobal As String = ""
    Private fechaStringFinGlobal As String = ""
    ''' <summary>
    ''' Cycle (first nine characters of the combo item) and period (two characters from index 11) of
    ''' the selected entry. Generar sets them and the worker sends them to both stored procedures.
    ''' </summary>
    Public cicloGlobal As String = ""
    Public periodoGlobal As String = ""
    ''' <summary>
    ''' Result of Regresa_Datos_Materia_Principal_BD. Table 0 pairs a teacher id with a subject key
    ''' and name; table 1 holds hours by teacher id and subject key. It is Nothing when the query
    ''' returns no rows.
    ''' </summary>
    Private dsDatos As DataSet
    ''' <summary>
    ''' Result of Consulta_Datos_PRONABE4, filled on the worker and read in bw_RunWorkerCompleted.
    ''' Its tables are used only by position: 0 students, 1 teachers, 2 to 6 teacher details, 7
    ''' graduates.
    ''' </summary>
    Private DS As DataSet = Nothing
    Private chbEgresadosGlobal As Short = 0
    ''' <summary>
    ''' Set when a worker query fails. bw_RunWorkerCompleted then resets the form instead of
    ''' building the grid, and Generar clears it before each new start.
    ''' </summary>
    Private errorHilo As Boolean = False
    ''' <summary>
    ''' Current and previous cycles from ObtenerCicloEscolarActual. They fill the combo, pick the
    ''' Actual/Anterior label, and supply the S1 rules used for student rows.
    ''' </summary>
    Private cicloEscolarActual As Calcular_Ciclo_Periodo.CicloEscolar = New Calcular_Ciclo_Periodo.CicloEscolar()
    Private cicloEscolarAnterior As Calcular_Ciclo_Periodo.CicloEscolar = New Calcular_Ciclo_Periodo.CicloEscolar()
    Private promedioAnual As Boolean = False
    ''' <summary>
    ''' Last FAlumnos dialog opened. FAlumnos_Closed reads the selected rows from it.
    ''' </summary>
    Private objFAlumnos As FAlumnos

#Region " - ENUMS - "

    ''' <summary>
    ''' Hours a teacher gives in one career, plus that career's grade letter. Entries live boxed in
    ''' an ArrayList, so changing one means replacing the entry in the list.
    ''' </summary>
    Public Structure HORASXCARRERA
        Public horas As Double
        Public carrera As String
        Public grado As Char
        Public Sub New(ByVal horas As Double, ByVal carrera As String, ByVal grado As Char)
            Me.grado = grado
            Me.horas = horas
            Me.carrera = carrera
        End Sub
    End Structure
    ''' <summary>
    ''' Best subject found so far for one teacher id: subject key, subject name and summed hours.
    ''' </summary>
    Public Structure PROFXMATERIA
        Public rpe As String
        Public clave As String
        Public horas As Integer
        Public materia As String
        Public Sub New(ByVal rpe As String, ByVal clave As String, ByVal horas As Integer, ByVal materia As String)
            Me.rpe = rpe
            Me.clave = clave
            Me.materia = materia
            Me.horas = horas
        End Sub
    End Structure

#End Region


    ''' <summary>
    ''' Builds only the designer controls. The connection string and facades stay unset, so the
    ''' two-argument constructor is the one that lets Load read the cycles.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' Stores the connection string and faculty, and creates the three facades from them. It
    ''' attaches the worker handlers once and points the designer table adapter at the same database
    ''' before Load fills it.
    ''' </summary>
    Public Sub New(ByVal connectionString As String, ByVal facultad As String)
        Me.InitializeComponent()

        Me._connectionString = connectionString
        Me._estatusAlumnosFacade = New Actualiza_Inscritos.EstatusAlumnosFacade(connectionString, facultad)
        Me._calcularFacade = New CalcularAlumnosDatosFacultad.CalcularFacade(connectionString, facultad)
        Me._ciclosEscolaresFacade = New Calcular_Ciclo_Periodo.CiclosEscolaresFacade(connectionString)
        Me._facultad = facultad
        InicialzaBWorkers()
        Me.AlumnosCarrerasTableAdapter.Connection.ConnectionString = Me._connectionString

    End Sub

#Region "métodos"

#Region "Manejo del hilo de espera "

    ''' <summary>
    ''' Must run only once. A second call would attach each handler again, and every start would
    ''' then run DoWork and the completion handler twice.
    ''' </summary>
    Private Sub InicialzaBWorkers()
        hiloEspera.WorkerReportsProgress = True
        hiloEspera.WorkerSupportsCancellation = True
        AddHandler hiloEspera.DoWork, AddressOf Me.bw_DoWork
        AddHandler hiloEspera.RunWorkerCompleted, AddressOf Me.bw_RunWorkerCompleted
    End Sub

#End Region


#Region "Form "

    ''' <summary>
    ''' Fills the bound student table, creates the shared connection and reads the two cycles. If
    ''' the cycles cannot be read, the form shows an error and closes at once.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'llena datagrid con alumnos de licenciatura
        Me.AlumnosCarrerasTableAdapter.Fill(Me.EscolarDataSet.AlumnosCarreras)

        sqlconection = New SqlConnection(_connectionString)
        'SE OBTIENE EL CICLO ESCOLAR ACTUAL
        If ObtenerCicloEscolarActual() Then
            Me.cbSeleccionaCiclo.Items.Clear()
            cbSeleccionaCiclo.Text = "[seleccionar]"
            'se precargan los items al combo
            cbSeleccionaCiclo.Items.Insert(0, cicloEscolarAnterior.Ciclo & "  " & cicloEscolarAnterior.Periodo)
            cbSeleccionaCiclo.Items.Insert(0, cicloEscolarActual.Ciclo & "  " & cicloEscolarActual.Periodo)
        Else
            MessageBox.Show("Ocurrió un error al buscar el ciclo escolar", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any exception from the facade returns False. Both cycle fields then keep the empty objects
    ''' they were created with.
    ''' </summary>
    Private Function ObtenerCicloEscolarActual() As Boolean
        Try
            Dim resultado As Calcular_Ciclo_Periodo.CiclosEscolaresResult = _ciclosEscolaresFacade.GetCicloEscolarActualYAnterior(6, DateTime.Today, False)
            cicloEscolarActual = resultado.CicloEscolarActual
            cicloEscolarAnterior = resultado.CicloEscolarAnterior
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Assigned only in the two-argument constructor, which is the one place a ReadOnly
    ''' auto-property can be set.
    ''' </summary>
    Private ReadOnly Property _connectionString As String
    Private ReadOnly Property _facultad As String
    Private ReadOnly Property _ciclosEscolaresFacade As Calcular_Ciclo_Periodo.CiclosEscolaresFacade
    Private ReadOnly Property _estatusAlumnosFacade As Actualiza_Inscritos.EstatusAlumnosFacade
    Private ReadOnly Property _calcularFacade As CalcularAlumnosDatosFacultad.CalcularFacade

    Private incluyeFechaEgresados As Short
    Private FechaEgresados As Object = ""

#End Region

#Region "DataGrid "
    ''' <summary>
    ''' Appends one output row built from a student row. The source can be Consulta_Datos_PRONABE4,
    ''' the graduates table or FAlumnos, and it must have every column read here. On any exception a
    ''' message names the student and the row is dropped, because Rows.Add is the last step. The
    ''' same table is returned so callers can chain calls.
    ''' </summary>
    Public Function Inserta_Renglones_DataTablexCodigo(ByVal alumno As DataRow, ByVal DT_gridview As DataTable) As DataTable
        Try

            Dim dtr_gridview As DataRow = Nothing
            dtr_gridview = DT_gridview.NewRow()

            ' The two row items are passed ByRef, so Visual Basic writes the adjusted values back
            ' into alumno after the call. The copies of "periodo actual" and "total de periodos"
            ' below therefore carry the adjusted numbers.
            CalculoPeriodoActualAlumno(alumno("clave de la carrera"), alumno("periodo actual"), alumno("total de periodos"))


            dtr_gridview("curp") = alumno("curp")

            dtr_gridview("nombre del alumno") = alumno("nombre del alumno")
            ' The plantel and career keys are left blank in the output, even though the career key
            ' is read just above.
            dtr_gridview("clave del plantel") = String.Empty
            dtr_gridview("nombre del plantel") = alumno("nombre del plantel")
            dtr_gridview("clave de la carrera") = String.Empty
            dtr_gridview("nombre de la carrera") = alumno("nombre de la carrera")

            dtr_gridview("total de periodos") = alumno("total de periodos")
            dtr_gridview("tipo de periodo") = alumno("tipo de periodo")
            dtr_gridview("periodo actual") = alumno("periodo actual")

            ' A missing (DBNull) or "0.00" previous average is replaced by the general average.
            ' Example: previous "0.00" and general "8.45" show "8.45" in the previous-average
            ' column.
            If alumno("promedio del ciclo anterior") Is DBNull.Value Then
                dtr_gridview("promedio del ciclo anterior") = alumno("promedio general").ToString()
            Else
                If alumno("promedio del ciclo anterior") = "0.00" Then
                    dtr_gridview("promedio del ciclo anterior") = alumno("promedio general").ToString()
                Else
                    dtr_gridview("promedio del ciclo anterior") = alumno("promedio del ciclo anterior")
                End If
            End If

            ' Both averages "0.00" in an S1 period give "8.00" in both columns, but only when the
            ' generation equals the first year of the current cycle, e.g. cycle "2024-2025" with
            ' generation 2024. With any other generation, "promedio general" stays empty. A DBNull
            ' previous average becomes "" here, so that row takes the Else branch.
            If alumno("promedio general").ToString() = "0.00" AndAlso _
                alumno("promedio del ciclo anterior").ToString() = "0.00" AndAlso cicloEscolarActual.Periodo = "S1" Then
                If CType(cicloEscolarActual.Ciclo.Substring(0, 4), Short) = alumno("generacion") Then
                    dtr_gridview("promedio general") = "8.00"
                    dtr_gridview("promedio del ciclo anterior") = "8.00"
                End If
            Else
                dtr_gridview("promedio general") = alumno("promedio general")
            End If


            dtr_gridview("matricula") = alumno("matricula")
            dtr_gridview("regular") = alumno("regular")
            dtr_gridview("estatus") = alumno("estatus")
            dtr_gridview("grado academico") = alumno("grado academico")

            DT_gridview.Rows.Add(dtr_gridview)

        Catch ex As Exception
            'en caso de que el alumno no tenga calculados los datos facultad
            MessageBox.Show(String.Format("El alumno {0} tiene datos incompletos por lo que no podra ser incluido.", alumno("nombre del alumno")), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return DT_gridview
    End Function

    ''' <summary>
    ''' For the single career whose key equals the literal, semester numbers are doubled. Example:
    ''' period 4 with total 5 becomes 8 and 10, and in an S1 period the current one then drops to 7.
    ''' Rows of other careers pass through unchanged.
    ''' </summary>
    Private Sub CalculoPeriodoActualAlumno(ByVal claveCarrera As String, ByRef periodoAlumno As Short, ByRef totalPeriodos As Short)

        If claveCarrera = "513254872" Then
            periodoAlumno *= 2
            'el if es porque es SEPTIMO SEMESTRE
            Debug.WriteLine("clave cicloEscolarActual.Periodo: " & cicloEscolarActual.Periodo)
            If cicloEscolarActual.Periodo = "S1" Then
                periodoAlumno -= 1
            End If

            totalPeriodos *= 2
        End If
    End Sub

    ''' <summary>
    ''' Copies sixteen teacher fields by name into a new row of the teacher table and appends it.
    ''' Nothing is caught here, so a column missing from either row stops the caller.
    ''' </summary>
    Private Function Inserta_Renglones_DataTablexCodigo2(ByVal obj_participantes As DataRow, ByVal DT_gridview As DataTable) As DataTable
        Dim dtr_gridview As DataRow = DT_gridview.NewRow()
        dtr_gridview("curp") = obj_participantes("curp")
        dtr_gridview("nombre del docente") = obj_participantes("nombre del docente")
        dtr_gridview("clave del plantel") = obj_participantes("clave del plantel")
        dtr_gridview("nombre del plantel") = obj_participantes("nombre del plantel")
        dtr_gridview("nivel estudios que imparte") = obj_participantes("nivel estudios que imparte")
        dtr_gridview("funciones directivas") = obj_participantes("funciones directivas")
        dtr_gridview("tipo docente") = obj_participantes("tipo docente")
        dtr_gridview("tipo de plaza") = obj_participantes("tipo de plaza")
        dtr_gridview("antiguedad IPES") = obj_participantes("antiguedad IPES")
        dtr_gridview("tiempo dedicado") = obj_participantes("tiempo dedicado")
        dtr_gridview("estatus docente") = obj_participantes("estatus docente")
        dtr_gridview("area docente") = obj_participantes("area docente")
        dtr_gridview("materias impartidas") = obj_participantes("materias impartidas")
        dtr_gridview("materia principal") = obj_participantes("materia principal")
        dtr_gridview("ultimo grado academico") = obj_participantes("ultimo grado academico")
        dtr_gridview("rpe_profesor") = obj_participantes("rpe_profesor")
        DT_gridview.Rows.Add(dtr_gridview)
        Return DT_gridview
    End Function

    ''' <summary>
    ''' Same setup as the student grid, but for the teacher columns, with rpe_profesor hidden. It
    ''' must run after the DataSource is set, because columns are looked up by name.
    ''' </summary>
    Private Function Prepara_Columnas_DataGridView2(ByVal dgv_profesores As DataGridView) As DataGridView
        Configura_Columna(dgv_profesores, "curp", "CURP", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "nombre del docente", "Nombre del Docente", DataGridViewContentAlignment.MiddleLeft, True)
        Configura_Columna(dgv_profesores, "clave del plantel", "Clave del Plantel", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "nombre del plantel", "Nombre del Plantel", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "nivel estudios que imparte", "Nivel Estudios Imparte", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "funciones directivas", "Funciones Directivas", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "tipo docente", "Tipo Docente", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "tipo de plaza", "Tipo de Plaza", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "antiguedad IPES", "Antigûedad IPES", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "tiempo dedicado", "Tiempo Dedicado", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "estatus docente", "Estatus Docente", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "area docente", "Área Docencia", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "materias impartidas", "Materias Impartidas", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "materia principal", "Materia Principal", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "ultimo grado academico", "Último Grado Académico", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_profesores, "rpe_profesor", "rpe_profesor", DataGridViewContentAlignment.MiddleCenter, False)
        Return dgv_profesores
    End Function

    ''' <summary>
    ''' Must run after dgv_promedio.DataSource is assigned, since the grid builds its columns from
    ''' the bound table and Configura_Columna finds them by these names. A name missing from the
    ''' table gives Nothing, and the first property access on it throws.
    ''' </summary>
    Private Function Prepara_Columnas_DataGridView(ByVal dgv_promedio As DataGridView) As DataGridView

        ' Only the header text follows the average option. The column name stays "promedio del
        ' ciclo anterior", so Inserta_Renglones_DataTablexCodigo writes to the same column either
        ' way.
        Dim encabezadoPromedio As String = If(promedioAnual, "promedio del ciclo anterior", "promedio del semestre anterior")

        Configura_Columna(dgv_promedio, "curp", "CURP", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "nombre del alumno", "Nombre de Alumno", DataGridViewContentAlignment.MiddleLeft, True)
        Configura_Columna(dgv_promedio, "clave del plantel", "clave del plantel", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "nombre del plantel", "nombre del plantel", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "clave de la carrera", "clave de la carrera", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "nombre de la carrera", "nombre de la carrera", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "total de periodos", "total de periodos", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "tipo de periodo", "tipo de periodo", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "periodo actual", "periodo actual", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "promedio del ciclo anterior", encabezadoPromedio, DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "promedio general", "promedio general", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "matricula", "matricula", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "regular", "regular", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "estatus", "estatus", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "grado academico", "grado academico", DataGridViewContentAlignment.MiddleCenter, True)
        Configura_Columna(dgv_promedio, "vulnerabilidad", "vulnerabilidad", DataGridViewContentAlignment.MiddleCenter, True)

        Return dgv_promedio
    End Function

    ''' <summary>
    ''' Applies the grid font, centered header, cell alignment, visibility and header text for one
    ''' named column. It also turns sorting off, so rows stay in insertion order.
    ''' </summary>
    Private Sub Configura_Columna(ByRef dgv_promedio As DataGridView, ByVal nombre As String, ByVal encabezado As String, ByVal alineado As DataGridViewContentAlignment, Optional ByVal visible As Boolean = True)
        dgv_promedio.Font = New Font("ARIAL", 9)
        dgv_promedio.Columns(nombre).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv_promedio.Columns(nombre).DefaultCellStyle.Alignment = alineado
        dgv_promedio.Columns(nombre).SortMode = DataGridViewColumnSortMode.NotSortable
        dgv_promedio.Columns(nombre).Visible = visible
        dgv_promedio.Columns(nombre).HeaderText = encabezado
    End Sub

    ''' <summary>
    ''' Column names must match the keys used by Inserta_Renglones_DataTablexCodigo and
    ''' Prepara_Columnas_DataGridView. "vulnerabilidad" is created but never written by the row
    ''' builder, so it stays DBNull.
    ''' </summary>
    Private Function Crea_Columnas_DataTablexCodigo() As DataTable
        Dim DT As DataTable = New DataTable("Datos")
        Dim listaColumnas() As String = New String() {"curp", "nombre del alumno", "clave del plantel", _
                                                      "nombre del plantel", "clave de la carrera", _
                                                      "nombre de la carrera", "total de periodos", _
                                                      "tipo de periodo", "periodo actual", "promedio del ciclo anterior", _
                                                      "promedio general", "matricula", "regular", _
                                                      "estatus", "grado academico", "vulnerabilidad"}

        For Each nombre As String In listaColumnas
            DT.Columns.Add(GeneraColumna(nombre))
        Next

        Return DT
    End Function

    ''' <summary>
    ''' Teacher table whose names match Inserta_Renglones_DataTablexCodigo2 and
    ''' Prepara_Columnas_DataGridView2.
    ''' </summary>
    Private Function Crea_Columnas_DataTablexCodigo2() As DataTable
        Dim DT As DataTable = New DataTable("Datos")
        Dim listaColumnas() As String = New String() {"curp", "nombre del docente", "clave del plantel", _
                                                      "nombre del plantel", "nivel estudios que imparte", _
                                                      "funciones directivas", "tipo docente", "tipo de plaza", _
                                                      "antiguedad IPES", "tiempo dedicado", "estatus docente", _
                                                      "area docente", "materias impartidas", "materia principal", _
                                                      "ultimo grado academico", "rpe_profesor"}

        For Each nombre As String In listaColumnas
            DT.Columns.Add(GeneraColumna(nombre))
        Next

        Return DT
    End Function

    ''' <summary>
    ''' Every column is a nullable, writable String, so numbers and dates copied from source rows
    ''' are stored as text.
    ''' </summary>
    Private Function GeneraColumna(ByVal nombre As String) As DataColumn
        Dim columna As DataColumn
        columna = New DataColumn(nombre)
        columna.DataType = System.Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        Return columna
    End Function

    ''' <summary>
    ''' Estimates how many ActualizaAvance calls the run makes, giving the percentage its divisor.
    ''' The ByRef parameter shadows the field, and the caller passes the field itself. Example: 300
    ''' students, 20 graduates with the box checked, 40 teachers and tables 2 to 6 filled give 300 +
    ''' 20 + 40×4 = 480. If dsDatos has rows, the per-student step adds another 300, for 780.
    ''' </summary>
    Private Sub RegresaValoresContadores(ByVal dsPRONABE As DataSet, ByVal dsDatos As DataSet, ByRef numeroVueltasTotal As Long)

        If dsPRONABE IsNot Nothing AndAlso dsPRONABE.Tables.Count > 0 Then
            'en general se rescatan los total de los 8 ciclos escolares
            If dsPRONABE.Tables(0) IsNot Nothing AndAlso dsPRONABE.Tables(0).Rows.Count > 0 Then
                '1. alumnos (tabla general de alumnos regular y no regular)
                numeroVueltasTotal = dsPRONABE.Tables(0).Rows.Count

            End If

            ' Tables 1 to 6 are indexed directly, and table 7 too while the box is checked, so the
            ' procedure must return that many tables.
            If chbEgresados.CheckState = CheckState.Checked Then
                '2. egresados de un ciclo anterior
                If dsPRONABE.Tables(7) IsNot Nothing AndAlso dsPRONABE.Tables(7).Rows.Count > 0 Then
                    numeroVueltasTotal += dsPRONABE.Tables(7).Rows.Count
                End If
            End If

            If dsPRONABE.Tables(1) IsNot Nothing AndAlso dsPRONABE.Tables(1).Rows.Count > 0 Then
                '3. se obtiene los docentes que imparten clases en el las carreras de los alumnos
                numeroVueltasTotal += dsPRONABE.Tables(1).Rows.Count
            End If

            'PROVISIONAL
            If dsPRONABE.Tables(1) IsNot Nothing AndAlso dsPRONABE.Tables(1).Rows.Count > 0 AndAlso _
                   dsPRONABE.Tables(2) IsNot Nothing AndAlso dsPRONABE.Tables(2).Rows.Count > 0 Then
                '4. crea la primera columna rpe_profesor con los docentes que fueron encontrados en materias impartidas
                numeroVueltasTotal += dsPRONABE.Tables(1).Rows.Count 'se reduce la primera columna
            End If


            If dsPRONABE.Tables(1) IsNot Nothing AndAlso dsPRONABE.Tables(1).Rows.Count > 0 AndAlso _
               dsPRONABE.Tables(3) IsNot Nothing AndAlso dsPRONABE.Tables(3).Rows.Count > 0 Then
                '5. crea columnas para grado academico
                numeroVueltasTotal += dsPRONABE.Tables(1).Rows.Count 'se reduce la primera columna
            End If

            If dsPRONABE.Tables(1) IsNot Nothing AndAlso dsPRONABE.Tables(1).Rows.Count > 0 AndAlso _
               dsPRONABE.Tables(4) IsNot Nothing AndAlso dsPRONABE.Tables(4).Rows.Count > 0 AndAlso _
                  dsPRONABE.Tables(5) IsNot Nothing AndAlso dsPRONABE.Tables(5).Rows.Count > 0 AndAlso _
                  dsPRONABE.Tables(6) IsNot Nothing AndAlso dsPRONABE.Tables(6).Rows.Count > 0 Then
                '6. crea columnas para nivel estudios que impartre y area docente
                numeroVueltasTotal += dsPRONABE.Tables(1).Rows.Count 'se reduce la primera columna
            End If
        End If


        ' The subject-key and hours steps add one per student, but only when both dsDatos tables
        ' have rows.
        If dsDatos IsNot Nothing AndAlso dsDatos.Tables.Count > 0 AndAlso dsPRONABE.Tables(0) IsNot Nothing AndAlso dsPRONABE.Tables(0).Rows.Count > 0 Then
            If dsDatos.Tables(0) IsNot Nothing AndAlso dsDatos.Tables(0).Rows.Count > 0 AndAlso _
               dsDatos.Tables(1) IsNot Nothing AndAlso dsDatos.Tables(1).Rows.Count > 0 Then
                '7. clave materia
                '8. horas que imparte un profesor de esa materia 
                numeroVueltasTotal += dsPRONABE.Tables(0).Rows.Count
            End If
        End If


    End Sub
#End Region

#Region "Bases De Datos "

    ''' <summary>
    ''' DATOS PRONABE PRINCIPAL, consulta los datos que utiliza el reporte de Datos PRONABE
    ''' </summary>
    Private Function Consulta_DatosFinal_PRONABE_BD() As DataSet
        ' Runs Consulta_Datos_PRONABE4 with the cycle, period, graduate flags, date filter and
        ' average option. A failure while opening or filling sets errorHilo, so the completion
        ' handler resets the form. A failure while building the command only shows its message.
        ' Either way, an empty or partly filled DataSet is returned.
        Dim ds As DataSet = New DataSet
        Try
            Using SqlCon As SqlConnection = New SqlConnection(_connectionString.ToString())
                Using SqlComm As SqlDataAdapter = New SqlDataAdapter("Consulta_Datos_PRONABE4", SqlCon)
                    With SqlComm
                        .SelectCommand.CommandType = CommandType.StoredProcedure
                        ' CommandTimeout is in seconds, so 5000 lets the query run about 83
                        ' minutes before it times out.
                        .SelectCommand.CommandTimeout = 5000
                        .SelectCommand.Parameters.AddWithValue("@ciclo", cicloGlobal)
                        .SelectCommand.Parameters.AddWithValue("@periodo", periodoGlobal)
                        .SelectCommand.Parameters.AddWithValue("@incluyeEgresados", chbEgresadosGlobal)
                        .SelectCommand.Parameters.AddWithValue("@incluyeFechaEgresados", incluyeFechaEgresados)
                        ' CDate converts either the default text or the picker date held in
                        ' FechaEgresados. The text form is parsed with the current culture.
                        .SelectCommand.Parameters.AddWithValue("@fechaEgresoI", CDate(FechaEgresados))
                        .SelectCommand.Parameters.AddWithValue("@promedioAnual", promedioAnual)
                        Try
                            SqlCon.Open()
                            .Fill(ds)
                        Catch ex As Exception
                            'si se mandó cancelar el thread lanzará una excepción, en ese caso se muestra un aviso y se marca el error del hilo
                            Me.errorHilo = True
                            MessageBox.Show(ex.Message)
                        End Try
                    End With
                End Using
            End Using
        Catch ex As Exception
            'error inesperado
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Runs Consulta_Comprobaciones_PRONABE for a cycle and period and returns its tables. Errors
    ''' are only shown, leaving an empty DataSet, and the connection is closed on both paths.
    ''' </summary>
    Private Function Consulta_Comprobaciones_PRONABE_BD(ByVal ciclo As String, ByVal periodo As String) As DataSet
        Dim sqlConection As SqlConnection
        sqlConection = New SqlConnection(_connectionString.ToString())
        Dim ds As DataSet = New DataSet
        Dim sqldta As New SqlDataAdapter("Consulta_Comprobaciones_PRONABE", sqlConection)
        sqldta.SelectCommand.CommandType = CommandType.StoredProcedure
        Dim paramCiclo As New SqlParameter("@ciclo", ciclo)
        sqldta.SelectCommand.Parameters.Add(paramCiclo)
        Dim paramPeriodo As New SqlParameter("@periodo", periodo)
        sqldta.SelectCommand.Parameters.Add(paramPeriodo)
        sqldta.SelectCommand.CommandTimeout = 5000
        Try
            sqlConection.Open()
            sqldta.Fill(ds)
            sqlConection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        If sqlConection.State = ConnectionState.Open Then
            sqlConection.Close()
        End If
        Return ds
    End Function

#End Region

#Region "Salida de Datos "

    ''' <summary>
    ''' Binds a new student table, configures its columns, then adds every student of table 0. When
    ''' the box is checked, it also adds graduates from table 7 that are not yet present. Each
    ''' processed source row costs one progress step.
    ''' </summary>
    Private Sub Configura_DataGridView_PRONABE(ByVal ds As DataSet, ByVal dsDatos As DataSet, ByRef contadorGeneral As Long)
        Dim dtAlumnos As DataTable = Crea_Columnas_DataTablexCodigo()
        ' Binding before filling creates the grid columns needed by Prepara_Columnas_DataGridView.
        ' Rows added to the table afterward show up in the grid through the binding.
        dgv_promedio.DataSource = dtAlumnos
        dgv_promedio = Prepara_Columnas_DataGridView(dgv_promedio)
        Application.DoEvents()

        '1. obtiene los datos de los alumnos incluyendo egresados
        Dim cont As Short = 0
        Dim calificacion As String = ""

        ' A row that fails inside Inserta_Renglones_DataTablexCodigo is skipped but still counts
        ' one progress step.
        For contAlumno1 As Short = 0 To (ds.Tables(0).Rows.Count - 1) 'Pre-Validos sin error en la primera tabla
            dtAlumnos = Inserta_Renglones_DataTablexCodigo(ds.Tables(0).Rows(contAlumno1), dtAlumnos)
            ActualizaAvance(contadorGeneral, numeroVueltasTotal)
        Next


        If chbEgresados.CheckState = CheckState.Checked Then
            '2. obtiene los egresados que estén inscritos este ciclo.
            If ds.Tables(7) IsNot Nothing AndAlso ds.Tables(7).Rows.Count > 0 Then
                dtAlumnos = Inserta_Egresados(ds.Tables(7), dtAlumnos, contadorGeneral)
            End If
        End If

        ' RegresaValoresContadores can count steps this method does not take. The counter is
        ' therefore walked up to the estimated total so the percentage reaches the end. The
        ' loop stops one short of the total, so the counter ends exactly at the total.
        If contadorGeneral < numeroVueltasTotal Then
            Dim faltanConLineas As Short = contadorGeneral
            For ii As Short = faltanConLineas To numeroVueltasTotal - 1
                ActualizaAvance(contadorGeneral, numeroVueltasTotal)
            Next
        End If
        ' The label shows how many rows the grid holds after both passes.
        labAlumnos.Text = dgv_promedio.Rows.Count
        dgv_promedio.Refresh()
        dgv_promedio.ClearSelection()
    End Sub

    ''' <summary>
    ''' Export runs only when the grid has rows; otherwise a warning is shown.
    ''' </summary>
    Private Sub b_exportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_exportar.Click
        'exporta datagridview a excel sin mostrar pantalla lateral
        If dgv_promedio IsNot Nothing AndAlso dgv_promedio.Rows.Count > 0 Then
            GenerarAchivoExcel(dgv_promedio, "DATOS PRONABE")
        Else
            MessageBox.Show("NO hay datos de alumnos que exportar", "SIN DATOS DE ALUMNOS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Shows a wait message around the export call. The label is hidden again only if the export
    ''' returns normally.
    ''' </summary>
    Private Sub GenerarAchivoExcel(ByVal dgv As DataGridView, ByVal titulo As String)
        lab_estado.Text = "Realizando Exportación, ESPERE . . . "
        lab_estado.Visible = True
        lab_estado.Refresh()
        MandarGridAExcel.ExportadorUltra.ExportarDatosExcelUltra(dgv, titulo)
        lab_estado.Visible = False
        lab_estado.Refresh()
    End Sub

#End Region

#End Region

#Region "eventos"

#Region "Opciones "

    ''' <summary>
    ''' Choosing hand-picked students hides and clears the graduate options, because that path fills
    ''' the grid from FAlumnos and never reads the graduates table. Unchecking shows the options
    ''' again, still cleared.
    ''' </summary>
    Private Sub chb_alumnos_seleccionados_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_alumnos_seleccionados.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = CheckState.Checked Then
            chb_alumnos_seleccionados.ForeColor = Color.Blue
            'se despliega lista de los alumnos
            chbEgresados.CheckState = CheckState.Unchecked
            dtpFechaInicial.Checked = False
            tlpEgresados.Visible = False
        Else
            chb_alumnos_seleccionados.ForeColor = Color.Black
            chbEgresados.CheckState = CheckState.Unchecked
            dtpFechaInicial.Checked = False
            tlpEgresados.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Only recolors the box. CheckedChanged, below, handles the date controls for the same box.
    ''' </summary>
    Private Sub chbEgresados_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbEgresados.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = CheckState.Checked Then
            chbEgresados.ForeColor = Color.Blue
        Else
            chbEgresados.ForeColor = Color.Black
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Fills the validity dates into the two ByRef strings for the selected entry. It then asks the
    ''' calculation facade to recalculate faculty data for each student returned by
    ''' Regresa_Claves_PRONABE_BD. A failing student is logged in tb_alumnos with its key, name,
    ''' career, plan and generation, counted in lab_no2, and the loop continues. The result is False
    ''' if any student failed or an outer error occurred.
    ''' </summary>
    Private Function CalcularDatosFacultad(ByRef fechaStringInicio As String, ByRef fechaStringFin As String, ByVal facultad As String) As Boolean
        Dim resultado As Boolean = True
        Try
            'se obtiene las fechas de vigencia por ciclo escolar
            RegresaFechasVigenciaxCiclo(Me.cbSeleccionaCiclo.SelectedItem.ToString().Substring(11, 2), _
                                         Me.Regresa_Anio(Me.cbSeleccionaCiclo.SelectedItem.ToString().Substring(0, 9), _
                                                         Me.cbSeleccionaCiclo.SelectedItem.ToString().Substring(11, 2)), _
                                         fechaStringInicio, fechaStringFin)

            'se obtienen las claves de los alumnos activos que pertenecen a una determinada facultad
            Dim objDataTable As DataTable = Regresa_Claves_PRONABE_BD()
            Dim conterrores As Short = 0
            If objDataTable IsNot Nothing Then
                ' One CicloEscolar is built from the combo text and reused for every student.
                Dim ciclo As CicloEscolar = _ciclosEscolaresFacade.Crear(cbSeleccionaCiclo.SelectedItem.ToString().Substring(0, 9), cbSeleccionaCiclo.SelectedItem.ToString().Substring(11, 2))
                lab_estado.Visible = True
                lab_estado.Image = Nothing
                lab_estado.Refresh()

                For contador As Integer = 0 To (objDataTable.Rows.Count - 1)
                    'texto informativo
                    lab_estado.Text = (contador + 1) & " de " & objDataTable.Rows.Count
                    ' DoEvents lets the counter label repaint while this synchronous loop runs on
                    ' the UI thread.
                    Application.DoEvents()
                    'se envía cada uno, de manera individual... a guardar los datos facultad al Store Procedure de ser necesario
                    Try
                        Me._calcularFacade.CalculaDatosFacultad(objDataTable.Rows(contador).Item("clave_unica"), _
                                                                objDataTable.Rows(contador).Item("clave_carrera"), _
                                                                objDataTable.Rows(contador).Item("clave_plan_estudios"), _
                                                                objDataTable.Rows(contador).Item("generacion"), _
                                                                objDataTable.Rows(contador).Item("clave_area_especializacion"), _
                                                                ciclo)

                    Catch ex As Exception
                        tb_alumnos.Text &= objDataTable.Rows(contador).Item("clave_unica") & " - " & objDataTable.Rows(contador).Item("alumno") & " - " & objDataTable.Rows(contador).Item("carrera") & " - plan: " & objDataTable.Rows(contador).Item("clave_plan_estudios") & " - generacion: " & objDataTable.Rows(contador).Item("generacion") & vbNewLine & ex.Message
                        'se regresa un resultado=false, para que me de el mensaje de que no se terminó de procesar
                        resultado = False
                        conterrores = conterrores + 1
                        Me.lab_no2.Text = conterrores.ToString()
                        Me.lab_no2.Refresh()
                    End Try

                    ' The log box becomes visible after the first processed student, whether that
                    ' student failed or not.
                    If gb_alumnos.Visible = False Then
                        gb_alumnos.Visible = True
                    End If
                Next
            Else
                MessageBox.Show("No fueron encontrados alumnos para el ciclo escolar, seleccionado", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Me.lab_no2.Text = conterrores.ToString()
            Me.lab_no2.Refresh()
            Me.tb_alumnos.Refresh()
        Catch ex As Exception
            resultado = False
            MessageBox.Show(ex.ToString())
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Runs Regresa_Claves_PRONABE on the shared connection and returns the table only when it has
    ''' rows. An empty result or a SqlException gives Nothing. Fill opens the closed connection and
    ''' closes it again, and the final check closes it if it is still open. Exceptions other than
    ''' SqlException reach the caller.
    ''' </summary>
    Private Function Regresa_Claves_PRONABE_BD() As DataTable
        Dim dt As New DataTable
        Dim claveReturn As String = ""
        'Crear y abrir Command
        Dim sqlda As New SqlDataAdapter("Regresa_Claves_PRONABE", sqlconection)
        sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
        Try
            sqlda.Fill(dt)
            sqlda.Dispose()
            sqlconection.Close()
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return dt
            Else
                If dt IsNot Nothing Then
                    dt.Dispose()
                    dt = Nothing
                End If
            End If
        Catch ex As SqlException
            MessageBox.Show(ex.ToString & vbCrLf & vbCrLf & _
                            "no se lograron cargar los datos, para realizar los cálculos", _
                            "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If
        End Try
        sqlda.Dispose()
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        Return Nothing
    End Function

#Region "CBSeleccionaCiclo "

    ''' <summary>
    ''' Shows the graduation-date picker only while graduates are included. The picker is unchecked
    ''' on both paths, so Generar never applies a date the user cannot see.
    ''' </summary>
    Private Sub chbEgresados_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbEgresados.CheckedChanged
        If DirectCast(sender, CheckBox).Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
            dtpFechaInicial.Visible = True
            dtpFechaInicial.Checked = False
            lbFechaInicial.Visible = True
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
            dtpFechaInicial.Visible = False
            dtpFechaInicial.Checked = False
            lbFechaInicial.Visible = False
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Highlights the combo while its list is open; Leave restores the white background.
    ''' </summary>
    Private Sub cbSeleccionaCiclo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSeleccionaCiclo.DropDown
        cbSeleccionaCiclo.ForeColor = Color.Blue
        Me.cbSeleccionaCiclo.Refresh()
        Me.cbSeleccionaCiclo.BackColor = Color.OldLace
        Me.cbSeleccionaCiclo.Refresh()
    End Sub

    Private Sub cbSeleccionaCiclo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSeleccionaCiclo.Leave
        Me.cbSeleccionaCiclo.BackColor = Color.White
        Me.cbSeleccionaCiclo.Refresh()
    End Sub

    Private Sub cbSeleccionaCiclo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbSeleccionaCiclo.MouseDown
        Me.cbSeleccionaCiclo.ForeColor = Color.Blue
        Me.cbSeleccionaCiclo.Refresh()
        Me.cbSeleccionaCiclo.BackColor = Color.OldLace
        Me.cbSeleccionaCiclo.Refresh()
    End Sub

    ''' <summary>
    ''' SelectedItem is compared through late binding. The generate button and main panel appear
    ''' only once a real cycle entry is chosen.
    ''' </summary>
    Private Sub cbSeleccionaCiclo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSeleccionaCiclo.SelectedIndexChanged
        If DirectCast(sender, ComboBox).SelectedItem <> "" AndAlso DirectCast(sender, ComboBox).SelectedItem <> "[seleccionar]" AndAlso DirectCast(sender, ComboBox).SelectedIndex <> -1 Then
            Me.labDetalleCiclo.Text = Me.RegresaDetalleMesesCiclo2()
            Me.b_generar.Visible = True
            Me.b_generar.Enabled = True
            Me.lbIniciar.Visible = True
            Me.tlpPrincipal.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Compares the selected text with the current cycle, written the same way as the combo items.
    ''' Any other entry is treated as the previous cycle, and its month detail is returned.
    ''' </summary>
    Private Function RegresaDetalleMesesCiclo2() As String
        Dim Res As Boolean = cbSeleccionaCiclo.SelectedItem.ToString() = $"{cicloEscolarActual.Ciclo}  {cicloEscolarActual.Periodo}"
        labEstado.Text = If(Res, "(Actual)", "(Anterior)")
        labEstado.ForeColor = If(Res, Color.Blue, Color.Red)
        labEstado.Visible = True
        labEstado.Refresh()
        Return If(Res, cicloEscolarActual.DetalleMeses, cicloEscolarAnterior.DetalleMeses)
    End Function

#End Region

#Region "Carga de datos"

    ''' <summary>
    ''' Fills the derived teacher columns of dtProfesores: subject count from table 2, highest grade
    ''' from table 3, study level and area from tables 4 to 6, and main subject from dsDatos. Each
    ''' outer row costs one progress step, plus one final step. The teacher id "rpe_profesor" is the
    ''' join key throughout.
    ''' </summary>
    Private Function AñadirCamposFaltantes(ByVal ds As DataSet, ByVal dtProfesores As DataTable, ByVal dsDatos As DataSet, ByRef contadorGeneral As Long) As DataTable
        'SE OBTIENE LA NUEVA DE DOCENTES QUE IMPARTEN MATERIAS EN CARRERAS DE ALUMNOS REGULARES

        '4.  se revisa la tabla de materias impartidas por todos los docentes regulares en todas las carreras
        If ds.Tables(2) IsNot Nothing AndAlso ds.Tables(2).Rows.Count > 1 Then
            For contDocentesFaltantes2 As Short = 0 To (ds.Tables(2).Rows.Count - 1)
                ActualizaAvance(contadorGeneral, numeroVueltasTotal)
                For contDocentesFaltantes3 As Short = 0 To (dtProfesores.Rows.Count - 1)
                    If dtProfesores.Rows(contDocentesFaltantes3).Item("rpe_profesor") = ds.Tables(2).Rows(contDocentesFaltantes2).Item("rpe_profesor") Then
                        ' Counts above 10 are stored as 10. Example: 13 subjects becomes 10, while
                        ' 7 stays 7.
                        If ds.Tables(2).Rows(contDocentesFaltantes2).Item("materias impartidas") > 10 Then
                            'NOTA: LA OPCION PENDIENTE existe!!
                            dtProfesores.Rows(contDocentesFaltantes3).Item("materias impartidas") = 10
                        Else
                            dtProfesores.Rows(contDocentesFaltantes3).Item("materias impartidas") = ds.Tables(2).Rows(contDocentesFaltantes2).Item("materias impartidas")
                        End If
                    End If
                Next
            Next
        End If
        '5.  se asigna el campo ultimio grado academico a los profesores.
        If ds.Tables(3) IsNot Nothing AndAlso ds.Tables(3).Rows.Count > 1 Then
            For contDocentesFaltantes4 As Short = 0 To (ds.Tables(3).Rows.Count - 1)
                ActualizaAvance(contadorGeneral, numeroVueltasTotal)
                For contDocentesFaltantes5 As Short = 0 To (dtProfesores.Rows.Count - 1)
                    If dtProfesores.Rows(contDocentesFaltantes5).Item("rpe_profesor") = ds.Tables(3).Rows(contDocentesFaltantes4).Item("rpe_profesor") Then
                        dtProfesores.Rows(contDocentesFaltantes5).Item("ultimo grado academico") = MatchGradoAcademico(ds.Tables(3).Rows(contDocentesFaltantes4).Item("clave_grado"))
                    End If
                Next
            Next
        End If
        '6.  SE CALCULA EL NIVE ESTUDIOS QUE IMPARTE EL PROFESOR (LICENCIATURA O POSGRADO 1.IYE S; 2. MAESTRÍA 3. DOCTORADO
        dtProfesores = Calcula_NivelEstudiosImparte_y_AreaDocencia(dtProfesores, ds, contadorGeneral)
        dtProfesores = Calcula_Materia_Principal(dtProfesores, cicloEscolarActual.Ciclo, cicloEscolarActual.Periodo, dsDatos, contadorGeneral)

        ActualizaAvance(contadorGeneral, numeroVueltasTotal)
        Return dtProfesores
    End Function

    ''' <summary>
    ''' Ranks the grade letter: D 1, M 2, E 3, L 4, T 5, P 6, and 0 for any other letter.
    ''' </summary>
    Private Function MatchGradoAcademico(ByVal claveGrado As Char) As Short
        Select Case claveGrado
            Case "D"c
                Return 1
            Case "M"c
                Return 2
            Case "E"c
                Return 3
            Case "L"c
                Return 4
            Case "T"c
                Return 5
            Case "P"c
                Return 6
            Case Else
                'no tiene, se debe asignar un cero
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Works only when tables 4, 5 and 6 all have rows; otherwise the table comes back unchanged.
    ''' For each teacher the career key is reset to "000", filled by Regresa_NivelEstudiosImparte,
    ''' and then used for the area lookup in table 6. A teacher with no hours rows keeps "000",
    ''' which matches only if table 6 holds that key; otherwise both columns get 0.
    ''' </summary>
    Private Function Calcula_NivelEstudiosImparte_y_AreaDocencia(ByVal dtProfesores As DataTable, ByVal ds As DataSet, ByRef contadorGeneral As Long) As DataTable
        If ds.Tables(4) IsNot Nothing AndAlso ds.Tables(4).Rows.Count > 0 AndAlso _
                  ds.Tables(5) IsNot Nothing AndAlso ds.Tables(5).Rows.Count > 0 AndAlso _
                  ds.Tables(6) IsNot Nothing AndAlso ds.Tables(6).Rows.Count > 0 Then
            'SE RECORREN TODOS LOS PROFESORES DE LA TABLA 1, ACTUALIZANDO DE MANERA REPETITIVA LOS VALORES
            Dim valorNivelEstudiosImparte As Short = 0
            Dim clave_carrera_areaDocencia As String = "000"
            For contDocentesFaltantes6 As Short = 0 To (dtProfesores.Rows.Count - 1)
                ActualizaAvance(contadorGeneral, numeroVueltasTotal)
                valorNivelEstudiosImparte = 0
                clave_carrera_areaDocencia = "000"
                valorNivelEstudiosImparte = Regresa_NivelEstudiosImparte(ds.Tables(4), _
                                                                        dtProfesores.Rows(contDocentesFaltantes6).Item("rpe_profesor"), _
                                                                        ds.Tables(5), _
                                                                        ds.Tables(6), _
                                                                        clave_carrera_areaDocencia)
                dtProfesores.Rows(contDocentesFaltantes6).Item("area docente") = RegresaAreaDocencia(clave_carrera_areaDocencia, ds.Tables(6))
                dtProfesores.Rows(contDocentesFaltantes6).Item("nivel estudios que imparte") = valorNivelEstudiosImparte
            Next
        End If
        Return dtProfesores
    End Function

    ''' <summary>
    ''' Gathers the teacher's hours per career from DT (table 4) and picks one career into the ByRef
    ''' clave_carrera. It then maps that career's grade in dtCarreras to a level, which comes back
    ''' as text. The two hour totals stay local.
    ''' </summary>
    Private Function Regresa_NivelEstudiosImparte(ByVal DT As DataTable, ByVal RPE As String, _
                                                  ByVal DT_CarrerasAsiganadas As DataTable, ByVal dtCarreras As DataTable, ByRef clave_carrera As String) As String

        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then

            'se obtienen las horas que imparte un profesor por carrera
            Dim varHoras_Licenciatura As Integer = 0
            Dim varHoras_Posgrado As Integer = 0
            Dim horasTotal As Integer = 0
            Dim ls_horasXcarrera As ArrayList = New ArrayList()
            For contRegresa_NivelEstudiosImparte As Short = 0 To DT.Rows.Count - 1 Step 1
                If DT.Rows(contRegresa_NivelEstudiosImparte).Item("rpe_profesor") = RPE Then
                    ls_horasXcarrera = InsertaListaHorasxCarrera(ls_horasXcarrera, DT.Rows(contRegresa_NivelEstudiosImparte).Item("no_horas"), DT.Rows(contRegresa_NivelEstudiosImparte).Item("clave_carrera_materia"), CStr(DT.Rows(contRegresa_NivelEstudiosImparte).Item("clave_grado")))
                End If
            Next
            If ls_horasXcarrera.Count > 0 Then
                RegresaHoras_Posgrado_Licenciatura_Carrera(ls_horasXcarrera, varHoras_Licenciatura, varHoras_Posgrado, clave_carrera, DT_CarrerasAsiganadas)
            End If

        End If
        Return MatchNivelEstudiosImparte(clave_carrera, dtCarreras)
    End Function

    ''' <summary>
    ''' Uses the first dtCarreras row with the career key: grade L gives 2, M, D or E give 3, and
    ''' any other grade gives 1. No matching row gives 0.
    ''' </summary>
    Public Function MatchNivelEstudiosImparte(ByVal claveCarrera As String, ByVal dtCarreras As DataTable) As Short
        For contCarrera As Short = 0 To (dtCarreras.Rows.Count - 1)
            If dtCarreras.Rows(contCarrera).Item("clave_carrera") = claveCarrera Then
                Select Case dtCarreras.Rows(contCarrera).Item("clave_grado")
                    Case "L"c
                        Return 2
                    Case "M"c, "D", "E"c
                        Return 3
                    Case Else
                        Return 1
                End Select
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Adds the hours to the existing entry for the same career, or appends a new entry. DirectCast
    ''' yields a copy of the structure, so the updated copy is put back at the same index. The grade
    ''' kept is the one from that career's first row. Example: rows (A, 3 h, L) and (A, 2 h, L)
    ''' become one entry, A with 5 h.
    ''' </summary>
    Private Function InsertaListaHorasxCarrera(ByVal listaHorasxCarrera As ArrayList, ByVal horas As Double, _
                                               ByVal carrera As String, ByVal grado As Char) As ArrayList

        If listaHorasxCarrera.Count = 0 Then
            listaHorasxCarrera.Add(New HORASXCARRERA(horas, carrera, grado))
        Else
            For index As Short = 0 To (listaHorasxCarrera.Count - 1)
                Dim infoHorasxCarrera As HORASXCARRERA = DirectCast(listaHorasxCarrera(index), HORASXCARRERA)
                If infoHorasxCarrera.carrera = carrera Then
                    infoHorasxCarrera.horas += horas
                    listaHorasxCarrera.RemoveAt(index)
                    listaHorasxCarrera.Insert(index, infoHorasxCarrera)
                    Return listaHorasxCarrera
                End If
            Next
            listaHorasxCarrera.Add(New HORASXCARRERA(horas, carrera, grado))
        End If
        'se devuelve las horas que da un profesor por diferente carrera
        Return listaHorasxCarrera
    End Function

    ''' <summary>
    ''' Sums "L" entries into suma_lic and all other grades into suma_pos. Equal totals first try
    ''' the tie lookup; otherwise, or when that lookup gives "", the larger side's top-hour career
    ''' is chosen. Ties inside that side go to Caso_SinPoder_Definir_Programa_RegresaCarrera.
    ''' Example of equal totals: "L" career A with 5 h and grade-M career B with 5 h.
    ''' </summary>
    Private Sub RegresaHoras_Posgrado_Licenciatura_Carrera(ByVal listaHorasxCarrera As ArrayList, ByRef suma_lic As Double, ByRef suma_pos As Double, ByRef clave_carrera As String, ByVal DT_CarrerasAsiganadas As DataTable)
        'se obtiene la suma de las materias impartidas en esa carrera
        Dim infoHorasxCarrera As HORASXCARRERA
        For i As Short = 0 To (listaHorasxCarrera.Count - 1)
            infoHorasxCarrera = DirectCast(listaHorasxCarrera(i), HORASXCARRERA)
            If infoHorasxCarrera.grado = "L"c Then
                suma_lic = suma_lic + infoHorasxCarrera.horas
            Else
                suma_pos = suma_pos + infoHorasxCarrera.horas
            End If
        Next
        Dim licMayorOIgualHoras As Boolean = False
        Dim horasMax As Double = 0
        Dim horas As Double = 0
        Dim carreraMayorHoras As String = ""
        Dim podoDefinirProgramaSiCarrera As Boolean = True
        If suma_pos = suma_lic Then
            '1. se obtiene las carreras de posgrado y licenciatura
            '2. se busca si tiene registro
            '2.1  si tiene se elije la primera de nivel superior
            '2.2. no tiene se elije la primera de nivel superior

            clave_carrera = BuscarHistorialMayorCarreraAsignada_Caso_Posgrado_igual_Licenciatura(listaHorasxCarrera, DT_CarrerasAsiganadas)
            ' An empty key means the tie lookup produced no career, so the general rule below
            ' decides.
            If clave_carrera <> "" Then
                Return
            End If
        End If
        ' licMayorOIgualHoras ends True when suma_lic is at least suma_pos, and it is passed on as
        ' the lic flag, so the career is then chosen among "L" entries; otherwise it is chosen
        ' among the rest. Example: "L" careers A with 6 h and B with 4 h, other career C with
        ' 5 h: 10 against 5, so A is chosen.
        If suma_pos > suma_lic Then
        Else
            licMayorOIgualHoras = True
        End If
        RegresaCarreraHorasMax(listaHorasxCarrera, carreraMayorHoras, horasMax, licMayorOIgualHoras)
        clave_carrera = Caso_SinPoder_Definir_Programa_RegresaCarrera(listaHorasxCarrera, horasMax, licMayorOIgualHoras, DT_CarrerasAsiganadas, carreraMayorHoras)
        Return
    End Sub

    ''' <summary>
    ''' For equal totals, takes the top career of each group, posgrado first and "L" second. It
    ''' returns the first row of DT_CarrerasAsiganadas that matches either one, or the posgrado
    ''' career when no row matches.
    ''' </summary>
    Private Function BuscarHistorialMayorCarreraAsignada_Caso_Posgrado_igual_Licenciatura(ByVal listaHorasxCarrera As ArrayList, ByVal DT_CarrerasAsiganadas As DataTable) As String
        'se aplica cuando la suma de las horas totales para LIC y POS son las mismas,
        'por lo tanto necesita un criterio adicional para definir la carrera transactada
        '1. se obtiene las carreras de posgrado y licenciatura
        '2. se busca si tiene registro
        '2.1  si tiene se elije la primera de nivel superior
        '2.2. no tiene se elije la primera de nivel superior

        'horas maximas de posgrado y licenciatura

        Dim claveCarreraPOS As String = ""
        Dim horasMaxPOS As Double = 0

        Dim claveCarreraLIC As String = ""
        Dim horasMaxLIC As Double = 0

        Dim listaCarreras As ArrayList = New ArrayList()

        'obtiene carrera de posgrado que imparte el profesor
        RegresaCarreraHorasMax(listaHorasxCarrera, claveCarreraPOS, horasMaxPOS, False)
        listaCarreras.Add(claveCarreraPOS)

        'obtiene carrera de licenciatura que imparte el profesor
        RegresaCarreraHorasMax(listaHorasxCarrera, claveCarreraLIC, horasMaxLIC, True)
        listaCarreras.Add(claveCarreraLIC)

        'buscar prima superior segun "ckv_programa_asignado = 4"
        Return BuscaCarreraProgramaMayorAsignadoCaso_Posgrado_igual_Licenciatura(DT_CarrerasAsiganadas, listaCarreras)
    End Function

    ''' <summary>
    ''' Keeps the highest-hour career of one group in the ByRef outputs: grade "L" when lic is True,
    ''' any other grade otherwise. The test is &gt;=, so among equal hours the last entry wins, and
    ''' entries below the caller's starting horasMax are ignored. Example: A 6 h, B 6 h, C 4 h give
    ''' B with 6.
    ''' </summary>
    Private Sub RegresaCarreraHorasMax(ByVal listaHorasxCarrera As ArrayList, ByRef claveCarrera As String, ByRef horasMax As Double, ByVal lic As Boolean)
        'se obtiene la suma de las materias impartidas en esa carrera
        Dim infoHorasxCarrera As HORASXCARRERA
        Dim horas As Double = 0
        Dim consucceso As Boolean = True
        For i As Short = 0 To (listaHorasxCarrera.Count - 1) Step 1
            infoHorasxCarrera = DirectCast(listaHorasxCarrera(i), HORASXCARRERA)
            horas = 0
            consucceso = False
            If lic Then
                If infoHorasxCarrera.grado = "L"c Then
                    horas = infoHorasxCarrera.horas
                    consucceso = True
                End If
            Else
                If infoHorasxCarrera.grado <> "L"c Then
                    horas = infoHorasxCarrera.horas
                    consucceso = True
                End If
            End If
            If consucceso Then
                If horas >= horasMax Then
                    claveCarrera = infoHorasxCarrera.carrera
                    horasMax = horas
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the assigned-careers table in row order and checks both candidates at each row, so the
    ''' table order decides. With no match, the first candidate is returned.
    ''' </summary>
    Private Function BuscaCarreraProgramaMayorAsignadoCaso_Posgrado_igual_Licenciatura(ByVal DT As DataTable, ByVal lcarreras As ArrayList) As String
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
            'se busca en la tabla de carreras asignadas ala facultad
            For i As Short = 0 To (DT.Rows.Count - 1) Step 1
                For j As Short = 0 To (lcarreras.Count - 1) Step 1
                    If DT.Rows(i).Item("clave_carrera_asignada") = lcarreras(j) Then
                        Return DT.Rows(i).Item("clave_carrera_asignada")
                    End If
                Next
            Next
        End If
        'si no encuentraninguna carrera que no tenga registro entonces se devuelve carrera de menor nivel.
        Return lcarreras(0)
    End Function

    ''' <summary>
    ''' Lists every career of the chosen group whose hours equal horasMax. With two or more, the
    ''' assigned-careers table picks one; with one or none, claveCarreraTmp from
    ''' RegresaCarreraHorasMax is returned. Example: A 6 h and B 6 h give the list [A, B].
    ''' </summary>
    Private Function Caso_SinPoder_Definir_Programa_RegresaCarrera(ByVal listaHorasxCarrera As ArrayList, ByVal horasMax As Double, _
                                                                   ByVal lic As Boolean, ByVal DT_CarrerasAsiganadas As DataTable, ByVal claveCarreraTmp As String) As String

        Dim consucceso As Boolean = True
        Dim infoHorasxCarrera As HORASXCARRERA
        Dim horas As Double = 0
        Dim lcarreras As ArrayList = New ArrayList()
        For i As Short = 0 To (listaHorasxCarrera.Count - 1) Step 1
            infoHorasxCarrera = DirectCast(listaHorasxCarrera(i), HORASXCARRERA)
            horas = 0
            consucceso = False
            If lic Then
                If infoHorasxCarrera.grado = "L"c Then
                    horas = infoHorasxCarrera.horas
                    consucceso = True
                End If
            Else
                If infoHorasxCarrera.grado <> "L"c Then
                    horas = infoHorasxCarrera.horas
                    consucceso = True
                End If
            End If
            If consucceso Then
                If horas = horasMax Then
                    lcarreras.Add(infoHorasxCarrera.carrera)
                End If
            End If
        Next
        If lcarreras.Count > 1 Then
            Return BuscaCarreraProgramaMayorAsignado(DT_CarrerasAsiganadas, lcarreras)
        Else
            'se toma la ultima carrera antes de añadir la ultima, que va a ser de maximas horas
            Return claveCarreraTmp
        End If
    End Function

    ''' <summary>
    ''' Here the candidate list is the outer loop, so the earliest candidate that appears anywhere
    ''' in the table wins. Example: [A, B] with only B assigned returns B. With no match, the first
    ''' candidate is returned.
    ''' </summary>
    Private Function BuscaCarreraProgramaMayorAsignado(ByVal DT As DataTable, ByVal lcarreras As ArrayList) As String
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
            'se busca en la tabla de carreras asignadas ala facultad
            For j As Short = 0 To (lcarreras.Count - 1) Step 1
                For i As Short = 0 To (DT.Rows.Count - 1) Step 1
                    If lcarreras(j) = DT.Rows(i).Item("clave_carrera_asignada") Then
                        Return DT.Rows(i).Item("clave_carrera_asignada")
                    End If
                Next
            Next
        End If
        'si no encuentraninguna carrera que no tenga registro entonces se devuelve carrera de menor nivel.
        Return lcarreras(0)
    End Function

    ''' <summary>
    ''' Adds a graduate only when its matricula is not yet in dtAlumnos. Rows added during this loop
    ''' are searched too, so a matricula repeated in dtEgresados is added once. Each graduate costs
    ''' one progress step, whether it is added or not.
    ''' </summary>
    Private Function Inserta_Egresados(ByVal dtEgresados As DataTable, ByVal dtAlumnos As DataTable, ByRef contadorGeneral As Long) As DataTable
        'funcion para comparar y añadir a dtAlumnos cualquier egresado de dtEgresados que son los inscritos en este ciclo escolar 

        'primero se recorre la de egresados y se compara con los alumnos que estan en la tabla dtAlumnos
        Dim bandera As Boolean = False
        For contEgresados As Short = 0 To (dtEgresados.Rows.Count - 1)
            'si tiene la matricula de alumnos que son regulares
            For contAlumnos As Short = 0 To (dtAlumnos.Rows.Count - 1)
                If dtEgresados.Rows(contEgresados).Item("matricula") = dtAlumnos.Rows(contAlumnos).Item("matricula") Then
                    'encontrado se marca y ya no se evalua
                    bandera = True
                    Exit For
                End If
            Next
            If Not bandera Then
                'se inserta el registro egresado de manera automática
                dtAlumnos = Inserta_Renglones_DataTablexCodigo(dtEgresados.Rows(contEgresados), dtAlumnos)
            End If
            ' Clearing bandera is required for the next graduate; otherwise one match would skip
            ' every later graduate.
            bandera = False
            ActualizaAvance(contadorGeneral, numeroVueltasTotal)
        Next
        Return dtAlumnos
    End Function

    ''' <summary>
    ''' Returns the form to its pre-generate state: unlocks the panel, hides the result buttons,
    ''' clears the options and unbinds the grid. It zeroes both progress counters and refills the
    ''' combo from the cycles already in memory, without querying again. bw_RunWorkerCompleted also
    ''' calls it with Nothing arguments after an error.
    ''' </summary>
    Private Sub bReiniciar_Click(sender As System.Object, e As System.EventArgs) Handles bReiniciar.Click
        '0. se limpian los datos 
        Panel1.Enabled = True
        b_exportar.Visible = False
        b_generar.Visible = False

        Me.lbIniciar.Visible = False
        Me.tlpPrincipal.Visible = False
        dtpFechaInicial.Checked = False

        bReiniciar.Visible = False
        lab_estado.Text = ""
        lab_estado.Visible = False
        chbEgresados.CheckState = CheckState.Unchecked
        chb_alumnos_seleccionados.CheckState = CheckState.Unchecked
        labAlumnos.Text = ""
        dgv_promedio.DataSource = Nothing
        contadorGeneral = 0
        numeroVueltasTotal = 0

        Me.cbSeleccionaCiclo.Items.Clear()
        cbSeleccionaCiclo.Text = "[seleccionar]"
        'se precargan los items al combo
        cbSeleccionaCiclo.Items.Insert(0, Me.cicloEscolarAnterior.Ciclo & "  " & Me.cicloEscolarAnterior.Periodo)
        cbSeleccionaCiclo.Items.Insert(0, Me.cicloEscolarActual.Ciclo & "  " & Me.cicloEscolarActual.Periodo)
        labEstado.Text = ""
        Me.labDetalleCiclo.Text = ""

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns the area of the first row with the career key. A DBNull area or no matching row
    ''' gives 0.
    ''' </summary>
    Private Function RegresaAreaDocencia(ByVal clave_carrera As String, ByVal dtCarreras As DataTable) As Short
        For contCarrera As Short = 0 To (dtCarreras.Rows.Count - 1)
            If clave_carrera = dtCarreras.Rows(contCarrera).Item("clave_carrera") Then
                If dtCarreras.Rows(contCarrera).Item("area_conocimiento") IsNot DBNull.Value Then
                    Return CType(dtCarreras.Rows(contCarrera).Item("area_conocimiento"), Short)
                End If
                Exit For
            End If
        Next
        Return 0
    End Function

#End Region

#Region "Calcula materia principal"

    ''' <summary>
    ''' For each teacher, every subject row in dsDatos table 0 with the same id gets its hours
    ''' summed from table 1 by id and subject key. The subject with the most hours is kept per
    ''' teacher, and its name is then written to "materia principal".
    ''' </summary>
    Private Function Calcula_Materia_Principal(ByVal dtProfesores As DataTable, ByVal ciclo As String, ByVal periodo As String, ByVal dsDatos As DataSet, ByRef contadorGeneral As Long) As DataTable

        'primero se obtiene la lista de valores con profesores y materia y hora, sin repetir ningun rpe
        Dim lmateriasXPROF As ArrayList = New ArrayList() 'rpe|materia|horas|clave            
        'se consulta las horas impartidas por el profesor
        If dsDatos IsNot Nothing AndAlso dsDatos.Tables(0).Rows.Count > 0 Then
            Dim clave_materia As String = ""
            Dim horas As Integer = 0
            Dim materia As String = ""
            ' Adds one step per teacher on top of the estimate, so the percentage divisor grows
            ' while this loop runs.
            numeroVueltasTotal += dtProfesores.Rows.Count
            For contDocentes As Short = 0 To (dtProfesores.Rows.Count - 1)
                ActualizaAvance(contadorGeneral, numeroVueltasTotal)

                'se obtiene la clave de la materia y el nombre de la materia, con esto se podra obtener las horas impartidas
                For contClave As Short = 0 To (dsDatos.Tables(0).Rows.Count - 1)
                    If dtProfesores.Rows(contDocentes).Item("rpe_profesor") = dsDatos.Tables(0).Rows(contClave).Item("rpe_profesor") Then
                        'la clave 'clave_materia' del profesor con su nombre 'nombre' son obtenidos para buscar las horas impartidas por un profesor
                        clave_materia = dsDatos.Tables(0).Rows(contClave).Item("clave_materia")
                        materia = dsDatos.Tables(0).Rows(contClave).Item("nombre")

                        For contHoras As Short = 0 To (dsDatos.Tables(1).Rows.Count - 1)
                            If dtProfesores.Rows(contDocentes).Item("rpe_profesor") = dsDatos.Tables(1).Rows(contHoras).Item("rpe_profesor") AndAlso _
                                  clave_materia = dsDatos.Tables(1).Rows(contHoras).Item("clave_materia") Then

                                ' horas holds one subject's total and is reset to 0 after each
                                ' subject row, so totals never mix across subjects.
                                horas += dsDatos.Tables(1).Rows(contHoras).Item("horas") 'aqui las horas se suman
                            End If
                        Next
                        If lmateriasXPROF.Count = 0 Then
                            lmateriasXPROF.Add(New PROFXMATERIA(dtProfesores.Rows(contDocentes).Item("rpe_profesor"), clave_materia, horas, materia))
                        Else
                            Dim bandera As Boolean = False
                            For i As Short = 0 To (lmateriasXPROF.Count - 1)
                                Dim infoMaterias As PROFXMATERIA = DirectCast(lmateriasXPROF(i), PROFXMATERIA)
                                If infoMaterias.rpe = dtProfesores.Rows(contDocentes).Item("rpe_profesor") Then
                                    'se actauliza la materia la la que imparte mas horas con el profesor dtProfesores.Rows(contDocentes).Item("rpe_profesor")
                                    If horas > infoMaterias.horas Then
                                        infoMaterias.clave = clave_materia
                                        infoMaterias.materia = materia
                                        infoMaterias.horas = horas
                                        lmateriasXPROF.RemoveAt(i)
                                        lmateriasXPROF.Add(infoMaterias)
                                    Else
                                        'no se hace nada
                                    End If
                                    bandera = True
                                    Exit For
                                End If
                            Next
                            If Not bandera Then
                                lmateriasXPROF.Add(New PROFXMATERIA(dtProfesores.Rows(contDocentes).Item("rpe_profesor"), clave_materia, horas, materia))
                            Else
                                bandera = False
                            End If
                        End If
                        horas = 0
                    End If
                Next
            Next
        End If
        ' Writes each teacher's best subject name to every row with that id. Teachers without
        ' subject rows keep their previous value.
        If lmateriasXPROF.Count > 0 Then
            Dim mxp As PROFXMATERIA
            For i As Short = 0 To (lmateriasXPROF.Count - 1)
                mxp = DirectCast(lmateriasXPROF(i), PROFXMATERIA)
                '************ ahora se modificarán las materias de cada profesor
                'despues se recorren todos los profesores para colorcar la materia impartida más grande
                For j As Short = 0 To (dtProfesores.Rows.Count - 1)
                    If mxp.rpe = dtProfesores.Rows(j).Item("rpe_profesor") Then
                        dtProfesores.Rows(j).Item("materia principal") = mxp.materia
                    End If
                Next
            Next
        End If
        Return dtProfesores
    End Function

    ''' <summary>
    ''' Runs Regresa_Datos_Materia_Principal with cycle and period on the shared connection. It
    ''' returns the DataSet only when its first table has rows, otherwise Nothing. SqlExceptions are
    ''' shown here; other exceptions reach bw_DoWork, which sets errorHilo.
    ''' </summary>
    Private Function Regresa_Datos_Materia_Principal_BD(ByVal ciclo As String, ByVal periodo As String) As DataSet
        Dim ds As DataSet = New DataSet
        Dim mensaje1 As String = ""

        Dim sqlda As New SqlDataAdapter("Regresa_Datos_Materia_Principal", sqlconection)
        sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
        Dim parametro1 As New SqlParameter("@ciclo", ciclo)
        sqlda.SelectCommand.Parameters.Add(parametro1)
        Dim parame2 As New SqlParameter("@periodo", periodo)
        sqlda.SelectCommand.Parameters.Add(parame2)

        Try
            Application.DoEvents()
            sqlda.Fill(ds)
            Application.DoEvents()
            sqlda.Dispose()
            sqlconection.Close()

            If ds IsNot Nothing AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Return ds
            Else
                If ds IsNot Nothing Then
                    ds.Dispose()
                    ds = Nothing
                End If
            End If
        Catch ex As SqlException
            MessageBox.Show(ex.ToString & vbCrLf & vbCrLf & _
                            "no se lograron cargar los datos, para realizar los cálculos", _
                            "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            If ds IsNot Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
        sqlda.Dispose()
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        Return Nothing

    End Function

#End Region

#Region "Actualizar avance"

    ''' <summary>
    ''' Adds one step and shows the ratio as a percentage. "/" on two Long values yields a Double,
    ''' so step 150 of 600 shows "25.00%". DoEvents repaints the label because these loops run on
    ''' the UI thread.
    ''' </summary>
    Private Sub ActualizaAvance(ByRef contadorGeneral As Long, _
                                ByVal numeroVueltasTotal As Long)
        contadorGeneral += 1
        lab_estado.Text = "procesado: " & (contadorGeneral / numeroVueltasTotal).ToString("0.00%")
        Application.DoEvents()
    End Sub

#End Region

#Region "Calcular los datos facultad"

    ''' <summary>
    ''' Returns True for every cycle and period, so bw_DoWork always goes on to the subject query.
    ''' </summary>
    Private Function EsNecesarioCalcularDatosFacultad(ByVal ciclo As String, ByVal periodo As String) As Boolean
        Return True
    End Function

#End Region

#Region " - OPERACIONES DE HILOS - "

    ''' <summary>
    ''' Requests a stop and re-enables generate. bw_DoWork checks CancellationPending only once at
    ''' its start, so a request made during the queries does not interrupt them.
    ''' </summary>
    Private Sub bCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If hiloEspera.WorkerSupportsCancellation = True Then
            hiloEspera.CancelAsync()
            b_generar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Generate is disabled before Generar so a second click cannot start a parallel run. It is
    ''' enabled again on a rejected date or a cancelled run.
    ''' </summary>
    Private Sub b_generar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_generar.Click
        If ValidarOpcionPromedio() Then
            Application.DoEvents()
            Me.b_generar.Enabled = False
            Generar(hiloEspera, _facultad)
        End If
    End Sub

    ''' <summary>
    ''' One of the two average options must be chosen. The choice is stored in promedioAnual before
    ''' any query runs.
    ''' </summary>
    Private Function ValidarOpcionPromedio() As Boolean
        If Not Me.rbPromedioCiclo.Checked AndAlso Not Me.rbPromedioPeriodo.Checked Then
            MessageBox.Show("Seleccione una opción para el tipo de promedio que desea obtener", "TIPO DE PROMEDIO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            promedioAnual = Me.rbPromedioCiclo.Checked
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sincroniza los datos de los alumnos con la información del SAMI para tener una vista real de los promedios
    ''' de los alumnos.
    ''' </summary>
    Private Function CalculaDatosAlumnos()
        ' First updates student statuses for the current cycle through the status facade; a
        ' failure there shows a warning and returns False. It then recalculates faculty data for
        ' every student from Regresa_Claves_PRONABE_BD against the previous cycle, showing a
        ' per-student count. Any later error shows a message and returns False.
        Try
            Dim str As String = Me.sqlconection.ConnectionString
            Dim cicloActual As String = If(Me.cicloEscolarActual.Ciclo = "S2", Me.cicloEscolarActual.Ciclo, Me.cicloEscolarAnterior.Ciclo)
            Dim periodoActual As String = ""
            Me.lab_estado.Text = "Actualizando estatus de Alumnos..."
            Me.lab_estado.Visible = True
            Me.lab_estado.Refresh()

            Try
                Me._estatusAlumnosFacade.ActualizaEstadoAlumnos(Me.cicloEscolarActual)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try
            Me.lab_estado.Text = "Obteniendo Alumnos Inscritos..."
            Me.lab_estado.Visible = True
            Me.lab_estado.Refresh()
            Dim objDataTable As DataTable = Me.Regresa_Claves_PRONABE_BD()
            If objDataTable IsNot Nothing AndAlso objDataTable.Rows.Count > 0 Then
                Me.lab_estado.Image = Nothing
                For counter As Integer = 0 To (objDataTable.Rows.Count - 1)
                    Dim row As DataRow = objDataTable.Rows(counter)
                    _calcularFacade.CalculaDatosFacultad(row.Item("clave_unica"), _
                                                         row.Item("clave_carrera"), _
                                                         row.Item("clave_plan_estudios"), _
                                                         row.Item("generacion"), _
                                                         row.Item("clave_area_especializacion"), _
                                                         Me.cicloEscolarAnterior)

                    Me.lab_estado.Text = "Actualizando promedios: " & (counter + 1) & " de " & objDataTable.Rows.Count
                    Me.lab_estado.Visible = True
                    Me.lab_estado.Refresh()
                Next
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("NO SE HAN PODIDO ACTUALIZAR LA INFORMACIÓN DE LOS ALUMNOS" & vbNewLine & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the dates, log and date filter, and rejects a future graduation date. It copies
    ''' cycle, period and graduate flag into fields and computes the validity dates. Then it either
    ''' starts the worker for all enrolled students or opens FAlumnos to pick students. The worker
    ''' starts only when it is not busy, and errorHilo is cleared first so an earlier failure does
    ''' not block this run.
    ''' </summary>
    Private Sub Generar(ByRef hiloEspera As BackgroundWorker, ByVal facultad As String)
        Try
            Me.fechaStringInicioGlobal = ""
            Me.fechaStringFinGlobal = ""
            'se limpia la caja de log
            Me.tb_alumnos.Text = ""
            Me.tb_alumnos.Refresh()
            incluyeFechaEgresados = 0
            ' Flag 0 with a fixed date means no date filter. Both are replaced just below when the
            ' picker is checked.
            FechaEgresados = "01/01/2000"

            If Me.cbSeleccionaCiclo.SelectedIndex <> -1 AndAlso Me.cbSeleccionaCiclo.SelectedItem <> "[seleccionar]" Then
                'se debe validar si la fecha tiene el formato correcto.
                If dtpFechaInicial.Checked Then
                    If Not ValidaFechaInicial(dtpFechaInicial.Value) Then
                        Me.b_generar.Enabled = True
                        Exit Sub
                    End If
                End If

                If dtpFechaInicial.Checked Then
                    incluyeFechaEgresados = 1
                    FechaEgresados = dtpFechaInicial.Value
                End If

                Me.lab_estado.Visible = False
                Me.lab_estado.Refresh()

                ' The combo item is cycle (9 characters), two spaces, period (2 characters).
                ' Example: "2024-2025  S1" gives "2024-2025" and "S1".
                Me.cicloGlobal = Me.cbSeleccionaCiclo.SelectedItem.ToString().Substring(0, 9)
                Me.periodoGlobal = Me.cbSeleccionaCiclo.SelectedItem.ToString().Substring(11, 2)
                ' IIf returns Object; the 1 or 0 is converted to Short on assignment.
                Me.chbEgresadosGlobal = IIf(Me.chbEgresados.CheckState = CheckState.Checked, 1, 0)

                Application.DoEvents()

                If Me.fechaStringInicioGlobal = "" OrElse Me.fechaStringFinGlobal = "" Then
                    Me.RegresaFechasVigenciaxCiclo(cbSeleccionaCiclo.SelectedItem.ToString().Substring(11, 2), Me.Regresa_Anio(cbSeleccionaCiclo.SelectedItem.ToString().Substring(0, 9), cbSeleccionaCiclo.SelectedItem.ToString().Substring(11, 2)), fechaStringInicioGlobal, fechaStringFinGlobal)
                End If
                If Not chb_alumnos_seleccionados.Checked Then
                    MessageBox.Show("Ahora serán generados los Datos. " & vbNewLine & vbNewLine & "Recordar que los alumnos seleccionados serán solamente con ESTATUS: de 'INSCRITOS', " & vbNewLine & vbNewLine & "y omitiendo los de TIPO DE INGRESO: por 'INTERCAMBIO' y 'MOVILIDAD'", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.lab_estado.Text = "Validando datos, espere ..."
                    Me.lab_estado.Image = My.Resources.maker
                    Me.lab_estado.ImageAlign = ContentAlignment.BottomRight
                    Me.lab_estado.Visible = True
                    Me.lab_estado.Refresh()

                    '1) si no está corriendo se inizializa el proceso
                    If hiloEspera.IsBusy <> True Then
                        Me.errorHilo = False
                        hiloEspera.RunWorkerAsync() 'El hilo toma el control
                    End If
                    ' Leaves right after starting the worker. The grid is built later, on the UI
                    ' thread, in bw_RunWorkerCompleted.
                    Exit Sub
                Else
                    MessageBox.Show("A continuación podrá elegir los alumnos... ", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.lab_estado.Text = "Cargando listado de alumnos, espere..."
                    Me.lab_estado.Visible = True
                    Me.lab_estado.Refresh()
                    Application.DoEvents()
                    Me.Refresh()
                    ' Opens FAlumnos as a floating owned window; the grid is filled when that
                    ' window closes, in FAlumnos_Closed.
                    Me.Mostrar_Dialogo_FAlumnos(True, False, True, False)
                End If

            Else
                MessageBox.Show("Debe seleccionar un ciclo escolar", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the validity range as dd/MM/yyyy text: S1 runs from 01/08 to 31/12, S2 from 01/01 to
    ''' 31/07 of the given year. Example: S2 with 2025 gives "01/01/2025" to "31/07/2025". Any other
    ''' period leaves both strings as they were.
    ''' </summary>
    Public Sub RegresaFechasVigenciaxCiclo(ByVal periodo As String, ByVal anio As Short, _
                                           ByRef fechaStringInicio As String, ByRef fechaStringFin As String)
        If periodo = "S1" Then
            fechaStringInicio = "01/08/" & anio.ToString()
            fechaStringFin = "31/12/" & anio.ToString()
        ElseIf periodo = "S2" Then
            fechaStringInicio = "01/01/" & anio.ToString()
            fechaStringFin = "31/07/" & anio.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Reads the year from a nine-character cycle whose years start at index 0 and index 5. S1 and
    ''' IV take the first year; S2 and VE take the second. Example: "2024-2025" with S2 gives 2025.
    ''' Any other period reaches End Function and returns 0.
    ''' </summary>
    Public Function Regresa_Anio(ByVal ciclo As String, ByVal periodo As String) As Short
        If periodo = "S1" Then
            Return ciclo.Substring(0, 4)
        ElseIf periodo = "S2" Then
            Return ciclo.Substring(5, 4)
        ElseIf periodo = "IV" Then
            Return ciclo.Substring(0, 4)
        ElseIf periodo = "VE" Then
            Return ciclo.Substring(5, 4)
        End If
    End Function

#End Region

#Region " - BW - "

    ''' <summary>
    ''' Runs on the worker thread: fills DS from the main procedure, then dsDatos from the subject
    ''' query. Results go to fields because the completion handler reads them after this method
    ''' returns. Exceptions are caught and set errorHilo, so e.Error stays empty and the completion
    ''' handler resets the form through the flag.
    ''' </summary>
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        If hiloEspera.CancellationPending Then
            e.Cancel = True
        Else
            Try
                Application.DoEvents()
                'este comando va a reportar el porcentaje de progreso. Es un valor Integer. 
                CType(sender, BackgroundWorker).ReportProgress(1)
                'se obtienen los datos necesarios para el reporte de las distintas tablas de la base de datos
                DS = Consulta_DatosFinal_PRONABE_BD()
                CType(sender, BackgroundWorker).ReportProgress(50)
                'se hace una validación si es necesario realizar el calculo de los datos sencebales de la facultad.
                If Not EsNecesarioCalcularDatosFacultad(cicloGlobal, periodoGlobal) Then
                    'puede marcar error, porque no puede seguir
                    Me.errorHilo = True
                    CType(sender, BackgroundWorker).ReportProgress(100)
                    Exit Sub
                End If
                'se obtienen las materias y horas que imparte cada profesor para poder determinar la carrera principal que imparte.
                Me.dsDatos = Regresa_Datos_Materia_Principal_BD(cicloGlobal, periodoGlobal)
                'reporta al 75%
                CType(sender, BackgroundWorker).ReportProgress(75)
                Application.DoEvents()
            Catch ex As Exception
                Me.errorHilo = True
                MessageBox.Show(ex.Message)
                'para que se salga del proceso de hilos, se asigna cancela
                CType(sender, BackgroundWorker).ReportProgress(100)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. A cancelled run re-enables generate, and an error resets
    ''' the form through bReiniciar_Click. Otherwise it estimates the step total, builds the grid
    ''' when table 0 has rows, then locks the options and shows export and reset.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Cancelled = True Then
            Me.b_generar.Enabled = True
        Else
            If Not Me.errorHilo Then
                'se obtienen los valores de los contadores para actualizar la barra de progreso con forme va corriendo 
                RegresaValoresContadores(DS, dsDatos, numeroVueltasTotal)
                If DS IsNot Nothing AndAlso DS.Tables(0) IsNot Nothing AndAlso DS.Tables(0).Rows.Count > 0 Then
                    'DE aqui se comienzan los reportes 
                    '1. obtenemos la tabla con todos los datos del alumno
                    Me.Configura_DataGridView_PRONABE(DS, dsDatos, contadorGeneral)
                Else
                    MessageBox.Show("No fueron encontrados alumnos. No fue posible generar los datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                '4. se esconde la barra de progreso
                Me.lab_estado.Visible = False
                Me.lab_estado.Refresh()

                '5. limpiamos el texto de estado
                Me.lab_estado.Text = ""
                Me.lab_estado.Visible = False
                Me.lab_estado.Refresh()
                '6. Bloqueamos parte del formulario.
                Me.Panel1.Enabled = False
                Me.b_exportar.Visible = True
                Me.b_exportar.Refresh()
                Me.bReiniciar.Visible = True
                Me.bReiniciar.BringToFront()
                Me.bReiniciar.Refresh()
                Application.DoEvents()
                Me.Refresh()
            Else
                'si hubo error se regresa el form a condiciones iniciales
                bReiniciar_Click(Nothing, Nothing)
            End If

        End If
    End Sub


#End Region


#Region " - VALIDADORES - "

    ''' <summary>
    ''' Requests a worker stop while the form closes. Any exception is ignored, and the close goes
    ''' ahead.
    ''' </summary>
    Private Sub FDatosPRONABE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Me.hiloEspera.CancelAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Compares dates only, by converting both through short-date text. A date later than today is
    ''' rejected with a message; today itself passes.
    ''' </summary>
    Private Function ValidaFechaInicial(ByVal fecha As Date) As Boolean
        If CDate(fecha.ToShortDateString()) > CDate(DateTime.Today.ToShortDateString()) Then
            MessageBox.Show("La fecha no puede ser mayor que la fecha actual.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region " - ACTIONS - "

    ''' <summary>
    ''' With flotante, closes any FAlumnos this form already owns, so only one exists. It then
    ''' places the new one 25 pixels above this form's lower edge and hooks FAlumnos_Closed. Without
    ''' flotante it is shown modally with no close handler. cerrar is read as soon as Show returns,
    ''' or after the modal dialog ends.
    ''' </summary>
    Private Sub Mostrar_Dialogo_FAlumnos(ByVal flotante As Boolean, _
                                            ByVal transparencia As Boolean, _
                                            ByVal mostrar As Boolean, _
                                            ByVal modificando As Boolean)
        If flotante Then
            If OwnedForms IsNot Nothing AndAlso OwnedForms.Length > 0 Then
                For j As Short = 0 To (OwnedForms.Length - 1)
                    If OwnedForms(j).Name = "FAlumnos" Then
                        OwnedForms(j).Close()
                        Exit For
                    End If
                Next
            End If
        End If
        objFAlumnos = New FAlumnos(Me._connectionString)

        If flotante Then
            objFAlumnos.Location = New Point(Me.Location.X, Me.Location.Y + Me.Height - objFAlumnos.Height - 25)
            objFAlumnos.myCaller = Me
            objFAlumnos.AllowTransparency = transparencia
            AddOwnedForm(objFAlumnos)
            AddHandler objFAlumnos.FormClosed, AddressOf FAlumnos_Closed
        Else
            objFAlumnos.AllowTransparency = transparencia
        End If
        objFAlumnos.Inicia_Dialogo(flotante, mostrar)
        If flotante Then
            objFAlumnos.Show()
        Else
            objFAlumnos.ShowDialog()
        End If
        If objFAlumnos.cerrar Then
            objFAlumnos.Close()
        End If
    End Sub

    ''' <summary>
    ''' Warns on every open that student averages must already have been calculated elsewhere.
    ''' </summary>
    Private Sub FDatosPRONABE_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim mensaje = "Antes de realizar este proceso, es necesario haber calculado el promedio de los alumnos desde el sistema SIAE." & vbNewLine & vbNewLine & "Ruta: Alumnos > Calcula Promedios > Promedio normal." & vbNewLine & vbNewLine & "Si no ha realizado este paso, el proceso puede generar resultados incorrectos."
        MessageBox.Show(mensaje, "ADVERTENCIA", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Rebuilds the student table from the rows FAlumnos returns in DTAlumnosFinales. It uses the
    ''' same columns and row rules as the worker path, but without progress counting or graduates.
    ''' Export and reset are shown even when no rows were added.
    ''' </summary>
    Private Sub FAlumnos_Closed(ByVal sender As Object, ByVal e As EventArgs)
        If objFAlumnos.dgvAlumnos.RowCount > 0 Then
            If objFAlumnos.DTAlumnosFinales IsNot Nothing AndAlso objFAlumnos.DTAlumnosFinales.Rows.Count > 0 Then

                Dim dtAlumnos As DataTable = Crea_Columnas_DataTablexCodigo()
                Application.DoEvents()
                'se inserta datos al datagridview
                dgv_promedio.DataSource = Nothing
                ' Binding before rows are added lets Prepara_Columnas_DataGridView find the
                ' generated columns by name.
                dgv_promedio.DataSource = dtAlumnos
                dgv_promedio = Prepara_Columnas_DataGridView(dgv_promedio)
                Application.DoEvents()

                For contAlumnos As Short = 0 To (objFAlumnos.DTAlumnosFinales.Rows.Count - 1)
                    dtAlumnos = Inserta_Renglones_DataTablexCodigo(objFAlumnos.DTAlumnosFinales.Rows(contAlumnos), dtAlumnos)
                Next

            End If

        Else
            MessageBox.Show("No fueron encontrados datos para agregar...", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Me.b_exportar.Visible = True
        Me.b_exportar.Refresh()
        Me.bReiniciar.Visible = True
        Me.bReiniciar.BringToFront()
        Me.bReiniciar.Refresh()
        Application.DoEvents()
        Me.Refresh()
    End Sub
#End Region

#End Region

End Class
