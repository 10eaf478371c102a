Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports Inscripciones

' 027's start: LoginForm signs in a student (grades password through ConsultaC, portal password through
' the sign-in stand-in) or staff by their directory group (directory stand-in, users in
' /tmp/escolar-directorio.txt, the test process runs as the Unix user it names), and opens the map of the
' student; 021's FSeleccionaInscripcion opens the same map for staff. Student 9902751 of career T2L,
' plan 2040, with three subjects; two school periods around today.
Public Class InscripcionesInicioTests
    Implements IDisposable

    Private Shared ReadOnly Cadena As String = Conexion
    Private Const Directorio As String = "/tmp/escolar-directorio.txt"
    Private ReadOnly directorioOriginal As String = If(File.Exists(Directorio), File.ReadAllText(Directorio), Nothing)
    Private ReadOnly usuario As String = Environment.UserName

    ' What the test saw: the texts of the message boxes and the maps that opened.
    Private ReadOnly avisos As New List(Of String)
    Private ReadOnly mapas As New List(Of FMapaCurricular)

    Private Shared Sub Sql(sql As String, ParamArray valores() As Object)
        Using con As New SqlConnection(Cadena), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub New()
        Sql("DELETE FROM Alumnos WHERE clave_unica = 9902751")
        Sql("DELETE FROM Carreras WHERE clave_carrera = 'T2L'")
        Sql("DELETE FROM Facultad WHERE id_dependencia = 'T2L'")
        Sql("DELETE FROM PlanesEstudios WHERE clave_carrera = 'T2L'")
        Sql("DELETE FROM MateriasxPlan WHERE clave_carrera = 'T2L'")
        Sql("DELETE FROM Materias WHERE clave_materia BETWEEN 92751 AND 92753")
        Sql("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar IN ('T2L-00001', 'T2L-00002')")
        Sql("DELETE FROM CalendarioProcesos WHERE descripcion = 'PRUEBA T2L'")
        Sql("INSERT INTO Facultad (id_dependencia, facultad) VALUES ('T2L', 'FACULTAD DE PRUEBA')")
        Sql("INSERT INTO Carreras (clave_carrera, nombrecorto, nombre, clave_grado, id_dependencia) VALUES ('T2L', 'PRUEBA', 'CARRERA DE PRUEBA', 'L', 'T2L')")
        Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, periodo_lectivo) VALUES ('T2L', 2040, 0, 'S')")
        Sql("INSERT INTO Materias (clave_materia, nombre, horas, creditos) VALUES (92751, 'ALGEBRA', 4, 8), (92752, 'CALCULO', 4, 8), (92753, 'FISICA', 4, 8)")
        Sql("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel, clave_tipo_materia, clave_area, clave_departamento, linea_conocimiento) VALUES " &
            "('T2L', 2040, 0, 92751, 1, 1, 1, 1, 1), ('T2L', 2040, 0, 92752, 2, 1, 1, 1, 1), ('T2L', 2040, 0, 92753, 1, 1, 1, 1, 2)")
        Sql("INSERT INTO Alumnos (clave_unica, nombre, apellido_paterno, clave_carrera, clave_plan_estudios, generacion, condicion, contrasena_consulta) " &
            "VALUES (9902751, 'ANA', 'PRUEBA', 'T2L', 2040, 2039, 'R', 'secreta')")
        Sql("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin, meses_periodo, ciclo_meses) VALUES " &
            "('T2L-00001', 'S1', @p0, @p1, 6, 'PRUEBA'), ('T2L-00002', 'S1', @p2, @p3, 6, 'PRUEBA')",
            Date.Today.AddDays(-400), Date.Today.AddDays(-250), Date.Today.AddDays(-100), Date.Today.AddDays(100))
        ' The map closes itself without a calendar process covering today.
        Sql("INSERT INTO CalendarioProcesos (id_proceso, fecha_inicio, fecha_fin, descripcion) VALUES (18, @p0, @p1, 'PRUEBA T2L')",
            Date.Today.AddDays(-1), Date.Today.AddDays(2))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If directorioOriginal IsNot Nothing Then File.WriteAllText(Directorio, directorioOriginal)
        ' The two periods around today would be every other test's current period.
        Sql("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar IN ('T2L-00001', 'T2L-00002')")
        Sql("DELETE FROM CalendarioProcesos WHERE descripcion = 'PRUEBA T2L'")
    End Sub

    ' The test process's user in the directory, with the given groups; the student's portal account.
    Private Sub Usuarios(grupos As String)
        File.WriteAllText(Directorio, usuario & ":clave:" & grupos & vbLf & "9902751:portal:" & vbLf)
    End Sub

    ' Shows a form modally while one timer acts as the user, running the next step whenever the form
    ' is idle, and another closes the message boxes (keeping their text) and leaves each map that opens
    ' by its exit (noting it). Returns when the form closes. (Mono fires no timer again while its
    ' handler runs, so the watcher is a timer of its own.)
    Private Sub Mostrar(forma As Form, ParamArray pasos() As Action)
        Dim pendientes As New Queue(Of Action)(pasos)
        Dim vigia As New Timer With {.Interval = 50}
        Dim usuarioSimulado As New Timer With {.Interval = 100}
        AddHandler vigia.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        avisos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        f.Close()
                    ElseIf TypeOf f Is FMapaCurricular AndAlso f.Visible Then
                        mapas.Add(CType(f, FMapaCurricular))
                        Campo(Of Boolean)(f, "band_salio_boton", True)
                        f.Close()
                    End If
                Next
            End Sub
        AddHandler usuarioSimulado.Tick,
            Sub()
                If Not forma.Visible Then Exit Sub
                If pendientes.Count = 0 Then forma.Close() : Exit Sub
                pendientes.Dequeue()()
            End Sub
        vigia.Start()
        usuarioSimulado.Start()
        Try
            forma.ShowDialog()
        Finally
            vigia.Dispose()
            usuarioSimulado.Dispose()
        End Try
    End Sub

    Private Shared Function Campo(Of T)(objeto As Object, nombre As String, Optional valor As Object = Nothing) As T
        Dim f As FieldInfo = objeto.GetType().GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If valor IsNot Nothing Then f.SetValue(objeto, valor)
        Return CType(f.GetValue(objeto), T)
    End Function

    Private Shared Function Control(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    ' Signs in on the login form: ticks the password type (if any), types key and password, presses Ok.
    Private Shared Function Entrar(login As Form, tipo As String, clave As String, contrasena As String) As Action
        Return Sub()
                   If tipo <> "" Then Control(Of CheckBox)(login, tipo).Checked = True
                   Control(Of TextBox)(login, "tb_usuario").Text = clave
                   If contrasena <> "" Then Control(Of TextBox)(login, "tb_contraseña").Text = contrasena
                   Control(Of Button)(login, "OK").PerformClick()
               End Sub
    End Function

    Private Sub MapaDelAlumno(mapa As FMapaCurricular)
        Assert.Contains("9902751", mapa.Text)
        Assert.Contains("ANA PRUEBA", mapa.Text)
        Assert.Equal("T2L", Campo(Of String)(mapa, "str_carrera"))
        Assert.Equal("2040", Campo(Of String)(mapa, "str_plan"))
        Assert.Equal(2039, Campo(Of Integer)(mapa, "generacion"))
        Assert.Equal("T2L-00002", Campo(Of Calcular_Ciclo_Periodo.CicloEscolar)(mapa, "cicloEscolarActual").Ciclo)
        Assert.Equal(3, Campo(Of Collection)(mapa, "Array_materias").Count)
    End Sub

    <Fact>
    Public Sub El_alumno_entra_con_su_contrasena_y_ve_su_plan()
        Usuarios("Profesores")
        Dim login As New LoginForm
        Mostrar(login, Entrar(login, "chb_consulta_calif", "9902751", "secreta"), Entrar(login, "chb_portal", "9902751", "portal"))
        Assert.Empty(avisos)
        Assert.Equal(2, mapas.Count)
        For Each mapa In mapas
            MapaDelAlumno(mapa)
            Assert.Equal(Compartida.ForAll.APLICACION.WIN_AUTENTICA, Campo(Of Compartida.ForAll.APLICACION)(mapa, "TIPO_APLICACION"))
            Assert.True(Campo(Of Boolean)(mapa, "aplicacion_alumnos"))
        Next
    End Sub

    <Fact>
    Public Sub Tres_contrasenas_erroneas_bloquean_el_acceso()
        Usuarios("Profesores")
        Dim login As New LoginForm
        Mostrar(login, Entrar(login, "chb_consulta_calif", "9902751", "mala"), Entrar(login, "chb_portal", "9902751", "secreta"),
                Entrar(login, "chb_consulta_calif", "9902751", "otra"), Entrar(login, "chb_consulta_calif", "9902751", "secreta"))
        Dim rechazo As String = "La CONTRASEÑA o la CLAVE ALUMNO no es válido"
        Assert.Equal({rechazo, rechazo, rechazo, "-- Acceso defendido para este sistema --"}, avisos)
        ' The form closed at the third refusal: the right password of the fourth step was never tried.
        Assert.Empty(mapas)
        Assert.True(login.IsDisposed OrElse Not login.Visible)
    End Sub

    <Fact>
    Public Sub El_personal_entra_por_su_grupo_sin_contrasena()
        Usuarios("Profesores,SupervisoresEscolarVisual")
        Dim login As New LoginForm
        Dim pideContrasena As Boolean = True
        Mostrar(login, Sub() pideContrasena = Control(Of TextBox)(login, "tb_contraseña").Visible, Entrar(login, "", "9902751", ""),
                Entrar(login, "", "9902752", ""))
        Assert.False(pideContrasena)
        ' An unknown student gets no map.
        Assert.Equal({"¡ NO EXISTEN DATOS !"}, avisos)
        Dim mapa = Assert.Single(mapas)
        MapaDelAlumno(mapa)
        Assert.Equal(Compartida.ForAll.APLICACION.WIN_INSCRIP, Campo(Of Compartida.ForAll.APLICACION)(mapa, "TIPO_APLICACION"))
        Assert.Equal("supervisoresescolarvisual", mapa.str_grupos)
        Assert.False(Campo(Of Boolean)(mapa, "aplicacion_alumnos"))

        ' Without a staff group a password type must be chosen.
        Usuarios("Profesores")
        avisos.Clear()
        login = New LoginForm
        Mostrar(login, Entrar(login, "", "9902751", ""))
        Assert.Equal({"Debe seleccionar una opción para ingresar"}, avisos)
    End Sub

    <Fact>
    Public Sub La_seleccion_de_inscripcion_abre_el_mapa_para_el_personal()
        Dim seleccion As New SeleccionaInscripcion.FSeleccionaInscripcion("9902751", Cadena, "T2L", 2040, "SupervisoresEscolarVisual", usuario,
                                                                          "T2L-00002", "S1", "T2L-00002", "S1", "L", False, 2039)
        Mostrar(seleccion, Sub()
                               Control(Of RadioButton)(seleccion, "rb_normal").Checked = True
                               Control(Of Button)(seleccion, "b_continuar").PerformClick()
                           End Sub)
        Dim mapa = Assert.Single(mapas)
        MapaDelAlumno(mapa)
        Assert.Equal(Compartida.ForAll.APLICACION.SUPERVISORES_VISUAL, Campo(Of Compartida.ForAll.APLICACION)(mapa, "TIPO_APLICACION"))
        Assert.Equal("supervisoresescolarvisual", mapa.str_grupos)
        Assert.Equal(usuario, Campo(Of String)(mapa, "str_usuario"))
        Assert.True(mapa.TopMost)
    End Sub
End Class
