' Builds the header of a curriculum map on this form and supports it with a few helpers.
' Dibuja_Areas first calls Buscar_DatosAreas and then draws the areas in lpos_areas in one of
' three layouts, so lpos_areas must be filled before any Dibujar* routine reads it. It returns the
' total width, in subject columns of CBotonMateria.ANCHO + ANCHO_AJUSTE each.
' Dibuja_Areas_Departamentos_Nueva draws department buttons under a "COMPONENTES" banner, sized
' from counts that Crea_lnum_MateriasxDepartamentos derives from DS_datosAlumno.Tables(1). The
' rest query two stored procedures, set tooltips and action buttons for the current process, and
' close the form when student data is missing. Option Compare Text makes the string "="
' comparisons here case-insensitive, so str_clave_grado = "L" also matches "l".
Option Compare Text
Imports Inscripciones.Funcion_Materia
Imports system.Drawing
Imports InformacionDUI
Imports System.Object
Imports System.DBNull
Imports System.Convert
Imports System.Nullable
Imports System.StringComparison
Imports System.Enum
Imports System.ValueType
Imports Compartida.ForAll
Imports System.Windows.Forms
Imports Crom.Controls.Docking
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports AutorizacionesMaterias.FAutoriza.TIPO_PLAN
Imports Ajustar_Nivel.Ajustar_Nivel_Carrera
Imports Generar_Nivel_Actual.Nivel_Actual
Imports Verifica_Corte.Corte_Concluido

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form


    Implements IAutorizaciones


    '/***************************     APLICACION PARA PRE-INSCRIPCIONES    ***************************/
    '/***************************     APLICACION PARA REALIZAR INSCRIPCIONES      ***************************/
    '/***************************************************************************************************/
    '/*******************************       VARIABLES GLOBALES       ************************************/

    '/******************************  FUNCIONES PARA CONSTRUIR EL MAPA CURRICULAR **************************************/
    '/***********************************************************************************************************/

    Private Function CasoEspecialMateriasPlanesAntiguos(ByRef list_matrequisito_faltantes As ArrayList, ByRef tiene_requisitos As Boolean, _
                                                        ByVal obj_valida_nivel_plan_estudio As VALIDA_NIVEL_PLAN_ESTUDIO, _
                                                        ByVal aplicoCorte As Boolean, _
                                                        ByRef aplica_ultimo_plan As Boolean, _
                                                        ByVal caso_validacion_correcta As Boolean, ByRef ultimo_plan_tmp As Short, _
                                                        ByRef obj_tipo_plan As AutorizacionesMaterias.FAutoriza.TIPO_PLAN, _
                                                        ByVal requisitosValidados As Boolean) As CASO_ESPECIAL

        ' Runs three steps in a fixed order: report the missing prerequisites, work out the plan
        ' type, then decide whether revalidation may be chosen. Besides its arguments it reads
        ' form fields such as lInscripcionXConsejoLocal, obj_proceso_realizar, estadoMateria,
        ' clave_materia_preinscrita and cicloEscolarActual. The plan type goes back through the
        ' ByRef obj_tipo_plan, so the caller gets it whichever value is returned.
        Mostrar_Materias_Requisito_Faltantes(list_matrequisito_faltantes, tiene_requisitos, obj_valida_nivel_plan_estudio, aplicoCorte, lInscripcionXConsejoLocal, obj_proceso_realizar, requisitosValidados)

        '********************** PARA PLANES ANTIGUOS - VERIFICA LAS MATERIAS QUE APLICA E INSERTA CALIFICACIÓN DE LA REVALIDACIÓN **********************************
        obj_tipo_plan = Regresa_Tipo_Plan_Autorizar(aplica_ultimo_plan, caso_validacion_correcta, ultimo_plan_tmp, cicloEscolarActual)

        ' obj_tipo_plan has to be assigned above before this check, because the check reads it. A
        ' False result is the only path to SALIR; every other outcome returns SEGUIR.
        If Es_Permitido_Elegir_Revalidacion(obj_tipo_plan, estadoMateria, clave_materia_preinscrita, obj_valida_nivel_plan_estudio) = False Then
            Return CASO_ESPECIAL.SALIR
        End If

        Return CASO_ESPECIAL.SEGUIR

    End Function

    ''' <summary>
    ''' Shows one of three error messages, chosen by sin_datos_alumno, and then always resets the
    ''' student fields and closes the form. Any other EDO_SALIDA value shows no message but still
    ''' closes the form.
    ''' </summary>
    Private Sub Cerrar_Form_x_SinDatos(ByVal sin_datos_alumno As EDO_SALIDA)


        If sin_datos_alumno = EDO_SALIDA.SIN_DATOS Then


            MessageBox.Show("No se encontraron datos de alumno", "ERROR", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

        ElseIf sin_datos_alumno = EDO_SALIDA.NO_HAY_DATOS Then


            MessageBox.Show("No se generaron datos para cargar el mapa", "ERROR", MessageBoxButtons.OK, _
                           MessageBoxIcon.Error)

        ElseIf sin_datos_alumno = EDO_SALIDA.SIN_PAGO Then


            MessageBox.Show("No tiene registrado el Pago de su Inscripción", "ERROR", MessageBoxButtons.OK, _
                           MessageBoxIcon.Error)

        End If


        ' The reset is outside the If, so it runs for every value passed in, including values that
        ' matched no message.
        str_carrera = ""
        cicloEscolarActual = New Calcular_Ciclo_Periodo.CicloEscolar
        str_clave = ""
        str_plan = ""
        ' The flag is set before Me.Close, so it is already True during any closing event that
        ' Close raises.
        bandera_cerrar_datos_no_encontrados = True
        str_clave_grado = ""
        Me.Close()

    End Sub

    ''' <summary>
    ''' The two branches never both run: the first call (inicio True) only initializes ToolTip_info,
    ''' and later calls set the tooltip text and the buttons for the given process.
    ''' </summary>
    Private Sub Configura_ToolTip(ByVal inicio As Boolean, ByVal obj_proceso_realizar As PROCESO_REALIZAR)

        If inicio = True Then
            Incia_ToolTip(ToolTip_info)

        Else

            Configura_ToolTipxProceso(obj_proceso_realizar)

        End If


    End Sub


    ''' <summary>
    ''' Sets the tooltip text for the process and shows or hides the two action buttons. For
    ''' PRE_INSCRIPCION both buttons are set every time. For INSCRIBIR and for other processes only
    ''' some of them are set, and the buttons that are not set keep their current state.
    ''' </summary>
    Private Sub Configura_ToolTipxProceso(ByVal obj_proceso_realizar As PROCESO_REALIZAR)


        ' In the INSCRIBIR case, with INSCRIPCION_EXTRATIEMPO or
        ' INSCRIPCION_OPTATIVAS, the code leaves both buttons as they were.
        Select Case obj_proceso_realizar
            Case PROCESO_REALIZAR.PRE_INSCRIPCION
                Asignar_Texto_Tooltip(ToolTip_info, "PRE-INSCRIBIR")
                ' During pre-registration the by-hours button is always hidden, and the authorize
                ' button appears only when the pre-registration period is CON_REVALIDACIONES.
                If bandera_periodo_preinscripcion = TIPO_PERIODO_PREINSCRIPCION.CON_REVALIDACIONES Then
                    Mostrar_b_inscribirxhoras(False, str_grupos)
                    Mostrar_b_autorizar(True, str_grupos)
                Else
                    Mostrar_b_inscribirxhoras(False, str_grupos)
                    Mostrar_b_autorizar(False, str_grupos)
                End If

            Case PROCESO_REALIZAR.INSCRIBIR
                Asignar_Texto_Tooltip(ToolTip_info, "INSCRIBIR")

                If (tipo_inscripcion <> PROCESO_FINAL_REALIZAR.INSCRIPCION_EXTRATIEMPO And tipo_inscripcion <> PROCESO_FINAL_REALIZAR.INSCRIPCION_OPTATIVAS) Then

                    ' Under SISTEMA_CONTROL_ESCOLAR or NIVEL_CENTRAL the by-hours button is not
                    ' touched here, so it keeps whatever visibility it had before.
                    If TIPO_APLICACION <> APLICACION.SISTEMA_CONTROL_ESCOLAR And TIPO_APLICACION <> APLICACION.NIVEL_CENTRAL Then
                        Mostrar_b_inscribirxhoras(True, str_grupos)
                    End If

                    Mostrar_b_autorizar(False, str_grupos)
                End If


            ' Every other process gets the CALIFICACIONES tooltip and a hidden authorize button;
            ' the by-hours button is left unchanged.
            Case Else
                Mostrar_b_autorizar(False, str_grupos)
                Asignar_Texto_Tooltip(ToolTip_info, "CALIFICACIONES")

        End Select

        ' Runs on every non-initial call, whatever the process, and recomputes materias_2SD from
        ' the kardex and from DS_datosAlumno.Tables(9).
        materias_2SD = Compartida.ExistenMaterias_2SD(DS_kardex, DS_datosAlumno.Tables(9))

    End Sub

    ''' <summary>
    ''' Calls the Consulta_Calendario_Procesos stored procedure for today's date and returns the
    ''' resulting table. It returns Nothing and fills msgError in two cases: the first cell is -1,
    ''' or an exception is thrown. An empty result table is returned as it is, and msgError stays
    ''' untouched.
    ''' </summary>
    Private Function Consulta_Calendario_Procesos_BD(ByVal sqlconexion As SqlConnection, ByRef msgError As String) As DataTable
        Dim dtProceso As New DataTable

        Dim sqldaProceso As New SqlDataAdapter("Consulta_Calendario_Procesos", sqlconexion)

        ' CommandTimeout is measured in seconds, so 20000 lets a slow procedure run for more than
        ' five hours before it times out.
        sqldaProceso.SelectCommand.CommandTimeout = 20000
        sqldaProceso.SelectCommand.CommandType = CommandType.StoredProcedure

        sqldaProceso.SelectCommand.Parameters.Add(New SqlParameter("@fecha", SqlDbType.SmallDateTime))
        ' Turning today's date into short-date text and back with CDate gives midnight of today.
        ' Both conversions use the current culture.
        sqldaProceso.SelectCommand.Parameters("@fecha").Value = CDate(DateTime.Today.ToShortDateString)

        Try

            sqlconexion.Open()
            sqldaProceso.Fill(dtProceso)

            ' Disposing and closing inside the Try covers the early Return below. The cleanup
            ' after the Catch covers the case where Open or Fill threw before reaching this point.
            If sqldaProceso IsNot Nothing Then
                sqldaProceso.Dispose()
                sqldaProceso = Nothing
            End If

            sqlconexion.Close()
            If dtProceso IsNot Nothing Then
                If dtProceso.Rows.Count > 0 Then
                    ' A -1 in the first column of the first row is the procedure's signal that no
                    ' valid calendar exists. The comparison is numeric, so a first cell holding -1
                    ' as text also matches.
                    If dtProceso.Rows(0).Item(0) = -1 Then
                        msgError = "No existe calendario de procesos válido, la aplicación se cerrará"
                        Return Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            msgError = "Ocurrió una excepción al consultar el calendario de procesos, la aplicación se cerrará"
            dtProceso = Nothing
        End Try

        If sqldaProceso IsNot Nothing Then
            sqldaProceso.Dispose()
            sqldaProceso = Nothing
        End If

        ' Reached after an exception, when Fill may have failed with the connection still open.
        ' Checking State avoids closing a connection that is already closed.
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If

        Return dtProceso

    End Function

    ''' <summary>
    ''' Runs the Consulta_Datos_Calificaciones stored procedure with eight parameters and returns
    ''' its table. It follows the same conventions as Consulta_Calendario_Procesos_BD: Nothing plus
    ''' msgError for the "-1" sentinel or for an exception, and a connection that is closed on every
    ''' path.
    ''' </summary>
    Private Function Consulta_Datos_CalificacionesBD(ByVal sqlconexion As SqlConnection, ByVal clave_unica As String, _
                                                    ByVal clave_materia As String, _
                                                    ByVal clave_materia_revalidacion As String, _
                                                    ByVal ciclo As String, ByVal periodo As String, _
                                                    ByRef msgError As String, ByVal generacion As Short, ByVal plan As Short, ByVal carrera As String) As DataTable
        Dim dtCalificaciones As New DataTable

        Dim sqldaCalificaciones As New SqlDataAdapter("Consulta_Datos_Calificaciones", sqlconexion)

        sqldaCalificaciones.SelectCommand.CommandTimeout = 20000
        sqldaCalificaciones.SelectCommand.CommandType = CommandType.StoredProcedure

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@clave_unica", SqlDbType.Int, 7))
        ' The subject and student keys arrive as strings but are sent as Int parameters. A value
        ' that cannot be converted fails when Fill runs, and that failure ends in the Catch, which
        ' returns Nothing.
        sqldaCalificaciones.SelectCommand.Parameters("@clave_unica").Value = clave_unica

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@clave_materia", SqlDbType.Int, 5))
        sqldaCalificaciones.SelectCommand.Parameters("@clave_materia").Value = clave_materia

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@clave_materia_revalidacion", SqlDbType.Int, 5))
        sqldaCalificaciones.SelectCommand.Parameters("@clave_materia_revalidacion").Value = clave_materia_revalidacion

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@ciclo", SqlDbType.Char, 9))
        sqldaCalificaciones.SelectCommand.Parameters("@ciclo").Value = ciclo

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        sqldaCalificaciones.SelectCommand.Parameters("@periodo").Value = periodo

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        sqldaCalificaciones.SelectCommand.Parameters("@generacion").Value = generacion

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4))
        sqldaCalificaciones.SelectCommand.Parameters("@plan").Value = plan

        sqldaCalificaciones.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3))
        sqldaCalificaciones.SelectCommand.Parameters("@carrera").Value = carrera


        Try

            sqlconexion.Open()
            sqldaCalificaciones.Fill(dtCalificaciones)

            If sqldaCalificaciones IsNot Nothing Then
                sqldaCalificaciones.Dispose()
                sqldaCalificaciones = Nothing
            End If

            sqlconexion.Close()
            If dtCalificaciones IsNot Nothing AndAlso dtCalificaciones.Rows.Count > 0 Then
                ' CStr turns the first cell into text before comparing it with "-1", so the
                ' sentinel matches whether the procedure returns it as a number or as text.
                If CStr(dtCalificaciones.Rows(0).Item(0)) = "-1" Then
                    msgError = "ocurrió un error al realizar la consulta..."
                    Return Nothing
                End If
            End If

        Catch ex As Exception
            msgError = "Ocurrió una excepción al consultar datos..."
            dtCalificaciones = Nothing
        End Try

        If sqldaCalificaciones IsNot Nothing Then
            sqldaCalificaciones.Dispose()
            sqldaCalificaciones = Nothing
        End If

        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If

        Return dtCalificaciones

    End Function

    ''' <summary>
    ''' The location arrives as a Size and is converted to a Point, with Width becoming X and Height
    ''' becoming Y. Callers therefore pass New Size(x, y) as a position.
    ''' </summary>
    Private Function Crea_Boton(ByVal nombre As String, ByVal texto As String, _
                                    ByVal location As Size, _
                                    ByVal tamanio As Size, _
                                    ByVal num_col As Short, _
                                    ByVal color_fondo As Color, _
                                    ByVal color_letra As Color) As Button

        Dim boton As New Button
        boton.BackColor = Color.White
        ' The No cursor and TabStop False make the button act as a header that is neither
        ' clickable-looking nor reachable by Tab.
        boton.Cursor = Cursors.No
        boton.Font = New System.Drawing.Font("Verdana", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        boton.Location = New System.Drawing.Point(location)
        boton.Name = nombre
        boton.Size = New System.Drawing.Size(tamanio)
        boton.TabIndex = 0
        boton.TabStop = False
        boton.Text = texto
        ' The White assigned above is overwritten by color_fondo. UseVisualStyleBackColor False is
        ' what lets that custom background actually show.
        boton.UseVisualStyleBackColor = False
        boton.Visible = True
        boton.FlatStyle = FlatStyle.Standard
        boton.BackColor = color_fondo
        boton.ForeColor = color_letra

        Return boton

    End Function


    ''' <summary>
    ''' Builds a VerticalLabel with the same Size-as-position convention as Crea_Boton. The
    ''' background stays white and only color_letra is applied, as the text color.
    ''' </summary>
    Private Function Crea_Label_Vertical(ByVal nombre As String, ByVal texto As String, _
                                    ByVal location As Size, _
                                    ByVal tamanio As Size, _
                                    ByVal num_col As Short, _
                                    ByVal color_fondo As Color, _
                                    ByVal color_letra As Color) As label_vertical.VerticalLabel

        Dim vertical_label As New label_vertical.VerticalLabel
        vertical_label.BackColor = Color.White
        vertical_label.Cursor = Cursors.No
        vertical_label.Font = New System.Drawing.Font("Verdana", 11.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        vertical_label.Location = New System.Drawing.Point(location)
        vertical_label.Name = nombre
        vertical_label.Size = New System.Drawing.Size(tamanio)
        vertical_label.TabIndex = 0
        vertical_label.TabStop = False
        vertical_label.Text = texto
        vertical_label.Visible = True
        vertical_label.ForeColor = color_letra

        Return vertical_label

    End Function

    ''' <summary>
    ''' Returns one NUM_MATXDEP entry per department found in Tables(1), each holding two numbers.
    ''' The first is the largest number of subjects the department has in any single level. The
    ''' second is the count of the list of knowledge lines gathered over all its levels. For
    ''' example, a department with 2, 4 and 1 subjects in levels 1 to 3 stores 4. Subjects of type 5
    ''' are not counted.
    ''' </summary>
    Private Function Crea_lnum_MateriasxDepartamentos() As ArrayList
        Dim lnum_materias_dpto As New ArrayList
        Dim lniveles As New ArrayList

        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)

        For k As Short = 0 To dtMaterias.Rows.Count - 1
            lnum_materias_dpto = Inserta_Departamento_lnum_materiasxdep(lnum_materias_dpto, dtMaterias.Rows(k).Item("clave_departamento"))

            lniveles = Compartida.Inserta_Nivel_lniveles(lniveles, dtMaterias.Rows(k).Item("nivel"))
        Next

        Dim materias_nivel_dep As Short = 0
        Dim tmax_x_dep As Short = 0
        Dim lineas_x_nivel_dep As ArrayList = Nothing
        Dim departamento_reasignado As Short = 0

        For m As Short = 0 To lnum_materias_dpto.Count - 1
            materias_nivel_dep = 0 : tmax_x_dep = 0
            ' The list of knowledge lines is reset once per department, not once per level, so it
            ' gathers the lines of every level of that department.
            lineas_x_nivel_dep = New ArrayList

            For n As Short = 0 To lniveles.Count - 1
                materias_nivel_dep = 0
                For p As Short = 0 To dtMaterias.Rows.Count - 1
                    If CShort(dtMaterias.Rows(p).Item("clave_tipo")) <> 5 Then '******************** EVITA LAS TOPATEMAS
                        ' An elective, recognized by its key in lmateriaselectivas, is counted
                        ' under the department given by lelectviasxdpto for the current career
                        ' instead of the department on its own row.
                        If lmateriaselectivas.Contains(CStr(dtMaterias.Rows(p).Item("clave_materia"))) = True Then
                            departamento_reasignado = Regresa_Dpto_lelectviasxdpto(dtMaterias.Rows(p).Item("clave_materia"), str_carrera, lelectviasxdpto)
                        Else
                            departamento_reasignado = dtMaterias.Rows(p).Item("clave_departamento")
                        End If

                        If departamento_reasignado = CType(lnum_materias_dpto(m), NUM_MATXDEP).departamento _
                            AndAlso dtMaterias.Rows(p).Item("nivel") = lniveles(n) Then
                            materias_nivel_dep += 1
                            lineas_x_nivel_dep = Inserta_Llineas_Conocimiento(lineas_x_nivel_dep, dtMaterias.Rows(p).Item("linea_conocimiento"))
                        End If
                    End If
                Next

                ' Keeps the largest level count seen so far. This is what ends up as the
                ' department's width in subject columns.
                If tmax_x_dep < materias_nivel_dep Then
                    tmax_x_dep = materias_nivel_dep
                End If
            Next

            lnum_materias_dpto = Actualiza_Num_MateriasxDepartamento(lnum_materias_dpto, CType(lnum_materias_dpto(m), NUM_MATXDEP).departamento, tmax_x_dep, lineas_x_nivel_dep.Count)
        Next

        Return lnum_materias_dpto
    End Function

    Private Function Dibuja_Areas() As Short

        Dim total_ancho_areas As Short = 0

        'Primero buscar las areas 
        Buscar_DatosAreas()

        '************** Manda a llamar a dibujar las areas ************************
        If {"021", "010", "018", "081", "092"}.Contains(str_facultad) _
                                        Or (str_facultad = "011" And intercambiar_niveles = 0) Then

            ' This layout is chosen when str_facultad is in the listed codes, or when it is "011"
            ' with intercambiar_niveles at 0. The list test comes first, so a listed faculty draws
            ' by maximum even when intercambiar_niveles is -1.
            DibujarAreasPorMaximo()
            '****************** PARA PLANES NUEVOS EXCEPTO ENFERMERIA Y MVZ  (NO INCLUYE MEDICINA - SE MANDA A LLAMAR MÁS ABAJO) *****************
        ElseIf intercambiar_niveles = -1 Then

            'ERA LA ---- FACULTAD DE DERECHO - PLAN ANTIGUO

            DibujarAreasPorIntercambioNiveles()
            '****************** PARA PLANES ANTIGUOS - FACULTAD DE DERECHO *****************

        Else
            DibujarAreasNormal()

            '********************* PARA PLANES ANTIGUOS NORMAL *********************************
        End If

        ' The returned width is one subject column (CBotonMateria.ANCHO + ANCHO_AJUSTE) times the
        ' knowledge-line total, whichever area layout was drawn.
        total_ancho_areas = CalculaTotalAnchoAreas(CShort(CBotonMateria.ANCHO + ANCHO_AJUSTE))
        Return total_ancho_areas

        '************** Fin manda a llamar a dibujar las areas ************************
    End Function

    ''' <summary>
    ''' Draws one horizontal button per entry of lpos_areas on panel2. The width follows one of
    ''' three rules: faculty "019", plans from 2013 on (or faculty "020"), or older plans. The
    ''' height is 30 scaled by 1.5, except for grade "L" outside faculty "019", which uses 1.0; for
    ''' example, 30 × 1.5 gives 45 px.
    ''' </summary>
    Private Sub DibujarAreasNormal()
        Dim boton As Button


        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)

        Dim pos_area As New POS_AREAS

        boton = New Button()
        Dim multiplica_altura_boton As Double = 1.5
        If (str_clave_grado = "L") AndAlso str_facultad <> "019" Then
            multiplica_altura_boton = 1.0
        End If

        For k As Short = 0 To lpos_areas.Count - 1
            pos_area = lpos_areas.Item(k)
            Dim punto As New Point()
            Dim tamanio As New Size()

            ' Faculty "019" always keeps the 1.5 multiplier, so every area here is one column wide
            ' and 30 × 1.5 − 15 = 30 px high. Area k is placed at x = column width × k + 15.
            If str_facultad = "019" Then
                'PUNTO COORDENADAS 
                punto = New System.Drawing.Point(((CBotonMateria.ANCHO + ANCHO_AJUSTE) * k) + 15, 5)
                tamanio = New System.Drawing.Size((CBotonMateria.ANCHO + ANCHO_AJUSTE), CInt((30 * multiplica_altura_boton) - 15))

            Else

                '************ Aqui se calcula un punto en la cual se va a dibujar - EN BASE A LA POSICION DE CADA AREA Y EL NUMERO DE MATERIAS POR ÁREA *************
                If CDbl(str_plan) >= 2013 Or str_facultad = "020" Then
                    '***** PARA PLANES NUEVOS *****
                    If pos_area.matxareas = 0 Then
                        ' Areas with no subjects get no button. The position of the next area
                        ' comes from its own posx_areas, so skipping one area does not shift the
                        ' others.
                        Continue For
                    End If

                    punto = New System.Drawing.Point(pos_area.posx_areas, 5)
                    tamanio = New System.Drawing.Size(((CBotonMateria.ANCHO + ANCHO_AJUSTE) * pos_area.matxareas), CInt(30 * multiplica_altura_boton))

                Else
                    '****** PARA PLANES ANTIGUOS *****

                    'A). CALCULO DEL TAMAÑO MÁXIMO EN LÍNEAS DE CONOCIMIENTO QUE REQUIERE EL DEPARTAMENTO

                    'Del DATATABLE SELECCIONA clave_departamento que ES NUMERICO, SIN REPETIR, de las filas en que la clave de área es igual al área que se está procesando, todo ello en un objeto que se conoce como IENUMERABLE
                    Dim clave_departamento As IEnumerable(Of Decimal) = (From row In dtMaterias Where row.Field(Of Decimal)("clave_area") = pos_area.area Select row.Field(Of Decimal)("clave_departamento")).Distinct

                    'tmax_x_dep es la suma de las líneas de conocimiento máximas de los departamentos del área
                    Dim tmax_x_dep As Integer = 0

                    ' Field(Of Decimal) requires clave_area and clave_departamento to be Decimal
                    ' columns. Each department comes from rows of this area, so the Compute filter
                    ' below always matches at least one row.
                    For Each dpto As Decimal In clave_departamento

                        tmax_x_dep += Convert.ToInt32(dtMaterias.Compute("MAX(linea_conocimiento)", String.Format("clave_departamento = {0} AND clave_area = {1}", dpto, pos_area.area)))

                    Next

                    punto = New System.Drawing.Point(pos_area.posx_areas, 5)
                    tamanio = New System.Drawing.Size(((CBotonMateria.ANCHO + ANCHO_AJUSTE) * tmax_x_dep), CInt(30 * multiplica_altura_boton))
                End If

            End If


            boton = Crea_Boton("area_" & pos_area.nombre, pos_area.nombre, punto, tamanio, 1, pos_area.color_fondo, pos_area.color_letra)

            ' Replaces the bold Verdana 8 font set by Crea_Boton with regular Arial 7 for the
            ' narrow one-column buttons of this faculty.
            If str_facultad = "019" Then
                boton.Font = New System.Drawing.Font("Arial", 7.0!)
            End If
            panel2.Controls.Add(boton)

        Next


    End Sub

    ''' <summary>
    ''' Lays out the areas side by side on panel2, with a fixed height of 30. Each area starts at 15
    ''' + column width × the sum of matxareas over all earlier areas. For example, with counts 3, 2
    ''' and 4 and a column of W, the areas start at 15, 15 + 3W and 15 + 5W.
    ''' </summary>
    Private Sub DibujarAreasPorMaximo()
        Dim pos_area As New POS_AREAS
        Dim boton As Button
        Dim matxareas_anteriores As Integer = 0
        For k As Short = 0 To lpos_areas.Count - 1
            pos_area = lpos_areas.Item(k)

            ' The running sum is updated before drawing, so area k only includes areas 0 to k − 1,
            ' and the first area starts at offset 0.
            If k > 0 Then
                Dim pos_area_anterior As POS_AREAS = lpos_areas.Item(k - 1)
                matxareas_anteriores += pos_area_anterior.matxareas
            End If

            ' Writes the form-level nombre field, so after the loop that field holds the name of
            ' the last area.
            nombre = pos_area.nombre
            boton = Crea_Boton("area_" & nombre, nombre, New System.Drawing.Size(((CBotonMateria.ANCHO + ANCHO_AJUSTE) * matxareas_anteriores) + 15, 5), New System.Drawing.Size(((CBotonMateria.ANCHO + ANCHO_AJUSTE) * pos_area.matxareas), 30), 1, pos_area.color_fondo, pos_area.color_letra)

            panel2.Controls.Add(boton)

        Next

    End Sub

    ''' <summary>
    ''' Stacks the area names as vertical labels on the form itself, not on panel2. The stack grows
    ''' downward and wraps to a new column 23 px to the right when it nears the bottom of the form.
    ''' The first area's posx_areas is used as the starting y, not as an x.
    ''' </summary>
    Private Sub DibujarAreasPorIntercambioNiveles()
        '/*********************** Para draw areas  *************************/

        Dim nombre_area As String = ""
        Dim lbl_vertical As label_vertical.VerticalLabel

        Dim altura_label_vertical As Short = 0
        Dim posy_areas As Short = 0
        Dim posx_areas As Short = 0

        Dim pos_area As New POS_AREAS

        For k As Short = 0 To lpos_areas.Count - 1
            pos_area = lpos_areas.Item(k)
            nombre_area = pos_area.nombre

            If posy_areas = 0 Then
                posy_areas = CShort(pos_area.posx_areas + 5)
                ' With fewer than five areas the first column is moved 22 px further right (x = 35
                ' instead of 13), to go with the larger 11-point font used below.
                posx_areas = CShort(13 + IIf(lpos_areas.Count < 5, 22, 0))
            Else
                ' altura_label_vertical still holds the previous label's height at this point,
                ' because the new height is only computed on the next line. Each label therefore
                ' starts 5 px below the one before it.
                posy_areas = CShort(posy_areas + (altura_label_vertical + 5))
            End If

            altura_label_vertical = Ajusta_TamanioxLetras(CShort(nombre_area.Length), CShort(lpos_areas.Count))

            ' The wrap limit is the form height minus 250. For example, on a 700 px form a label
            ' that would start below y = 450 moves to a new column at y = 20.
            If posy_areas > Me.Height - 50 - 200 Then
                posx_areas = CShort(posx_areas + 23)
                posy_areas = 20

            End If

            lbl_vertical = Crea_Label_Vertical("area_" & nombre_area, nombre_area, New System.Drawing.Size(posx_areas, posy_areas), New System.Drawing.Size(15, altura_label_vertical), 1, pos_area.color_letra, pos_area.color_letra)
            lbl_vertical.Font = New System.Drawing.Font("Arial", If(lpos_areas.Count < 5, 11.0!, 9.0!))

            Me.Controls.Add(lbl_vertical)
        Next
    End Sub

    ''' <summary>
    ''' Multiplies the column width by the total from CalcularMaximaLineaConocimiento, and returns 0
    ''' when that total is 0 or negative. For example, a 100 px column and 7 lines give 700. A
    ''' product above 32767 makes CShort throw OverflowException.
    ''' </summary>
    Private Function CalculaTotalAnchoAreas(ByVal totalAnchoBoton As Short) As Short

        Dim total_ancho_areas As Short = 0

        Dim total_max_linea_conocimiento As Short = 0

        total_max_linea_conocimiento = CalcularMaximaLineaConocimiento()


        If total_max_linea_conocimiento > 0 Then
            total_ancho_areas = CShort(totalAnchoBoton * total_max_linea_conocimiento)
        End If


        Return total_ancho_areas

    End Function

    ''' <summary>
    ''' Has no As clause, so it returns an Object holding the Short total, which the caller converts
    ''' implicitly. For new plans and the listed faculties the result is the single largest
    ''' knowledge line in Tables(1). Otherwise it is the sum of the per-department maxima.
    ''' </summary>
    Private Function CalcularMaximaLineaConocimiento()
        Dim total_max_linea_conocimiento As Short = 0

        Dim dtMaterias As DataTable = DS_datosAlumno.Tables(1)

        If CDbl(str_plan) >= 2013 Or {"010", "020", "081", "092"}.Contains(str_facultad) Then

            total_max_linea_conocimiento = Convert.ToInt32(dtMaterias.Compute("MAX(linea_conocimiento)", String.Empty))

        Else

            Dim clave_departamento As IEnumerable(Of Decimal) = _
                (From row In dtMaterias Select row.Field(Of Decimal)("clave_departamento")).Distinct

            ' The last department produced by Distinct is included only when nivelServicioSocial
            ' is 20. For example, departments with maxima 4, 3 and 1 give 8 when
            ' nivelServicioSocial is 20 and 7 otherwise, because i then runs only from 0 to 1.
            For i As Integer = 0 To clave_departamento.Count() - If(nivelServicioSocial <> 20, 2, 1) Step 1
                Dim departamento As Decimal = clave_departamento.ElementAtOrDefault(i)
                total_max_linea_conocimiento += Convert.ToInt32(dtMaterias.Compute("MAX(linea_conocimiento)", _
                                                                       String.Format("clave_departamento = {0}", departamento)))

            Next

        End If


        Return total_max_linea_conocimiento
    End Function


    ''' <summary>
    ''' When the area order list is empty or Nothing, the method places one button per department in
    ''' the order given by Regresa_Orden_Departamentos. It puts a "COMPONENTES" banner above them
    ''' and returns the banner's width. The banner's start is reported through pos_ini and its width
    ''' and height through pos_fin.
    ''' </summary>
    Private Function Dibuja_Areas_Departamentos_Nueva(ByVal carrera As CARRERAS, _
                                                                    ByRef pos_ini As Point, ByRef pos_fin As Point) As Short
        Dim boton_area As Button = Nothing
        Dim boton_dep As Button = Nothing
        Dim largo_de_dpto As Short = 1

        Dim ancho_total_area As Short = 0

        Dim lorden_departamento As ArrayList = Regresa_Orden_Departamentos()
        Dim lorden_areas As ArrayList = Regresa_Orden_Areas()

        ' DS_datosAlumno.Tables(3) must have at least one row; its pos_dibuja_materia_x gives the
        ' x at which the headers start.
        Dim posx_dibuja_materia As Short = CShort(DS_datosAlumno.Tables(3).Rows(0).Item("pos_dibuja_materia_x"))
        Dim posy_cabecera As Short = 34

        If lorden_areas IsNot Nothing AndAlso lorden_areas.Count > 0 Then

        Else

            Dim lnum_materias_x_dep As ArrayList = Nothing
            Dim pos_ini_draw_area As Short = posx_dibuja_materia


            lnum_materias_x_dep = Crea_lnum_MateriasxDepartamentos() 'Crea Lista de departamentos


            ' When there is no department order, no department buttons are drawn,
            ' posx_dibuja_materia does not move, and the banner below ends up 0 wide.
            If Not lorden_departamento Is Nothing Then
                If lorden_departamento.Count > 0 Then
                    Dim max_num_mat_x_dep As Short = 0
                    Dim num_materias As Short = 1

                    Dim tmax_x_dep As Short = 0

                    For j As Short = 0 To lorden_departamento.Count - 1

                        ' The button width below is computed from tmax_x_dep as it stands after
                        ' this call, not from the returned max_num_mat_x_dep.
                        max_num_mat_x_dep = Regresar_Num_Maximo_MateriasxDepartamento(lnum_materias_x_dep, lorden_departamento.Item(j), tmax_x_dep)


                        boton_dep = New Button()

                        boton_dep.Text = Regresa_Nombre_Departamento(lorden_departamento.Item(j))

                        boton_dep.Location = New Point(posx_dibuja_materia, posy_cabecera)
                        ' For example, a department whose busiest level has 3 subjects gets a
                        ' button three columns wide. The next department starts right where this
                        ' one ends.
                        boton_dep.Width = tmax_x_dep * (CBotonMateria.ANCHO + ANCHO_AJUSTE)
                        boton_dep.Name = boton_dep.Text
                        boton_dep.FlatStyle = FlatStyle.Standard
                        boton_dep.BackColor = Color.FromArgb(255, 255, 255)
                        boton_dep.ForeColor = Color.FromArgb(102, 102, 102)
                        panel2.Controls.Add(boton_dep)
                        boton_dep.Show()


                        'ACTUALIZAR POSX_DIBUJA_MATERIA
                        posx_dibuja_materia += boton_dep.Width
                    Next
                End If
            End If

            boton_area = New Button()

            boton_area.Text = "COMPONENTES"

            boton_area.Location = New Point(pos_ini_draw_area, 2)
            ' The banner spans exactly the department buttons. For example, starting at 200 with
            ' departments 300 and 200 px wide gives a banner at x = 200 that is 500 px wide.
            boton_area.Width = posx_dibuja_materia - pos_ini_draw_area
            boton_area.Height = posy_cabecera - 2
            boton_area.Name = boton_area.Text

            boton_area.Font = New System.Drawing.Font("Verdana", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(1, Byte), True)

            boton_area.FlatStyle = FlatStyle.Standard
            boton_area.BackColor = Color.FromArgb(255, 255, 255)
            boton_area.ForeColor = Color.FromArgb(102, 102, 102)
            panel2.Controls.Add(boton_area)
            boton_area.Show()

            pos_ini.X = pos_ini_draw_area
            pos_ini.Y = 2

            ' pos_fin receives the banner's width and height (500 and 32 in the example above),
            ' not its bottom-right corner. The corner is pos_ini plus pos_fin.
            pos_fin.X = posx_dibuja_materia - pos_ini_draw_area
            pos_fin.Y = posy_cabecera - 2

        End If


        ' Repaints the form so the new header buttons show before the width is returned.
        Refresh()

        Return boton_area.Width

    End Function

End Class
