Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Calcular_Ciclo_Periodo

' ForAll's checks and lookups that read the database (procedures in db/Compartida.sql), the
' plan/kardex checks and the mail.
Partial Public Class ForAll

#Region "Base de datos"

    ''' <summary>Runs a stored procedure and returns its result sets; the connection is left as it was.</summary>
    Private Function Ejecuta_Procedimiento(ByVal conexion As SqlConnection, ByVal procedimiento As String, ByVal ParamArray parametros() As SqlParameter) As DataSet
        Dim ds As New DataSet
        Using cmd As New SqlCommand(procedimiento, conexion)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddRange(parametros)
            Using da As New SqlDataAdapter(cmd)
                da.Fill(ds)
            End Using
        End Using
        Return ds
    End Function

    Private Shared Function P(ByVal nombre As String, ByVal tipo As SqlDbType, ByVal valor As Object) As SqlParameter
        Dim par As New SqlParameter(nombre, tipo)
        par.Value = If(valor, DBNull.Value)
        Return par
    End Function

#End Region

#Region "Materias inscritas"

    ''' <summary>
    ''' The student's enrolled subjects in the inscription period, read from the database, as a new
    ''' list of MAT_INSCRITAA. A subject that stands for another plan subject (clave_materia_plan)
    ''' or that the plan's revalidations (list_matrevalidadas) map to a plan subject is entered
    ''' under that plan subject and added to the revalidations found as INSCRITA_REVALIDADA.
    ''' On an error, [error] gets the message and the given list comes back.
    ''' </summary>
    Public Function Regresa_lMateriasINSCRITAS(ByVal conexion As SqlConnection, ByVal carrera As String, ByVal plan As Short,
                                               ByVal cicloEscolarActual As CicloEscolar, ByVal cicloEscolarInscripcion As CicloEscolar,
                                               ByVal generacion As Short, ByVal clave_unica As String, ByVal ultimoPlan As Short,
                                               ByVal DS_kardex As DataSet, ByVal list_mat_electivas_opcion As ArrayList, ByVal DT_MateriasxPlan As DataTable,
                                               ByRef list_mat_revalidadas_encontrada As ArrayList, ByRef [error] As String,
                                               ByVal list_matrevalidadas As ArrayList, ByVal proceso As PROCESO_REALIZAR,
                                               ByVal list_matinscritas_preinscritas As ArrayList, ByVal list_matinscritas As ArrayList,
                                               ByVal list_mat_solicita_alta As ArrayList, ByVal esWEB As Boolean) As ArrayList
        Dim resultado As New ArrayList
        Try
            Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Regresa_Materias_Inscritas",
                                                      P("@clave_unica", SqlDbType.Int, CInt(clave_unica)),
                                                      P("@ciclo", SqlDbType.Char, cicloEscolarInscripcion.Ciclo),
                                                      P("@periodo", SqlDbType.Char, cicloEscolarInscripcion.Periodo),
                                                      P("@carrera", SqlDbType.Char, carrera),
                                                      P("@plan", SqlDbType.Int, CInt(plan)),
                                                      P("@generacion", SqlDbType.Int, CInt(generacion)))
            For Each row As DataRow In ds.Tables(0).Rows
                Dim clave As String = row("clave_materia").ToString()
                Dim materiaPlan As String = If(IsDBNull(row("clave_materia_plan")), clave, row("clave_materia_plan").ToString())
                Dim tipoMateria As Short = If(IsDBNull(row("clave_tipo_materia")), 0S, CShort(row("clave_tipo_materia")))
                If materiaPlan = clave AndAlso list_matrevalidadas IsNot Nothing AndAlso
                   (DT_MateriasxPlan Is Nothing OrElse DT_MateriasxPlan.Select("clave_materia = " & CLng(clave)).Length = 0) Then
                    For Each rev As MAT_REVALIDADAA In list_matrevalidadas
                        If rev.MateriaLlevada = clave Then materiaPlan = rev.MateriaRevalidada : tipoMateria = rev.TipoMateria : Exit For
                    Next
                End If
                If materiaPlan <> clave Then
                    Inserta_lMatRevalidadas_Encontradas(clave, materiaPlan, EDOMATERIAS.INSCRITA_REVALIDADA, list_mat_revalidadas_encontrada, tipoMateria, ultimoPlan, False)
                End If
                resultado.Add(New MAT_INSCRITAA(materiaPlan,
                                                If(IsDBNull(row("num_oportunidad")), 1S, CShort(row("num_oportunidad"))),
                                                clave,
                                                If(IsDBNull(row("tipo_modalidad")), CInt(TIPO_MODALIDAD_PRE.NORMAL), CInt(row("tipo_modalidad"))),
                                                If(IsDBNull(row("nivel_materia")), 0S, CShort(row("nivel_materia"))),
                                                0,
                                                If(IsDBNull(row("edo_inscripcion")), EDO_INSCRIPCION.INSCRITA, CType(CInt(row("edo_inscripcion")), EDO_INSCRIPCION)),
                                                If(IsDBNull(row("clave_paquete")), "", row("clave_paquete").ToString()),
                                                row("clave_grupo").ToString(),
                                                tipoMateria))
            Next
            Return resultado
        Catch ex As Exception
            [error] = ex.Message
            Return list_matinscritas
        End Try
    End Function

#End Region

#Region "Pago, calendario y autorizaciones"

    ''' <summary>"" when the student's inscription payment for the period is registered, else the message to show.</summary>
    Public Function Consulta_Pago_inscripcion_BD(ByVal clave_unica As String, ByVal ciclo As String, ByVal periodo As String, ByVal conexion As SqlConnection) As String
        Try
            Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Consulta_Pago_inscripcion",
                                                      P("@clave_unica", SqlDbType.Int, CInt(clave_unica)),
                                                      P("@ciclo", SqlDbType.Char, ciclo),
                                                      P("@periodo", SqlDbType.Char, periodo))
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then Return ""
            Return "No tiene registrado el pago de inscripción del ciclo " & ciclo & " " & periodo
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>The calendar process (id_proceso) that covers the date; NULO when none does.</summary>
    Public Function RetornaProcesoCalendarioActual(ByVal conexion As SqlConnection, ByVal fecha As Date) As PROCESO_CALENDARIO
        Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Retorna_Proceso_Calendario", P("@fecha", SqlDbType.DateTime, fecha))
        If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return PROCESO_CALENDARIO.NULO
        Return CType(CInt(ds.Tables(0).Rows(0)("id_proceso")), PROCESO_CALENDARIO)
    End Function

    ''' <summary>A step taken inside a calendar process is an ordinary one; outside any (NULO) it is extemporaneous.</summary>
    Public Function RetornaLogTramite(ByVal proceso As PROCESO_CALENDARIO) As LOGTRAMITE
        If proceso = PROCESO_CALENDARIO.NULO Then Return LOGTRAMITE.EXTEMPORANEO
        Return LOGTRAMITE.ORDINARIO
    End Function

    ''' <summary>
    ''' Looks up the technical council's authorization of the subject for the student in the
    ''' inscription period. When there is one, modalidad and rpeAutoriza take its values and the
    ''' authorization is added to lInscripcionXConsejoLocal. [error] gets the message of a failure.
    ''' </summary>
    Public Sub Existe_Autorizacion_Revalidacion(ByVal conexion As SqlConnection, ByVal cicloEscolarInscripcion As CicloEscolar, ByVal carrera As String,
                                                ByVal plan As Short, ByVal generacion As Short, ByVal clave_unica As String, ByVal clave_materia As String,
                                                ByRef modalidad As TIPO_MODALIDAD_PRE, ByRef [error] As String, ByVal lInscripcionXConsejoLocal As ArrayList,
                                                ByVal list_materias As ArrayList, ByRef rpeAutoriza As String)
        Try
            Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Consulta_Autorizacion_Consejo",
                                                      P("@clave_unica", SqlDbType.Int, CInt(clave_unica)),
                                                      P("@clave_materia", SqlDbType.Int, CInt(clave_materia)),
                                                      P("@ciclo", SqlDbType.Char, cicloEscolarInscripcion.Ciclo),
                                                      P("@periodo", SqlDbType.Char, cicloEscolarInscripcion.Periodo),
                                                      P("@carrera", SqlDbType.Char, carrera),
                                                      P("@plan", SqlDbType.Int, CInt(plan)),
                                                      P("@generacion", SqlDbType.Int, CInt(generacion)))
            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Exit Sub
            Dim row As DataRow = ds.Tables(0).Rows(0)
            modalidad = CType(CInt(row("id_tipo_modalidad")), TIPO_MODALIDAD_PRE)
            rpeAutoriza = row("rpe_autoriza").ToString()
            If lInscripcionXConsejoLocal IsNot Nothing Then
                lInscripcionXConsejoLocal.Add(New INSCRIPCIONXCONSEJO(clave_materia, CLng(row("id_inscripcionxConsejoTecnico")),
                                                                      CType(CInt(row("id_tipoCondicional")), TIPOSCONDICION), 0S, clave_materia, clave_unica,
                                                                      If(IsDBNull(row("clave_materia_recursar")), "", row("clave_materia_recursar").ToString())))
            End If
        Catch ex As Exception
            [error] = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Revalidations authorized for the student in the inscription period (temporary
    ''' revalidations): for the plan subject clave_materia, each subject to take instead is added
    ''' to lista as REVALIDADA_AUTORIZADA (Clave the subject to take, CLaveRevalidada the plan
    ''' subject it revalidates), encontro is set and the modality becomes REVALIDACION.
    ''' Returns lista (new when Nothing). [error] gets the message of a failure.
    ''' </summary>
    Public Function Busca_Materia_Autorizada(ByVal clave_materia As String, ByVal cadena_autorizada As String, ByRef encontro As Boolean,
                                             ByRef modalidad As TIPO_MODALIDAD_PRE, ByVal mostrar_mensajes As Boolean, ByRef caso_3avez_revalidacion As Boolean,
                                             ByVal cicloEscolarInscripcion As CicloEscolar, ByVal carrera As String, ByVal nivel As Short,
                                             ByVal DT_UltimoPlan As DataTable, ByVal plan As Short, ByVal generacion As Short, ByVal ultimoPlan As Short,
                                             ByVal es_web As Boolean, ByRef no_modificar_3ravez As Boolean, ByVal cadenaAutoriza As String,
                                             ByVal DT_Ingles As DataTable, ByVal clave_unica As String, ByRef [error] As String, ByVal lista As ArrayList,
                                             ByVal list_matrevalidadas As ArrayList, ByVal list_materias As ArrayList, ByVal facultad As String,
                                             ByVal tipo_ingreso As Short, ByVal nivelxGeneracion As Short, ByVal conexion As SqlConnection,
                                             ByVal lInscripcionXConsejoLocal As ArrayList, ByVal periodo_lectivo As Char, ByVal area_especializacion As Short) As ArrayList
        encontro = False
        If lista Is Nothing Then lista = New ArrayList
        Try
            Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Consulta_Revalidaciones_Autorizadas",
                                                      P("@clave_unica", SqlDbType.Int, CInt(clave_unica)),
                                                      P("@clave_materia", SqlDbType.Int, CInt(clave_materia)),
                                                      P("@ciclo", SqlDbType.Char, cicloEscolarInscripcion.Ciclo),
                                                      P("@periodo", SqlDbType.Char, cicloEscolarInscripcion.Periodo))
            For Each row As DataRow In ds.Tables(0).Rows
                nombres_fuera_plan(row("clave_materia_revalidada").ToString()) = row("nombre").ToString()
                Inserta_lMatRevalidadas_Encontradas(row("clave_materia_revalidada").ToString(), clave_materia, EDOMATERIAS.REVALIDADA_AUTORIZADA, lista,
                                                    Busca_ClaveTipoMateria(clave_materia, list_materias), ultimoPlan, False)
                encontro = True
            Next
            If encontro Then modalidad = TIPO_MODALIDAD_PRE.REVALIDACION
        Catch ex As Exception
            [error] = ex.Message
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' After a request with an over-full group is removed, renumbers the waiting order of the
    ''' other requests for that subject and group. mensaje gets the reason of a failure.
    ''' </summary>
    Public Sub Ordena_Sobrecupo_AutorizacionAlumnos_DB(ByVal clave_materia As String, ByVal clave_grupo As String, ByVal ciclo As String, ByVal periodo As String,
                                                       ByVal conexion As SqlConnection, ByRef mensaje As String)
        Try
            Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Ordena_Sobrecupo_AutorizacionAlumnos",
                                                      P("@clave_materia", SqlDbType.Int, CInt(clave_materia)),
                                                      P("@clave_grupo", SqlDbType.Char, clave_grupo),
                                                      P("@ciclo", SqlDbType.Char, ciclo),
                                                      P("@periodo", SqlDbType.Char, periodo))
            If CInt(ds.Tables(0).Rows(0)(0)) < 0 Then mensaje = "No se pudo reordenar el sobrecupo del grupo " & clave_grupo
        Catch ex As Exception
            mensaje = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The student's authorization requests of the period (the pending ones, or with con_resueltas those
    ''' already resolved too, as the summary mail lists them with their status): 0 requests with
    ''' subject, motive and matter; 1 schedule of the requested groups; 2 the student; 3 subjects
    ''' requested; 4 revalidated subjects' names; 5 schedule of the enrolled groups; 6 subject types.
    ''' [error] gets the message of a failure (Nothing is returned then).
    ''' </summary>
    Public Function Consulta_Datos_AutorizacionAlumnos_BD2(ByVal clave_unica As String, ByVal carrera As String, ByVal generacion As Short, ByVal plan As Short,
                                                          ByVal ciclo As String, ByVal periodo As String, ByVal conexion As SqlConnection,
                                                          ByRef [error] As String, ByVal con_resueltas As Boolean) As DataSet
        Try
            Return Ejecuta_Procedimiento(conexion, "Consulta_Datos_AutorizacionAlumnos2",
                                         P("@clave_unica", SqlDbType.Int, CInt(clave_unica)),
                                         P("@carrera", SqlDbType.Char, carrera),
                                         P("@generacion", SqlDbType.Int, CInt(generacion)),
                                         P("@plan", SqlDbType.Int, CInt(plan)),
                                         P("@ciclo", SqlDbType.Char, ciclo),
                                         P("@periodo", SqlDbType.Char, periodo),
                                         P("@con_resueltas", SqlDbType.Bit, con_resueltas))
        Catch ex As Exception
            [error] = ex.Message
            Return Nothing
        End Try
    End Function

#End Region

#Region "Plan de estudios y kardex"

    ''' <summary>
    ''' Next attempt at the subject from the kardex: failed records + 1; -1 when that would be the
    ''' third time or more (needs the council), -2 on an error.
    ''' </summary>
    Public Function Inicia_Calculo_Numero_Oportunidad(ByVal clave_unica As String, ByVal clave_materia As String, ByVal carrera As String, ByVal plan As Short,
                                                      ByVal generacion As Short, ByVal conexion As SqlConnection) As Integer
        Try
            Dim ds As DataSet = Ejecuta_Procedimiento(conexion, "Cuenta_Reprobadas_Kardex",
                                                      P("@clave_unica", SqlDbType.Int, CInt(clave_unica)),
                                                      P("@clave_materia", SqlDbType.Int, CInt(clave_materia)),
                                                      P("@carrera", SqlDbType.Char, carrera),
                                                      P("@plan", SqlDbType.Int, CInt(plan)),
                                                      P("@generacion", SqlDbType.Int, CInt(generacion)))
            Dim oportunidad As Integer = CInt(ds.Tables(0).Rows(0)(0)) + 1
            If oportunidad >= 3 Then Return -1
            Return oportunidad
        Catch ex As Exception
            Return -2
        End Try
    End Function

    ''' <summary>
    ''' Where the subject falls against the study plan: NO_VALIDADO when the plan table lacks it
    ''' (or its replacement clave_materia2), CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL when its level is
    ''' at most the level the student goes to, else CAE_NIVEL_DIFERENTE.
    ''' </summary>
    Public Function Existira_Materia_Vs_PlanEstudios4(ByVal clave_grado As String, ByVal carrera As String, ByVal cicloEscolarInscripcion As CicloEscolar,
                                                      ByVal periodo_lectivo As Char, ByVal plan As Short, ByVal ultimoPlan As Short, ByVal clave_materia As String,
                                                      ByVal clave_materia2 As String, ByVal antiguo_plan As Boolean, ByVal nivelLlevar As Integer,
                                                      ByVal DT_Plan_Estudios As DataTable, ByVal DT_Planes_Estudios As DataTable, ByVal DT_Ingles As DataTable,
                                                      ByVal lplanes As ArrayList, ByVal seAbriraPlanEstudios As Boolean, ByVal nivelPreinscrita As Short,
                                                      ByVal cadena_conexion As String, ByVal esPreinscripcionPorMateriaPlan As Boolean) As VALIDA_NIVEL_PLAN_ESTUDIO
        If DT_Plan_Estudios Is Nothing Then Return VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO
        Dim clave As String = If(String.IsNullOrEmpty(clave_materia2), clave_materia, clave_materia2)
        Dim filas() As DataRow = DT_Plan_Estudios.Select("clave_materia = " & CLng(clave))
        If filas.Length = 0 Then Return VALIDA_NIVEL_PLAN_ESTUDIO.NO_VALIDADO
        If CInt(filas(0)("nivel")) <= nivelLlevar Then Return VALIDA_NIVEL_PLAN_ESTUDIO.CAE_MAYOR_MENOR_IGUAL_NIVEL_ACTUAL
        Return VALIDA_NIVEL_PLAN_ESTUDIO.CAE_NIVEL_DIFERENTE
    End Function

    ''' <summary>
    ''' True when the subject is in the last plan (DT_UltimoPlan: clave_materia, nivel) at a level
    ''' not above the level of the student's generation.
    ''' </summary>
    Public Function Valida_Aplica_Ultimo_Plan(ByVal clave_unica As String, ByVal cicloEscolarInscripcion As CicloEscolar, ByVal carrera As String, ByVal nivel As Short,
                                              ByVal clave_materia As String, ByVal DT_UltimoPlan As DataTable, ByVal DT_Ingles As DataTable, ByVal facultad As String,
                                              ByVal nivelxGeneracion As Short, ByVal generacion As Short, ByVal cadena_conexion As String, ByVal area_especializacion As Short) As Boolean
        If DT_UltimoPlan Is Nothing Then Return False
        Dim filas() As DataRow = DT_UltimoPlan.Select("clave_materia = " & CLng(clave_materia))
        Return filas.Length > 0 AndAlso CInt(filas(0)("nivel")) <= nivelxGeneracion
    End Function

#End Region

#Region "Correo"

    ''' <summary>
    ''' Sends an HTML mail to destino (copia when not empty) through the SMTP server of the
    ''' settings Compartida.SmtpServidor / Compartida.SmtpPuerto (127.0.0.1:2525, the SMTP server of this machine, by default).
    ''' False with the reason in [error] when it can't be sent.
    ''' </summary>
    Public Function Envia_CorreoHTML(ByVal asunto As String, ByVal html As String, ByRef [error] As String, ByVal destino As String, ByVal copia As String) As Boolean
        Try
            Dim servidor As String = If(ConfigurationManager.AppSettings("Compartida.SmtpServidor"), "127.0.0.1")
            Dim puerto As Integer = CInt(If(ConfigurationManager.AppSettings("Compartida.SmtpPuerto"), "2525"))
            Dim remitente As String = If(ConfigurationManager.AppSettings("Compartida.CorreoRemitente"), "avisos@facultad.example")
            Using mensaje As New MailMessage(remitente, destino, asunto, html)
                mensaje.IsBodyHtml = True
                If copia <> "" Then mensaje.CC.Add(copia)
                Using cliente As New SmtpClient(servidor, puerto)
                    cliente.Send(mensaje)
                End Using
            End Using
            Return True
        Catch ex As Exception
            [error] = ex.Message
            Return False
        End Try
    End Function

#End Region

End Class
