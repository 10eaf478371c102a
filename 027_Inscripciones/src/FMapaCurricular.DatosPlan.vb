' Helpers for the curricular-map form that read the student's dataset DS_datosAlumno and in-memory
' lists to produce layout sizes, orderings, display names and validation messages. Plan-wide
' settings come from the first row of table 3. Subjects are scanned in table 1 to size the map.
' Areas and departments are named from tables 8 and 15. Authorization counting fills a
' caller-owned list of subject ids across calls, and the inscribed-subject list is backed up as
' freshly built objects. Option Compare Text makes every = and <> between strings here
' case-insensitive, but not IndexOf or Contains.
Option Compare Text
Imports AutorizacionesMaterias
Imports AutorizacionesMaterias.FAutoriza
Imports Compartida.ForAll

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements IAutorizaciones

    ''' <summary>
    ''' Builds a text block: the title, a blank line, then each item's nombre on its own line. For
    ''' titulo "T" and items A and B the result is "T", CRLF, CRLF, "A", CRLF, "B", CRLF. A Nothing
    ''' or empty list gives "".
    ''' </summary>
    Private Function Regresa_Materias_Faltantes_o_Nuevas(ByVal lista As ArrayList, ByVal titulo As String) As String
        Regresa_Materias_Faltantes_o_Nuevas = ""
        Dim obj_mat_regresar As MAT_REGRESAR
        If lista Is Nothing = False Then
            If lista.Count > 0 Then
                For Each obj_mat_regresar In lista
                    ' The title goes in only before the first item, because after that the result
                    ' is no longer empty.
                    If Regresa_Materias_Faltantes_o_Nuevas = "" Then Regresa_Materias_Faltantes_o_Nuevas = titulo & vbCrLf & vbCrLf
                    If Regresa_Materias_Faltantes_o_Nuevas.Length > 0 Then
                        Regresa_Materias_Faltantes_o_Nuevas &= obj_mat_regresar.nombre & vbCrLf
                    End If
                Next obj_mat_regresar
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds the largest linea_conocimiento in table 1, hands it back through num_maximo, and
    ''' returns it scaled to a pixel width. For a maximum of 5 with intercambiar_niveles = -1 the
    ''' result is 5 * 74 = 370. An empty table gives 0. Every row must hold a number here, because
    ''' CShort of DBNull throws.
    ''' </summary>
    Private Function Regresa_MaxLinea_Conocimiento(ByRef num_maximo As Short) As Short
        Dim maxlinea As Short = 0
        Dim linea As Short = 0
        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)
        For i As Short = 0 To dtMaterias.Rows.Count - 1
            linea = CShort(dtMaterias.Rows(i)("linea_conocimiento"))
            If linea > maxlinea Then maxlinea = linea
        Next i
        num_maximo = maxlinea

        If intercambiar_niveles = -1 Then
            Return maxlinea * 74
        Else
            Return maxlinea * (CBotonMateria.ANCHO + ANCHO_AJUSTE)
        End If

    End Function

    ''' <summary>
    ''' Parses the hyphen-separated niveles_largos of the plan row in table 3 into a list of levels.
    ''' A DBNull value returns Nothing. Table 3 must have at least one row.
    ''' </summary>
    Private Function Regresa_Niveles_Largos() As ArrayList
        Regresa_Niveles_Largos = Nothing
        Dim i_pos_inicio As Short = 0
        Dim i_guion_pos As Short = 0
        Dim i_Nivel As Short
        Dim i_largo_cadena As Short

        Dim DT_Plan_final_est As DataTable = DS_datosAlumno.Tables(3)
        If Not DT_Plan_final_est.Rows(0).Item("niveles_largos") Is DBNull.Value Then
            '/////////////voy a buscar un guion  a ver que hay///////////////
            i_largo_cadena = DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.Trim.Length
            Regresa_Niveles_Largos = New ArrayList

            If DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.IndexOf("-") <> -1 Then
                '12-6
                Do
                    ' The hyphen position is relative to the substring starting at i_pos_inicio.
                    ' That is why it serves as the length on the next line and is added to the
                    ' start when advancing.
                    i_guion_pos = DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.Trim.Substring(i_pos_inicio).IndexOf("-")
                    '1-2-3            
                    If i_guion_pos <> -1 Then
                        i_Nivel = CShort(DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.Trim.Substring(i_pos_inicio, i_guion_pos))
                    Else
                        i_Nivel = CShort(DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.Trim.Substring(i_pos_inicio))
                    End If
                    Regresa_Niveles_Largos.Add(i_Nivel)
                    If i_guion_pos <> -1 Then
                        ' Trace of "12-6": at start 0 the hyphen is at 2, so 12 is added, and 0+2
                        ' < 3 moves the start to 3. The substring "6" has no hyphen, so 6 is added
                        ' and the loop ends. A trailing hyphen, as in "1-2-", fails this test
                        ' after 2 is added, so no empty piece is parsed.
                        If i_pos_inicio + i_guion_pos < DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.Trim.Length - 1 Then
                            i_pos_inicio = i_pos_inicio + i_guion_pos + 1
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
            Else
                ' With no hyphen, the trimmed text itself is added as a String, while the loop
                ' adds Short values. Callers can therefore receive either element type.
                Regresa_Niveles_Largos.Add(DT_Plan_final_est.Rows(0).Item("niveles_largos").ToString.Trim)
            End If

        End If
    End Function

    ''' <summary>
    ''' Linear search of table 8 for the row whose clave_area equals the area. Returns its nombre,
    ''' or "" when the table is empty or has no match.
    ''' </summary>
    Private Function Regresa_Nombre_Area(ByVal area As Compartida.ForAll.AREAS) As String
        If DS_datosAlumno.Tables(8) Is Nothing = False Then
            If DS_datosAlumno.Tables(8).Rows.Count > 0 Then
                For i As Short = 0 To DS_datosAlumno.Tables(8).Rows.Count - 1
                    If area = DS_datosAlumno.Tables(8).Rows(i)("clave_area") Then
                        Return DS_datosAlumno.Tables(8).Rows(i)("nombre")
                    End If
                Next i
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Same search over table 15 by clave_departamento, returning the nombre_mapa column, or ""
    ''' when nothing matches.
    ''' </summary>
    Private Function Regresa_Nombre_Departamento(ByVal departamento As DEPART) As String
        If DS_datosAlumno.Tables(15) Is Nothing = False Then
            If DS_datosAlumno.Tables(15).Rows.Count > 0 Then
                For i As Short = 0 To DS_datosAlumno.Tables(15).Rows.Count - 1
                    If departamento = DS_datosAlumno.Tables(15).Rows(i)("clave_departamento") Then
                        Return DS_datosAlumno.Tables(15).Rows(i)("nombre_mapa")
                    End If
                Next i
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns its argument unchanged; no table is read.
    ''' </summary>
    Private Function Regresa_Num_maximo_Departamentos(ByVal numero_maximo As Short) As Short
        Return numero_maximo
    End Function

    ''' <summary>
    ''' Counts subjects in table 1 whose level equals inivel, after Ajusta_NivelxFacultad_de_Materia
    ''' adjusts it for the faculty, and whose department and area match. The two ByRef maxima are
    ''' only ever raised, so the caller sets their starting values and can carry them over several
    ''' calls. Example: three matches with lineas 2, 5 and 4, starting from 1 and 0, leave
    ''' num_max_depart = 3 and num_max_linea = 5.
    ''' </summary>
    Private Sub Regresa_Num_Maximo_Linea_Conocimiento_y_Departamentos(ByVal fila As Short, ByVal facultad As String, ByVal dpto As DEPART, ByVal area As Compartida.ForAll.AREAS, ByVal inivel As Short, ByRef num_max_depart As Short, ByRef num_max_linea As Short)
        Dim nivel As Compartida.ForAll.NIVELES

        Dim num_materias As Short = 0
        Dim linea_aux As Short = 0
        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)

        ' fila is reset to 0 here, so the value passed in has no effect on the scan.
        fila = 0
        While fila < dtMaterias.Rows.Count
            nivel = Ajusta_NivelxFacultad_de_Materia(facultad, dtMaterias.Rows(fila))
            If inivel = nivel Then
                If dpto = dtMaterias.Rows(fila)("clave_departamento") Then
                    If area = dtMaterias.Rows(fila)("clave_area") Then
                        num_materias = num_materias + 1
                        linea_aux = dtMaterias.Rows(fila)("linea_conocimiento")
                        If num_max_depart < num_materias Then num_max_depart = num_materias
                        If num_max_linea < linea_aux Then num_max_linea = linea_aux
                    End If
                End If
            End If
            fila = fila + 1
        End While
    End Sub

    ''' <summary>
    ''' For each level in column 1 of table 12, takes the linea of the last table-1 row with this
    ''' department at that level, then returns the largest over all levels. Example: levels 1 and 2,
    ''' with matching lineas 3 at level 1 and 2 then 4 at level 2, give 3 and 4, so the result is 4.
    ''' </summary>
    Private Function Regresa_Numero_Maximo_MateriasxDpto(ByVal dpto As Short, ByRef clave_area As Short) As Short
        Dim DT_niveles As DataTable = DS_datosAlumno.Tables(12)
        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)
        Dim nivel As Short = 0 'NIVEL QUE SE VA A VALIDAR 
        Dim linea As Short = 0 'LINEA DE CONOCIMIENTO A LA QUE PERTENECE LA MATERIA
        Dim numero_maximo As Short = 0 'NUMERO MAXIMO DE MATERIAS

        For i As Short = 0 To DT_niveles.Rows.Count - 1
            nivel = DT_niveles.Rows(i)(1)
            For j As Short = 0 To dtMaterias.Rows.Count - 1
                If dpto = dtMaterias.Rows(j)("clave_departamento") Then
                    If nivel = dtMaterias.Rows(j)("nivel") Then
                        linea = dtMaterias.Rows(j)("linea_conocimiento")
                    End If
                End If
                ' This assignment sits outside the department test, so clave_area ends holding the
                ' clave_area of the last row in table 1.
                clave_area = dtMaterias.Rows(j)("clave_area")
            Next
            If numero_maximo < linea Then numero_maximo = linea
            ' Resetting linea makes a level with no matching subject count as 0 instead of
            ' repeating the previous level's value.
            linea = 0
        Next
        Return numero_maximo
    End Function

    ''' <summary>
    ''' Array_materias is read with indices 1 through Count, so it is treated as one-based. The
    ''' first button whose Name equals clave_materia is returned, and indice is set to its position.
    ''' When nothing matches, Nothing is returned and indice keeps the caller's value.
    ''' </summary>
    Private Function Regresa_ObjMateria(ByVal clave_materia As String, ByRef indice As Short) As CBotonMateria
        Dim obj_cmateria As CBotonMateria = Nothing
        Dim edo_materia As Compartida.ForAll.EDOMATERIAS
        Dim num_materias As Integer = Array_materias.Count
        For i As Integer = 1 To num_materias
            obj_cmateria = Array_materias.Item(i)
            edo_materia = obj_cmateria.Regresa_EdoMateria()
            If obj_cmateria.Regresa_Boton().Name = clave_materia Then
                indice = i
                Return obj_cmateria
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Splits the comma-separated orden_areas of the plan row into a list of strings. DBNull or ""
    ''' returns Nothing.
    ''' </summary>
    Private Function Regresa_Orden_Areas() As ArrayList
        Regresa_Orden_Areas = Nothing
        Dim area As String = ""
        Dim pos As Short = 0
        Dim DR_datos As DataRow = DS_datosAlumno.Tables(3).Rows(0)
        Dim orden_areas As String = If(IsDBNull(DR_datos("orden_areas")), "", DR_datos("orden_areas"))
        If orden_areas IsNot DBNull.Value Then
            If orden_areas <> "" Then
                Regresa_Orden_Areas = New ArrayList
                For i As Short = 0 To orden_areas.Length - 1
                    area = ""
                    ' The inner loop moves i to the next comma, and the For's Next then steps past
                    ' it. Trace of "3,1,2" gives "3", "1", "2". A trailing comma adds nothing
                    ' more, while a leading or doubled comma adds an empty string.
                    Do
                        If i > orden_areas.Length - 1 Then Exit Do
                        If orden_areas(i) = ","c Then Exit Do
                        area &= orden_areas(i)
                        i = i + 1
                    Loop
                    Regresa_Orden_Areas.Add(area)
                Next
            End If
        End If
        Return Regresa_Orden_Areas
    End Function

    ''' <summary>
    ''' Same splitting as Regresa_Orden_Areas, applied to orden_departamentos. The list is returned
    ''' through the function-name variable, so DBNull or "" yields Nothing.
    ''' </summary>
    Private Function Regresa_Orden_Departamentos() As ArrayList
        Regresa_Orden_Departamentos = Nothing
        Dim departamento As String = ""
        Dim pos As Short = 0
        Dim DR_datos As DataRow = DS_datosAlumno.Tables(3).Rows(0)
        Dim orden_departamentos As String = If(IsDBNull(DR_datos("orden_departamentos")), "", DR_datos("orden_departamentos"))
        If orden_departamentos IsNot DBNull.Value Then
            If orden_departamentos <> "" Then
                Regresa_Orden_Departamentos = New ArrayList
                For i As Short = 0 To orden_departamentos.Length - 1
                    departamento = ""
                    Do
                        If i > orden_departamentos.Length - 1 Then Exit Do
                        If orden_departamentos(i) = ","c Then Exit Do
                        departamento &= orden_departamentos(i)
                        i = i + 1
                    Loop
                    Regresa_Orden_Departamentos.Add(departamento)
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Chooses the case from whether the old and new electiva ids equal 1. Both 1 gives
    ''' ACT_REVTMP_ACT_PRE. Old 1 with any other new id gives ELI_REVTMP_ACT_PRE. Old not 1 with new
    ''' 1 gives ELI_PRE_INS_REVTMP_PRE. Neither 1 gives ACT_PRE. The third test is reached only when
    ''' the old id is not 1.
    ''' </summary>
    Private Function Regresa_Tipo_IDElectiva(ByVal idElectivaAntes As Short, ByVal idElectivaNueva As Short) As CASOS_IDELECTIVA

        If idElectivaAntes = 1 AndAlso idElectivaNueva = 1 Then
            Return CASOS_IDELECTIVA.ACT_REVTMP_ACT_PRE

        ElseIf idElectivaAntes = 1 AndAlso idElectivaNueva <> 1 Then
            Return CASOS_IDELECTIVA.ELI_REVTMP_ACT_PRE

        ElseIf idElectivaNueva = 1 Then
            Return CASOS_IDELECTIVA.ELI_PRE_INS_REVTMP_PRE
        Else
            Return CASOS_IDELECTIVA.ACT_PRE
        End If

    End Function


    ''' <summary>
    ''' When bandera_ultimo_plan is set, returns NO_APLICA_ULTIMO at once and leaves both ByRef
    ''' arguments untouched. Otherwise it stores Compartida's Valida_Aplica_Ultimo_Plan result,
    ''' which is built from the form's student, cycle, career and preinscription state, in
    ''' aplica_ultimo_plan. It returns APLICA_ULTIMO whatever that stored value is.
    ''' </summary>
    Private Function Regresa_Tipo_Plan_Autorizar(ByRef aplica_ultimo_plan As Boolean, ByVal caso_validacion_correcta As Boolean, ByRef ultimo_plan_tmp As Short, ByVal cicloEscolarNivelLlevar As Calcular_Ciclo_Periodo.CicloEscolar) As AutorizacionesMaterias.FAutoriza.TIPO_PLAN
        If bandera_ultimo_plan = True Then
            Return TIPO_PLAN.NO_APLICA_ULTIMO
        End If

        aplica_ultimo_plan = Compartida.Valida_Aplica_Ultimo_Plan(str_clave, cicloEscolarInscripcion, str_carrera,
            nivel_preinscrita, clave_materia_preinscrita, DS_datosAlumno.Tables(6), DT_Ingles, str_facultad,
             nivelxGeneracion, CShort(generacion), Me.SqlConnection.ConnectionString, area_especializacion)

        ' Only when the validation case was not correct is ultimo_plan_tmp replaced by the plan
        ' Regresa_Plan_Valido chooses from it.
        If caso_validacion_correcta = False Then
            ultimo_plan_tmp = Regresa_Plan_Valido(ultimo_plan_tmp)
        End If
        Return TIPO_PLAN.APLICA_ULTIMO
    End Function

    Private Function Regresa_VALIDA_NIVEL_PLAN_ESTUDIO(ByVal claveGrado As String, ByVal carrera As String, ByVal cicloEscolarInscripcion As Calcular_Ciclo_Periodo.CicloEscolar, ByVal periodoLectivo As Char, ByVal plan As Short, ByVal ultimoPlan As Short, ByVal claveMateria As String, ByVal DT_Plan_Estudios As DataTable, ByVal DT_Planes_Estudios As DataTable, ByVal DT_Ingles As DataTable, ByVal lplanes As ArrayList, ByVal seAbriraPlanEstudios As Boolean, ByVal nivelPreinscrita As Short, ByVal facultad As String, ByVal DT_PLAN_14 As DataTable, ByVal tipoIngreso As Short, ByVal semestreActual As Short, ByRef nivelxGeneracion As Short, ByVal generacion As Short) As Compartida.ForAll.VALIDA_NIVEL_PLAN_ESTUDIO
        ' The level facade is built from the form's connection string and str_facultad.
        ' GetNivelLlevar and GetNivelGeneracion also use the form's str_clave and
        ' area_especializacion.
        Dim obj_fun_edo As New Generar_Nivel_Actual.NivelesFacade(Me.SqlConnection.ConnectionString, str_facultad)
        Dim nivelLlevar As Short = 0
        Dim clave_materia As String = ""
        Dim antiguo_plan As Boolean = False
        Dim valida_nivel As Compartida.ForAll.VALIDA_NIVEL_PLAN_ESTUDIO
        Dim nivel_llevar_old As Integer

        valida_nivel = Me.Compartida.Existira_Materia_Vs_PlanEstudios4(claveGrado, carrera, cicloEscolarInscripcion, periodoLectivo, plan, ultimoPlan, claveMateria, "", False, 10000, DT_Plan_Estudios, DT_Planes_Estudios, DT_Ingles, lplanes, seAbriraPlanEstudios, nivelPreinscrita, My.Settings.TMP_escolarConnectionString.ToString(), esPreincripcionPorMateriaPlan)
        nivel_llevar_old = obj_fun_edo.GetNivelLlevar(str_clave, carrera, ultimoPlan, generacion, area_especializacion, cicloEscolarInscripcion)
        ' nivelxGeneracion is an output: it receives the generation level for the latest plan and
        ' the given generation.
        nivelxGeneracion = obj_fun_edo.GetNivelGeneracion(carrera, ultimoPlan, area_especializacion, generacion, cicloEscolarInscripcion)


        If str_plan = ultimoPlan Then
            nivelLlevar = nivel_llevar_old
        Else
            nivelLlevar = OBJ_AJUSTAR_NIVEL.Ajusta_Nivel_Inicial_Actual(ultimoPlan, DT_Plan_Estudios, DT_Planes_Estudios)
            nivelLlevar = nivel_llevar_old
        End If


        ' This call passes the computed nivelLlevar, an empty clave_materia and antiguo_plan
        ' False. Its result is the value returned.
        valida_nivel = Me.Compartida.Existira_Materia_Vs_PlanEstudios4(claveGrado, carrera, cicloEscolarInscripcion, periodoLectivo, plan, ultimoPlan, claveMateria, clave_materia, antiguo_plan, nivelLlevar, DT_Plan_Estudios, DT_Planes_Estudios, DT_Ingles, lplanes, seAbriraPlanEstudios, nivelPreinscrita, My.Settings.TMP_escolarConnectionString.ToString(), esPreincripcionPorMateriaPlan)

        Return valida_nivel
    End Function

    ''' <summary>
    ''' Returns the group key of the first inscribed subject whose plan key or revalidated key
    ''' equals claveMateria. A Nothing list, an empty list or no match leaves the function value at
    ''' "".
    ''' </summary>
    Private Function RegresaClaveGrupoInscrito(ByVal claveMateria As String, ByVal list_matinscritas As ArrayList) As String
        RegresaClaveGrupoInscrito = ""
        Dim obj_mat_inscrita As MAT_INSCRITAA
        If list_matinscritas Is Nothing = False Then
            If list_matinscritas.Count > 0 Then
                For i As Short = 0 To list_matinscritas.Count - 1
                    obj_mat_inscrita = list_matinscritas.Item(i)
                    If obj_mat_inscrita.RegresaMateriaPlanEstudio() = claveMateria OrElse CType(list_matinscritas.Item(i), MAT_INSCRITAA).RegresaMateriaRevalidada() = claveMateria Then
                        obj_mat_inscrita = list_matinscritas.Item(i)
                        Return obj_mat_inscrita.Regresa_Clave_Grupo()
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns clave_tipo of the first row whose clave_materia matches. Falls back to 1 when the
    ''' table is Nothing or empty, or when no row matches.
    ''' </summary>
    Private Function RegresaClaveTipo(ByVal DT As DataTable, ByVal clave_materia As Integer) As Short
        If DT Is Nothing = False Then
            If DT.Rows.Count > 0 Then
                For i As Short = 0 To DT.Rows.Count - 1
                    If DT.Rows(i)("clave_materia") = clave_materia Then Return DT.Rows(i)("clave_tipo")
                Next
            End If
        End If
        Return 1
    End Function

    Private Function RegresaDatoxFiltro(ByVal DT As DataTable, ByVal clave_materia As String) As Boolean
        ' The key is appended unquoted into the Select filter, for example "clave_materia = 1234",
        ' so it is compared as a number. At least one row must match, or indexing element 0
        ' throws.
        Dim filas_materia() As DataRow = DT.Select("clave_materia = " & clave_materia)
        Return filas_materia(0)("acepta_literales")
    End Function

    ''' <summary>
    ''' Counts the distinct id_asunto values among rows tied to the preinscribed plan subject or the
    ''' requested subject. A row counts only if it has a fecha_autorizacion or autorizar_aplicar is
    ''' True. listaAsuntos belongs to the caller, must not be Nothing and keeps growing across
    ''' calls. An id already in it is never counted again, so the count reflects only new asuntos.
    ''' </summary>
    Private Function RegresaNumeroAutorizacionesxMateria(ByVal DT As DataTable, ByVal clave_materia_preinscrita As String, ByVal clave_materia_inscribir_preinscribir As String, ByVal autorizar_aplicar As Boolean, ByRef listaAsuntos As ArrayList) As Short
        'SE SUPONE QUE SE TIENE QUE VALIDAR CONTRA LA 
        Dim num_autorizaciones As Short = 0
        Dim existe_asunto As Boolean
        Dim punto_comparar As Point

        For i As Short = 0 To DT.Rows.Count - 1
            'MATERIA DEL PLAN CASO EXTREMO DE UNA MATERIA SUSTITUTA
            If DT.Rows(i)("clave_materia_plan") = clave_materia_preinscrita OrElse
                DT.Rows(i)("clave_materia_solicitud") = clave_materia_inscribir_preinscribir Then
                Try
                    If Not (DT.Rows(i)("fecha_autorizacion") Is Nothing OrElse DT.Rows(i)("fecha_autorizacion") Is DBNull.Value) OrElse autorizar_aplicar Then
                        If listaAsuntos.Count = 0 Then
                            ' Each asunto is stored as a Point whose X is the id and whose Y is 0.
                            ' The loop below compares against X only.
                            listaAsuntos.Add(New Point(DT.Rows(i)("id_asunto"), 0))
                            num_autorizaciones += 1
                        Else
                            existe_asunto = False
                            ' Example: authorized rows with asuntos 7, 7 and 9 on an empty list
                            ' add (7,0) and (9,0) and return 2. A later call that finds only
                            ' asunto 9 returns 0.
                            For j As Short = 0 To listaAsuntos.Count - 1
                                punto_comparar = listaAsuntos(j)
                                If punto_comparar.X = DT.Rows(i)("id_asunto") Then
                                    existe_asunto = True
                                    Exit For
                                End If
                            Next
                            If existe_asunto = False Then
                                listaAsuntos.Add(New Point(DT.Rows(i)("id_asunto"), 0))
                                num_autorizaciones += 1
                            End If
                        End If
                    End If
                Catch ex As Exception
                    'La Fecha de Autorización no existe en la consulta
                End Try
            End If
        Next
        Return num_autorizaciones
    End Function

    ''' <summary>
    ''' Each Rectangle in lmaterias is used as a record. X is the subject key, Width is its
    ''' EDOMATERIAS state, and Height is the key it revalidates. The search stops at the first entry
    ''' that revalidates the same subject, is not approved, is not the form's
    ''' clave_materia_preinscrita, and is already in list_mat_preinscritas. It returns a message
    ''' naming the three subjects, or "" when no entry qualifies.
    ''' </summary>
    Private Function Regresar_Materia_Tambien_Revalida(ByVal lmaterias As ArrayList, ByVal clave_materia_revalidada As String) As String
        Dim obj_rect As Rectangle
        Dim indice_encontrado As Short = -1
        'ESTA FUNCION VA A SABER SI LA MATERIA QUE SE ESTA DANDO DE ALTA ES UNA ESPECIE DE MATERIA ELECTIVA O CONSIDERADA LA MISMA 

        Dim edo_materia_alta As Boolean = False 'SI ENTRA EN UNO DE ESTOS CASOS ES UN EDO DE ALTA
        Dim es_materia_revalidada As Boolean = False

        Dim es_materia_preinscrita As Boolean = False


        For i As Short = 0 To lmaterias.Count - 1
            obj_rect = CType(lmaterias(i), Rectangle)
            '-------------VOY A REVISAR QUE CUANDO PARA CLAVES IDENTICAS HAYA UNA REVALIDADA-------------

            edo_materia_alta = Not ({EDOMATERIAS.APROBADA, EDOMATERIAS.APROBADA_NORMAL, EDOMATERIAS.APROBADA_REVALIDADA}.Contains(CType(obj_rect.Width, EDOMATERIAS)))
            es_materia_revalidada = (obj_rect.Height = clave_materia_revalidada)
            es_materia_preinscrita = (obj_rect.X = clave_materia_preinscrita)

            If es_materia_revalidada Then
                If edo_materia_alta Then
                    If es_materia_preinscrita = False Then
                        If Compartida.Esta_PreInscrita(obj_rect.X, list_mat_preinscritas) Then
                            indice_encontrado = i
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        If indice_encontrado = -1 Then
            Return ""
        Else
            ' The names come from list_materias, looked up by the revalidated key, by the found
            ' entry's X and by the preinscribed key.
            Return " La materia " & Compartida.Busca_Nombre_Materia2(clave_materia_revalidada, list_materias) & " REVALIDA a " & Compartida.Busca_Nombre_Materia2(CType(lmaterias(indice_encontrado), Rectangle).X, list_materias) & " y " & Compartida.Busca_Nombre_Materia2(clave_materia_preinscrita, list_materias) & ".  Solamente es posible tener una de estas PRE-INSCRITA. Si desea tener otra,  favor de dar de baja la que tenga PRE-INSCRITA para dar de ALTA esta."
        End If
    End Function

    ''' <summary>
    ''' Looks up the NUM_MATXDEP entry for the department and returns its numero, with num_col set
    ''' from the same entry. When no entry matches, both the result and num_col are 1.
    ''' </summary>
    Private Function Regresar_Num_Maximo_MateriasxDepartamento(ByVal lnum_materiasxdep As ArrayList, ByVal dpto As Short, ByRef num_col As Short) As Short
        For i As Short = 0 To lnum_materiasxdep.Count - 1
            If CType(lnum_materiasxdep(i), NUM_MATXDEP).departamento = dpto Then
                num_col = CType(lnum_materiasxdep(i), NUM_MATXDEP).num_col
                Return (CType(lnum_materiasxdep(i), NUM_MATXDEP)).numero
            End If
        Next
        num_col = 1
        Return 1
    End Function

    ''' <summary>
    ''' Tests the names in this order, and the first one contained anywhere in the text wins. It
    ''' returns a prefix of the text as long as that name, so the result equals the name only when
    ''' the text starts with it. For "coordinadoresposgrado,x" the result is
    ''' "coordinadoresposgrado". Text containing none of the names is returned whole.
    ''' </summary>
    Private Function RegresaSoloGrupo(ByVal tmp_grupos As String) As String
        If tmp_grupos.IndexOf("coordinadores-licenciatura") <> -1 Then
            Return tmp_grupos.Substring(0, "coordinadores-licenciatura".Length)
        ElseIf tmp_grupos.IndexOf("coordinadoresposgrado") <> -1 Then
            Return tmp_grupos.Substring(0, "coordinadoresposgrado".Length)
        ElseIf tmp_grupos.IndexOf("supervisoresescolarvisual") <> -1 Then
            Return tmp_grupos.Substring(0, "supervisoresescolarvisual".Length)
        ElseIf tmp_grupos.IndexOf("jefedepartamentoescolar") <> -1 Then
            Return tmp_grupos.Substring(0, "jefedepartamentoescolar".Length)
        ElseIf tmp_grupos.IndexOf("direccionescolarvisual") <> -1 Then
            Return tmp_grupos.Substring(0, "direccionescolarvisual".Length)
        ElseIf tmp_grupos.IndexOf("grupo-computacion") <> -1 Then
            Return tmp_grupos.Substring(0, "grupo-computacion".Length)
        Else
            Return tmp_grupos
        End If
    End Function

    ''' <summary>
    ''' Collapses the detailed EDOMATERIAS values into display labels. Any state not listed maps to
    ''' "DESCONOCIDA".
    ''' </summary>
    Private Function RegresaTextoEstadoMateria(ByVal obj_edo_materia As Compartida.ForAll.EDOMATERIAS) As String
        Select Case obj_edo_materia
            Case Is = EDOMATERIAS.APROBADA, EDOMATERIAS.APROBADA_NORMAL, EDOMATERIAS.APROBADA_REVALIDADA
                Return "APROBADA"
            Case Is = EDOMATERIAS.INSCRITA, EDOMATERIAS.INSCRITA_NORMAL, EDOMATERIAS.INSCRITA_REVALIDADA
                Return "INSCRITA"
            Case Is = EDOMATERIAS.NULAA, EDOMATERIAS.RECURSAR, EDOMATERIAS.SIN_DERECHO_REINSCRIBIRSE, EDOMATERIAS.OMISION, EDOMATERIAS.SIN_CALIFICACION
                Return "SIN ESTATUS"
            Case Is = EDOMATERIAS.PRE_INSCRITA
                Return "PREINSCRITA"
            Case Is = EDOMATERIAS.REPROBADA
                Return "REPOBADA"
            Case Is = EDOMATERIAS.SIN_DERECHO
                Return "SIN DERECHO"
            Case Else
                Return "DESCONOCIDA"
        End Select
    End Function

    Private Function RegresaTipoElectivaLibre(ByVal dtTiposElectiva As DataTable, ByVal electiva As String) As Compartida.ForAll.ELECTIVA_LIBRE
        If dtTiposElectiva IsNot Nothing AndAlso dtTiposElectiva.Rows.Count > 0 Then
            For i As Short = 0 To dtTiposElectiva.Rows.Count - 1
                ' The first row whose nombre contains the text supplies the type id.
                ' String.Contains is case-sensitive even under Option Compare Text.
                If CStr(dtTiposElectiva.Rows(i)("nombre")).Contains(electiva) Then
                    Return CType(dtTiposElectiva.Rows(i)("id_tipo_electiva"), Compartida.ForAll.ELECTIVA_LIBRE)
                End If
            Next i
        End If

        ' Returned when the table is Nothing or empty, or when no nombre contains the text.
        Return ELECTIVA_LIBRE.NO_ELECTIVA_LIBRE
    End Function

    ''' <summary>
    ''' Copies the inscribed list into new MAT_INSCRITAA instances built from each item's getters,
    ''' so the backup does not hold the original objects. A Nothing or empty input returns Nothing,
    ''' not an empty list.
    ''' </summary>
    Private Function Respalda_Lista_Inscritas(ByVal list_matinscritas As ArrayList, ByVal verificar As Boolean) As ArrayList
        Respalda_Lista_Inscritas = Nothing
        If list_matinscritas IsNot Nothing Then
            If list_matinscritas.Count > 0 Then
                Respalda_Lista_Inscritas = New ArrayList
                Dim mat_inscrita As MAT_INSCRITAA
                For i As Short = 0 To list_matinscritas.Count - 1
                    mat_inscrita = CType(list_matinscritas(i), MAT_INSCRITAA)
                    If verificar Then
                        ' With verificar True, entries whose inscription state is PREINSCRITA are
                        ' left out of the backup.
                        If mat_inscrita.Regresa_Edo_Inscripcion <> EDO_INSCRIPCION.PREINSCRITA Then
                            Respalda_Lista_Inscritas.Add(New MAT_INSCRITAA(mat_inscrita.RegresaMateriaPlanEstudio, mat_inscrita.Regresa_Oportunidad, mat_inscrita.RegresaMateriaRevalidada, mat_inscrita.RegresaTipoModalidad, mat_inscrita.Regresa_Nivel, mat_inscrita.Regresa_TipoMateria_PreInscrita, mat_inscrita.Regresa_Edo_Inscripcion, mat_inscrita.Regresa_Paquete, mat_inscrita.Regresa_Clave_Grupo, mat_inscrita.Regresa_ClaveTipoMateria))
                        End If
                    Else
                        'AQUI GUARDA TODAS, INDEPENDIENTEMENTE QUE SEAN PREINSCRITAS O NO
                        Respalda_Lista_Inscritas.Add(New MAT_INSCRITAA(mat_inscrita.RegresaMateriaPlanEstudio, mat_inscrita.Regresa_Oportunidad, mat_inscrita.RegresaMateriaRevalidada, mat_inscrita.RegresaTipoModalidad, mat_inscrita.Regresa_Nivel, mat_inscrita.Regresa_TipoMateria_PreInscrita, mat_inscrita.Regresa_Edo_Inscripcion, mat_inscrita.Regresa_Paquete, mat_inscrita.Regresa_Clave_Grupo, mat_inscrita.Regresa_ClaveTipoMateria))
                    End If
                Next
            End If
        End If
    End Function

End Class
