Option Compare Text
Imports System.Data.SqlClient
Imports Calcular_No_Oportunidad.Calcular_No_Oportunidad
Imports Compartida.ForAll
Imports Calcular_Ciclo_Periodo
Imports System.Data.OleDb
Imports Generar_nivel_actual

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements IAutorizaciones


#Region " Variables "

    'Variable para insertar materias de los grupos que se pasan por parametro.

    'Lista de Materias totales
    'array que se va a usar para cargar los label de todas las materias

    'Objeto con las funciones compartidas.

    'Para obtener el periodo lectivo del alumno, buscar en la tabla "GruposTotalesXGeneracion", solo para traer los ciclos hacia atras de manera
    ' correcta, ya que al parecer el procedimiento que actualmente trae los ciclos hacia atras, trae hasta 3 ciclos hacia atras y los ordena en forma incorrecta y 
    ' al no ser así este arroja error porque los ultimos ciclos los toma del mapa como inscritos y al no estarlo arroja error.
    'parametro.

    'Esta variable va a tener el nivel por generacion
    'Objeto para obtener el ciclo y periodo actual.

    'Lista de materias que contienen las areas y los departamentos y sus respectivas coordenadas.

    'Variable que guarda la clave del alumno
    'Variable que contiene la clave de facultad a la cual pertenece el alumno.
    'Variable que contiene la clave de carrera a la cual pertenece el alumno.
    'Variable que guarda el valor del plan del alumno.

    'Variable que guarda el valor del tipo de ingreso del alumno.

    'Variable para guardar la clave de la materia que se va a inscribir.
    'Variable para guardar la clave de la materia que debe de inscribir.
    'Variable para validar el tipo de materia que se va a inscribir.

    'Variable para guardar la generacion del alumno.
    'Variable que guardará el plan actual.
    'Variable para guardar el parametro de intercambio niveles.
    'Lista de materias revalidadas encontradas
    'Dataset que guarda todos los datos del alumno que se obtiene del ds_datosalumno.
    'tabla que alamcena materias de ingles

#Region "Propiedades Crom"

#End Region

#End Region

#Region "Revalidaciones de la materia a preinscribir"

    ''' <summary>
    ''' Returns True when Es_Materia_RevalidadaNormal_Valida2 gives a message. It also clears
    ''' encontroMateria and the message flag so later steps skip this subject. The message shows
    ''' only if the flag was set.
    ''' </summary>
    Private Function MateriaRevalidacionYaInscrita(ByRef encontroMateria As Boolean, ByRef mostrarMsgRevAutorizada As Boolean, _
                                                   ByVal claveMateriaRevalidada As String) As Boolean
        Dim mensaje As String = Es_Materia_RevalidadaNormal_Valida2(claveMateriaRevalidada)
        If mensaje <> "" Then
            If mostrarMsgRevAutorizada Then
                MessageBox.Show(mensaje, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            encontroMateria = False
            mostrarMsgRevAutorizada = False
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub EsRevalidacionDeElectiva(ByRef electivaIntermedia As Boolean, ByVal materiaRevalidada As MAT_REV_USADAA)
        ' Applies only to faculty "015", with a non-empty revalidated key, when the revalidated
        ' plan is not at or below the student's plan. Under Option Compare Text, string
        ' comparisons here ignore case.
        If str_facultad = "015" AndAlso Not String.IsNullOrEmpty(materiaRevalidada.Clave()) AndAlso Not materiaRevalidada.Plan() <= str_plan Then
            If {TIPOS_MATERIAS.ELECTIVA, TIPOS_MATERIAS.ELECTIVA_LIBRE, TIPOS_MATERIAS.ELECTIVA_PROFESIONAL}.Contains(clave_tipo_materiaGG) _
               AndAlso {TIPOS_MATERIAS.ELECTIVA, TIPOS_MATERIAS.ELECTIVA_LIBRE, TIPOS_MATERIAS.ELECTIVA_PROFESIONAL}.Contains(materiaRevalidada.TipoMateria()) Then
                ' Set only when both subjects are elective kinds. Nothing here sets it back to
                ' False.
                electivaIntermedia = True
            End If
        End If
    End Sub

    Private Sub MensajeInscribirRevalidacion(ByRef mostrarMsgRevAutorizada As Boolean, ByRef encontroMateria As Boolean, _
                                             ByVal conteoRevalidaciones As Short, ByVal nombresMateriasRevalidar As String, _
                                             ByRef LMateriasRevalidadas As ArrayList)
        If mostrarMsgRevAutorizada Then
            Dim nombreMateria As String = Compartida.Busca_Nombre_Materia2(clave_materia_preinscrita, list_materias)
            MessageBox.Show(String.Format("La Materia ""{0}""será revalidada por: {1}{2}", nombreMateria, vbCrLf, vbCrLf) & _
                            String.Format("{0} {1}del Plan Actual {2}{3}", nombresMateriasRevalidar, vbCrLf, vbCrLf, vbCrLf), _
                            "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Cleared so the same notice is not repeated for this subject.
            mostrarMsgRevAutorizada = False
        End If
    End Sub

    Private Function VerificarMateriasIncluyentes(ByVal LMateriasRevalidadas As ArrayList) As Boolean
        Dim lista As List(Of MAT_REV_USADAA) = LMateriasRevalidadas.Cast(Of MAT_REV_USADAA)().ToList()
        ' An empty list gives True. Every element must be a MAT_REV_USADAA or the cast throws.
        Return lista.All(Function(m) m.incluyente())
    End Function

    Private Function CargarPanelRevalidacionExcluyente(ByRef LMateriasRevalidadas As ArrayList) As Boolean
        Dim frmRevalidacion As New AutorizacionesMaterias.FRevalidacionExluyente(LMateriasRevalidadas, list_materias)
        frmRevalidacion.ShowDialog()
        Dim resultado As Boolean = frmRevalidacion.Resultado
        ' The list is replaced only after the dialog closes. On a rejected dialog the caller gets
        ' an empty list, not Nothing, so it can still be iterated.
        If resultado Then
            LMateriasRevalidadas = frmRevalidacion.LMateriasRevalidadas
        Else
            LMateriasRevalidadas = New ArrayList()
        End If
        Return resultado
    End Function

    Private Sub ProcesarRevaidacionPorAutorizacion(ByRef encontroMateria As Boolean, _
                                                   ByRef modalidadPreinscripcion As TIPO_MODALIDAD_PRE, _
                                                   ByRef bandconfirmaPreiscribir As Boolean, _
                                                   ByRef bandcadenaAutorizacion As Boolean, _
                                                   ByRef [error] As String, _
                                                   ByRef mostrarMsgRevAutorizada As String, _
                                                   ByVal ultimoPlan As Short, _
                                                   ByVal procesoFinalRealizar As PROCESO_FINAL_REALIZAR, _
                                                   ByRef LMateriasRevalidadas As ArrayList, _
                                                   ByVal cadenaAutoriza As String)
        Dim nombresMateriasRevalidar As String = ""
        ' Nothing runs for a cancelled process or when no subject was found.
        If encontroMateria AndAlso procesoFinalRealizar <> PROCESO_FINAL_REALIZAR.CANCELAR Then
            ObtenerRevalidacionMateriasXAutorizacion(nombresMateriasRevalidar, LMateriasRevalidadas)
            MensajeInscribirRevalidacionXAutorizacion(mostrarMsgRevAutorizada, bandconfirmaPreiscribir, bandcadenaAutorizacion, _
                                                      cadenaAutoriza, nombresMateriasRevalidar)
        End If
    End Sub

    ''' <summary>
    ''' Only authorized revalidations that point at the subject being preinscribed are listed. The
    ''' subject's own key is skipped so it is not named as its own substitute. Each name ends in a
    ''' line break. A Nothing or empty list leaves the string unchanged.
    ''' </summary>
    Private Sub ObtenerRevalidacionMateriasXAutorizacion(ByRef nombresMateriasRevalidar As String, ByVal LMateriasRevalidadas As ArrayList)
        If Not LMateriasRevalidadas Is Nothing AndAlso LMateriasRevalidadas.Count > 0 Then
            For Each materiaRevalidada As MAT_REV_USADAA In LMateriasRevalidadas
                If materiaRevalidada.CLaveRevalidada() = clave_materia_preinscrita _
                   AndAlso materiaRevalidada.Estado() = EDOMATERIAS.REVALIDADA_AUTORIZADA Then
                    If materiaRevalidada.Clave() <> clave_materia_preinscrita Then
                        nombresMateriasRevalidar = nombresMateriasRevalidar & _
                            Compartida.Busca_Nombre_Materia2(materiaRevalidada.Clave(), list_materias) & vbCrLf
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' When revalidation names exist, the subject is confirmed without asking. Otherwise the user
    ''' is asked, and bandcadenaAutorizacion is set whatever the answer; only Yes sets
    ''' bandconfirmaPreiscribir. With no names and no valid authorization, nothing changes.
    ''' </summary>
    Private Sub MensajeInscribirRevalidacionXAutorizacion(ByRef mostrarMsgRevAutorizada As Boolean, _
                                                          ByRef bandconfirmaPreiscribir As Boolean, _
                                                          ByRef bandcadenaAutorizacion As String, _
                                                          ByVal cadenaAutoriza As String, _
                                                          ByVal nombresMateriasRevalidar As String)
        If nombresMateriasRevalidar <> "" Then
            If mostrarMsgRevAutorizada Then
                Dim nombreMateria As String = Compartida.Busca_Nombre_Materia2(clave_materia_preinscrita, list_materias)
                MessageBox.Show(String.Format("La Materia {0} {1}", nombreMateria, vbCrLf) & _
                                String.Format("será revalidada por: {0}{1}{2} {3}", vbCrLf, vbCrLf, nombresMateriasRevalidar, vbCrLf) & _
                                cadenaAutoriza, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            bandcadenaAutorizacion = True
            bandconfirmaPreiscribir = True
            ' Cleared so the notice is shown at most once per flag.
            mostrarMsgRevAutorizada = False
        ElseIf cadena_autorizada <> "" AndAlso Es_Grupo_Valido_Autorizacion(str_grupos) Then
            Dim mensaje As String = cadenaAutoriza & vbCrLf & "¿ Desea PRE-INSCRIBIR la materia ?"
            Dim respuesta As DialogResult = MessageBox.Show(mensaje, "AVISO", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If respuesta = DialogResult.Yes Then
                bandconfirmaPreiscribir = True
            End If
            bandcadenaAutorizacion = True
        End If
    End Sub

#End Region

#Region "Busca materias inscritas que no esten contempladas en el plan de estudios para ponerle el tipo de bloque"
    Private Sub Busca_Materias_Inscritas_NO_PlanEstudios()

        Dim list_materias_no_plan_aux As ArrayList = New ArrayList()
        Dim contador_for As Short
        Dim DT_UltimoPlan As DataTable
        ' Table 6 of the student dataset is handed to Busca_Materia_Autorizada on every iteration.
        DT_UltimoPlan = DS_datosAlumno.Tables(6)

        'Variable para no modificar el caso 3ra revalidacion al cargar las materias inscritas no encontradas en plan de estudio
        Dim no_modificar_3ravez_revalida As Boolean = False

        Dim bandera_existe_materia_revalidar_encontrada As Boolean = False
        Dim obj_tipo_modalida_pre As TIPO_MODALIDAD_PRE = TIPO_MODALIDAD_PRE.NORMAL

        Dim bandera_encontrada As Boolean = False


        If Not list_matinscritas Is Nothing Then
            For contador_for = 0 To list_matinscritas.Count - 1
                Dim obj_materia As MAT_INSCRITAA = CType(list_matinscritas(contador_for), MAT_INSCRITAA)

                'Validacion para las materias inscritas en el kardex
                If tipo_prueba <> TIPO_MAPA.COMPENSATIONSX _
                    AndAlso tipo_prueba <> TIPO_MAPA.COMPENSATIONS_MASX _
                    AndAlso tipo_prueba <> TIPO_MAPA.COMPENSATIONS_1SX _
                    OrElse ((tipo_prueba = TIPO_MAPA.COMPENSATIONSX _
                         OrElse tipo_prueba = TIPO_MAPA.COMPENSATIONS_MASX _
                         OrElse tipo_prueba = TIPO_MAPA.COMPENSATIONS_1SX) _
                        AndAlso Not Esta_lSolicitudesAutorizaciones(obj_materia.RegresaMateriaPlanEstudio,
                                                                lSolicitudesAutorizaciones)) Then
                    ' Reached for every map type except the three compensation types. For those
                    ' types, a subject is reached only when it has no entry in
                    ' lSolicitudesAutorizaciones. Only subjects that Busca_Materia_ArrayMaterias
                    ' does not find go on to the revalidation checks.
                    If Not Busca_Materia_ArrayMaterias(obj_materia, bandera_encontrada, Nothing, False) Then
                        'Verificar materias revalidadas
                        list_mat_revalidadas_encontrada =
                            BuscaMateriaRevalidadaCargar(list_matrevalidadas, obj_materia.RegresaMateriaPlanEstudio(),
                                                         int_ultimo_plan, str_carrera,
                                                         bandera_existe_materia_revalidar_encontrada,
                                                         obj_tipo_modalida_pre, EDOMATERIAS.REVALIDADA_INSCRITA,
                                                         list_mat_revalidadas_encontrada)

                        ' BuscaMateriaRevalidadaCargar resets the flag to False on entry, so it
                        ' reflects only the current subject.
                        If bandera_existe_materia_revalidar_encontrada Then
                            Dim an As Short = 0
                            obj_materia = Modifica_lMaterias_Revalidadas_Encontrada_CUR(obj_materia,
                                                                                          an, list_matrequisito,
                                                                                          lniveles_largos)
                        Else
                            ' Authorized revalidations are tried only when no normal revalidation
                            ' matched this subject. The found list keeps accumulating across all
                            ' inscribed subjects. Table 0 must have at least one row, and str_plan
                            ' must convert to Short.
                            list_mat_revalidadas_encontrada =
                        Compartida.Busca_Materia_Autorizada(obj_materia.RegresaMateriaPlanEstudio(), "",
                                                 bandera_existe_materia_revalidar_encontrada,
                                                 obj_tipo_modalida_pre, False,
                                                 bandera_caso_3avez_revalidacion, cicloEscolarInscripcion, str_carrera,
                                                 obj_materia.Regresa_Nivel(), DT_UltimoPlan,
                                                 CType(str_plan, Short), CType(generacion, Short),
                                                 CType(int_ultimo_plan, Short), False, no_modificar_3ravez_revalida, "",
                                                 DT_Ingles, str_clave, "", list_mat_revalidadas_encontrada,
                                                 list_matrevalidadas, list_materias, str_facultad,
                                                 DS_datosAlumno.Tables(0).Rows(0)("tipo_ingreso"), nivelxGeneracion,
                                                 SqlConnection, list_materias_no_plan_aux, periodo_lectivo,
                                                 area_especializacion)


                            If bandera_existe_materia_revalidar_encontrada Then
                                Dim an As Short = 0
                                obj_materia = Modifica_lMaterias_Revalidadas_Encontrada_CUR(obj_materia,
                                                                                              an, list_matrequisito, lniveles_largos)
                            End If

                        End If

                    End If


                End If
            Next
        End If

    End Sub

#End Region

#Region "Devuelve el grupo 'A/B/C' en el que estaba inscrita la materia dada, sea preinscrita, revalidada o existente"

    ''' <summary>
    ''' The first entry matching either key, as a plan-of-study key or as a revalidated key, wins.
    ''' The parameters hide the fields of the same names.
    ''' </summary>
    Private Function BuscaGrupoMateriaInscrita(list_matinscritas As ArrayList, clave_materia_inscribir_preinscribir As String, clave_materia_preinscrita As String) As String
        If Not list_matinscritas Is Nothing Then
            If list_matinscritas.Count > 0 Then
                For contador_for_mat As Int16 = 0 To list_matinscritas.Count - 1
                    Dim objMateriaInscrita As MAT_INSCRITAA
                    If CType(list_matinscritas(contador_for_mat), MAT_INSCRITAA).RegresaMateriaPlanEstudio = clave_materia_inscribir_preinscribir _
                       OrElse CType(list_matinscritas(contador_for_mat), MAT_INSCRITAA).RegresaMateriaPlanEstudio = clave_materia_preinscrita _
                       OrElse CType(list_matinscritas(contador_for_mat), MAT_INSCRITAA).RegresaMateriaRevalidada = clave_materia_inscribir_preinscribir _
                       OrElse CType(list_matinscritas(contador_for_mat), MAT_INSCRITAA).RegresaMateriaRevalidada = clave_materia_preinscrita Then
                        objMateriaInscrita = CType(list_matinscritas(contador_for_mat), MAT_INSCRITAA)

                        Return objMateriaInscrita.Regresa_Clave_Grupo
                    End If
                Next
            End If
        End If
        ' Two spaces, not an empty string, when nothing matches or the list is Nothing or empty.
        Return "  "
    End Function

#End Region

    ''' <summary>
    ''' First matching request wins. Returns an empty string when none matches. The list must not be
    ''' Nothing, since For Each over Nothing throws.
    ''' </summary>
    Private Function BuscaGrupoMateriaAutorizaciones(ByVal lSolicitudesAutorizaciones As ArrayList, ByVal clave_materia As String)
        Dim grupo As String = ""
        For Each solicitudAutorizacion As SOLICITUDES_AUTORIZACIONES In lSolicitudesAutorizaciones
            If solicitudAutorizacion.claveMateriaSolicitud = clave_materia Then
                grupo = solicitudAutorizacion.claveGrupo
                Exit For
            End If
        Next
        'Fin recorre lista
        Return grupo
    End Function



#Region "Revisa materias en el arraylist de revalidadas."

#Region "BuscaMateriaRevalidada."
    ''' <summary>
    ''' Only revalidation rows whose taken subject matches and whose plan equals ultimo_plan count.
    ''' The new-plan subject must also be on the map, its prerequisite must be passed, and its state
    ''' must allow insertion. The modality is set only on a match and is never reset to NORMAL here.
    ''' </summary>
    Private Function BuscaMateriaRevalidadaCargar(ByVal list_matrevalidadas As ArrayList, _
                                          ByVal clave_materia_buscar As String, _
                                          ByVal ultimo_plan As Integer, _
                                          ByVal carrera As String, _
                                          ByRef encontro_materia As Boolean, _
                                          ByRef obj_tipo_modalida_pre As TIPO_MODALIDAD_PRE, _
                                          ByVal edo As EDOMATERIAS, _
                                          ByVal list_mat_revalidadas_encontrada As ArrayList) As ArrayList
        ' Reset first, so a caller sees True only when this call inserted something.
        encontro_materia = False
        'Inicializar arraylist
        If list_mat_revalidadas_encontrada Is Nothing Then
            ' A Nothing list is replaced, so the returned list is never Nothing.
            list_mat_revalidadas_encontrada = New ArrayList()
        End If
        'verificar si hay materias que deban de ser revalidadas.
        If Not list_matrevalidadas Is Nothing Then
            For Each obj_matREVALIDADA As MAT_REVALIDADAA In list_matrevalidadas
                If obj_matREVALIDADA.MateriaLlevada = clave_materia_buscar _
            AndAlso obj_matREVALIDADA.Plan = ultimo_plan Then
                    Dim t_materia_nueva_plan As String = obj_matREVALIDADA.MateriaRevalidada
                    Dim obj_mat_temp As CBotonMateria = Regresa_ObjMateria(t_materia_nueva_plan, 0)
                    If Not obj_mat_temp Is Nothing Then
                        'Si se encontro materia requisito con calificacion aprobatoria
                        If Existe_MateriaRequisito_Aprobada(obj_matREVALIDADA.MateriaRevalidada) _
                           AndAlso Valida_EdoMateria_Insertar_ListaRevalidaciones(obj_mat_temp.Regresa_EdoMateria) = PROCESOMATERIA.INSERTAR Then
                            Compartida.Inserta_lMatRevalidadas_Encontradas(obj_matREVALIDADA.MateriaLlevada, _
                                                        obj_matREVALIDADA.MateriaRevalidada, edo, _
                                                        list_mat_revalidadas_encontrada, obj_matREVALIDADA.TipoMateria, _
                                                        int_ultimo_plan, obj_matREVALIDADA.Incluyente)
                            encontro_materia = True
                            obj_tipo_modalida_pre = TIPO_MODALIDAD_PRE.POR_REVALIDACION

                        End If 'Fin si no existe materiaRquisito aprobada
                    End If 'Fin si se encontro materia revalidadas
                End If
            Next
        End If 'Fin si hay materias a revalidar.
        Return list_mat_revalidadas_encontrada
    End Function 'Fin de la función BuscaMateriasRevalidadas.
#End Region

#End Region

#Region "Carga los valores de carrera y plan de la materia a partir de la clave de la materia y la clave del grupo pasado"
    ''' <summary>
    ''' Busca los datos de una materia que no estan en los kardex del sistema (ya sean kardex_compensatorios o maestros_inscritos)
    ''' para optener su carrera y plan
    ''' </summary>
    ''' <param name="claveMateria">la clave de la materia a buscar</param>
    ''' <param name="claveGrupo">los grupos de la materia en los que se debera buscar la materia</param>
    ''' <returns>True si se encontro el grupo y la materia en el</returns>
    Private Function Buscar_Carrera_Plan_BD(ByVal claveMateria As String, ByVal claveGrupo As String, ByRef [error] As String, _
                                            sqlconection As SqlConnection, ciclo As String, periodo As String, _
                                            ByRef carreraMateria As String, ByRef planMateria As String) As Boolean

        Dim tablaGruposCP As New DataTable()
        Dim data_adapaterGruposCP As New SqlDataAdapter("Buscar_Carrera_Plan", sqlconection)
        data_adapaterGruposCP.SelectCommand.CommandType = CommandType.StoredProcedure

        Try
            ' Sizes follow the stored procedure: group Char 3, cycle Char 9, period Char 2. The
            ' subject key is sent as Int, so a non-numeric key fails inside the Try.
            data_adapaterGruposCP.SelectCommand.Parameters.Add(New SqlParameter("@clave_grupo", SqlDbType.Char, 3))
            data_adapaterGruposCP.SelectCommand.Parameters("@clave_grupo").Value = claveGrupo

            data_adapaterGruposCP.SelectCommand.Parameters.Add(New SqlParameter("@clave_materia", SqlDbType.Int, 5))
            data_adapaterGruposCP.SelectCommand.Parameters("@clave_materia").Value = claveMateria

            data_adapaterGruposCP.SelectCommand.Parameters.Add(New SqlParameter("@ciclo", SqlDbType.Char, 9))
            data_adapaterGruposCP.SelectCommand.Parameters("@ciclo").Value = ciclo

            data_adapaterGruposCP.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
            data_adapaterGruposCP.SelectCommand.Parameters("@periodo").Value = periodo

            ' The connection must be closed on entry, since opening an open connection throws.
            ' Success closes it here, an exception in the Catch, and every other path after the
            ' Try.
            sqlconection.Open()
            data_adapaterGruposCP.Fill(tablaGruposCP)
            If Not tablaGruposCP Is Nothing Then
                If tablaGruposCP.Rows.Count > 0 Then

                    sqlconection.Close()
                    If Not data_adapaterGruposCP Is Nothing Then
                        data_adapaterGruposCP.Dispose()
                        data_adapaterGruposCP = Nothing
                    End If

                    carreraMateria = tablaGruposCP.Rows(0).Item("clave_carrera_materia")
                    planMateria = tablaGruposCP.Rows(0).Item("clave_plan_estudios")


                    Return True
                End If 'Fin de si el count >0
            End If 'Fin si table no es nothing
        Catch ex As Exception
            [error] = "Ocurrió un error al buscar el plan de estudios"
            If sqlconection.State = ConnectionState.Open Then
                sqlconection.Close()
            End If
            Return False
        End Try
        'Cerrar la conexion
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        ' A False return without an exception leaves this text in [error].
        [error] = "El grupo no fué encontrado..."
        Return False

    End Function


#End Region

#Region "Busca los nombres de las areas y calcula el numero maximo de materias que tiene un area."

#Region "Busca Datos Areas."
    ''' <summary>
    ''' Runs only when both the department and area lists are non-empty. Each area is removed and
    ''' re-inserted at the same index in the copy, so the order of lpos_areas is kept.
    ''' </summary>
    Private Sub Buscar_DatosAreas()
        If Not lpos_dptos Is Nothing Then
            If lpos_dptos.Count > 0 Then
                If Not lpos_areas Is Nothing Then
                    If lpos_areas.Count > 0 Then
                        Dim color_fondo As Color = Color.White
                        Dim color_letra As Color = Color.White

                        Dim tempPosAreas As POS_AREAS

                        Dim lpos_areasAux As New ArrayList
                        lpos_areasAux.AddRange(lpos_areas)

                        Dim longitud As Integer = 0

                        For contador As Short = 0 To lpos_areas.Count - 1
                            tempPosAreas = CType(lpos_areas(contador), POS_AREAS)

                            longitud = CalcularMaxMatAreas(tempPosAreas)
                            'modifico aqui el nombre del area correspondiente.
                            lpos_areasAux.RemoveAt(contador)
                            tempPosAreas.matxareas = CType(longitud, Short)
                            'Modifico el nombre del area
                            tempPosAreas.nombre = Regresa_Nombre_Area(CType(tempPosAreas.area, AREAS))
                            'modifico el color de fondo del area 
                            Regresa_Colores_Areas(tempPosAreas.area, color_fondo, color_letra, intercambiar_niveles)
                            tempPosAreas.color_fondo = color_fondo
                            tempPosAreas.color_letra = color_letra
                            lpos_areasAux.Insert(contador, tempPosAreas)

                        Next

                        ' Only faculty "021" merges its paired areas.
                        If str_facultad = "021" Then
                            UnirAreasPsicologia(lpos_areasAux)
                        End If

                        ' Refilled in place, so anything holding lpos_areas sees the updated
                        ' entries.
                        lpos_areas.Clear()
                        lpos_areas.AddRange(lpos_areasAux)
                    End If
                End If
            End If
        End If

    End Sub
#End Region

    'Valida las lineas de conocimiento de las materias y regresa en numero la cantidad de materias maximas en un area.
    'Entrada: Objeto del area donde encontro la materia.
    'Salida: Cantidad de materias en total del area.
    Private Function CalcularMaxMatAreas(ByVal obj_area As POS_AREAS)
        ' 100 is the starting minimum, so knowledge lines are assumed to stay below 100. linea_min
        ' and linea_max_aux hold one level; linea_min_aux and linea_max hold the whole area.
        Dim linea_min As Integer = 100
        Dim linea_min_aux As Integer = 100
        Dim linea_max As Integer = 0
        Dim linea_max_aux As Integer = 0

        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)


        For contador_niveles_c As Int16 = 0 To DS_datosAlumno.Tables(12).Rows.Count - 1
            linea_max_aux = 0
            ' Only the per-level values reset here. The overall minimum and maximum carry across
            ' levels.
            linea_min = 100

            For contador_fc As Int16 = 0 To dtMaterias.Rows.Count - 1
                If dtMaterias.Rows(contador_fc)("nivel") = DS_datosAlumno.Tables(12).Rows(contador_niveles_c)("nivel") Then
                    If dtMaterias.Rows(contador_fc)("clave_area") = obj_area.area Then
                        If linea_max_aux < dtMaterias.Rows(contador_fc)("linea_conocimiento") Then
                            linea_max_aux = dtMaterias.Rows(contador_fc)("linea_conocimiento")
                        End If
                        If linea_min > dtMaterias.Rows(contador_fc)("linea_conocimiento") Then
                            linea_min = dtMaterias.Rows(contador_fc)("linea_conocimiento")
                        End If

                    End If
                End If
            Next
            If linea_max_aux > linea_max Then
                linea_max = linea_max_aux
            End If
            If linea_min < linea_min_aux Then
                linea_min_aux = linea_min
            End If

        Next
        Return linea_max - linea_min_aux + 1

    End Function

    'Une las Areas de Formacion Basica y el Eje Transversal Aplicado de Psicologia
    'Si el MaxMatxArea de Area Formacion Basica es > Eje transversal, se le asigna este valor al Area Formacion Basica
    'Se quita el Eje Transversal de la lista
    Private Sub UnirAreasPsicologia(ByRef lpos_areasAux As ArrayList)
        ' Each entry pairs two area keys. The area2 entry is folded into the area1 entry, which
        ' keeps the larger matxareas, and area2 is then dropped from the list. If either key is
        ' absent, the pair is left untouched.
        Dim nFB = New Dictionary(Of String, Object)
        nFB.Add("nombre", "Area de Formación Básica")
        nFB.Add("area1", 2)
        nFB.Add("area2", 8)

        Dim nET = New Dictionary(Of String, Object)
        nET.Add("nombre", "Eje Transversal Aplicado")
        nET.Add("area1", 3)
        nET.Add("area2", 9)

        Dim paresAreas As List(Of Dictionary(Of String, Object)) = _
          New List(Of Dictionary(Of String, Object))() From {nFB, nET}

        Dim posicion1 As Integer
        Dim posicion2 As Integer
        Dim reg1 As POS_AREAS
        Dim reg2 As POS_AREAS


        If Not lpos_areasAux Is Nothing And lpos_areasAux.Count > 0 Then
            For i As Integer = 0 To paresAreas.Count - 1
                posicion1 = -1
                posicion2 = -1
                Dim parAreas As Dictionary(Of String, Object) = paresAreas(i)

                For n As Integer = 0 To lpos_areasAux.Count - 1
                    reg1 = CType(lpos_areasAux(n), POS_AREAS)
                    If reg1.area = parAreas("area1") Then
                        posicion1 = n
                    ElseIf reg1.area = parAreas("area2") Then
                        posicion2 = n
                    End If
                    ' Stop scanning once both areas of the pair have been located.
                    If (posicion1 <> -1) And (posicion2 <> -1) Then

                        Exit For
                    End If
                Next

                If (posicion1 <> -1) And (posicion2 <> -1) Then
                    reg1 = CType(lpos_areasAux(posicion1), POS_AREAS)
                    reg2 = CType(lpos_areasAux(posicion2), POS_AREAS)
                    If (reg1.matxareas < reg2.matxareas) Then

                        reg1.matxareas = reg2.matxareas
                    End If

                    lpos_areasAux.RemoveAt(posicion1)
                    lpos_areasAux.Insert(posicion1, reg1)
                    ' Both positions are found before the list changes. The remove and insert at
                    ' posicion1 keep the length, so posicion2 still points at the second area when
                    ' it is removed.
                    lpos_areasAux.RemoveAt(posicion2)
                End If

            Next
        End If

    End Sub

#Region "Busca el numero maximo de materias por departamento y los nombres de los departamentos."
    ''' <summary>
    ''' The list passed in is changed in place and also returned. Nothing or an empty list is
    ''' returned as it came.
    ''' </summary>
    Private Function Buscar_MaxMateriasxDpto(ByVal lpos_dptos As ArrayList)
        Dim pos_dpto As POS_DPTOS
        Dim maxMatxDpto As Short = 0
        If Not lpos_dptos Is Nothing Then
            If lpos_dptos.Count > 0 Then
                pos_dpto = New POS_DPTOS
                maxMatxDpto = 0
                ' Colours start as White and are declared once, outside the loop.
                Dim color_fondo As Color = Color.White
                Dim color_letra As Color = Color.White
                Dim clave_area As Short = 0
                For contador_pDptos As Int16 = 0 To lpos_dptos.Count - 1
                    pos_dpto = CType(lpos_dptos(contador_pDptos), POS_DPTOS)
                    'Obtener el numero de materias total del dpto.
                    maxMatxDpto = Regresa_Numero_Maximo_MateriasxDpto(pos_dpto.dpto, clave_area)
                    ' Remove and insert at the same index keep department order and count
                    ' unchanged.
                    lpos_dptos.RemoveAt(contador_pDptos)
                    'Obtener el nombre del departamento 
                    pos_dpto.matxdptos = maxMatxDpto
                    pos_dpto.nombre = Regresa_Nombre_Departamento(CType(pos_dpto.dpto, DEPART))
                    'muestra color del departamento
                    Regresa_Colores_Departamento(pos_dpto.dpto, color_fondo, color_letra)
                    pos_dpto.color_fondo = color_fondo
                    pos_dpto.color_letra = color_letra
                    pos_dpto.clave_area = clave_area
                    lpos_dptos.Insert(contador_pDptos, pos_dpto)

                Next
            End If
        End If

        Return lpos_dptos

    End Function
#End Region

#End Region


End Class
