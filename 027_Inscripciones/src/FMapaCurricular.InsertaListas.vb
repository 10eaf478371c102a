' Part of the form that draws a student's curriculum map and handles preinscription of courses.
' The IniciarVariables_* routines size and style the window for the running application mode and
' then draw the plan through Muestra_Plan. A set of list helpers add unique entries for
' departments, knowledge lines, area or department x positions and authorization requests.
' Preinscription runs from Inserta_Inscripcion_Materia_Revalidada into InsertaMateria_Inscripcion,
' which changes the course state and then updates the shared inscribed, preinscribed and
' revalidated lists in a fixed order. Option Compare Text makes "=" between strings
' case-insensitive, so course keys match regardless of letter case.
Option Compare Text

Imports System.Data
Imports System.Data.SqlClient
Imports Compartida.ForAll


Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Imports MateriasInscribir.COM.MateriasInscribir
Imports MateriasInscribir.COM.MateriasInscribir.MateriasInscribir


Imports System.Drawing
Imports System.Drawing.Printing.PrintDocument

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form
    Implements Calcular_Ciclo_Periodo.IAutorizaciones

    ''' <summary>
    ''' Margin in pixels kept between the floating authorizations window and the bottom-right corner
    ''' of this form.
    ''' </summary>
    Private Const ANCHO_AREAS_EXTRA As Integer = 25

    'Variable bandera para determinar si se revalida o no la materia por haberla cursado por tercera vez

    Private Sub Inicia_Cargador()
        ' In the two WIN modes the flag is raised and a fresh FCarga is created. In any other mode
        ' the loader only runs if bandera_carga was already set, and FCARGA must then already
        ' exist.
        If TIPO_APLICACION = APLICACION.WIN_INSCRIP OrElse TIPO_APLICACION = APLICACION.WIN_AUTENTICA Then
            bandera_carga = True
            FCARGA = New FCarga()
        End If

        If bandera_carga Then
            ' The flag is lowered at once, so in other modes a second call shows nothing unless
            ' the flag is set again.
            bandera_carga = False

            ' The body adds 10 and Next adds 1, so p takes the values 0, 11, 22, …, 99. That gives
            ' ten calls to Muestra with 80 ms each, blocking the calling thread for about 0.8 s.
            For p As Short = 0 To 100
                FCARGA.Muestra(p)
                Call System.Threading.Thread.Sleep(80)
                p += 10
            Next
        End If
    End Sub

    ''' <summary>
    ''' Setup for the mode that shows every course. It shows the loader and fills the primary
    ''' screen's working area. Minimize is allowed but maximize is not, then the plan is drawn.
    ''' </summary>
    Private Sub IniciarVariables_DLL_TODOS()
        Inicia_Cargador()
        Dim h As Integer
        h = Screen.PrimaryScreen.Bounds.Height

        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        Me.ControlBox = True
        Me.MinimizeBox = True
        Me.MaximizeBox = False

        Call Muestra_Plan(str_clave)
    End Sub


    ''' <summary>
    ''' Setup for authentication mode. It runs the COpacidad effect on this form, then makes the
    ''' window a fixed, topmost dialog centered on its parent. It has no control box, so the title
    ''' bar has no close or minimize buttons. Fixed group and user values are set before the plan is
    ''' drawn.
    ''' </summary>
    Private Sub IniciarVariables_WIN_AUTENTICA_DLL_AUTENTICA()
        obj_opacidad = New COpacidad
        Call obj_opacidad.Comenzar(Me, 30, 50)
        obj_opacidad = Nothing

        Me.AutoScroll = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.TopMost = True
        str_grupos = "DESCONOCIDO"
        str_usuario = "dominio0/usuario01"


        Dim h As Integer
        h = Screen.PrimaryScreen.Bounds.Height

        Me.Size = Screen.PrimaryScreen.WorkingArea.Size
        Me.ControlBox = False

        Call Muestra_Plan(str_clave)
    End Sub

    ''' <summary>
    ''' Setup for inscription mode. Empty group or user strings get default values before the plan
    ''' is drawn.
    ''' </summary>
    Private Sub IniciarVariables_WIN_INSCRIP()
        If str_clave = "" Then
            str_clave = str_clave
        End If

        If str_grupos = "" Then
            str_grupos = "supervisoresescolarvisual"
        End If

        If str_usuario = "" Then
            str_usuario = "dominio0/usuario01"
        End If

        ' An unknown user type is resolved from tipo_prueba. CARGA_TODAS_LAS_MATERIAS_CON_FORMA_1
        ' gives OPERADOR, and any other value gives SUPERVISORES.
        If obj_usuarios = USUARIOS.DESCONOCIDO Then
            If tipo_prueba = TIPO_MAPA.CARGA_TODAS_LAS_MATERIAS_CON_FORMA_1 Then
                obj_usuarios = USUARIOS.OPERADOR
            Else
                obj_usuarios = USUARIOS.SUPERVISORES
            End If
        End If

        Me.ControlBox = True
        Me.MinimizeBox = True
        Me.MaximizeBox = False

        Call Muestra_Plan(str_clave)
    End Sub


    ' ########################################################################################
    ' Actualiza la clave de materia revalidada apartir del campo clave_materia_plan 11/11/2008
    ' ########################################################################################
    Private Sub Inserta_ArrayMaterias(ByVal Array_materias As Collection, ByVal indice As Int16, ByVal clave_materia_revalidada As String, ByVal esta_preinscrita_autorizada As Int16)
        ' The button is read from the form's own Array_materias field (Me.), so indice must be a
        ' valid index into that collection. The revalidated key and the authorized flag are
        ' written onto the button found there.
        Dim boton_materia As CBotonMateria = CType(Me.Array_materias.Item(indice), CBotonMateria)
        boton_materia.str_clave_materia_revalidada = clave_materia_revalidada
        boton_materia.Asigna_Preinscrita_Autorizada(esta_preinscrita_autorizada)
    End Sub

    ' ########################################################################################################################################################################
    ' funcion que inserta el departamento de una materia en una lista para calcular el ancho de las areas 09/10/2008  , obtiene los dptos de las materias seleccionadas
    ' ########################################################################################################################################################################
    Private Function Inserta_Departamento_lnum_materiasxdep(ByVal lnum_materiasxdep As ArrayList, ByVal dpto As Short) As ArrayList

        ' Adds the department with zero counters only if no entry for it exists yet. The list is
        ' changed in place and the same reference is returned. For example, [3] with dpto 5
        ' becomes [3, 5], and [3, 5] with dpto 3 stays as it is.
        Dim num_materiasxdep As New NUM_MATXDEP
        Dim existe_dpto As Boolean = False

        ' On an empty list the first department is added directly. This gives the same result the
        ' scan below would give.
        If lnum_materiasxdep.Count = 0 Then
            num_materiasxdep = New NUM_MATXDEP(dpto, 0, 0)
            lnum_materiasxdep.Add(num_materiasxdep)
        Else
            For i As Short = 0 To lnum_materiasxdep.Count - 1
                If CType(lnum_materiasxdep.Item(i), NUM_MATXDEP).departamento = dpto Then
                    existe_dpto = True
                    Exit For
                End If
            Next
            If Not existe_dpto Then
                num_materiasxdep = New NUM_MATXDEP(dpto, 0, 0)
                lnum_materiasxdep.Add(num_materiasxdep)
            End If
        End If

        Return lnum_materiasxdep
    End Function

    '####################################################################################################################################
    '        ESTA FUNCION ES EL PUENTE PARA CAMBIAR EL ESTADO DE UNA REVALIDADA
    '####################################################################################################################################
    Private Function Inserta_Inscripcion_Materia_Revalidada(ByRef list_mat_revalidadas_encontrada As ArrayList, ByVal clave_materia_preinscrita As String, ByVal obj_tipo_modalidad_pre As TIPO_MODALIDAD_PRE, _
                                                         ByVal nivel_preinscrita As Short, ByVal tipo_materia_preinscrita As TIPOMATERIAS, ByVal edo_insertar As EDOMATERIAS, ByVal clave_grupo_local As String, _
                                                         ByVal edoMateriaOriginal As EDOMATERIAS, ByVal esta_preinscrita_autorizada As Int16, ByRef list_mat_preinscritas As ArrayList, ByRef list_matinscritas As ArrayList, _
                                                         ByVal obj_edo_inscripcion_insertado As EDO_INSCRIPCION, ByVal clave_materia_inscribir_preinscribir As String, _
                                                         ByVal cambioGrupo As Boolean, ByVal obj_tipo_proceso As TIPOS_PROCESOS) As Boolean

        Dim i As Short
        Dim insertoMateria As Boolean = False

        ' When the revalidated list is Nothing or empty, nothing is inserted, not even the
        ' requested course, and the function returns False.
        If Not list_mat_revalidadas_encontrada Is Nothing AndAlso list_mat_revalidadas_encontrada.Count > 0 Then
            'si se encontraron materias revalidadas en el array antes creado (list_mat_revalidadas_encontrada)obtener la primera encontrada para esta materia a preinscribir
            For i = 0 To CShort(list_mat_revalidadas_encontrada.Count - 1)
                ' An entry qualifies when its revalidated key equals the course being preinscribed
                ' and its state is still REVALIDADAS_SIN_AUTORIZAR. The entry's own key is what
                ' gets inscribed. The loop does not stop at the first match, so every qualifying
                ' entry is inserted.
                If CType(list_mat_revalidadas_encontrada.Item(i), MAT_REV_USADAA).CLaveRevalidada = clave_materia_preinscrita AndAlso _
                    CType(list_mat_revalidadas_encontrada.Item(i), MAT_REV_USADAA).Estado = EDOMATERIAS.REVALIDADAS_SIN_AUTORIZAR Then
                    'si existe no ha sido usada y esta sin autorizar
                    If InsertaMateria_Inscripcion(CType(list_mat_revalidadas_encontrada.Item(i), MAT_REV_USADAA).Clave, obj_tipo_modalidad_pre, nivel_preinscrita, tipo_materia_preinscrita, edo_insertar, _
                                               clave_grupo_local, edoMateriaOriginal, esta_preinscrita_autorizada, list_mat_preinscritas, list_mat_revalidadas_encontrada, list_matinscritas, _
                                               obj_edo_inscripcion_insertado, CType(list_mat_revalidadas_encontrada.Item(i), MAT_REV_USADAA).CLaveRevalidada, cambioGrupo, obj_tipo_proceso) Then
                        insertoMateria = True '####IMPORTANTE
                    End If
                End If
            Next

            ' Fallback when no revalidation was used: the requested course itself is inscribed.
            ' The caller's inscribe/preinscribe key is passed through instead of a revalidated
            ' key.
            If Not insertoMateria Then
                'La materia no la tiene cursada, inscribir la materia requisito
                'si no existe buscar la materia requisito y colocarla a inscrita
                'pasar los objetos inscripciones y no marcar materia como revalidada
                insertoMateria = InsertaMateria_Inscripcion(clave_materia_preinscrita, obj_tipo_modalidad_pre, nivel_preinscrita, tipo_materia_preinscrita, edo_insertar, _
                                           clave_grupo_local, edoMateriaOriginal, esta_preinscrita_autorizada, list_mat_preinscritas, list_mat_revalidadas_encontrada, list_matinscritas, obj_edo_inscripcion_insertado, clave_materia_inscribir_preinscribir, _
                                           cambioGrupo, obj_tipo_proceso)
            End If
        End If
        Return insertoMateria
    End Function

    '#####################################################################################################################
    '                 Funcion que agrega una linea de conocimiento a la lista si aun no existe
    '#####################################################################################################################
    Private Function Inserta_Llineas_Conocimiento(ByVal llineas_conocimiento As ArrayList, ByVal linea_conocimiento As Int16) As ArrayList
        ' Appends the knowledge line only if it is not already present, changing the list in
        ' place. For example, [1, 4] with 4 stays [1, 4], and with 2 becomes [1, 4, 2]. The scan
        ' checks every element and does not stop at a match.
        Dim existe_linea As Boolean

        If llineas_conocimiento.Count = 0 Then
            llineas_conocimiento.Add(linea_conocimiento)
        Else
            existe_linea = False
            For i As Short = 0 To llineas_conocimiento.Count - 1
                If llineas_conocimiento.Item(i) = linea_conocimiento Then
                    existe_linea = True
                End If
            Next

            If Not existe_linea Then
                llineas_conocimiento.Add(linea_conocimiento)
            End If
        End If

        Return llineas_conocimiento
    End Function

    '############################################################
    ' Actualiza la clave de materia revalidada 11/11/2008
    '############################################################
    Private Sub Inserta_lMateriasPre_Inscritas(ByVal list_mat_preinscritas As ArrayList, ByVal indice As Int16, ByVal clave_materia_revalidada As String, ByVal esta_preinscrita_autorizada As Int16)
        ' The element at indice is fetched, its plan key and authorized flag are updated, and it
        ' is then stored back at the same index. This write-back is what keeps the change when the
        ' element type is a value type, because CType then returns a copy. indice must be between
        ' 0 and Count - 1.
        Dim obj_materia As New MAT_PRE_INSCRITAA
        obj_materia = CType(list_mat_preinscritas.Item(indice), MAT_PRE_INSCRITAA)
        obj_materia.ClaveMateriaPlan(clave_materia_revalidada)
        obj_materia.Autorizada(esta_preinscrita_autorizada)
        list_mat_preinscritas.RemoveAt(indice)
        list_mat_preinscritas.Insert(indice, obj_materia)
    End Sub

    '##########################################################################################################
    '                 Funcion que almacena la informacion de area o dpto, posicion en x, nummax
    '##########################################################################################################
    Private Function Inserta_lPos_Areas_o_Dptos(ByVal arreglo As ArrayList, ByVal clave As Short, ByVal posx As Int32, ByVal nummax As Short, ByVal areas As Boolean) As ArrayList
        ' Records the leftmost x seen for each area (areas = True, POS_AREAS) or each department
        ' (POS_DPTOS). An unknown key is appended with posx and a third value of 0. A known key is
        ' updated only when the new posx is smaller. For example, area 2 stored at 300 becomes 150
        ' after a call with 150, and a call with 400 leaves it unchanged.
        Dim posx_area As POS_AREAS
        Dim posx_dpto As POS_DPTOS
        Dim pos_areas_en_array As Short
        Dim existe_clave As Boolean

        ' A Nothing list is replaced by a new one. Because the parameter is ByVal, the caller only
        ' sees it through the returned value.
        If arreglo Is Nothing Then
            arreglo = New ArrayList
        End If

        pos_areas_en_array = -1
        existe_clave = False
        If areas Then
            'si lo que llega es un area hacer lo siguiente
            For i As Short = 0 To arreglo.Count - 1
                posx_area = CType(arreglo.Item(i), POS_AREAS)
                If posx_area.area = clave Then
                    existe_clave = True
                    If posx < posx_area.posx_areas Then
                        pos_areas_en_array = i
                        Exit For
                    End If
                End If
            Next
            If Not existe_clave Then
                arreglo.Add(New POS_AREAS(clave, posx, 0))
            Else

                ' pos_areas_en_array stays -1 when the key exists but no stored x is larger than
                ' posx, and then nothing changes.
                If Not pos_areas_en_array = -1 Then
                    posx_area = CType(arreglo.Item(pos_areas_en_array), POS_AREAS)
                    arreglo.RemoveAt(pos_areas_en_array)
                    posx_area.posx_areas = posx
                    arreglo.Insert(pos_areas_en_array, posx_area)
                End If

            End If
        Else
            For i As Short = 0 To arreglo.Count - 1
                posx_dpto = CType(arreglo.Item(i), POS_DPTOS)
                If posx_dpto.dpto = clave Then
                    existe_clave = True
                    If posx < posx_dpto.posx_dptos Then
                        pos_areas_en_array = i
                        Exit For
                    End If

                End If
            Next
            If Not existe_clave Then
                arreglo.Add(New POS_DPTOS(clave, posx, 0))
            Else

                If Not pos_areas_en_array = -1 Then
                    posx_dpto = CType(arreglo.Item(pos_areas_en_array), POS_DPTOS)
                    arreglo.RemoveAt(pos_areas_en_array)
                    posx_dpto.posx_dptos = posx
                    arreglo.Insert(pos_areas_en_array, posx_dpto)
                End If
            End If
        End If

        Return arreglo
    End Function

    '###############################################################################################################################################
    '             ESTA FUNCION MARCA SI UNA MATERIA REVALIDADA ES VALIDA PARA SER PREINSCRITA
    '###############################################################################################################################################
    Private Function ValidarRevalidacionParaPreinscripcion(ByVal materia As MAT_REV_USADAA)
        ' Decides whether a revalidated course may be used for the current preinscription. The
        ' course's revalidated key must equal the form field clave_materia_preinscrita. After
        ' that, bandera_caso_3avez_revalidacion chooses between the two lists below. The function
        ' has no declared return type, so callers receive a Boolean boxed as Object.
        Dim estadoMateria As EDOMATERIAS = materia.Estado() 'OBTENER EL ESTADO DE LA MATERIA REVALIDADA A VALIDAR

        'EDOMATERIAS.REVALIDADAS_SIN_AUTORIZAR
        Dim MateriasCasoEspecialRevalidadas As New List(Of EDOMATERIAS) From { _
            EDOMATERIAS.REVALIDADAS_SIN_AUTORIZAR, _
            EDOMATERIAS.TERMINADAS, _
            EDOMATERIAS.REGULARIZADAS, _
            EDOMATERIAS.SIN_OPCIONES_POR_CAMPO_BD, _
            EDOMATERIAS.REEST_CONOCIMIENTOS, _
            EDOMATERIAS.CUR_APROBADO _
        }

        'EDOMATERIAS.CURSADO_AUTORIZADO
        Dim MateriasCasoNormalRevalidadas As New List(Of EDOMATERIAS) From { _
            EDOMATERIAS.SIN_AUTORIZACION_DE_DEPTO, _
            EDOMATERIAS.NO_APROBADAS, _
            EDOMATERIAS.REPROBADAS_CON_EVALUACION, _
            EDOMATERIAS.EN_CURSO_AUTORIZADA, _
            EDOMATERIAS.PREINSCRITAS, _
            EDOMATERIAS.REGULARIZADAS _
        }

        ' With the flag set, the state must be in the special list. With it clear, the state must
        ' be absent from the normal list. For example, TERMINADAS is accepted either way, and
        ' NO_APROBADAS is rejected either way. REGULARIZADAS appears in both lists, so it is
        ' accepted only when the flag is set.
        If materia.CLaveRevalidada = Me.clave_materia_preinscrita Then
            'Si esta opcion es verdadera, se estan atendiendo materias revalidadas consideradas como no aprobadas pero que fueron cursadas 3 veces,
            'mientras que el estadp de la materia seleccionada debe ser del listado de MateriasCasoEspecialRevalidadas  
            If MateriasCasoEspecialRevalidadas.Contains(estadoMateria) AndAlso Me.bandera_caso_3avez_revalidacion = True Then
                Return True
            ElseIf Not MateriasCasoNormalRevalidadas.Contains(estadoMateria) AndAlso Me.bandera_caso_3avez_revalidacion = False Then
                Return True
            End If
        End If

        'Revalidada no valida
        Return False
    End Function

    '######################################################################################
    ' InsertaMateria_Inscripcion: preinscribir una materia    09/10/2008
    '######################################################################################
    Private Function InsertaMateria_Inscripcion(ByVal clave_materia_insertar As String, ByVal obj_tipo_modalidad_pre As TIPO_MODALIDAD_PRE, ByVal nivel As Short, ByVal tipo_materia As Short, _
                                                ByVal edo_insertar As EDOMATERIAS, ByVal clave_grupo_local As String, ByVal edoMateriaOriginal As EDOMATERIAS, ByRef esta_preinscrita_autorizada As Int16, _
                                                ByRef list_mat_preinscritas As ArrayList, ByRef list_mat_revalidadas_encontrada As ArrayList, ByRef list_matinscritas As ArrayList, ByVal obj_edo_inscripcion_insertado As EDO_INSCRIPCION, _
                                                ByVal clave_materia_inscribir_preinscribir As String, ByVal cambioGrupo As Boolean, ByVal obj_tipo_proceso As TIPOS_PROCESOS) As Boolean '09/02/2010

        '#################################################################################
        'PREINSCRIPCION SEMESTRE ANTERIOR (variable cambiogrupo false)

        'PREINSCRIPCION DADO EL CASO DE QUE:
        '1.- UNA MATERIA ES REVALIDADA Y ESTA TIENE OTRA MATERIA QUE LA SUSTITUYE
        '2.- UNA MATERIA ES REVALIDADA Y SU SUSTITUTA ES REQUISITO A PREINSCRIBIR
        '#################################################################################
        'PREINSCRIPCION SEMESTRE ACTUAL (variable cambiogrupo true)
        'PREINSCRIBIR EN CUALQUIER CASO DEL CAMBIO DE GRUPO
        '#################################################################################
        If obj_tipo_modalidad_pre = TIPO_MODALIDAD_PRE.INSCR_NORMAL_SEM_ANTERIOR AndAlso cambioGrupo = False Then
            ' Only for a normal previous-semester preinscription without a group change: the
            ' preinscribed list is rebuilt to reflect the revalidated courses, using the
            ' preinscription schedule type. Because the list is ByRef, the caller sees the new
            ' list even if the state change below fails.
            list_mat_preinscritas = Actualiza_lmateriasRevalidadas_en_lmateriasPreInscritas(clave_materia_insertar, list_mat_preinscritas, list_mat_revalidadas_encontrada, obj_tipo_modalidad_pre, _
                                                                                            int_ultimo_plan, str_carrera, nivel, tipo_materia, Convert.ToChar(TIPOS_HORARIOS.PREINSCRIPCION), Nothing, edoMateriaOriginal, clave_materia_inscribir_preinscribir, esta_preinscrita_autorizada)
        End If

        Dim no_oportunidad As Short = -1
        ' The three cancellation variants collapse to plain CANCELADA before the state change.
        Dim listaEdoCambiar As New List(Of EDOMATERIAS) From {EDOMATERIAS.CANCELADA, EDOMATERIAS.CANCELADA_X_REVALIDACION_USADA, EDOMATERIAS.CANCELADA_X_REPETIDA}

        If listaEdoCambiar.Contains(edo_insertar) Then
            edo_insertar = EDOMATERIAS.CANCELADA
        End If

        ' The state change must succeed before any inscribed list is touched. Each following step
        ' reads the list produced by the step before it. First the course is added to the
        ' inscribed list, then its fields are synced from the preinscribed and elective lists,
        ' then the inscribed states are updated. Last, those states are copied into the
        ' revalidated list.
        If Cambia_Edo_Materia_PRE_INS(edo_insertar, clave_materia_insertar, str_carrera, nivel, list_matrequisito, tipo_materia_preinscrita, False, 0, obj_edo_inscripcion_insertado, _
                                      clave_materia_inscribir_preinscribir, False, str_facultad, lniveles_largos, edoMateriaOriginal) Then
            Me.Compartida.Inserta_materia_lMaterias_Inscritas(clave_materia_insertar, list_matinscritas, list_mat_preinscritas, obj_tipo_proceso, list_mat_revalidadas_encontrada, "XXX", clave_grupo_local)
            list_matinscritas = Me.Compartida.Actualiza_Campos_list_matinscritas(list_mat_preinscritas, list_matinscritas, list_mat_electivas_opcion)  '####IMPORTANTE
            list_matinscritas = Actualizar_Edo_Lista_Inscritas(list_matinscritas, obj_tipo_modalidad_pre, clave_materia_inscribir_preinscribir) '14/10/2008 '####IMPORTANTE

            'Actualiza lista de materias revalidadas encontradas con el estado de la materia revalidada encontrada al buscar
            list_mat_revalidadas_encontrada = Me.Compartida.Actualiza_Edo_lMateriasRevalidadasEncontradas_de_MateriasInscritas(list_mat_revalidadas_encontrada, list_matinscritas)
        Else
            ' On a failed state change the user sees an error and False is returned. No
            ' inscribed-list update is made in that case.
            MessageBox.Show("Ocurrió un error al intentar inscribir la materia," + vbCrLf + "favor de intentarlo nuevamente.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    '################################################################################################################################
    '   Funcion que inserta en la lista de materias inscritas que se obtienen de las autorizaciones por consejo departamento
    '################################################################################################################################
    Private Sub Insertar_lInscripcionxConsejoLocal_lInscripcionxConsejo(ByRef lInscripcionxConsejo As ArrayList, ByVal lInscripcionxConsejoLocal As ArrayList)

        ' Replaces the caller's list with a new one, built by copying each entry through
        ' CreaObjeto. A Nothing or empty source yields an empty list, so the target is never left
        ' as Nothing.
        If Not lInscripcionxConsejoLocal Is Nothing AndAlso lInscripcionxConsejoLocal.Count > 0 Then
            Dim objInscripcionLocal As INSCRIPCIONXCONSEJO
            Dim objInscripcion As New INSCRIPCIONXCONSEJO

            lInscripcionxConsejo = New ArrayList
            For i As Short = 0 To lInscripcionxConsejoLocal.Count - 1
                objInscripcionLocal = CType(lInscripcionxConsejoLocal(i), INSCRIPCIONXCONSEJO)

                objInscripcion = New INSCRIPCIONXCONSEJO
                objInscripcion.CreaObjeto(objInscripcionLocal)
                lInscripcionxConsejo.Add(objInscripcion)
            Next

        ElseIf lInscripcionxConsejoLocal Is Nothing OrElse lInscripcionxConsejoLocal.Count = 0 Then
            lInscripcionxConsejo = New ArrayList
        End If

    End Sub

    '#############################################################
    '               Funcion que retorna las solicitudes hechas
    ' en la tabla de autorizaciones para los diferentes cortes
    '                                       11/11/2008
    '#############################################################
    Private Function Insertar_lSolicitudesAutorizaciones(ByVal lSolicitudesAutorizaciones As ArrayList, ByVal DT As DataTable) As ArrayList

        Dim objSolicitudes As SOLICITUDES_AUTORIZACIONES
        Dim existeClaveMateria As Boolean = False

        ' Data is used only when the table has rows and the first column of the first row is
        ' greater than -1. Otherwise the result is an empty list. The incoming list is always
        ' discarded.
        If Not DT Is Nothing AndAlso DT.Rows.Count > 0 AndAlso DT.Rows(0)(0) > -1 Then

            lSolicitudesAutorizaciones = New ArrayList

            ' Keeps one request per clave_materia_plan, and the first row for a key wins. For
            ' example, rows (A, x, g1), (B, y, g2), (A, z, g3) give entries for A with x, g1 and
            ' for B with y, g2.
            For i As Short = 0 To DT.Rows.Count - 1
                If lSolicitudesAutorizaciones.Count = 0 Then
                    lSolicitudesAutorizaciones.Add(New SOLICITUDES_AUTORIZACIONES(DT.Rows(i)("clave_materia_plan"), DT.Rows(i)("clave_materia_solicitud"), DT.Rows(i)("clave_Grupo")))
                Else
                    existeClaveMateria = False
                    For j As Short = 0 To lSolicitudesAutorizaciones.Count - 1
                        existeClaveMateria = False
                        objSolicitudes = CType(lSolicitudesAutorizaciones(j), SOLICITUDES_AUTORIZACIONES)
                        If objSolicitudes.claveMateria = DT.Rows(i)("clave_materia_plan") Then
                            existeClaveMateria = True
                            Exit For
                        End If
                    Next

                    If Not existeClaveMateria Then
                        lSolicitudesAutorizaciones.Add(New SOLICITUDES_AUTORIZACIONES(DT.Rows(i)("clave_materia_plan"), DT.Rows(i)("clave_materia_solicitud"), DT.Rows(i)("clave_Grupo")))
                    End If
                End If
            Next
        Else
            lSolicitudesAutorizaciones = New ArrayList
        End If

        Return lSolicitudesAutorizaciones

    End Function

    ' /////////////////////////////////////////////////////////////////////////////////////
    '       FUNCION QUE LANZA EL FORMULARIO FREVALIDACIONESVARIAS EN EL FORMULARIO
    '                                   20/01/2009
    ' /////////////////////////////////////////////////////////////////////////////////////
    Private Function LLamarRevalidacionesVarias(ByVal str_grupos As String, ByVal SqlConnection As SqlConnection, ByVal str_clave As String, ByVal obj_tipo_plan As AutorizacionesMaterias.FRevalidacionesVarias.TIPO_PLAN _
                                                , ByVal int_ultimo_plan As Int16, ByVal str_carrera As String, ByVal areaEspecializacion As Int16, ByVal cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar _
                                                , ByVal clave_materia_preinscrita As String, ByVal nombreMateriaClavePreinscrita As String, ByVal nivel_preinscrita As String, ByVal obj_edo_materia As AutorizacionesMaterias.FRevalidacionesVarias.EDOMATERIA _
                                                , ByVal obj_valida_nivel_plan_estudio As AutorizacionesMaterias.FRevalidacionesVarias.VALIDA_NIVEL_PLAN_ESTUDIO _
                                                , ByVal tiene_requisitos As Boolean, ByVal nivelValido As Boolean, ByVal aplicoCorte As Boolean _
                                                , ByVal generacion As Int16, ByVal str_plan As String, ByVal esIngles As Boolean, ByVal str_clave_grado As Char)
        ' Opens the multiple-revalidations dialog on the same connection string and forwards every
        ' argument, plus the group list and a fixed True. Mostrar_Dialogo_Autoriza reports whether
        ' an authorization now exists. The dialog is disposed and the field cleared before the
        ' result is used.
        C_FAUTORIZATEMPORALES = New AutorizacionesMaterias.FRevalidacionesVarias(SqlConnection.ConnectionString, str_clave, obj_tipo_plan, int_ultimo_plan, str_carrera _
                                                                       , areaEspecializacion, cicloEscolar, clave_materia_preinscrita, nombreMateriaClavePreinscrita, nivel_preinscrita, obj_edo_materia, obj_valida_nivel_plan_estudio, _
                                                                       tiene_requisitos, nivelValido, aplicoCorte, generacion, str_plan, str_grupos, esIngles, True, str_clave_grado)
        Dim ExisteAutorizacion As Boolean = C_FAUTORIZATEMPORALES.Mostrar_Dialogo_Autoriza
        If Not C_FAUTORIZATEMPORALES Is Nothing Then C_FAUTORIZATEMPORALES.Dispose() : C_FAUTORIZATEMPORALES = Nothing

        ' An authorization does not preinscribe anything by itself. The user is told to
        ' preinscribe the course as a separate step.
        If ExisteAutorizacion Then
            MessageBox.Show("Ahora es necesario que PRE-INSCRIBA la materia", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return ExisteAutorizacion

    End Function

    '###############################################################################################
    ' Funcion que actualiza el arreglo de materias revalidadas encontradas por haberse revalidado
    '###############################################################################################
    Private Function Modifica_lMaterias_Revalidadas_Encontrada_CUR(ByVal obj_inscrita As MAT_INSCRITAA, ByRef indice As Short, ByRef list_matrequisito As ArrayList, ByVal lniveles_largos As ArrayList) As MAT_INSCRITAA
        ' Walks the form's list_mat_revalidadas_encontrada field and looks up the map button for
        ' each entry's revalidated key. Regresa_ObjMateria may change indice, which is ByRef.
        ' obj_inscrita is returned unchanged and only supplies its inscription state.
        Dim obj_materia_revalidada As MAT_REV_USADAA
        Dim Obj_materia As CBotonMateria = Nothing
        For Each obj_materia_revalidada In list_mat_revalidadas_encontrada
            Obj_materia = Regresa_ObjMateria(obj_materia_revalidada.CLaveRevalidada, indice)
            If Not Obj_materia Is Nothing Then
                ' By De Morgan this is true when the button's state is TERMINADAS, REGULARIZADAS,
                ' REEST_CONOCIMIENTOS, DESC_CUR_APROBADO or PRE_INSCRITAS_SIN_AUTORIZAR. In those
                ' cases the revalidation is marked as used.
                If Not (Obj_materia.Regresa_EdoMateria <> EDOMATERIAS.TERMINADAS AndAlso Obj_materia.Regresa_EdoMateria <> EDOMATERIAS.REGULARIZADAS AndAlso _
                Obj_materia.Regresa_EdoMateria <> EDOMATERIAS.REEST_CONOCIMIENTOS AndAlso Obj_materia.Regresa_EdoMateria <> EDOMATERIAS.DESC_CUR_APROBADO) OrElse Obj_materia.Regresa_EdoMateria = EDOMATERIAS.PRE_INSCRITAS_SIN_AUTORIZAR Then
                    ' The course is cancelled as a used revalidation, the button remembers which
                    ' key revalidated it, and the list entry gets the same
                    ' CANCELADA_X_REVALIDACION_USADA state.
                    Cambia_Edo_Materia(Obj_materia, obj_materia_revalidada.CLaveRevalidada, list_matrequisito, EDOMATERIAS.CANCELADA_X_REVALIDACION_USADA, 0, obj_inscrita.Regresa_Edo_Inscripcion, lniveles_largos, Obj_materia.Regresa_EdoMateria)
                    Obj_materia.str_clave_materia_revalidada = obj_materia_revalidada.Clave
                    list_mat_revalidadas_encontrada = Me.Compartida.Inserta_Materia_lmaterias_revalidadas(list_mat_revalidadas_encontrada, obj_materia_revalidada.Clave, obj_materia_revalidada.CLaveRevalidada, EDOMATERIAS.CANCELADA_X_REVALIDACION_USADA, obj_materia_revalidada.TipoMateria, obj_materia_revalidada.incluyente)
                End If
            End If
        Next
        Return obj_inscrita
    End Function

    '########################################################################################################################
    '                                      FUNCION QUE MUESTRA O NO EL BOTON DE AUTORIZAR
    '########################################################################################################################
    Private Sub Mostrar_b_autorizar(ByVal mostrar As Boolean, ByVal grupo As String)
        ' By De Morgan the button follows mostrar when the group string contains any of the four
        ' group names, and is hidden otherwise. String.Contains is case-sensitive even under
        ' Option Compare Text. For example, "supervisoresescolarvisual" follows mostrar, while
        ' "Supervisoresescolarvisual" is hidden.
        If Not (Not grupo.Contains("grupo-computacion") AndAlso Not grupo.Contains("supervisoresescolarvisual") AndAlso Not grupo.Contains("coordinadoresposgrado")) _
            OrElse grupo.Contains("coordinadores-licenciatura") Then
            ts_autorizar_preinscripcion.Visible = mostrar
        Else
            ts_autorizar_preinscripcion.Visible = False
        End If
        ' Refresh redraws the tool strip so the visibility change shows at once.
        ToolStrip1.Refresh()
    End Sub

    '#########################################################################################################################################
    '    FUNCION QUE MUESTRA O NO EL FORMULARIO PARA INSCRIBIR LAS MATERIAS POR HORARIO POR MEDIO DEL BOTON
    '#########################################################################################################################################
    Private Sub Mostrar_b_inscribirxhoras(ByVal mostrar As Boolean, ByVal grupo As String)
        ' Both branches assign mostrar, so this button's visibility follows mostrar for any group.
        If (Not grupo.Contains("grupo-computacion") AndAlso Not grupo.Contains("supervisoresescolarvisual")) OrElse grupo.Contains("coordinadoresposgrado") Then
            ts_inscribir_mapa_horario.Visible = mostrar
        Else
            ts_inscribir_mapa_horario.Visible = mostrar
        End If
        ToolStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the authorizations window, either as a floating owned window (flotante) or as a modal
    ''' dialog. Afterwards it copies that window's council inscriptions into this form's
    ''' lInscripcionxConsejo.
    ''' </summary>
    Private Sub Mostrar_Dialogo_Autorizaciones2(ByVal flotante As Boolean, ByVal transparencia As Boolean)
        If flotante Then
            ' Before a floating window is opened, the first owned form named FAutorizaciones is
            ' closed, so an earlier floating copy is not left open beside the new one.
            If Not OwnedForms Is Nothing AndAlso OwnedForms.Length > 0 Then
                For i As Short = 0 To OwnedForms.Length - 1
                    If OwnedForms(i).Name = "FAutorizaciones" Then
                        OwnedForms(i).Close()
                        Exit For
                    End If
                Next
            End If
        End If

        ' CShort(str_plan) throws if str_plan is not numeric. The window receives the current
        ' connection, cycle, student key, groups, user and course list.
        obj_fautorizaciones = New FAutorizaciones(SqlConnection, Me.cicloEscolarInscripcion, str_carrera, CShort(str_plan), generacion, Me.str_clave, str_grupos, str_usuario, Me.list_materias)

        If flotante Then
            ' Places the window at this form's bottom-right corner, inset by ANCHO_AREAS_EXTRA.
            ' For example, a 1280x1000 form at (0, 0) and a 400x300 window give (1280 - 400 - 25,
            ' 1000 - 300 - 25) = (855, 675).
            obj_fautorizaciones.Location = New Point(Location.X + Me.Width - obj_fautorizaciones.Width - ANCHO_AREAS_EXTRA, Location.Y + Me.Height - obj_fautorizaciones.Height - ANCHO_AREAS_EXTRA)
            obj_fautorizaciones.myCaller = Me
            obj_fautorizaciones.AllowTransparency = transparencia
            ' Owning the window keeps it above this form, and it is found by name on the next
            ' call.
            Me.AddOwnedForm(obj_fautorizaciones)
        Else
            obj_fautorizaciones.AllowTransparency = transparencia
        End If

        ' Muestra_Dlg is told the mode before the window is shown.
        obj_fautorizaciones.Muestra_Dlg(flotante)

        ' Show returns at once and gives focus back to the map, while ShowDialog blocks until the
        ' dialog closes.
        If flotante Then
            obj_fautorizaciones.Show()
            Me.Focus()
        Else
            obj_fautorizaciones.ShowDialog()
        End If

        If obj_fautorizaciones.cerrar Then
            obj_fautorizaciones.Close()
        End If

        ' In floating mode this runs right after Show, so it copies the list as it is at that
        ' moment. In modal mode it copies the list left when the dialog closed.
        Insertar_lInscripcionxConsejoLocal_lInscripcionxConsejo(Me.lInscripcionxConsejo, obj_fautorizaciones.lInscripcionxConsejo)
    End Sub

End Class
