''' <summary>
''' Helpers for grading a student's subject attempts: they total absences, count attempts per exam
''' type, decide pass or fail, work out the opportunity number of an attempt, and normalize grade
''' text. Incrementa_Examenes advances the per-type counters, and those counters are the inputs
''' Validar_Materia_Aprobada takes; that method sets the pass state and hands the counts to
''' Valida_Num_Oportunidad, which routes through Acomoda_Examen to one of the Para_ functions. The
''' module has no fields, so all counters travel through ByRef parameters and the returned
''' N_EXAMENESS copy. The remaining helpers read single values from DataTables, giving -1 and False
''' when a table is Nothing or empty, or turn grade text into a Double or a half-point rounded
''' string.
''' </summary>
Module Compartida

    ''' <summary>
    ''' Regresa el numero de faltas de un alumno
    ''' </summary>
    Friend Function Regresa_Numero_Faltas(ByVal DT_Faltas As DataTable, ByVal clave_unica As String) As Int16
        Dim tmp_numero_faltas As Int16 = 0
        ' A Nothing or empty table skips the loop and the result stays 0; otherwise every row
        ' whose clave_unica equals the key adds its numero_faltas, so two matching rows with 2 and
        ' 3 give 5.
        If Not DT_Faltas Is Nothing AndAlso DT_Faltas.Rows.Count > 0 Then
            For i As Int16 = 0 To DT_Faltas.Rows.Count - 1
                If DT_Faltas.Rows.Item(i).Item("clave_unica") = clave_unica Then
                    tmp_numero_faltas += DT_Faltas.Rows.Item(i).Item("numero_faltas")
                End If
            Next
        End If

        Return tmp_numero_faltas
    End Function

    ''' <summary>
    ''' Enumera los tipos de examenes posibles
    ''' </summary>
    Public Enum EXAMENESS
        ''' <summary>
        ''' Incrementa_Examenes matches its tipo_examen against these codes, and each one pairs with
        ''' the TEXAMENN member of the same value.
        ''' </summary>
        ORD = 1
        EXTRA = 2
        TIT = 3
        REG = 4
        PAS = 5
    End Enum

    ''' <summary>
    ''' Enumera los numeros de examenes posibles
    ''' </summary>
    Public Enum TEXAMENN
        ''' <summary>
        ''' Incrementa_Examenes reports the matching member through its ByRef tmp_tipo_examen, so
        ''' EXAMENESS.TIT (3) yields TITULO (3).
        ''' </summary>
        ORDINARIO = 1
        EXTRA = 2
        TITULO = 3
        REGU = 4
        PASANTIA = 5
    End Enum

    ''' <summary>
    ''' Valida el numero de oportunidad para un alumno
    ''' </summary>
    Friend Function Valida_Num_Oportunidad(ByVal tmp_num_ordinarioss As Int16, ByVal tmp_num_extras As Int16, ByVal tmp_num_titulos As Int16, ByVal tmp_num_regus As Int16, ByVal es_regu As Boolean, ByVal obj_tipo_examen As Int16, ByVal tmp_num_pas As Int16) As Int16
        ' In the regularization path only tmp_num_regus counts: 0, 1 or 2 earlier regularizations
        ' give opportunity 1, 2 or 3, and any other count, negatives included, leaves the If and
        ' reaches the final Return 4.
        If es_regu Then
            If tmp_num_regus = 0 Then
                Return 1
            ElseIf tmp_num_regus = 1 Then
                Return 2
            ElseIf tmp_num_regus = 2 Then
                Return 3
            End If
        Else
            ' Outside the regularization path, types 1, 2 and 3 map to 4, 5 and 6, and other
            ' values pass through. So 4, 5, 6 and 8 passed directly also match the Case below, and
            ' anything else ends at Return 4.
            Dim tipo_acomodado As Int16 = Acomoda_Examen(es_regu, obj_tipo_examen)
            Select Case tipo_acomodado
                Case 4, 5, 6, 8
                    If tipo_acomodado = 4 Then
                        Return Para_ORDINARIO(tmp_num_ordinarioss)

                    ElseIf tipo_acomodado = 5 Then
                        ' For an extraordinary the result comes from the ordinary count, so 2
                        ' ordinaries give 2 whatever the number of extras.
                        Return Para_EXTRAORDINARIO(tmp_num_ordinarioss, tmp_num_extras)

                    ElseIf tipo_acomodado = 6 Then
                        Return Para_TITULO(tmp_num_ordinarioss, tmp_num_titulos)
                    ElseIf tipo_acomodado = 8 Then
                        ' Code 8 counts pasantia exams with the same ladder used for ordinaries.
                        Return Para_ORDINARIO(tmp_num_pas)
                    End If

            End Select
        End If

        ' Reached when the regularization count is outside 0 to 2 or the adjusted type is none of
        ' 4, 5, 6 and 8.
        Return 4
    End Function
    ''' <summary>
    ''' Translates the caller's exam type into the codes the Select in Valida_Num_Oportunidad tests;
    ''' with es_regu True, or for values other than 1 to 3, the type comes back unchanged.
    ''' </summary>
    Private Function Acomoda_Examen(ByVal es_regu As Boolean, ByVal obj_tipo_examen As Int16) As Int16
        If Not es_regu Then
            If obj_tipo_examen = 1 Then
                Return 4
            ElseIf obj_tipo_examen = 2 Then
                Return 5
            ElseIf obj_tipo_examen = 3 Then
                Return 6
            End If
        End If

        Return obj_tipo_examen
    End Function
    ''' <summary>
    ''' Retorna el numero ordinario
    ''' </summary>
    ''' <returns>Regresa el numero de opotunidad para un examen ordinario</returns>
    Private Function Para_ORDINARIO(ByVal tmp_num_ordinarios As Int16) As Int16
        ' Counts 0, 1 and 2 give opportunities 1, 2 and 3; three or more, or a negative count,
        ' give 4.
        If tmp_num_ordinarios = 0 Then
            Return 1
        ElseIf tmp_num_ordinarios = 1 Then
            Return 2
        ElseIf tmp_num_ordinarios = 2 Then
            Return 3
        Else
            Return 4
        End If
    End Function

    ''' <summary>
    ''' Retorna el numero para un examen extraordinario
    ''' </summary>
    Private Function Para_EXTRAORDINARIO(ByVal tmp_num_ordinarios As Int16, ByVal tmp_num_extras As Int16) As Int16
        ' The extras count only has to be non-negative: 0 or 1 ordinaries give 1, 2 give 2, and 3,
        ' more, or a negative extras count all give 3, so the result never exceeds 3.
        If tmp_num_ordinarios = 0 AndAlso tmp_num_extras >= 0 Then
            Return 1
        ElseIf tmp_num_ordinarios = 1 AndAlso tmp_num_extras >= 0 Then
            Return 1
        ElseIf tmp_num_ordinarios = 2 AndAlso tmp_num_extras >= 0 Then
            Return 2
        ElseIf tmp_num_ordinarios = 3 AndAlso tmp_num_extras >= 0 Then
            Return 3
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Retorna el numero de opotunidad
    ''' </summary>
    Private Function Para_TITULO(ByVal tmp_num_ordinarios As Int16, ByVal tmp_num_titulos As Int16) As Int16
        ' Same ladder as Para_EXTRAORDINARIO with the titles count in place of extras, so 3
        ' ordinaries and 5 titles give 3.
        If tmp_num_ordinarios = 0 AndAlso tmp_num_titulos >= 0 Then
            Return 1
        ElseIf tmp_num_ordinarios = 1 AndAlso tmp_num_titulos >= 0 Then
            Return 1
        ElseIf tmp_num_ordinarios = 2 AndAlso tmp_num_titulos >= 0 Then
            Return 2
        ElseIf tmp_num_ordinarios = 3 AndAlso tmp_num_titulos >= 0 Then
            Return 3
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Valida si un alumno esta aprobado o no
    ''' </summary>
    ''' <returns>Regresa un True si esta aprobada la materia o un False si no lo esta</returns>
    Friend Function Validar_Materia_Aprobada(ByVal calificacion As String, ByVal estado_materia As String, ByRef tmp_num_oportunidad_calculada As Int16, ByVal tmp_num_ordinarioss As Int16, ByVal tmp_num_extras As Int16, ByVal tmp_num_titulos As Int16, ByVal tmp_num_regus As Int16, ByRef edo As Char, ByRef tmp_num_oportunidadReg_calculada As Int16, ByVal obj_tipo_examen As Int16, ByVal tmp_num_pas As Int16) As Boolean
        ' Stays False, so the normal path calls Valida_Num_Oportunidad with es_regu False, while
        ' the regularization path passes True directly.
        Dim es_regu As Boolean = False
        ' These four branches do nothing, so those grades, like any grade matched by no branch,
        ' end in the failing path after the If.
        If calificacion.Trim = "NADA" Then
        ElseIf calificacion.Trim = "NP" AndAlso estado_materia = "R" Then
        ElseIf calificacion.Trim = "SD" AndAlso estado_materia = "R" Then
        ElseIf calificacion.Trim = "NA" AndAlso estado_materia = "R" Then
        ElseIf calificacion.Trim = "AC" AndAlso estado_materia = "A" Then
            ' Not applies after the comparison, so this tests obj_tipo_examen - 3 = 4: only type 7
            ' takes the Else and writes the regularization result, any other type writes
            ' tmp_num_oportunidad_calculada, and the other ByRef argument keeps the caller's
            ' value.
            If Not obj_tipo_examen - Compartida.TEXAMENN.TITULO = TEXAMENN.REGU Then
                tmp_num_oportunidad_calculada = Compartida.Valida_Num_Oportunidad(tmp_num_ordinarioss, tmp_num_extras, tmp_num_titulos, tmp_num_regus, es_regu, obj_tipo_examen, tmp_num_pas)
            Else
                tmp_num_oportunidadReg_calculada = Compartida.Valida_Num_Oportunidad(tmp_num_ordinarioss, tmp_num_extras, tmp_num_titulos, tmp_num_regus, True, obj_tipo_examen, tmp_num_pas)
            End If
            edo = "A"c
            Return True
        ElseIf IsNumeric(calificacion) AndAlso calificacion >= 5.9 AndAlso estado_materia = "A" Then
            If Not obj_tipo_examen - Compartida.TEXAMENN.TITULO = TEXAMENN.REGU Then
                tmp_num_oportunidad_calculada = Compartida.Valida_Num_Oportunidad(tmp_num_ordinarioss, tmp_num_extras, tmp_num_titulos, tmp_num_regus, es_regu, obj_tipo_examen, tmp_num_pas)
            Else
                tmp_num_oportunidadReg_calculada = Compartida.Valida_Num_Oportunidad(tmp_num_ordinarioss, tmp_num_extras, tmp_num_titulos, tmp_num_regus, True, obj_tipo_examen, tmp_num_pas)
            End If
            edo = "A"c
            Return True
        End If
        ' The opportunity is still computed for a failed attempt, with the same type-7 split,
        ' before edo is set to R.
        If Not obj_tipo_examen - Compartida.TEXAMENN.TITULO = TEXAMENN.REGU Then
            tmp_num_oportunidad_calculada = Compartida.Valida_Num_Oportunidad(tmp_num_ordinarioss, tmp_num_extras, tmp_num_titulos, tmp_num_regus, es_regu, obj_tipo_examen, tmp_num_pas)
        Else
            tmp_num_oportunidadReg_calculada = Compartida.Valida_Num_Oportunidad(tmp_num_ordinarioss, tmp_num_extras, tmp_num_titulos, tmp_num_regus, True, obj_tipo_examen, tmp_num_pas)
        End If
        edo = "R"c
        Return False
    End Function

    ''' <summary>
    ''' Valida la calificacion
    ''' </summary>
    Friend Function Valida_Calificacion(ByVal calificacion As String) As Double
        Try
            ' Exit Try jumps straight to the Return, so NA, AC and NADA convert to -1, setting
            ' them apart from any real grade, while NP and SD score as 0.
            If calificacion.Trim = "NA" OrElse calificacion.Trim = "AC" OrElse calificacion.Trim = "NADA" Then
                calificacion = "-1.0"
                Exit Try
            End If
            If calificacion.Trim = "NP" OrElse calificacion.Trim = "SD" Then
                calificacion = "0.0"
                Exit Try
            End If
            ' If this conversion fails the exception is swallowed, and the CDbl in the Return below runs again on
            ' the unchanged text, so the error surfaces from the Return.
            calificacion = CDbl(calificacion.Trim)
        Catch ex As Exception

        End Try
        ' The parsed Double was stored back into the String, so it is converted once more here;
        ' for the mapped codes this parses "-1.0" or "0.0".
        Return CDbl(calificacion)
    End Function

    ''' <summary>
    ''' Arma la estructura 
    ''' </summary>
    Public Structure N_EXAMENESS
        ''' <summary>
        ''' One counter per exam type, in EXAMENESS order 1 to 5; as a Structure it is copied when
        ''' passed ByVal, so Incrementa_Examenes' changes reach the caller only through its return
        ''' value.
        ''' </summary>
        Public ordinarios As Int16
        Public extras As Int16
        Public titulos As Int16
        Public regularizaciones As Int16
        Public pasantia As Int16

        Public Sub New(ByVal ord As Int16, ByVal ext As Int16, ByVal tit As Int16, ByVal reg As Int16, ByVal pas As Int16)
            ordinarios = ord
            extras = ext
            titulos = tit
            regularizaciones = reg
            pasantia = pas
        End Sub
    End Structure

    ''' <summary>
    ''' Incrementa el numero del examen del alumno
    ''' </summary>
    Friend Function Incrementa_Examenes(ByVal tipo_examen As Int16, ByVal num_examenes As N_EXAMENESS, ByRef tmp_tipo_examen As TEXAMENN, ByRef tmp_num_ordinarios As Int16, ByRef tmp_num_extras As Int16, ByRef tmp_num_titulos As Int16, ByRef tmp_num_regus As Int16, ByRef tmp_num_pasantia As Int16) As N_EXAMENESS
        ' A matched type raises two separate counters, the field in the structure copy and the
        ' matching ByRef variable, and reports the TEXAMENN member of equal value; a type outside
        ' 1 to 5 changes nothing and leaves tmp_tipo_examen as the caller passed it.
        Select Case tipo_examen
            Case EXAMENESS.ORD
                num_examenes.ordinarios += 1

                tmp_tipo_examen = TEXAMENN.ORDINARIO
                tmp_num_ordinarios += 1
            Case EXAMENESS.EXTRA
                num_examenes.extras += 1

                tmp_tipo_examen = TEXAMENN.EXTRA
                tmp_num_extras += 1
            Case EXAMENESS.TIT
                num_examenes.titulos += 1

                tmp_tipo_examen = TEXAMENN.TITULO
                tmp_num_titulos += 1
            Case EXAMENESS.REG
                num_examenes.regularizaciones += 1

                tmp_tipo_examen = TEXAMENN.REGU
                tmp_num_regus += 1
            Case EXAMENESS.PAS
                num_examenes.pasantia += 1

                tmp_tipo_examen = TEXAMENN.PASANTIA
                tmp_num_pasantia += 1
        End Select

        Return num_examenes
    End Function

    ''' <summary>
    ''' retorna el area de la materia
    ''' </summary>
    Friend Function Regresa_Area(ByVal DT_Area As DataTable, ByRef area_materia As Int32) As Boolean
        ' Only the first cell of the first row is read and other rows are ignored.
        If Not DT_Area Is Nothing AndAlso DT_Area.Rows.Count > 0 Then
            area_materia = DT_Area.Rows(0).Item(0)
            Return True
        End If

        area_materia = -1
        Return False
    End Function

    ''' <summary>
    ''' retorna el nivel de servicio social
    ''' </summary>
    Friend Function Regresa_NivelServicioSocial(ByVal DT_NivelServicio As DataTable, ByRef nivel_servicio_social As Int16) As Boolean
        If Not DT_NivelServicio Is Nothing AndAlso DT_NivelServicio.Rows.Count > 0 Then
            ' Reads the nivel column of the first row only.
            nivel_servicio_social = DT_NivelServicio.Rows(0).Item("nivel")
            Return True
        End If

        nivel_servicio_social = -1
        Return False
    End Function

    ''' <summary>
    ''' redondea la calificacion
    ''' </summary>
    ''' <returns>retorna una cadena con la calificacion redondeada</returns>
    Friend Function Redondea_Calificacion(ByVal cal_tmp As String) As String
        Dim cal As String = cal_tmp

        ' These codes and blank text come back untouched; any other text goes to CDbl and must
        ' parse as a number.
        If cal_tmp.Trim <> "NP" AndAlso cal_tmp.Trim <> "SD" AndAlso cal_tmp.Trim <> "AC" AndAlso cal_tmp.Trim <> "NADA" AndAlso cal_tmp.Trim <> "" Then
            Dim cal_d As Double = CDbl(cal_tmp)
            Dim cal_ent As String = ""
            Dim cal_dec As String = ""
            ' The Double is formatted with the current culture. When the text has no period (a
            ' whole value, or a comma decimal separator), the Else branch below returns the trimmed
            ' input instead.
            cal = cal_d
            If cal_d > 6.0 Then
                If cal.IndexOf("."c) <> -1 Then
                    cal_ent = cal.Substring(0, cal.IndexOf("."))
                    ' Only the first decimal digit is read, so later digits are ignored and 8.29
                    ' rounds like 8.2.
                    cal_dec = cal.Substring(cal.IndexOf(".") + 1, 1)

                    ' Tenths 3 to 7 become .5, 8 and 9 carry into the integer part, and 0 to 2
                    ' become .0: 8.74 gives 08.5, 8.81 gives 09.0 and 8.26 gives 08.0.
                    If CInt(cal_dec) >= 3 AndAlso CInt(cal_dec) <= 7 Then
                        cal_dec = "5"
                    ElseIf CInt(cal_dec) > 7 Then
                        cal_dec = "0"
                        cal_ent = CInt(cal_ent) + 1
                    ElseIf CInt(cal_dec) < 3 Then
                        cal_dec = "0"
                    End If
                    ' cal_ent is compared to 10 by late-bound numeric conversion; an integer part
                    ' below 10 is padded to two digits, while 9.85 carries to 10 and gives 10.0.
                    If cal_ent < 10 Then
                        cal = "0" & cal_ent & "." & cal_dec
                    Else
                        cal = cal_ent & "." & cal_dec
                    End If
                Else
                    ' A whole value returns its trimmed input, so 7.00 stays 7.00; only the exact
                    ' text 10.00 is shortened to 10.0.
                    cal = IIf(cal_tmp.Trim = "10.00", "10.0", cal_tmp.Trim)
                End If

            Else
                ' Grades of 6.0 or less, such as 5.94, skip rounding and return trimmed.
                cal = cal_tmp.Trim
            End If
        End If

        Return cal
    End Function


End Module
