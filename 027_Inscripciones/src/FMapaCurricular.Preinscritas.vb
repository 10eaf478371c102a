' Supports the course-map enrollment form with helpers that decide how each course is enrolled and
' how it is drawn. The key resolver first looks a plan course up in the pre-enrolled list, then
' among revalidated entries. It returns the key, modality, authorization flag, attempt number and
' free-elective value through ByRef arguments, and runs a calculator for the attempt number when
' none was found. A difference routine runs in both directions over the current and initial
' pre-enrolled lists to build a change message and a flag. Color helpers read table 11 of
' DS_datosAlumno; other lookups search the button collection, the elective-department list and a
' fixed career table, and several helpers use form fields such as list_mat_revalidadas_encontrada
' and estaba_preinscrita.
Option Compare Text
Option Explicit On

Imports Compartida
Imports Compartida.ForAll
Imports System.Data
Imports System.Data.SqlClient
Imports SpannedDataGridViewLib


Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"



#End Region


#Region " Funciones o Procedimientos Generales "
    ''' <summary>
    ''' Returns 1 when either the pre-enrolled or the revalidated list has entries, and 0 when both
    ''' are empty or missing. It returns -1, after showing an error, when the resolved key is "-1".
    ''' The caller's incoming value of clave_materia_inscribir_preinscribir matters: if no list
    ''' entry matches, that value is kept and is the one tested for "-1" or an empty string. The
    ''' other ByRef outputs are written only on a match, except numero_oportunidad, which is reset
    ''' to 0 here.
    ''' </summary>
    Private Function Regresa_Clave_Modalidad_Autorizada_Materia_Inscribir(ByVal obj_proceso_realizar As PROCESO_REALIZAR, _
                                                                            ByVal list_mat_preinscritas As ArrayList, _
                                                                            ByVal clave_materia As String, _
                                                                            ByRef clave_materia_inscribir_preinscribir As String, _
                                                                            ByRef obj_tipo_modalidad As TIPO_MODALIDAD_PRE, _
                                                                            ByRef esta_preinscrita_autorizada As Int16, _
                                                                            ByRef numero_oportunidad As Int16, _
                                                                            ByVal generacion As Int16, _
                                                                            ByRef idElectivaLibre As ELECTIVA_LIBRE) As Int16
        ' Set only by a match in the pre-enrolled list; the revalidated search runs only while it
        ' stays False.
        Dim encontro_materia_preInscrita As Boolean = False
        ' Zero marks the attempt number as still unknown, which triggers the calculator at the end
        ' of either branch.
        numero_oportunidad = 0
        Me.estaba_preinscrita = False
        ' Entries in either list select the lookup branch, which sets estaba_preinscrita True and
        ' returns 1 unless the key resolves to "-1".
        If (Me.list_mat_revalidadas_encontrada IsNot Nothing AndAlso Me.list_mat_revalidadas_encontrada.Count > 0) OrElse _
           (list_mat_preinscritas IsNot Nothing AndAlso list_mat_preinscritas.Count > 0) Then
            If list_mat_preinscritas IsNot Nothing AndAlso list_mat_preinscritas.Count > 0 Then
                For x As Integer = 0 To list_mat_preinscritas.Count - 1
                    Dim obj_mat_pre_i As MAT_PRE_INSCRITAA = DirectCast(list_mat_preinscritas(x), MAT_PRE_INSCRITAA)
                    ' Matching is on the plan key, but the output key is the entry's ClaveMateria,
                    ' so a pre-enrolled entry can map a plan course to a different course key;
                    ' only the first match is used.
                    If obj_mat_pre_i.ClaveMateriaPlan = clave_materia Then
                        encontro_materia_preInscrita = True
                        clave_materia_inscribir_preinscribir = DirectCast(list_mat_preinscritas(x), MAT_PRE_INSCRITAA).ClaveMateria
                        obj_tipo_modalidad = DirectCast(list_mat_preinscritas(x), MAT_PRE_INSCRITAA).ModalidadPreinscripcion
                        esta_preinscrita_autorizada = DirectCast(list_mat_preinscritas(x), MAT_PRE_INSCRITAA).Autorizada
                        numero_oportunidad = DirectCast(list_mat_preinscritas(x), MAT_PRE_INSCRITAA).NumOportunidad
                        idElectivaLibre = DirectCast(list_mat_preinscritas(x), MAT_PRE_INSCRITAA).ElectivaLibre
                        Exit For
                    End If
                Next
            End If
            If Not encontro_materia_preInscrita Then
                If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                    For x As Int16 = 0 To list_mat_revalidadas_encontrada.Count - 1
                        Dim obj_mat_rev As MAT_REV_USADAA = DirectCast(list_mat_revalidadas_encontrada(x), MAT_REV_USADAA)
                        ' Only revalidated entries in the CON_ADEUDO, CON_ADEUDO_Y_CDI or
                        ' REVALIDADA states count. This loop has no Exit For, so when several
                        ' entries match, the last one's key and data win.
                        If obj_mat_rev.CLaveRevalidada = clave_materia AndAlso (obj_mat_rev.Estado = EDOMATERIAS.CON_ADEUDO OrElse obj_mat_rev.Estado = EDOMATERIAS.CON_ADEUDO_Y_CDI OrElse _
                             obj_mat_rev.Estado = EDOMATERIAS.REVALIDADA) Then

                            clave_materia_inscribir_preinscribir = DirectCast(list_mat_revalidadas_encontrada(x), MAT_REV_USADAA).Clave
                            'Recorro las materias preinscritas para ver si la materia revalidada se escribira con una preinscrita normal
                            If list_mat_preinscritas IsNot Nothing AndAlso list_mat_preinscritas.Count > 0 Then
                                ' Links the revalidated key back to a pre-enrolled entry with that
                                ' ClaveMateria, so the modality, authorization, attempt number and
                                ' elective come from it; if none matches, these outputs keep
                                ' whatever they held.
                                For y As Short = 0 To Me.list_mat_preinscritas.Count - 1
                                    If DirectCast(list_mat_preinscritas(y), MAT_PRE_INSCRITAA).ClaveMateria = clave_materia_inscribir_preinscribir Then
                                        obj_tipo_modalidad = DirectCast(list_mat_preinscritas(y), MAT_PRE_INSCRITAA).ModalidadPreinscripcion
                                        esta_preinscrita_autorizada = DirectCast(list_mat_preinscritas(y), MAT_PRE_INSCRITAA).Autorizada
                                        numero_oportunidad = DirectCast(list_mat_preinscritas(y), MAT_PRE_INSCRITAA).NumOportunidad
                                        idElectivaLibre = DirectCast(list_mat_preinscritas(y), MAT_PRE_INSCRITAA).ElectivaLibre
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If
            ' "-1" is treated as a failed resolution: the user is told, and the caller gets -1
            ' with estaba_preinscrita still False.
            If clave_materia_inscribir_preinscribir = "-1" Then
                MessageBox.Show("Ocurrió un error al validar su Inscripción", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If

            'Si la clave de la materia a inscribir/preinscribir es vacía es,porque no se encontró una preinscrita intermedia; entonces asigno la misma clave de la preinscrita
            If clave_materia_inscribir_preinscribir = "" Then
                ' Falls back to the form field clave_materia_preinscrita when neither search
                ' produced a key and the caller passed an empty one.
                clave_materia_inscribir_preinscribir = Me.clave_materia_preinscrita
            End If
            Me.estaba_preinscrita = True

            'Si hubo entradas al sistema no se autorizó la materia, por lo que tengo que poner esta oportunidad, ya que se descargaron las autorizaciones originales, lo hace en el procedimiento de arriba solo si esta autorizada
            If numero_oportunidad = 0 Then
                Dim str_msg As String = ""
                ' Computes the attempt number for the resolved key in the enrollment cycle and
                ' period; the result comes back through numero_oportunidad, while obj_msg and
                ' str_msg are not read afterwards.
                Dim obj_no_oportunidad As New Calcular_No_Oportunidad.CCalcularNoOportunidad(Me.str_clave, _
                                                                        clave_materia_inscribir_preinscribir, _
                                                                        cicloEscolarInscripcion.Ciclo, _
                                                                        cicloEscolarInscripcion.Periodo, _
                                                                        My.Settings.TMP_escolarConnectionString, _
                                                                        1S, Me.str_carrera, CInt(str_plan), 0S)
                Dim obj_msg As String = ""
                obj_no_oportunidad.Calcula_Oportunidad_Nueva(obj_msg, numero_oportunidad, 0, str_msg, generacion)
            End If
            Return 1
        Else
            ' Reached only when both lists are empty. For the verify process, the form is marked
            ' as pre-enrolled and authorized; this writes the field esta_preinscrita_autorizada,
            ' not the ByRef parameter of the same name.
            If tipo_inscripcion = PROCESO_FINAL_REALIZAR.VERIFICAR_INS_PRE Then
                Me.esta_preinscrita_autorizada = 1
                Me.estaba_preinscrita = True
            End If
            ' No search ran in this branch, so the flag is False and the test depends only on the
            ' process. Enrolling uses the plan key itself and clears estaba_preinscrita, after the
            ' verify step above may have set it.
            If encontro_materia_preInscrita = False AndAlso obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR Then
                clave_materia_inscribir_preinscribir = clave_materia
                Me.estaba_preinscrita = False
            End If


            'Si no fue reinscrita automatica hay que poner su no oportunidad que ya tiene calculada
            If numero_oportunidad = 0 Then
                Dim str_msg As String = ""
                ' Same calculator as in the lookup branch, here keyed by whatever
                ' clave_materia_inscribir_preinscribir holds; for processes other than INSCRIBIR,
                ' that is the caller's value.
                Dim obj_no_oportunidad As New Calcular_No_Oportunidad.CCalcularNoOportunidad(Me.str_clave, _
                                                                        clave_materia_inscribir_preinscribir, _
                                                                        cicloEscolarInscripcion.Ciclo, _
                                                                        cicloEscolarInscripcion.Periodo, _
                                                                        My.Settings.TMP_escolarConnectionString, _
                                                                        1S, Me.str_carrera, CInt(str_plan), 0S)
                Dim obj_msg As String = ""
                obj_no_oportunidad.Calcula_Oportunidad_Nueva(obj_msg, numero_oportunidad, 0, str_msg, generacion)
            End If
            ' 0 tells the caller that no pre-enrolled or revalidated data was available for the
            ' course.
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Lists, as MAT_REGRESAR key and name pairs, the entries of the first list that have no
    ''' counterpart in the second. It returns Nothing rather than an empty list when nothing is
    ''' found, because the result list is created only on the first addition.
    ''' </summary>
    Private Function Regresa_Claves_Materias_PreInscritas_Faltantes(ByVal list_mat_preinscritas1 As ArrayList, _
                                                                    ByVal list_mat_preinscritas2 As ArrayList, _
                                                                    ByVal list_mat_revalidadas_encontrada As ArrayList) As ArrayList
        Dim esta_insc As Boolean = False
        Dim hubo_cambios As String = ""
        Dim list_mat_inscribir As ArrayList = Nothing
        Dim obj_materia_prei As MAT_PRE_INSCRITAA
        If list_mat_preinscritas1 IsNot Nothing AndAlso list_mat_preinscritas1.Count > 0 Then
            For Each obj_materia_prei_i As MAT_PRE_INSCRITAA In list_mat_preinscritas1
                'Reviso si la materia ya está inscrita
                If list_mat_preinscritas2 IsNot Nothing AndAlso list_mat_preinscritas2.Count > 0 Then
                    For Each obj_materia_prei_f As MAT_PRE_INSCRITAA In list_mat_preinscritas2
                        ' An entry counts as present when a second-list entry shares its course
                        ' key or plan key and the first-list entry itself is authorized. An
                        ' unauthorized entry is therefore reported even when it appears in both
                        ' lists: an initial entry A with Autorizada 0 and a current entry A gives
                        ' A as missing.
                        If (obj_materia_prei_i.ClaveMateria = obj_materia_prei_f.ClaveMateria OrElse obj_materia_prei_i.ClaveMateriaPlan = obj_materia_prei_f.ClaveMateriaPlan) AndAlso obj_materia_prei_i.Autorizada = 1 Then
                            esta_insc = True
                            Exit For
                        End If
                    Next
                End If
                If Not esta_insc Then
                    If list_mat_inscribir Is Nothing Then list_mat_inscribir = New ArrayList
                    If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                        Dim esta_autorizado As Boolean = False
                        For i_lrve As Short = 0 To list_mat_revalidadas_encontrada.Count - 1
                            If DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).Estado = EDOMATERIAS.REVALIDADA AndAlso _
                               DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).CLaveRevalidada = obj_materia_prei_i.ClaveMateriaPlan Then
                                ' When revalidated entries exist, those for this course in the
                                ' REVALIDADA state are listed under the name of the revalidated
                                ' course, and the course itself is added only if none of them were.
                                list_mat_inscribir.Add(New MAT_REGRESAR(DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).Clave, Compartida.Busca_Nombre_Materia2(DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).CLaveRevalidada, list_materias)))
                                esta_autorizado = True
                            End If
                        Next
                        If Not esta_autorizado Then
                            list_mat_inscribir.Add(New MAT_REGRESAR(obj_materia_prei_i.ClaveMateria, Compartida.Busca_Nombre_Materia2(obj_materia_prei_i.ClaveMateriaPlan, list_materias)))
                        End If
                    Else
                        list_mat_inscribir.Add(New MAT_REGRESAR(obj_materia_prei_i.ClaveMateria, Compartida.Busca_Nombre_Materia2(obj_materia_prei_i.ClaveMateriaPlan, list_materias)))
                    End If
                End If
                ' Reset for the next entry, because the inner loop only ever sets the flag and it
                ' would otherwise carry over.
                esta_insc = False
            Next
        Else
            ' With the first list empty, every revalidated entry in the REVALIDADA state is
            ' reported without comparing course keys, but only if the second list has entries;
            ' otherwise the result stays Nothing.
            If list_mat_preinscritas2 IsNot Nothing AndAlso list_mat_preinscritas2.Count > 0 Then
                If Not esta_insc Then
                    If list_mat_inscribir Is Nothing Then list_mat_inscribir = New ArrayList

                    If list_mat_revalidadas_encontrada IsNot Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
                        For i_lrve As Short = 0 To list_mat_revalidadas_encontrada.Count - 1
                            If DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).Estado = EDOMATERIAS.REVALIDADA Then
                                list_mat_inscribir.Add(New MAT_REGRESAR(DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).Clave, Compartida.Busca_Nombre_Materia2(DirectCast(list_mat_revalidadas_encontrada.Item(i_lrve), MAT_REV_USADAA).CLaveRevalidada, list_materias)))
                            End If
                        Next
                    End If
                End If
            End If
        End If
        Return list_mat_inscribir
    End Function
    ''' <summary>
    ''' Picks background and text colors for an area from DS_datosAlumno table 11, scanning rows in
    ''' order. A row with buscar_dpto = 0 stops the scan and supplies its colors for any area;
    ''' otherwise the first row whose clave_area equals area wins. If no row qualifies, col_fondo
    ''' and col_letra keep the caller's values.
    ''' </summary>
    Private Sub Regresa_Colores_Areas(ByVal area As Int16, ByRef col_fondo As Color, ByRef col_letra As Color, _
                                      ByVal intercambiar_niveles As Boolean)
        Dim dt_colores As DataTable = DS_datosAlumno.Tables(11)
        Dim RGB_C_fondo As String = "", RGB_C_letra As String = ""
        For i1 As Int16 = 0 To dt_colores.Rows.Count - 1
            If dt_colores.Rows(i1)("buscar_dpto") = 0 Then '0 para resultados normales de areas
                RGB_C_fondo = CStr(dt_colores.Rows(i1).Item("color_fondo_area"))
                RGB_C_letra = CStr(dt_colores.Rows(i1).Item("color_letra_area"))
                ' Color text is read as three fixed three-character fields: characters 0-2,
                ' characters 4-6 and the three after the last comma. For example, "255,128,064"
                ' gives red 255, green 128 and blue 64, so each component must be written with
                ' three digits. RGB packs them into a Win32 color value that FromWin32 turns back
                ' into a Color.
                col_fondo = ColorTranslator.FromWin32(RGB(CInt(RGB_C_fondo.Substring(0, 3)), CInt(RGB_C_fondo.Substring(4, 3)), CInt(RGB_C_fondo.Substring(RGB_C_fondo.LastIndexOf(",") + 1, 3))))
                col_letra = ColorTranslator.FromWin32(RGB(CInt(RGB_C_letra.Substring(0, 3)), CInt(RGB_C_letra.Substring(4, 3)), CInt(RGB_C_letra.Substring(RGB_C_letra.LastIndexOf(",") + 1, 3))))
                Exit For
            Else
                If area = dt_colores.Rows(i1)("clave_area") Then
                    RGB_C_fondo = CStr(dt_colores.Rows(i1).Item("color_fondo_area"))
                    RGB_C_letra = CStr(dt_colores.Rows(i1).Item("color_letra_area"))
                    col_fondo = ColorTranslator.FromWin32(RGB(CInt(RGB_C_fondo.Substring(0, 3)), CInt(RGB_C_fondo.Substring(4, 3)), CInt(RGB_C_fondo.Substring(RGB_C_fondo.LastIndexOf(",") + 1, 3))))
                    col_letra = ColorTranslator.FromWin32(RGB(CInt(RGB_C_letra.Substring(0, 3)), CInt(RGB_C_letra.Substring(4, 3)), CInt(RGB_C_letra.Substring(RGB_C_letra.LastIndexOf(",") + 1, 3))))
                    ' When requested and the text color is white, the two colors are swapped,
                    ' giving a white background with the area's background color as text. This
                    ' swap is never applied to a buscar_dpto = 0 row.
                    If intercambiar_niveles Then
                        If col_letra.ToArgb() = Color.White.ToArgb() Then
                            Dim t As Color = col_fondo
                            col_fondo = col_letra
                            col_letra = t
                        End If
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same ordered scan as the area version, but matching clave_departamento. A buscar_dpto = 0
    ''' row uses the color_fondo_dep and color_letra_dep columns, while a matching department row
    ''' uses color_fondo_departamento and color_letra_departamento. There is no color swap here.
    ''' </summary>
    Private Sub Regresa_Colores_Departamento(ByVal dpto As Int16, ByRef col_fondo As Color, ByRef col_letra As Color)
        Dim dt_colores As DataTable = DS_datosAlumno.Tables(11)
        Dim RGB_C_fondo As String = "", RGB_C_letra As String = ""
        For i1 As Int16 = 0 To dt_colores.Rows.Count - 1
            If dt_colores.Rows(i1)("buscar_dpto") = 0 Then '0 para resultados normales de areas
                RGB_C_fondo = CStr(dt_colores.Rows(i1).Item("color_fondo_dep"))
                RGB_C_letra = CStr(dt_colores.Rows(i1).Item("color_letra_dep"))
                col_fondo = ColorTranslator.FromWin32(RGB(CInt(RGB_C_fondo.Substring(0, 3)), CInt(RGB_C_fondo.Substring(4, 3)), CInt(RGB_C_fondo.Substring(RGB_C_fondo.LastIndexOf(",") + 1, 3))))
                col_letra = ColorTranslator.FromWin32(RGB(CInt(RGB_C_letra.Substring(0, 3)), CInt(RGB_C_letra.Substring(4, 3)), CInt(RGB_C_letra.Substring(RGB_C_letra.LastIndexOf(",") + 1, 3))))
                Exit For
            Else
                If dpto = dt_colores.Rows(i1)("clave_departamento") Then
                    RGB_C_fondo = CStr(dt_colores.Rows(i1).Item("color_fondo_departamento"))
                    RGB_C_letra = CStr(dt_colores.Rows(i1).Item("color_letra_departamento"))
                    col_fondo = ColorTranslator.FromWin32(RGB(CInt(RGB_C_fondo.Substring(0, 3)), CInt(RGB_C_fondo.Substring(4, 3)), CInt(RGB_C_fondo.Substring(RGB_C_fondo.LastIndexOf(",") + 1, 3))))
                    col_letra = ColorTranslator.FromWin32(RGB(CInt(RGB_C_letra.Substring(0, 3)), CInt(RGB_C_letra.Substring(4, 3)), CInt(RGB_C_letra.Substring(RGB_C_letra.LastIndexOf(",") + 1, 3))))
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Finds the first map button whose control Name equals the course key and copies its level and
    ''' course state. It returns False and leaves both outputs untouched when no button matches.
    ''' </summary>
    Private Function Regresa_Datos_Arreglo_MapaCurricular(ByVal clave_materia As String, ByRef nivel As Int16, _
                                                          ByRef edo_materia As EDOMATERIAS, _
                                                          ByVal Array_materias As Collection) As Boolean
        For Each Miboton As CBotonMateria In Array_materias
            If Miboton.Regresa_Boton.Name = clave_materia Then
                nivel = Miboton.Regresa_Nivel
                edo_materia = Miboton.Regresa_EdoMateria
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Linear search for the entry matching both career and course, returning its department key,
    ''' or 0 when none matches. An empty list gives an upper bound of -1, so the loop does not run.
    ''' </summary>
    Private Function Regresa_Dpto_lelectviasxdpto(ByVal clave_materia As String, ByVal clave_carrera As String, _
                                                  ByVal lelectviasxdpto As ArrayList) As Int16
        Dim lar_a As Int16 = lelectviasxdpto.Count - 1
        For i As Int16 = 0 To lar_a
            Dim electiva_dpto As ELECTIVASXDPTO = DirectCast(lelectviasxdpto.Item(i), ELECTIVASXDPTO)
            If electiva_dpto.clave_carrera = clave_carrera AndAlso electiva_dpto.clave_materia = clave_materia Then
                Return electiva_dpto.clave_departamento
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Returns a message describing the differences between the current and initial pre-enrolled
    ''' lists, and sets hubo_cambios to 1 when the message holds more than its blank start.
    ''' </summary>
    Private Function Regresa_Hubo_Cambios_Materias_PreInscritas(ByVal list_mat_preinscritas As ArrayList, _
                                                                ByVal list_mat_preinscritas_inicial As ArrayList, _
                                                                ByRef hubo_cambios As Int16) As String
        ' Starts as a single space rather than an empty string, so the concatenation below runs
        ' whenever the current list exists.
        Dim obj_mensaje As String = " "
        hubo_cambios = 0 ' no hay cambios
        If list_mat_preinscritas IsNot Nothing AndAlso (list_mat_preinscritas_inicial IsNot Nothing OrElse list_mat_preinscritas_inicial Is Nothing) Then
            Dim list_mat_preNva As New ArrayList
            Dim list_mat_preVieja As New ArrayList
            Dim mensaje_mat_faltantes As String = ""
            Dim esta_insc As Boolean = False
            Dim mensaje_mat_autorizadas As String = ""
            'Comparo primero las materias que acaba de preinscribir o inscribir el coordinador, que no estén dentro de las que inscribió el alumno originalmente
            list_mat_preNva = Regresa_Claves_Materias_PreInscritas_Faltantes(list_mat_preinscritas, list_mat_preinscritas_inicial, Me.list_mat_revalidadas_encontrada)
            If list_mat_preNva IsNot Nothing AndAlso list_mat_preNva.Count > 0 Then ' ENTONCES ENCONTRO CAMBIOS
                ' Each non-empty result is formatted by Regresa_Materias_Faltantes_o_Nuevas under
                ' its own heading, and the coordinator's additions come first in the final
                ' message.
                obj_mensaje = Regresa_Materias_Faltantes_o_Nuevas(list_mat_preNva, "MATERIAS PREINSCRITAS POR EL COORDINADOR.-")
            End If
            'Comparo las materias que se acaba de autorizar o inscribir por el coordinador, que no estén dentro de las que ya tenia inscritas el alumno
            list_mat_preVieja = Regresa_Claves_Materias_PreInscritas_Faltantes(list_mat_preinscritas_inicial, list_mat_preinscritas, Me.list_mat_revalidadas_encontrada)
            If list_mat_preVieja IsNot Nothing AndAlso list_mat_preVieja.Count > 0 Then ' ENTONCES ENCONTRO CAMBIOS
                mensaje_mat_autorizadas = Regresa_Materias_Faltantes_o_Nuevas(list_mat_preVieja, "MATERIAS QUE SE AUTORIZARAN.-")
            End If
            If mensaje_mat_autorizadas <> "" OrElse obj_mensaje <> "" Then
                obj_mensaje = obj_mensaje & vbCrLf & mensaje_mat_autorizadas
            End If
        End If
        ' When no differences are found, the message is the starting space plus vbCrLf, which is
        ' three characters, so a length above 3 means at least one section was added.
        If obj_mensaje.Length > 3 Then ' ENTONCES ENCONTRO CAMBIOS
            hubo_cambios = 1
        End If
        Return obj_mensaje
    End Function
    ''' <summary>
    ''' Maps a career to a fixed index, and several careers share one. For example, GRA and M_HAM
    ''' both give 2, and any career not listed gets 7, the same as MCH, ESTO and DUR.
    ''' </summary>
    Private Function Regresa_Indice_Carrera_EstructuraColores(ByVal carrera As CARRERAS) As Int16
        Select Case carrera
            Case CARRERAS.ARQ : Return 1
            Case CARRERAS.GRA : Return 2
            Case CARRERAS.IND : Return 3
            Case CARRERAS.EDI : Return 4
            Case CARRERAS.M_HAM : Return 2
            Case CARRERAS.MCH, CARRERAS.ESTO, CARRERAS.DUR : Return 7
            Case CARRERAS.DRB, CARRERAS.MCHAC : Return 9
            Case CARRERAS.M_DG, CARRERAS.E_DIG : Return 10
            Case CARRERAS.E_AVGP, CARRERAS.M_AV : Return 11
            Case CARRERAS.M_GDP, CARRERAS.M_GD : Return 12
            Case CARRERAS.M_EQ, CARRERAS.M_RAC : Return 15
            Case Else : Return 7
        End Select
    End Function
#End Region

End Class
