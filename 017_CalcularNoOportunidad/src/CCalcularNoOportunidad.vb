' Works out which attempt number a student is on for one subject, using the student's kardex rows
' fetched through SQL Server stored procedures. A constructor stores the student key, subject,
' current school cycle and period, career, plan and related values, and builds the single
' SqlConnection that each fetch opens and closes. Each public entry point fetches the rows, from
' the regular or the temporary procedure, and hands them to a private routine that counts ordinary
' and regularization attempts, treating rows of the current cycle and period specially. Results
' come back through ByRef parameters, and failures come back as message text or a message box. The
' constructor used must set every field the chosen entry point reads.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Public Class CCalcularNoOportunidad
    Enum INSERCION
        BIEN = 1
        MAL = 2
        EXTRAMAL = 3
    End Enum
    ''' <summary>
    ''' Student key, sent to the stored procedures as an Int parameter, so it must hold digits;
    ''' otherwise the fetch fails and its caller gets Nothing. cve_materia is sent the same way.
    ''' </summary>
    Private cve_unica As String
    Private cve_materia As String
    ''' <summary>
    ''' Together with periodo, identifies the current term. Each row's clave_ciclo_escolar and
    ''' periodo are compared against it to tell current-term rows apart from earlier ones.
    ''' </summary>
    Private clave_ciclo_escolar As String
    Private periodo As String
    ''' <summary>
    ''' Shared by both fetch methods, each of which opens and closes it within one call, so calls on
    ''' one instance must not overlap.
    ''' </summary>
    Private sqlconexion As SqlConnection
    ''' <summary>
    ''' Set only by the second constructor and left at 0 by the first; compared with EXAMENESS
    ''' members by most of the calculations.
    ''' </summary>
    Private tipo_examen As Short
    Private carrera As String
    Private plan As Short
    ''' <summary>
    ''' Subtracted from tipo_examen in the SABE path to get the exam type that is reported back.
    ''' </summary>
    Private parcialesxmateria As Short
    ''' <summary>
    ''' Set only by the first constructor; Calcula_Oportunidad_DUI_V2 reads this field rather than
    ''' taking a parameter.
    ''' </summary>
    Private generacion As Short

    ''' <summary>
    ''' Leaves sqlconexion as Nothing, so an instance built this way cannot use any method that
    ''' fetches kardex rows.
    ''' </summary>
    Sub New()
    End Sub

    Public Sub New( _
    ByVal clave_unica As String, _
    ByVal clave_materia As String, _
    ByVal ciclo As String, _
    ByVal priodo As String, _
    ByVal cadena_conexion As String, _
    ByVal cve_carrera As String, _
    ByVal plan As Short, _
    ByVal parciales_x_materia As Short, _
    ByVal generacion As Short)
        ' sqlconexion is built from My.Settings.conexion, not from cadena_conexion directly, and
        ' it is built only after this assignment.
        My.Settings.ChangeConnectionString = cadena_conexion
        Me.cve_materia = clave_materia
        Me.cve_unica = clave_unica
        Me.periodo = priodo
        Me.clave_ciclo_escolar = ciclo
        Me.sqlconexion = New SqlConnection(My.Settings.conexion)
        Me.plan = plan
        Me.carrera = cve_carrera
        Me.parcialesxmateria = parciales_x_materia
        Me.generacion = generacion
    End Sub


    Public Sub New(ByVal clave_unica As String, _
    ByVal clave_materia As String, _
    ByVal ciclo As String, _
    ByVal priodo As String, _
    ByVal cadena_conexion As String, _
    ByVal obj_tipo_examen As Short, _
    ByVal cve_carrera As String, _
    ByVal plan1 As Integer, _
    ByVal parciales_x_materia As Short)

        My.Settings.ChangeConnectionString = cadena_conexion
        Me.cve_materia = clave_materia
        Me.cve_unica = clave_unica
        Me.periodo = priodo
        Me.clave_ciclo_escolar = ciclo
        Me.sqlconexion = New SqlConnection(My.Settings.conexion)
        Me.tipo_examen = obj_tipo_examen
        ' plan1 is an Integer narrowed into a Short field, so a value outside the Short range
        ' throws OverflowException here.
        Me.plan = plan1
        Me.carrera = cve_carrera
        Me.parcialesxmateria = parciales_x_materia
    End Sub


    'PARA SABE
    Public Sub Aplicar_Cacular_Numero_Oportunidad_sabe(ByRef oportunidad_insertar As Short, ByRef tipo_examen_insertar As Short, ByVal insertar_kardex As Boolean, ByRef msg As String, ByVal generacion As Short)
        ' Resets both outputs to 0, gets the ordinary and regularization numbers from
        ' Calcula_Oportunidad_sabe, and then picks one number and an exam type. The choice depends
        ' on whether the result is for a kardex insertion and on tipo_examen minus
        ' parcialesxmateria.
        Dim tmp_num_oportunidad_calculada As Short = 0
        Dim tmp_num_oportunidadReg_calculada As Short = 0
        Try
            oportunidad_insertar = 0
            tipo_examen_insertar = 0
            ' Fetch problems show up only in msg; the outputs then keep the calculation's starting
            ' values, which are 1 for ordinary and 0 for regularization.
            Calcula_Oportunidad_sabe(msg, tmp_num_oportunidad_calculada, tmp_num_oportunidadReg_calculada, generacion)
            If insertar_kardex Then

                ' More than two ordinary attempts moves the insertion to regularization. For
                ' example, a calculated value of 3 with a regularization value of 0 gives attempt
                ' 1 as REG, and a regularization value of 2 gives attempt 2.
                If (tmp_num_oportunidad_calculada > 2) Then

                    ' IIf returns Object, and the result is converted back to Short on assignment.
                    oportunidad_insertar = IIf((tmp_num_oportunidadReg_calculada = 0), 1, tmp_num_oportunidadReg_calculada)
                    tipo_examen_insertar = EXAMENESS.REG
                Else
                    oportunidad_insertar = tmp_num_oportunidad_calculada
                    tipo_examen_insertar = (tipo_examen - parcialesxmateria)

                End If
            Else
                ' Without an insertion, the regularization number is used only when the adjusted
                ' type equals EXAMENESS.REG. For example, tipo_examen 5 with 3 partials gives 2,
                ' which is not above 3, so the ordinary number is reported with type 2.
                If (tipo_examen - parcialesxmateria) > 3 Then
                    If (tipo_examen - parcialesxmateria) = EXAMENESS.REG Then
                        oportunidad_insertar = tmp_num_oportunidadReg_calculada
                        tipo_examen_insertar = EXAMENESS.REG
                    Else
                        oportunidad_insertar = tmp_num_oportunidad_calculada
                        tipo_examen_insertar = (tipo_examen - parcialesxmateria)
                    End If
                Else
                    oportunidad_insertar = tmp_num_oportunidad_calculada
                    tipo_examen_insertar = (tipo_examen - parcialesxmateria)
                End If
            End If

        Catch ex As Exception
            ' Any exception puts the full exception text in msg and leaves the outputs at whatever
            ' they had reached.
            msg = ex.ToString
        End Try
    End Sub


    ''' <summary>
    ''' Starts the ordinary number at 1 and the regularization number at 0, fetches the rows, and
    ''' counts attempts only when no row from another term is approved. Results come only through
    ''' the ByRef parameters, because the function's return value is not set.
    ''' </summary>
    Public Function Calcula_Oportunidad_sabe(ByRef errorr As String, ByRef tmp_num_oportunidad_calculada As Short, ByRef tmp_num_oportunidadReg_calculada As Short, ByVal generacion As Short) As Short
        Dim edo_calificacion As Short = 0
        Dim intentos As Short = 0
        Dim contador_aux As Short = 0
        Dim DT_Kardex As DataTable = Nothing
        Dim tmp_num_oportunidad_bd As Short
        Dim tmp_num_oportunidadReg_bd As Short
        Dim tmp_edo_calificacion As Char
        tmp_num_oportunidad_bd = 0
        tmp_num_oportunidadReg_bd = 0
        tmp_num_oportunidadReg_calculada = 0
        tmp_num_oportunidad_calculada = 1
        'PASO 1 obtengo los datos del kardex de la base de datos según la clave única y la materia
        DT_Kardex = RegresaMateriaKardex_x_ClaveUnica_BD(cve_unica, cve_materia, carrera, plan, errorr, generacion)
        ' An approved row from another term means the subject was already passed, so the outputs
        ' stay at 1 and 0.
        If Verificar_Aprobada(DT_Kardex, clave_ciclo_escolar, periodo) = False Then
            Calcula_Numero_Oportunidad_Kadex(DT_Kardex, cve_materia, tmp_num_oportunidad_bd, tmp_edo_calificacion, tmp_num_oportunidadReg_calculada, _
                                                                                    tmp_num_oportunidadReg_bd, cve_materia, tmp_num_oportunidad_calculada, clave_ciclo_escolar, periodo, Me.tipo_examen)
        End If
    End Function

    ': SE CALCULA EL NUMERO DE OPORTUNIDAD NORMAL Y REGULARIZACION  NO SE CONSIDERA SI ES ACREDITACION - SET/2012 06/09/2010
    Private Function Calcula_Numero_Oportunidad_Kadex( _
    ByVal DT_KARDEX As DataTable, _
    ByVal clave_materia As String, _
    ByRef tmp_num_oportunidad_bd As Short, _
    ByRef edo As Char, _
    ByRef tmp_num_oportunidadReg_calculada As Short, _
    ByRef tmp_num_oportunidadReg_bd As Short, _
    ByVal clave_unica As String, _
    ByRef tmp_num_oportunidad_calculada As Short, _
    ByVal ciclo As String, _
    ByVal periodo As String, _
    ByVal obj_tipo_examen As Short) As Boolean
        ' Walks the rows in the order the procedure returns them. For each row it passes the row's
        ' exam type and the running counters (ordinary, extras, titles, regularizations,
        ' internships) to Compartida.Incrementa_Examenes. A graded row then goes through
        ' Compartida.Validar_Materia_Aprobada, and an ungraded row recomputes the numbers through
        ' Compartida.Valida_Num_Oportunidad. Both branches return False, so results leave only
        ' through the ByRef parameters.
        Dim tmp_calificacion As Double = 0.0
        Dim bd_edo_materia_aprobada As Boolean = False
        Dim validar_calificacion As Boolean = False
        Dim tmp_ciclo_escolar As String
        Dim tmp_ciclo_periodo As String
        Dim tmp_clave_materia As String

        Dim Oportunidad_Ordinario As Short = 0
        Dim tmp_num_extras As Short = 0
        Dim tmp_num_titulos As Integer = 0
        Dim tmp_num_regus As Short = 0
        Dim tmp_num_pasantia As Integer = 0
        ' NEXAMENES is replaced by the result of each Incrementa_Examenes call, so its state
        ' carries from one row to the next.
        Dim NEXAMENES As Compartida.N_EXAMENESS
        Dim validado As Boolean = False
        Dim TEXAMEN As Compartida.TEXAMENN

        ' A Nothing or empty table leaves every output as the caller set it.
        If DT_KARDEX IsNot Nothing AndAlso DT_KARDEX.Rows.Count > 0 Then
            ' The Short index limits the loop to 32767 rows before it overflows.
            For index As Short = 0 To DT_KARDEX.Rows.Count - 1

                validado = True
                tmp_clave_materia = clave_materia
                tmp_ciclo_escolar = DT_KARDEX.Rows(index).Item("clave_ciclo_escolar")
                tmp_ciclo_periodo = DT_KARDEX.Rows(index).Item("periodo")
                NEXAMENES = Compartida.Incrementa_Examenes(DT_KARDEX.Rows(index).Item("clave_tipo_examen"), NEXAMENES, TEXAMEN, Oportunidad_Ordinario, tmp_num_extras, tmp_num_titulos, tmp_num_regus, tmp_num_pasantia)

                ' Each row overwrites the matching database value, so after the loop these hold
                ' the numero_oportunidad of the last REG row and of the last non-REG row.
                If DT_KARDEX.Rows(index).Item("clave_tipo_examen") = CInt(EXAMENESS.REG) Then
                    'resgstro la oprtunidad de regularizacion en la BD
                    tmp_num_oportunidadReg_bd = DT_KARDEX.Rows(index).Item("numero_oportunidad")
                Else
                    'regostro la oportunidad ordinario en la BD
                    tmp_num_oportunidad_bd = DT_KARDEX.Rows(index).Item("numero_oportunidad")
                End If
                ' A grade of zero marks an ungraded row, which takes the Else branch below.
                tmp_calificacion = Compartida.Valida_Calificacion(DT_KARDEX.Rows(index).Item("calificacion"))
                If tmp_calificacion <> 0 Then
                    'valido si la materiaa para no calcular el numero de oportunidad
                    bd_edo_materia_aprobada = Compartida.Validar_Materia_Aprobada(DT_KARDEX.Rows(index).Item("calificacion"), DT_KARDEX.Rows(index).Item("estado_materia"), tmp_num_oportunidad_calculada, Oportunidad_Ordinario, tmp_num_extras, tmp_num_titulos, tmp_num_regus, edo, tmp_num_oportunidadReg_calculada, obj_tipo_examen, tmp_num_pasantia)

                    ' The condition holds only for obj_tipo_examen 4, 5 or 6. Once the ordinary
                    ' number passes 2, validation runs again with 7 in place of the requested
                    ' type.
                    If (obj_tipo_examen - 3) = 1 OrElse (obj_tipo_examen - 3) = 2 OrElse (obj_tipo_examen - 3) = 3 Then
                        If tmp_num_oportunidad_calculada > 2 Then
                            bd_edo_materia_aprobada = Compartida.Validar_Materia_Aprobada(DT_KARDEX.Rows(index).Item("calificacion"), DT_KARDEX.Rows(index).Item("estado_materia"), tmp_num_oportunidad_calculada, Oportunidad_Ordinario, tmp_num_extras, tmp_num_titulos, tmp_num_regus, edo, tmp_num_oportunidadReg_calculada, 7, tmp_num_pasantia)
                        End If
                    End If

                Else
                    If (DT_KARDEX.Rows(index).Item("clave_tipo_examen") = CInt(EXAMENESS.REG)) Then
                        ' Only the current term's own regularization row (same cycle and period)
                        ' is not counted.
                        If (ciclo <> tmp_ciclo_escolar OrElse periodo <> tmp_ciclo_periodo) Then
                            ' Compared with the non-REG call below, this call differs only in
                            ' passing True.
                            tmp_num_oportunidadReg_calculada = Compartida.Valida_Num_Oportunidad(Oportunidad_Ordinario, tmp_num_extras, tmp_num_titulos, tmp_num_regus, True, obj_tipo_examen, tmp_num_pasantia)
                        End If
                    Else
                        ' Ungraded non-REG rows always recompute the number, including the current
                        ' term's own rows.
                        tmp_num_oportunidad_calculada = Compartida.Valida_Num_Oportunidad(Oportunidad_Ordinario, tmp_num_extras, tmp_num_titulos, tmp_num_regus, False, obj_tipo_examen, tmp_num_pasantia)
                        If (obj_tipo_examen - 3) = 1 OrElse (obj_tipo_examen - 3) = 2 OrElse (obj_tipo_examen - 3) = 3 Then
                            If tmp_num_oportunidad_calculada > 2 Then
                                bd_edo_materia_aprobada = Compartida.Validar_Materia_Aprobada(DT_KARDEX.Rows(index).Item("calificacion"), DT_KARDEX.Rows(index).Item("estado_materia"), tmp_num_oportunidad_calculada, Oportunidad_Ordinario, tmp_num_extras, tmp_num_titulos, tmp_num_regus, edo, tmp_num_oportunidadReg_calculada, 7, tmp_num_pasantia)
                            End If
                        End If

                    End If


                End If


            Next
            Return False

        Else
            Return False

        End If

    End Function

    'SE MODIFICO PARA CALCULAR LA ACREDITACION  03/02/2010
    ':SE AAGREGO LA FORMA DE CALCULAR LOS EXMENES REGULARES
    Public Function Calcula_Oportunidad_Nueva( _
ByRef errorr As String, _
ByRef tmp_num_oportunidad_bd As Short, _
ByRef tmp_num_oportunidadReg_bd As Short, _
ByRef msg As String, _
ByVal generacion As Short) As Short
        ' Fetches the rows, then takes the numbers from current-term rows if any exist; otherwise
        ' it counts earlier terms. errorr is not touched, fetch messages go to msg, and the
        ' function's return value is not set.
        Dim DT_Kardex As DataTable = Nothing
        'paso 1 obtengo los datos del kardex de la base de datos según la clave única 
        Dim aplican_regus As Boolean = True
        ' msg is cleared first, so non-empty text afterwards can only come from the fetch.
        msg = ""

        tmp_num_oportunidad_bd = 0
        tmp_num_oportunidadReg_bd = 0
        DT_Kardex = RegresaMateriaKardex_x_ClaveUnica_BD(cve_unica, cve_materia, carrera, plan, msg, generacion)
        ' A True result means at least one row matches the current cycle and period; the numbers
        ' read from those rows stand and counting is skipped.
        If Calcular_Oportunidad_Ciclo_Existente(DT_Kardex, clave_ciclo_escolar, periodo, tipo_examen, tmp_num_oportunidad_bd, tmp_num_oportunidadReg_bd, aplican_regus) = False Then
            Calcula_Numero_Oportunidad_Kardex_Nueva( _
            DT_Kardex, _
                tipo_examen, _
                tmp_num_oportunidad_bd, _
                tmp_num_oportunidadReg_bd, _
                aplican_regus, _
                clave_ciclo_escolar, _
                periodo)

        End If
        ' For REG or PAS, the ordinary output is overwritten with the regularization number. For
        ' example, a current-term REG row numbered 2 gives 3 in both outputs.
        If tipo_examen = EXAMENESS.REG OrElse tipo_examen = EXAMENESS.PAS Then
            tmp_num_oportunidad_bd = tmp_num_oportunidadReg_bd
        End If
    End Function

    ''' <summary>
    ''' Unlike Calcula_Oportunidad_Nueva, this skips the current-term check and always counts
    ''' through the DUI routine. That routine returns True in both of its branches.
    ''' </summary>
    Public Function Calcula_Oportunidad_Nueva_DUI( _
ByRef errorr As String, _
ByRef tmp_num_oportunidad_bd As Short, _
ByRef tmp_num_oportunidadReg_bd As Short, _
ByRef msg As String, _
ByVal generacion As Short) As Boolean
        Dim DT_Kardex As DataTable = Nothing
        'paso 1 obtengo los datos del kardex de la base de datos según la clave única 
        Dim aplican_regus As Boolean = True
        msg = ""

        tmp_num_oportunidad_bd = 0
        tmp_num_oportunidadReg_bd = 0
        DT_Kardex = RegresaMateriaKardex_x_ClaveUnica_BD(cve_unica, cve_materia, carrera, plan, msg, generacion)
        Return Calcula_Numero_Oportunidad_Kardex_Nueva_DUI( _
            DT_Kardex, _
                tipo_examen, _
                tmp_num_oportunidad_bd, _
                tmp_num_oportunidadReg_bd, _
                aplican_regus, _
                clave_ciclo_escolar, _
                periodo)

    End Function

    ''' <summary>
    ''' Counts ORD and REG rows outside the current term and adds 1 to the counter that applies. A
    ''' row's own number is read, but it is replaced by the count whenever the two differ, so the
    ''' result is always count + 1. For example, earlier ORD rows numbered 1 and 3 leave 3, the
    ''' count of 2 replaces it, and the result is 3.
    ''' </summary>
    Private Function Calcula_Numero_Oportunidad_Kardex_Nueva( _
    ByVal DT_KARDEX As DataTable, _
    ByVal obj_tipo_examen As Short, _
    ByRef num_oportunidad_ord As Short, _
    ByRef num_oportunidad_reg As Short, _
    ByRef aplican_regus As Boolean, _
    ByVal ciclo As String, _
    ByVal periodo As String) As Boolean
        Dim val As Boolean = False
        Dim oportuidad_reguarizaciones As Short = 0
        Dim num_oportunidad_ord_map As Short = 0
        Dim tmp_calificacion As Double = 0
        aplican_regus = True
        If DT_KARDEX IsNot Nothing AndAlso _
        DT_KARDEX.Rows.Count > 0 Then
            For indice As Short = 0 To DT_KARDEX.Rows.Count - 1
                val = True

                tmp_calificacion = Compartida.Valida_Calificacion(DT_KARDEX.Rows(indice).Item("calificacion"))
                ' Any row with a grade of 0 or less clears aplican_regus, which is set back to
                ' True only on the next call.
                If tmp_calificacion <= 0 Then
                    aplican_regus = False
                End If
                If DT_KARDEX.Rows(indice).Item("clave_tipo_examen") = CInt(EXAMENESS.ORD) Then

                    ' The empty Then branch is how current-term rows are skipped; the REG check
                    ' below works the same way.
                    If DT_KARDEX.Rows(indice).Item("clave_ciclo_escolar") = ciclo AndAlso DT_KARDEX.Rows(indice).Item("periodo") = periodo Then
                    Else
                        num_oportunidad_ord = DT_KARDEX.Rows(indice).Item("numero_oportunidad")
                        num_oportunidad_ord_map = num_oportunidad_ord_map + 1
                    End If


                End If
                If DT_KARDEX.Rows(indice).Item("clave_tipo_examen") = CInt(EXAMENESS.REG) Then
                    If DT_KARDEX.Rows(indice).Item("clave_ciclo_escolar") = ciclo AndAlso DT_KARDEX.Rows(indice).Item("periodo") = periodo Then
                    Else
                        num_oportunidad_reg = DT_KARDEX.Rows(indice).Item("numero_oportunidad")
                        oportuidad_reguarizaciones = oportuidad_reguarizaciones + 1
                    End If

                End If
            Next

            ' When rows exist, PAS goes to the ordinary counter, because only REG uses the
            ' regularization counter.
            If obj_tipo_examen <> EXAMENESS.REG Then
                If num_oportunidad_ord <> num_oportunidad_ord_map Then
                    num_oportunidad_ord = num_oportunidad_ord_map
                End If
                num_oportunidad_ord = num_oportunidad_ord + 1
            Else
                If num_oportunidad_reg <> oportuidad_reguarizaciones Then
                    num_oportunidad_reg = oportuidad_reguarizaciones
                End If
                num_oportunidad_reg = num_oportunidad_reg + 1
            End If
            ' Returns True when rows exist and False otherwise; the shown caller ignores the
            ' value.
            Return True

        Else
            ' With no rows both counts are 0, so the selected output becomes 1. In this branch PAS
            ' joins REG on the regularization counter.
            If obj_tipo_examen <> EXAMENESS.REG AndAlso obj_tipo_examen <> EXAMENESS.PAS Then
                If num_oportunidad_ord <> num_oportunidad_ord_map Then
                    num_oportunidad_ord = num_oportunidad_ord_map
                End If
                num_oportunidad_ord = num_oportunidad_ord + 1
            Else
                If num_oportunidad_reg <> oportuidad_reguarizaciones Then
                    num_oportunidad_reg = oportuidad_reguarizaciones
                End If
                num_oportunidad_reg = num_oportunidad_reg + 1
            End If
            Return False

        End If

    End Function

    ''' <summary>
    ''' Returns True at the first row whose trimmed estado_materia is "A" and whose term differs
    ''' from the current one. Approval in the current term does not count, so a recalculation for
    ''' that term can still proceed. With no return type declared, the result is Object, and callers
    ''' compare it with False.
    ''' </summary>
    Private Function Verificar_Aprobada(ByVal DT_Kardex As DataTable, _
   ByVal clave_ciclo_escolar As String, _
   ByVal periodo As String)
        If DT_Kardex IsNot Nothing AndAlso _
        DT_Kardex.Rows.Count > 0 Then
            For indice As Short = 0 To DT_Kardex.Rows.Count - 1

                ' Trim lets padded values such as "A " match.
                If DT_Kardex.Rows(indice).Item("estado_materia").ToString.Trim = "A" Then
                    If DT_Kardex.Rows(indice).Item("clave_ciclo_escolar") = clave_ciclo_escolar AndAlso DT_Kardex.Rows(indice).Item("periodo") = periodo Then
                    Else
                        Return True
                    End If

                End If

            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs the stored procedure RegresaMateriaKardex_x_ClaveUnica3 and returns its table only when
    ''' it has rows and the first cell is not -1. A -1 first cell or an exception sets msg and
    ''' returns Nothing, and an empty result returns Nothing without setting msg.
    ''' </summary>
    Private Function RegresaMateriaKardex_x_ClaveUnica_BD(ByVal clave_unica As String, _
   ByVal clave_materia As String, _
    ByVal carrera As String, _
   ByVal plan As Short, _
   ByRef msg As String, _
  ByVal generacion As Short) As DataTable
        Dim comAdapMateriasxClave As New SqlDataAdapter("RegresaMateriaKardex_x_ClaveUnica3", sqlconexion)
        Dim dtRes As DataTable = Nothing

        comAdapMateriasxClave.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure
        ' The string key is converted to Int only when the command runs, so a non-numeric key
        ' fails inside the Try below.
        comAdapMateriasxClave.SelectCommand.Parameters.Add("@clave_unica", SqlDbType.Int, 7)
        comAdapMateriasxClave.SelectCommand.Parameters("@clave_unica").Value = clave_unica

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@clave_materia", SqlDbType.Int, 5)
        comAdapMateriasxClave.SelectCommand.Parameters("@clave_materia").Value = clave_materia

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@carrera", SqlDbType.Char, 3)
        comAdapMateriasxClave.SelectCommand.Parameters("@carrera").Value = carrera

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@plan", SqlDbType.Int, 4)
        comAdapMateriasxClave.SelectCommand.Parameters("@plan").Value = plan

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@generacion", SqlDbType.Int, 4)
        comAdapMateriasxClave.SelectCommand.Parameters("@generacion").Value = generacion


        Try
            ' Because the connection is opened explicitly, Fill leaves it open, which is why Close
            ' follows.
            sqlconexion.Open()
            dtRes = New DataTable
            comAdapMateriasxClave.Fill(dtRes)
            comAdapMateriasxClave.Dispose()
            sqlconexion.Close()
            If dtRes IsNot Nothing AndAlso dtRes.Rows.Count > 0 Then
                ' A -1 in the first column of the first row is treated as the procedure's failure
                ' signal.
                If dtRes.Rows(0).Item(0) = -1 Then
                    msg = ("Ocurrió un error. favor de volver a intentar el Guardar")
                Else
                    Return dtRes

                End If
            End If

        Catch ex As Exception
            msg = ("Ocurrió un error. favor de volver a intentar la Publicación")

        End Try

        ' Reached on every path except a successful return. It closes the connection if Fill threw
        ' after Open.
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        comAdapMateriasxClave.Dispose()
        Return Nothing
    End Function

    ''' <summary>
    ''' Same as RegresaMateriaKardex_x_ClaveUnica_BD but calls the temporary procedure, and it
    ''' reports failures with a modal MessageBox instead of a message string. That blocks the
    ''' calling thread until the box is dismissed.
    ''' </summary>
    Private Function RegresaMateriaKardex_TMP_x_ClaveUnica_BD(ByVal clave_unica As String, _
    ByVal clave_materia As String, _
     ByVal carrera As String, _
    ByVal plan As Short, _
    ByVal generacion As Short) As DataTable
        Dim comAdapMateriasxClave As New SqlDataAdapter("RegresaMateriaKardex_tmp_x_ClaveUnica3", sqlconexion)
        Dim dtRes As DataTable = Nothing

        comAdapMateriasxClave.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure
        comAdapMateriasxClave.SelectCommand.Parameters.Add("@clave_unica", SqlDbType.Int, 7)
        comAdapMateriasxClave.SelectCommand.Parameters("@clave_unica").Value = clave_unica

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@clave_materia", SqlDbType.Int, 5)
        comAdapMateriasxClave.SelectCommand.Parameters("@clave_materia").Value = clave_materia

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@carrera", SqlDbType.Char, 3)
        comAdapMateriasxClave.SelectCommand.Parameters("@carrera").Value = carrera

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@plan", SqlDbType.Int, 4)
        comAdapMateriasxClave.SelectCommand.Parameters("@plan").Value = plan

        comAdapMateriasxClave.SelectCommand.Parameters.Add("@generacion", SqlDbType.Int, 4)
        comAdapMateriasxClave.SelectCommand.Parameters("@generacion").Value = generacion


        Try
            sqlconexion.Open()
            dtRes = New DataTable
            comAdapMateriasxClave.Fill(dtRes)
            comAdapMateriasxClave.Dispose()
            sqlconexion.Close()
            If dtRes IsNot Nothing AndAlso dtRes.Rows.Count > 0 Then
                If dtRes.Rows(0).Item(0) = -1 Then
                    MessageBox.Show("Ocurrió un error. favor de volver a intentar la el Guardar", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Return dtRes

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Ocurrió un error. favor de volver a intentar la Publicación", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        comAdapMateriasxClave.Dispose()
        Return Nothing
    End Function
    'SE CALCULA EL NUMERO DE OPORTUNIDAD ARCHIVO QUE NO  TIENE KARDEX EN LA BD 
    ':SE AAGREGO LA FORMA DE CALCULAR LOS EXMENES REGULARES

    Public Function Calcula_Oportunidad_TMP(ByRef errorr As String, _
    ByRef tmp_num_oportunidad_calculada As Short, _
    ByRef tmp_num_oportunidadReg_calculada As Short, _
       ByVal generacion As Short) As Short
        ' Same flow as Calcula_Oportunidad_sabe, but it reads the temporary kardex procedure.
        ' Fetch failures appear only as a message box, and errorr is left untouched.
        Dim edo_calificacion As Short = 0
        Dim intentos As Short = 0
        Dim contador_aux As Short = 0
        Dim DT_Kardex As DataTable = Nothing
        Dim tmp_num_oportunidad_bd As Short
        Dim tmp_num_oportunidadReg_bd As Short
        Dim tmp_edo_calificacion As Char

        tmp_num_oportunidad_bd = 0
        tmp_num_oportunidadReg_bd = 0
        'inicio todas las oportunidades
        tmp_num_oportunidadReg_calculada = 0
        ' These are the values callers get back when there are no rows or when another term's row
        ' is approved.
        tmp_num_oportunidad_calculada = 1

        DT_Kardex = RegresaMateriaKardex_TMP_x_ClaveUnica_BD(cve_unica, cve_materia, carrera, plan, generacion)

        If Verificar_Aprobada(DT_Kardex, clave_ciclo_escolar, periodo) = False Then
            Calcula_Numero_Oportunidad_Kadex(DT_Kardex, cve_materia, tmp_num_oportunidad_bd, tmp_edo_calificacion, tmp_num_oportunidadReg_calculada, _
                                                    tmp_num_oportunidadReg_bd, cve_materia, tmp_num_oportunidad_calculada, clave_ciclo_escolar, periodo, Me.tipo_examen)
        End If
    End Function

    ''' <summary>
    ''' The ORD counter depends on the requested type. ORD counts every ORD row, including the
    ''' current term's; EXTRA or TIT counts ORD rows from other terms only; any other type counts
    ''' none. REG rows from every term are counted, and 1 is added to the selected counter. For
    ''' example, an EXTRA request with ORD rows in an earlier term and in the current term gives 1 +
    ''' 1 = 2. Both branches return True.
    ''' </summary>
    Private Function Calcula_Numero_Oportunidad_Kardex_Nueva_DUI( _
ByVal DT_KARDEX As DataTable, _
ByVal obj_tipo_examen As Short, _
ByRef num_oportunidad_ord As Short, _
ByRef num_oportunidad_reg As Short, _
ByRef aplican_regus As Boolean, _
ByVal ciclo As String, _
ByVal periodo As String) As Boolean
        Dim val As Boolean = False
        Dim oportuidad_reguarizaciones As Short = 0
        Dim oportunidad_ordinaria As Short = 0
        Dim tmp_calificacion As Double = 0

        aplican_regus = True
        If DT_KARDEX IsNot Nothing AndAlso _
        DT_KARDEX.Rows.Count > 0 Then
            For indice As Short = 0 To DT_KARDEX.Rows.Count - 1
                val = True
                tmp_calificacion = Compartida.Valida_Calificacion(DT_KARDEX.Rows(indice).Item("calificacion"))

                If obj_tipo_examen = EXAMENESS.ORD Then
                    If DT_KARDEX.Rows(indice).Item("clave_tipo_examen") = CInt(EXAMENESS.ORD) Then
                        oportunidad_ordinaria = oportunidad_ordinaria + 1
                    End If
                ElseIf obj_tipo_examen = EXAMENESS.EXTRA OrElse obj_tipo_examen = EXAMENESS.TIT Then
                    If DT_KARDEX.Rows(indice).Item("clave_tipo_examen") = CInt(EXAMENESS.ORD) Then
                        ' The cycle and period are joined with "-" on both sides so that one
                        ' string comparison tests both.
                        If DT_KARDEX.Rows(indice).Item("clave_CICLO_ESCOLAR") & "-" & DT_KARDEX.Rows(indice).Item("periodo") = ciclo & "-" & periodo Then
                        Else
                            oportunidad_ordinaria = oportunidad_ordinaria + 1
                        End If
                    End If
                End If

                If DT_KARDEX.Rows(indice).Item("clave_tipo_examen") = CInt(EXAMENESS.REG) Then
                    num_oportunidad_reg = DT_KARDEX.Rows(indice).Item("numero_oportunidad")
                    oportuidad_reguarizaciones = oportuidad_reguarizaciones + 1
                End If
            Next

            ' Every type other than REG, PAS included, takes the ordinary counter.
            If obj_tipo_examen <> EXAMENESS.REG Then 'no es regularizacion
                num_oportunidad_ord = oportunidad_ordinaria
                num_oportunidad_ord = num_oportunidad_ord + 1
            Else
                If num_oportunidad_reg <> oportuidad_reguarizaciones Then
                    num_oportunidad_reg = oportuidad_reguarizaciones
                End If
                num_oportunidad_reg = num_oportunidad_reg + 1
            End If
            Return True

        Else
            ' With no rows both counts are 0, so the selected output becomes 1 and the other keeps
            ' the caller's value.
            If obj_tipo_examen <> EXAMENESS.REG Then
                num_oportunidad_ord = oportunidad_ordinaria
                num_oportunidad_ord = num_oportunidad_ord + 1
            Else
                If num_oportunidad_reg <> oportuidad_reguarizaciones Then
                    num_oportunidad_reg = oportuidad_reguarizaciones
                End If
                num_oportunidad_reg = num_oportunidad_reg + 1
            End If
            Return True

        End If
    End Function

    ''' <summary>
    ''' Scans for rows of the current cycle and period, and each matching row overwrites the
    ''' outputs, so the last match wins. If a REG or PAS request meets a row of the same type, the
    ''' regularization number becomes that row's number + 1. Any other match copies the row's number
    ''' into the ordinary output without adding 1 and clears aplican_regus. For example, a REG
    ''' request with current-term rows ORD 1 then REG 1 ends with ordinary 1, regularization 2 and
    ''' aplican_regus True. Returns True if any row matched.
    ''' </summary>
    Private Function Calcular_Oportunidad_Ciclo_Existente( _
     ByVal DT_Kardex As DataTable, _
ByVal clave_ciclo_escolar As String, _
ByVal periodo As String, _
ByVal obj_tipo_examen As Short, _
ByRef num_oportunidad_ord As Short, _
    ByRef num_oportunidad_reg As Short, _
ByRef aplican_regus As Boolean)

        Dim val As Boolean = False

        If DT_Kardex IsNot Nothing AndAlso _
DT_Kardex.Rows.Count > 0 Then
            For indice As Short = 0 To DT_Kardex.Rows.Count - 1
                If DT_Kardex.Rows(indice).Item("clave_ciclo_escolar") = clave_ciclo_escolar AndAlso DT_Kardex.Rows(indice).Item("periodo") = periodo Then
                    val = True
                    If (obj_tipo_examen = EXAMENESS.REG OrElse obj_tipo_examen = EXAMENESS.PAS) AndAlso obj_tipo_examen = DT_Kardex.Rows(indice).Item("clave_tipo_examen") Then
                        aplican_regus = True
                        num_oportunidad_reg = DT_Kardex.Rows(indice).Item("numero_oportunidad")
                        num_oportunidad_reg = num_oportunidad_reg + 1
                    Else
                        aplican_regus = False

                        num_oportunidad_ord = DT_Kardex.Rows(indice).Item("numero_oportunidad")
                    End If
                End If
            Next


        End If

        Return val


    End Function



    ''' <summary>
    ''' The tipo_examen parameter shadows the field, so the caller's value is used and may come back
    ''' changed to REG. The fetch uses the generacion field. The method always returns True.
    ''' </summary>
    Public Function Calcula_Oportunidad_DUI_V2(ByRef errorr As String, _
ByRef num_oportunidad As Short, _
ByRef msg As String, _
ByRef tipo_examen As Short, _
   ByVal caso_examen_acreditacion As Boolean) As Boolean
        Dim DT_Kardex As DataTable = Nothing

        msg = ""
        num_oportunidad = 0
        DT_Kardex = RegresaMateriaKardex_x_ClaveUnica_BD(cve_unica, cve_materia, carrera, plan, msg, generacion)

        Return Calcula_Numero_Oportunidad_Kardex_DUI_V2(DT_Kardex, tipo_examen, num_oportunidad, clave_ciclo_escolar, periodo, caso_examen_acreditacion)

    End Function

    ''' <summary>
    ''' Counts rows of the requested type whose "cycle-period" key sorts strictly before the current
    ''' one; for example, "10-1" is counted against "10-2" but "10-2" is not. The comparison is
    ''' ordinal, character by character, so it follows term order only when the keys share the same
    ''' layout. In the accreditation case only ORD is counted, the current term is included, and
    ''' rows flagged examen_acreditacion are excluded.
    ''' </summary>
    Private Function Calcula_Numero_Oportunidad_Kardex_DUI_V2( _
   ByVal DT_KARDEX As DataTable, _
   ByRef obj_tipo_examen As Short, _
   ByRef num_oportunidad As Short, _
   ByVal ciclo As String, _
   ByVal periodo As String, _
   ByVal caso_examen_acreditacion As Boolean) As Boolean

        Dim oportunidad_regula As Short = 0
        Dim oportunidad_Ordinario As Short = 0

        If DT_KARDEX IsNot Nothing AndAlso _
        DT_KARDEX.Rows.Count > 0 Then
            For index As Short = 0 To DT_KARDEX.Rows.Count - 1
                If caso_examen_acreditacion = False Then
                    If obj_tipo_examen = EXAMENESS.ORD OrElse obj_tipo_examen = EXAMENESS.EXTRA OrElse obj_tipo_examen = EXAMENESS.TIT Then
                        If DT_KARDEX.Rows(index).Item("clave_tipo_examen") = obj_tipo_examen AndAlso String.CompareOrdinal((ciclo & "-" & periodo), (DT_KARDEX.Rows(index).Item("clave_CICLO_ESCOLAR") & "-" & DT_KARDEX.Rows(index).Item("periodo"))) > 0 Then
                            oportunidad_Ordinario = oportunidad_Ordinario + 1
                        End If
                    ElseIf obj_tipo_examen = EXAMENESS.REG OrElse obj_tipo_examen = EXAMENESS.PAS Then
                        If DT_KARDEX.Rows(index).Item("clave_tipo_examen") = obj_tipo_examen AndAlso String.CompareOrdinal((ciclo & "-" & periodo), (DT_KARDEX.Rows(index).Item("clave_CICLO_ESCOLAR") & "-" & DT_KARDEX.Rows(index).Item("periodo"))) > 0 Then
                            oportunidad_regula = oportunidad_regula + 1
                        End If
                    End If
                Else
                    If obj_tipo_examen = EXAMENESS.ORD Then
                        If DT_KARDEX.Rows(index).Item("clave_tipo_examen") = obj_tipo_examen AndAlso String.CompareOrdinal((ciclo & "-" & periodo), (DT_KARDEX.Rows(index).Item("clave_CICLO_ESCOLAR") & "-" & DT_KARDEX.Rows(index).Item("periodo"))) >= 0 AndAlso CInt(CBool(DT_KARDEX.Rows(index).Item("examen_acreditacion"))) = 0 Then
                            oportunidad_Ordinario = oportunidad_Ordinario + 1
                        End If
                    End If
                End If
            Next

            ' Once two earlier attempts of the same ordinary-type exam exist, the request becomes
            ' REG. For example, two earlier EXTRA rows and no REG rows give REG attempt 1.
            If obj_tipo_examen = EXAMENESS.ORD OrElse obj_tipo_examen = EXAMENESS.EXTRA OrElse obj_tipo_examen = EXAMENESS.TIT Then
                If oportunidad_Ordinario < 2 Then
                    num_oportunidad = oportunidad_Ordinario + 1
                Else
                    obj_tipo_examen = EXAMENESS.REG
                    num_oportunidad = oportunidad_regula + 1
                End If
            Else
                ' REG, PAS and any other type get the regularization count + 1. In the
                ' accreditation case nothing is counted for these types, so they get 1.
                num_oportunidad = oportunidad_regula + 1
            End If

            Return True
        Else
            ' With no rows the attempt is 1 and the exam type is left unchanged.
            num_oportunidad = 1
            Return True
        End If

    End Function


End Class
