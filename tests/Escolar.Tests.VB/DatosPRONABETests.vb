Imports System.Reflection
Imports DatosPRONABE

' 001 FDatosPRONABE on career T01 (plan 2090 of 10 semesters, PRONABE key 999000001) in the current
' period and the one before (rows made from today's date, as the form only offers those two).
' 9000101 took 9 and 10 the period before; 9000102 took 8, 9 and an extra subject failed with 5;
' both are enrolled now; 9000103 graduated today after 8 and 8. All entered the year before the
' current cycle's first year.
Public Class DatosPRONABETests
    Implements IDisposable

    ''' <summary>
    ''' Current cycle and period that the facade picks for today. The tests read its Periodo to
    ''' choose the expected "periodo actual", and its Ciclo fixes the students' generation.
    ''' </summary>
    Private ReadOnly actual As Calcular_Ciclo_Periodo.CicloEscolar
    ''' <summary>
    ''' Texts of the message boxes that the timer caught, in the order they were closed. The
    ''' constructor waits for the first one, and the validation test compares the whole list.
    ''' </summary>
    Private ReadOnly avisos As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks only while this thread pumps messages. Esperar's DoEvents is
    ''' what lets it fire every 100 ms while a test waits.
    ''' </summary>
    Private ReadOnly reloj As New Timer() With {.Interval = 100}
    Private forma As FDatosPRONABE

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this seeding runs before every test and
    ''' Dispose runs after it.
    ''' </summary>
    Public Sub New()
        Dim y = Date.Today.Year
        ' Each entry is cycle, period, start and end. Three semesters, from S1 of the year before
        ' through this year's S1, leave the facade a current period and the one before it.
        Dim periodos = {({$"{y - 1}-{y}", "S1", $"{y - 1}-08-01", $"{y - 1}-12-20"}),
                        ({$"{y - 1}-{y}", "S2", $"{y}-01-15", $"{y}-06-30"}),
                        ({$"{y}-{y + 1}", "S1", $"{y}-08-01", $"{y}-12-20"})}
        For Each p In periodos
            ' Deleting first lets a rerun insert the same keys again.
            Sql("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = @p0 AND periodo = @p1", p(0), p(1))
            Sql("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin, meses_periodo, ciclo_meses) VALUES (@p0, @p1, @p2, @p3, 6, @p1)", p(0), p(1), CDate(p(2)), CDate(p(3)))
        Next
        ' Kardex rows below go to the period before, and enrollments go to the current one.
        ' Today's grades are therefore history, and today's enrollment is the live period.
        Dim ciclos = New Calcular_Ciclo_Periodo.CiclosEscolaresFacade(Conexion).GetCicloEscolarActualYAnterior(6, Date.Today, False)
        actual = ciclos.CicloEscolarActual
        Dim anterior = ciclos.CicloEscolarAnterior
        ' For a cycle "y-(y+1)" the first four characters give y, so the generation is y-1. In S1
        ' that puts the current period third (S1 and S2 of y-1, then S1 of y). In S2 of "(y-1)-y"
        ' it is fourth, which is the 3/4 choice the assertions make.
        Dim generacion = CInt(actual.Ciclo.Substring(0, 4)) - 1

        For Each t In {"Alumnos", "Inscripciones", "Kardex", "DatosFacultadAlumnos"}
            ' Clears all three test students from every table the form reads, since Dispose leaves
            ' them behind.
            Sql("DELETE FROM " & t & " WHERE clave_unica BETWEEN 9000101 AND 9000103")
        Next
        Sql("DELETE FROM Carreras WHERE clave_carrera = 'T01'")
        Sql("DELETE FROM PlanesEstudios WHERE clave_carrera = 'T01'")
        Sql("DELETE FROM Facultad WHERE id_dependencia IN ('T00', 'T01')")
        ' A second faculty T00 is present so the "nombre del plantel" check shows the career's own
        ' faculty is used.
        Sql("INSERT INTO Facultad (id_dependencia, facultad) VALUES ('T00', 'OTRA FACULTAD T00'), ('T01', 'FACULTAD DE PRUEBA T01')")
        Sql("INSERT INTO Carreras (clave_carrera, nombrecorto, nombre, clave_grado, clave_pronabe, id_dependencia) VALUES ('T01', 'PRUEBA', 'LICENCIATURA DE PRUEBA', 'L', '999000001', 'T01')")
        Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, total_periodos, periodo_lectivo) VALUES ('T01', 2090, 0, 10, 'S')")
        Sql("INSERT INTO Alumnos (clave_unica, nombre, apellido_paterno, apellido_materno, curp, clave_carrera, clave_plan_estudios, generacion, status, tipo_ingreso, fecha_egreso) VALUES " &
            "(9000101, 'ANA', 'PRUEBA', 'UNO', 'AAAA000101MSPRRN01', 'T01', 2090, @p0, 'INSCRITO', 'NORMAL', NULL), " &
            "(9000102, 'BETO', 'PRUEBA', 'DOS', 'BBBB000102HSPRRT02', 'T01', 2090, @p0, 'INSCRITO', 'NORMAL', NULL), " &
            "(9000103, 'CARLA', 'PRUEBA', 'TRES', 'CCCC000103MSPRRR03', 'T01', 2090, @p0, 'EGRESADO', 'NORMAL', @p1)", generacion, Date.Today)
        ' Only the two enrolled students get a row in the current period. The graduate has none.
        For Each alumno In {9000101, 9000102}
            Sql("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios) VALUES (@p0, @p1, @p2, 90101, '1', 'T01', 2090)", alumno, actual.Ciclo, actual.Periodo)
        Next
        ' Each row is student, subject and grade. The averages the tests expect are (9+10)/2 =
        ' 9.50 for 9000101, (8+9+5)/3 = 7.33 for 9000102 and (8+8)/2 = 8.00 for 9000103.
        For Each k In {({9000101, 90101, "9"}), ({9000101, 90102, "10"}), ({9000102, 90101, "8"}), ({9000102, 90102, "9"}), ({9000102, 90103, "5"}), ({9000103, 90101, "8"}), ({9000103, 90102, "8"})}
            Sql("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, calificacion) VALUES (@p0, @p1, @p2, @p3, 'T01', 2090, @p4)", k(0), k(1), anterior.Ciclo, anterior.Periodo, k(2))
        Next
        ' The faculty data of the period before, as the form's data calculation leaves them.
        Dim calcular As New CalcularAlumnosDatosFacultad.CalcularFacade(Conexion, "T01")
        ' Faculty data for the period before is computed for every student, the graduate included,
        ' before the form opens.
        For Each alumno In {9000101D, 9000102D, 9000103D}
            calcular.CalculaDatosFacultad(alumno, "T01", 2090D, generacion, 0D, anterior)
        Next

        AddHandler reloj.Tick, Sub()
                                   ' ToList copies OpenForms first because closing a form during
                                   ' the loop would change the collection being enumerated.
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso Not f.InvokeRequired Then
                                           ' The text comes from the non-public field msgbox_text
                                           ' by reflection. Closing the box then lets the modal
                                           ' call that showed it return.
                                           avisos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        ' The timer must run before Show, because the form raises a message box while opening. The
        ' constructor blocks until that first box is caught, or for up to 60 s.
        reloj.Start()
        forma = New FDatosPRONABE(Conexion, "T01")
        forma.Show()
        Esperar(Function() avisos.Count > 0)
    End Sub

    ''' <summary>
    ''' Searches nested containers too and takes the first match. A missing name throws
    ''' IndexOutOfRangeException, and a wrong type throws InvalidCastException.
    ''' </summary>
    Private Function Control(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    ''' <summary>
    ''' Pumps messages so that the form's events and the timer run on this thread. After 60 s it
    ''' returns without failing, which leaves the assertions that follow to report the problem.
    ''' </summary>
    Private Shared Sub Esperar(condicion As Func(Of Boolean))
        Dim limite = Date.Now.AddSeconds(60)
        While Not condicion() AndAlso Date.Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' SelectedIndex 0 picks the combo's first cycle. tipoPromedio is the name of a radio button,
    ''' and Nothing leaves the current choice as it is.
    ''' </summary>
    Private Sub Generar(seleccionarCiclo As Boolean, tipoPromedio As String)
        If seleccionarCiclo Then Control(Of ComboBox)(forma, "cbSeleccionaCiclo").SelectedIndex = 0
        If tipoPromedio IsNot Nothing Then Control(Of RadioButton)(forma, tipoPromedio).Checked = True
        Control(Of Button)(forma, "b_generar").PerformClick()
    End Sub

    ' Row of the grid by matricula: periods, averages, regular, status, degree.
    Private Function Renglon(matricula As String) As String
        Dim dt = CType(Control(Of DataGridView)(forma, "dgv_promedio").DataSource, DataTable)
        ' Single throws when the matricula matches no row or more than one. The filter is built by
        ' string concatenation, so it expects plain digits.
        Dim r = dt.Select("matricula = '" & matricula & "'").Single()
        ' The first column comes out empty in every expected string, which is why each one starts
        ' with "|".
        Return String.Join("|", {"clave de la carrera", "total de periodos", "periodo actual", "promedio del ciclo anterior", "promedio general", "regular", "estatus", "grado academico"}.Select(Function(c) r(c).ToString()))
    End Function

    <Fact>
    Public Sub Generar_da_los_datos_del_periodo_con_los_egresados()
        ' With graduates included, 9000103 gets a row. Its expected line has periodo actual 10,
        ' equal to total periods, and estatus 2 where the enrolled students have 1.
        Control(Of CheckBox)(forma, "chbEgresados").Checked = True
        Generar(True, "rbPromedioPeriodo")
        Esperar(Function() Control(Of Label)(forma, "labAlumnos").Text <> "")
        Dim periodo = If(actual.Periodo = "S1", "3", "4")
        Assert.Equal($"|10|{periodo}|9.50|9.50|1|1|2", Renglon("9000101"))
        ' The extra subject failed counts in both averages and makes the student irregular.
        Assert.Equal($"|10|{periodo}|7.33|7.33|0|1|2", Renglon("9000102"))
        Assert.Equal("|10|10|8.00|8.00|1|2|2", Renglon("9000103"))

        ' Exportar sends the grid to a workbook (the Excel stand-in saves it in EXCEL_STANDIN_DIR).
        Dim carpeta = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "pronabe_" & Guid.NewGuid().ToString("N"))).FullName
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", carpeta)
        Try
            Control(Of Button)(forma, "b_exportar").PerformClick()
        Finally
            ' Cleared in Finally, so a failed click does not leave later exports writing into this
            ' folder.
            Environment.SetEnvironmentVariable("EXCEL_STANDIN_DIR", Nothing)
        End Try
        Dim hoja = New OfficeOpenXml.ExcelPackage(New IO.FileInfo(IO.Directory.GetFiles(carpeta, "*.xlsx").Single())).Workbook.Worksheets(1)
        Assert.Equal("DATOS PRONABE", hoja.Cells(2, 1).Text)
        ' Rows 4 to 6 hold the three students, and columns 1 to 30 are joined per row. The check
        ' only requires the graduate to appear in one of them.
        Dim filas = Enumerable.Range(4, 3).Select(Function(r) String.Join("|", Enumerable.Range(1, 30).Select(Function(c) hoja.Cells(r, c).Text)))
        Assert.Contains(filas, Function(f) f.Contains("9000103"))
    End Sub

    <Fact>
    Public Sub Alumnos_elegidos_a_mano_dan_solo_sus_datos()
        ' With hand-picked students, Generar opens the FAlumnos dialog instead of querying at
        ' once.
        Control(Of CheckBox)(forma, "chb_alumnos_seleccionados").Checked = True
        Generar(True, "rbPromedioPeriodo")
        Esperar(Function() Application.OpenForms.OfType(Of FAlumnos)().Any(Function(f) f.Visible))
        Dim dialogo = Application.OpenForms.OfType(Of FAlumnos)().First()
        ' Lets the dialog finish loading before its combo is set.
        Application.DoEvents()
        Control(Of ComboBox)(dialogo, "cbClaveUnica").SelectedValue = 9000102D
        Control(Of Button)(dialogo, "bAgregar").PerformClick()
        Control(Of Button)(dialogo, "bTerminar").PerformClick()
        ' The grid's DataSource stays Nothing until the query after bTerminar fills it.
        Esperar(Function() Control(Of DataGridView)(forma, "dgv_promedio").DataSource IsNot Nothing)
        Dim dt = CType(Control(Of DataGridView)(forma, "dgv_promedio").DataSource, DataTable)
        Assert.Equal({"9000102"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("matricula").ToString()))
        ' The school named is the faculty of the student's career.
        Assert.Equal("FACULTAD DE PRUEBA T01", dt.Rows(0)("nombre del plantel"))
        Assert.Equal($"|10|{If(actual.Periodo = "S1", "3", "4")}|7.33|7.33|0|1|2", Renglon("9000102"))
    End Sub

    <Fact>
    Public Sub Generar_sin_tipo_de_promedio_o_sin_ciclo_avisa_y_no_consulta()
        ' Drops the message raised while the form opened, so only the two validation messages are
        ' compared.
        avisos.Clear()
        Generar(True, Nothing)
        Esperar(Function() avisos.Count > 0)
        ' The cycle typed over (no item chosen) once the button shows.
        Control(Of ComboBox)(forma, "cbSeleccionaCiclo").SelectedIndex = -1
        Generar(False, "rbPromedioPeriodo")
        Esperar(Function() avisos.Count > 1)
        ' The order matters: the missing average type is reported first, then the missing cycle.
        Assert.Equal({"Seleccione una opción para el tipo de promedio que desea obtener", "Debe seleccionar un ciclo escolar"}, avisos)
        ' No DataSource means neither click ran the query.
        Assert.Null(Control(Of DataGridView)(forma, "dgv_promedio").DataSource)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed before the form, so no tick touches a disposed form.
        reloj.Dispose()
        forma.Dispose()
        ' Students, careers and Kardex rows stay behind; the next constructor deletes them before
        ' seeding again.
        Sql("DELETE FROM Facultad WHERE id_dependencia IN ('T00', 'T01')")
        ' The periods made from today's date would be every other test's current period.
        Dim y = Date.Today.Year
        Sql("DELETE FROM CiclosEscolares WHERE (clave_ciclo_escolar = @p0 AND periodo IN ('S1', 'S2')) OR (clave_ciclo_escolar = @p1 AND periodo = 'S1')",
            $"{y - 1}-{y}", $"{y}-{y + 1}")
    End Sub
End Class
