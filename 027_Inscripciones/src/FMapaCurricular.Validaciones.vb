' Validation helpers for the FMapaCurricular form, used while pre-inscribing or changing subjects
' in a student's curriculum map. Most methods read form-level state (estadoMateria,
' clave_materia_preinscrita, str_grupos, str_plan, str_facultad, the lists of prerequisites,
' revalidations and pre-inscribed subjects) and return a Boolean that lets a caller offer an
' authorization, revalidation or group change, or refuse it. Some also change shared state:
' ValidarNumeroOportunidad appends to lInscripcionXConsejoLocal and ValidaDerechoAutorizacion may
' remove from it. Two methods call stored procedures and open and close the connection they are
' given themselves. Option Compare Text makes every = and <> string comparison here
' case-insensitive, while String.Contains stays case-sensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Compartida
Imports Compartida.ForAll
Imports Crom.Controls.Docking

Imports System.Net.Mail
Imports DotNetSkin
Imports SpannedDataGridView
Imports Calcular_Ciclo_Periodo
Imports System.Windows.Forms.Layout
Imports Inscripciones.FDatosGenerales.ENT_Datos_Inscripcion
Imports Consultas_Alumnos

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements IAutorizaciones

    ''' <summary>
    ''' Asks the user whether to record an authorization or revalidation, but only when no
    ''' authorization string is pending, the user belongs to one of three groups, and the subject is
    ''' in a failed, irregular, unknown or not-yet-revalidated state. Answering Yes returns True.
    ''' Otherwise the same conditions lead to removing the subject's entries from
    ''' lInscripcionXConsejoLocal, and the result is False.
    ''' </summary>
    Private Function ValidaDerechoAutorizacion(bandera_cadena_autorizacion As Boolean, ByVal obj_valida_nivel_plan_estudio As VALIDA_NIVEL_PLAN_ESTUDIO) As Boolean
        Dim msg_existe_autorizacion = "¿ Desea registrar alguna AUTORIZACIÓN o REVALIDACIÓN ?"

        If obj_valida_nivel_plan_estudio = VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO Then
        End If

        ' str_grupos.Contains is ordinal, so a group name is matched only with exactly this
        ' casing.
        If Not bandera_cadena_autorizacion Then
            If str_grupos.Contains("supervisoresescolarvisual") _
                OrElse str_grupos.Contains("grupo-computacion") _
                OrElse str_grupos.Contains("coordinadoresposgrado") Then
                'Checar la viabilidad de que intervenga el nivel del plan de estudios
                If (estadoMateria = EDOMATERIAS.REVALIDADA_ANT OrElse
                  estadoMateria = EDOMATERIAS.REPROBADA OrElse
                  estadoMateria = EDOMATERIAS.NO_OFRECIDA OrElse
                  estadoMateria = EDOMATERIAS.NOAPROBADA OrElse
                  estadoMateria = EDOMATERIAS.COMO_LIBRE OrElse
                  estadoMateria = EDOMATERIAS.DESCONOCIDO OrElse
                  estadoMateria = EDOMATERIAS.IRREGULAR) Then


                    If MessageBox.Show(msg_existe_autorizacion, "AVISO", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Return True
                    End If


                End If
            End If
        End If
        ' Reached after a No answer or when the question was not asked. The conditions repeat
        ' those above, so removal happens only in the cases where the question could have been
        ' asked.
        If Not bandera_cadena_autorizacion Then
            If str_grupos.Contains("supervisoresescolarvisual") _
            OrElse str_grupos.Contains("grupo-computacion") _
            OrElse str_grupos.Contains("coordinadoresposgrado") Then

                If (estadoMateria = EDOMATERIAS.REVALIDADA_ANT OrElse
                  estadoMateria = EDOMATERIAS.REPROBADA OrElse
                  estadoMateria = EDOMATERIAS.NO_OFRECIDA OrElse
                  estadoMateria = EDOMATERIAS.NOAPROBADA OrElse
                  estadoMateria = EDOMATERIAS.COMO_LIBRE OrElse
                  estadoMateria = EDOMATERIAS.DESCONOCIDO) OrElse
                  estadoMateria = EDOMATERIAS.IRREGULAR Then
                    ' lInscripcionXConsejoLocal may be Nothing or empty. In either case nothing is
                    ' removed.
                    If Not (lInscripcionXConsejoLocal Is Nothing) Then
                        If lInscripcionXConsejoLocal.Count > 0 Then
                            ' The loop walks backwards so that RemoveAt only shifts items that
                            ' have already been checked. Example: with [A, B, C] where B and C
                            ' match, j=2 removes C, j=1 removes B and j=0 keeps A.
                            For j As Int16 = lInscripcionXConsejoLocal.Count - 1 To 0 Step -1
                                Try
                                    Dim oIns_aux As ForAll.INSCRIPCIONXCONSEJO = lInscripcionXConsejoLocal.Item(j)
                                    If oIns_aux.RegresaClaveMateria = clave_materia_preinscrita Then
                                        lInscripcionXConsejoLocal.RemoveAt(j)
                                    End If
                                Catch ex As Exception
                                    ' Any exception ends the removal, so entries at lower indices
                                    ' are left in the list.
                                    Exit For
                                End Try
                            Next
                        End If
                    End If
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns True only for a NUEVO plan when the subject is not REVALIDADA_ANT, the level result
    ''' is NO_VALIDADO or CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL, and neither a cut nor a conditioned
    ''' revalidation applies. Example: NUEVO, REPROBADA, NO_VALIDADO, aplicoCorte False,
    ''' revalidada_condicionada False gives True. Setting aplicoCorte to True gives False.
    ''' </summary>
    Private Function ValidaDerechoAutorizacionConRevalidacion(obj_tipo_plan As AutorizacionesMaterias.FAutoriza.TIPO_PLAN, obj_edo_materia As Compartida.ForAll.EDOMATERIAS, obj_valida_nivel_plan_estudio As VALIDA_NIVEL_PLAN_ESTUDIO, aplicoCorte As Boolean, revalidada_condicionada As Boolean) As Boolean

        ' Stays False for every TEMPORAL plan and for every REVALIDADA_ANT subject.
        Dim esValidoConsiderandoCasoAlumno As Boolean = False
        If obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO Then
            If obj_edo_materia <> EDOMATERIAS.REVALIDADA_ANT Then

                If obj_valida_nivel_plan_estudio = VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO OrElse obj_valida_nivel_plan_estudio = VALIDA_NIVEL_PLAN_ESTUDIO.CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL Then
                    esValidoConsiderandoCasoAlumno = Not aplicoCorte AndAlso Not revalidada_condicionada
                End If
            End If
        End If


        If esValidoConsiderandoCasoAlumno Then
            Return True
        End If
        Return False

    End Function
    ''' <summary>
    ''' Grants the right to request an authorization through four independent cases that are checked
    ''' in order, and the first match returns True. Faculty "015" has two cases of its own: a
    ''' pre-2013 plan without enough credits, or a level that falls at or below the current one.
    ''' </summary>
    Private Function ValidaDerechoAutorizacionOtroCaso(opcionPreinscripcion As ForAll.OPCION_PREINSCRIPCION, _
                                                       casos2013 As ForAll.CASOS_2013, _
                                                       validacionCasoAlumno As String, _
                                                       cumpleCreditos As Boolean, _
                                                       nivelPlanValido As ForAll.VALIDA_NIVEL_PLAN_ESTUDIO, _
                                                       cumpleRequisitos As Boolean) As Boolean


        'Implementación 2013
        Dim esValidoCaso1 As Boolean = (casos2013 = ForAll.CASOS_2013.PUEDE_SER_SOLICITADO_Y_AUTORIZADO AndAlso validacionCasoAlumno = "")
        ' The plan is compared numerically against 2013. For example, plan 2008 qualifies and plan
        ' 2013 does not.
        Dim esValidoAntesPlan2013 As Boolean = (str_plan < 2013)

        'para Buena fe los requisitos se deben validar con creditos
        Dim esValidoBuenaFe As Boolean = (str_facultad = "015")

        'end Implementación 2013


        '* Si quiere Buena fe
        Dim esInscrita As Boolean = (opcionPreinscripcion = OPCION_PREINSCRIPCION.COMPLEMENTO)

        '* Valor reciba del método llamado
        Dim esBuenafe As Boolean = (nivelPlanValido = VALIDA_NIVEL_PLAN_ESTUDIO.CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL)
        ' NO_VALIDADO separates the first case (any other level) from the third case (only this
        ' level, which also needs requirements and credits).
        Dim esBuenafeNoPuedeConCaso As Boolean = (nivelPlanValido = VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO)

        ' Example: option COMPLEMENTO, case PUEDE_SER_SOLICITADO_Y_AUTORIZADO with no
        ' case-validation text, and level CAE_NIVEL_DIFERENTE returns True here, whatever the
        ' credits are.
        If (Not esBuenafeNoPuedeConCaso AndAlso esInscrita) AndAlso esValidoCaso1 Then
            Return True
        ElseIf (Not cumpleCreditos AndAlso esValidoAntesPlan2013) AndAlso esValidoBuenaFe Then
            Return True
        ElseIf esBuenafeNoPuedeConCaso AndAlso cumpleRequisitos AndAlso esInscrita AndAlso esValidoCaso1 AndAlso cumpleCreditos Then
            Return True
        ElseIf esValidoBuenaFe AndAlso esBuenafe Then
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Returns True when any row's id_proceso equals "18". An empty table returns False.
    ''' </summary>
    Private Function ValidaFechaSolicitudes(DT As DataTable) As Boolean

        For j As Int16 = 0 To DT.Rows.Count - 1
            If DT.Rows(j)("id_proceso") = "18" Then


                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Runs the stored procedure ValidaIncrementaCapacidadesGrupo and reads the first cell of the
    ''' first row. A value of 1 or 2 returns True. A value of -1 or -2 sets an update-error message.
    ''' Any other value, or no rows, returns False and leaves [error] unchanged. An exception sets a
    ''' separate "(2)" message.
    ''' </summary>
    Private Function ValidaIncrementaCapacidadesGrupo_BD(clave_materia As String, ciclo As String, periodo As String, sqlconection As SqlClient.SqlConnection, clave_grupo As String, ByRef [error] As String, carrera As String, esComun As Boolean) As Boolean

        Dim dataTable_aux As New DataTable
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("ValidaIncrementaCapacidadesGrupo", sqlconection)

        da.SelectCommand.CommandType = CommandType.StoredProcedure

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia", SqlDbType.Int, 5))
        da.SelectCommand.Parameters("@clave_materia").Value = clave_materia

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@ciclo", SqlDbType.VarChar, 9))
        da.SelectCommand.Parameters("@ciclo").Value = ciclo

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
        da.SelectCommand.Parameters("@periodo").Value = periodo

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_grupo", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@clave_grupo").Value = clave_grupo

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@carrera").Value = carrera

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@es_comun", SqlDbType.Int, 1))
        ' The Boolean is sent as 1 or 0 because the parameter is an Int.
        da.SelectCommand.Parameters("@es_comun").Value = IIf(esComun, 1, 0)

        Try

            ' The connection must be closed on entry. Opening an already open SqlConnection
            ' throws, and the catch then reports the "(2)" error.
            sqlconection.Open()
            da.Fill(dataTable_aux)

            If Not (dataTable_aux Is Nothing) Then
                If (dataTable_aux.Rows.Count > 0) Then
                    If Not (da Is Nothing) Then
                        da.Dispose()
                        da = Nothing
                    End If
                    ' The connection is closed before the result is checked, so the early Return
                    ' True does not leave it open.
                    sqlconection.Close()
                    If CInt(dataTable_aux.Rows(0)(0)) = 1 OrElse _
                        CInt(dataTable_aux.Rows(0)(0)) = 2 Then
                        If Not (dataTable_aux Is Nothing) Then
                            dataTable_aux = Nothing
                        End If
                        Return True
                    ElseIf CInt(dataTable_aux.Rows(0)(0)) = -1 OrElse _
                           CInt(dataTable_aux.Rows(0)(0)) = -2 Then
                        [error] = "Ocurrió un error al actualizar...," & vbCrLf &
                                "favor de intentarlo nuevamente."
                    End If
                End If

            End If

        Catch ex As Exception
            [error] = "Ocurrió un error al intentar actualizar(2)..."
        End Try

        ' This cleanup covers every path that did not return True.
        If Not (dataTable_aux Is Nothing) Then
            dataTable_aux = Nothing
        End If

        If Not (da Is Nothing) Then
            da.Dispose()
            da = Nothing
        End If

        ' Closing an already closed SqlConnection does nothing, so this is harmless after the
        ' close inside the Try.
        sqlconection.Close()
        Return False

    End Function
    ''' <summary>
    ''' Returns True when the group string contains supervisoresescolarvisual, grupo-computacion or
    ''' coordinadoresposgrado (the negated AND reduces to an OR), or when it contains
    ''' coordinadores-licenciatura. The Contains checks are case-sensitive. For example,
    ''' "x;grupo-computacion" gives True, while "GRUPO-COMPUTACION" gives False.
    ''' </summary>
    Private Function Validar_Grupos(str_grupos_tmp As String) As Boolean

        If Not (Not str_grupos_tmp.Trim.Contains("supervisoresescolarvisual") AndAlso _
            Not str_grupos_tmp.Trim.Contains("grupo-computacion") AndAlso _
            Not str_grupos_tmp.Trim.Contains("coordinadoresposgrado")) OrElse _
            str_grupos_tmp.Trim.Contains("coordinadores-licenciatura") Then

            Return True


        End If
        Return False
    End Function

    ''' <summary>
    ''' For a subject that is not a free elective, first checks existing authorizations, then
    ''' validates prerequisites. It returns True when prerequisites pass. Otherwise it lists the
    ''' missing prerequisites and returns False. A free elective skips all checks and returns False.
    ''' </summary>
    Private Function Validar_Inscripcion_Materia(optativa_libre As Boolean, _
                                                ByRef obj_tipo_modalidad_pre As ForAll.TIPO_MODALIDAD_PRE, _
                                                obj_valida_nivel_plan_estudio As ForAll.VALIDA_NIVEL_PLAN_ESTUDIO, _
                                                tiene_requisitos As Boolean, _
                                                obj_proceso_final_realizar As ForAll.PROCESO_FINAL_REALIZAR, _
                                                ByRef msg_cadena_autorizacion As String, _
                                                mostro_mensaje As Boolean, _
                                                objOpcionPreinscripcion As ForAll.OPCION_PREINSCRIPCION, _
                                                ByRef seAbriraPlanEstudios As Boolean, obj_caso_alumno_adelantado As ForAll.CASO_ALUMNO_ADELANTADO, _
                                                cadenaProceso As String, nombreMateria As String, _
                                                ByRef obj_casos_2013 As ForAll.CASOS_2013, _
                                                ByRef aplicoCorte As Boolean, esIngles As Boolean, _
                                                ByRef mostrarMsgRevAutorizada As Boolean, ByRef rpeAutoriza As String) As Boolean

        Dim mensaje_autorizacion As String = ""
        Dim bandera_valida_requisito As Boolean = True
        Dim mat_requisitos_x_plan As String = ""
        Dim materia_tiene_requisitos As Boolean = False
        Dim lista_mat_rev_comp As ArrayList = Nothing
        Dim esUnica As Boolean = False
        Dim casoAlumnoRegular As Boolean = False
        Dim esPasante As Boolean = False
        Dim msgNumeroOportunidad As String = ""

        ' The body runs only when optativa_libre is False.
        If Not optativa_libre Then 'Es Optativa Libre
            'El caso del alumno se va a usar para valida requisito y numero de entrada--- en materia 2014 BUENA FE Y PLAN 2008
            'Y se estCaso1 valide que solicite autorizacion o revalidacion de sus propios requisitos
            Dim bolResponsableReval As Boolean = True
            ' oUnica and esUnica are set only for faculty "015". Every other faculty passes
            ' esUnica as False.
            Dim oUnica As DataRow
            If str_facultad = "015" Then
                oUnica = Nothing
                'Buscamos si el alumno tiene una materia autorizada en su plan de estudios con la misma clave a pre-inscribir
                esUnica = TieneUnaMateriaUnica(oUnica)
            End If
            ' Runs before the prerequisite check. aplicoCorte, obj_casos_2013, casoAlumnoRegular
            ' and rpeAutoriza are then passed to Valida_Requistos_Materia, so their values here
            ' feed that check.
            Dim obj_existe_autorizacion = Valida_Existe_Autorizacion(aplicoCorte, msgNumeroOportunidad, obj_casos_2013, casoAlumnoRegular, esPasante, rpeAutoriza, esUnica, obj_valida_nivel_plan_estudio)
            Dim RespuestaValidarRequisito = Valida_Requistos_Materia(list_matrequisito, obj_valida_nivel_plan_estudio, obj_tipo_modalidad_pre, bandera_valida_requisito, obj_proceso_final_realizar, bolResponsableReval, Nothing, Nothing, aplicoCorte, materia_tiene_requisitos, msg_cadena_autorizacion, mostro_mensaje, objOpcionPreinscripcion, lista_mat_rev_comp, seAbriraPlanEstudios, casoAlumnoRegular, obj_caso_alumno_adelantado, cadenaProceso, nombreMateria, obj_casos_2013, esIngles, mostrarMsgRevAutorizada, CASOS_REVALIDACIONES_AUTORIZACIONES.CUMPLE_REQUISITOS, rpeAutoriza)

            ' Both inner paths return True, so a passed prerequisite check always gives True,
            ' whether or not revalidated subjects were found.
            If RespuestaValidarRequisito = True Then

                If Not (list_mat_revalidadas_encontrada Is Nothing) Then
                    If list_mat_revalidadas_encontrada.Count > 0 Then
                        Return True


                    End If
                End If

                Return True
            Else
                ' bandera_valida_requisito starts True and is passed to the prerequisite check.
                ' Missing prerequisites are listed only while it is still True.
                If bandera_valida_requisito Then
                    'Llenar el string con la información de las materias_requisitos faltantes
                    Dim tipoPlan As AutorizacionesMaterias.FAutoriza.TIPO_PLAN
                    Mostrar_Materias_Requisito_Faltantes(list_matrequisito, tiene_requisitos, obj_valida_nivel_plan_estudio, aplicoCorte, Nothing, obj_proceso_realizar, RespuestaValidarRequisito)

                    If bandera_ultimo_plan Then
                        tipoPlan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.TEMPORAL
                    Else
                        tipoPlan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO
                    End If

                End If
            End If

        End If
        Return False
    End Function
    ''' <summary>
    ''' Decides whether to offer the revalidation selection dialog, from the subject state, the plan
    ''' type, the cut, the level result and prerequisites. Some paths return True outright, and
    ''' others depend on Busca_Materia_Revalidacion finding revalidations. In these conditions
    ''' AndAlso binds tighter than OrElse.
    ''' </summary>
    Private Function Validar_Materia_Mostrara_Dlg_Seleccionar_Revalidaciones(obj_tipo_plan As AutorizacionesMaterias.FAutoriza.TIPO_PLAN, aplico_corte As Boolean, obj_valida_nivel_plan_estudio As VALIDA_NIVEL_PLAN_ESTUDIO, nivel_valido As Boolean, tiene_requisitos As Boolean) As Boolean
        'Si mostro_mensaje_autorizacion es falso, valida si la materia tiene revalidaciones para que lo ofrezca a cambio de autorización en caso de que tenga nivel no válido
        Dim oListMatRevalidadas As New ArrayList
        ' Set when the second block matches. It then stops the later NUEVO search, so
        ' revalidations are not searched twice.
        Dim edoMateriaValida As Boolean = False

        ' A previously revalidated subject on a TEMPORAL plan with a different level is accepted
        ' at once when the level is valid.
        If (estadoMateria = ForAll.EDOMATERIAS.REVALIDADA_ANT AndAlso obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.TEMPORAL AndAlso _
            obj_valida_nivel_plan_estudio = ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.CAE_NIVEL_DIFERENTE) AndAlso _
            nivel_valido Then
            Return True
        End If

        ' Read as (failed-type state AND NUEVO AND cut) OR (REVALIDADA_ANT AND NUEVO).
        If (estadoMateria = EDOMATERIAS.REPROBADA OrElse _
            estadoMateria = EDOMATERIAS.NO_OFRECIDA OrElse _
            estadoMateria = EDOMATERIAS.NOAPROBADA OrElse _
            estadoMateria = EDOMATERIAS.COMO_LIBRE OrElse _
            estadoMateria = EDOMATERIAS.DESCONOCIDO OrElse _
            estadoMateria = EDOMATERIAS.IRREGULAR) AndAlso _
            obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO AndAlso aplico_corte = True _
            OrElse (estadoMateria = EDOMATERIAS.REVALIDADA_ANT AndAlso obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO) Then
            edoMateriaValida = True
            ' The found revalidations go into the local list, and only the Boolean leaves this
            ' method.
            If Busca_Materia_Revalidacion(oListMatRevalidadas, clave_materia_preinscrita, list_matrevalidadas, str_carrera) Then

                Return True

            End If
        End If

        ' From this point, any REVALIDADA_ANT subject on a NUEVO plan returns True, either here or
        ' through the last alternative of the ElseIf.
        If estadoMateria = EDOMATERIAS.REVALIDADA_ANT AndAlso obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO AndAlso Not nivel_valido AndAlso _
                 obj_valida_nivel_plan_estudio = ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO Then
            Return True

        ElseIf (estadoMateria = EDOMATERIAS.REPROBADA OrElse _
            estadoMateria = EDOMATERIAS.NO_OFRECIDA OrElse _
            estadoMateria = EDOMATERIAS.NOAPROBADA OrElse _
            estadoMateria = EDOMATERIAS.COMO_LIBRE OrElse _
            estadoMateria = EDOMATERIAS.DESCONOCIDO OrElse _
            estadoMateria = EDOMATERIAS.IRREGULAR) AndAlso _
        obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO AndAlso aplico_corte = True AndAlso _
        obj_valida_nivel_plan_estudio = ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO AndAlso nivel_valido = False _
        OrElse _
        estadoMateria = EDOMATERIAS.REVALIDADA_ANT AndAlso obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO Then

            Return True
        Else
            ' Covers NUEVO plans whose level is not at or below the current one and whose subject
            ' has no prerequisites, as long as the earlier search did not already run.
            If obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.NUEVO AndAlso _
                Not obj_valida_nivel_plan_estudio = VALIDA_NIVEL_PLAN_ESTUDIO.CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL AndAlso Not edoMateriaValida AndAlso Not tiene_requisitos Then

                'Continuar checando a la materia si tiene revalidaciones
                If Busca_Materia_Revalidacion(oListMatRevalidadas, clave_materia_preinscrita, list_matrevalidadas, str_carrera) Then
                    Return True
                End If
            End If

            ' Example: REPROBADA, TEMPORAL, no cut, level not valid and NO_VALIDADO fails every
            ' earlier test, so the result is whatever Busca_Materia_Revalidacion returns.
            If (estadoMateria = EDOMATERIAS.REPROBADA OrElse _
                estadoMateria = EDOMATERIAS.NO_OFRECIDA OrElse _
                estadoMateria = EDOMATERIAS.NOAPROBADA OrElse _
                estadoMateria = EDOMATERIAS.COMO_LIBRE OrElse _
                estadoMateria = EDOMATERIAS.DESCONOCIDO OrElse _
                estadoMateria = EDOMATERIAS.IRREGULAR) AndAlso _
                (obj_tipo_plan = AutorizacionesMaterias.FAutoriza.TIPO_PLAN.TEMPORAL AndAlso Not nivel_valido AndAlso _
                obj_valida_nivel_plan_estudio = ForAll.VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO) AndAlso aplico_corte = False Then
                'Continuar checando a la materia si tiene revalidaciones
                If Busca_Materia_Revalidacion(oListMatRevalidadas, clave_materia_preinscrita, list_matrevalidadas, str_carrera) Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function
    ''' <summary>
    ''' Refuses a previously revalidated subject that has no authorization. It records a
    ''' REGLAMENTO_INSCRIP entry in lInscripcionXConsejoLocal, shows the refusal and returns False.
    ''' Each refused call adds one more entry, and lInscripcionXConsejoLocal must already exist.
    ''' </summary>
    Private Function ValidarNumeroOportunidad(claveMateria As String, existeAutorizacion As Boolean) As Boolean
        Dim mensaje As String = String.Empty
        If estadoMateria = EDOMATERIAS.REVALIDADA_ANT AndAlso existeAutorizacion = False Then
            lInscripcionXConsejoLocal.Add(New ForAll.INSCRIPCIONXCONSEJO(claveMateria, 0, ForAll.TIPOSCONDICION.REGLAMENTO_INSCRIP, claveMateria, "0"))
            MessageBox.Show("No se puede Pre-Inscribir la materia  por 3RA. VEZ.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works out the student's attempt number for the subject. -1 means a third attempt, which is
    ''' allowed only if Buscar_Autorizacion_Tablas finds an authorization. -2 means the calculation
    ''' failed. Any other value returns True.
    ''' </summary>
    Private Function Validar_Numero_Oportunidad2(objOpcionPreinscripcion As ForAll.OPCION_PREINSCRIPCION) As Boolean
        Dim cNomMateria As String = Compartida.Busca_Nombre_Materia2(clave_materia_preinscrita, list_materias)

        ' CShort(str_plan) runs outside any Try, so str_plan must hold a value that fits in a
        ' Short.
        Dim valida_oport = Compartida.Inicia_Calculo_Numero_Oportunidad(str_clave, clave_materia_preinscrita, str_carrera, CShort(str_plan), generacion, SqlConnection)
        Dim mensaje As String = ""
        If valida_oport = -1 Then 'Tercera Oportunidad

            Dim obj_tipo_modalidad_pre_tmp_terceraOportunidad As ForAll.TIPO_MODALIDAD_PRE = ForAll.TIPO_MODALIDAD_PRE.NINGUNO
            Dim mostrar_mensaje_autorizacion_tmp As String = ""
            ' cadena_autorizada is a form field, and it is cleared before every third-attempt
            ' lookup.
            cadena_autorizada = ""
            Dim bandera_msg_tmp = False
            Dim aplico_corte_tmp = False
            Dim msg_aux_ter_oport As String = ""
            If (Buscar_Autorizacion_Tablas(mostrar_mensaje_autorizacion_tmp, bandera_msg_tmp, aplico_corte_tmp, mensaje, msg_aux_ter_oport, obj_tipo_modalidad_pre_tmp_terceraOportunidad, _
                                  clave_materia_preinscrita, True, objOpcionPreinscripcion, False, nivelActual, int_ultimo_plan)) Then

                Return True
            Else
                ' The message returned by the lookup is preferred. The generic third-attempt text
                ' is used only when that message is empty.
                If Not mostrar_mensaje_autorizacion_tmp = "" Then
                    'Mostrar el mensaje retornado
                    MessageBox.Show(mostrar_mensaje_autorizacion_tmp, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("No se puede inscribir la materia." & vbCrLf & vbCrLf &
                       cNomMateria & vbCrLf & " por 3RA. VEZ.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                Return False
            End If

        ElseIf valida_oport = -2 Then 'error
            MessageBox.Show("Ocurrió un error al validar la oportunidad de inscripción de la materia: " & vbCrLf & vbCrLf &
                       cNomMateria, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True, meaning the change is blocked, only during PRE_INSCRIPCION when a
    ''' social-service subject is already pre-inscribed and the subject being pre-inscribed is not
    ''' itself a valid social-service subject. The warning is shown before returning.
    ''' </summary>
    Private Function Validar_Pre_Inscrito_Servicio_Social(obj_proceso_realizar As Compartida.ForAll.PROCESO_REALIZAR, nivel_preinscrita As Int16, DT_Nivel_ServicioSocial As DataTable) As Boolean
        If obj_proceso_realizar = ForAll.PROCESO_REALIZAR.PRE_INSCRIPCION Then

            If Esta_Pre_Inscrita_Servicio_Social(nivel_preinscrita, DT_Nivel_ServicioSocial) AndAlso _
                Not Es_Materia_Servicio_Social_a_Pre_Inscribirse(area, DT_Nivel_ServicioSocial, nivel_preinscrita) Then
                MessageBox.Show("NO es posible realizar movimientos en materias mientras se encuentre Pre-Inscrito SERVICIO SOCIAL" & vbCrLf &
                            "Favor de eliminar la Pre-Inscripción del SERVICIO SOCIAL y volver a intentarlo.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Scans the rows for one whose plan key or request key matches. It returns True at the first
    ''' match that has a non-null grupo_saturado. Here the parameter clave_materia_preinscrita hides
    ''' the form member of the same name.
    ''' </summary>
    Private Function ValidaRequisitoAmpliarGrupo(DT As DataTable, clave_materia_preinscrita As String, clave_materia_inscribir_preinscribir As String) As Boolean


        For j As Int16 = 0 To DT.Rows.Count - 1
            If DT.Rows(j)("clave_materia_plan") = clave_materia_preinscrita OrElse DT.Rows(j)("clave_materia_solicitud") = clave_materia_inscribir_preinscribir Then

                Try
                    ' Errors from reading the row, such as a missing column, are ignored and the
                    ' scan goes on.
                    If Not DT.Rows(j)("grupo_saturado") Is Nothing AndAlso Not DT.Rows(j)("grupo_saturado") Is DBNull.Value Then
                        Return True
                    End If

                Catch ex As Exception
                End Try
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Overrides the given state with SOLICITO_REVALIDACION when the subject key appears in
    ''' lSolicitudesAutorizaciones. Otherwise the state is returned unchanged, and a Nothing or
    ''' empty list has no effect.
    ''' </summary>
    Private Function ValidarEstadoMateria_SolicitudAutorizacion(clave_materia As String, edo_materia As Compartida.ForAll.EDOMATERIAS) As Compartida.ForAll.EDOMATERIAS


        If Not lSolicitudesAutorizaciones Is Nothing Then
            If lSolicitudesAutorizaciones.Count > 0 Then
                For Each item As SOLICITUDES_AUTORIZACIONES In lSolicitudesAutorizaciones
                    If clave_materia = item.claveMateria Then
                        Return EDOMATERIAS.SOLICITO_REVALIDACION
                    End If
                Next
            End If
        End If
        Return edo_materia
    End Function
    ''' <summary>
    ''' Grade "L" checks the area against the enum type of obj_areas_lic. Grades "M", "E" and "T"
    ''' check it against obj_areas_pos. Any other grade gives False. Under Option Compare Text, "l"
    ''' matches "L".
    ''' </summary>
    Private Function Verifica_Area_Valida(clave_grado As String, area As Compartida.ForAll.AREAS, facultad As String) As Boolean

        If clave_grado = "L" AndAlso [Enum].IsDefined(obj_areas_lic.GetType(), CInt(area)) Then
            Return True
        ElseIf (clave_grado = "M" OrElse clave_grado = "E" OrElse clave_grado = "T") AndAlso [Enum].IsDefined(obj_areas_pos.GetType(), CInt(area)) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the condicion of the first student row, or "I" when the first table is missing or
    ''' has no rows.
    ''' </summary>
    Private Function Busca_Estado_Alumno() As String
        If Not DS_datosAlumno.Tables(0) Is Nothing AndAlso Not DS_datosAlumno.Tables(0).Rows.Count <= 0 Then
            Return DS_datosAlumno.Tables(0).Rows(0)("condicion")
        Else
            Return "I"
        End If
    End Function
    ''' <summary>
    ''' Both checks are needed: the area must be SERVICIO_SOCIAL, and
    ''' Compartida.Valida_NivelServicioSocial must accept the given level.
    ''' </summary>
    Private Function Es_Materia_Servicio_Social_a_Pre_Inscribirse(area As ForAll.AREAS, DT_Nivel_ServicioSocial As DataTable, nivel_materia As Int16) As Boolean

        If area = ForAll.AREAS.SERVICIO_SOCIAL AndAlso Compartida.Valida_NivelServicioSocial(DT_Nivel_ServicioSocial, nivel_materia) Then

            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The level check uses the nivel_materia argument for every pre-inscribed item, not the item's
    ''' own level. A Nothing list returns False.
    ''' </summary>
    Private Function Esta_Pre_Inscrita_Servicio_Social(nivel_materia As Int16, DT_Nivel_ServicioSocial As DataTable) As Boolean
        If Not list_mat_preinscritas Is Nothing Then
            For Each mat As Compartida.ForAll.MAT_PRE_INSCRITAA In list_mat_preinscritas
                If mat.Area = ForAll.AREAS.SERVICIO_SOCIAL AndAlso Compartida.Valida_NivelServicioSocial(DT_Nivel_ServicioSocial, nivel_materia) Then

                    Return True
                End If
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' Runs the stored procedure Verifica_GrupoInscrito for the form's student key str_clave. A
    ''' first cell greater than 0 means the subject is already enrolled, and the method returns True
    ''' with "YA tiene…". Any other outcome returns False. In that case [error] gets the "NO tiene
    ''' inscrita…" text only if it is still empty, and Nothing also counts as empty in VB.
    ''' </summary>
    Private Function Verifica_GrupoInscrito_BD(claveMateria As String, ByRef [error] As String, sqlconection As SqlClient.SqlConnection, ciclo As String, periodo As String, carrera As String, plan As String, generacion As Int16, claveGrupoNuevo As String) As Boolean

        Dim dataTable_aux As New DataTable
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("Verifica_GrupoInscrito", sqlconection)
        ' CommandTimeout is in seconds.
        da.SelectCommand.CommandTimeout = 20000

        da.SelectCommand.CommandType = CommandType.StoredProcedure

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@cve_unica", SqlDbType.Int, 7))
        da.SelectCommand.Parameters("@cve_unica").Value = str_clave

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@carrera").Value = carrera

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@plan", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@plan").Value = plan

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@generacion").Value = generacion

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@ciclo", SqlDbType.Char, 9))
        da.SelectCommand.Parameters("@ciclo").Value = ciclo

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
        da.SelectCommand.Parameters("@periodo").Value = periodo

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia", SqlDbType.Int, 5))
        da.SelectCommand.Parameters("@clave_materia").Value = claveMateria

        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_grupo", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@clave_grupo").Value = claveGrupoNuevo

        Try

            sqlconection.Open()
            da.Fill(dataTable_aux)

            If Not (dataTable_aux Is Nothing) Then
                If (dataTable_aux.Rows.Count > 0) Then
                    ' The connection is closed before the check, so the Return True path does not
                    ' leave it open.
                    sqlconection.Close()
                    If Not da Is Nothing Then
                        da.Dispose()
                        da = Nothing
                    End If
                    'Si ya esta inscrito debe inicar diciendo que ya esta inscrito....
                    If dataTable_aux.Rows(0)(0) > 0 AndAlso dataTable_aux.Rows(0)(0) <> -1 Then
                        [error] = "YA tiene inscrita la materia..."
                        Return True
                    End If
                End If

            End If

        Catch ex As Exception
            ' Setting this message keeps the final "NO tiene" default from replacing it.
            [error] = "Ocurrió un error buscar el grupo"
        End Try
        ' The connection is closed here only when it is still open, which covers an empty result
        ' or a value of 0 or below.
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        If [error] = "" Then
            [error] = "NO tiene inscrita la materia... no es posible realizar un cambio de grupo."
        End If
        Return False

    End Function

    ''' <summary>
    ''' Places obj_dock in the given container, docks it at the bottom in inner mode, enables
    ''' auto-hide, and returns the same container. The handle is kept in dock_info.
    ''' </summary>
    Private Function Muestra_Dock(panel2 As DockContainer) As DockContainer
        obj_dock.Bounds = New Rectangle(10, 100, 100, 130)
        obj_dock.Text = "Descripción de estados de las materias"
        ' The Guid is fixed, so the panel gets the same identifier each time it is added.
        dock_info = panel2.Add(obj_dock, zAllowedDock.Fill, New System.Guid("0a3f4468-080b-404e-b012-997b93ed2005"))
        panel2.DockForm(dock_info, DockStyle.Bottom, zDockMode.Inner)
        panel2.SetAutoHide(dock_info, True)
        Return panel2
    End Function
    ''' <summary>
    ''' When the docker reports that a docked form has closed, that form is closed as well.
    ''' </summary>
    Private Sub OnDockerFormClosed(sender As Object, e As FormEventArgs)
        e.Form.Close()
    End Sub
    ''' <summary>
    ''' Cancel is never set here, so a docked form always closes.
    ''' </summary>
    Private Sub OnDockerFormClosing(sender As Object, e As DockableFormClosingEventArgs)
    End Sub
End Class
