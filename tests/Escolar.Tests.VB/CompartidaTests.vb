Imports System.Data.SqlClient
Imports System.IO
Imports Calcular_Ciclo_Periodo
Imports Compartida

' Compartida.ForAll: the enrolment rules of the curricular map (027) on rows each test inserts
' through the SQL Server stand-in (db/Compartida.sql), and the list rules they rest on.
Public Class CompartidaTests

    ''' <summary>
    ''' Shared with the forms and helpers so that each call reads the rows the test inserts.
    ''' </summary>
    Private Shared ReadOnly Cadena As String = Conexion
    Private Const Alumno As String = "9902701"
    Private Const Carrera As String = "T27"
    Private Const Plan As Short = 2030
    Private Const Gen As Short = 2028
    ''' <summary>
    ''' Regresa_lMateriasINSCRITAS reads only rows of this cycle and period, which is why the row
    ''' inserted under another cycle is left out.
    ''' </summary>
    Private ReadOnly Ciclo As New CicloEscolar With {.Ciclo = "2030-2031", .Periodo = "S1"}

    Private Shared Sub Ejecuta(sql As String, ParamArray valores() As Object)
        Using con As New SqlConnection(Cadena), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Builds a single plan table and returns its rows. Callers reach the table through (0).Table,
    ''' so at least one key is needed.
    ''' </summary>
    Private Shared Function Plan_Materias(ParamArray claves() As Integer) As ArrayList
        Dim dt As New DataTable
        dt.Columns.Add("clave_materia", GetType(Integer))
        dt.Columns.Add("nombre", GetType(String))
        dt.Columns.Add("clave_tipo", GetType(Short))
        dt.Columns.Add("nivel", GetType(Short))
        Dim lista As New ArrayList
        For Each c In claves
            ' The type is 6 for keys ending in 6 and 1 otherwise, and the level is the last digit.
            ' So 9916 gives type 6 and level 6, and 9925 gives type 1 and level 5.
            lista.Add(dt.Rows.Add(c, "MATERIA " & c, If(c Mod 10 = 6, 6S, 1S), CShort(c Mod 10)))
        Next
        Return lista
    End Function

    <Fact>
    Public Sub Regresa_lMateriasINSCRITAS_lee_las_inscritas_y_sus_revalidaciones()
        ' Cleared first so that reruns do not find the previous run's enrolments.
        Ejecuta("DELETE FROM Inscripciones WHERE clave_unica = @p0", Alumno)
        ' In this statement @p3 is the attempt, @p4 the modality, @p5 the plan subject and @p6 the
        ' enrolment state.
        Dim ins = "INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios, generacion, num_oportunidad, nivel_materia, tipo_modalidad, clave_materia_plan, edo_inscripcion) VALUES (@p0, '2030-2031', 'S1', @p1, @p2, 'T27', 2030, 2028, @p3, 2, @p4, @p5, @p6)"
        Ejecuta(ins, Alumno, 9911, "001", 1, 1, DBNull.Value, DBNull.Value)          ' normal, state by default
        Ejecuta(ins, Alumno, 9912, "002", 2, 6, 9922, 3)                           ' stands for plan subject 9922, requested
        Ejecuta(ins, Alumno, 9913, "003", 1, 5, DBNull.Value, 2)                   ' outside the plan: revalidates 9923
        Ejecuta(ins.Replace("'2030-2031'", "'2029-2030'"), Alumno, 9914, "004", 1, 1, DBNull.Value, 2) ' other period

        ' A plan table holding 9911, 9922 and 9923, the plan subjects the enrolments should map
        ' to.
        Dim planDt = CType(Plan_Materias(9911, 9922, 9923)(0), DataRow).Table
        ' States that 9913 revalidates plan subject 9923 in plan Plan.
        Dim revalidadas As New ArrayList From {New ForAll.MAT_REVALIDADAA("9913", "9923", Plan, 1, False)}
        Dim encontradas As ArrayList = Nothing
        Dim err As String = ""
        Using con As New SqlConnection(Cadena)
            ' The results follow the inserted subjects: 9911 maps to itself, 9912 to 9922 through
            ' clave_materia_plan, and 9913 to 9923 through revalidadas.
            Dim lista = New ForAll().Regresa_lMateriasINSCRITAS(con, Carrera, Plan, Ciclo, Ciclo, Gen, Alumno, Plan, Nothing, Nothing, planDt, encontradas, err,
                                                                 revalidadas, ForAll.PROCESO_REALIZAR.INSCRIBIR, Nothing, Nothing, Nothing, False)
            Assert.Equal("", err)
            Dim m = lista.Cast(Of ForAll.MAT_INSCRITAA).ToList()
            Assert.Equal({"9911", "9922", "9923"}, m.Select(Function(x) x.RegresaMateriaPlanEstudio).ToArray())
            Assert.Equal({"9911", "9912", "9913"}, m.Select(Function(x) x.RegresaMateriaRevalidada).ToArray())
            Assert.Equal(ForAll.EDO_INSCRIPCION.INSCRITA, m(0).Regresa_Edo_Inscripcion)
            Assert.Equal(ForAll.EDO_INSCRIPCION.Solicitada, m(1).Regresa_Edo_Inscripcion)
            Assert.Equal(2S, m(1).Regresa_Oportunidad)
            Assert.Equal("002", m(1).Regresa_Clave_Grupo)
            Dim rev = encontradas.Cast(Of ForAll.MAT_REV_USADAA).ToList()
            ' Only the two enrolments that stand for another plan subject are reported as
            ' revalidations used; 9911 is not among them.
            Assert.Equal({"9912>9922", "9913>9923"}, rev.Select(Function(r) r.Clave & ">" & r.CLaveRevalidada).ToArray())
            Assert.True(rev.All(Function(r) r.Estado = ForAll.EDOMATERIAS.INSCRITA_REVALIDADA))

            ' A failure keeps the list the caller had and reports the reason.
            Dim anterior As New ArrayList
            err = ""
            ' With a non-numeric student key the read fails: err is set, and the very list passed
            ' in, anterior, comes back.
            Assert.Same(anterior, New ForAll().Regresa_lMateriasINSCRITAS(con, Carrera, Plan, Ciclo, Ciclo, Gen, "no-es-clave", Plan, Nothing, Nothing, planDt, encontradas, err,
                                                                          revalidadas, ForAll.PROCESO_REALIZAR.INSCRIBIR, Nothing, anterior, Nothing, False))
            Assert.NotEqual("", err)
        End Using
    End Sub

    <Fact>
    Public Sub Consulta_Pago_inscripcion_BD_vacio_solo_con_pago_del_periodo()
        Ejecuta("DELETE FROM PagosInscripcion WHERE clave_unica = @p0", Alumno)
        ' There is only one payment row, for S1. The expected result is empty text for S1 and some
        ' message for S2.
        Ejecuta("INSERT INTO PagosInscripcion (clave_unica, clave_ciclo_escolar, periodo, numero_pago, fecha_pago) VALUES (@p0, '2030-2031', 'S1', 'P-77', '2030-08-01')", Alumno)
        Using con As New SqlConnection(Cadena)
            Dim f As New ForAll
            Assert.Equal("", f.Consulta_Pago_inscripcion_BD(Alumno, "2030-2031", "S1", con))
            Assert.NotEqual("", f.Consulta_Pago_inscripcion_BD(Alumno, "2030-2031", "S2", con))
        End Using
    End Sub

    <Fact>
    Public Sub RetornaProcesoCalendarioActual_y_tramite_de_una_fecha()
        ' Deletes only the rows dated from the test's far-future range, leaving the rest of the
        ' calendar untouched.
        Ejecuta("DELETE FROM CalendarioProcesos WHERE fecha_inicio >= '2040-01-01'")
        ' Process 7 runs inside process 18's span. Process 18 ends at the last second of its final
        ' day, so that whole day counts.
        Ejecuta("INSERT INTO CalendarioProcesos (id_proceso, fecha_inicio, fecha_fin, descripcion) VALUES (18, '2040-03-01', '2040-03-15 23:59:59', 'Solicitudes')")
        Ejecuta("INSERT INTO CalendarioProcesos (id_proceso, fecha_inicio, fecha_fin, descripcion) VALUES (7, '2040-03-10', '2040-03-12', 'Altas')")
        Using con As New SqlConnection(Cadena)
            Dim f As New ForAll
            ' A day inside only 18's span gives 18, a day inside both spans gives 7, and a day
            ' after both gives NULO.
            Assert.Equal(18, CInt(f.RetornaProcesoCalendarioActual(con, #3/5/2040#)))
            Assert.Equal(7, CInt(f.RetornaProcesoCalendarioActual(con, #3/11/2040#)))
            Dim ninguno = f.RetornaProcesoCalendarioActual(con, #3/20/2040#)
            Assert.Equal(ForAll.PROCESO_CALENDARIO.NULO, ninguno)
            ' 18 maps to ORDINARIO and NULO maps to EXTEMPORANEO.
            Assert.Equal(ForAll.LOGTRAMITE.ORDINARIO, f.RetornaLogTramite(CType(18, ForAll.PROCESO_CALENDARIO)))
            Assert.Equal(ForAll.LOGTRAMITE.EXTEMPORANEO, f.RetornaLogTramite(ninguno))
        End Using
    End Sub

    <Fact>
    Public Sub Autorizaciones_del_consejo_y_revalidaciones_autorizadas()
        Ejecuta("DELETE FROM InscripcionxConsejoTecnico WHERE clave_unica = @p0", Alumno)
        Ejecuta("DELETE FROM RevalidacionesTemporales WHERE clave_unica = @p0", Alumno)
        ' A council authorization for 9931 that names authorizer 4321 and recourse subject 9932;
        ' the temporary revalidation below lets 9933 stand for 9944.
        Ejecuta("INSERT INTO InscripcionxConsejoTecnico (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion, id_tipoCondicional, id_tipo_modalidad, rpe_autoriza, clave_materia_recursar) VALUES (@p0, 9931, '2030-2031', 'S1', 'T27', 2030, 2028, 3, 1, 4321, 9932)", Alumno)
        Ejecuta("INSERT INTO RevalidacionesTemporales (clave_unica, clave_ciclo_escolar, periodo, clave_materia_inscribir, clave_materia_revalidada) VALUES (@p0, '2030-2031', 'S1', 9933, 9944)", Alumno)
        Dim materias = Plan_Materias(9931, 9933)
        Using con As New SqlConnection(Cadena)
            Dim f As New ForAll
            ' Council authorization: modality, who authorized, and the request for the council list.
            Dim modalidad = ForAll.TIPO_MODALIDAD_PRE.NINGUNO, err = "", rpe = ""
            Dim local As New ArrayList
            ' Fills modalidad, err and rpe, and appends the authorization found to local.
            f.Existe_Autorizacion_Revalidacion(con, Ciclo, Carrera, Plan, Gen, Alumno, "9931", modalidad, err, local, materias, rpe)
            Assert.Equal("", err)
            Assert.Equal(ForAll.TIPO_MODALIDAD_PRE.REINICIO, modalidad)
            Assert.Equal("4321", rpe)
            Dim aut As ForAll.INSCRIPCIONXCONSEJO = local(0)
            Assert.Equal(ForAll.TIPOSCONDICION.REGLAMENTO_INSCRIP, aut.RegresaTipoCondicion)
            Assert.Equal("9932", aut.Regresa_claveMateriaRev)
            Assert.True(aut.RegresaId > 0)
            Dim consejo As ArrayList = Nothing
            ' consejo starts as Nothing. It receives new objects carrying the same ids, as the
            ' NotSame and id checks show.
            f.Insertar_lInscripcionxConsejoLocal_Insertar_lInscripcionxConsejo(consejo, local)
            Assert.NotSame(aut, consejo(0))
            Assert.Equal(aut.RegresaId, CType(consejo(0), ForAll.INSCRIPCIONXCONSEJO).RegresaId)
            ' None for another subject: nothing changes.
            modalidad = ForAll.TIPO_MODALIDAD_PRE.NORMAL
            f.Existe_Autorizacion_Revalidacion(con, Ciclo, Carrera, Plan, Gen, Alumno, "9933", modalidad, err, local, materias, rpe)
            Assert.Equal(ForAll.TIPO_MODALIDAD_PRE.NORMAL, modalidad)
            ' local still holds only the first authorization.
            Assert.Equal(1, local.Count)

            ' Revalidation authorized for the period.
            Dim encontro As Boolean, tercera As Boolean, noModificar As Boolean
            ' The subject is found in RevalidacionesTemporales. The returned entry has Clave 9944,
            ' CLaveRevalidada 9933 and state REVALIDADA_AUTORIZADA, and modalidad becomes
            ' REVALIDACION.
            Dim lista = f.Busca_Materia_Autorizada("9933", "", encontro, modalidad, True, tercera, Ciclo, Carrera, 1, Nothing, Plan, Gen, Plan, False, noModificar, "",
                                                   Nothing, Alumno, err, Nothing, Nothing, materias, "015", 1, 1, con, local, "S"c, 0)
            Assert.True(encontro)
            Assert.Equal(ForAll.TIPO_MODALIDAD_PRE.REVALIDACION, modalidad)
            Dim rev As ForAll.MAT_REV_USADAA = lista(0)
            Assert.Equal("9944", rev.Clave)
            Assert.Equal("9933", rev.CLaveRevalidada)
            Assert.Equal(ForAll.EDOMATERIAS.REVALIDADA_AUTORIZADA, rev.Estado)
            ' lista is passed back in with a subject that has no temporary revalidation: encontro
            ' is False and lista keeps its single entry.
            f.Busca_Materia_Autorizada("9931", "", encontro, modalidad, True, tercera, Ciclo, Carrera, 1, Nothing, Plan, Gen, Plan, False, noModificar, "",
                                       Nothing, Alumno, err, lista, Nothing, materias, "015", 1, 1, con, local, "S"c, 0)
            Assert.False(encontro)
            Assert.Equal(1, lista.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Inicia_Calculo_Numero_Oportunidad_cuenta_reprobadas_del_kardex()
        Ejecuta("DELETE FROM Kardex WHERE clave_unica = @p0", Alumno)
        ' In this statement @p2 is the cycle, @p3 the state and @p4 the grade.
        Dim k = "INSERT INTO Kardex (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, estado_materia, calificacion) VALUES (@p0, @p1, @p2, 'S1', 'T27', 2030, @p3, @p4)"
        Ejecuta(k, Alumno, 9951, "2028-2029", "A", "8")
        Ejecuta(k, Alumno, 9952, "2028-2029", "R", "5")
        Ejecuta(k, Alumno, 9953, "2028-2029", "R", "SD")
        Ejecuta(k, Alumno, 9953, "2029-2030", "R", "4")
        Using con As New SqlConnection(Cadena)
            Dim f As New ForAll
            ' A subject only passed (9951) gives 1, and one failed once (9952) gives 2. 9953,
            ' failed twice with one SD, gives -1, and the student key "x" gives -2.
            Assert.Equal(1, f.Inicia_Calculo_Numero_Oportunidad(Alumno, "9951", Carrera, Plan, Gen, con))
            Assert.Equal(2, f.Inicia_Calculo_Numero_Oportunidad(Alumno, "9952", Carrera, Plan, Gen, con))
            Assert.Equal(-1, f.Inicia_Calculo_Numero_Oportunidad(Alumno, "9953", Carrera, Plan, Gen, con))
            Assert.Equal(-2, f.Inicia_Calculo_Numero_Oportunidad("x", "9953", Carrera, Plan, Gen, con))
        End Using
    End Sub

    <Fact>
    Public Sub Solicitudes_sobrecupo_ordenado_y_datos_para_el_correo()
        Ejecuta("DELETE FROM AutorizacionAlumnos WHERE clave_unica IN (@p0, 9902702)", Alumno)
        Ejecuta("DELETE FROM Materias WHERE clave_materia IN (9961, 9962)")
        Ejecuta("INSERT INTO Materias (clave_materia, nombre) VALUES (9961, 'PLAN 9961'), (9962, 'SOLICITADA 9962')")
        ' In this statement @p1 is the authorization date and @p2 is grupo_saturado.
        Dim a = "INSERT INTO AutorizacionAlumnos (clave_unica, clave_carrera, generacion, clave_plan_estudios, clave_ciclo_escolar, periodo, fecha_autorizacion, clave_materia_plan, clave_materia_solicitud, clave_grupo, grupo_saturado, id_asunto, id_motivo) VALUES (@p0, 'T27', 2028, 2030, '2030-2031', 'S1', @p1, 9961, 9962, '005', @p2, 1, 2)"
        ' Alumno's saturated request is the latest one. 9902702 has an earlier saturated request
        ' and a later unsaturated one.
        Ejecuta(a, Alumno, #8/3/2030#, 1)
        Ejecuta(a, 9902702, #8/1/2030#, 1)
        Ejecuta(a, 9902702, #8/2/2030#, 0)
        Using con As New SqlConnection(Cadena)
            Dim f As New ForAll
            Dim msg = ""
            ' Orders the saturated requests for subject 9962, group 005, by date: 9902702's
            ' earlier request gets 1 and Alumno's gets 2.
            f.Ordena_Sobrecupo_AutorizacionAlumnos_DB("9962", "005", "2030-2031", "S1", con, msg)
            Assert.Equal("", msg)
            Dim orden As New DataTable
            ' Reads back only saturated rows, so the unsaturated request does not enter the check.
            Using da As New SqlDataAdapter("SELECT clave_unica, orden_sobrecupo FROM AutorizacionAlumnos WHERE clave_materia_solicitud = 9962 AND grupo_saturado = 1 ORDER BY orden_sobrecupo", con)
                da.Fill(orden)
            End Using
            ' CDec turns the key into Decimal whatever numeric type the driver returns, so both
            ' sides compare as Decimal.
            Assert.Equal({9902702D, CDec(Alumno)}, orden.Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray())
            Assert.Equal({1, 2}, orden.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(1))).ToArray())

            Dim err = ""
            Dim ds = f.Consulta_Datos_AutorizacionAlumnos_BD2(Alumno, Carrera, Gen, Plan, "2030-2031", "S1", con, err, True)
            Assert.Equal("", err)
            ' The result has seven tables; the test checks that table 0 carries both subject names
            ' and that table 3 starts with plan subject 9961.
            Assert.Equal(7, ds.Tables.Count)
            Assert.Equal("PLAN 9961", ds.Tables(0).Rows(0)("materia"))
            Assert.Equal("SOLICITADA 9962", ds.Tables(0).Rows(0)("materia_solicitud"))
            Assert.Equal(9961, CInt(ds.Tables(3).Rows(0)(0)))
        End Using
    End Sub

    <Fact>
    Public Sub Envia_CorreoHTML_entrega_al_servidor_smtp()
        ' The receiving SMTP server is expected to write each message as an .eml file into this
        ' folder.
        Dim carpeta = "/tmp/escolar-correo"
        ' A new GUID in the subject picks out this run's message among older files.
        Dim asunto = "Materias condicionadas " & Guid.NewGuid().ToString("N")
        Dim err = ""
        Assert.True(New ForAll().Envia_CorreoHTML(asunto, "<b>9961</b>", err, "alumno@facultad.example", ""), err)
        Dim recibido = Directory.GetFiles(carpeta, "*.eml").Select(Function(p) File.ReadAllText(p)).FirstOrDefault(Function(t) t.Contains(asunto))
        Assert.NotNull(recibido)
        Assert.Contains("alumno@facultad.example", recibido)
        Assert.Contains("text/html", recibido)
        ' An address the server can't take: False with the reason.
        Assert.False(New ForAll().Envia_CorreoHTML(asunto, "x", err, "no es correo", ""))
        Assert.NotEqual("", err)
    End Sub

    <Fact>
    Public Sub Listas_de_preinscritas_inscritas_y_bajas()
        Dim f As New ForAll
        ' 9971 is pre-enrolled standing for plan subject 9981 by equivalence, with attempt 2. 9972
        ' has plan subject -1, so it stands for itself.
        Dim pre As New ArrayList From {New ForAll.MAT_PRE_INSCRITAA("9971", "9981", ForAll.TIPO_MODALIDAD_PRE.EQUIVALENCIA, 1, 2, 0, 1),
                                       New ForAll.MAT_PRE_INSCRITAA("9972", "-1", ForAll.TIPO_MODALIDAD_PRE.NORMAL, 0, 1, 0, 5)}
        ' Esta_PreInscrita finds 9981 through the plan subject. Esta_PreInscrita_Revalidando
        ' matches a taken key only when it stands for another subject, so 9972 with -1 gives
        ' False.
        Assert.True(f.Esta_PreInscrita("9981", pre))
        Assert.False(f.Esta_PreInscrita("9999", pre))
        Assert.True(f.Esta_PreInscrita_Revalidando("9971", pre))
        Assert.False(f.Esta_PreInscrita_Revalidando("9972", pre))

        ' Enrolling takes the pre-enrolment's plan subject, modality and attempt; once only.
        Dim ins As ArrayList = Nothing
        ' ins starts as Nothing and is created by this call; group 010 is passed only here.
        f.Inserta_materia_lMaterias_Inscritas("9971", ins, pre, ForAll.TIPOS_PROCESOS.INSCRIBIR, Nothing, "", "010")
        ' Passing the same subject again adds nothing, which is why Count ends at 2.
        f.Inserta_materia_lMaterias_Inscritas("9971", ins, pre, ForAll.TIPOS_PROCESOS.INSCRIBIR, Nothing)
        ' SOLICITAR_ALTA records the subject as Solicitada rather than INSCRITA.
        f.Inserta_materia_lMaterias_Inscritas("9972", ins, pre, ForAll.TIPOS_PROCESOS.SOLICITAR_ALTA, Nothing)
        Assert.Equal(2, ins.Count)
        Dim m As ForAll.MAT_INSCRITAA = ins(0)
        Assert.Equal("9981", m.RegresaMateriaPlanEstudio)
        Assert.Equal(CInt(ForAll.TIPO_MODALIDAD_PRE.EQUIVALENCIA), m.RegresaTipoModalidad)
        Assert.Equal(2S, m.Regresa_Oportunidad)
        Assert.Equal("010", m.Regresa_Clave_Grupo)
        Assert.Equal(ForAll.EDO_INSCRIPCION.INSCRITA, m.Regresa_Edo_Inscripcion)
        Assert.Equal("9972", CType(ins(1), ForAll.MAT_INSCRITAA).RegresaMateriaPlanEstudio)
        Assert.Equal(ForAll.EDO_INSCRIPCION.Solicitada, CType(ins(1), ForAll.MAT_INSCRITAA).Regresa_Edo_Inscripcion)

        ' Enrolling and dropping carry the revalidation found along; the list is emptied before a reload.
        Dim rev As New ArrayList From {New ForAll.MAT_REV_USADAA("9971", "9981", ForAll.EDOMATERIAS.LISTA_DE_ESPERA, 2030, 1, False)}
        ' The waiting revalidation of 9971 becomes INSCRITA_REVALIDADA because 9971 is now
        ' enrolled.
        rev = f.Actualiza_Edo_lMateriasRevalidadasEncontradas_de_MateriasInscritas(rev, ins)
        Assert.Equal(ForAll.EDOMATERIAS.INSCRITA_REVALIDADA, CType(rev(0), ForAll.MAT_REV_USADAA).Estado)
        ' A drop cancels both the enrolment and the revalidation tied to it.
        ins = f.Cambiar_Edo_Inscripcion_List_Mat_Inscritas(ins, "9971", ForAll.TIPOS_PROCESOS.BAJA, "", rev)
        Assert.Equal(ForAll.EDO_INSCRIPCION.CANCELADA, CType(ins(0), ForAll.MAT_INSCRITAA).Regresa_Edo_Inscripcion)
        Assert.Equal(ForAll.EDOMATERIAS.CANCELADA, CType(rev(0), ForAll.MAT_REV_USADAA).Estado)
        ' Empties the list and returns the same instance.
        Assert.Same(ins, f.Elimina_lMaterias_Inscritas(ins))
        Assert.Equal(0, ins.Count)

        ' Fields filled later from the pre-enrolment; an elective option keeps the elective type.
        Dim sinDatos As New ArrayList From {New ForAll.MAT_INSCRITAA("9972", 0, "9972", 0, 3, 0, ForAll.EDO_INSCRIPCION.INSCRITA, "", "001", 1)}
        Dim opciones As New ArrayList From {New ForAll.ELECTIVASXDPTO With {.clave_carrera = Carrera, .clave_materia = "9972", .clave_departamento = 4}}
        Dim act As ForAll.MAT_INSCRITAA = f.Actualiza_Campos_list_matinscritas(pre, sinDatos, opciones)(0)
        Assert.Equal(CInt(ForAll.TIPO_MODALIDAD_PRE.NORMAL), act.RegresaTipoModalidad)
        Assert.Equal(1S, act.Regresa_Oportunidad)
        ' 9972 appears among the departmental elective options, so its type becomes
        ' ELECTIVA_LIBRE. Its modality NORMAL and attempt 1 come from its pre-enrolment.
        Assert.Equal(CShort(ForAll.TIPOMATERIAS.ELECTIVA_LIBRE), act.Regresa_TipoMateria_PreInscrita)
    End Sub

    <Fact>
    Public Sub Revalidaciones_encontradas_y_busqueda_en_las_del_plan()
        Dim f As New ForAll
        Dim rev As ArrayList = Nothing
        ' rev starts as Nothing. Inserting the same pair again replaces its state instead of
        ' adding an entry.
        f.Inserta_lMatRevalidadas_Encontradas("9901", "9991", ForAll.EDOMATERIAS.LISTA_DE_ESPERA, rev, 1, Plan, False)
        f.Inserta_lMatRevalidadas_Encontradas("9901", "9991", ForAll.EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR, rev, 1, Plan, False)
        ' A different pair adds a second entry, and this variant returns the list.
        rev = f.Inserta_Materia_lmaterias_revalidadas(rev, "9902", "9992", ForAll.EDOMATERIAS.PREINSCRITA, 1, True)
        Assert.Equal(2, rev.Count)
        Assert.Equal(ForAll.EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR, CType(rev(0), ForAll.MAT_REV_USADAA).Estado)
        ' 9991's state is one of the two states given, while 9992's entry, PREINSCRITA, matches
        ' neither.
        Assert.True(f.Existe_Materia_lmaterias_revalidadas2("9991", rev, ForAll.EDOMATERIAS.LISTA_DE_ESPERA, ForAll.EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR))
        Assert.False(f.Existe_Materia_lmaterias_revalidadas2("9992", rev, ForAll.EDOMATERIAS.LISTA_DE_ESPERA, ForAll.EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR))
        ' Finds the entry by 9902, the first key passed when that entry was inserted.
        Assert.True(f.Existe_Materia_lmaterias_revalidadas("9902", rev, ForAll.EDOBUSCAPRE.NINGUNO))
        Assert.False(f.Existe_Materia_lmaterias_revalidadas("9999", rev, ForAll.EDOBUSCAPRE.NINGUNO))

        ' Plan revalidations of a plan subject: only the plan given; the subjects taken that revalidate
        ' it, electives in their own list.
        Dim planDt = CType(Plan_Materias(9993, 9996)(0), DataRow).Table
        ' Of the four rows, only the first two revalidate 9993 in plan Plan. The third targets
        ' 9997 and the fourth belongs to plan 2000.
        Dim delPlan As New ArrayList From {New ForAll.MAT_REVALIDADAA("9903", "9993", Plan, 1, False),
                                           New ForAll.MAT_REVALIDADAA("9906", "9993", Plan, 6, False),
                                           New ForAll.MAT_REVALIDADAA("9903", "9997", Plan, 1, False),
                                           New ForAll.MAT_REVALIDADAA("9907", "9993", 2000, 1, False)}
        Dim encontro As Boolean
        Dim modalidad = ForAll.TIPO_MODALIDAD_PRE.NORMAL
        Dim normales As ArrayList = Nothing, electivas As ArrayList = Nothing
        ' For 9993, encontro becomes True and modalidad becomes POR_REVALIDACION. The entry with 6
        ' as its fourth argument goes to electivas, and the other one to normales.
        f.BuscaMateriaRevalidada(delPlan, "9993", Plan, Carrera, encontro, modalidad, ForAll.EDOMATERIAS.REVALIDADA, normales, Nothing, electivas, planDt, Nothing,
                                 ForAll.OPCION_PREINSCRIPCION.COMPLEMENTO)
        Assert.True(encontro)
        Assert.Equal(ForAll.TIPO_MODALIDAD_PRE.POR_REVALIDACION, modalidad)
        Assert.Equal({"9903>9993"}, normales.Cast(Of ForAll.MAT_REV_USADAA).Select(Function(r) r.Clave & ">" & r.CLaveRevalidada).ToArray())
        Assert.Equal({"9906"}, electivas.Cast(Of ForAll.MAT_REV_USADAA).Select(Function(r) r.Clave).ToArray())
        ' 9997 has a revalidation row but is not in the plan table, and nothing is found.
        f.BuscaMateriaRevalidada(delPlan, "9997", Plan, Carrera, encontro, modalidad, ForAll.EDOMATERIAS.REVALIDADA, normales, Nothing, electivas, planDt, Nothing,
                                 ForAll.OPCION_PREINSCRIPCION.COMPLEMENTO)
        Assert.False(encontro)
    End Sub

    <Fact>
    Public Sub Reglas_de_plan_kardex_y_materias()
        Dim f As New ForAll
        Dim materias = Plan_Materias(9911, 9916, 9925)
        ' Looks up the name by key among the rows; an unknown key gives empty text.
        Assert.Equal("MATERIA 9916", f.Busca_Nombre_Materia2("9916", materias))
        Assert.Equal("", f.Busca_Nombre_Materia2("9999", materias))
        Assert.Equal(6S, f.Busca_ClaveTipoMateria("9916", materias))
        Dim planDt = CType(materias(0), DataRow).Table

        ' Level of the subject against the level the student goes to (9925 is level 5).
        Assert.Equal(ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL,
                     f.Existira_Materia_Vs_PlanEstudios4("L", Carrera, Ciclo, "S"c, Plan, Plan, "9925", "", False, 5, planDt, Nothing, Nothing, Nothing, False, 0, Cadena, False))
        Assert.Equal(ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.CAE_NIVEL_DIFERENTE,
                     f.Existira_Materia_Vs_PlanEstudios4("L", Carrera, Ciclo, "S"c, Plan, Plan, "9925", "", False, 4, planDt, Nothing, Nothing, Nothing, False, 0, Cadena, False))
        ' With 9999 as the eighth argument and level 10000, the result is NO_VALIDADO.
        Assert.Equal(ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO,
                     f.Existira_Materia_Vs_PlanEstudios4("L", Carrera, Ciclo, "S"c, Plan, Plan, "9925", "9999", False, 10000, planDt, Nothing, Nothing, Nothing, False, 0, Cadena, False))
        ' Gives True with 5 as the second-to-last number and False with 4, for the same level-5
        ' subject.
        Assert.True(f.Valida_Aplica_Ultimo_Plan(Alumno, Ciclo, Carrera, 5, "9925", planDt, Nothing, "015", 5, Gen, Cadena, 0))
        Assert.False(f.Valida_Aplica_Ultimo_Plan(Alumno, Ciclo, Carrera, 5, "9925", planDt, Nothing, "015", 4, Gen, Cadena, 0))

        Dim ss As New DataTable
        ss.Columns.Add("nivel", GetType(Short))
        ss.Rows.Add(7S)
        ' For a social-service level of 7, the result is True at 8 and False at 6.
        Assert.True(f.Valida_NivelServicioSocial(ss, 8))
        Assert.False(f.Valida_NivelServicioSocial(ss, 6))

        ' Subjects with two or more SD in the kardex.
        Dim kardex As New DataSet
        Dim k = kardex.Tables.Add()
        k.Columns.Add("clave_materia", GetType(Integer))
        k.Columns.Add("calificacion", GetType(String))
        ' 9911 has both "SD" and "sd " and is the one reported, so the check ignores case and the
        ' trailing space; 9916 has a single SD.
        k.Rows.Add(9911, "SD") : k.Rows.Add(9911, "sd ") : k.Rows.Add(9916, "SD") : k.Rows.Add(9916, "5")
        Assert.Equal("9911", f.ExistenMaterias_2SD(kardex, planDt))

        ' Adding 3 and then 2 to {1, 2} gives three levels, because the duplicate 2 is not added
        ' again.
        Assert.Equal(3, f.Inserta_Nivel_lniveles(f.Inserta_Nivel_lniveles(New ArrayList From {1S, 2S}, 3), 2).Count)
        ' Builds a table with one Long column and one row per list item.
        Dim tvp = f.RegresaTablaParam(New ArrayList From {5L, 9L})
        Assert.Equal(GetType(Long), tvp.Columns(0).DataType)
        Assert.Equal(2, tvp.Rows.Count)
    End Sub

End Class
