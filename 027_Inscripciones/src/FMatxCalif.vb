' Shows every grade recorded for one subject of one student in a modal grid, and lets users in
' certain groups delete those grades or insert the subject directly into the kardex.
' Regresa_informacion_materia is the entry point: it copies its arguments into fields and reveals
' the menu when allowed. CargarInformacion then builds the grade table, fills it from the caller's
' DataSet and blocks in ShowDialog. Column creation must run first, because it fills DT_Campos
' from a stored procedure, and both the column list and the mapping of exam types to columns
' depend on it. The delete and insert actions run while the dialog is open and set recargarMapa,
' which the entry point returns once the dialog closes. Option Compare Text makes every = between
' strings here case-insensitive, including the group, cycle and period filters.
Option Compare Text
Imports Compartida.ForAll
Imports System.Data.SqlClient
Imports System.Math
Imports Kardex_Layer
Imports System.Windows.Forms

Public Class FMatxCalif

    ''' <summary>
    ''' Positions of the tables inside the caller's DataSet. Every lookup uses these indexes, so the
    ''' caller must supply the tables in exactly this order.
    ''' </summary>
    Enum TABLAS
        MATERIA = 0
        DATOSREVALIDACIONES = 1
        PROFESORES = 2
        PARCIALES = 3
        FINALES = 4
    End Enum

    ''' <summary>
    ''' DataSet received from the caller and read by TABLAS index. After a direct kardex insertion
    ''' it is replaced by the DataSet that the insertion form returns.
    ''' </summary>
    Dim DSCalificacionesIns As DataSet
    Dim sqlconexion As SqlConnection
    Dim clave_unica, grupo As String
    ''' <summary>
    ''' Result code of the delete dialog; 1 or 2 closes this form after deleting. The load handler
    ''' resets it to 0.
    ''' </summary>
    Dim checar_calificacion As Short
    Dim claveMateriaRevalidada As String
    ''' <summary>
    ''' Handed to the kardex insertion form and replaced by what that form returns. Nothing else
    ''' assigns it, so the first insertion receives Nothing.
    ''' </summary>
    Dim ds_calificaciones As DataSet
    Dim nivel_servicio_social, nivel_materia, departamento As Short
    Dim parcialesxmateria As Short
    Dim carrera As String
    Dim plan As Short
    Dim modifico As String
    Dim aplicacion_alumnos As Boolean
    Dim clave_grado As Char
    Dim esElectivaLibre As Boolean
    Dim procesoRealizar As PROCESO_REALIZAR
    Dim claveMateria As String
    Dim planEstudios As Short
    Dim list_materias_local As ArrayList
    Dim list_matrevalidadas_local As ArrayList
    Dim list_materias_revalidadas_encontradas_local As ArrayList
    Dim area_materia_local As Integer
    Dim dlg_padre_local As Form
    Dim generacion As Short
    Dim areaEspecializacion As Short = 0
    Dim facultad As String
    Dim aceptaLiterales As Boolean
    ''' <summary>
    ''' Grade fields allowed for this career, plan and subject, returned by the stored procedure
    ''' with columns variable, nombre and tipoExamen. Fill appends rows, so they accumulate if the
    ''' procedure is queried again on the same instance.
    ''' </summary>
    Dim DT_Campos As New DataTable
    ''' <summary>
    ''' True while the grid has any selected cell; the delete menu refuses to act otherwise.
    ''' </summary>
    Dim selecciona As Boolean = False

    ''' <summary>
    ''' Maps each column name to its header text, filled in the order the columns are created. The
    ''' grid later uses it to title every visible column.
    ''' </summary>
    Private CamposCalificacion As New Dictionary(Of String, String)
    ''' <summary>
    ''' Value returned to the caller. It stays 0 unless a delete or a kardex insertion was started
    ''' while the form was open, and then becomes 1.
    ''' </summary>
    Private recargarMapa As Short = 0
    ''' <summary>
    ''' Runs when ShowDialog first displays the form, so the reset happens after
    ''' Regresa_informacion_materia has stored its data.
    ''' </summary>
    Private Sub FCalificaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        checar_calificacion = 0
        OK_Button.Location = New System.Drawing.Point(1033, 291)
        OK_Button.Refresh()
    End Sub

    ''' <summary>
    ''' The elective flag defaults to False and is set from the subject type in
    ''' Regresa_informacion_materia.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        esElectivaLibre = False
    End Sub
    ''' <summary>
    ''' Closing with OK ends the ShowDialog call in MuestraDataGridView, which lets the entry point
    ''' return.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Entry point: stores every argument in fields, then loads and shows the grades. Because
    ''' CargarInformacion blocks in ShowDialog, the returned value already reflects any delete or
    ''' kardex insertion made in the dialog: 1 when the caller should reload, otherwise 0.
    ''' </summary>
    Public Function Regresa_informacion_materia(ByVal clave_materia As String, _
                                                ByRef ds_calificaciones_ins As DataSet, _
                                                ByVal list_matrevalidadas As ArrayList, _
                                                ByVal list_materias As ArrayList, _
                                                ByVal list_materias_revalidadas_encontradas As ArrayList, _
                                                ByVal plan_estudios As String, _
                                                ByVal carrera1 As String, _
                                                ByVal area_materia As Integer, _
                                                ByVal sqlconexion1 As SqlConnection, _
                                                ByVal cve_unica As String, _
                                                ByVal areaEspecializacion As Short, _
                                                ByVal modifico As String, _
                                                ByVal grupo As String, _
                                                ByVal procesoRealizar As PROCESO_REALIZAR,
                                                ByVal dlg_padre As Form, _
                                                ByVal dpto As Short, _
                                                ByVal nivel_ss As Short, _
                                                ByVal nivel_mat As Short, _
                                                ByVal parcialesxmateria1 As Short, _
                                                ByVal modifico1 As String, _
                                                ByVal generacion1 As Short, _
                                                ByVal aplicacion_alumnos1 As Boolean, _
                                                ByVal grado As Char, _
                                                ByVal facultad1 As String, _
                                                ByVal nombreMateria As String, _
                                                ByVal DT_INGLES As DataTable, _
                                                ByVal aceptaLiterales As Boolean, _
                                                ByVal clave_tipo_materia As TIPOS_MATERIAS) As Short
        sqlconexion = sqlconexion1
        clave_unica = cve_unica
        departamento = dpto
        nivel_servicio_social = nivel_ss
        nivel_materia = nivel_mat
        carrera = carrera1
        ' plan_estudios arrives as text and is converted to Short for both plan fields.
        ' Non-numeric text throws an InvalidCastException here, before anything is shown.
        plan = plan_estudios
        Me.modifico = modifico1
        ' Lowercased once here so that the ordinal Contains checks against lowercase group names
        ' elsewhere match whatever casing the caller used.
        Me.grupo = grupo.ToLower
        Me.claveMateria = clave_materia
        Me.procesoRealizar = procesoRealizar
        Me.planEstudios = plan_estudios
        Me.list_materias_local = list_materias
        Me.list_matrevalidadas_local = list_matrevalidadas
        Me.list_materias_revalidadas_encontradas_local = list_materias_revalidadas_encontradas
        Me.area_materia_local = area_materia
        Me.dlg_padre_local = dlg_padre
        generacion = generacion1
        clave_grado = grado
        aplicacion_alumnos = aplicacion_alumnos1
        parcialesxmateria = parcialesxmateria1
        Me.facultad = facultad1
        Me.aceptaLiterales = aceptaLiterales
        DSCalificacionesIns = ds_calificaciones_ins
        ' Kept hidden; the form appears only through ShowDialog, and not at all when the subject
        ' has no grades.
        Me.Visible = False
        esElectivaLibre = clave_tipo_materia = TIPOS_MATERIAS.ELECTIVA_LIBRE

        Me.areaEspecializacion = areaEspecializacion
        ' Order matters: the menu must be set up before CargarInformacion, since that call blocks
        ' while the dialog is shown.
        ValidarMapaYUsuario()
        CargarInformacion()
        Return recargarMapa
    End Function

    ''' <summary>
    ''' Shows the delete/insert menu only when the group contains one of the two listed group names,
    ''' the process is re-enrollment, and the form is not running inside the student application.
    ''' </summary>
    Private Sub ValidarMapaYUsuario()
        Dim esComputo As Boolean = grupo.Trim.Contains("grupo-computacion") _
                                OrElse grupo.Trim.Contains("supervisoresescolarvisual")
        If esComputo AndAlso procesoRealizar = PROCESO_REALIZAR.REINSCRIPCION AndAlso Not aplicacion_alumnos Then
            MenuStrip1.Visible = True
            MenuStrip1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Builds the empty grade table, then either fills and shows it or, when there are no professor
    ''' rows, reports the empty subject. A missing DataSet makes the ?. operator yield Nothing,
    ''' which If treats as False, so that case takes the no-grades path. Any exception while
    ''' loading, such as a missing table index or a null key, is reported once and the method still
    ''' returns recargarMapa.
    ''' </summary>
    Private Function CargarInformacion() As Boolean
        Try
            ' CreaColumnas also queries the database, but a failure there is reported by its own
            ' warning and does not reach the catch below.
            Dim DTCalificaciones As DataTable = CreaColumnas()

            Dim DTProfesor As DataTable = If(DSCalificacionesIns IsNot Nothing,
                                             DSCalificacionesIns.Tables(TABLAS.PROFESORES),
                                             Nothing)

            If DTProfesor?.Rows.Count > 0 Then
                CargaCalificaciones(DTCalificaciones, DTProfesor)
                MuestraDataGridView(DTCalificaciones)
            Else
                ' Its return value is discarded; a kardex insertion started there is signalled
                ' through recargarMapa instead.
                ErrorMateriaSinCalificaciones(DTCalificaciones)
            End If

        Catch ex As Exception
            MessageBox.Show("No se ha podido cargar la información", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return recargarMapa
    End Function


    ''' <summary>
    ''' Refreshes the subject label and the revalidation labels for the selected cycle and period.
    ''' The subject name and key come from the first MATERIA row, and both stay empty when that
    ''' table has no rows.
    ''' </summary>
    Private Function ColocarEncabezados(ByVal ciclo As String, _
                                        ByVal periodo As String) As String
        Dim nombreMateria As String = ""
        Dim claveMateria As String = ""
        Dim nombreMRevalidada As String = ""
        Dim mostrarRevalidadas As Boolean = False

        If DSCalificacionesIns.Tables(TABLAS.MATERIA) IsNot Nothing _
            AndAlso DSCalificacionesIns.Tables(TABLAS.MATERIA).Rows.Count > 0 Then
            nombreMateria = DSCalificacionesIns.Tables(TABLAS.MATERIA).Rows(0).Item("nombreMateria")
            claveMateria = DSCalificacionesIns.Tables(TABLAS.MATERIA).Rows(0).Item("claveMateria")
        End If

        lab_nombre_materia.Text = String.Format("{0}  ({1})", nombreMateria, claveMateria)
        ' Starts as the subject's own key for each selection. A matching revalidation overwrites
        ' it, and this value is what the delete dialog receives.
        claveMateriaRevalidada = claveMateria

        ' mostrarRevalidadas is always False here; the revalidation labels become visible only
        ' when a matching row with a revalidated key is found.
        nombreMRevalidada = ColocarEncabezadosRevalidacion(mostrarRevalidadas,
                                                           ciclo,
                                                           periodo)
        Return nombreMRevalidada
    End Function

    ''' <summary>
    ''' Looks up the first revalidation row for the given cycle and period, and hides both labels
    ''' when there is none. A row with an empty revalidated key leaves mostrar False, so the labels
    ''' get empty text and stay hidden. A filled key shows the mode, name and key, and makes that
    ''' key the one the delete dialog receives.
    ''' </summary>
    Private Function ColocarEncabezadosRevalidacion(ByVal mostrar As Boolean,
                                                    ByVal ciclo As String,
                                                    ByVal periodo As String) As String
        Dim nombreMRevalidada As String = ""
        Dim claveMRevalidada As String = ""
        Dim modoRevalidacion As String = ""
        Dim revalidacionVigente As DataRow = DSCalificacionesIns.Tables(TABLAS.DATOSREVALIDACIONES).AsEnumerable.FirstOrDefault(
                                                Function(r As DataRow) r.Field(Of String)("claveCicloEscolar") = ciclo AndAlso
                                                                       r.Field(Of String)("periodo") = periodo)
        If revalidacionVigente Is Nothing Then
            lab_revalidadas1.Visible = False
            lab_revalidadas2.Visible = False
            Return nombreMRevalidada
        End If

        If Not String.IsNullOrEmpty(revalidacionVigente.Item("claveMateriaRevalidada").ToString) Then
            claveMRevalidada = revalidacionVigente.Item("claveMateriaRevalidada")
            nombreMRevalidada = revalidacionVigente.Item("nombreMateriaRevalidada")
            modoRevalidacion = revalidacionVigente.Item("modoRevalidacion")
            mostrar = True
            claveMateriaRevalidada = claveMRevalidada
        End If

        lab_revalidadas1.Text = modoRevalidacion
        lab_revalidadas2.Text = String.Format("{0}  ({1})", nombreMRevalidada, claveMRevalidada)
        lab_revalidadas1.Visible = mostrar
        lab_revalidadas2.Visible = mostrar

        Return nombreMRevalidada
    End Function

    Private Sub ColocarMensajeTipoRevalidacion(ByVal idTipoModalidad As Short)

    End Sub

    ''' <summary>
    ''' Calls RetornaCampoCalificacionValido with career, plan and subject and appends the returned
    ''' rows to DT_Campos. On failure it only warns and leaves DT_Campos as it was. The table then
    ''' gets only the partial and fixed columns, and non-partial exams find no column.
    ''' </summary>
    Public Sub ObtenerColumnasPermitidas()
        Try
            ' A separate connection is opened and disposed here, built from the shared connection
            ' string; sqlconexion itself is not opened.
            Using conn = New SqlConnection(sqlconexion.ConnectionString)
                conn.Open()

                Using comm As New System.Data.SqlClient.SqlCommand("RetornaCampoCalificacionValido", conn)
                    comm.CommandType = CommandType.StoredProcedure

                    With comm.Parameters
                        .AddWithValue("@claveCarrera", carrera)
                        .AddWithValue("@clavePlanEstudios", planEstudios)
                        .AddWithValue("@claveMateria", claveMateria)
                    End With

                    Using da = New SqlDataAdapter(comm)
                        da.Fill(DT_Campos)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("No se pudieron verificar los campos para mostrar.",
                            "ERROR",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the grade table in display order: parcial1 to parcialN, then the fields allowed by
    ''' the stored procedure, then the professor and bookkeeping columns. For example,
    ''' parcialesxmateria = 3 with two procedure rows gives 3 + 2 + 8 = 13 columns, and zero
    ''' partials simply skips the first loop. Every name must be unique, because both the table and
    ''' CamposCalificacion reject a repeated name.
    ''' </summary>
    Private Function CreaColumnas() As DataTable
        ' Must run before the loops below and before any grade is mapped, since ObtenerNombreCampo
        ' reads DT_Campos.
        ObtenerColumnasPermitidas()

        Dim DTCalificaciones As New DataTable
        Dim DTCCampos As DataColumn = Nothing

        For num As Short = 1 To parcialesxmateria Step 1
            InicializaColumna(String.Concat("parcial", num.ToString),
                              String.Concat("Parcial ", num.ToString),
                              True,
                              DTCalificaciones)
        Next

        ' Each procedure row supplies its variable as the column name and its nombre as the header
        ' text.
        For Each fila As DataRow In DT_Campos.Rows
            InicializaColumna(fila.Item("variable"),
                              fila.Item("nombre"),
                              True,
                              DTCalificaciones)
        Next

        InicializaColumna("profesor", "Profesor", True, DTCalificaciones)
        InicializaColumna("cicloEscolar", "Ciclo Escolar", True, DTCalificaciones)
        InicializaColumna("periodo", "Periodo", True, DTCalificaciones)
        InicializaColumna("rpeProfesor", "RPE", True, DTCalificaciones)
        InicializaColumna("claveGrupo", "Clave Grupo", True, DTCalificaciones)
        InicializaColumna("mesRegularizacion", "Mes de Regularizacion", True, DTCalificaciones)
        InicializaColumna("tipoModalidadP", "MPar", True, DTCalificaciones)
        InicializaColumna("tipoModalidadK", "MKar", True, DTCalificaciones)
        Return DTCalificaciones
    End Function

    ''' <summary>
    ''' Adds a nullable, writable text column and records its header text, so every grade is
    ''' converted to text when it is written into the row.
    ''' </summary>
    Private Sub InicializaColumna(ByVal campo As String,
                                  ByVal nombre As String,
                                  ByVal nulos As Boolean,
                                  ByRef DTCalificaciones As DataTable)
        Dim DTCCampos As DataColumn = Nothing

        DTCCampos = New DataColumn(campo)
        DTCCampos.DataType = Type.GetType("System.String")
        DTCCampos.AllowDBNull = nulos
        DTCCampos.ReadOnly = False
        DTCalificaciones.Columns.Add(DTCCampos)

        CamposCalificacion.Add(campo, nombre)
    End Sub

    ''' <summary>
    ''' Each professor row identifies one group in one cycle and period. For each one, this gathers
    ''' the partial and final grade records of that same group and turns them into one or more
    ''' display rows.
    ''' </summary>
    Private Sub CargaCalificaciones(ByVal DTCalificaciones As DataTable, _
              ByVal DTProfesores As DataTable)
        Dim DTParciales As DataTable = DSCalificacionesIns.Tables(TABLAS.PARCIALES)
        Dim DTFinales As DataTable = DSCalificacionesIns.Tables(TABLAS.FINALES)
        For Each profesor As DataRow In DTProfesores.Rows
            Dim rowParciales = ObtenerCalificaciones(profesor, DTParciales)
            Dim rowFinales = ObtenerCalificaciones(profesor, DTFinales)
            CreaFilas(rowParciales,
                      rowFinales,
                      profesor,
                      DTCalificaciones)
        Next
    End Sub
    ''' <summary>
    ''' Returns the rows of DT that share the professor row's group, cycle and period, compared
    ''' case-insensitively under Option Compare Text. A null key in the professor row makes CStr
    ''' throw, which CargarInformacion catches.
    ''' </summary>
    Private Function ObtenerCalificaciones(ByVal profesor As DataRow,
                ByVal DT As DataTable) As List(Of DataRow)
        Dim clave_Grupo = CStr(profesor.Item("claveGrupo"))
        Dim ciclo = CStr(profesor.Item("cicloEscolar"))
        Dim periodo = CStr(profesor.Item("periodo"))
        Dim Rows = (From fila In DT
                    Where fila.Field(Of String)("claveGrupo") = clave_Grupo AndAlso
                    fila.Field(Of String)("cicloEscolar") = ciclo AndAlso
                    fila.Field(Of String)("periodo") = periodo
                    Select fila).ToList
        Return Rows
    End Function

    ''' <summary>
    ''' Without kardex records, one row receives all finals and then all partials. With kardex
    ''' records, each one gets its own row: the first row also carries the partials and every
    ''' non-kardex final, and later rows carry only professor data and their own kardex record. For
    ''' example, two kardex records and one other final give two rows: the first holds the partials,
    ''' that final and kardex #1, the second holds kardex #2.
    ''' </summary>
    Private Sub CreaFilas(ByVal rowPaciales As List(Of DataRow), _
                                ByVal rowFinales As List(Of DataRow), _
                                ByVal rowProfesor As DataRow, _
                                ByVal DTCalificaciones As DataTable)
        Dim consultaKardex = From r As DataRow In rowFinales
                     Where r.Field(Of Decimal)("tipoExamen") = TipoExamen.Kardex
                     Select r
        Dim registrosKardex = consultaKardex.ToList

        If registrosKardex.Count = 0 Then
            Dim row As DataRow = NuevaFila(DTCalificaciones,
                                           rowProfesor)
            ' Finals are written before partials, so a partial mapped to the same column as a
            ' final overwrites it.
            AgregarInformacion(row,
                               rowFinales,
                               True)
            AgregarInformacion(row,
                               rowPaciales,
                               False)
            DTCalificaciones.Rows.Add(row)
        Else
            For x As Short = 0 To registrosKardex.Count - 1 Step 1
                Dim row As DataRow = NuevaFila(DTCalificaciones,
                                           rowProfesor)
                Dim registroKardex As DataRow = registrosKardex(x)
                Dim finalesRenglon As New List(Of DataRow)
                If x = 0 Then
                    Dim lista = From r As DataRow In rowFinales
                                Where r.Field(Of Decimal)("tipoExamen") <> TipoExamen.Kardex
                                Select r
                    Dim rowsRemovidos = lista.ToList
                    finalesRenglon = rowsRemovidos
                    AgregarInformacion(row,
                               rowPaciales,
                               False)
                End If
                ' The kardex record is added last, so its modality and regularization month
                ' overwrite those of the other finals on the first row.
                finalesRenglon.Add(registroKardex)
                AgregarInformacion(row,
                           finalesRenglon,
                           True)

                DTCalificaciones.Rows.Add(row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates a detached row holding only the professor's identification columns; the caller adds
    ''' it to the table after the grades are written.
    ''' </summary>
    Private Function NuevaFila(ByVal DTCalificaciones As DataTable,
                               ByVal rowProfesor As DataRow) As DataRow
        Dim row As DataRow = DTCalificaciones.NewRow
        row.Item("profesor") = rowProfesor.Item("profesor")
        row.Item("rpeProfesor") = rowProfesor.Item("rpeProfesor")
        row.Item("cicloEscolar") = rowProfesor.Item("cicloEscolar")
        row.Item("periodo") = rowProfesor.Item("periodo")
        row.Item("claveGrupo") = rowProfesor.Item("claveGrupo")
        Return row
    End Function

    ''' <summary>
    ''' Writes each record's grade into the column its exam type maps to. Finals also set the kardex
    ''' modality and regularization month, and partials set the partial modality; with several
    ''' records, the last one written wins. A record whose exam type has no column makes the
    ''' assignment throw, for example numeroParcial 4 when only three partial columns exist, or a
    ''' type absent from DT_Campos. The catch then warns about that record and continues with the
    ''' next.
    ''' </summary>
    Private Sub AgregarInformacion(ByRef row As DataRow, _
                                   ByVal rowsInformacion As List(Of DataRow), _
                                   ByVal esFinal As Boolean)
        For Each cal As DataRow In rowsInformacion
            Try
                Dim idTipoExamen As Short = cal.Item("tipoExamen")
                Dim nombreCampo As String = ObtenerNombreCampo(idTipoExamen,
                                                               cal)
                row.Item(nombreCampo) = cal.Item("calificacion")
                If esFinal Then
                    row.Item("tipoModalidadK") = cal.Item("tipoModalidad")
                    row.Item("mesRegularizacion") = cal.Item("mesRegularizacion")
                Else
                    row.Item("tipoModalidadP") = cal.Item("tipoModalidad")
                End If
            Catch ex As Exception
                MensajeRegistroIvalido(cal, esFinal)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Normal partials map to "Parcial" plus their number, e.g. 2 gives "Parcial2", which finds
    ''' column parcial2 because DataTable column lookup falls back to a case-insensitive match. Any
    ''' other exam type maps to the first DT_Campos variable with the same tipoExamen, or to Nothing
    ''' when none matches.
    ''' </summary>
    Private Function ObtenerNombreCampo(ByVal idTipoExamen As Short, _
                                        ByVal RowInformacion As DataRow)
        Dim nombreCampo As String = ""
        If idTipoExamen = TipoExamen.Parcial_Normal Then
            Dim numParcial As Short = RowInformacion.Item("numeroParcial")
            nombreCampo = "Parcial" & numParcial
        Else
            Dim campo = From r As DataRow In DT_Campos
                        Where r.Field(Of Decimal)("tipoExamen") = idTipoExamen
                        Select r.Field(Of String)("variable")
            nombreCampo = campo.FirstOrDefault
        End If

        Return nombreCampo
    End Function

    ''' <summary>
    ''' Warns about one skipped grade record, showing its cycle, period, exam type and grade; the
    ''' record is left out of the grid.
    ''' </summary>
    Private Sub MensajeRegistroIvalido(ByVal row As DataRow,
                                     ByVal esFinal As Boolean)
        Dim tipoRegistro As String = If(esFinal, "de kardex", "de parcial")

        MessageBox.Show(String.Format("El registro {0}:{1}{2}", tipoRegistro, vbCrLf, vbCrLf) & _
                        String.Format("Ciclo Escolar: {0} - {1}{2}", row.Item("cicloEscolar"), row.Item("periodo"), vbCrLf) & _
                        String.Format("Tipo de examen: {0}{1}", row.Item("tipoExamen"), vbCrLf) & _
                        String.Format("Calificación: {0}{1}{2}", row.Item("calificacion"), vbCrLf, vbCrLf) & _
                        "No es un campo válido, por lo que se omitirá mostrarlo.",
                        "REGISTRO INVÁLIDO",
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the form closes, so the menu actions run inside this call and
    ''' CargarInformacion returns only afterwards.
    ''' </summary>
    Private Sub MuestraDataGridView(ByVal DTCalificaciones As DataTable)
        PreparaDataGrid(DTCalificaciones)
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Binding generates one grid column per table column, with the same name. The column setup
    ''' below looks columns up by those names, so it must follow the binding.
    ''' </summary>
    Private Sub PreparaDataGrid(ByVal DTCalificaciones As DataTable)
        DGVCalificaciones.DataSource = DTCalificaciones
        PreparaColumnasDataGridView(DTCalificaciones)
    End Sub

    ''' <summary>
    ''' Hides empty and internal columns first, then sizes the visible ones, then titles them from
    ''' CamposCalificacion; hidden columns keep their default header.
    ''' </summary>
    Private Sub PreparaColumnasDataGridView(ByVal DTCalificaciones As DataTable)
        OcultarColumnas(DTCalificaciones)
        AjustarColumnasConPorcentaje()

        For Each par As KeyValuePair(Of String, String) In CamposCalificacion
            Dim indice As Short = CamposCalificacion.Keys().ToList.IndexOf(par.Key)
            Dim visible As Boolean = DGVCalificaciones.Columns(par.Key).Visible
            If visible Then ConfiguraColumna(par.Key, par.Value)
        Next
    End Sub

    ''' <summary>
    ''' Columns are made read-only and not sortable. SelectionChanged reads cycle and period from
    ''' DataSource.Rows by grid row index, which matches only while the grid keeps the table's row
    ''' order.
    ''' </summary>
    Private Sub ConfiguraColumna(ByVal col_nombre As String,
                                 ByVal encabezado As String)
        DGVCalificaciones.Font = New System.Drawing.Font("ARIAL", 9.0!)
        DGVCalificaciones.Columns(col_nombre).ReadOnly = True
        DGVCalificaciones.Columns(col_nombre).HeaderText = encabezado
        DGVCalificaciones.Columns(col_nombre).SortMode = DataGridViewColumnSortMode.NotSortable
        DGVCalificaciones.Columns(col_nombre).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGVCalificaciones.Columns(col_nombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' A column is hidden when every row holds DBNull or empty text, so with no rows every column
    ''' is hidden. The five internal columns are then hidden even when filled. Their values stay in
    ''' the bound rows, which the delete dialog and the kardex form still receive.
    ''' </summary>
    Private Sub OcultarColumnas(ByRef DTCalificaciones As DataTable)
        Dim columna As DataColumn
        For Each columna In DTCalificaciones.Columns
            Dim columnaVacia = True
            For Each row As DataRow In DTCalificaciones.Rows
                If row.Item(columna) IsNot DBNull.Value _
                      AndAlso row.Item(columna).ToString <> String.Empty Then
                    columnaVacia = False
                    Exit For
                End If
            Next

            If columnaVacia Then
                DGVCalificaciones.Columns(columna.ColumnName).Visible = False
            Else
                DGVCalificaciones.Columns(columna.ColumnName).Visible = True
            End If
        Next
        DGVCalificaciones.Columns("rpeProfesor").Visible = False
        DGVCalificaciones.Columns("claveGrupo").Visible = False
        DGVCalificaciones.Columns("mesRegularizacion").Visible = False
        DGVCalificaciones.Columns("tipoModalidadP").Visible = False
        DGVCalificaciones.Columns("tipoModalidadK").Visible = False
    End Sub

    ''' <summary>
    ''' Shares the grid width minus 50 pixels among the visible columns in proportion to their
    ''' measured content. For example, widths 60, 30 and 30 on a 650-pixel grid give a total of 120
    ''' and 600 pixels to share, so the columns become 300, 150 and 150.
    ''' </summary>
    Private Sub AjustarColumnasConPorcentaje()
        Dim anchoColumnasVisibles As New List(Of Integer)
        Dim totalContenido = 0
        Dim anchoAjustar = DGVCalificaciones.Width - 50
        Dim idColumnasVisibles As Short = 0

        CalculaPorcentaje(anchoColumnasVisibles, totalContenido)

        ' Walks the columns in index order with the same visibility test as CalculaPorcentaje, so
        ' idColumnasVisibles stays aligned with the list of widths.
        For i = 0 To DGVCalificaciones.ColumnCount - 1 Step 1
            If DGVCalificaciones.Columns(i).Visible Then
                ' Integer / Integer yields a Double in VB, so the share is not truncated before
                ' scaling.
                Dim porcentaje = anchoColumnasVisibles(idColumnasVisibles) / totalContenido
                Dim nuevoAncho = CInt(porcentaje * anchoAjustar)
                DGVCalificaciones.Columns(i).Width = nuevoAncho
                idColumnasVisibles += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' For each visible column in index order, finds the widest rendered text among its cells and
    ''' adds it to the total. The professor column matches here through the case-insensitive
    ''' comparison of Option Compare Text, and it always counts as 60 however long the names are.
    ''' </summary>
    Private Sub CalculaPorcentaje(ByRef anchoColumnasVisibles As List(Of Integer),
                                  ByRef totalContenido As Integer)
        For Each Columna As DataGridViewColumn In DGVCalificaciones.Columns
            If DGVCalificaciones.Columns(Columna.Index).Visible Then
                Dim ancho As Integer = 0

                If Columna.Name = "Profesor" Then
                    ancho = Math.Max(0, 60)
                Else
                    For Each fila As DataGridViewRow In DGVCalificaciones.Rows
                        If fila.Cells(Columna.Index).Value IsNot Nothing Then
                            Dim contenido As String = fila.Cells(Columna.Index).Value.ToString()
                            ancho = Math.Max(ancho, TextRenderer.MeasureText(contenido, DGVCalificaciones.Font).Width)
                        End If
                    Next
                End If

                anchoColumnasVisibles.Add(ancho)
                totalContenido += ancho
            End If
        Next
    End Sub

    ''' <summary>
    ''' Warns that the subject has no grades; the form itself is never shown on this path. Outside
    ''' enrollment and pre-enrollment, for users in the listed groups and outside the student
    ''' application, it binds the empty table and offers a direct kardex insertion as a new record.
    ''' Otherwise it returns 0.
    ''' </summary>
    Private Function ErrorMateriaSinCalificaciones(ByVal DTCalificaciones As DataTable)
        Dim actualizar = False
        Dim mensaje = "LA MATERIA NO TIENE CALIFICACIONES"
        MessageBox.Show(mensaje,
                        "MATERIA SIN CALIFICACIONES",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
        If procesoRealizar <> PROCESO_REALIZAR.INSCRIBIR _
            AndAlso procesoRealizar <> PROCESO_REALIZAR.PRE_INSCRIPCION _
            AndAlso (Not aplicacion_alumnos) _
            AndAlso (grupo.Contains("grupo-computacion") OrElse
                     grupo.Contains("supervisoresescolarvisual")) Then
            ' Binding first gives the kardex form a grid with the expected columns, all hidden
            ' since there are no rows.
            PreparaDataGrid(DTCalificaciones)
            Return Inserta_Kardex(False, True, actualizar)
        End If

        Return 0
    End Function
    ''' <summary>
    ''' Needs a selection, and hides this form while the delete dialog runs on the current row. The
    ''' revalidated key passed is the one set by the last full-row selection. Clearing the selection
    ''' afterwards resets selecciona through SelectionChanged, so a further delete needs a new
    ''' selection. Results 1 and 2 close this form with Cancel, and recargarMapa becomes 1 whatever
    ''' the result.
    ''' </summary>
    Private Sub EliminarCalificacionesToolStripMenuItem1_Click(sender As Object,
                                                               e As EventArgs) Handles EliminarCalificacionesToolStripMenuItem1.Click
        If selecciona Then
            Me.Visible = False
            Dim elimina_cal As FElimina_Calificaciones = New FElimina_Calificaciones(grupo)
            Dim renglon As Short = DGVCalificaciones.CurrentRow.Index
            Dim nombreMateria As String = lab_nombre_materia.Text
            checar_calificacion = elimina_cal.Inicia_Dlg_EliminaCalificaciones(DGVCalificaciones.Rows(renglon), _
                                                                                   clave_unica, _
                                                                                   sqlconexion, _
                                                                                   claveMateria, _
                                                                                   claveMateriaRevalidada, _
                                                                                   nombreMateria, _
                                                                                   parcialesxmateria, _
                                                                                   plan, _
                                                                                   carrera, _
                                                                                   modifico, _
                                                                                   facultad, _
                                                                                   generacion, _
                                                                                   DT_Campos)

            If Not (elimina_cal Is Nothing) Then
                elimina_cal.Dispose()
                elimina_cal = Nothing
            End If
            Me.Visible = True
            DGVCalificaciones.ClearSelection()
            DGVCalificaciones.Refresh()

            If checar_calificacion = 2 _
                OrElse checar_calificacion = 1 Then
                OK_Button.BackgroundImage = My.Resources.salir_p
                OK_Button.Refresh()
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
            recargarMapa = 1
        Else
            MessageBox.Show("Es necesario que seleccione el renglón de las calificaciones a Eliminar", _
                            "AVISO",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Opens the kardex form for the subject as an existing record, then closes this form.
    ''' recargarMapa, set by that call, tells the caller to reload.
    ''' </summary>
    Private Sub InsertarEnKardexToolStripMenuItem1_Click(sender As Object,
                                                         e As EventArgs) Handles InsertarEnKardexToolStripMenuItem1.Click
        If procesoRealizar = PROCESO_REALIZAR.REINSCRIPCION _
           OrElse ((grupo.Contains("grupo-computacion") OrElse grupo.Contains("supervisoresescolarvisual")) _
                   AndAlso Not aplicacion_alumnos) Then
            Dim tiene_calificaciones = True
            AbrirPantallaInsertarKardex(False)
            Me.Visible = False
            checar_calificacion = 1
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Asks for confirmation. Yes opens the kardex form as a new record and returns 1; No returns
    ''' 0.
    ''' </summary>
    Private Function Inserta_Kardex(ByVal tiene_calificacion As Boolean, _
                                ByVal registro_nuevo1 As Boolean, _
                                ByRef actualizar As Boolean) As Short
        Dim msg As String = "¿ Desea Insertar la Materia directamente en KARDEX ?"

        If MessageBox.Show(msg, "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            AbrirPantallaInsertarKardex(True)
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Opens the direct kardex form with the stored subject data, the grid itself and DT_Campos,
    ''' using the connection string from the application settings rather than sqlconexion. Whatever
    ''' the dialog does, recargarMapa becomes 1 and the DataSet it returns replaces
    ''' DSCalificacionesIns.
    ''' </summary>
    Private Sub AbrirPantallaInsertarKardex(ByVal registroNuevo As Boolean)
        Dim actualizar = False
        Dim frm_inserta_kardex_directo As Inserta_Kardex_Directo.FInsertaKardexDirecto = _
            New Inserta_Kardex_Directo.FInsertaKardexDirecto(False, _
                                                                 claveMateria, _
                                                                 list_materias_local, _
                                                                 list_matrevalidadas_local, _
                                                                 list_materias_revalidadas_encontradas_local, _
                                                                 carrera, _
                                                                 planEstudios, _
                                                                 clave_unica, _
                                                                 modifico, _
                                                                 My.Settings.TMP_escolarConnectionString, _
                                                                 area_materia_local, _
                                                                 departamento, _
                                                                 nivel_servicio_social, _
                                                                 nivel_materia, _
                                                                 generacion, _
                                                                 parcialesxmateria, _
                                                                 DGVCalificaciones, _
                                                                 registroNuevo, _
                                                                 clave_grado, _
                                                                 lab_nombre_materia.Text, _
                                                                 esElectivaLibre, _
                                                                 aceptaLiterales, _
                                                                 facultad,
                                                                 DT_Campos, _
                                                                 areaEspecializacion)
        ds_calificaciones = frm_inserta_kardex_directo.MuestraDialogo(ds_calificaciones, _
                                                                      dlg_padre_local, _
                                                                      actualizar)
        If Not (frm_inserta_kardex_directo Is Nothing) Then
            frm_inserta_kardex_directo.Dispose()
            frm_inserta_kardex_directo = Nothing
        End If
        recargarMapa = 1
        DSCalificacionesIns = ds_calificaciones
    End Sub

    ''' <summary>
    ''' selecciona counts any selected cell, but the headers refresh only for whole selected rows.
    ''' Cycle and period come from the bound DataTable at the same index, read late-bound, so
    ''' DataSource must still be the table bound in PreparaDataGrid. This is the only place the
    ''' subject label and claveMateriaRevalidada are set.
    ''' </summary>
    Private Sub dgv_calificaciones_SelectionChanged(sender As Object, e As EventArgs) Handles DGVCalificaciones.SelectionChanged
        selecciona = CType(sender, DataGridView).SelectedCells.Count > 0
        If DGVCalificaciones.SelectedRows.Count > 0 Then
            Dim renglon As Short = DGVCalificaciones.SelectedRows(0).Index
            Dim ciclo As String = DGVCalificaciones.DataSource.Rows(renglon).Item("cicloEscolar").ToString
            Dim periodo As String = DGVCalificaciones.DataSource.Rows(renglon).Item("periodo").ToString
            ColocarEncabezados(ciclo,
                               periodo)
        End If

    End Sub

    ''' <summary>
    ''' These four handlers switch the exit button between its pressed image (on hover and press)
    ''' and its normal image (on release and leave).
    ''' </summary>
    Private Sub OK_Button_MouseHover(sender As Object, e As EventArgs) Handles OK_Button.MouseHover
        OK_Button.BackgroundImage = My.Resources.salir_p
    End Sub

    Private Sub OK_Button_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles OK_Button.MouseDown
        OK_Button.BackgroundImage = My.Resources.salir_p
    End Sub

    Private Sub OK_Button_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles OK_Button.MouseUp
        OK_Button.BackgroundImage = My.Resources.salir_n
    End Sub

    Private Sub OK_Button_MouseLeave(sender As Object, e As System.EventArgs) Handles OK_Button.MouseLeave
        OK_Button.BackgroundImage = My.Resources.salir_n
    End Sub

End Class
