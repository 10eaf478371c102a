' Builds the Windows Forms button that shows one course in a curriculum grid and chooses its
' background bitmap. A CBotonMateria holds a course's data and grid cell. Crea_Boton_Materia reads
' these from a course object, then creates, places, sizes and labels a new Button, works out the
' drawing category, and hands off to Asigna_Imagen_Boton, which calls the helper for the course
' state. Most helpers branch on faculty code, category string and long level, and load resource
' bitmaps either by property or by a name built at run time. Text comparison makes every = and
' Select Case string test here case-insensitive, while Dictionary.ContainsKey keeps its own
' case-sensitive comparer.
Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing
Imports Compartida.ForAll

''' <summary>
''' Inherits Button, but the control that gets drawn is a separate Button created in
''' Crea_Boton_Materia and kept in bt_Boton. This class sets none of the inherited control's own
''' properties, so an instance works as the data holder for one course plus a handle to its visible
''' button.
''' </summary>
Friend Class CBotonMateria
    Inherits Windows.Forms.Button

    Private int_Area As Int16 'Area al que pertenece la materia
    Private int_Nivel As Int16 'Nivel al que pertenece la materia
    Private str_Nombre As String 'Nombre de la materia
    Private int_Horas As Int16 'Horas de la materia
    Private int_Creditos As Int16 'Créditos que vale cursar la materia
    ''' <summary>
    ''' Pixel origin of the grid. Crea_Boton_Materia adds the cell offset to it, so buttons only
    ''' line up when the courses of one grid share the same origin.
    ''' </summary>
    Private pt_Pos As Point
    ''' <summary>
    ''' Button stored by the last successful Crea_Boton_Materia call on this course, or set directly
    ''' through Agrega_Botones. It stays Nothing until one of these runs, and Regresa_Boton returns
    ''' it as it is.
    ''' </summary>
    Private bt_Boton As Windows.Forms.Button
    Private pt_Coord As Point 'Punto que nos indica el renglon y columna en la que se encuentra ubicada el boton
    ''' <summary>
    ''' Course key. Its decimal text becomes the Name of the generated button, e.g. key 507 gives
    ''' Name "507".
    ''' </summary>
    Private int_clave As Integer
    ''' <summary>
    ''' Course state that Asigna_Imagen_Boton switches on to choose the image family. Change it
    ''' through Asigna_EdoMateria before the course is drawn again.
    ''' </summary>
    Private edo_materia As EDOMATERIAS
    ''' <summary>
    ''' Course type from which Crea_Boton_Materia derives the drawing category. That method
    ''' overwrites it with ELECTIVA_LIBRE when the course sits on a long level.
    ''' </summary>
    Private int_tipo As TIPOMATERIAS
    ''' <summary>
    ''' Type code as stored in the database, kept apart from int_tipo. Nothing in the drawing code
    ''' reads it; it is only stored and handed back through its accessors.
    ''' </summary>
    Private tipo_materia_bd As Int16
    ''' <summary>
    ''' Grade key of the course. RegresaIMagenEdoMateriaOriginal_L and
    ''' Regresa_Imagen_MostrarxEdoMateria_N read this field instead of a parameter, so their result
    ''' depends on the instance they run on.
    ''' </summary>
    Private str_clave_grado As String
    ''' <summary>
    ''' Extra pixels added to the base width ANCHO, both in the button size and in the horizontal
    ''' step between columns. Crea_Boton_Materia reads it from the instance the method is called on
    ''' (Me), not from its Materia argument.
    ''' </summary>
    Private ANCHO_POSGRADO As Integer
    ''' <summary>
    ''' Extra pixels added to the base height of 74, both in the size and in the vertical step
    ''' between rows. Like ANCHO_POSGRADO, it is read from Me, not from Materia.
    ''' </summary>
    Private ALTO_POSGRADO As Integer
    ''' <summary>
    ''' Written by the full constructor. No drawing step in this class reads it.
    ''' </summary>
    Public str_clave_materia_revalidada As String

    ''' <summary>
    ''' Drawing category kept through Asigna_/Regresa_Tipo_Materia_Dibujo. Crea_Boton_Materia has a
    ''' ByRef parameter with the same name that hides this field, so the category computed there
    ''' goes back to the caller's variable and never into this field.
    ''' </summary>
    Private tipo_materia_dibujo As String
    Private int_departamento As System.Int16 'Departameto al que pertecene la materia

    ''' <summary>
    ''' Preinscription flag. Only the PRE_INSCRITA images use it: the value 1 picks the PI_ bitmaps
    ''' and any other value picks the PINO_ ones. Crea_Boton_Materia overwrites it on the calling
    ''' instance before drawing.
    ''' </summary>
    Private esta_preinscrita_autorizada_tmp As Int16
    ''' <summary>
    ''' Inscription state stored per course and exposed through accessors. Crea_Boton_Materia does
    ''' not read it; it receives the states to draw with as parameters.
    ''' </summary>
    Private obj_edo_inscripcion As EDO_INSCRIPCION
    Friend Const ANCHO As Int16 = 118 'Ancho con el que se dibuja el boton en la pantalla

    ''' <summary>
    ''' Regularization data set only by the full constructor and exposed through read accessors; the
    ''' drawing code does not use it.
    ''' </summary>
    Private aplica_regularizacion As Boolean
    Private regularizacionxmateria As Int16

    ''' <summary>
    ''' Elective kind, stored and exposed through Regresa_/Asigna_Tipo_Electiva_libre. No image
    ''' choice in this class depends on it.
    ''' </summary>
    Private obj_tipo_electiva_libre As ELECTIVA_LIBRE

    ''' <summary>
    ''' Short constructor that sets only the preinscription flag. Every other field keeps its
    ''' default, so ANCHO_POSGRADO and ALTO_POSGRADO stay 0, and a button drawn through such an
    ''' instance by Crea_Boton_Materia gets the base 118 by 74 size.
    ''' </summary>
    Friend Sub New(ByVal esta_preinscrita_autorizada1 As Int16)
        Me.esta_preinscrita_autorizada_tmp = esta_preinscrita_autorizada1
    End Sub

    ''' <summary>
    ''' Full constructor that copies each argument into its field with no validation. A Nothing name
    ''' or negative hours are stored as given; a Nothing name only fails later, when the label is
    ''' built. The height offset alto_pos comes before the width offset ancho_pos, so swapping them
    ''' at a call site swaps the two size offsets.
    ''' </summary>
    Friend Sub New(ByVal int_Area1 As Int16, _
                   ByVal int_Nivel1 As Int16, _
                   ByVal str_Nombre1 As String, _
                   ByVal int_Horas1 As Int16, _
                   ByVal int_Creditos1 As Int16, _
                   ByVal int_clave1 As Integer, _
                   ByVal int_tipo1 As TIPOMATERIAS, _
                   ByVal int_x As Int16, _
                   ByVal int_y As Int16, _
                   ByVal int_num_col As Int16, _
                   ByVal int_num_ren As Int16, _
                   ByVal edo As EDOMATERIAS, _
                   ByVal int_tipo_materia_bd As Int16, _
                   ByVal clave_grado As String, _
                   ByVal alto_pos As Integer, _
                   ByVal ancho_pos As Integer, _
                   ByVal clave_materia_revalidada As String, _
                   ByVal tipo_materia_dibujo1 As String, _
                   ByVal esta_preinscrita_autorizada_tmp1 As Int16, _
                   ByVal obj_edo_inscripcion1 As EDO_INSCRIPCION, _
                   ByVal int_departamento1 As Int16, _
                   ByVal tipo_electiva_libre As ELECTIVA_LIBRE, _
                   ByVal aplica_regularizacion1 As Boolean, _
                   ByVal regularizacionxmateria1 As Int16)

        Me.int_departamento = int_departamento1
        Me.int_Area = int_Area1
        Me.int_Nivel = int_Nivel1
        Me.str_Nombre = str_Nombre1
        Me.int_Horas = int_Horas1
        Me.int_Creditos = int_Creditos1
        Me.int_clave = int_clave1

        ' int_x and int_y give the pixel origin. The cell goes into pt_Coord with X as the column
        ' and Y as the row, and those are the factors the placement formula in Crea_Boton_Materia
        ' multiplies.
        Me.pt_Pos.X = int_x
        Me.pt_Pos.Y = int_y
        Me.pt_Coord.X = int_num_col
        Me.pt_Coord.Y = int_num_ren
        Me.edo_materia = edo
        Me.int_tipo = int_tipo1
        Me.tipo_materia_bd = int_tipo_materia_bd
        Me.str_clave_grado = clave_grado
        Me.str_clave_materia_revalidada = clave_materia_revalidada
        Me.ANCHO_POSGRADO = ancho_pos
        Me.ALTO_POSGRADO = alto_pos
        Me.tipo_materia_dibujo = tipo_materia_dibujo1
        Me.esta_preinscrita_autorizada_tmp = esta_preinscrita_autorizada_tmp1
        Me.obj_edo_inscripcion = obj_edo_inscripcion1

        Me.obj_tipo_electiva_libre = tipo_electiva_libre

        Me.aplica_regularizacion = aplica_regularizacion1
        Me.regularizacionxmateria = regularizacionxmateria1
    End Sub

    'Sub para Dibujar los Botones de las materias en la grid
    Public Function Crea_Boton_Materia(ByVal Materia As CBotonMateria, _
                                       ByVal str_dir As String, _
                                       ByRef tipo_materia_dibujo As String, _
                                       ByRef bt_Boton As Windows.Forms.Button, _
                                       ByVal habilita_materia As Boolean, _
                                       ByVal clave_grado As String, _
                                       ByVal bandera_preinscritas_autorizadas As Int16, _
                                       ByVal esta_preinscrita_autorizada_tmp1 As Int16, _
                                       ByVal bandera_periodo_preinscripcion As TIPO_PERIODO_PREINSCRIPCION, _
                                       ByVal obj_estado_inscripcion_vigente As EDO_INSCRIPCION, _
                                       ByVal obj_estado_inscripcion_insertada As EDO_INSCRIPCION, _
                                       ByVal facultad As String, _
                                       ByVal area As Int16, _
                                       ByVal lniveles As ArrayList, _
                                       ByVal separacion_y As Int16, _
                                       ByVal intercambia_niveles As Boolean, _
                                       ByVal edoMateriaOriginal As EDOMATERIAS) As Boolean


        ' Returns True only after the button has been built, labelled and given its image. Each of
        ' the two phases has its own Try, and an exception in either returns False without storing
        ' the button on Materia. Because bt_Boton is ByRef, after a failure the caller may still
        ' hold a partly configured button.
        Dim str_nombre_materia As String = ""
        Dim str_nombre_materiaAux As String = ""
        Dim obj_edoinscripcion_dibujo As EDO_INSCRIPCION = EDO_INSCRIPCION.EN_NINGUNO
        ' Drives three choices below: whether the type is rewritten to ELECTIVA_LIBRE, whether the
        ' helpers pick _C bitmaps for listed codes, and whether they pick the long-level generic
        ' bitmaps.
        Dim nivel_largo As Boolean = False
        Try

            ' An inserted inscription state takes precedence over the current one; the current
            ' state is used only when the inserted one is EN_NINGUNO. E.g. inserted CALIFICADA
            ' with current EN_CALIFICACION draws with CALIFICADA.
            If obj_estado_inscripcion_insertada <> EDO_INSCRIPCION.EN_NINGUNO Then
                obj_edoinscripcion_dibujo = obj_estado_inscripcion_insertada
            Else
                obj_edoinscripcion_dibujo = obj_estado_inscripcion_vigente
            End If

            ' Stored on Me, and the field set here, not the parameter, is what Asigna_Imagen_Boton
            ' receives further down.
            Me.esta_preinscrita_autorizada_tmp = esta_preinscrita_autorizada_tmp1

            ' A new Button on every call. This method does not reuse the button Materia held
            ' before and does not remove it from any container.
            bt_Boton = New Windows.Forms.Button

            ' Keys "M" and "D" (and, under text comparison, "m" and "d") get the 7.5 point font,
            ' text at the bottom left and 13 pixels of bottom padding. "L" and every other key get
            ' the same smaller middle-left layout; the two remaining branches set identical
            ' values.
            If clave_grado = "M" OrElse clave_grado = "D" Then
                bt_Boton.TextAlign = System.Drawing.ContentAlignment.BottomLeft
                bt_Boton.Font = New Font("Verdana", 7.5, FontStyle.Bold, GraphicsUnit.Point, 1, True)
                bt_Boton.Padding = New Padding(3, 3, 1, 13)

            ElseIf clave_grado = "L" Then
                bt_Boton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                bt_Boton.Font = New Font("Verdana", 6.5, FontStyle.Bold, GraphicsUnit.Point, 1, True)
                bt_Boton.Padding = New Padding(3, 3, 1, 3)
            Else
                bt_Boton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                bt_Boton.Font = New Font("Verdana", 6.5, FontStyle.Bold, GraphicsUnit.Point, 1, True)
                bt_Boton.Padding = New Padding(3, 3, 1, 3)
            End If

            bt_Boton.FlatStyle = FlatStyle.Standard

            ' X = pt_Pos.X + (118 + ANCHO_POSGRADO) * column and Y = pt_Pos.Y + (74 +
            ' ALTO_POSGRADO + separacion_y - 1) * row. When intercambia_niveles is True, row and
            ' column swap axes. Example with origin (10, 20), offsets 0, separacion_y 5, column 2,
            ' row 3: the normal layout gives (246, 254) and the swapped one gives (364, 176).
            If intercambia_niveles = True Then
                bt_Boton.Location = New System.Drawing.Point(Materia.pt_Pos.X + (ANCHO + ANCHO_POSGRADO) * Materia.pt_Coord.Y, _
                                                         Materia.pt_Pos.Y + (74 + ALTO_POSGRADO + separacion_y - 1) * Materia.pt_Coord.X)
            Else
                bt_Boton.Location = New System.Drawing.Point(Materia.pt_Pos.X + (ANCHO + ANCHO_POSGRADO) * Materia.pt_Coord.X, _
                                                         Materia.pt_Pos.Y + (74 + ALTO_POSGRADO + separacion_y - 1) * Materia.pt_Coord.Y)
            End If

            bt_Boton.Name = Materia.int_clave.ToString
            ' The size uses the same width and height terms as the placement steps. Adjacent
            ' columns therefore touch, rows are separated by separacion_y - 1 pixels, and a
            ' separacion_y of 0 overlaps rows by one pixel.
            bt_Boton.Size = New System.Drawing.Size(ANCHO + ANCHO_POSGRADO, 74 + ALTO_POSGRADO)
            bt_Boton.TabIndex = 0

            ' The label is the wrapped name, a line break, then hours and credits separated by
            ' three spaces; e.g. 4 hours and 8 credits end the text with "4   8". A Nothing name
            ' throws inside Ajusta_Texto_Materia and makes this method return False.
            bt_Boton.Text = (Ajusta_Texto_Materia(Materia.str_Nombre) + vbCrLf + Materia.int_Horas.ToString + "   " + Materia.int_Creditos.ToString)

            bt_Boton.UseVisualStyleBackColor = True
            ' TextImageRelation governs only the Image property; the course bitmap is set later as
            ' BackgroundImage, so it does not move the text.
            bt_Boton.TextImageRelation = TextImageRelation.TextBeforeImage

        Catch ex As Exception
            ' A failure during layout or labelling skips image selection completely and leaves
            ' Materia.bt_Boton unchanged.
            Return False
        End Try

        Try
            ' Long-level detection uses Materia's level, the same one the image step below
            ' receives through Materia.Regresa_Nivel. A Nothing or empty lniveles gives False,
            ' so the course is drawn as a normal level.
            nivel_largo = Es_Nivel_Largo(Materia.int_Nivel, lniveles)
            ' A course on a long level is drawn as ELECTIVA_LIBRE, and the type stays overwritten
            ' on Materia itself, so Regresa_TipoMateria reports ELECTIVA_LIBRE afterwards. The
            ' incoming category string is left as the caller passed it.
            If nivel_largo Then
                Materia.int_tipo = TIPOMATERIAS.ELECTIVA_LIBRE
            Else

                ' Obligatory types and CONVALIDADA become "Común", optional types become
                ' "Optativa", and ELECTIVA_LIBRE or any other type keeps the caller's category.
                ' The enum is converted to Int16 for both checks; e.g. a type whose value is 60
                ' draws as "Común" and one whose value is 20 draws as "Optativa".
                If Es_Obligatoria(Materia.int_tipo) = True Or Materia.int_tipo = TIPOMATERIAS.CONVALIDADA Then
                    If Materia.int_tipo <> TIPOMATERIAS.ELECTIVA_LIBRE Then
                        tipo_materia_dibujo = "Común"
                    End If

                ElseIf Es_Optativa(Materia.int_tipo) Then
                    tipo_materia_dibujo = "Optativa"
                ElseIf Materia.int_tipo = TIPOMATERIAS.ELECTIVA_LIBRE Then
                    tipo_materia_dibujo = tipo_materia_dibujo

                End If
            End If

            ' The category travels as the carrera argument, so the helpers see "Común", "Optativa"
            ' or whatever the caller passed, such as "003". The Int16 area is converted to
            ' AREAS_ESTOMA on this call, and the level comes from Materia, the same value checked
            ' against the long-level list.
            Asigna_Imagen_Boton(bt_Boton, _
                                tipo_materia_dibujo, _
                                Materia.edo_materia, _
                                Materia.Regresa_Nivel, _
                                clave_grado, _
                                esta_preinscrita_autorizada_tmp, _
                                obj_edoinscripcion_dibujo, _
                                facultad, _
                                area, _
                                nivel_largo, _
                                edoMateriaOriginal)
        Catch ex As Exception
            ' An exception during category or image selection also ends here, e.g. a list element
            ' that cannot be compared with a number. By then the button has its layout and text,
            ' but Materia does not receive it.
            Return False
        End Try

        ' Reached only when both phases succeed. Regresa_Boton on that course then returns this
        ' same Button.
        Materia.bt_Boton = bt_Boton
        Return True

    End Function


    ''' <summary>
    ''' Wraps a course name into at most three lines. Names of 15 characters or fewer come back
    ''' unchanged. Longer names break at the first space found at index 10 or later, and the
    ''' remainder keeps that space at its start. Example: "Anatomia Dental Humana" (22 characters)
    ''' breaks at the space at index 15, giving "Anatomia Dental" and then " Humana".
    ''' </summary>
    Private Function Ajusta_Texto_Materia(ByVal nombre As String) As String
        Dim nombre1, nombre2 As String
        Dim pos, pos2 As Integer

        nombre1 = ""
        nombre2 = ""

        If nombre.Length > 15 Then
            ' IndexOf returns -1 when no space occurs at index 10 or later. The name then comes
            ' back unchanged, however long it is.
            pos = nombre.IndexOf(" "c, 10)
            pos2 = 0

            If pos <> -1 Then
                nombre1 = nombre.Substring(0, pos)

                ' The length tested includes the remainder's leading space, and pos2 is searched
                ' from index 10 of the remainder. Example "Fundamentos de Microbiologia Oral
                ' Aplicada": pos = 11, the remainder " de Microbiologia Oral Aplicada" has 31
                ' characters, pos2 = 17, so the three lines are "Fundamentos", " de Microbiologia"
                ' and " Oral Aplicada".
                If nombre.Substring(pos).Length > 15 Then
                    pos2 = nombre.Substring(pos).IndexOf(" "c, 10)

                    If pos2 <> -1 Then
                        nombre2 = nombre.Substring(pos).Substring(0, pos2)
                    End If
                End If

                If nombre2 <> "" Then
                    ' pos + pos2 turns the remainder's index back into an index in the full name.
                    ' The third line keeps its leading space and is not wrapped again, however
                    ' long it is.
                    nombre = nombre1 + vbCrLf + nombre2 + vbCrLf + nombre.Substring(pos + pos2)
                Else
                    ' Two-line result. It is reached both when the remainder has 15 characters or
                    ' fewer and when a longer remainder has no space at index 10 or later; in the
                    ' second case the whole long remainder becomes line two.
                    nombre = nombre1 + vbCrLf + nombre.Substring(pos)
                End If
            End If
        End If

        Return nombre
    End Function

    ''' <summary>
    ''' Replaces the stored button directly, without going through Crea_Boton_Materia. Regresa_Boton
    ''' returns whichever route set it last.
    ''' </summary>
    Public Sub Agrega_Botones(ByVal boton As Windows.Forms.Button)
        bt_Boton = boton
    End Sub

    Public Function Regresa_Boton() As Windows.Forms.Button
        Return bt_Boton
    End Function

    Public Function Regresa_EdoMateria() As EDOMATERIAS
        Return (Me.edo_materia)
    End Function

    ''' <summary>
    ''' Changes only the stored state. A button already drawn keeps its old image until the image is
    ''' assigned again, e.g. by a new Crea_Boton_Materia call.
    ''' </summary>
    Public Sub Asigna_EdoMateria(ByVal edo As EDOMATERIAS)
        Me.edo_materia = edo
    End Sub

    ''' <summary>
    ''' After Crea_Boton_Materia has drawn the course on a long level, this returns ELECTIVA_LIBRE,
    ''' whatever type the constructor received.
    ''' </summary>
    Public Function Regresa_TipoMateria() As TIPOMATERIAS
        Return (Me.int_tipo)
    End Function

    Public Function Regresa_Tipo_Materia_Base_Datos() As Int16
        Return (Me.tipo_materia_bd)
    End Function

    Public Sub Asigna_tipo_materia_bd(ByVal val As Int16)
        Me.tipo_materia_bd = val
    End Sub

    Public Function Regresa_Nivel() As Int16
        Return (Me.int_Nivel)
    End Function

    Public Function Regresa_Area() As Int16
        Return (Me.int_Area)
    End Function

    Public Function Regresa_Departamento() As Int16
        Return (Me.int_departamento)
    End Function

    ''' <summary>
    ''' Sets only the stored field. Crea_Boton_Materia works from its own ByRef argument of the same
    ''' name and never reads this field.
    ''' </summary>
    Public Sub Asigna_Tipo_Materia_Dibujo(ByVal tipo_materia_dibujo1 As String)
        Me.tipo_materia_dibujo = tipo_materia_dibujo1
    End Sub

    Public Function Regresa_Tipo_Materia_Dibujo() As String
        Return Me.tipo_materia_dibujo
    End Function

    ''' <summary>
    ''' Crea_Boton_Materia overwrites the flag of the instance it runs on from its own argument
    ''' before drawing. A value set here therefore does not reach a drawing made through that
    ''' instance.
    ''' </summary>
    Public Sub Asigna_Preinscrita_Autorizada(ByVal esta_preinscrita_autorizada1 As Int16)
        Me.esta_preinscrita_autorizada_tmp = esta_preinscrita_autorizada1
    End Sub

    Public Sub Asigna_Edo_Inscripcion(ByVal obj_edo_inscripcion1 As EDO_INSCRIPCION)
        Me.obj_edo_inscripcion = obj_edo_inscripcion1
    End Sub

    Public Function Regresa_Edo_Inscripcion() As EDO_INSCRIPCION
        Return Me.obj_edo_inscripcion
    End Function

    Public Function Regresa_Aplica_Regularizacion() As Boolean
        Return Me.aplica_regularizacion
    End Function

    Public Function Regresa_RegularizacionxMateria() As Int16
        Return Me.regularizacionxmateria
    End Function

    Public Function Regresa_Tipo_Electiva_Libre() As ELECTIVA_LIBRE
        Return Me.obj_tipo_electiva_libre
    End Function

    Public Sub Asigna_Tipo_Electiva_libre(ByVal tipo_electiva_libre As ELECTIVA_LIBRE)
        Me.obj_tipo_electiva_libre = tipo_electiva_libre
    End Sub

#Region "FORMATO DE IMAGENES DE MATERIAS"

    ''' <summary>
    ''' Calls the helper for the course state, then stretches the bitmap, greys the text and
    ''' repaints. States with no Case, such as SIGUIENTE, leave the background as it was; for a
    ''' button fresh from Crea_Boton_Materia that means no background image. Only PRE_INSCRITA uses
    ''' the preinscription flag, and only AUTORIZADA uses edoMateriaOriginal.
    ''' </summary>
    Public Sub Asigna_Imagen_Boton(ByRef bt_boton As Button, _
                                   ByVal carrera As String, _
                                   ByVal edo_materia As EDOMATERIAS, _
                                   ByVal nivel As Int16, _
                                   ByVal str_clave_grado As String, _
                                   ByVal esta_preinscrita_autorizada_tmp As Int16, _
                                   ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                   ByVal facultad As String, _
                                   ByVal area As AREAS_ESTOMA, _
                                   ByVal nivel_largo As Boolean, _
                                   ByVal edoMateriaOriginal As EDOMATERIAS)
        Select Case edo_materia
            'AP1 = 1
            'AP2 = 2
            'AP3 = 3

            'CUR = 6
            'PRE = 12

            'REP = 4
            'REV = 13

            'SDE = 5

            'NOB = 9
            'NOP = 8

            'SIG = 0
            Case EDOMATERIAS.APROBADA_1
                Me.Regresa_Imagen_MostrarxEdoMateria_AP1(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.APROBADA_2
                Me.Regresa_Imagen_MostrarxEdoMateria_AP2(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.APROBADA_3
                Me.Regresa_Imagen_MostrarxEdoMateria_AP3(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.CURSANDO
                Me.Regresa_Imagen_MostrarxEdoMateria_CUR(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.REPROBADA
                Me.Regresa_Imagen_MostrarxEdoMateria_REP(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.SIN_DEFINIR
                Me.Regresa_Imagen_MostrarxEdoMateria_SDE(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.NO_OBLIGATORIA
                Me.Regresa_Imagen_MostrarxEdoMateria_NOB(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.NO_OPTATIVA
                Me.Regresa_Imagen_MostrarxEdoMateria_NOP(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)

            Case EDOMATERIAS.RECURSAR
                Me.Regresa_Imagen_MostrarxEdoMateria_RC2(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)

            Case EDOMATERIAS.PRE_INSCRITA
                Me.Regresa_Imagen_MostrarxEdoMateria_PRE(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, esta_preinscrita_autorizada_tmp, nivel_largo)
            Case EDOMATERIAS.REV_CUR
                Me.Regresa_Imagen_MostrarxEdoMateria_REV_CUR(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo)
            Case EDOMATERIAS.AUTORIZADA
                Me.Regresa_Imagen_MostrarxEdoMateria_AUT(bt_boton, nivel, obj_estado_inscripcion, carrera, facultad, area, str_clave_grado, nivel_largo, edoMateriaOriginal)
        End Select

        ' Runs for every state, including those with no Case, so all course buttons share the
        ' stretched layout and grey text. Refresh repaints the button at once instead of waiting
        ' for the next paint cycle.
        bt_boton.BackgroundImageLayout = ImageLayout.Stretch
        bt_boton.ForeColor = Color.Gray
        bt_boton.Refresh()
    End Sub

    ''' <summary>
    ''' Decision tree shared by most state helpers. Faculty "015" with one of the six listed codes
    ''' loads a resource by a built name: prefix A2_, the code, and "_C" on long levels, so "002" on
    ''' a long level loads "A2_002_C". Faculty "011" chooses by area, and anything else falls to the
    ''' generic bitmaps. ResourceManager.GetObject returns Nothing for a name it cannot find, which
    ''' leaves the button without a background.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_AP2(ByRef bt_Boton As Button, _
                                                        ByVal nivel As Int16, _
                                                        ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                        ByVal carrera As String, _
                                                        ByVal facultad As String, _
                                                        ByVal area As AREAS_ESTOMA, _
                                                        ByVal str_clave_grado As String, _
                                                        ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "A2_001")
        bloques_carreras.Add("002", "A2_002")
        bloques_carreras.Add("003", "A2_003")
        bloques_carreras.Add("004", "A2_004")
        bloques_carreras.Add("020", "A2_020")
        bloques_carreras.Add("021", "A2_021")

        ' A "015" course whose category is "Común" or "Optativa" is not a key here. It skips this
        ' branch and, since "015" is not "011", lands in the generic bitmaps below.
        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            ' Faculty "011" ignores both the category and the long-level flag and chooses only by
            ' area.
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_AP2(area)
            Else
                ' Generic choice in order: "Común" first, then a long level on any grade key other
                ' than "L" gives A2_001_C, and anything else gives the optional bitmap. A
                ' long-level "Común" course therefore still gets the plain Común bitmap.
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.A2_Común

                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.A2_001_C ' Nivel Largo
                Else
                    bt_Boton.BackgroundImage = My.Resources.A2_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same tree as the APROBADA_2 helper with A1_ names, e.g. faculty "015", category "021",
    ''' normal level loads "A1_021".
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_AP1(ByRef bt_Boton As Button, _
                                                       ByVal nivel As Int16, _
                                                       ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                       ByVal carrera As String, _
                                                       ByVal facultad As String, _
                                                       ByVal area As AREAS_ESTOMA, _
                                                       ByVal str_clave_grado As String, _
                                                       ByVal nivel_largo As Boolean)
        Dim bloques_carreras As New Dictionary(Of String, String)

        bloques_carreras.Add("001", "A1_001")
        bloques_carreras.Add("002", "A1_002")
        bloques_carreras.Add("003", "A1_003")
        bloques_carreras.Add("004", "A1_004")
        bloques_carreras.Add("020", "A1_020")
        bloques_carreras.Add("021", "A1_021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                ' + joins two Strings here exactly as & does in the sibling helpers, so the built
                ' name is the same.
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) + "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_AP1(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.A1_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.A1_001_C
                Else
                    bt_Boton.BackgroundImage = My.Resources.A1_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same tree with A3_ names for APROBADA_3; e.g. faculty "015", category "001", long level
    ''' loads "A3_001_C", while faculty "011" goes through the A3 area lookup.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_AP3(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                      ByVal carrera As String, _
                                                      ByVal facultad As String, _
                                                      ByVal area As AREAS_ESTOMA, _
                                                      ByVal str_clave_grado As String, _
                                                      ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "A3_001")
        bloques_carreras.Add("002", "A3_002")
        bloques_carreras.Add("003", "A3_003")
        bloques_carreras.Add("004", "A3_004")
        bloques_carreras.Add("020", "A3_020")
        bloques_carreras.Add("021", "A3_021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_AP3(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.A3_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.A3_001_C ' Nivel Largo
                Else
                    bt_Boton.BackgroundImage = My.Resources.A3_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' CURSANDO names carry a prefix taken from the inscription state: "A_" for EN_CALIFICACION,
    ''' "B_" for CALIFICADA and "EC_" for any other state, EN_NINGUNO included. Example: faculty
    ''' "015", category "004", CALIFICADA, long level loads "B_004_C".
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_CUR(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                      ByVal carrera As String, _
                                                      ByVal facultad As String, _
                                                      ByVal area As AREAS_ESTOMA, _
                                                      ByVal str_clave_grado As String, _
                                                      ByVal nivel_largo As Boolean)

        Dim texto As String = ""
        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "001")
        bloques_carreras.Add("002", "002")
        bloques_carreras.Add("003", "003")
        bloques_carreras.Add("004", "004")
        bloques_carreras.Add("020", "020")
        bloques_carreras.Add("021", "021")

        Select Case obj_estado_inscripcion
            Case EDO_INSCRIPCION.EN_CALIFICACION '0 es para las materias de alta
                texto = "A_"
            Case EDO_INSCRIPCION.CALIFICADA
                texto = "B_"
            Case Else
                texto = "EC_"
        End Select


        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto + bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                ' In faculty "011", only EN_CALIFICACION and CALIFICADA switch to the ALTA area
                ' bitmaps; every other state uses the CUR set, in step with the "EC_" fallback
                ' above.
                If obj_estado_inscripcion = EDO_INSCRIPCION.EN_CALIFICACION Or obj_estado_inscripcion = EDO_INSCRIPCION.CALIFICADA Then
                    bt_Boton.BackgroundImage = Buscar_ImagenxArea_ALTA(area)
                Else
                    bt_Boton.BackgroundImage = Buscar_ImagenxArea_CUR(area)
                End If
            Else
                ' Generic names are built the same way. Examples: "EC_Común"; "EC_001" for a long
                ' level on a grade other than "L"; "A_Optativa" for an optional course under
                ' EN_CALIFICACION.
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & "Común")
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto + "001")
                Else
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto + "Optativa")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' REPROBADA bitmaps under R_ names, following the shared tree. E.g. faculty "015", category
    ''' "001", normal level loads "R_001", and a "011" course goes through the REP area lookup.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_REP(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                      ByVal carrera As String, _
                                                      ByVal facultad As String, _
                                                      ByVal area As AREAS_ESTOMA, _
                                                      ByVal str_clave_grado As String, _
                                                      ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "R_001")
        bloques_carreras.Add("002", "R_002")
        bloques_carreras.Add("003", "R_003")
        bloques_carreras.Add("004", "R_004")
        bloques_carreras.Add("020", "R_020")
        bloques_carreras.Add("021", "R_021")


        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_REP(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.R_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.R_001_C
                Else
                    bt_Boton.BackgroundImage = My.Resources.R_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' SIN_DEFINIR bitmaps under SD_ names, following the shared tree. E.g. faculty "015", category
    ''' "020", long level loads "SD_020_C", and a generic long-level course on grade "M" gets
    ''' SD_001_C.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_SDE(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                       ByVal carrera As String, _
                                                       ByVal facultad As String, _
                                                       ByVal area As AREAS_ESTOMA, _
                                                       ByVal str_clave_grado As String, _
                                                       ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "SD_001")
        bloques_carreras.Add("002", "SD_002")
        bloques_carreras.Add("003", "SD_003")
        bloques_carreras.Add("004", "SD_004")
        bloques_carreras.Add("020", "SD_020")
        bloques_carreras.Add("021", "SD_021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_SDE(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.SD_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.SD_001_C
                Else
                    bt_Boton.BackgroundImage = My.Resources.SD_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' NO_OBLIGATORIA bitmaps under N_ names. The NO_OPTATIVA helper below uses the same names and
    ''' the same area set, so the two states draw identically.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_NOB(ByRef bt_Boton As Button, _
                                                     ByVal nivel As Int16, _
                                                     ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                     ByVal carrera As String, _
                                                     ByVal facultad As String, _
                                                     ByVal area As AREAS_ESTOMA, _
                                                     ByVal str_clave_grado As String, _
                                                     ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "N_001")
        bloques_carreras.Add("002", "N_002")
        bloques_carreras.Add("003", "N_003")
        bloques_carreras.Add("004", "N_004")
        bloques_carreras.Add("020", "N_020")
        bloques_carreras.Add("021", "N_021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_NOB_NOP(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.N_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.N_001_C
                Else
                    bt_Boton.BackgroundImage = My.Resources.N_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical to the NO_OBLIGATORIA helper. E.g. faculty "015", category "003", normal level
    ''' loads "N_003", and faculty "011" uses the shared N area bitmaps.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_NOP(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                      ByVal carrera As String, _
                                                      ByVal facultad As String, _
                                                      ByVal area As AREAS_ESTOMA, _
                                                      ByVal str_clave_grado As String, _
                                                      ByVal nivel_largo As Boolean)
        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "N_001")
        bloques_carreras.Add("002", "N_002")
        bloques_carreras.Add("003", "N_003")
        bloques_carreras.Add("004", "N_004")
        bloques_carreras.Add("020", "N_020")
        bloques_carreras.Add("021", "N_021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_NOB_NOP(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.N_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.N_001_C
                Else
                    bt_Boton.BackgroundImage = My.Resources.N_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Variant that tests the six codes one by one and returns the button it received; since Button
    ''' is a reference type, the caller's button is changed in place anyway. The six codes follow
    ''' nivel_largo, but Case Else treats levels 5 and 6 as long and reads the grade key from the
    ''' field str_clave_grado. Outside faculty "015" it uses the shared N area bitmaps.
    ''' </summary>
    Private Function Regresa_Imagen_MostrarxEdoMateria_N(ByVal bt_Boton As Button, _
                                                         ByVal nivel As Int16, _
                                                         ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                         ByVal carrera As String, _
                                                         ByVal facultad As String, _
                                                         ByVal area As AREAS_ESTOMA, _
                                                         ByVal nivel_largo As Boolean) As Button

        If facultad = "015" Then
            Select Case carrera
                Case "001"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.N_001_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_001
                    End If
                Case "002"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.N_002_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_002
                    End If
                Case "003"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.N_003_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_003
                    End If
                Case "004"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.N_004_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_004
                    End If
                Case "020"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.N_020_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_020
                    End If
                Case "021"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.N_021_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_021
                    End If
                Case "Común"
                    bt_Boton.BackgroundImage = My.Resources.N_Común
                Case Else
                    ' E.g. category "Optativa" at level 6 on an instance whose grade key is "M"
                    ' gets N_001_C; the same course at level 4 gets N_Optativa.
                    If (nivel = 5 OrElse nivel = 6) AndAlso str_clave_grado <> "L" Then
                        bt_Boton.BackgroundImage = My.Resources.N_001_C ' Nivel Largo
                    Else
                        bt_Boton.BackgroundImage = My.Resources.N_Optativa
                    End If
            End Select
        Else
            Dim habilita_materia As Boolean = True
            bt_Boton.BackgroundImage = Buscar_ImagenxArea_NOB_NOP(area)
        End If

        Return bt_Boton

    End Function

    ''' <summary>
    ''' RECURSAR bitmaps under RC_ names, following the shared tree. E.g. faculty "015", category
    ''' "004", long level loads "RC_004_C"; faculty "011" goes through the RC area lookup.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_RC2(ByRef bt_Boton As Button, _
                                                     ByVal nivel As Int16, _
                                                     ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                     ByVal carrera As String, _
                                                     ByVal facultad As String, _
                                                     ByVal area As AREAS_ESTOMA, _
                                                     ByVal str_clave_grado As String, _
                                                     ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "RC_001")
        bloques_carreras.Add("002", "RC_002")
        bloques_carreras.Add("003", "RC_003")
        bloques_carreras.Add("004", "RC_004")
        bloques_carreras.Add("020", "RC_020")
        bloques_carreras.Add("021", "RC_021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_RC(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.RC_Común
                ElseIf nivel_largo AndAlso str_clave_grado <> "L" Then
                    bt_Boton.BackgroundImage = My.Resources.RC_001_C
                Else
                    bt_Boton.BackgroundImage = My.Resources.RC_Optativa
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In faculty "015" this reuses the RC_ bitmaps for the listed codes and "Común". It uses
    ''' SN_001_C for a long level on a grade other than "L" when the category is not listed. Any
    ''' other faculty leaves the background untouched, and the same button is returned.
    ''' </summary>
    Private Function Regresa_Imagen_MostrarxEdoMateria_SIG(ByVal bt_Boton As Button, _
                                                   ByVal nivel As Int16, _
                                                   ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                   ByVal carrera As String, _
                                                   ByVal facultad As String, _
                                                   ByVal area As AREAS_ESTOMA, _
                                                   ByVal str_clave_grado As String, _
                                                   ByVal nivel_largo As Boolean) As Button

        Dim habilita_materia As Boolean


        If facultad = "015" Then
            Select Case carrera
                Case "001"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.RC_001_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_001
                    End If

                Case "002"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.RC_002_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_002
                    End If
                Case "003"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.RC_003_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_003
                    End If
                Case "004"

                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.RC_004_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_004
                    End If
                Case "020"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.RC_020_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_020
                    End If
                Case "021"
                    If nivel_largo Then
                        bt_Boton.BackgroundImage = My.Resources.RC_021_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_021
                    End If
                Case "Común"
                    bt_Boton.BackgroundImage = My.Resources.RC_Común
                Case Else
                    If nivel_largo AndAlso str_clave_grado <> "L" Then
                        bt_Boton.BackgroundImage = My.Resources.SN_001_C
                    Else
                        bt_Boton.BackgroundImage = My.Resources.RC_Optativa
                    End If
            End Select
        Else
            habilita_materia = True

        End If

        Return bt_Boton

    End Function

    ''' <summary>
    ''' Each branch has two bitmaps chosen by esta_preinscrita_autorizada_tmp: exactly 1 gives the
    ''' PI_ variant, and any other value, 0 or 2 alike, gives the PINO_ variant. Example: faculty
    ''' "015", category "020", flag 0, long level loads "PINO_020_C".
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_PRE(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                      ByVal carrera As String, _
                                                      ByVal facultad As String, _
                                                      ByVal area As AREAS_ESTOMA, _
                                                      ByVal str_clave_grado As String, _
                                                      ByVal esta_preinscrita_autorizada_tmp As Int16, _
                                                      ByVal nivel_largo As Boolean)

        Dim bloques_carreras As New Dictionary(Of String, String)
        bloques_carreras.Add("001", "001")
        bloques_carreras.Add("002", "002")
        bloques_carreras.Add("003", "003")
        bloques_carreras.Add("004", "004")
        bloques_carreras.Add("020", "020")
        bloques_carreras.Add("021", "021")

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                If esta_preinscrita_autorizada_tmp = 1 Then
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject("PI_" & bloques_carreras(carrera) & "_C")
                Else
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject("PINO_" & bloques_carreras(carrera) & "_C")
                End If
            Else
                If esta_preinscrita_autorizada_tmp = 1 Then
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject("PI_" & bloques_carreras(carrera))
                Else
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject("PINO_" & bloques_carreras(carrera))
                End If

            End If
        Else
            ' Faculty "011" makes the same choice on whether the flag is 1, between the PRE and
            ' NO_PRE area sets.
            If facultad = "011" Then
                If esta_preinscrita_autorizada_tmp = 1 Then
                    bt_Boton.BackgroundImage = Buscar_ImagenxArea_PRE(area)
                Else
                    bt_Boton.BackgroundImage = Buscar_ImagenxArea_NO_PRE(area)
                End If
            Else
                ' Generic order: "Común" first, then a long level on a grade other than "L"
                ' (PI_001_C or PINO_001_C), otherwise the optional bitmaps.
                If carrera = "Común" Then
                    If esta_preinscrita_autorizada_tmp = 1 Then
                        bt_Boton.BackgroundImage = My.Resources.PI_Común
                    Else
                        bt_Boton.BackgroundImage = My.Resources.PINO_Común
                    End If
                Else
                    If nivel_largo AndAlso str_clave_grado <> "L" Then
                        If esta_preinscrita_autorizada_tmp = 1 Then
                            bt_Boton.BackgroundImage = My.Resources.PI_001_C
                        Else
                            bt_Boton.BackgroundImage = My.Resources.PINO_001_C
                        End If
                    Else
                        If esta_preinscrita_autorizada_tmp = 1 Then
                            bt_Boton.BackgroundImage = My.Resources.PI_Optativa
                        Else
                            bt_Boton.BackgroundImage = My.Resources.PINO_Optativa
                        End If
                    End If
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefix rule as in the CURSANDO helper, except that the fallback is "RE_". Faculty "011"
    ''' ignores the inscription state and always uses the REV_CUR area bitmaps. Example: faculty
    ''' "015", category "002", EN_NINGUNO, normal level loads "RE_002".
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_REV_CUR(ByRef bt_Boton As Button, _
                                                         ByVal nivel As Int16, _
                                                         ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                         ByVal carrera As String, _
                                                         ByVal facultad As String, _
                                                         ByVal area As AREAS_ESTOMA, _
                                                         ByVal str_clave_grado As String, _
                                                         ByVal nivel_largo As Boolean)

        Dim texto As String = ""
        Dim bloques_carreras As New Dictionary(Of String, String)

        bloques_carreras.Add("001", "001")
        bloques_carreras.Add("002", "002")
        bloques_carreras.Add("003", "003")
        bloques_carreras.Add("004", "004")
        bloques_carreras.Add("020", "020")
        bloques_carreras.Add("021", "021")

        Select Case obj_estado_inscripcion
            Case EDO_INSCRIPCION.EN_CALIFICACION '0 es para las materias de alta
                texto = "A_"
            Case EDO_INSCRIPCION.CALIFICADA
                texto = "B_"
            Case Else
                texto = "RE_"
        End Select

        If facultad = "015" AndAlso bloques_carreras.ContainsKey(carrera) Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & bloques_carreras(carrera) & "_C")
            Else
                bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & bloques_carreras(carrera))
            End If
        Else
            If facultad = "011" Then
                bt_Boton.BackgroundImage = Buscar_ImagenxArea_REV_CUR(area)
            Else
                If carrera = "Común" Then
                    bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & "Común")
                Else
                    ' For a long level on a grade other than "L", EN_CALIFICACION and CALIFICADA
                    ' build "A_001" or "B_001", while every other state loads the fixed name
                    ' "RE_001_C".
                    If nivel_largo AndAlso str_clave_grado <> "L" Then
                        If obj_estado_inscripcion = EDO_INSCRIPCION.EN_CALIFICACION Or obj_estado_inscripcion = EDO_INSCRIPCION.CALIFICADA Then
                            bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & "001")
                        Else
                            bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject("RE_001_C")
                        End If

                    Else
                        bt_Boton.BackgroundImage = My.Resources.ResourceManager.GetObject(texto & "Optativa")
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "FORMATO DE IMAGENES DE MATERIAS PARA LAS FUNCIONES AUX"

    ''' <summary>
    ''' Area lookup for faculty "011". BASICA shares CLINICA_FUNDAMENTAL's bitmap, CLINICA shares
    ''' CLINICA_BASICA's and SOCIAL shares QUIRURGICA's; SOCIO_PREVENTIVA and BASICO_BIOLOGICA have
    ''' their own. An area with no Case falls out of the Select, and the function returns Nothing,
    ''' so the button ends up without a background.
    ''' </summary>
    Private Function Buscar_ImagenxArea_AP1(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_A1
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_A1
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_A1
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_A1
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_A1
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_A1
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_A1
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_A1
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_A1
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_A1
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_A1

        End Select
    End Function

    ''' <summary>
    ''' Same area mapping as the A1 lookup, with the A2 bitmaps; an unlisted area again yields
    ''' Nothing.
    ''' </summary>
    Private Function Buscar_ImagenxArea_AP2(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_A2
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_A2
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_A2
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_A2
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_A2
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_A2
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_A2
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_A2
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_A2
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_A2
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_A2
        End Select
    End Function

    ''' <summary>
    ''' Same area mapping with the A3 bitmaps; e.g. SOCIAL and QUIRURGICA both give QUI_A3.
    ''' </summary>
    Private Function Buscar_ImagenxArea_AP3(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_A3
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_A3
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_A3
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_A3
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_A3
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_A3
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_A3
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_A3
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_A3
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_A3
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_A3

        End Select
    End Function

    ''' <summary>
    ''' CURSANDO area set with the EC bitmaps. The CURSANDO helper uses it only for inscription
    ''' states other than EN_CALIFICACION and CALIFICADA.
    ''' </summary>
    Private Function Buscar_ImagenxArea_CUR(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_EC
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_EC
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_EC
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_EC
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_EC
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_EC
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_EC
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_EC
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_EC
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_EC
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_EC

        End Select
    End Function

    ''' <summary>
    ''' Faculty "011" lookup for AUTORIZADA courses. The outer Select picks the area and the inner
    ''' one the state passed as edoMateriaOriginal, giving an _SA_ bitmap with that state's suffix;
    ''' e.g. CLINICA_BASICA with REPROBADA gives CLI_BAS_SA_R. The same area pairs share bitmaps as
    ''' in the other lookups.
    ''' </summary>
    Private Function Buscar_ImagenxArea_PC(ByVal area As AREAS_ESTOMA, ByVal edoMateriaOriginal As EDOMATERIAS) As Bitmap
        Select Case area
            Case AREAS_ESTOMA.BASICA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.CLI_FUN_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.CLI_FUN_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.CLI_FUN_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.CLI_FUN_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.CLI_FUN_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.CLI_FUN_SA_SD
                    Case Else 'Y EDOMATERIAS.NO_OBLIGATORIA, EDOMATERIAS.NO_OPTATIVA
                        Return My.Resources.CLI_FUN_SA_N
                End Select
            Case AREAS_ESTOMA.CLINICA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.CLI_BAS_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.CLI_BAS_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.CLI_BAS_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.CLI_BAS_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.CLI_BAS_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.CLI_BAS_SA_SD
                    Case Else
                        Return My.Resources.CLI_BAS_SA_N
                End Select
            Case AREAS_ESTOMA.SOCIAL
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.QUI_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.QUI_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.QUI__SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.QUI_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.QUI_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.QUI_SA_SD
                    Case Else
                        Return My.Resources.QUI_SA_N
                End Select
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.SOC_PRE_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.SOC_PRE_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.SOC_PRE_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.SOC_PRE_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.SOC_PRE_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.SOC_PRE_SA_SD
                    Case Else
                        Return My.Resources.SOC_PRE_SA_N
                End Select
            Case AREAS_ESTOMA.BASICO_BIOLOGICA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.BAS_BIO_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.BAS_BIO_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.BAS_BIO_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.BAS_BIO_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.BAS_BIO_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.BAS_BIO_SA_SD
                    Case Else
                        Return My.Resources.BAS_BIO_SA_N
                End Select
                'añadidas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.CLI_FUN_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.CLI_FUN_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.CLI_FUN_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.CLI_FUN_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.CLI_FUN_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.CLI_FUN_SA_SD
                    Case Else
                        Return My.Resources.CLI_FUN_SA_N
                End Select
            Case AREAS_ESTOMA.CLINICA_BASICA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.CLI_BAS_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.CLI_BAS_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.CLI_BAS_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.CLI_BAS_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.CLI_BAS_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.CLI_BAS_SA_SD
                    Case Else
                        Return My.Resources.CLI_BAS_SA_N
                End Select
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.PRE_RES_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.PRE_RES_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.PRE_RES_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.PRE_RES_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.PRE_RES_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.PRE_RES_SA_SD
                    Case Else
                        Return My.Resources.PRE_RES_SA_N
                End Select
            Case AREAS_ESTOMA.QUIRURGICA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.QUI_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.QUI_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.QUI__SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.QUI_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.QUI_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.QUI_Sa_SD
                    Case Else
                        Return My.Resources.QUI_SA_N
                End Select
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.AFIN_DIS_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.AFIN_DIS_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.AFIN_DIS_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.AFIN_DIS_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.AFIN_DIS_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.AFIN_DIS_SA_SD
                    Case Else
                        Return My.Resources.AFIN_DIS_SA_N
                End Select
            Case AREAS_ESTOMA.AFIN_CULTURAL
                Select Case edoMateriaOriginal
                    Case EDOMATERIAS.CURSANDO : Return My.Resources.AFIN_CUL_SA_EC
                    Case EDOMATERIAS.PRE_INSCRITA : Return My.Resources.AFIN_CUL_SA_PI
                    Case EDOMATERIAS.RECURSAR : Return My.Resources.AFIN_CUL_SA_RC
                    Case EDOMATERIAS.REPROBADA : Return My.Resources.AFIN_CUL_SA_R
                    Case EDOMATERIAS.REV_CUR : Return My.Resources.AFIN_CUL_SA_RE
                    Case EDOMATERIAS.SIN_DEFINIR : Return My.Resources.AFIN_CUL_SA_SD
                    Case Else
                        Return My.Resources.AFIN_CUL_SA_N
                End Select
        End Select
        ' Reached only for an area with no Case, because every inner Select returns on all its
        ' paths.
        Return Nothing
    End Function

    ''' <summary>
    ''' Area set used by the CURSANDO helper when the inscription state is EN_CALIFICACION or
    ''' CALIFICADA.
    ''' </summary>
    Private Function Buscar_ImagenxArea_ALTA(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_A
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_A
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_A
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_A
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_A
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_A
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_A
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_A
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_A
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_A
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_A
        End Select
    End Function

    ''' <summary>
    ''' REPROBADA area set with the same pairing of older and newer areas, e.g. CLINICA and
    ''' CLINICA_BASICA both give CLI_BAS_R.
    ''' </summary>
    Private Function Buscar_ImagenxArea_REP(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_R
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_R
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_R
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_R
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_R
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_R
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_R
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_R
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_R
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_R
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_R
        End Select
    End Function

    ''' <summary>
    ''' SIN_DEFINIR area set, same mapping and same Nothing result for an unlisted area.
    ''' </summary>
    Private Function Buscar_ImagenxArea_SDE(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_SD
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_SD
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_SD
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_SD
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_SD
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_SD
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_SD
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_SD
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_SD
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_SD
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_SD
        End Select
    End Function

    ''' <summary>
    ''' Shared by NO_OBLIGATORIA and NO_OPTATIVA. The two AFIN areas return the resources AFI_DIS_N
    ''' and AFI_CUL_N.
    ''' </summary>
    Private Function Buscar_ImagenxArea_NOB_NOP(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_N
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_N
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_N
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_N
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_N
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_N
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_N
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_N
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_N
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFI_DIS_N
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFI_CUL_N
        End Select
    End Function

    ''' <summary>
    ''' Area set used when the preinscription flag is 1; the NO_PRE set below covers every other
    ''' flag value.
    ''' </summary>
    Private Function Buscar_ImagenxArea_PRE(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_PI
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_PI
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_PI
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_PI
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_PI
            'añadidaas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_PI
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_PI
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_PI
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_PI
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_PI
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_PI
        End Select
    End Function

    ''' <summary>
    ''' PINO area set for a preinscription flag other than 1, with the same area pairing.
    ''' </summary>
    Private Function Buscar_ImagenxArea_NO_PRE(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_PINO
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_PINO
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_PINO
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_PINO
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_PINO

            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_PINO
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_PINO
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_PINO
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_PINO

            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_PINO
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_PINO
        End Select
    End Function

    ''' <summary>
    ''' REV_CUR area set, used for every inscription state because the REV_CUR helper does not test
    ''' it for faculty "011".
    ''' </summary>
    Private Function Buscar_ImagenxArea_REV_CUR(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_RE
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_RE
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_RE
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_RE
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_RE
            'añadidas
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_RE
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_RE
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_RE
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_RE
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFIN_DIS_RE
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFIN_CUL_RE
        End Select
    End Function

    ''' <summary>
    ''' RECURSAR area set. The two AFIN areas return AFI_DIS_RC and AFI_CUL_RC.
    ''' </summary>
    Private Function Buscar_ImagenxArea_RC(ByVal area As AREAS_ESTOMA) As Bitmap

        Select Case area
            Case AREAS_ESTOMA.BASICA : Return My.Resources.CLI_FUN_RC
            Case AREAS_ESTOMA.CLINICA : Return My.Resources.CLI_BAS_RC
            Case AREAS_ESTOMA.SOCIAL : Return My.Resources.QUI_RC
            Case AREAS_ESTOMA.SOCIO_PREVENTIVA : Return My.Resources.SOC_PRE_RC
            Case AREAS_ESTOMA.BASICO_BIOLOGICA : Return My.Resources.BAS_BIO_RC
            'añadida
            Case AREAS_ESTOMA.CLINICA_FUNDAMENTAL : Return My.Resources.CLI_FUN_RC
            Case AREAS_ESTOMA.CLINICA_BASICA : Return My.Resources.CLI_BAS_RC
            Case AREAS_ESTOMA.PREVENTIVA_RESTAURADORA : Return My.Resources.PRE_RES_RC
            Case AREAS_ESTOMA.QUIRURGICA : Return My.Resources.QUI_RC
            Case AREAS_ESTOMA.AFIN_DISCIPLINARIA : Return My.Resources.AFI_DIS_RC
            Case AREAS_ESTOMA.AFIN_CULTURAL : Return My.Resources.AFI_CUL_RC
        End Select
    End Function

#End Region

#Region "FUNCIONES DUPLICADAS QUE TAMBIEN SE ENCUENTRAN EN GRID_MATERIAS"

    ''' <summary>
    ''' Compares the numeric type with five fixed codes; the enum passed in by Crea_Boton_Materia is
    ''' converted to Int16 on the call. Example: 40 gives True, 21 gives False, and Es_Optativa then
    ''' accepts 21.
    ''' </summary>
    Private Function Es_Obligatoria(ByVal int_tipo As System.Int16) As Boolean
        'Indica si es obligatoria o no una materia (no es obligatoria si es optativa o electiva)
        ' 30 = MOI
        ' 60 = MOC 
        ' 40 = NOMD_NOMH
        ' 11 = REVALIDADA  '{La materia revalidada debe contar de igual forma a las 8 materias que indica que le faltan}
        ' 70 = OBSOLETA

        If (int_tipo = 30 OrElse int_tipo = 11 OrElse int_tipo = 40 OrElse int_tipo = 60 OrElse int_tipo = 70) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Crea_Boton_Materia only asks this after Es_Obligatoria has failed and the type is not
    ''' CONVALIDADA; True makes the category "Optativa".
    ''' </summary>
    Private Function Es_Optativa(ByVal int_tipo As System.Int16) As Boolean

        'Indica si es una materia tipo optativa
        'optativa = 21
        'MOP INS_MOP = 20
        If (int_tipo = 21 OrElse int_tipo = 20) Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Linear scan of the level list that returns True at the first element equal to the level.
    ''' Repeated levels change nothing, and the order of the list does not matter.
    ''' </summary>
    Private Function Es_Nivel_Largo(ByVal int_nivel As Int16, ByVal lniveles As ArrayList) As Boolean
        ' i is Int16, so a list with more than 32,768 entries overflows the loop bound and throws,
        ' which Crea_Boton_Materia turns into a False result.
        Dim i As Int16
        'Regresa True si es nivel largo
        If Not lniveles Is Nothing AndAlso lniveles.Count > 0 Then

            For i = 0 To lniveles.Count - 1
                ' Elements are Objects compared by late binding, so any numeric type holding the
                ' same value matches; e.g. an Integer 5 in the list matches level 5.
                If lniveles(i) = int_nivel Then
                    Return True
                End If

            Next i

        End If
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Bitmap for an AUTORIZADA course on a normal level outside faculty "011", chosen by the state
    ''' passed as edoMateriaOriginal. In faculty "015", the six states with an R_ set pick by
    ''' category, and "Común" and unlisted categories get R_Común_SA_ and R_Optativa_SA_. E.g.
    ''' REPROBADA with category "002" gives R_002_SA_R.
    ''' </summary>
    Private Function RegresaIMagenEdoMateriaOriginal_X(ByVal edoMateriaOriginal As EDOMATERIAS, _
                                                       ByVal carrera As String, _
                                                       ByVal facultad As String) As Image
        Select Case edoMateriaOriginal
            ' These three states give PC_Común in any faculty: inside "015" through this Return,
            ' elsewhere through the final Return.
            Case EDOMATERIAS.SIGUIENTE, EDOMATERIAS.NO_OBLIGATORIA, EDOMATERIAS.AUTORIZADA
                If facultad = "015" Then
                    Return My.Resources.PC_Común
                End If
            Case EDOMATERIAS.CURSANDO
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.R_001_SA_EC
                        Case "002" : Return My.Resources.R_002_SA_EC
                        Case "003" : Return My.Resources.R_003_SA_EC
                        Case "004" : Return My.Resources.R_004_SA_EC
                        Case "020" : Return My.Resources.R_020_SA_EC
                        Case "021" : Return My.Resources.R_021_SA_EC
                        Case "Común" : Return My.Resources.R_Común_SA_EC
                        Case Else : Return My.Resources.R_Optativa_SA_EC
                    End Select
                End If
            ' The only state whose result does not depend on the faculty here: PC_Optativa
            ' everywhere.
            Case EDOMATERIAS.NO_OPTATIVA
                Return My.Resources.PC_Optativa
            Case EDOMATERIAS.PRE_INSCRITA
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.R_001_SA_PI
                        Case "002" : Return My.Resources.R_002_SA_PI
                        Case "003" : Return My.Resources.R_003_SA_PI
                        Case "004" : Return My.Resources.R_004_SA_PI
                        Case "020" : Return My.Resources.R_020_SA_PI
                        Case "021" : Return My.Resources.R_021_SA_PI
                        Case "Común" : Return My.Resources.R_Común_SA_PI
                        Case Else : Return My.Resources.R_Optativa_SA_PI
                    End Select
                End If
            Case EDOMATERIAS.RECURSAR
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.R_001_SA_RC
                        Case "002" : Return My.Resources.R_002_SA_RC
                        Case "003" : Return My.Resources.R_003_SA_RC
                        Case "004" : Return My.Resources.R_004_SA_RC
                        Case "020" : Return My.Resources.R_020_SA_RC
                        Case "021" : Return My.Resources.R_021_SA_RC
                        Case "Común" : Return My.Resources.R_Común_SA_RC
                        Case Else : Return My.Resources.R_Optativa_SA_RC
                    End Select
                End If
            Case EDOMATERIAS.REPROBADA
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.R_001_SA_R
                        Case "002" : Return My.Resources.R_002_SA_R
                        Case "003" : Return My.Resources.R_003_SA_R
                        Case "004" : Return My.Resources.R_004_SA_R
                        Case "020" : Return My.Resources.R_020_SA_R
                        Case "021" : Return My.Resources.R_021_SA_R
                        Case "Común" : Return My.Resources.R_Común_SA_R
                        Case Else : Return My.Resources.R_Optativa_SA_R
                    End Select
                End If
            Case EDOMATERIAS.REV_CUR
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.R_001_SA_RE
                        Case "002" : Return My.Resources.R_002_SA_RE
                        Case "003" : Return My.Resources.R_003_SA_RE
                        Case "004" : Return My.Resources.R_004_SA_RE
                        Case "020" : Return My.Resources.R_020_SA_RE
                        Case "021" : Return My.Resources.R_021_SA_RE
                        Case "Común" : Return My.Resources.R_Común_SA_RE
                        Case Else : Return My.Resources.R_Optativa_SA_RE
                    End Select
                End If
            Case EDOMATERIAS.SIN_DEFINIR
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.R_001_SA_SD
                        Case "002" : Return My.Resources.R_002_SA_SD
                        Case "003" : Return My.Resources.R_003_SA_SD
                        Case "004" : Return My.Resources.R_004_SA_SD
                        Case "020" : Return My.Resources.R_020_SA_SD
                        Case "021" : Return My.Resources.R_021_SA_SD
                        Case "Común" : Return My.Resources.R_Común_SA_SD
                        Case Else : Return My.Resources.R_Optativa_SA_SD
                    End Select
                End If
            Case Else
                If facultad = "015" Then
                    Return My.Resources.PC_Común
                End If
        End Select
        ' Default for every path above that does not return, e.g. CURSANDO in a faculty other than
        ' "015".
        Return My.Resources.PC_Común
    End Function

    ''' <summary>
    ''' Long-level counterpart. The six codes use RR_ bitmaps and "Común" keeps the R_Común_SA_
    ''' ones. An unlisted category gets RR_001_SA_ unless the grade key is "L", in which case it
    ''' gets R_Optativa_SA_. Unlike the normal-level version, NO_OPTATIVA gives PC_Optativa only in
    ''' faculty "015" and PC_Común elsewhere.
    ''' </summary>
    Private Function RegresaIMagenEdoMateriaOriginal_L(ByVal edoMateriaOriginal As EDOMATERIAS, _
                                                       ByVal carrera As String, _
                                                       ByVal facultad As String) As Image
        Select Case edoMateriaOriginal
            Case EDOMATERIAS.SIGUIENTE, EDOMATERIAS.NO_OBLIGATORIA, EDOMATERIAS.AUTORIZADA
                If facultad = "015" Then
                    Return My.Resources.PC_Común
                End If
            Case EDOMATERIAS.CURSANDO
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.RR_001_SA_EC
                        Case "002" : Return My.Resources.RR_002_SA_EC
                        Case "003" : Return My.Resources.RR_003_SA_EC
                        Case "004" : Return My.Resources.RR_004_SA_EC
                        Case "020" : Return My.Resources.RR_020_SA_EC
                        Case "021" : Return My.Resources.RR_021_SA_EC
                        Case "Común" : Return My.Resources.R_Común_SA_EC
                        Case Else
                            ' str_clave_grado here is the field of the instance running the
                            ' method, not a parameter. E.g. grade "M", RECURSAR, category
                            ' "Optativa" gives RR_001_SA_RC.
                            If str_clave_grado <> "L" Then
                                Return My.Resources.RR_001_SA_EC
                            End If
                            Return My.Resources.R_Optativa_SA_EC
                    End Select
                End If
            Case EDOMATERIAS.NO_OPTATIVA
                If facultad = "015" Then
                    Return My.Resources.PC_Optativa
                End If
            Case EDOMATERIAS.PRE_INSCRITA
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.RR_001_SA_PI
                        Case "002" : Return My.Resources.RR_002_SA_PI
                        Case "003" : Return My.Resources.RR_003_SA_PI
                        Case "004" : Return My.Resources.RR_004_SA_PI
                        Case "020" : Return My.Resources.RR_020_SA_PI
                        Case "021" : Return My.Resources.RR_021_SA_PI
                        Case "Común" : Return My.Resources.R_Común_SA_PI
                        Case Else
                            If str_clave_grado <> "L" Then
                                Return My.Resources.RR_001_SA_PI
                            End If
                            Return My.Resources.R_Optativa_SA_PI
                    End Select
                End If
            Case EDOMATERIAS.RECURSAR
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.RR_001_SA_RC
                        Case "002" : Return My.Resources.RR_002_SA_RC
                        Case "003" : Return My.Resources.RR_003_SA_RC
                        Case "004" : Return My.Resources.RR_004_SA_RC
                        Case "020" : Return My.Resources.RR_020_SA_RC
                        Case "021" : Return My.Resources.RR_021_SA_RC
                        Case "Común" : Return My.Resources.R_Común_SA_RC
                        Case Else
                            If str_clave_grado <> "L" Then
                                Return My.Resources.RR_001_SA_RC
                            End If
                            Return My.Resources.R_Optativa_SA_RC
                    End Select
                End If
            Case EDOMATERIAS.REPROBADA
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.RR_001_SA_R
                        Case "002" : Return My.Resources.RR_002_SA_R
                        Case "003" : Return My.Resources.RR_003_SA_R
                        Case "004" : Return My.Resources.RR_004_SA_R
                        Case "020" : Return My.Resources.RR_020_SA_R
                        Case "021" : Return My.Resources.RR_021_SA_R
                        Case "Común" : Return My.Resources.R_Común_SA_R
                        Case Else
                            If str_clave_grado <> "L" Then
                                Return My.Resources.RR_001_SA_R
                            End If
                            Return My.Resources.R_Optativa_SA_R
                    End Select
                End If
            Case EDOMATERIAS.REV_CUR
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.RR_001_SA_RE
                        Case "002" : Return My.Resources.RR_002_SA_RE
                        Case "003" : Return My.Resources.RR_003_SA_RE
                        Case "004" : Return My.Resources.RR_004_SA_RE
                        Case "020" : Return My.Resources.RR_020_SA_RE
                        Case "021" : Return My.Resources.RR_021_SA_RE
                        Case "Común" : Return My.Resources.R_Común_SA_RE
                        Case Else
                            If str_clave_grado <> "L" Then
                                Return My.Resources.RR_001_SA_RE
                            End If
                            Return My.Resources.R_Optativa_SA_RE
                    End Select
                End If
            Case EDOMATERIAS.SIN_DEFINIR
                If facultad = "015" Then
                    Select Case carrera
                        Case "001" : Return My.Resources.RR_001_SA_SD
                        Case "002" : Return My.Resources.RR_002_SA_SD
                        Case "003" : Return My.Resources.RR_003_SA_SD
                        Case "004" : Return My.Resources.RR_004_SA_SD
                        Case "020" : Return My.Resources.RR_020_SA_SD
                        Case "021" : Return My.Resources.RR_021_SA_SD
                        Case "Común" : Return My.Resources.R_Común_SA_SD
                        Case Else
                            If str_clave_grado <> "L" Then
                                Return My.Resources.RR_001_SA_SD
                            End If
                            Return My.Resources.R_Optativa_SA_SD
                    End Select
                End If
            Case Else
                If facultad = "015" Then
                    Return My.Resources.PC_Común
                End If
        End Select
        ' Every state outside faculty "015" ends here with PC_Común, NO_OPTATIVA included.
        Return My.Resources.PC_Común
    End Function

    ''' <summary>
    ''' Faculty "011" chooses by area and the state passed as edoMateriaOriginal. Every other
    ''' faculty chooses by category and that state, using the long-level table when nivel_largo is
    ''' True. The inscription state, the level number and the grade parameter do not affect the
    ''' result.
    ''' </summary>
    Private Sub Regresa_Imagen_MostrarxEdoMateria_AUT(ByRef bt_Boton As Button, _
                                                      ByVal nivel As Int16, _
                                                      ByVal obj_estado_inscripcion As EDO_INSCRIPCION, _
                                                      ByVal carrera As String, _
                                                      ByVal facultad As String, _
                                                      ByVal area As AREAS_ESTOMA, _
                                                      ByVal str_clave_grado As String, _
                                                      ByVal nivel_largo As Boolean, _
                                                      ByVal edoMateriaOriginal As EDOMATERIAS)
        If facultad <> "011" Then
            If nivel_largo Then
                bt_Boton.BackgroundImage = RegresaIMagenEdoMateriaOriginal_L(edoMateriaOriginal, carrera, facultad)
            Else
                bt_Boton.BackgroundImage = RegresaIMagenEdoMateriaOriginal_X(edoMateriaOriginal, carrera, facultad)
            End If
        Else
            bt_Boton.BackgroundImage = Buscar_ImagenxArea_PC(area, edoMateriaOriginal)
        End If
    End Sub

End Class
