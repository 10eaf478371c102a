Imports System.Data.SqlClient
Imports System.Reflection
Imports Administracion_DLLS

' The three forms of 010 on rows these tests insert (faculty X10, groups 9010/9011, applications
' 9010/9011, procedures 9010/9011) through the SQL Server stand-in.
Public Class AdministracionDLLSTests
    Implements IDisposable

    ''' <summary>
    ''' Shared by the data helpers and every form, so the forms read the rows the constructor
    ''' inserts.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = Conexion
    ''' <summary>
    ''' Host and port in SqlClient's comma form; Respuestas types this into FIngresarBD whenever a
    ''' form asks for connection data.
    ''' </summary>
    Private Const Servidor As String = "127.0.0.1,1433"
    Private Const Pre As String = "PRUEBA10\"
    ''' <summary>
    ''' These logins receive grants in the Asignar test. Borrar drops them, and that test filters
    ''' the privilege rows by them.
    ''' </summary>
    Private ReadOnly Logins As String() = {Pre & "ana010", Pre & "luis010", "web010"}

    ''' <summary>
    ''' Borrar runs first so rows left by an interrupted run do not break the inserts. The inserts
    ''' then go parents before children: faculty, groups, applications, their links, users,
    ''' procedures and procedure links.
    ''' </summary>
    Public Sub New()
        Borrar()
        Ejecutar("INSERT INTO XFacultades (id_facultad, facultad, clave) VALUES (@p0, @p1, @p2)", "X10", "PRUEBA 010", "PRUEBA10")
        Ejecutar("INSERT INTO XGrupos (id_grupo, grupo) VALUES (9010, @p0), (9011, @p1)", "PRUEBA010 ADMIN", "WEB")
        Ejecutar("INSERT INTO XAplicaciones (id_aplicacion, aplicacion, descripcion) VALUES (9010, @p0, @p1), (9011, @p2, @p3)",
                 "PRUEBA010_APP1", "Aplicación uno", "PRUEBA010_APP2", "Aplicación dos")
        Ejecutar("INSERT INTO XGrupos_x_XAplicacion (id_grupo, id_aplicacion) VALUES (9010, 9010), (9011, 9011)")
        ' All three users belong to faculty X10 (@p3). The expected scripts qualify the two admin
        ' users with the faculty key and a backslash but leave the WEB user bare.
        Ejecutar("INSERT INTO XUsuarios (usuario, id_grupo, id_facultad) VALUES (@p0, 9010, @p3), (@p1, 9010, @p3), (@p2, 9011, @p3)",
                 "ana010", "luis010", "web010", "X10")
        ' XProcedimientos_Regresa (takes the Parametros table) serves both applications; the other one only the first.
        Ejecutar("INSERT INTO XProcedimientos (id_procedimiento, prodecimiento, usa_parametros) VALUES (9010, @p0, 1), (9011, @p1, 0)",
                 "XProcedimientos_Regresa", "XProcedimientos_RegresaxProcedimiento")
        Ejecutar("INSERT INTO XProcedimientos_x_XAplicacion (id_procedimiento, id_aplicacion) VALUES (9010, 9010), (9010, 9011), (9011, 9010)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Borrar()
    End Sub

    ''' <summary>
    ''' Deletes run children before parents, the reverse of the constructor, and touch only the
    ''' test's ids and faculty.
    ''' </summary>
    Private Sub Borrar()
        Ejecutar("DELETE FROM XProcedimientos_x_XAplicacion WHERE id_procedimiento IN (9010, 9011)")
        Ejecutar("DELETE FROM XProcedimientos WHERE id_procedimiento IN (9010, 9011)")
        Ejecutar("DELETE FROM XUsuarios WHERE id_facultad = 'X10'")
        Ejecutar("DELETE FROM XGrupos_x_XAplicacion WHERE id_grupo IN (9010, 9011)")
        Ejecutar("DELETE FROM XAplicaciones WHERE id_aplicacion IN (9010, 9011)")
        Ejecutar("DELETE FROM XGrupos WHERE id_grupo IN (9010, 9011)")
        Ejecutar("DELETE FROM XFacultades WHERE id_facultad = 'X10'")
        For Each login In Logins
            ' The login is double-quoted as an identifier because it may contain a backslash.
            Ejecutar("DROP USER IF EXISTS """ & login & """")
        Next
    End Sub

    Private Shared Function Ejecutar(sql As String, ParamArray valores As Object()) As DataTable
        Using cn As New SqlConnection(Cadena), cmd As New SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim t As New DataTable
            cn.Open()
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    Private Shared Function C(Of T As Control)(f As Form, nombre As String) As T
        ' Searches nested controls too; indexing (0) throws if no control has that name.
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    ' Picks the item of that value as the user would, also when Load left it selected behind "{seleccionar}".
    Private Shared Sub Elegir(cb As ComboBox, valor As String)
        ' Clearing first makes the next assignment a real change, so the form's selection handlers
        ' run even if the value was already selected.
        cb.SelectedIndex = -1
        cb.SelectedValue = valor
    End Sub

    Private Shared Function Script(f As Form) As String
        Return C(Of TextBox)(f, "tbResultados").Text
    End Function

    ' The users form with both test groups passed to the right-hand list and the script generated.
    Private Shared Function PorUsuarios(r As Respuestas) As FGeneraCodigoxUsuarios
        ' Abrir shows the form so that its Load runs and so that it is disposed together with r.
        Dim f = r.Abrir(New FGeneraCodigoxUsuarios(Cadena))
        Elegir(C(Of ComboBox)(f, "cbFacultad"), "X10")
        Dim lista = C(Of ListBox)(f, "ListBox1")
        lista.SetSelected(lista.FindStringExact("PRUEBA010 ADMIN"), True)
        lista.SetSelected(lista.FindStringExact("WEB"), True)
        ' bPasar moves the selected groups to the right-hand list, and bGenerar then writes the
        ' script into tbResultados.
        C(Of Button)(f, "bPasar").PerformClick()
        C(Of Button)(f, "bGenerar").PerformClick()
        Return f
    End Function

    Private Shared Function Otorga(usuarios As String, ParamArray procs As String()) As String
        ' Builds one line per procedure: GRANT EXECUTE ON, a tab, the procedure, " to ", the users
        ' and CRLF. For example, users "web010" and procedure P give GRANT EXECUTE ON, a tab, P to
        ' "web010" and CRLF.
        Return String.Concat(procs.Select(Function(p) "GRANT EXECUTE ON " & vbTab & p & " to " & usuarios & vbCrLf))
    End Function

    <Fact>
    Public Sub Por_usuarios_otorga_los_procedimientos_de_las_aplicaciones_a_los_usuarios_de_cada_grupo()
        Using r As New Respuestas(Servidor)
            Dim f = PorUsuarios(r)
            ' Each login is quoted, the logins are joined by " , ", and a trailing space follows,
            ' as the form writes user lists.
            Dim admin = """PRUEBA10\ana010"" , ""PRUEBA10\luis010"" "
            Dim web = """web010"" "
            Dim procs = {"XProcedimientos_Regresa", "XProcedimientos_RegresaxProcedimiento"}
            ' Per group the script holds both procedure grants, an empty line and the grant on the
            ' Parametros type, which follows from XProcedimientos_Regresa taking that table.
            Assert.Equal(Otorga(admin, procs) & vbCrLf & "GRANT EXECUTE ON TYPE::[dbo].[Parametros] to " & admin &
                         Otorga(web, procs) & vbCrLf & "GRANT EXECUTE ON TYPE::[dbo].[Parametros] to " & web, Script(f))
            Assert.Equal({"PRUEBA010_APP1", "PRUEBA010_APP2"}, C(Of ListView)(f, "lvAplicaciones").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' No message box appeared while the form loaded and generated the script.
            Assert.Empty(r.Avisos)
        End Using
    End Sub

    <Fact>
    Public Sub Por_grupos_otorga_a_los_usuarios_del_grupo_y_la_facultad_081_solo_ve_sus_grupos()
        Using r As New Respuestas(Servidor)
            Dim f = r.Abrir(New FGeneraCodigoxGrupos(Cadena))
            Dim facultad = C(Of ComboBox)(f, "cbFacultad")
            Dim grupos = C(Of ComboBox)(f, "cbGrupos")
            Elegir(facultad, "X10")
            ' Only the admin group is chosen, so the script names just its two users.
            grupos.SelectedIndex = grupos.FindStringExact("PRUEBA010 ADMIN")
            C(Of Button)(f, "bGenerar").PerformClick()
            Dim admin = """PRUEBA10\ana010"" , ""PRUEBA10\luis010"" "
            Assert.Equal(Otorga(admin, "XProcedimientos_Regresa", "XProcedimientos_RegresaxProcedimiento") & vbCrLf &
                         "GRANT EXECUTE ON TYPE::[dbo].[Parametros] to " & admin, Script(f))

            ' 081 sees only groups 7,1,2,13,8,3,5,6: none of the test's, so its list is empty.
            Ejecutar("INSERT IGNORE INTO XFacultades (id_facultad, facultad, clave) VALUES ('081', @p0, 'INFO')", "INFORMACION 010")
            Try
                Dim g = r.Abrir(New FGeneraCodigoxGrupos(Cadena))
                Elegir(C(Of ComboBox)(g, "cbFacultad"), "081")
                Assert.Equal(0, C(Of ComboBox)(g, "cbGrupos").Items.Count)
            Finally
                Ejecutar("DELETE FROM XFacultades WHERE id_facultad = '081' AND facultad = @p0", "INFORMACION 010")
            End Try
            Assert.Empty(r.Avisos)
        End Using
    End Sub

    <Fact>
    Public Sub Por_procedimiento_otorga_a_los_usuarios_de_los_grupos_con_sus_aplicaciones()
        Using r As New Respuestas(Servidor)
            Dim f = r.Abrir(New FGeneraCodigoxProcedimiento(Cadena))
            Elegir(C(Of ComboBox)(f, "cbFacultad"), "X10")
            Dim proc = C(Of ComboBox)(f, "cbProcedimiento")
            proc.SelectedIndex = proc.FindStringExact("XProcedimientos_Regresa")
            C(Of Button)(f, "bGenerar").PerformClick()
            ' Two lines per user, one for the procedure and one for the type; only
            ' XProcedimientos_Regresa is granted because it alone was picked.
            Dim esperadas = From u In {"PRUEBA10\ana010", "PRUEBA10\luis010", "web010"}
                            From l In {"GRANT EXECUTE ON XProcedimientos_Regresa To """ & u & """", "GRANT EXECUTE On TYPE:: [dbo].[Parametros] to """ & u & """"}
                            Select l
            ' Both sides are sorted and empty lines are dropped, so only the set of lines is
            ' compared, not their order.
            Assert.Equal(esperadas.OrderBy(Function(l) l), Script(f).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(l) l))
            ' A faculty typed over the choice that names none gives no users.
            C(Of ComboBox)(f, "cbFacultad").Text = "SIN FACULTAD"
            C(Of Button)(f, "bGenerar").PerformClick()
            Assert.Equal("No hay usuarios", Script(f))
            Assert.Empty(r.Avisos)
        End Using
    End Sub

    <Fact>
    Public Sub Copiar_deja_el_script_en_el_portapapeles()
        Using r As New Respuestas(Servidor)
            Dim f = PorUsuarios(r)
            C(Of Button)(f, "bCopiar").PerformClick()
            Assert.Equal({"Texto copiado al portapapeles"}, r.Avisos)
            Assert.Equal(Script(f), Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub Asignar_otorga_los_permisos_en_la_base()
        Using r As New Respuestas(Servidor)
            Dim f = PorUsuarios(r)
            C(Of Button)(f, "bAsignar").PerformClick()
            ' Respuestas answers the connection dialog with the escolar credentials, then records
            ' the success box and the follow-up question, closing both in order.
            Assert.Equal({"Se han otorgado los permisos correctamente", "¿Te gustaría ingresar nuevos datos de  conexión?"}, r.Avisos)
        End Using
        ' The logins are filtered here: a backslash in a parameter value does not reach MariaDB as it is.
        Dim otorgados = Ejecutar("SELECT User, LOWER(Routine_name) FROM mysql.procs_priv WHERE Db = 'escolar' AND Proc_priv LIKE '%Execute%' ORDER BY User, Routine_name")
        Assert.Equal({Pre & "ana010/xprocedimientos_regresa", Pre & "ana010/xprocedimientos_regresaxprocedimiento",
                      Pre & "luis010/xprocedimientos_regresa", Pre & "luis010/xprocedimientos_regresaxprocedimiento",
                      "web010/xprocedimientos_regresa", "web010/xprocedimientos_regresaxprocedimiento"},
                     otorgados.Rows.Cast(Of DataRow).Where(Function(f) Logins.Contains(f(0))).Select(Function(f) f(0) & "/" & f(1)))
    End Sub

    <Fact>
    Public Sub Asignar_en_una_base_que_no_responde_avisa_el_error()
        ' Port 1 on loopback has no listener, so the grant cannot connect.
        Using r As New Respuestas("127.0.0.1,1")
            Dim f = PorUsuarios(r)
            C(Of Button)(f, "bAsignar").PerformClick()
            ' Two boxes appear; only the first one, the failure text, is checked.
            Assert.Equal(2, r.Avisos.Count)
            Assert.StartsWith("No se pudo ejecutar el otorgamiento de permisos.", r.Avisos(0))
        End Using
    End Sub
End Class

' Answers, as the user would, the dialogs the forms open: FIngresarBD gets the server given, database
' escolar and the stand-in's login and is accepted; each message box is closed and its text kept in Avisos.
Friend Class Respuestas
    Implements IDisposable

    ''' <summary>
    ''' Texts of the message boxes that were closed, in the order they were seen.
    ''' </summary>
    Public ReadOnly Avisos As New List(Of String)
    Private ReadOnly servidor As String
    ''' <summary>
    ''' Tick fires on the UI thread whenever a message loop runs, including the loop of a modal
    ''' dialog. This lets Contestar answer dialogs while a click handler is still waiting on one.
    ''' </summary>
    Private ReadOnly reloj As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Forms opened through Abrir; they are disposed together with this object.
    ''' </summary>
    Private ReadOnly abiertas As New List(Of Form)

    Public Sub New(servidor As String)
        Me.servidor = servidor
        AddHandler reloj.Tick, AddressOf Contestar
        reloj.Start()
    End Sub

    Public Function Abrir(Of T As Form)(f As T) As T
        abiertas.Add(f)
        f.Show()
        Return f
    End Function

    Private Sub Contestar(sender As Object, e As EventArgs)
        ' Copied with ToList because closing a form changes Application.OpenForms during the loop.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If TypeOf f Is FIngresarBD Then
                Dim valores = {servidor, "escolar", "escolar", "escolar"}
                Dim cajas = {"tbServidor", "tbBase", "tbUsuario", "tbPassword"}
                For i = 0 To 3
                    f.Controls.Find(cajas(i), True)(0).Text = valores(i)
                Next
                CType(f.Controls.Find("bAceptar", True)(0), Button).PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Avisos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed first so that no tick runs against forms that are being disposed.
        reloj.Dispose()
        For Each f In abiertas
            f.Dispose()
        Next
    End Sub
End Class
