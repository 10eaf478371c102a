' Keeps the form's in-memory course lists consistent with database enrollment and with each other.
' Two methods call stored procedures with the form field str_clave as the student key, plus
' career, plan, generation, cycle and period, and read the first cell of the first result row to
' decide success. Actualiza_Listas_Despues_InscribirxHoras reloads list_matinscritas through
' Compartida, then merges it into the backup list and recomputes revalidation states, so both
' later steps see the reloaded data. The lists are untyped ArrayLists, and an element's state is
' changed by removing it and reinserting it at the same index, which keeps count and order intact.
' Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports Compartida
Imports Compartida.ForAll
Imports Compartida.CodigosError.CError
Imports Compartida.MensajesError
Imports System.Collections.ObjectModel

Partial Public Class FMapaCurricular
    Inherits Form
    Implements IAutorizaciones

    ''' <summary>
    ''' Runs Actualiza_AutorizadoAlumnosPre_Inscripciones and returns True only when the first cell
    ''' of the first row equals 1. A row with any other value sets the "No se actualizó" message, an
    ''' exception sets the error message, and an empty result returns False leaving [error] as it
    ''' was. The method opens the passed connection itself, so it must arrive closed; opening an
    ''' already open SqlConnection throws and ends in the Catch.
    ''' </summary>
    Private Function Actualiza_AutorizadoAlumnosPre_Inscripciones_BD(ByVal claveMateria As String, ByRef [error] As String, ByVal sqlconection As SqlClient.SqlConnection, ByVal ciclo As String, ByVal periodo As String, ByVal carrera As String, ByVal plan As String, ByVal generacion As Short, ByVal str_autorizo As String) As Boolean
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter("Actualiza_AutorizadoAlumnosPre_Inscripciones", sqlconection)
        da.SelectCommand.CommandTimeout = 20000
        da.SelectCommand.CommandType = CommandType.StoredProcedure

        da.SelectCommand.Parameters.Add(New SqlParameter("@cve_unica", SqlDbType.Int, 7))
        ' The value comes from the form field, not from a parameter; string values given to Int
        ' parameters are converted when Fill executes, so non-numeric text fails there and is
        ' caught.
        da.SelectCommand.Parameters("@cve_unica").Value = str_clave

        da.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@carrera").Value = carrera

        da.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@plan").Value = plan

        da.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@generacion").Value = generacion

        da.SelectCommand.Parameters.Add(New SqlParameter("@ciclo", SqlDbType.Char, 9))
        da.SelectCommand.Parameters("@ciclo").Value = ciclo

        da.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        da.SelectCommand.Parameters("@periodo").Value = periodo

        da.SelectCommand.Parameters.Add(New SqlParameter("@autorizo", SqlDbType.VarChar, 80))
        da.SelectCommand.Parameters("@autorizo").Value = str_autorizo

        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_materia", SqlDbType.Int, 5))
        da.SelectCommand.Parameters("@clave_materia").Value = claveMateria


        Try
            sqlconection.Open()
            ' Because the connection was opened explicitly, Fill leaves it open; it is closed
            ' either in the success branch or in the final check below.
            da.Fill(dt)

            '----------Si se jalaron datos (consulto si ya esta disponible o no)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                sqlconection.Close()

                ' Only the exact value 1 counts as success; for example 0 or 2 falls to the Else
                ' and sets the message.
                If dt.Rows(0).Item(0) = 1 Then
                    If da IsNot Nothing Then
                        da.Dispose()
                        da = Nothing
                    End If

                    Return True

                Else
                    [error] = "No se actualizó el estado de la materia..."
                End If
            End If

        Catch ex As Exception
            [error] = "Ocurrió un error actualizar el grupo..."
        End Try

        ' Covers every failure path, including an exception thrown after Open succeeded.
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If

        Return False
    End Function

    ''' <summary>
    ''' Merges the current enrolled list into the backup list. When both have entries, each backup
    ''' entry becomes INSCRITA if some current entry matches it, otherwise CANCELADA, and current
    ''' entries absent from the backup are appended as copies. An empty backup is rebuilt with
    ''' Respalda_Lista_Inscritas; an empty or missing current list cancels every backup entry.
    ''' Changes happen in place on the passed list, exceptions are swallowed, and the possibly
    ''' partially updated list is returned.
    ''' </summary>
    Private Function Actualiza_Campos_list_matinscritas_resp(ByVal list_matinscritas As ArrayList, ByVal list_matinscritas_resp As ArrayList) As ArrayList
        Try
            Dim mat_inscrita_resp As New MAT_INSCRITAA
            Dim mat_inscrita_resp_encontro As Boolean = False
            Dim existe_mat As Boolean = False
            If list_matinscritas IsNot Nothing AndAlso list_matinscritas.Count > 0 Then
                Dim mat_inscrita As New MAT_INSCRITAA
                If list_matinscritas_resp IsNot Nothing AndAlso list_matinscritas_resp.Count > 0 Then
                    Dim i As Short
                    For i = 0 To list_matinscritas_resp.Count - 1
                        mat_inscrita_resp = list_matinscritas_resp.Item(i)
                        mat_inscrita_resp_encontro = False
                        For j As Short = 0 To list_matinscritas.Count - 1
                            mat_inscrita = list_matinscritas.Item(j)
                            ' A current entry matches when its plan key or its revalidated key
                            ' equals the backup entry's plan key; e.g. backup plan "101" matches a
                            ' current entry with plan "205" and revalidated "101". The inner loop
                            ' does not stop, so with several matches the last one's modality is
                            ' kept.
                            If mat_inscrita.RegresaMateriaPlanEstudio = mat_inscrita_resp.RegresaMateriaPlanEstudio OrElse mat_inscrita.RegresaMateriaRevalidada = mat_inscrita_resp.RegresaMateriaPlanEstudio Then
                                'Se quita la materia del la colección para actualizarla con el nuevo estado
                                list_matinscritas_resp.RemoveAt(i)

                                'Se actualiza el estado de la materia mat_inscrita_resp
                                mat_inscrita_resp.Asigna_Edo_Inscripcion(EDO_INSCRIPCION.INSCRITA)
                                ' The modality is copied before the test below, so the test judges
                                ' the current entry's modality, not the old backup value.
                                mat_inscrita_resp.AsignaTipoModalidad(mat_inscrita.RegresaTipoModalidad)

                                'Si se trata de una moralidad revalidación parcial / con equivalencia
                                'se actualiza la materia del plan de estudios, ya que la materia que se guarda en la colección de mat_inscrita
                                'es la materia que se revalida 
                                If (mat_inscrita_resp.RegresaTipoModalidad = TIPO_MODALIDAD_PRE.EQUIVALENCIA OrElse mat_inscrita_resp.RegresaTipoModalidad = TIPO_MODALIDAD_PRE.POR_REVALIDACION) AndAlso mat_inscrita_resp.RegresaMateriaPlanEstudio = mat_inscrita_resp.RegresaMateriaRevalidada Then
                                    ' Example: backup plan "101", revalidated "101", modality now
                                    ' EQUIVALENCIA, matched by current plan "205"/revalidated
                                    ' "101"; the condition holds and "205" is passed to
                                    ' AgregaMateriaPlanEstudio.
                                    mat_inscrita_resp.AgregaMateriaPlanEstudio(mat_inscrita.RegresaMateriaPlanEstudio)
                                End If

                                ' Reinserting at index i keeps the outer loop aligned with the
                                ' same element.
                                list_matinscritas_resp.Insert(i, mat_inscrita_resp)
                                mat_inscrita_resp_encontro = True
                            End If
                        Next
                        ' No current entry referred to this backup course, so it is marked
                        ' cancelled in the backup.
                        If mat_inscrita_resp_encontro = False Then
                            'Se quita la materia del la colección para actualizarla con el nuevo estado
                            list_matinscritas_resp.RemoveAt(i)

                            'Se actualiza el estado de la materia mat_inscrita_resp
                            mat_inscrita_resp.Asigna_Edo_Inscripcion(EDO_INSCRIPCION.CANCELADA)

                            list_matinscritas_resp.Insert(i, mat_inscrita_resp)
                        End If
                    Next

                    '-----------Agregando materias para insertarlas a la BD
                    For i = 0 To list_matinscritas.Count - 1
                        mat_inscrita = list_matinscritas.Item(i)
                        existe_mat = False
                        If list_matinscritas_resp Is Nothing Then list_matinscritas_resp = New ArrayList
                        If list_matinscritas_resp.Count > 0 Then
                            For j As Short = 0 To list_matinscritas_resp.Count - 1
                                ' A current course already exists in the backup if its plan key
                                ' equals either key of some backup entry; otherwise the loop
                                ' continues to the next entry.
                                If mat_inscrita.RegresaMateriaPlanEstudio <> CType(list_matinscritas_resp(j), MAT_INSCRITAA).RegresaMateriaPlanEstudio _
                                AndAlso mat_inscrita.RegresaMateriaPlanEstudio <> CType(list_matinscritas_resp(j), MAT_INSCRITAA).RegresaMateriaRevalidada Then Continue For
                                existe_mat = True
                                Exit For
                            Next
                        End If
                        'Agregamos la materia a list_matinscritas_resp, ya que se trata de una nueva materia
                        If existe_mat = False Then
                            ' The copy keeps the current entry's own enrollment state; entries
                            ' appended here are not revisited because this loop walks the current
                            ' list.
                            list_matinscritas_resp.Add((New MAT_INSCRITAA(mat_inscrita.RegresaMateriaPlanEstudio, mat_inscrita.Regresa_Oportunidad, _
                                mat_inscrita.RegresaMateriaRevalidada, mat_inscrita.RegresaTipoModalidad, mat_inscrita.Regresa_Nivel, _
                                mat_inscrita.Regresa_TipoMateria_PreInscrita, mat_inscrita.Regresa_Edo_Inscripcion, mat_inscrita.Regresa_Paquete, _
                                mat_inscrita.Regresa_Clave_Grupo, mat_inscrita.Regresa_ClaveTipoMateria)))
                        End If
                    Next
                Else
                    ' Backup missing or empty while courses are enrolled: the whole backup is
                    ' produced from the current list.
                    list_matinscritas_resp = Respalda_Lista_Inscritas(list_matinscritas, False)
                End If
            Else
                ' No courses are enrolled now, so every backed-up course is marked cancelled.
                If list_matinscritas_resp IsNot Nothing AndAlso list_matinscritas_resp.Count > 0 Then
                    For i As Short = 0 To list_matinscritas_resp.Count - 1
                        mat_inscrita_resp = list_matinscritas_resp.Item(i)
                        'Se quita la materia del la colección para actualizarla con el nuevo estado
                        list_matinscritas_resp.RemoveAt(i)

                        'Se actualiza el estado de la materia mat_inscrita_resp
                        mat_inscrita_resp.Asigna_Edo_Inscripcion(EDO_INSCRIPCION.CANCELADA)

                        list_matinscritas_resp.Insert(i, mat_inscrita_resp)
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
        Return list_matinscritas_resp
    End Function

    ''' <summary>
    ''' Pushes the enrollment state of each enrolled course onto the course buttons in
    ''' Array_materias, reading only form fields. When list_mat_revalidadas_encontrada is missing or
    ''' empty no button is touched.
    ''' </summary>
    Private Sub Actualiza_Edo_Inscripcion_ArregloMaterias()
        Dim clsbtn As CBotonMateria
        If list_matinscritas IsNot Nothing Then
            For Each mat_inscrita As MAT_INSCRITAA In list_matinscritas
                If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                    ' Only enrolled courses not found in the revalidated list with
                    ' LISTA_DE_ESPERA or REVALIDADA_SIN_INSCRIBIR state drive the update. Each
                    ' one writes its state to the button whose Name matches its plan course
                    ' key.
                    If Not Compartida.Existe_Materia_lmaterias_revalidadas2(mat_inscrita.RegresaMateriaPlanEstudio, list_mat_revalidadas_encontrada, EDOMATERIAS.LISTA_DE_ESPERA, EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR) Then
                        ' Walked from 1 to Count, so Array_materias is indexed as a one-based
                        ' collection; every button whose Name matches receives the state, not just
                        ' the first.
                        For j As Integer = 1 To Array_materias.Count
                            clsbtn = Array_materias(j)
                            If clsbtn.Regresa_Boton.Name = mat_inscrita.RegresaMateriaPlanEstudio Then
                                clsbtn.Asigna_Edo_Inscripcion(mat_inscrita.Regresa_Edo_Inscripcion)
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recomputes states in the form field list_mat_revalidadas_encontrada, which is modified in
    ''' place and also returned. First every revalidation tied to a pre-enrolled course is set to
    ''' CANCELADA_SIN_INSCRIBIR; then every one tied to an enrolled course is set to LISTA_DE_ESPERA
    ''' or REVALIDADA_SIN_INSCRIBIR. The second pass runs later, so a revalidation linked to both
    ''' kinds of course ends with the enrolled state. A missing pre-enrolled list throws at Count
    ''' and is swallowed, returning the field unchanged.
    ''' </summary>
    Private Function Actualiza_edo_list_mat_revalidadas_encontrada(ByVal list_mat_preinscritas As ArrayList, ByVal list_matinscritas As ArrayList) As ArrayList
        Try
            For i As Short = 0 To list_mat_preinscritas.Count - 1
                Dim mat_preinscrita As New MAT_PRE_INSCRITAA
                Dim mat_revalidada As New MAT_REV_USADAA
                mat_preinscrita = CType(list_mat_preinscritas.Item(i), MAT_PRE_INSCRITAA)
                If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                    For j As Short = 0 To list_mat_revalidadas_encontrada.Count - 1
                        mat_revalidada = CType(list_mat_revalidadas_encontrada.Item(j), MAT_REV_USADAA)
                        ' A revalidation is tied to a pre-enrolled course when its key equals
                        ' either the course's plan key or its course key.
                        If mat_revalidada.CLaveRevalidada = mat_preinscrita.ClaveMateriaPlan OrElse mat_revalidada.CLaveRevalidada = mat_preinscrita.ClaveMateria Then
                            'Se quita la materia del la colección para actualizarla con el nuevo estado
                            list_mat_revalidadas_encontrada.RemoveAt(j)

                            'Se actualiza el estado de la materia
                            mat_revalidada.Estado(EDOMATERIAS.CANCELADA_SIN_INSCRIBIR)

                            list_mat_revalidadas_encontrada.Insert(j, mat_revalidada)
                        End If
                    Next
                Else
                    ' With no revalidations there is nothing to update, so both passes are
                    ' skipped; an empty pre-enrolled list never reaches this and still runs the
                    ' second pass.
                    GoTo SALIR
                End If
            Next

            If list_matinscritas IsNot Nothing AndAlso list_matinscritas.Count > 0 Then
                Dim mat_inscrita As New MAT_INSCRITAA
                Dim mat_revalidada As New MAT_REV_USADAA
                For j As Short = 0 To list_matinscritas.Count - 1
                    mat_inscrita = list_matinscritas.Item(j)
                    If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                        For i As Short = 0 To list_mat_revalidadas_encontrada.Count - 1
                            mat_revalidada = CType(list_mat_revalidadas_encontrada.Item(i), MAT_REV_USADAA)
                            ' Same rule for enrolled courses, using the plan key or the
                            ' revalidated key.
                            If mat_revalidada.CLaveRevalidada = mat_inscrita.RegresaMateriaPlanEstudio OrElse mat_revalidada.CLaveRevalidada = mat_inscrita.RegresaMateriaRevalidada Then
                                'Se quita la materia del la colección para actualizarla con el nuevo estado
                                list_mat_revalidadas_encontrada.RemoveAt(i)
                                'Se actualiza el estado de la materia
                                If mat_inscrita.RegresaTipoModalidad <> TIPO_MODALIDAD_PRE.APROBATORIA_IGUALDAD AndAlso mat_inscrita.RegresaTipoModalidad <> TIPO_MODALIDAD_PRE.APROBATORIA_EQUIVALENCIA Then
                                    ' Example: an enrolled course with modality EQUIVALENCIA
                                    ' leaves its revalidation on LISTA_DE_ESPERA, while
                                    ' APROBATORIA_IGUALDAD or APROBATORIA_EQUIVALENCIA give
                                    ' REVALIDADA_SIN_INSCRIBIR.
                                    mat_revalidada.Estado(EDOMATERIAS.LISTA_DE_ESPERA)
                                Else
                                    mat_revalidada.Estado(EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR)
                                End If
                                list_mat_revalidadas_encontrada.Insert(i, mat_revalidada)
                            End If
                        Next
                    Else
                        Exit For
                    End If
                Next

            End If

        Catch ex As Exception

        End Try
SALIR:
        Return list_mat_revalidadas_encontrada
    End Function

    ''' <summary>
    ''' Runs Actualiza_GrupoInscrito with the new group key, following the same open, fill and close
    ''' pattern as the authorization update. It succeeds when the first cell is greater than zero;
    ''' an empty result or a value of zero or less returns False without touching [error], and only
    ''' an exception sets the message.
    ''' </summary>
    Private Function Actualiza_GrupoInscrito_BD(ByVal claveMateria As String, ByRef [error] As String, ByVal sqlconection As SqlClient.SqlConnection, ByVal ciclo As String, ByVal periodo As String, ByVal carrera As String, ByVal plan As String, ByVal generacion As Short, ByVal claveGrupoNuevo As String) As Boolean
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter("Actualiza_GrupoInscrito", sqlconection)
        da.SelectCommand.CommandTimeout = 20000
        da.SelectCommand.CommandType = CommandType.StoredProcedure

        da.SelectCommand.Parameters.Add(New SqlParameter("@cve_unica", SqlDbType.Int, 7))
        da.SelectCommand.Parameters("@cve_unica").Value = str_clave

        da.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@carrera").Value = carrera

        da.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@plan").Value = plan

        da.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@generacion").Value = generacion

        da.SelectCommand.Parameters.Add(New SqlParameter("@ciclo", SqlDbType.Char, 9))
        da.SelectCommand.Parameters("@ciclo").Value = ciclo

        da.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        da.SelectCommand.Parameters("@periodo").Value = periodo

        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_materia", SqlDbType.Int, 5))
        da.SelectCommand.Parameters("@clave_materia").Value = claveMateria

        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_grupo", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@clave_grupo").Value = claveGrupoNuevo

        Try
            sqlconection.Open()
            da.Fill(dt)

            '----------Si se jalaron datos (consulto si ya esta disponible o no)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                sqlconection.Close()
                If da IsNot Nothing Then
                    da.Dispose()
                    da = Nothing
                End If
                ' Unlike the authorization update, any positive value counts, e.g. 1 or 3 both
                ' return True.
                If dt.Rows(0).Item(0) > 0 Then
                    Return True
                End If
            End If

        Catch ex As Exception
            [error] = "Ocurrió un error actualizar el grupo"
        End Try

        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If

        Return False
    End Function

    ''' <summary>
    ''' Refreshes the enrolled list and its dependants after enrolling by hours and returns the
    ''' merged backup list. The plan passed to the reload is read from the first row of
    ''' DS_datosAlumno, and errors reported in [error] do not stop the later steps.
    ''' </summary>
    Private Function Actualiza_Listas_Despues_InscribirxHoras(ByVal list_matinscritas_resp As ArrayList, ByVal generacion As Short, ByVal plan As Short, ByRef [error] As String, ByVal DT_MateriasxPlanEstudios As DataTable, ByVal esWEB As Boolean) As ArrayList
        ' The current list_matinscritas is passed in as an argument while its result replaces the
        ' field.
        list_matinscritas = Compartida.Regresa_lMateriasINSCRITAS(SqlConnection, str_carrera, CType(DS_datosAlumno.Tables(0).Rows(0).Item("clave_plan_estudios"), Short), cicloEscolarActual, cicloEscolarInscripcion, generacion, str_clave, CType(int_ultimo_plan, Short), DS_kardex, list_mat_electivas_opcion, DT_MateriasxPlanEstudios, list_mat_revalidadas_encontrada, [error], list_matrevalidadas, Me.obj_proceso_realizar, list_matinscritas_preinscritas, list_matinscritas, list_mat_solicita_alta, esWEB)
        If [error] <> "" Then
        End If
        ' Must run before the two calls below, since both read the updated list_matinscritas.
        list_matinscritas = Compartida.Actualiza_Campos_list_matinscritas(list_mat_preinscritas, list_matinscritas, list_mat_electivas_opcion)
        list_matinscritas_resp = Actualiza_Campos_list_matinscritas_resp(list_matinscritas, list_matinscritas_resp)
        ' Reads the form field list_mat_preinscritas and stores its result back into the
        ' revalidations field.
        list_mat_revalidadas_encontrada = Actualiza_edo_list_mat_revalidadas_encontrada(list_mat_preinscritas, list_matinscritas)
        Return list_matinscritas_resp
    End Function

    ''' <summary>
    ''' Acts only for APROBATORIA_EQUIVALENCIA: when a pre-enrolled course has the key being
    ''' inserted, each revalidation with that same key not yet CANCELADA_SIN_INSCRIBIR is cancelled
    ''' in the list and through Cambia_Edo_Materia_PRE_INS. Keys cancelled successfully are added
    ''' once to the ByRef list_claves_pre_tmp, which must not be Nothing. The returned pre-enrolled
    ''' list is not modified here.
    ''' </summary>
    Private Function Actualiza_lmateriasRevalidadas_en_lmateriasPreInscritas(ByVal clave_materia_insertar As String, ByVal list_mat_preinscritas As ArrayList, ByVal list_mat_revalidadas_encontrada As ArrayList, ByVal obj_tipo_modalidad_pre As TIPO_MODALIDAD_PRE, ByVal ultimo_plan As Integer, ByVal carrera As String, ByVal nivel As Short, ByVal tipo_materia As TIPOMATERIAS, ByVal tipo_proceso As Char, ByRef list_claves_pre_tmp As ArrayList, ByVal edoMateriaOriginal As EDOMATERIAS, ByVal clave_materia_inscribir_preinscribir As String, ByVal esta_preinscrita_autorizada As Short) As ArrayList
        Dim hubo_error As Boolean = False
        Dim error_sintaxis As String = ""
        Dim ExisteEnListaTemporal As Boolean = False
        If obj_tipo_modalidad_pre = TIPO_MODALIDAD_PRE.APROBATORIA_EQUIVALENCIA Then
            Dim edo_mat_tmp As EDOMATERIAS = EDOMATERIAS.OTRO_EDO
            If list_mat_preinscritas IsNot Nothing AndAlso list_mat_preinscritas.Count > 0 Then
                Dim mat_preinscrita As MAT_PRE_INSCRITAA

                For i As Short = 0 To list_mat_preinscritas.Count - 1
                    mat_preinscrita = CType(list_mat_preinscritas.Item(i), MAT_PRE_INSCRITAA)
                    If mat_preinscrita.ClaveMateria = clave_materia_insertar Then
                        If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                            Dim mat_revalidada_equiv As MAT_REV_USADAA
                            For j As Short = 0 To list_mat_revalidadas_encontrada.Count - 1
                                mat_revalidada_equiv = CType(list_mat_revalidadas_encontrada.Item(j), MAT_REV_USADAA)
                                If mat_revalidada_equiv.Clave = clave_materia_insertar Then
                                    If mat_revalidada_equiv.Estado <> EDOMATERIAS.CANCELADA_SIN_INSCRIBIR Then
                                        ' States listed in the first Case leave the revalidation
                                        ' untouched; any other state except
                                        ' REVALIDADA_SIN_INSCRIBIR leads to cancellation.
                                        Select Case edo_mat_tmp
                                            Case EDOMATERIAS.INSCRITA, EDOMATERIAS.LISTA_DE_ESPERA, EDOMATERIAS.PREINSCRITA, EDOMATERIAS.PASO_A_HISTORIA, EDOMATERIAS.REVALIDADA_INSCRITA, EDOMATERIAS.AUTORIZADA_LISTA_ESPERA
                                            Case Else
                                                If edo_mat_tmp <> EDOMATERIAS.REVALIDADA_SIN_INSCRIBIR Then
                                                    mat_revalidada_equiv.Estado(EDOMATERIAS.CANCELADA_SIN_INSCRIBIR)
                                                    list_mat_revalidadas_encontrada.RemoveAt(j)
                                                    list_mat_revalidadas_encontrada.Insert(j, mat_revalidada_equiv)
                                                    ' The in-memory entry is already replaced before
                                                    ' this call, so when it returns False the list stays
                                                    ' cancelled and only the error flag records the
                                                    ' failure.
                                                    If Cambia_Edo_Materia_PRE_INS(EDOMATERIAS.CANCELADA_SIN_INSCRIBIR, clave_materia_inscribir_preinscribir, str_carrera, nivel, list_matrequisito, _
                                                                                  tipo_materia, False, esta_preinscrita_autorizada, 0, mat_revalidada_equiv.Clave, True, str_facultad, lniveles_largos, edoMateriaOriginal) Then
                                                        For Each clav_pre As String In list_claves_pre_tmp
                                                            If clav_pre = mat_revalidada_equiv.Clave Then
                                                                ExisteEnListaTemporal = True
                                                                Exit For
                                                            End If
                                                        Next
                                                        If ExisteEnListaTemporal = False Then
                                                            list_claves_pre_tmp.Add(mat_revalidada_equiv.Clave)
                                                        End If
                                                    Else
                                                        hubo_error = True
                                                    End If
                                                End If
                                        End Select
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        End If
        If hubo_error = False Then
        Else
            ' One message is shown after all entries are processed, however many calls failed.
            MessageBox.Show("Ocurrió un error al intentar hacer el proceso," & vbCrLf & "favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return list_mat_preinscritas
    End Function

End Class
