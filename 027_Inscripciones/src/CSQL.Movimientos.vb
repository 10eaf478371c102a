' Wraps the stored procedures used for enrollment: subject pre-enrollment, marking the record
' review, requested enrollment, grade deletion, and approving or cancelling student
' authorizations. Each procedure-calling method follows the same steps. It builds a SqlDataAdapter
' over the caller's connection, binds its arguments as typed parameters, and opens the connection
' either through Existe_Conexion_SQL or by calling Open directly. It then fills a DataSet or
' DataTable and reads the first column of the first row as a status code. The connection must
' arrive closed, because Open on an open connection throws, and these methods close it again
' before returning. Option Strict Off lets those Object cells be compared directly with integers,
' and Option Compare Text makes string comparisons case-insensitive.
Option Compare Text
Option Strict Off
Imports System.Data.SqlClient
Imports Compartida.ForAll
Imports Compartida.ForAll.EDO_INSCRIPCION
Partial Class CSQL
    ''' <summary>
    ''' Registers a subject pre-enrollment through AlumnosPre_Inscripciones_Inserta11 and returns
    ''' True only when the first result set holds 0 and the second holds a positive number. Every
    ''' other outcome returns False. Status messages appear only when muestra_mensajes is set, but
    ''' connection failures and exceptions are always shown.
    ''' </summary>
    Public Function AlumnosPre_Inscripciones_Inserta_BD(ByVal clave_unica As String, ByVal clave_materia As String, ByVal ciclo As String, ByVal periodo As String, ByVal autorizo As String, ByVal sqlconection As SqlConnection, ByVal fecha As Date, ByVal tipo_modalidad As Short, ByVal muestra_mensajes As Boolean, ByVal nivel As Short, ByVal tipo_materia As Short, ByVal edo_preinscripcion As Short, ByVal num_oportunidad As Short, ByVal tipo_modalidad_SS As Char, ByVal generacion As Short, ByVal plan As Short, ByVal carrera As String, ByVal preinscribio As String, ByVal id_logaplicacion As Short, ByVal id_logtipoproceso As Short, ByVal id_logtramite As Short, ByVal id_logproceso As Short, ByVal id_logcalendario As Short, ByVal id_tipo_electiva As Short, ByVal clave_materia_revalidacion_normal As String, ByVal dtDependencias As DataTable, ByVal id_InscripcionxConsejoTecnico As Long) As Boolean
        Dim ds_inserta As New DataSet
        Dim sqladapter As New SqlDataAdapter("AlumnosPre_Inscripciones_Inserta11", sqlconection)
        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure

        ' @clave is typed Int while clave_unica is a String, so the conversion happens when the
        ' command runs and a non-numeric key fails inside Fill, landing in the Catch. The size
        ' argument has no effect on fixed-length types such as Int.
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave", SqlDbType.Int, 7))
        sqladapter.SelectCommand.Parameters("@clave").Value = clave_unica
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@materia", SqlDbType.Int, 5))
        sqladapter.SelectCommand.Parameters("@materia").Value = clave_materia

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@ciclo", SqlDbType.VarChar, 9))
        sqladapter.SelectCommand.Parameters("@ciclo").Value = ciclo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        sqladapter.SelectCommand.Parameters("@periodo").Value = periodo
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@autorizo", SqlDbType.VarChar, 70))
        sqladapter.SelectCommand.Parameters("@autorizo").Value = autorizo
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@fecha", SqlDbType.DateTime))
        sqladapter.SelectCommand.Parameters("@fecha").Value = fecha
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@tipo_modalidad", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@tipo_modalidad").Value = tipo_modalidad
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@nivel", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@nivel").Value = nivel
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@tipo_materia", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@tipo_materia").Value = tipo_materia
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@edo_preinscripcion", SqlDbType.Int, 1))
        sqladapter.SelectCommand.Parameters("@edo_preinscripcion").Value = edo_preinscripcion
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@num_oportunidad", SqlDbType.Int, 1))
        sqladapter.SelectCommand.Parameters("@num_oportunidad").Value = num_oportunidad
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_opcion_servicio", SqlDbType.Char, 1))
        ' IIf evaluates both branches before choosing; the Char is widened to a String for the
        ' emptiness test, and the literal X is sent when that test reports null or empty.
        sqladapter.SelectCommand.Parameters("@id_opcion_servicio").Value = IIf(String.IsNullOrEmpty(tipo_modalidad_SS), "X"c, tipo_modalidad_SS)
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@generacion").Value = generacion
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@plan").Value = plan
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3))
        sqladapter.SelectCommand.Parameters("@carrera").Value = carrera
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@preinscribio", SqlDbType.VarChar, 50))
        sqladapter.SelectCommand.Parameters("@preinscribio").Value = preinscribio
        ' @errror is an input parameter set to an empty string; success is decided from the result
        ' sets below, not from this parameter.
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@errror", SqlDbType.VarChar, 200))
        sqladapter.SelectCommand.Parameters("@errror").Value = ""
        'log
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_logaplicacion", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@id_logaplicacion").Value = id_logaplicacion
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_logtipoproceso", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@id_logtipoproceso").Value = id_logtipoproceso
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_logtramite", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@id_logtramite").Value = id_logtramite
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_logproceso", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@id_logproceso").Value = id_logproceso
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_logcalendario", SqlDbType.Int, 2))
        sqladapter.SelectCommand.Parameters("@id_logcalendario").Value = id_logcalendario

        'electiva
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_tipo_electiva", SqlDbType.Int, 1))
        sqladapter.SelectCommand.Parameters("@id_tipo_electiva").Value = id_tipo_electiva

        'creditos de revalidacion_especial
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_materia_revalidacion_normal", SqlDbType.Int, 5))
        sqladapter.SelectCommand.Parameters("@clave_materia_revalidacion_normal").Value = clave_materia_revalidacion_normal

        ' A DataTable value makes AddWithValue infer a table-valued (Structured) parameter, so
        ' dtDependencias must have columns matching, in order, the table type the procedure
        ' declares for @param.
        sqladapter.SelectCommand.Parameters.AddWithValue("@param", dtDependencias)

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id_InscripcionxConsejoTecnico", SqlDbType.BigInt))
        sqladapter.SelectCommand.Parameters("@id_InscripcionxConsejoTecnico").Value = id_InscripcionxConsejoTecnico

        Try
            ' Existe_Conexion_SQL opens the connection; if that fails it has already shown the
            ' error, and the method goes straight to the cleanup and returns False.
            If Existe_Conexion_SQL(sqlconection) Then
                sqladapter.Fill(ds_inserta)
                If ds_inserta IsNot Nothing Then
                    ' Both the first and the second result set must contain a row before their
                    ' status values are read; otherwise the method returns False with no message.
                    If ds_inserta.Tables.Count > 0 AndAlso ds_inserta.Tables(0).Rows.Count > 0 AndAlso ds_inserta.Tables(1).Rows.Count > 0 Then
                        If sqladapter IsNot Nothing Then
                            sqladapter.Dispose()
                            sqladapter = Nothing
                        End If
                        ' Fill leaves an already-open connection open, so it is closed explicitly
                        ' here before the result is interpreted.
                        sqlconection.Close()
                        ' Status pairs read as (first set, second set): (0, n>0) is success, e.g.
                        ' (0, 15) returns True; (-1, -1) reports a database error; (n>0, 0) means
                        ' the subject is already pre-registered. Any other pair, such as (0, 0),
                        ' falls through to return False with no message.
                        If CInt(ds_inserta.Tables(0).Rows(0).Item(0)) = 0 AndAlso CInt(ds_inserta.Tables(1).Rows(0).Item(0)) > 0 Then
                            If ds_inserta IsNot Nothing Then
                                ds_inserta.Dispose()
                                ds_inserta = Nothing
                            End If
                            Return True
                        ElseIf CInt(ds_inserta.Tables(0).Rows(0).Item(0)) = -1 AndAlso CInt(ds_inserta.Tables(1).Rows(0).Item(0)) = -1 Then
                            If muestra_mensajes Then
                                MessageBox.Show("Ocurrió un error en la BD al registrar la PRE-INSCRIPCION" & vbNewLine & "favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        ElseIf CInt(ds_inserta.Tables(0).Rows(0).Item(0)) > 0 AndAlso CInt(ds_inserta.Tables(1).Rows(0).Item(0)) = 0 Then
                            If muestra_mensajes Then
                                MessageBox.Show("Ya tiene registrada la PRE-INSCRIPCION de la materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Shows the full exception text regardless of muestra_mensajes.
            MessageBox.Show(ex.ToString)
            If ds_inserta IsNot Nothing Then
                ds_inserta.Dispose()
                ds_inserta = Nothing
            End If
        End Try
        ' Common exit for every non-success outcome: releases whatever was not already disposed
        ' and returns False.
        If ds_inserta IsNot Nothing Then
            ds_inserta.Dispose()
            ds_inserta = Nothing
        End If
        If sqladapter IsNot Nothing Then
            sqladapter.Dispose()
            sqladapter = Nothing
        End If
        ' Closing an already closed connection is allowed, so this runs whichever path led here.
        sqlconection.Close()
        Return False
    End Function
    ''' <summary>
    ''' Calls Alumnos_Actualiza_reviso_kardex2 for one student, cycle and period and treats a first
    ''' value of zero or above as success, so 0 and 7 both return True. A result of -1, an empty
    ''' result or a failed open returns False. This method raises its own message only on an
    ''' exception.
    ''' </summary>
    Public Function Actualiza_RevisoKardex_Alumnos_BD(ByVal clave_unica As String, ByVal ciclo As String, ByVal periodo As String, ByVal sqlconection As SqlConnection, ByVal carrera As String, ByVal plan As Short, ByVal generacion As Short) As Boolean
        Dim ds_inserta As New DataSet
        Dim sqladapter As New SqlDataAdapter("Alumnos_Actualiza_reviso_kardex2", sqlconection)
        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave", SqlDbType.Int, 7))
        sqladapter.SelectCommand.Parameters("@clave").Value = clave_unica
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@ciclo", SqlDbType.VarChar, 9))
        sqladapter.SelectCommand.Parameters("@ciclo").Value = ciclo
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        sqladapter.SelectCommand.Parameters("@periodo").Value = periodo
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3))
        sqladapter.SelectCommand.Parameters("@carrera").Value = carrera
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@plan").Value = plan
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@generacion").Value = generacion
        Try
            If Existe_Conexion_SQL(sqlconection) Then
                sqladapter.Fill(ds_inserta)
                If ds_inserta IsNot Nothing Then
                    ' Only one result set is needed here, and its first row must exist.
                    If ds_inserta.Tables.Count > 0 AndAlso ds_inserta.Tables(0).Rows.Count > 0 Then
                        If sqladapter IsNot Nothing Then
                            sqladapter.Dispose()
                            sqladapter = Nothing
                        End If
                        ' Closed before the value is inspected, so both True paths leave the
                        ' connection closed.
                        sqlconection.Close()
                        If CInt(ds_inserta.Tables(0).Rows(0).Item(0)) > 0 Then
                            If ds_inserta IsNot Nothing Then
                                ds_inserta.Dispose()
                                ds_inserta = Nothing
                            End If
                            Return True
                        ElseIf CInt(ds_inserta.Tables(0).Rows(0).Item(0)) = 0 Then
                            If ds_inserta IsNot Nothing Then
                                ds_inserta.Dispose()
                                ds_inserta = Nothing
                            End If
                            Return True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The message is fixed and omits the exception details; the method still falls through
            ' to the cleanup and returns False.
            MessageBox.Show("Ocurrió un error al actualizar su Pre-Inscripción" & vbNewLine & "favor de volver abrir su pre-inscripción para verificar sus materias", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If ds_inserta IsNot Nothing Then
            ds_inserta.Dispose()
            ds_inserta = Nothing
        End If
        If sqladapter IsNot Nothing Then
            sqladapter.Dispose()
            sqladapter = Nothing
        End If
        sqlconection.Close()
        Return False
    End Function

    ''' <summary>
    ''' Submits an enrollment request through Inserta_inscripcion_Solicitada2. Any positive first
    ''' value except 10 and 11 returns True; -1, 0 and 11 show specific messages; 10 and other
    ''' negative codes return False with no message. Unlike the pre-enrollment method, there is no
    ''' flag to suppress the messages.
    ''' </summary>
    Friend Function Inserta_inscripcion_Solicitada_BD(ByVal clave_unica As String, ByVal clave_materia As String, ByVal clave_grupo As String, ByVal ciclo_inscribir As String, ByVal periodo_inscribir As String, ByVal clave_carrera As String, ByVal oportunidad As Short, ByVal tipo_modalidad As Integer, ByVal sqlconexion As System.Data.SqlClient.SqlConnection, ByVal edo_inscripcion As EDO_INSCRIPCION, ByVal plan As Short, ByVal generacion As Short) As Boolean
        Dim sqladapter As New SqlDataAdapter("Inserta_inscripcion_Solicitada2", sqlconexion)
        Dim dt_busca As DataTable = Nothing
        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure
        sqladapter.SelectCommand.Parameters.Add("@clave_unica", SqlDbType.Int, 7)
        sqladapter.SelectCommand.Parameters("@clave_unica").Value = clave_unica
        sqladapter.SelectCommand.Parameters.Add("@clave_materia", SqlDbType.Int, 5)
        sqladapter.SelectCommand.Parameters("@clave_materia").Value = clave_materia
        sqladapter.SelectCommand.Parameters.Add("@clave_grupo", SqlDbType.Char, 3)
        sqladapter.SelectCommand.Parameters("@clave_grupo").Value = clave_grupo
        ' @ciclo is Char(9) here, while the pre-enrollment method sends it as VarChar(9); SQL
        ' Server pads a shorter Char value with spaces.
        sqladapter.SelectCommand.Parameters.Add("@ciclo", SqlDbType.Char, 9)
        sqladapter.SelectCommand.Parameters("@ciclo").Value = ciclo_inscribir
        sqladapter.SelectCommand.Parameters.Add("@periodo", SqlDbType.Char, 2)
        sqladapter.SelectCommand.Parameters("@periodo").Value = periodo_inscribir
        sqladapter.SelectCommand.Parameters.Add("@clave_carrera", SqlDbType.Char, 3)
        sqladapter.SelectCommand.Parameters("@clave_carrera").Value = clave_carrera
        sqladapter.SelectCommand.Parameters.Add("@oportunidad", SqlDbType.Int, 1)
        sqladapter.SelectCommand.Parameters("@oportunidad").Value = oportunidad
        sqladapter.SelectCommand.Parameters.Add("@tipo_modalidad", SqlDbType.Int, 2)
        sqladapter.SelectCommand.Parameters("@tipo_modalidad").Value = tipo_modalidad
        sqladapter.SelectCommand.Parameters.Add("@edo_inscripcion", SqlDbType.Int, 2)
        sqladapter.SelectCommand.Parameters("@edo_inscripcion").Value = edo_inscripcion
        sqladapter.SelectCommand.Parameters.Add("@plan", SqlDbType.Int, 4)
        sqladapter.SelectCommand.Parameters("@plan").Value = plan
        sqladapter.SelectCommand.Parameters.Add("@generacion", SqlDbType.Int, 4)
        sqladapter.SelectCommand.Parameters("@generacion").Value = generacion
        Try
            ' Opens directly instead of through Existe_Conexion_SQL, so an already-open or
            ' unreachable connection throws into the Catch and shows the generic enrollment error.
            sqlconexion.Open()
            dt_busca = New DataTable
            sqladapter.Fill(dt_busca)
            ' Adapter and connection are released as soon as the rows are copied; the state check
            ' at the end closes the connection only when an exception came before this point.
            sqladapter.Dispose()
            sqlconexion.Close()
            'Verificar si se ingresó
            If dt_busca IsNot Nothing Then
                If dt_busca.Rows.Count > 0 Then
                    ' The Object cell is compared late-bound against integers. A returned 5 passes
                    ' all three tests and returns True, while 10 fails the second test, matches
                    ' none of the later branches and returns False silently.
                    If dt_busca.Rows(0).Item(0) > 0 AndAlso dt_busca.Rows(0).Item(0) <> 10 AndAlso dt_busca.Rows(0).Item(0) <> 11 Then
                        If dt_busca IsNot Nothing Then
                            dt_busca.Dispose()
                            dt_busca = Nothing
                        End If
                        Return True
                    ElseIf dt_busca.Rows(0).Item(0) = -1 Then
                        MessageBox.Show("ocurrió una excepción al inscribir, favor de volver a intentarlo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ElseIf dt_busca.Rows(0).Item(0) = 0 Then
                        MessageBox.Show("NO se logró la inscripción, favor de volver a intentarlo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ElseIf dt_busca.Rows(0).Item(0) = 11 Then
                        MessageBox.Show("La materia no puede solicitarse para su Alta", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' An empty result table is treated as a failed enrollment.
                    MessageBox.Show("NO se logró inscribir la materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("NO se logró inscribir la materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió un error al realizar su inscripción, favor de volver a intentarlo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        sqladapter.Dispose()
        If dt_busca IsNot Nothing Then
            dt_busca.Dispose()
            dt_busca = Nothing
        End If
        Return False
    End Function
    ''' <summary>
    ''' Deletes grades through Elimina_Kardex_Parciales6_BD and, depending on the outcome, the
    ''' subject enrollment as well. The Short b_ flags are forwarded unchanged as Int parameters.
    ''' Failure codes -1, -2 and -3 are returned as-is, and both success codes 1 and 2 become 1. A
    ''' failed open, an empty or unrecognised result, or an exception returns -15.
    ''' </summary>
    Friend Function Eliminar_Calificaciones_BD(ByVal sqlconection As SqlConnection, ByVal clave_materia As String, ByVal ciclo_escolar As String, ByVal periodo As String, ByVal clave_unica As String, ByVal b_kardex As Short, ByVal b_parciales As Short, ByVal b_p1 As Short, ByVal b_p2 As Short, ByVal b_p3 As Short, ByVal b_p4 As Short, ByVal b_p5 As Short, ByVal b_p6 As Short, ByVal b_o As Short, ByVal b_e As Short, ByVal b_t As Short, ByVal b_r As Short, ByVal clave_materia_rev As String, ByVal plan As Short, ByVal carrera As String, ByVal mes As Short, ByVal b_p As Short, ByVal generacion As Short, ByVal b_prom_ord As Short, ByVal b_parc_ord As Short, ByVal b_parc_extra As Short, ByVal mostrarMensages As Boolean, ByVal b_acreditacion As Short, ByVal b_doc_oficial As Short) As Short
        Dim dt_elimina_cal As New DataTable
        Dim sqladapter As New SqlDataAdapter("Elimina_Kardex_Parciales6_BD", sqlconection)
        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@cve_materia", SqlDbType.Int, 5))
        sqladapter.SelectCommand.Parameters("@cve_materia").Value = clave_materia

        ' When no revalidation subject is given (Nothing or empty), the regular subject key is
        ' sent in both parameters; e.g. clave_materia 1234 with clave_materia_rev empty sends 1234
        ' twice.
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@cve_materia_rev", SqlDbType.Int, 5)).Value = IIf(clave_materia_rev Is Nothing OrElse clave_materia_rev = "", clave_materia, clave_materia_rev)
        ' Parameters.Add returns the new parameter, so its value is set in the same statement;
        ' stored-procedure parameters are matched by name, so this order need not follow the
        ' method signature.
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@cve_ciclo", SqlDbType.Char, 9)).Value = ciclo_escolar
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2)).Value = periodo
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@cve_unica", SqlDbType.Int, 7)).Value = clave_unica
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_kardex", SqlDbType.Int, 1)).Value = b_kardex
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_parciales", SqlDbType.Int, 1)).Value = b_parciales
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_p1", SqlDbType.Int, 1)).Value = b_p1
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_p2", SqlDbType.Int, 1)).Value = b_p2
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_p3", SqlDbType.Int, 1)).Value = b_p3
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_p4", SqlDbType.Int, 1)).Value = b_p4
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_p5", SqlDbType.Int, 1)).Value = b_p5
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_p6", SqlDbType.Int, 1)).Value = b_p6
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_ordinario", SqlDbType.Int, 1))
        sqladapter.SelectCommand.Parameters("@borrar_ordinario").Value = b_o
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_extraordinario", SqlDbType.Int, 1)).Value = b_e
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_titulo", SqlDbType.Int, 1)).Value = b_t
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_regu", SqlDbType.Int, 1)).Value = b_r
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3)).Value = carrera
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4)).Value = plan
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@mes", SqlDbType.Int, 2)).Value = mes
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_pas", SqlDbType.Int, 1)).Value = b_p
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4)).Value = generacion
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_parc_ord", SqlDbType.Int, 1)).Value = b_parc_ord
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_parc_ext", SqlDbType.Int, 1)).Value = b_parc_extra
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_prom_ord", SqlDbType.Int, 1)).Value = b_prom_ord
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_acreditacion", SqlDbType.Int, 1))
        sqladapter.SelectCommand.Parameters("@borrar_acreditacion").Value = b_acreditacion
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@borrar_doc_oficial", SqlDbType.Int, 1))
        sqladapter.SelectCommand.Parameters("@borrar_doc_oficial").Value = b_doc_oficial
        Dim ok As Boolean = True
        Try
            ' A failed open is reported by Existe_Conexion_SQL itself, so its error is shown even
            ' when mostrarMensages is False.
            If Existe_Conexion_SQL(sqlconection) Then
                sqladapter.Fill(dt_elimina_cal)
                ' The adapter is disposed and the connection closed before the code is examined,
                ' so the early returns below leave no open connection.
                sqladapter.Dispose()
                sqlconection.Close()
                If dt_elimina_cal IsNot Nothing AndAlso dt_elimina_cal.Rows.Count > 0 Then
                    ' CShort on a DBNull value throws InvalidCastException, which lands in the Catch
                    ' like a database error.
                    If CShort(dt_elimina_cal.Rows(0)(0)) = -1 Then
                        If mostrarMensages Then
                            MessageBox.Show("NO fué posible eliminar las calificaciones de kardex.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -1
                    ElseIf CShort(dt_elimina_cal.Rows(0)(0)) = -2 Then
                        If mostrarMensages Then
                            MessageBox.Show("NO fué posible eliminar las calificaciones de parcial.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -2
                    ElseIf CShort(dt_elimina_cal.Rows(0)(0)) = -3 Then
                        If mostrarMensages Then
                            MessageBox.Show("Ocurrió un error al eliminar la inscripción de la materia", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Return -3
                    ElseIf CShort(dt_elimina_cal.Rows(0)(0)) = 1 Then
                        If mostrarMensages Then
                            MessageBox.Show("Todos las calificaciones seleccionadas fueron eliminadas." & vbNewLine & vbNewLine & "Incluyendo la inscripción de la materia.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Return 1
                    ElseIf CShort(dt_elimina_cal.Rows(0)(0)) = 2 Then
                        If mostrarMensages Then
                            MessageBox.Show("Todos las calificaciones seleccionadas fueron eliminadas.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        Return 1
                    End If
                End If
            End If
        Catch ex As Exception
            If mostrarMensages Then
                ' Shown only when mostrarMensages is set; otherwise the exception is swallowed and
                ' the caller sees only -15.
                MessageBox.Show(ex.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        End Try
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        sqladapter.Dispose()
        sqlconection.Close()
        ' -15 is the catch-all result for a failed open, an empty table, an unrecognised code or
        ' an exception.
        Return -15
    End Function

    ''' <summary>
    ''' Opens the given connection and reports whether that worked. Any exception from Open,
    ''' including one from opening an already-open connection, is shown in full and turned into
    ''' False. On True the connection stays open and the caller must close it.
    ''' </summary>
    Friend Function Existe_Conexion_SQL(ByRef sqlconection As SqlConnection) As Boolean
        Try
            sqlconection.Open()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Runs Actualiza_Autorizo_Aplico_AutorizacionAlumnos for authorization idAutorizacion and
    ''' returns True only when the first value is 1. msgError is assigned only on an exception, so
    ''' False with msgError unchanged means the procedure answered with another code or no row.
    ''' idAutorizacion and justificacion_rechazo are ByRef but only read here.
    ''' </summary>
    Public Function Actualiza_Autorizo_Aplico_AutorizacionAlumnos_BD(ByVal claveUnica As String, ByVal claveCarrera As String, _
                                                                     ByVal generacion As Short, ByVal clavePlanEstudios As Short, _
                                                                     ByVal ciclo As String, ByVal periodo As String, ByVal autorizo As String, _
                                                                     ByVal sqlconexion As System.Data.SqlClient.SqlConnection, _
                                                                     ByRef msgError As String, _
                                                                     ByRef idAutorizacion As Long, _
                                                                     ByRef justificacion_rechazo As String, _
                                                                     ByVal aplico As String, _
                                                                     ByVal autorizar_aplicar As Boolean) As Boolean
        Dim dt_respuesta As New DataTable
        Dim sqladapter As New SqlDataAdapter("Actualiza_Autorizo_Aplico_AutorizacionAlumnos", sqlconexion)

        ' CommandTimeout is in seconds, so 20000 lets the procedure run for over five hours (20000
        ' / 3600 ≈ 5.6) before the client gives up.
        sqladapter.SelectCommand.CommandTimeout = 20000

        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_unica", SqlDbType.Int, 7))
        sqladapter.SelectCommand.Parameters("@clave_unica").Value = claveUnica

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_carrera", SqlDbType.Char, 3))
        sqladapter.SelectCommand.Parameters("@clave_carrera").Value = claveCarrera

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@generacion").Value = generacion

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_plan_estudios", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@clave_plan_estudios").Value = clavePlanEstudios

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_ciclo_escolar", SqlDbType.Char, 9))
        sqladapter.SelectCommand.Parameters("@clave_ciclo_escolar").Value = ciclo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        sqladapter.SelectCommand.Parameters("@periodo").Value = periodo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id", SqlDbType.BigInt))
        sqladapter.SelectCommand.Parameters("@id").Value = idAutorizacion

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@autorizo", SqlDbType.VarChar, 50))
        sqladapter.SelectCommand.Parameters("@autorizo").Value = autorizo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@justificacion_rechazo", SqlDbType.VarChar, 300))
        sqladapter.SelectCommand.Parameters("@justificacion_rechazo").Value = justificacion_rechazo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@aplico", SqlDbType.VarChar, 50))
        sqladapter.SelectCommand.Parameters("@aplico").Value = aplico

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@autorizar_aplicar", SqlDbType.Bit))
        ' The Boolean is sent as a Bit, 1 for True and 0 for False.
        sqladapter.SelectCommand.Parameters("@autorizar_aplicar").Value = IIf(autorizar_aplicar, 1, 0)

        Try
            Dim ok2 As Boolean = True
            ' Opens directly, so the connection must be closed on entry; an open failure is
            ' reported only through msgError, with no message box.
            sqlconexion.Open()
            sqladapter.Fill(dt_respuesta)
            If sqladapter IsNot Nothing Then
                sqladapter.Dispose()
                sqladapter = Nothing
            End If

            sqlconexion.Close()
            If dt_respuesta IsNot Nothing AndAlso dt_respuesta.Rows.Count > 0 Then
                ' Only 1 counts as success; the -1 branch is empty, so -1 and any other code fall
                ' through to return False.
                If dt_respuesta.Rows(0).Item(0) = 1 Then
                    Return True
                ElseIf dt_respuesta.Rows(0).Item(0) = -1 Then

                End If
            End If
        Catch ex As Exception
            msgError = "Ocurrió una excepción 9..."
        End Try
        If sqladapter IsNot Nothing Then
            sqladapter.Dispose()
            sqladapter = Nothing
        End If
        If dt_respuesta IsNot Nothing Then
            dt_respuesta = Nothing
        End If
        ' Closes the connection when an exception came after Open but before the explicit Close
        ' above.
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Cancels authorization idAutorizacion through Cancela_AutorizacionAlumnos, sending who
    ''' cancelled it and why. It returns True only when the first value is 1, and sets msgError only
    ''' on an exception. idAutorizacion and justificacion_cancelacion are ByRef but only read.
    ''' </summary>
    Public Function Cancela_AutorizacionAlumnos_BD(ByVal claveUnica As String, ByVal claveCarrera As String, _
                                                                     ByVal generacion As Short, ByVal clavePlanEstudios As Short, _
                                                                     ByVal ciclo As String, ByVal periodo As String, ByVal cancelo As String, _
                                                                     ByVal sqlconexion As System.Data.SqlClient.SqlConnection, _
                                                                     ByRef msgError As String, _
                                                                     ByRef idAutorizacion As Long, _
                                                                     ByRef justificacion_cancelacion As String) As Boolean
        Dim dt_respuesta As New DataTable
        Dim sqladapter As New SqlDataAdapter("Cancela_AutorizacionAlumnos", sqlconexion)

        ' Same 20000-second limit as the authorization update.
        sqladapter.SelectCommand.CommandTimeout = 20000

        sqladapter.SelectCommand.CommandType = CommandType.StoredProcedure
        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_unica", SqlDbType.Int, 7))
        sqladapter.SelectCommand.Parameters("@clave_unica").Value = claveUnica

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_carrera", SqlDbType.Char, 3))
        sqladapter.SelectCommand.Parameters("@clave_carrera").Value = claveCarrera

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@generacion").Value = generacion

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_plan_estudios", SqlDbType.Int, 4))
        sqladapter.SelectCommand.Parameters("@clave_plan_estudios").Value = clavePlanEstudios

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@clave_ciclo_escolar", SqlDbType.Char, 9))
        sqladapter.SelectCommand.Parameters("@clave_ciclo_escolar").Value = ciclo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        sqladapter.SelectCommand.Parameters("@periodo").Value = periodo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@id", SqlDbType.BigInt))
        sqladapter.SelectCommand.Parameters("@id").Value = idAutorizacion

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@cancelo", SqlDbType.VarChar, 50))
        sqladapter.SelectCommand.Parameters("@cancelo").Value = cancelo

        sqladapter.SelectCommand.Parameters.Add(New SqlParameter("@justificacion_cancelacion", SqlDbType.VarChar, 300))
        sqladapter.SelectCommand.Parameters("@justificacion_cancelacion").Value = justificacion_cancelacion

        Try
            Dim ok2 As Boolean = True
            ' Opened directly, so an already-open connection ends in the Catch and only msgError
            ' reports it.
            sqlconexion.Open()
            sqladapter.Fill(dt_respuesta)
            If sqladapter IsNot Nothing Then
                sqladapter.Dispose()
                sqladapter = Nothing
            End If

            sqlconexion.Close()
            If dt_respuesta IsNot Nothing AndAlso dt_respuesta.Rows.Count > 0 Then
                ' A returned -1, an empty table or any code other than 1 returns False without
                ' touching msgError.
                If dt_respuesta.Rows(0).Item(0) = 1 Then
                    Return True
                ElseIf dt_respuesta.Rows(0).Item(0) = -1 Then

                End If
            End If
        Catch ex As Exception
            ' The fixed text differs from the authorization update's only in its number, which
            ' lets a caller tell the two failures apart.
            msgError = "Ocurrió una excepción 10..."
        End Try
        If sqladapter IsNot Nothing Then
            sqladapter.Dispose()
            sqladapter = Nothing
        End If
        If dt_respuesta IsNot Nothing Then
            dt_respuesta = Nothing
        End If
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return False
    End Function

End Class
