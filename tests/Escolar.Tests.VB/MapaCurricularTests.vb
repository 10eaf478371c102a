Imports System.Data.SqlClient
Imports System.Reflection
Imports Compartida
Imports Inscripciones

' The enrolment map of 027 (FMapaCurricular) opened as the login opens it: in the process of today's
' calendar row (CalendarioProcesos, which each test inserts), for staff; on a student these tests insert:
' 9027001 of career X27, plan 9027, subjects 90271-90276, period 9027-9028/01. The right-click menu is
' driven as a user does: a right button press on the subject's button (the map's MouseDown), then a click
' on the menu item. Dialogs are answered by Contestador.
Public Class MapaCurricularTests
    Implements IDisposable

    ''' <summary>
    ''' The connection string used for every direct query and passed to each map and dialog these
    ''' tests open.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = Conexion
    ''' <summary>
    ''' The student, school year and period that every inserted row and every map opened by Abrir
    ''' share; Ciclo is also the key Borrar uses to remove the groups.
    ''' </summary>
    Private Const Alumno As Integer = 9027001
    Private Const Ciclo As String = "9027-9028"
    Private Const Periodo As String = "01"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own Contestador, whose
    ''' timer starts at once and answers any dialog the test opens until Dispose.
    ''' </summary>
    Private ReadOnly contestador As New Contestador

    ''' <summary>
    ''' Borrar runs first so rows left by an earlier interrupted run are gone before the same keys
    ''' are inserted again.
    ''' </summary>
    Public Sub New()
        Borrar()
        Ejecutar("INSERT INTO Facultad (id_dependencia, facultad, correo_soporte) VALUES ('X27', 'FACULTAD PRUEBA 027', 'soporte@facultad.example')")
        Ejecutar("INSERT INTO Carreras (clave_carrera, nombrecorto, nombre, clave_grado, id_dependencia) VALUES ('X27', 'PRUEBA027', 'CARRERA PRUEBA 027', 'L', 'X27')")
        ' The 20 mandatory credits are what the last-level credit test works from; orden_niveles
        ' '1-3' covers the three levels the subjects use.
        Ejecutar("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion, orden_niveles, creditos_obligatorios, creditos_optativos_cursar) VALUES ('X27', 9027, 0, '1-3', 20, 0)")
        Ejecutar("INSERT INTO Alumnos (clave_unica, nombre, apellido_paterno, clave_carrera, clave_plan_estudios, generacion, correo) VALUES (@p0, 'ANA', 'PRUEBA', 'X27', 9027, 2024, 'ana027@facultad.example')", Alumno)
        Dim materias = {({90271, "CALCULO", 1}), ({90272, "FISICA", 1}), ({90273, "QUIMICA", 1}), ({90274, "DIBUJO", 1}), ({90275, "ALGEBRA", 2}), ({90276, "TESIS", 3})}
        For Each m In materias
            ' Every name carries the PRUEBA027 prefix, which assertions search for in messages and
            ' mails; every subject is worth 4 credits, which the credit test counts on.
            Ejecutar("INSERT INTO Materias (clave_materia, nombre, creditos) VALUES (@p0, @p1, 4)", m(0), "PRUEBA027 " & CStr(m(1)))
            Ejecutar("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel, clave_area, clave_departamento, linea_conocimiento) VALUES ('X27', 9027, 0, @p0, @p1, 1, 1, @p2)",
                     m(0), m(2), CInt(m(0)) - 90270)
        Next
        ' 90271 passed; 90275 failed twice (third attempt next); 90273 pre-enrolled; 90274 enrolled in A01.
        Ejecutar("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, calificacion, numero_oportunidad, estado_materia, clave_tipo_examen) VALUES " &
                 "(@p0, 90271, '9025-9026', '01', 'X27', 9027, '9', 1, 'A', 1), (@p0, 90275, '9025-9026', '01', 'X27', 9027, '4', 1, 'R', 1), (@p0, 90275, '9026-9027', '01', 'X27', 9027, '5', 2, 'R', 1)", Alumno)
        ' An authorized pre-enrolment of 90273 in the test period, which makes its button
        ' PRE_INSCRITA.
        Ejecutar("INSERT INTO AlumnosPre_Inscripciones (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, autorizada) VALUES (@p0, 90273, @p1, @p2, 'X27', 9027, 2024, 1)", Alumno, Ciclo, Periodo)
        ' Enrolment state 2 in group A01 makes 90274 CURSANDO; the Grupo helper reads this row
        ' back as "A01/2".
        Ejecutar("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios, generacion, edo_inscripcion, clave_materia_plan) VALUES (@p0, @p1, @p2, 90274, 'A01', 'X27', 9027, 2024, 2, 90274)", Alumno, Ciclo, Periodo)
        ' Group A01 is full, B01 has room.
        For Each m In {90273, 90274, 90275}
            ' Each of 90273 to 90275 gets a full group A01 (capacity 1, one enrolled) and a group
            ' B01 with 30 seats and none taken.
            Ejecutar("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, inscritos) VALUES (@p0, @p1, @p2, 'A01', 1, 1, 1), (@p0, @p1, @p2, 'B01', 1, 30, 0)", Ciclo, Periodo, m)
        Next
        ' A payment for the test period is recorded for the student.
        Ejecutar("INSERT INTO PagosInscripcion (clave_unica, clave_ciclo_escolar, periodo, numero_pago) VALUES (@p0, @p1, @p2, 'P027')", Alumno, Ciclo, Periodo)
        ' 90277, outside the plan, may be taken instead of 90272.
        Ejecutar("INSERT INTO Materias (clave_materia, nombre, creditos) VALUES (90277, 'PRUEBA027 FISICA MODERNA', 4)")
    End Sub

    ''' <summary>
    ''' The answering timer is stopped and the maps disposed before the rows are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        contestador.Dispose()
        Borrar()
    End Sub

    Private Sub Borrar()
        Ejecutar("DELETE FROM CalendarioProcesos WHERE descripcion = 'PRUEBA027'")
        ' Must run before AutorizacionAlumnos is cleared in the loop below, since it finds its
        ' rows through that table.
        Ejecutar("DELETE FROM MotivoAsuntoAutorizacionAlumnos WHERE id_autorizacion IN (SELECT id_autorizacion FROM AutorizacionAlumnos WHERE clave_unica = @p0)", Alumno)
        ' Likewise reaches the backed-up grades through DatosCalificacionesEliminadas, which the
        ' loop below empties.
        Ejecutar("DELETE c FROM CalificacionesEliminadas c JOIN DatosCalificacionesEliminadas d ON d.id = c.id WHERE d.clave_unica = @p0", Alumno)
        Ejecutar("DELETE FROM EnvioCorreoCondicional WHERE correo = 'ana027@facultad.example'")
        For Each t In {"Kardex", "AlumnosPre_Inscripciones", "Inscripciones", "AutorizacionAlumnos", "PagosInscripcion", "InscripcionxConsejoTecnico", "DatosCalificacionesEliminadas", "AlumnosRevisoKardex", "RevalidacionesTemporales", "Alumnos"}
            Ejecutar("DELETE FROM " & t & " WHERE clave_unica = @p0", Alumno)
        Next
        ' Groups go by period only, so every group of 9027-9028 is removed, including the C01 one
        ' test adds for 90277.
        Ejecutar("DELETE FROM Grupos WHERE clave_ciclo_escolar = @p0", Ciclo)
        For Each t In {"MateriasxPlan", "MateriasRequisito", "materiasrevalidaciones"}
            Ejecutar("DELETE FROM " & t & " WHERE clave_carrera = 'X27'")
        Next
        ' BETWEEN is inclusive, so this also removes 90277, the subject outside the plan.
        Ejecutar("DELETE FROM Materias WHERE clave_materia BETWEEN 90271 AND 90277")
        Ejecutar("DELETE FROM PlanesEstudios WHERE clave_carrera = 'X27'")
        Ejecutar("DELETE FROM CamposCalificacion WHERE clave_carrera = 'X27'")
        Ejecutar("DELETE FROM Carreras WHERE clave_carrera = 'X27'")
        ' Only faculties whose name ends in PRUEBA 027 go, so a 015 row that existed before the
        ' credit test's INSERT IGNORE is left alone.
        Ejecutar("DELETE FROM Facultad WHERE id_dependencia IN ('X27', '015') AND facultad LIKE '%PRUEBA 027'")
        Ejecutar("DELETE FROM TiposElectiva WHERE id_tipo_electiva = 9027")
    End Sub

    Private Shared Function Ejecutar(sql As String, ParamArray valores As Object()) As DataTable
        Using cn As New SqlConnection(Cadena), cmd As New SqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                ' AddWithValue takes each parameter's type from its value, so Integer keys and
                ' Date values are sent as such.
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim t As New DataTable
            cn.Open()
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    ' ---- the map as the login opens it, and what a user does on it ----

    ' Today's calendar holds the process; the login passes it to the map (LoginForm.Validar_Datos_Usuario),
    ' for staff or, with delAlumno, for the student who gave a password.
    Private Function Abrir(proceso As ForAll.PROCESO_CALENDARIO, Optional delAlumno As Boolean = False) As FMapaCurricular
        ' Replaces the calendar row of any earlier Abrir in the same test, so today holds only the
        ' process asked for.
        Ejecutar("DELETE FROM CalendarioProcesos WHERE descripcion = 'PRUEBA027'")
        ' A window from yesterday to two days ahead covers today at any hour the test runs.
        Ejecutar("INSERT INTO CalendarioProcesos (id_proceso, fecha_inicio, fecha_fin, descripcion) VALUES (@p0, @p1, @p2, 'PRUEBA027')", CInt(proceso), Date.Today.AddDays(-1), Date.Today.AddDays(2))
        Dim hoy As ForAll.PROCESO_CALENDARIO
        Using con As New SqlConnection(Cadena)
            ' The process is read back through RetornaProcesoCalendarioActual as the login reads
            ' it, so the map gets what the calendar lookup yields.
            hoy = New ForAll().RetornaProcesoCalendarioActual(con, Date.Today)
        End Using
        Dim f As New FMapaCurricular(Cadena, "X27", 9027S, 2024S)
        ' The process goes in by its enum name; the student's own session gets an empty group
        ' string and WIN_AUTENTICA, staff the supervisors' group and WIN_INSCRIP.
        f.FMapaCurricular(Alumno.ToString(), If(delAlumno, "", "SupervisoresEscolarVisual"), "usuario027", "L", hoy.ToString(), Ciclo, Periodo, Ciclo, Periodo,
                          If(delAlumno, ForAll.APLICACION.WIN_AUTENTICA, ForAll.APLICACION.WIN_INSCRIP), "R"c, delAlumno)
        ' Registered before showing, so Contestador.Dispose also disposes a map left open by a
        ' failed assertion.
        contestador.Abiertas.Add(f)
        ' The map can dispose itself while being set up, as it does without a calendar process, so
        ' it is shown only while still alive.
        If Not f.IsDisposed Then f.Show()
        ' Lets Load and the first layout run, so the subject buttons and menus exist before the
        ' test looks them up.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Walks up the base types because GetField and GetProperty with these flags do not return
    ''' private members declared in a base class; fields are tried before properties, and Nothing
    ''' comes back when neither exists.
    ''' </summary>
    Private Shared Function Campo(f As Object, nombre As String) As Object
        Dim t = f.GetType()
        While t IsNot Nothing
            Dim c = t.GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If c IsNot Nothing Then Return c.GetValue(f)
            Dim p = t.GetProperty(nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If p IsNot Nothing Then Return p.GetValue(f)
            t = t.BaseType
        End While
        Return Nothing
    End Function

    ' The state of a subject's button (the CBotonMateria in Array_materias whose button is named by its key).
    Private Shared Function Estado(f As FMapaCurricular, clave As Integer) As ForAll.EDOMATERIAS
        ' The items are typed Object, so Regresa_Boton and Regresa_EdoMateria are late-bound calls
        ' on each CBotonMateria.
        For Each m As Object In CType(Campo(f, "Array_materias"), Collection)
            If m.Regresa_Boton.Name = clave.ToString() Then Return CType(m.Regresa_EdoMateria, ForAll.EDOMATERIAS)
        Next
        ' A missing button throws instead of yielding a default state, so a map drawn without the
        ' subject fails loudly.
        Throw New InvalidOperationException("no button for " & clave)
    End Function

    ' Right button on the subject's button: the items the menu shows.
    Private Shared Function Menu(f As FMapaCurricular, clave As Integer) As List(Of ToolStripItem)
        ' Find with True searches every nested control and the first match is the button named by
        ' the subject key.
        Dim boton = CType(f.Controls.Find(clave.ToString(), True)(0), Button)
        ' Calls the protected OnMouseDown with the right button at (5, 5), as a real press would,
        ' so the map's MouseDown handler fills CM_boton_Der for this subject.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(boton, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
        Dim cm = CType(Campo(f, "CM_boton_Der"), ContextMenuStrip)
        ' Items with empty text are dropped, so assertions compare only the labelled entries.
        Dim items = cm.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Text <> "").ToList()
        ' The menu is closed so it does not stay open over the next step; its items still accept
        ' PerformClick.
        cm.Close()
        Return items
    End Function

    Private Shared Sub Elegir(f As FMapaCurricular, clave As Integer, texto As String)
        Dim items = Menu(f, clave)
        Dim item = items.FirstOrDefault(Function(i) i.Text = texto)
        ' On failure the message lists every item the menu did offer, so a renamed entry shows at
        ' once.
        Assert.True(item IsNot Nothing, "menu of " & clave & ": " & String.Join(" | ", items.Select(Function(i) i.Text)))
        item.PerformClick()
        ' A modal dialog opened by the click is answered by the contestador's timer before
        ' PerformClick returns; DoEvents then runs whatever was posted afterwards.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Gives "group/enrolment state" of the student's first enrolment row for the subject, or an
    ''' empty string when there is none.
    ''' </summary>
    Private Shared Function Grupo(materia As Integer) As String
        Dim t = Ejecutar("SELECT clave_grupo, edo_inscripcion FROM Inscripciones WHERE clave_unica = @p0 AND clave_materia = @p1", Alumno, materia)
        Return If(t.Rows.Count = 0, "", t.Rows(0)(0).ToString() & "/" & t.Rows(0)(1).ToString())
    End Function

    ' ---- tests ----

    <Fact>
    Public Sub El_plan_del_alumno_se_dibuja_con_un_boton_por_materia_en_su_estado()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        ' One button for each of the six plan subjects; 90277 is outside the plan and gets none.
        Assert.Equal(6, CType(Campo(f, "Array_materias"), Collection).Count)
        Assert.Equal(ForAll.EDOMATERIAS.APROBADA_1, Estado(f, 90271))
        Assert.Equal(ForAll.EDOMATERIAS.SIN_DEFINIR, Estado(f, 90272))
        Assert.Equal(ForAll.EDOMATERIAS.PRE_INSCRITA, Estado(f, 90273))
        Assert.Equal(ForAll.EDOMATERIAS.CURSANDO, Estado(f, 90274))
        ' Two failed ordinaries in the Kardex make 90275 RECURSAR.
        Assert.Equal(ForAll.EDOMATERIAS.RECURSAR, Estado(f, 90275))
        ' The menu offers what the process allows on each state; a passed subject, nothing.
        Assert.Equal({"INSCRIBIR MATERIA", "Ver Horarios"}, Menu(f, 90273).Select(Function(i) i.Text).ToArray())
        ' The enrolled subject offers a group change and a drop.
        Assert.Equal({"CAMBIAR DE GRUPO", "DAR DE BAJA"}, Menu(f, 90274).Select(Function(i) i.Text).ToArray())
        ' A passed subject offers nothing.
        Assert.Empty(Menu(f, 90271))
        Assert.Empty(contestador.Avisos)
        ' Enrolled in 90277, outside the plan, which the plan's revalidations take for 90272: 90272 is in course.
        Ejecutar("INSERT INTO materiasrevalidaciones (clave_carrera, clave_plan_estudios, clave_materia, clave_materia_revalidada) VALUES ('X27', 9027, 90277, 90272)")
        ' 90277 is enrolled under its own key as plan subject; only the revalidation row ties it
        ' to 90272.
        Ejecutar("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios, generacion, edo_inscripcion, clave_materia_plan) VALUES (@p0, @p1, @p2, 90277, 'A01', 'X27', 9027, 2024, 2, 90277)", Alumno, Ciclo, Periodo)
        ' Reopening reads the new rows; the first map stays in Abiertas and is disposed at the
        ' end.
        f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        Assert.Equal(ForAll.EDOMATERIAS.CURSANDO, Estado(f, 90272))
    End Sub

    <Fact>
    Public Sub Preinscribir_una_materia_la_registra_y_la_dibuja_preinscrita()
        ' 90276 is a free elective of the kind whose name holds its own.
        Ejecutar("INSERT INTO TiposElectiva (id_tipo_electiva, nombre) VALUES (9027, 'ELECTIVA LIBRE PRUEBA027 TESIS')")
        ' Type 6 on 90276, with the TiposElectiva row whose name holds the subject's name, is what
        ' should make id 9027 be stored with its pre-enrolment.
        Ejecutar("UPDATE MateriasxPlan SET clave_tipo_materia = 6 WHERE clave_carrera = 'X27' AND clave_materia = 90276")
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        ' The elective is pre-enrolled first and 90272 right after, so a kind carried over to the
        ' next subject would show on 90272.
        Elegir(f, 90276, "PRE-INSCRIBIR MATERIA")
        Elegir(f, 90272, "PRE-INSCRIBIR MATERIA")
        Assert.Equal(1, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90272 AND clave_ciclo_escolar = @p1", Alumno, Ciclo).Rows(0)(0))
        Assert.Equal(ForAll.EDOMATERIAS.PRE_INSCRITA, Estado(f, 90272))
        ' The elective's kind is recorded with it, and not with the next subject.
        Dim electivas = Ejecutar("SELECT clave_materia, id_tipo_electiva FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia IN (90272, 90276) ORDER BY clave_materia", Alumno)
        ' Ordered by key: 90272 must carry kind 0 and 90276 kind 9027.
        Assert.Equal("90272/0 90276/9027", String.Join(" ", electivas.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & "/" & r(1).ToString())))
        Assert.Empty(contestador.Avisos)
    End Sub

    <Fact>
    Public Sub Inscribir_en_grupo_rechaza_el_grupo_lleno_y_acepta_uno_con_cupo()
        ' 90275, failed twice, pre-enrolled without its attempt (0): it is enrolled in the next one (017).
        Ejecutar("INSERT INTO AlumnosPre_Inscripciones (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, autorizada, num_oportunidad) VALUES (@p0, 90275, @p1, @p2, 'X27', 9027, 2024, 1, 0)", Alumno, Ciclo, Periodo)
        ' The seeded pre-enrolment of 90275 carries attempt 0, so the enrolment must work out the
        ' attempt itself.
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        ' Set before the click: the FGrupos answer selects this group.
        contestador.Grupo = "A01"
        Elegir(f, 90273, "INSCRIBIR MATERIA")
        ' Single also proves the full-group refusal was the only message.
        Assert.Contains("LLENO", contestador.Avisos.Single())
        Assert.Equal("", Grupo(90273))
        ' The chooser lists the subject's groups only.
        Assert.Equal({"A01", "B01"}, contestador.Grupos)
        contestador.Grupo = "B01"
        Elegir(f, 90273, "INSCRIBIR MATERIA")
        ' "B01/2": group B01 with enrolment state 2, the same state as the seeded enrolled
        ' subject.
        Assert.Equal("B01/2", Grupo(90273))
        Assert.Equal(ForAll.EDOMATERIAS.CURSANDO, Estado(f, 90273))
        ' Reuses group B01; with two failed attempts in the Kardex the new enrolment must be the
        ' third.
        Elegir(f, 90275, "INSCRIBIR MATERIA")
        ' Kardex attempts 1 and 2 plus one give 3, though the pre-enrolment said 0.
        Assert.Equal(3, CInt(Ejecutar("SELECT num_oportunidad FROM Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90275", Alumno).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Cambiar_de_grupo_y_dar_de_baja()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        contestador.Grupo = "B01"
        ' Moves 90274 from the full A01 to B01.
        Elegir(f, 90274, "CAMBIAR DE GRUPO")
        Assert.Equal("B01/2", Grupo(90274))
        ' B01 started with no one enrolled, so the change must raise its count from 0 to 1.
        Assert.Equal(1, Ejecutar("SELECT inscritos FROM Grupos WHERE clave_ciclo_escolar = @p0 AND clave_materia = 90274 AND clave_grupo = 'B01'", Ciclo).Rows(0)(0))
        Elegir(f, 90274, "DAR DE BAJA")
        Assert.Equal("", Grupo(90274))
        ' After the drop the button goes back to SIN_DEFINIR, like a subject never taken.
        Assert.Equal(ForAll.EDOMATERIAS.SIN_DEFINIR, Estado(f, 90274))
    End Sub

    <Fact>
    Public Sub Inscribir_por_dias_y_horas_inscribe_las_preinscritas_y_las_dibuja_en_curso()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        contestador.Grupo = "B01"
        ' The map's item is reached through its field and clicked; the FMapaHorario it opens gets
        ' B01 on every row.
        CType(Campo(f, "ts_inscribir_mapa_horario"), ToolStripItem).PerformClick()
        Application.DoEvents()
        ' Only the group is checked here; the state after the slash is left free.
        Assert.StartsWith("B01/", Grupo(90273))
        Assert.Equal(ForAll.EDOMATERIAS.CURSANDO, Estado(f, 90273))
        Assert.Empty(contestador.Avisos)
        ' With nothing pre-enrolled the map says so.
        Ejecutar("DELETE FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0", Alumno)
        ' A fresh map, so the click finds no pre-enrolment at all.
        f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        CType(Campo(f, "ts_inscribir_mapa_horario"), ToolStripItem).PerformClick()
        Application.DoEvents()
        ' Avisos was empty before, so this message must be the only one.
        Assert.Equal({"NO TIENE MATERIAS PRE-INSCRITAS"}, contestador.Avisos)
    End Sub

    <Fact>
    Public Sub Una_alta_pedida_en_el_mapa_la_autoriza_el_personal_en_el_mismo_mapa()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        Elegir(f, 90272, "SOLICITAR ALTA DE MATERIA")
        Assert.Contains("Solicitada como Alta", contestador.Avisos.Single())
        ' A requested addition is stored with group 000 and state SIN_INSCRIBIR, the enum compared
        ' as its number.
        Assert.Equal("000/" & CInt(ForAll.EDO_INSCRIPCION.SIN_INSCRIBIR), Grupo(90272))
        Assert.Equal(ForAll.EDOMATERIAS.PENDIENTE, Estado(f, 90272))
        ' Only authorizing keeps group 000 and moves the state to Aprovada, with the map's user
        ' recorded as the one who authorized.
        Elegir(f, 90272, "Solo AUTORIZAR SOLICITUD")
        Assert.Equal("usuario027", Ejecutar("SELECT autorizo FROM AutorizacionAlumnos WHERE clave_unica = @p0 AND clave_materia_plan = 90272", Alumno).Rows(0)(0))
        Assert.Equal("000/" & CInt(ForAll.EDO_INSCRIPCION.Aprovada), Grupo(90272))
        ' Authorizing also leaves a ListadoSolicitudAutorizaciones window owned by the map.
        Assert.Contains(f.OwnedForms, Function(o) TypeOf o Is ListadoSolicitudAutorizaciones)
    End Sub

    <Fact>
    Public Sub Autorizar_y_aplicar_inscribe_la_alta_y_el_correo_la_lista_con_su_estatus()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        Elegir(f, 90272, "SOLICITAR ALTA DE MATERIA")
        ' One second earlier, so a mail stored within the same second as the start still counts as
        ' new.
        Dim antes = Date.Now.AddSeconds(-1)
        Elegir(f, 90272, "AUTORIZAR Y APLICAR SOLICITUD")
        ' Authorize-and-apply goes straight to INSCRITA, still under group 000.
        Assert.Equal("000/" & CInt(ForAll.EDO_INSCRIPCION.INSCRITA), Grupo(90272))
        ' Exactly one new mail must go to the student, naming the subject and its accepted status.
        Dim correo = Correos(antes).Single(Function(c) c.Contains("ana027@facultad.example"))
        Assert.Contains("PRUEBA027 FISICA", correo)
        Assert.Contains("ACEPTADA", correo)
    End Sub

    ' The mails the SMTP stand-in stored since the time given, their HTML decoded.
    Private Shared Function Correos(desde As Date) As IEnumerable(Of String)
        ' Mails are picked by write time, not by name, so only those stored since desde are read.
        Return IO.Directory.GetFiles("/tmp/escolar-correo", "*.eml").Where(Function(a) IO.File.GetLastWriteTime(a) >= desde).Select(
            Function(a)
                ' Splits at the first blank line, CRLF or LF, into headers and body; the limit of
                ' 2 keeps the body whole.
                Dim partes = IO.File.ReadAllText(a).Split({vbCrLf & vbCrLf, vbLf & vbLf}, 2, StringSplitOptions.None)
                ' The body is read as one base64 block and decoded as UTF-8; the headers stay as
                ' written so the recipient can be searched.
                Return partes(0) & Text.Encoding.UTF8.GetString(Convert.FromBase64String(partes(1).Trim()))
            End Function)
    End Function

    <Fact>
    Public Sub Sin_proceso_el_menu_de_la_materia_abre_la_solicitud_de_autorizacion()
        ' Here the right-click menu is worked through the ToolStrip's own mouse handling instead
        ' of PerformClick.
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.SOLICITUDES)
        Dim boton = CType(f.Controls.Find("90276", True)(0), Button)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(boton, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
        Dim cm = CType(Campo(f, "CM_boton_Der"), ContextMenuStrip)
        ' Item bounds are relative to the menu, so 5 pixels in from the first item's corner lands
        ' inside it.
        Dim centro = New Drawing.Point(cm.Items(0).Bounds.X + 5, cm.Items(0).Bounds.Y + 5)
        For Each evento In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            ' A move with no button comes first so the item is selected, then a left press and
            ' release click it.
            GetType(ToolStrip).GetMethod(evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cm, {New MouseEventArgs(If(evento = "OnMouseMove", MouseButtons.None, MouseButtons.Left), 1, centro.X, centro.Y, 0)})
        Next
        Application.DoEvents()
        ' The click must open FSolicitudAutorizaciones owned by the map, pre-enrolling nothing and
        ' showing no message.
        Assert.Contains(f.OwnedForms, Function(o) TypeOf o Is FSolicitudAutorizaciones)
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90276", Alumno).Rows(0)(0))
        Assert.Empty(contestador.Avisos)
        ' Alta Preinscripción runs the map's group choice for the subject; TESIS has no group open.
        CType(Campo(f.OwnedForms.OfType(Of FSolicitudAutorizaciones)().Single(), "skinChbPreinscripcionAlta"), CheckBox).CheckState = CheckState.Checked
        ' Setting CheckState runs the box's change handler at once, and its group lookup must
        ' report that 90276 has no open group.
        Assert.Equal({"No hay grupos abiertos de la materia"}, contestador.Avisos)
    End Sub

    <Fact>
    Public Sub Tercera_oportunidad_sin_autorizacion_y_sin_calendario()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        Elegir(f, 90275, "PRE-INSCRIBIR MATERIA")
        ' Last, since the refusal for a third attempt without authorization is the latest message.
        Assert.Contains("3RA. VEZ", contestador.Avisos.Last())
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90275", Alumno).Rows(0)(0))
        ' The first map is closed before the map without a calendar is built.
        f.Close()

        ' With no calendar process today the map does not open.
        Ejecutar("DELETE FROM CalendarioProcesos WHERE descripcion = 'PRUEBA027'")
        ' Cleared so First below sees this map's messages only.
        contestador.Avisos.Clear()
        ' Built directly rather than through Abrir, which would insert a calendar row; the process
        ' is passed as "NULO".
        f = New FMapaCurricular(Cadena, "X27", 9027S, 2024S)
        contestador.Abiertas.Add(f)
        f.FMapaCurricular(Alumno.ToString(), "SupervisoresEscolarVisual", "usuario027", "L", "NULO", Ciclo, Periodo, Ciclo, Periodo, ForAll.APLICACION.WIN_INSCRIP, "R"c, False)
        Assert.Contains("No existe calendario de procesos", contestador.Avisos.First())
        ' Without a calendar the map either disposes itself or never becomes visible.
        Assert.True(f.IsDisposed OrElse Not f.Visible)
    End Sub

    <Fact>
    Public Sub El_ultimo_nivel_pide_los_creditos_que_valida_030()
        ' Faculty 015 checks the credits of the last level (3): 20 mandatory less the last level's 4 asks 16.
        Ejecutar("INSERT IGNORE INTO Facultad (id_dependencia, facultad) VALUES ('015', 'FACULTAD PRUEBA 027')")
        ' Moving the career to faculty 015 switches on the last-level credit check.
        Ejecutar("UPDATE Carreras SET id_dependencia = '015' WHERE clave_carrera = 'X27'")
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        Elegir(f, 90276, "PRE-INSCRIBIR MATERIA")
        Assert.Contains("NO cumples los requisitos en cuanto a Créditos", contestador.Avisos.Single())
        ' Only 90271 is passed, 4 credits, against the 16 asked (20 mandatory less the 4 of level
        ' 3).
        Assert.Contains("de 16 obligatorios necesarios", contestador.Avisos.Single())
        f.Close()
        ' With three more subjects passed it may be taken.
        Ejecutar("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, calificacion, numero_oportunidad, estado_materia) VALUES " &
                 "(@p0, 90272, '9026-9027', '01', 'X27', 9027, '8', 1, 'A'), (@p0, 90273, '9026-9027', '01', 'X27', 9027, '8', 1, 'A'), (@p0, 90274, '9026-9027', '01', 'X27', 9027, '8', 1, 'A')", Alumno)
        ' 90271 plus the three subjects passed above give 4 × 4 = 16 credits, which meets the 16
        ' asked.
        f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        Elegir(f, 90276, "PRE-INSCRIBIR MATERIA")
        Assert.Equal(1, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90276", Alumno).Rows(0)(0))
        ' The earlier refusal is still in Avisos, so Single proves the second try showed nothing
        ' new.
        Assert.Single(contestador.Avisos)
    End Sub

    <Fact>
    Public Sub Tercera_oportunidad_autorizada_se_preinscribe()
        ' A council authorization for 90275 in this period is what lets its third attempt be
        ' pre-enrolled.
        Ejecutar("INSERT INTO InscripcionxConsejoTecnico (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, id_tipoCondicional, id_tipo_modalidad, rpe_autoriza) VALUES (@p0, 90275, @p1, @p2, 'X27', 9027, 2024, 3, 4, 1)", Alumno, Ciclo, Periodo)
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        Elegir(f, 90275, "PRE-INSCRIBIR MATERIA")
        Assert.Equal(1, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90275", Alumno).Rows(0)(0))
        Assert.Empty(contestador.Avisos)
    End Sub

    <Fact>
    Public Sub En_reinscripcion_un_clic_muestra_las_calificaciones_y_el_personal_borra_una()
        ' A grades field plus authorization kind, professor and headship rows the deletion dialog
        ' lists; INSERT IGNORE leaves rows that already exist.
        Ejecutar("INSERT INTO CamposCalificacion (clave_carrera, clave_plan_estudios, variable, nombre, tipoExamen) VALUES ('X27', 9027, 'finalOrdinario', 'Ordinario', 1)")
        Ejecutar("INSERT IGNORE INTO TiposAutorizacionMaterias (clave_tipo_autorizacion, nombre) VALUES (9027, 'PRUEBA027')")
        Ejecutar("INSERT IGNORE INTO Profesores (rpe_profesor, nombre) VALUES (9027, 'PRUEBA027')")
        Ejecutar("INSERT IGNORE INTO ProfesoresJefaturas (rpe_profesor, jefatura) VALUES (9027, 'PRUEBA027')")
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.REINSCRIPCION)
        ' Pulsar because the button may not be laid out yet; in REINSCRIPCION the click opens the
        ' grades window.
        Contestador.Pulsar(CType(f.Controls.Find("90275", True)(0), Button))
        ' Several passes let the answers posted for the nested grades and deletion windows and
        ' their message boxes all run.
        For i = 1 To 5 : Application.DoEvents() : Next
        ' The grades window showed both attempts; the first one was deleted from it, backed up, and the one
        ' left renumbered as the first attempt.
        Assert.True(2 = contestador.Calificaciones, String.Join(" | ", contestador.Avisos))
        Dim kardex = Ejecutar("SELECT clave_ciclo_escolar, numero_oportunidad FROM Kardex WHERE clave_unica = @p0 AND clave_materia = 90275", Alumno)
        ' One row is left, the 9026-9027 failure, now numbered as attempt 1.
        Assert.Equal("9026-9027/1", kardex.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & "/" & r(1).ToString()).Single())
        ' The backup holds "4", the grade of the deleted first attempt.
        Assert.Equal("4", Ejecutar("SELECT c.calificacion FROM CalificacionesEliminadas c JOIN DatosCalificacionesEliminadas d ON d.id = c.id WHERE d.clave_unica = @p0", Alumno).Rows(0)(0))
        ' One failure is left, so the button shows REPROBADA instead of RECURSAR.
        Assert.Equal(ForAll.EDOMATERIAS.REPROBADA, Estado(f, 90275))
        Assert.Contains("fueron eliminadas", contestador.Avisos.Single())
    End Sub

    <Fact>
    Public Sub Eliminar_calificaciones_las_borra_con_respaldo()
        Dim dt As New DataTable
        For Each c In {"es_parcial", "clave_tipo_examen", "numero_parcial", "mes", "calificacion", "fecha_acta", "id_tipo_modalidad"}
            ' Grade and record date are text and every other column is Short, matching what the
            ' deletion dialog passes.
            dt.Columns.Add(c, If(c = "calificacion" OrElse c = "fecha_acta", GetType(String), GetType(Short)))
        Next
        ' One final ordinary (exam type 1, no partial, no month) with grade "4", the first failed
        ' attempt.
        dt.Rows.Add(0S, 1S, 0S, 0S, "4", "", 1S)
        Dim elimina As New FElimina_Calificaciones("supervisoresescolarvisual")
        ' Deletes the 9025-9026 attempt without showing the dialog and must report success.
        Assert.True(elimina.Eliminar_VersionDirecta(Alumno.ToString(), "90275", "A01", 2024S, 9027S, "X27", "usuario027", "1", "9025-9026", "01", "1", dt,
                                                   New SqlConnection(Cadena), ""))
        ' The first failure is gone and backed up; the one left is renumbered as the first attempt.
        Dim kardex = Ejecutar("SELECT clave_ciclo_escolar, numero_oportunidad FROM Kardex WHERE clave_unica = @p0 AND clave_materia = 90275", Alumno)
        Assert.Equal("9026-9027/1", kardex.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString() & "/" & r(1).ToString()).Single())
        ' The backup keeps the exam type of a final grade, as the dialog stores it.
        Assert.Equal("4/1/0", Ejecutar("SELECT CONCAT(c.calificacion, '/', c.tipo_examen, '/', c.parcial) FROM CalificacionesEliminadas c JOIN DatosCalificacionesEliminadas d ON d.id = c.id WHERE d.clave_unica = @p0", Alumno).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Salir_guardando_en_la_preinscripcion_registra_la_revision_del_kardex()
        ' Out of a pre-enrolment the exit without saving leaves no record.
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        ' In an enrolment process, leaving without saving must close the map and write no Kardex
        ' review.
        CType(Campo(f, "salir_sin_guardar_ToolStripMenuItem"), ToolStripItem).PerformClick()
        Application.DoEvents()
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosRevisoKardex WHERE clave_unica = @p0", Alumno).Rows(0)(0))

        ' The student leaves a pre-enrolment saving.
        f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION, delAlumno:=True)
        ' The student's own session leaves a pre-enrolment through the saving exit.
        CType(Campo(f, "salir_y_guardarToolStripMenuItem"), ToolStripItem).PerformClick()
        Application.DoEvents()
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        Assert.Equal(1, Ejecutar("SELECT COUNT(*) FROM AlumnosRevisoKardex WHERE clave_unica = @p0 AND clave_ciclo_escolar = @p1", Alumno, Ciclo).Rows(0)(0))
        ' Removed so the last count below starts again from zero.
        Ejecutar("DELETE FROM AlumnosRevisoKardex WHERE clave_unica = @p0", Alumno)

        ' The window's X leaves an unchanged map as it is.
        f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        ' Closing by the window's X raises the map's closing handling; with nothing changed it
        ' asks nothing.
        f.Close()
        Application.DoEvents()
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        ' Cierres counts FormCerrar dialogs, so none was shown.
        Assert.Equal(0, contestador.Cierres)
        ' Where staff pre-enrolled, it asks how to leave: stay, then leave saving, which shows the change.
        f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        ' Staff pre-enrol 90272, a change that makes closing ask how to leave.
        Elegir(f, 90272, "PRE-INSCRIBIR MATERIA")
        ' b_cancelar is a button, pressed directly; the map must stay visible.
        contestador.Salida = "b_cancelar"
        f.Close()
        Application.DoEvents()
        Assert.Equal(1, contestador.Cierres)
        Assert.True(f.Visible)
        ' chb_salir_guardando is a check box, so it is ticked and b_salir pressed.
        contestador.Salida = "chb_salir_guardando"
        f.Close()
        ' Extra passes let the closing, the saving and the summary message all run.
        For i = 1 To 5 : Application.DoEvents() : Next
        Assert.Equal(2, contestador.Cierres)
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        Assert.Equal(1, Ejecutar("SELECT COUNT(*) FROM AlumnosRevisoKardex WHERE clave_unica = @p0 AND clave_ciclo_escolar = @p1", Alumno, Ciclo).Rows(0)(0))
        ' The summary message lists the subject the staff pre-enrolled.
        Assert.Contains("MATERIAS PREINSCRITAS POR EL COORDINADOR", contestador.Avisos.Single())
        Assert.Contains("PRUEBA027 FISICA", contestador.Avisos.Single())
    End Sub

    <Fact>
    Public Sub Una_materia_de_nivel_mayor_al_del_alumno_se_rechaza()
        ' The student reached levels 1 and 2 (034), so he goes to level 3; 90272 is moved to level 4.
        Ejecutar("UPDATE MateriasxPlan SET nivel = 4 WHERE clave_carrera = 'X27' AND clave_materia = 90272")
        ' Two levels reached puts the student on level 3, so a level-4 subject is refused.
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        Elegir(f, 90272, "PRE-INSCRIBIR MATERIA")
        Assert.Contains("NO corresponde a tu NIVEL", contestador.Avisos.Single())
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90272", Alumno).Rows(0)(0))
        ' With the council's authorization it is pre-enrolled.
        Ejecutar("INSERT INTO InscripcionxConsejoTecnico (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, id_tipoCondicional, id_tipo_modalidad, rpe_autoriza) VALUES (@p0, 90272, @p1, @p2, 'X27', 9027, 2024, 4, 4, 1)", Alumno, Ciclo, Periodo)
        ' The same map is used again; the council row inserted after it opened is found at the
        ' click.
        Elegir(f, 90272, "PRE-INSCRIBIR MATERIA")
        Assert.Equal(ForAll.EDOMATERIAS.PRE_INSCRITA, Estado(f, 90272))
    End Sub

    <Fact>
    Public Sub Sin_requisitos_el_personal_puede_registrar_una_revalidacion()
        ' 90272, failed once, requires 90273 (not passed).
        Ejecutar("INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, calificacion, numero_oportunidad, estado_materia) VALUES (@p0, 90272, '9026-9027', '01', 'X27', 9027, '5', 1, 'R')", Alumno)
        Ejecutar("INSERT INTO MateriasRequisito (clave_carrera, clave_plan_estudios, clave_materia, clave_materia_requisito) VALUES ('X27', 9027, 90272, 90273)")
        ' Answering No lists the missing requisites and records nothing.
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        ' A message box gets its "No" button pressed; boxes with no such button are closed.
        contestador.Respuesta = "No"
        Elegir(f, 90272, "PRE-INSCRIBIR MATERIA")
        ' The question about registering an authorization or revalidation comes first; the list of
        ' missing requisites follows.
        Assert.Equal("¿ Desea registrar alguna AUTORIZACIÓN o REVALIDACIÓN ?", contestador.Avisos(0))
        ' The missing requisite is named as 90273's subject.
        Assert.Contains("PRUEBA027 QUIMICA", contestador.Avisos(1))
        ' Still Nothing, since the revalidation dialog never opened.
        Assert.Null(contestador.Revalidaciones)
        ' Answering Yes opens the revalidation dialog: the subject chosen is recorded for the period.
        contestador.Avisos.Clear()
        contestador.Respuesta = "Yes"
        ' The revalidation dialog gets its first subject ticked and authorized.
        Elegir(f, 90272, "PRE-INSCRIBIR MATERIA")
        Assert.NotNull(contestador.Revalidaciones)
        Assert.Equal("Ahora es necesario que PRE-INSCRIBA la materia", contestador.Avisos.Last())
        ' The choice is stored as a revalidation for this period only, and the subject is not yet
        ' pre-enrolled.
        Assert.Equal(1, Ejecutar("SELECT COUNT(*) FROM RevalidacionesTemporales WHERE clave_unica = @p0 AND clave_materia_inscribir = 90272", Alumno).Rows(0)(0))
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90272", Alumno).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Preinscribir_por_revalidacion_registra_la_materia_que_revalida()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        Elegir(f, 90272, "PreInscribir por Revalidación")
        ' With no temporary revalidation the item refuses and records nothing.
        Assert.Contains("no tiene REVALIDACIÓN autorizada", contestador.Avisos.Single())
        ' The seeded pre-enrolment of 90273 is left out of the count.
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia <> 90273", Alumno).Rows(0)(0))
        ' 90277 authorized in place of 90272 for the period: it is recorded under 90272.
        Ejecutar("INSERT INTO RevalidacionesTemporales (clave_unica, clave_ciclo_escolar, periodo, clave_materia_inscribir, clave_materia_revalidada) VALUES (@p0, @p1, @p2, 90272, 90277)", Alumno, Ciclo, Periodo)
        ' Cleared so Single sees only the second try's message.
        contestador.Avisos.Clear()
        Elegir(f, 90272, "PreInscribir por Revalidación")
        ' The message names 90277 as the subject that revalidates 90272.
        Assert.Contains("será revalidada por: " & vbCrLf & vbCrLf & "PRUEBA027 FISICA MODERNA", contestador.Avisos.Single())
        Dim pre = Ejecutar("SELECT clave_materia, clave_materia_revalidacion_normal FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia <> 90273", Alumno)
        ' The row is stored under 90277, with 90272 as the plan subject it stands for.
        Assert.Equal("90277/90272", pre.Rows(0)(0).ToString() & "/" & pre.Rows(0)(1).ToString())
        Assert.Equal(ForAll.EDOMATERIAS.PRE_INSCRITA, Estado(f, 90272))
        ' Its deletion removes the subject recorded under it.
        Elegir(f, 90272, "ELIMINAR PRE-INSCRIPCIÓN")
        ' Deleting the pre-enrolment of 90272 removes the row kept under 90277.
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90277", Alumno).Rows(0)(0))
        Assert.Equal(ForAll.EDOMATERIAS.SIN_DEFINIR, Estado(f, 90272))
    End Sub

    <Fact>
    Public Sub La_materia_preinscrita_por_revalidacion_se_inscribe_con_la_que_revalida()
        ' 90277 pre-enrolled in place of 90272, with a group C01 of its own.
        Ejecutar("INSERT INTO AlumnosPre_Inscripciones (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, autorizada, tipo_modalidad, clave_materia_revalidacion_normal) VALUES (@p0, 90277, @p1, @p2, 'X27', 9027, 2024, 1, 5, 90272)", Alumno, Ciclo, Periodo)
        Ejecutar("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, inscritos) VALUES (@p0, @p1, 90277, 'C01', 1, 30, 0)", Ciclo, Periodo)
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        contestador.Grupo = "C01"
        Elegir(f, 90272, "INSCRIBIR MATERIA")
        ' The chooser lists the groups of 90277, not those of 90272.
        Assert.Equal({"C01"}, contestador.Grupos)
        ' The enrolment is made in 90277 and records 90272 as its plan subject.
        Assert.Equal("90272", Ejecutar("SELECT clave_materia_plan FROM Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90277", Alumno).Rows(0)(0).ToString())
        Assert.Equal(ForAll.EDOMATERIAS.CURSANDO, Estado(f, 90272))
        Assert.Empty(contestador.Avisos)
    End Sub

    <Fact>
    Public Sub El_personal_ve_las_autorizaciones_del_consejo_y_el_correo_condicional_las_lista()
        ' The student pre-enrolled 90275 with the council's authorization (third attempt).
        Ejecutar("INSERT INTO InscripcionxConsejoTecnico (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, id_tipoCondicional, id_tipo_modalidad, rpe_autoriza) VALUES (@p0, 90275, @p1, @p2, 'X27', 9027, 2024, 3, 4, 1)", Alumno, Ciclo, Periodo)
        ' A third-attempt pre-enrolment of 90275 backed by the council row above.
        Ejecutar("INSERT INTO AlumnosPre_Inscripciones (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, num_oportunidad) VALUES (@p0, 90275, @p1, @p2, 'X27', 9027, 2024, 3)", Alumno, Ciclo, Periodo)
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.PREINSCRIPCION)
        ' In PREINSCRIPCION the map owns exactly one FAutorizaciones window, with one row for this
        ' authorization.
        Dim lista = f.OwnedForms.Single(Function(o) TypeOf o Is FAutorizaciones)
        Assert.Equal(1, CType(Campo(lista, "dgvAutorizaciones"), DataGridView).Rows.Count)
        ' The mail button is reached through its field; the FCorreos window it opens has its grid
        ' text kept in Correo.
        Contestador.Pulsar(CType(Campo(f, "bCorreo"), Button))
        Application.DoEvents()
        ' 90275 is the ALGEBRA subject, so its name must appear among the listed mails.
        Assert.Contains("PRUEBA027 ALGEBRA", contestador.Correo)
        ' Not in the enrolment.
        f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        Assert.DoesNotContain(f.OwnedForms, Function(o) TypeOf o Is FAutorizaciones)
    End Sub

    <Fact>
    Public Sub Sin_oportunidad_se_solicitan_altas_y_bajas()
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD)
        ' A passed subject still gets no menu in this process.
        Assert.Empty(Menu(f, 90271))
        Elegir(f, 90272, "SOLICITAR ALTA")
        Assert.Contains("Solicitada como Alta", contestador.Avisos.Single())
        Assert.Equal("000/" & CInt(ForAll.EDO_INSCRIPCION.SIN_INSCRIBIR), Grupo(90272))
        ' A request here goes to Inscripciones only; nothing is pre-enrolled.
        Assert.Equal(0, Ejecutar("SELECT COUNT(*) FROM AlumnosPre_Inscripciones WHERE clave_unica = @p0 AND clave_materia = 90272", Alumno).Rows(0)(0))
        ' Once approved, its baja is requested: back to requested.
        Ejecutar("UPDATE Inscripciones SET edo_inscripcion = @p1 WHERE clave_unica = @p0 AND clave_materia = 90272", Alumno, CInt(ForAll.EDO_INSCRIPCION.Aprovada))
        f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION_MATERIAS_NO_OPORTUNIDAD)
        Elegir(f, 90272, "SOLICITAR BAJA")
        ' Asking for the drop brings the state back to Solicitada.
        Assert.Equal("000/" & CInt(ForAll.EDO_INSCRIPCION.Solicitada), Grupo(90272))
    End Sub

    <Fact>
    Public Sub El_grupo_lleno_se_amplia_para_una_solicitud_autorizada_de_grupo_saturado()
        ' An authorized request of 90273 in A01 (full), not made as a saturated group: refused.
        Ejecutar("INSERT INTO AutorizacionAlumnos (clave_unica, clave_carrera, generacion, clave_plan_estudios, clave_ciclo_escolar, periodo, fecha_autorizacion, autorizo, clave_materia_plan, clave_materia_solicitud, clave_grupo, id_asunto, id_motivo) VALUES (@p0, 'X27', 2024, 9027, @p1, @p2, NOW(), 'jefe', 90273, 90273, 'A01', 4, 1)", Alumno, Ciclo, Periodo)
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.INSCRIPCION)
        contestador.Grupo = "A01"
        ' The authorization without grupo_saturado does not lift the full group's limit.
        Elegir(f, 90273, "INSCRIBIR MATERIA")
        Assert.Contains("LLENO", contestador.Avisos.Single())
        ' Made for the saturated group: the group grows by one and takes the student.
        Ejecutar("UPDATE AutorizacionAlumnos SET grupo_saturado = 1 WHERE clave_unica = @p0", Alumno)
        ' Same map: the flag set after it opened is read at the click.
        Elegir(f, 90273, "INSCRIBIR MATERIA")
        Assert.Equal("A01/2", Grupo(90273))
        ' "2/2": capacity went from 1 to 2 and enrolled from 1 to 2.
        Assert.Equal("2/2", Ejecutar("SELECT CONCAT(cupo, '/', inscritos) FROM Grupos WHERE clave_ciclo_escolar = @p0 AND clave_materia = 90273 AND clave_grupo = 'A01'", Ciclo).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Insertar_en_kardex_guarda_la_calificacion_y_toma_letras_solo_si_la_materia_las_acepta()
        ' Two grade fields: ordinary final as exam type 1, regularization as type 4.
        Ejecutar("INSERT INTO CamposCalificacion (clave_carrera, clave_plan_estudios, variable, nombre, tipoExamen) VALUES ('X27', 9027, 'finalOrdinario', 'Ordinario', 1), ('X27', 9027, 'finalRegularizacion', 'Regularización', 4)")
        Ejecutar("UPDATE Materias SET acepta_literales = 1 WHERE clave_materia = 90275")
        ' With a grade set, the contestador opens "Insertar en Kardex" in the grades window
        ' instead of deleting grades.
        contestador.Calificacion = "AC"
        Dim f = Abrir(ForAll.PROCESO_CALENDARIO.REINSCRIPCION)
        Contestador.Pulsar(CType(f.Controls.Find("90275", True)(0), Button))
        For i = 1 To 5 : Application.DoEvents() : Next
        ' One pass through the insert path, with no message shown.
        Assert.Equal(1, contestador.Kardex)
        Assert.Empty(contestador.Avisos)
        ' After two failed ordinaries, 017 records it as the first regularization (type 4); AC passes.
        Assert.Equal("4/1/AC/A", Ejecutar("SELECT CONCAT(clave_tipo_examen, '/', numero_oportunidad, '/', calificacion, '/', estado_materia) FROM Kardex WHERE clave_unica = @p0 AND clave_materia = 90275 AND clave_ciclo_escolar = @p1", Alumno, Ciclo).Rows.Cast(Of DataRow).Single()(0))
        ' A passed regularization turns the button to APROBADA_1.
        Assert.Equal(ForAll.EDOMATERIAS.APROBADA_1, Estado(f, 90275))
        Ejecutar("UPDATE Materias SET acepta_literales = 0 WHERE clave_materia = 90275")
        f = Abrir(ForAll.PROCESO_CALENDARIO.REINSCRIPCION)
        Contestador.Pulsar(CType(f.Controls.Find("90275", True)(0), Button))
        For i = 1 To 5 : Application.DoEvents() : Next
        Assert.Equal(2, contestador.Kardex)
        ' The same letter grade is refused once the subject no longer accepts letters.
        Assert.Equal({"La materia no acepta calificaciones con letra"}, contestador.Avisos)
    End Sub
End Class

' Answers the dialogs the map opens, as a user would: message boxes are closed (text kept in Avisos);
' FGrupos gets Grupo chosen (its list kept in Grupos); FMapaHorario gets Grupo for every subject and
' enrols; the grades window (its rows counted in Calificaciones) deletes its first row's grades, and the
' deletion dialog its ordinary final; FormCerrar gets the box or button named by Salida; the
' authorization dialog is accepted; the conditional-mail window's grid text is kept in Correo and it is
' closed; a question is answered with the button named by Respuesta; the revalidation dialog gets its first
' subject (those offered kept in Revalidaciones) and authorizes; with Calificacion the grades window opens
' "Insertar en Kardex" (counted in Kardex), where that grade is typed and accepted.
Friend Class Contestador
    Implements IDisposable

    ''' <summary>
    ''' The text of every message box, in the order shown.
    ''' </summary>
    Public ReadOnly Avisos As New List(Of String)
    ''' <summary>
    ''' Windows to dispose at the end, whether or not they are still open.
    ''' </summary>
    Public ReadOnly Abiertas As New List(Of Form)
    ''' <summary>
    ''' The group selected in FGrupos and written into every FMapaHorario row.
    ''' </summary>
    Public Grupo As String = ""
    Public Grupos As String()
    Public Calificaciones As Integer
    ''' <summary>
    ''' Defaults to leaving while saving, so a closing question never leaves the map open.
    ''' </summary>
    Public Salida As String = "chb_salir_guardando"
    Public Cierres As Integer
    Public Correo As String = ""
    Public Respuesta As String = ""
    Public Revalidaciones As String()
    Public Calificacion As String = ""
    Public Kardex As Integer
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it answers only while messages are pumped:
    ''' modal loops, DoEvents, Application.Run.
    ''' </summary>
    Private ReadOnly reloj As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Windows already answered; none is answered twice.
    ''' </summary>
    Private ReadOnly vistas As New HashSet(Of Form)
    ''' <summary>
    ''' Windows seen on one tick and waiting for the next.
    ''' </summary>
    Private ReadOnly esperando As New HashSet(Of Form)

    Public Sub New()
        AddHandler reloj.Tick, AddressOf Contestar
        reloj.Start()
    End Sub

    Private Shared Function Hallar(Of T As Control)(f As Form, nombre As String) As T
        Return CType(f.Controls.Find(nombre, True)(0), T)
    End Function

    ' The button's click as the user's (PerformClick does nothing on a button not yet laid out).
    Public Shared Sub Pulsar(b As Button)
        ' OnClick raises Click directly, so the handler runs inside this call.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    Private Sub Contestar(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            ' Hidden windows and windows already answered are skipped.
            If Not f.Visible OrElse vistas.Contains(f) Then Continue For
            ' A window is answered on the tick after the one that first saw it (once loaded), and
            ' outside this tick, so the message boxes its answer opens are answered too.
            If Not esperando.Remove(f) Then
                esperando.Add(f)
                Continue For
            End If
            ' Marked before answering, so a tick that runs while the answer sits in a modal loop
            ' does not answer the same window again.
            vistas.Add(f)
            f.BeginInvoke(New Action(Sub() Responder(f)))
        Next
    End Sub

    ''' <summary>
    ''' Windows are told apart by type name alone; a type not listed is left open.
    ''' </summary>
    Private Sub Responder(f As Form)
        Select Case f.GetType().Name
            Case "MessageBoxForm"
                ' The text is read from the box's private msgbox_text field before it is closed.
                Avisos.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim boton = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = Respuesta)
                ' When no button carries Respuesta's text, the box is closed instead.
                If boton IsNot Nothing Then Pulsar(boton) Else f.Close()
            Case "FInsertaKardexDirecto"
                ' Each entry is "field:value", split at the colon: school year 9027-9028, period
                ' 01 and the grade held in Calificacion.
                For Each campo In {"tbCiclo:9027-9028", "tbPeriodo:01", "tbCalificacion:" & Calificacion}
                    CType(f.GetType().GetField(campo.Split(":"c)(0), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), TextBox).Text = campo.Split(":"c)(1)
                Next
                Pulsar(CType(f.GetType().GetField("bAceptar", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button))
                ' A refused grade leaves the window open, so it is closed here.
                If f.Visible Then f.Close()
            Case "FRevalidacionesVarias"
                Dim lista = CType(f.GetType().GetField("lista", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), CheckedListBox)
                ' Every subject offered is kept before the first one is ticked.
                Revalidaciones = lista.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
                lista.SetItemChecked(0, True)
                Pulsar(CType(f.GetType().GetField("bAutorizar", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button))
            Case "FGrupos"
                Grupos = Hallar(Of ComboBox)(f, "ComboBox1").Items.Cast(Of Object)().Select(Function(g) g.ToString()).ToArray()
                ' Selecting an item missing from the list leaves the selection unchanged.
                Hallar(Of ComboBox)(f, "ComboBox1").SelectedItem = Grupo
                Pulsar(Hallar(Of Button)(f, "Button1"))
            Case "FMapaHorario"
                Dim dgv = CType(f.GetType().GetField("dgvMaterias", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DataGridView)
                For Each r As DataGridViewRow In dgv.Rows
                    ' The same group is written for every subject in the timetable.
                    r.Cells("clave_grupo").Value = Grupo
                Next
                Pulsar(CType(f.GetType().GetField("bInscribir", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button))
            Case "FMatxCalif"
                If Calificacion <> "" Then
                    Kardex += 1
                    ' Counts the pass and opens the insert window, which the FInsertaKardexDirecto
                    ' case then answers.
                    Hallar(Of MenuStrip)(f, "MenuStrip1").Items.Find("InsertarEnKardexToolStripMenuItem1", True)(0).PerformClick()
                    Exit Select
                End If
                ' The first row's grades are deleted through the window's menu.
                Dim dgv = Hallar(Of DataGridView)(f, "DGVCalificaciones")
                ' The number of grade rows, two for 90275 before any deletion.
                Calificaciones = dgv.Rows.Count
                ' The first visible cell of the first row, since a DataGridView cannot make a
                ' hidden cell current; the delete item acts on that row.
                dgv.CurrentCell = dgv.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                Hallar(Of MenuStrip)(f, "MenuStrip1").Items.Find("EliminarCalificacionesToolStripMenuItem1", True)(0).PerformClick()
            Case "FElimina_Calificaciones"
                ' Ticks the ordinary final and picks the second entry in each combo before
                ' deleting.
                Hallar(Of CheckBox)(f, "chb_ordinario").Checked = True
                Hallar(Of ComboBox)(f, "cb_autorizacion").SelectedIndex = 1
                Hallar(Of ComboBox)(f, "cb_profesor_autoriza").SelectedIndex = 1
                Pulsar(Hallar(Of Button)(f, "b_eliminar"))
            Case "FormCerrar"
                ' Counts every closing question, whichever way it is answered.
                Cierres += 1
                Dim c = f.Controls.Find(Salida, True)(0)
                If TypeOf c Is CheckBox Then
                    CType(c, CheckBox).CheckState = CheckState.Checked
                    Pulsar(Hallar(Of Button)(f, "b_salir"))
                Else
                    Pulsar(CType(c, Button))
                End If
            Case "FAutorizaciondeSolicitudesAutorizacionAlumnos"
                Pulsar(CType(f.GetType().GetField("bAutorizar", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button))
            Case "FCorreos"
                Dim dgv = Hallar(Of DataGridView)(f, "dgvCorreos")
                ' Every cell of every row joined by spaces, with empty cells as empty text.
                Correo = String.Join(" ", dgv.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Select(Function(c) CStr(If(c.Value, "").ToString())))
                f.Close()
        End Select
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so nothing is answered while the windows are disposed.
        reloj.Dispose()
        For Each f In Abiertas
            If Not f.IsDisposed Then f.Dispose()
        Next
    End Sub
End Class
