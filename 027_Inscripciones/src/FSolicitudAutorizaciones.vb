' Runs a dialog for requesting authorizations on one subject of a student: ticked action boxes
' (asuntos) and reason boxes (motivos) become rows saved through stored procedures. Several action
' boxes hide the form, switch fields of the calling FMapaCurricular into a temporary mode, run its
' tsm_menu_proceso_Click to pick a group or subject, then restore those fields and record the pick
' in listaEstatus. Callers pass the student keys to the constructor, set myCaller and call
' Inicia_Dialogo before showing it; Load and Shown then disable invalid boxes and build the grid
' table. On Agregar, listaEstatus becomes grid rows that are saved.
Option Compare Text
Imports Consultas_Alumnos
Imports Compartida.ForAll
Imports System.Data.SqlClient

''' <summary>
''' Holds the student and term keys given to the constructor, the subject's status parsed from text,
''' and listaEstatus, the pending choices keyed by plan subject plus status. Most handlers read or
''' write fields of myCaller, so none of them may run before myCaller is assigned.
''' </summary>
Public Class FSolicitudAutorizaciones
    ''' <summary>
    ''' Calling form whose process fields the picker handlers save, override and restore around each
    ''' tsm_menu_proceso_Click call. Its claveMateriaSeleccionadaAutorizaciones,
    ''' claveGrupoAutorizaciones, idElectivaAutorizaciones and nombreRevalidadaAutorizaciones fields
    ''' carry the pick back. Even the untick branches dereference it, so it must be set before any
    ''' box can change.
    ''' </summary>
    Public myCaller As FMapaCurricular
    ''' <summary>
    ''' Returned by Inicia_Dialogo and tested in Shown and after a failed Preinscribir pick; when
    ''' True the form closes itself at those points. Nothing in this class sets it to True.
    ''' </summary>
    Public cerrar As Boolean = False
    ''' <summary>
    ''' Gate for storing a preinscrita entry after a pick in the Preinscribir, Cambio Opción
    ''' Electiva and Baja Preinscripción handlers. Each sets it True on a usable pick and clears it
    ''' right after use, so it is normally False between events. bAgregar_Click declares a local of
    ''' the same name that hides this field.
    ''' </summary>
    Public sigue As Boolean = False
    ''' <summary>
    ''' True only while a picker call to myCaller.tsm_menu_proceso_Click is in progress; every
    ''' picker handler sets it just before the call and clears it right after.
    ''' </summary>
    Public noInsertarParaAutorizaciones As Boolean
    ''' <summary>
    ''' Code of the picker in progress: Cambio de Grupo stores 1, Alta de Materia 2, Baja de Materia
    ''' 3, Quitar SD 4 and Cambio Opción Electiva 5 before calling the caller. Most handlers put
    ''' NINGUNO back afterwards, while the electiva change leaves 5 and Baja Preinscripción sets 3
    ''' only after its call.
    ''' </summary>
    Public objINSCRIPCIONES_AUTORIZACIONES As Compartida.ForAll.INSCRIPCIONES_AUTORIZACIONES
    ''' <summary>
    ''' Cleared on Load; set True only when bAgregar_Click finishes its save loop without jumping to
    ''' AQUI, or when bSalir_Click receives NORMAL_CONTINUAR.
    ''' </summary>
    Public agregoSolicitudAutorizacion As Boolean
    ''' <summary>
    ''' Status of the subject as parsed by AsignaTextoEstatus. It decides which boxes
    ''' HabilitaAsuntosValidos disables and which preconditions the handlers enforce, and it is the
    ''' second half of the key of every listaEstatus entry.
    ''' </summary>
    Public Enum ESTATUS
        sin_estado = 0
        preinscrita = 1
        inscrita = 2
        sin_derecho = 3
        reprobada = 4
    End Enum
    ''' <summary>
    ''' Reason numbers written as text into the motivo columns of a grid row; for example a ticked
    ''' Olvido box writes "3" and a ticked TieneCorte box writes "8", which bAgregar_Click then
    ''' passes on as the motivo id of an insert.
    ''' </summary>
    Public Enum MOTIVOS
        Falta_Calificacion = 1
        Caso_Especial = 2
        Olvido_Hacerlo = 3
        Permitir_Continuar = 4
        Regularizar_Condicion = 5
        Solicitud_Conserjeria = 6
        Solicitud_Sociedad = 7
        Tiene_Corte = 8
        Solicitud_Sociedad_Conserjeria = 9
        Movilidad = 10
    End Enum
    ''' <summary>
    ''' One pending choice: the plan subject, the status slot it fills, and the subject, group and
    ''' electiva picked for it. Being a structure, it is boxed as a copy inside listaEstatus, so
    ''' changing one means taking it out, editing the copy and adding it back, as
    ''' InsertaListaEstatus does.
    ''' </summary>
    Public Structure SOLICITUD_AUTORIZACIONES
        Public claveMateria As String
        Public objEstatus As ESTATUS
        Public claveMateriaSeleccionada As String
        Public claveGrupo As String
        Public idElectiva As Short
        Public edoMateriaOriginal As Compartida.ForAll.EDOMATERIAS
        Public idTipoModalidad As Short
        Public claveMateriaAntes As String
        Public grupoSaturado As Boolean

        ''' <summary>
        ''' Fills every field from the arguments in declaration order; InsertaListaEstatus always
        ''' passes claveMateriaPlanEstudios as claveMateria, which is what the list helpers later
        ''' match on.
        ''' </summary>
        Sub New(ByVal claveMateria As String, ByVal objEstatus As ESTATUS, ByVal claveMateriaSeleccionada As String, ByVal claveGrupo As String, ByVal idElectiva As Short, ByVal edoMateriaOriginal As Compartida.ForAll.EDOMATERIAS, ByVal idTipoModalidad As Short, ByVal claveMateriaAntes As String, ByVal grupoSaturado As Boolean)
            With Me
                .claveMateria = claveMateria
                .objEstatus = objEstatus
                .claveMateriaSeleccionada = claveMateriaSeleccionada
                .claveGrupo = claveGrupo
                .idElectiva = idElectiva
                .edoMateriaOriginal = edoMateriaOriginal
                .idTipoModalidad = idTipoModalidad
                .claveMateriaAntes = claveMateriaAntes
                .grupoSaturado = grupoSaturado
            End With
        End Sub

    End Structure

    ''' <summary>
    ''' Stays sin_estado until Inicia_Dialogo parses the status text, so if Load ran before that
    ''' call every status rule would act as for sin_estado.
    ''' </summary>
    Private objEstatus As ESTATUS = ESTATUS.sin_estado
    Private grupo As String = ""
    ''' <summary>
    ''' From Inicia_Dialogo; when False, Load sets Opacity to 0 so the form stays invisible while
    ''' open.
    ''' </summary>
    Private mostrar As Boolean
    ''' <summary>
    ''' Pending choices, Nothing until the first InsertaListaEstatus call creates it. Every insert
    ''' passes claveMateriaPlanEstudios with status inscrita, preinscrita or sin_derecho, and an
    ''' entry with the same pair is replaced, so the list holds at most three entries.
    ''' </summary>
    Private listaEstatus As ArrayList
    ''' <summary>
    ''' Grid row count taken when Shown ran; ValidarDatos compares it with the current count to
    ''' choose which exit question to ask.
    ''' </summary>
    Private noRegistrosInicio As Short
    Private claveUnica, claveCarrera As String
    Private generacion, clavePlanEstudios As Short
    Private ciclo, periodo, solicito As String
    ''' <summary>
    ''' True after a successful Cambio Opción Electiva pick and False once that box is unticked or
    ''' the pick fails. While True, Alta de Materia starts its picker from claveMateriaCambiada and
    ''' BuscarDatosListaEstatus also reads entries of any status.
    ''' </summary>
    Private casoCambiaElectiva As Boolean = False
    ''' <summary>
    ''' Initial selected subject from Inicia_Dialogo, stored as the earlier subject of a baja or an
    ''' electiva change; Baja de Materia falls back to the picked subject when this is empty.
    ''' </summary>
    Private claveMateriaAntes As String = ""
    ''' <summary>
    ''' Label text shown at open, either the selected subject or the free-elective type; it is put
    ''' back when Cambio Opción Electiva is unticked.
    ''' </summary>
    Private revalidadaInicial As String = ""
    ''' <summary>
    ''' Plan subject key from the constructor; every list helper matches entries on it, and it
    ''' becomes the clave_materia cell of every grid row.
    ''' </summary>
    Public claveMateriaPlanEstudios As String
    Public edoMateria As Compartida.ForAll.EDOMATERIAS
    ''' <summary>
    ''' Subject picked by the last successful electiva change, cleared before each such pick.
    ''' </summary>
    Public claveMateriaCambiada As String = ""
    ''' <summary>
    ''' Reset to False before the group pickers and passed into InsertaListaEstatus after them, so
    ''' whatever it holds when the picker returns is what the entry keeps.
    ''' </summary>
    Public grupoSaturado As Boolean
    Private SolicitudFueraFechas As Boolean

    ''' <summary>
    ''' Outcome of Inserta_Inserta_AlumnoAutorizaciones_BD. bAgregar_Click tests it as a Boolean, so
    ''' NO_INSERTO (0) counts as failure and both NUEVO and EXISTE count as success.
    ''' </summary>
    Enum RETORNO
        NO_INSERTO = 0
        NUEVO = 1
        EXISTE = 2
    End Enum

    Private materia As String
    ''' <summary>
    ''' Default subject handed to every picker through claveMateriaSeleccionadaAutorizaciones; an
    ''' empty string means no preselection.
    ''' </summary>
    Private claveMateriaSeleccionadaInicial As String = ""

    ''' <summary>
    ''' Result of ValidarDatos: NORMAL_CONTINUAR lets bAgregar_Click save, NORMAL_CANCELAR keeps the
    ''' form open, SALIR_CANCELAR closes without saving, and SALIR_CONTINUAR makes bSalir_Click ask
    ''' once more before closing.
    ''' </summary>
    Enum VALIDAR_DATOS
        NORMAL_CONTINUAR = 0
        NORMAL_CANCELAR = 1
        SALIR_CONTINUAR = 2
        SALIR_CANCELAR = 3
    End Enum

    ''' <summary>
    ''' Loads the subject into the form and returns cerrar; with no As clause the declared return
    ''' type is Object. It must run before Load, because Load reads the objEstatus and mostrar
    ''' values set here.
    ''' </summary>
    Public Function Inicia_Dialogo(ByVal flotante As Boolean, ByVal mostrar As Boolean, ByVal materia As String, ByVal status As String, ByVal grupo As String, ByVal MateriaSeleccionada As String, ByVal claveMateriaSeleccionadaInicial As String, ByVal TipoElectivaLibre As String, ByVal clave_tipo_materia As Compartida.ForAll.TIPOS_MATERIAS)
        Me.mostrar = mostrar
        Me.materia = materia
        lbMateria.Text = materia
        claveMateriaAntes = claveMateriaSeleccionadaInicial
        ' Option Compare Text makes these <> tests case-insensitive, so a selection that differs
        ' only in letter case counts as the same subject and hides the revalidated label. A
        ' selected subject wins over TipoElectivaLibre when both are given.
        If MateriaSeleccionada <> "" AndAlso Me.materia <> MateriaSeleccionada Then
            lbMateriaTextRevalida.Visible = True
            lbMateriaRevalidada.Visible = True
            lbMateriaRevalidada.Text = MateriaSeleccionada
            revalidadaInicial = MateriaSeleccionada
        ElseIf TipoElectivaLibre <> "" Then
            lbMateriaTextRevalida.Visible = True
            lbMateriaRevalidada.Visible = True
            lbMateriaRevalidada.Text = TipoElectivaLibre
            revalidadaInicial = TipoElectivaLibre
        Else
            lbMateriaRevalidada.Visible = False
            lbMateriaTextRevalida.Visible = False
            revalidadaInicial = ""
        End If

        ' Status is parsed before the electiva test below, which needs objEstatus.
        Call AsignaTextoEstatus(status, objEstatus)
        lbEstatus.Text = status
        Me.grupo = grupo
        Me.claveMateriaSeleccionadaInicial = claveMateriaSeleccionadaInicial
        ' String.Contains is ordinal and ignores Option Compare Text, so the name checks are
        ' case-sensitive. The box appears only for a subject that looks elective by name or type
        ' and is already inscrita or preinscrita; for example a lower-case "optativa libre" of an
        ' ordinary type stays hidden.
        If (materia.Contains("OPTATIVA LIBRE") OrElse clave_tipo_materia = TIPOS_MATERIAS.ELECTIVA OrElse materia.Contains("ELECTIVO DE") OrElse clave_tipo_materia = TIPOS_MATERIAS.ELECTIVA_PROFESIONAL OrElse clave_tipo_materia = TIPOS_MATERIAS.ELECTIVA_LIBRE OrElse materia.Contains("ELECTIVO LIBRE")) AndAlso (objEstatus = ESTATUS.inscrita OrElse objEstatus = ESTATUS.preinscrita) Then
            skinChbCambioElectiva.Visible = True
        End If

        ' A non-floating dialog is made fully opaque and centred; a floating one keeps its
        ' designer position and gets its opacity from Load.
        If Not flotante Then
            Me.Opacity = 1
            Me.StartPosition = FormStartPosition.CenterScreen
        End If
        Return Me.cerrar
    End Function

    ''' <summary>
    ''' Maps status text to ESTATUS through the ByRef argument. Select Case follows Option Compare
    ''' Text, so "Inscrita" matches INSCRITA; any other text, including an empty string, gives
    ''' sin_estado.
    ''' </summary>
    Private Sub AsignaTextoEstatus(ByVal estatus As String, ByRef objEstatus As ESTATUS)
        Select Case estatus
            Case "PREINSCRITA"
                objEstatus = FSolicitudAutorizaciones.ESTATUS.preinscrita
            Case "INSCRITA"
                objEstatus = FSolicitudAutorizaciones.ESTATUS.inscrita
            Case "SIN DERECHO"
                objEstatus = FSolicitudAutorizaciones.ESTATUS.sin_derecho
            Case "REPROBADA"
                objEstatus = FSolicitudAutorizaciones.ESTATUS.reprobada
            Case Else
                objEstatus = FSolicitudAutorizaciones.ESTATUS.sin_estado
        End Select
    End Sub

    ''' <summary>
    ''' Leaves the student keys Nothing, so stored procedure calls made from a form built this way
    ''' receive Nothing for them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stores the student, plan and term keys that every stored procedure call uses; claveMateria
    ''' becomes claveMateriaPlanEstudios, the key of all listaEstatus entries.
    ''' </summary>
    Public Sub New(ByVal claveUnica As String, ByVal claveCarrera As String, ByVal generacion As Short, ByVal clavePlanEstudios As Short, ByVal ciclo As String, ByVal periodo As String, ByVal solicito As String, ByVal claveMateria As String, ByVal edoMateria As Compartida.ForAll.EDOMATERIAS, ByVal SolicitudFueraFechas1 As Boolean)
        Me.claveUnica = claveUnica
        Me.claveCarrera = claveCarrera
        Me.generacion = generacion
        Me.clavePlanEstudios = clavePlanEstudios
        Me.ciclo = ciclo
        Me.periodo = periodo
        Me.solicito = solicito
        Me.claveMateriaPlanEstudios = claveMateria
        Me.edoMateria = edoMateria
        SolicitudFueraFechas = SolicitudFueraFechas1
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Alta de Materia: refuses and unticks unless the status and the other boxes allow it,
    ''' otherwise runs the group picker through skinChbAltaMateria2_CheckStateChanged with this box
    ''' as sender. Example: status sin_derecho with Preinscribir ticked passes the first test, fails
    ''' neither of the next two, and reaches the picker.
    ''' </summary>
    Private Sub skinChbAltaMateria_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbAltaMateria.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            If objEstatus <> ESTATUS.preinscrita AndAlso objEstatus <> ESTATUS.inscrita AndAlso skinChbPreinscripcionAlta.CheckState = Windows.Forms.CheckState.Unchecked Then
                ' Unticking from inside the handler raises CheckStateChanged again and lands in
                ' the Else branch below, which only resets the colour.
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Es necesario marcar la opción PREINSCRIBIR, antes", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (objEstatus = ESTATUS.preinscrita AndAlso skinChbPreinscripcionBaja.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Solamente puedes una de los dos opciones: 'Alta de Materia' o 'Baja Preinscripción'.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (objEstatus = ESTATUS.inscrita AndAlso skinChbBajaMateria.CheckState = Windows.Forms.CheckState.Unchecked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Es necesario tener marcada la opción: 'Baja de Materia'.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                ' Passes this box as sender, so the picker's outcome colours or unticks Alta de
                ' Materia itself.
                skinChbAltaMateria2_CheckStateChanged(sender, e)
            End If
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Cambio de Grupo: refused while Cambio Opción Electiva is ticked; otherwise it clears Alta
    ''' and Baja, runs the caller in INSCRIBIR / REINICIO_MATERIAS_ALUMNO mode and stores the picked
    ''' group as the inscrita entry. An empty claveGrupoAutorizaciones after the call means nothing
    ''' was picked, and the box is unticked.
    ''' </summary>
    Private Sub skinChbCambioGrupo_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbCambioGrupo.CheckStateChanged
        If (DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked) Then
            If (skinChbCambioElectiva.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Solamente puedes una de los dos opciones: 'Cambio de Grupo ' o 'Cambio Opción Electiva' ", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                noInsertarParaAutorizaciones = True
                ' Clearing these keeps Cambio de Grupo exclusive with Alta and Baja inside the
                ' form.
                If skinChbAltaMateria2.CheckState = CheckState.Checked Then
                    skinChbAltaMateria2.CheckState = CheckState.Unchecked
                End If
                If skinChbBajaMateria.CheckState = CheckState.Checked Then
                    skinChbBajaMateria.CheckState = CheckState.Unchecked
                End If
                ' The four caller fields are saved here and written back after the call, so the
                ' caller returns to its own mode once the picker finishes; the order save,
                ' override, call, restore has to be kept.
                Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
                myCaller.obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR
                Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
                myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.REINICIO_MATERIAS_ALUMNO
                Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
                myCaller.esta_preinscrita_autorizada = 1
                Dim save_str_grupos = myCaller.str_grupos
                myCaller.str_grupos = "grupo-computacion"
                ' Resets the picker outputs: selection defaults to the initial subject, electiva
                ' to -1 and group to empty; the caller writes its choice back into these fields.
                myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
                myCaller.idElectivaAutorizaciones = -1
                myCaller.claveGrupoAutorizaciones = ""
                ' Lets an entry already in listaEstatus, such as one left by an electiva change,
                ' override the starting selection and electiva id before the picker opens.
                Call BuscarDatosListaEstatus(listaEstatus, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.idElectivaAutorizaciones, casoCambiaElectiva)
                objINSCRIPCIONES_AUTORIZACIONES = 1
                grupoSaturado = False
                ' The form is hidden while tsm_menu_proceso_Click runs, which returns only when
                ' the caller's process is done, and is shown again afterwards.
                Me.Opacity = 0
                Me.Visible = False
                Me.Refresh()
                myCaller.tsm_menu_proceso_Click(sender, Nothing)
                Me.Opacity = 100
                Me.Visible = True
                Me.Refresh()

                myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
                myCaller.obj_proceso_realizar = save_obj_proceso_realizar
                myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
                myCaller.str_grupos = save_str_grupos
                objINSCRIPCIONES_AUTORIZACIONES = INSCRIPCIONES_AUTORIZACIONES.NINGUNO
                noInsertarParaAutorizaciones = False
                ' A non-empty group means the picker chose one; the inscrita entry is then added
                ' or updated with the caller's modality and the saturation flag.
                If myCaller.claveGrupoAutorizaciones <> "" Then
                    listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.inscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, False, "-1",
                                                          grupoSaturado)
                    DirectCast(sender, CheckBox).ForeColor = Color.Blue
                Else
                    DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                End If
            End If
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Group picker for Alta de Materia, reached only from skinChbAltaMateria_CheckStateChanged, so
    ''' sender is that box. It uses the same save, override, call and restore frame as Cambio de
    ''' Grupo, but starts with electiva 0 and may skip the call.
    ''' </summary>
    Private Sub skinChbAltaMateria2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        noInsertarParaAutorizaciones = True
        Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
        myCaller.obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR
        Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
        myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.REINICIO_MATERIAS_ALUMNO
        Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
        myCaller.esta_preinscrita_autorizada = 1
        Dim save_str_grupos = myCaller.str_grupos
        myCaller.str_grupos = "grupo-computacion"
        ' After an electiva change the picker starts from the newly chosen subject, falling back
        ' to the initial one when none was kept.
        If Not casoCambiaElectiva Then
            myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
        Else
            myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaCambiada <> "", claveMateriaCambiada, claveMateriaSeleccionadaInicial)
        End If
        myCaller.idElectivaAutorizaciones = 0
        myCaller.claveGrupoAutorizaciones = ""
        Call BuscarDatosListaEstatus(listaEstatus, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.idElectivaAutorizaciones, casoCambiaElectiva)
        objINSCRIPCIONES_AUTORIZACIONES = 2
        Me.Opacity = 0
        Me.Visible = False
        Me.Refresh()

        ' The picker runs only for electiva 0, or for 1 with a subject selected. Trace: idElectiva
        ' starts at 0; if BuscarDatosListaEstatus copies 1 and a key, the picker runs; if it
        ' copies any other value, the notice appears and, with the group still empty, the box is
        ' unticked below.
        If (myCaller.idElectivaAutorizaciones = 1 AndAlso myCaller.claveMateriaSeleccionadaAutorizaciones <> "") OrElse myCaller.idElectivaAutorizaciones = 0 Then
            grupoSaturado = False
            myCaller.tsm_menu_proceso_Click(sender, Nothing)
        Else
            MessageBox.Show("Este tipo de electivas libre no cuenta con grupo para inscripción en la facultad", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.Opacity = 100
        Me.Visible = True
        Me.Refresh()

        myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
        myCaller.obj_proceso_realizar = save_obj_proceso_realizar
        myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
        myCaller.str_grupos = save_str_grupos
        objINSCRIPCIONES_AUTORIZACIONES = INSCRIPCIONES_AUTORIZACIONES.NINGUNO
        noInsertarParaAutorizaciones = False
        ' With a group picked the inscrita entry is stored with an earlier subject of "-1";
        ' otherwise unticking Alta de Materia re-enters its handler, which only recolours it.
        If myCaller.claveGrupoAutorizaciones <> "" Then
            listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.inscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, False, "-1",
                                                  grupoSaturado)
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
        End If
        DirectCast(sender, CheckBox).Refresh()

    End Sub

    ''' <summary>
    ''' Baja de Materia: clears Alta and Cambio de Grupo, refuses while Cambio Opción Electiva is
    ''' ticked, then runs the caller in INSCRIBIR / INSCRIPCION_EXTRATIEMPO mode. Unlike the other
    ''' group pickers it stores the inscrita entry whatever the caller returns, flagged as a baja.
    ''' </summary>
    Private Sub skinChbBajaMateria_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbBajaMateria.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue

            If skinChbAltaMateria2.CheckState = CheckState.Checked Then
                skinChbAltaMateria2.CheckState = CheckState.Unchecked
            End If
            If skinChbCambioGrupo.CheckState = CheckState.Checked Then
                skinChbCambioGrupo.CheckState = CheckState.Unchecked
            End If
            ' The electiva change has to be ticked after the baja, so ticking Baja second is
            ' refused and undone.
            If skinChbCambioElectiva.CheckState = CheckState.Checked Then
                MessageBox.Show("Es necesario marcar BAJA DE MATERIA antes de CAMBIO DE OPCIÓN...", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                DirectCast(sender, CheckBox).ForeColor = Color.Black
                DirectCast(sender, CheckBox).CheckState = CheckState.Unchecked
                Exit Sub
            End If

            Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
            myCaller.obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR
            Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
            myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.INSCRIPCION_EXTRATIEMPO
            Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
            myCaller.esta_preinscrita_autorizada = 1
            Dim save_str_grupos = myCaller.str_grupos
            myCaller.str_grupos = "grupo-computacion"
            myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
            myCaller.idElectivaAutorizaciones = -1
            myCaller.claveGrupoAutorizaciones = ""
            noInsertarParaAutorizaciones = True
            objINSCRIPCIONES_AUTORIZACIONES = 3
            Me.Opacity = 0
            Me.Visible = False
            Me.Refresh()
            myCaller.tsm_menu_proceso_Click(sender, Nothing)
            Me.Opacity = 100
            Me.Visible = True
            Me.Refresh()

            myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
            myCaller.obj_proceso_realizar = save_obj_proceso_realizar
            myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
            myCaller.str_grupos = save_str_grupos
            objINSCRIPCIONES_AUTORIZACIONES = INSCRIPCIONES_AUTORIZACIONES.NINGUNO
            noInsertarParaAutorizaciones = False
            ' esBaja True lets InsertaListaEstatus turn electiva -1 into 0 when a different
            ' subject is selected. The earlier subject is claveMateriaAntes, or the picked subject
            ' when that is empty. Because the key is plan subject plus inscrita, this replaces an
            ' entry left by Alta or Cambio de Grupo, updating only its selection and group.
            listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.inscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, True,
                                              IIf(claveMateriaAntes = "", myCaller.claveMateriaSeleccionadaAutorizaciones, claveMateriaAntes), False)
            ' Cleared so that a later handler does not read this group as a fresh pick.
            myCaller.claveGrupoAutorizaciones = ""
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Preinscribir: a sin_derecho subject needs Quitar SD ticked first. Otherwise it checks the
    ''' student's preinscription count and, only when that check returns an empty string, runs the
    ''' caller in PRE_INSCRIPCION / VERIFICAR_INS_PRE mode. Unticking removes the preinscrita entry
    ''' and restores the subject label.
    ''' </summary>
    Private Sub skinChbPreinscripcion_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbPreinscripcionAlta.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            If objEstatus = ESTATUS.sin_derecho AndAlso skinChbQuitarSD.CheckState = Windows.Forms.CheckState.Unchecked Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Debes marcar antes la opción de eliminar SD", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                noInsertarParaAutorizaciones = True
                Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
                myCaller.obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION
                Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
                myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.VERIFICAR_INS_PRE
                Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
                myCaller.esta_preinscrita_autorizada = 0
                Dim save_str_grupos = myCaller.str_grupos
                myCaller.str_grupos = "supervisoresescolarvisual"
                myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
                myCaller.claveGrupoAutorizaciones = ""
                myCaller.idElectivaAutorizaciones = -1
                myCaller.nombreRevalidadaAutorizaciones = ""
                ' An empty result means the count is under the limit; any other text is shown as a
                ' warning and the box is unticked. A new connection is built for this one call.
                Dim retorno As String = Consulta_No_PreInscritas_BD(claveUnica, ciclo, periodo, claveCarrera, clavePlanEstudios, generacion, New SqlConnection(My.Settings.TMP_escolarConnectionString))
                If retorno = "" Then
                    Me.Opacity = 0
                    Me.Visible = False
                    Me.Refresh()
                    myCaller.tsm_menu_proceso_Click(sender, Nothing)
                    Me.Opacity = 100
                    Me.Visible = True
                    Me.Refresh()

                    myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
                    myCaller.obj_proceso_realizar = save_obj_proceso_realizar
                    myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
                    myCaller.str_grupos = save_str_grupos
                    objINSCRIPCIONES_AUTORIZACIONES = INSCRIPCIONES_AUTORIZACIONES.NINGUNO
                    noInsertarParaAutorizaciones = False
                    ' A pick is usable when the caller set an electiva id other than -1 or a
                    ' subject; a returned revalidated name that differs from the label is shown
                    ' beneath it.
                    If myCaller.idElectivaAutorizaciones <> -1 OrElse myCaller.claveMateriaSeleccionadaAutorizaciones <> "" Then
                        If myCaller.nombreRevalidadaAutorizaciones <> "" Then
                            lbMateria.Text = lbMateria.Text
                            If lbMateria.Text <> myCaller.nombreRevalidadaAutorizaciones Then
                                lbMateriaTextRevalida.Visible = True
                                lbMateriaRevalidada.Visible = True
                                lbMateriaRevalidada.Text = myCaller.nombreRevalidadaAutorizaciones
                            Else
                                lbMateriaTextRevalida.Visible = False
                                lbMateriaRevalidada.Visible = False
                            End If
                        End If
                        sigue = True
                    End If
                    ' sigue is the public field, so a True already in it also lets the entry
                    ' through; it is cleared as soon as it is used.
                    If sigue Then
                        DirectCast(sender, CheckBox).ForeColor = Color.Blue
                        sigue = False
                        listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.preinscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, False, "-1",
                                                           False)
                    Else
                        ' Unticking here re-enters the Else branch below, which removes any
                        ' preinscrita entry and hides the revalidated label; when cerrar is set
                        ' the whole form then closes.
                        DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                        If cerrar Then
                            Me.Close()
                        End If
                    End If

                Else
                    ' The same re-entry into the Else branch happens when the count check fails.
                    DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                    MessageBox.Show(retorno, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If


            End If
        Else
            ' EliminaListaEstatus matches only on plan subject and status, so the other arguments
            ' read from myCaller take no part in which entry is removed.
            listaEstatus = EliminaListaEstatus(listaEstatus, ESTATUS.preinscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones)
            lbMateria.Text = materia
            lbMateriaTextRevalida.Visible = False
            lbMateriaRevalidada.Visible = False
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Quitar SD: ticking runs the caller in INSCRIBIR / VERIFICAR_INS_PRE mode and always stores a
    ''' sin_derecho entry with no group and electiva 0. Every change to Unchecked reaches the Else
    ''' branch, including the reset in bAgregar_Click when the box was ticked, and shows the
    ''' permission notice; the sin_derecho entry stays in the list.
    ''' </summary>
    Private Sub skinChbQuitarSD_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbQuitarSD.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
            myCaller.obj_proceso_realizar = PROCESO_REALIZAR.INSCRIBIR
            Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
            myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.VERIFICAR_INS_PRE
            Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
            myCaller.esta_preinscrita_autorizada = 1
            Dim save_str_grupos = myCaller.str_grupos
            myCaller.str_grupos = "grupo-computacion"
            myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
            myCaller.idElectivaAutorizaciones = -1
            myCaller.claveGrupoAutorizaciones = ""
            noInsertarParaAutorizaciones = True
            objINSCRIPCIONES_AUTORIZACIONES = 4
            Me.Opacity = 0
            Me.Visible = False
            Me.Refresh()
            myCaller.tsm_menu_proceso_Click(sender, Nothing)
            Me.Opacity = 100
            Me.Visible = True
            Me.Refresh()

            myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
            myCaller.obj_proceso_realizar = save_obj_proceso_realizar
            myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
            myCaller.str_grupos = save_str_grupos
            objINSCRIPCIONES_AUTORIZACIONES = INSCRIPCIONES_AUTORIZACIONES.NINGUNO
            noInsertarParaAutorizaciones = False
            listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.sin_derecho, myCaller.claveMateriaSeleccionadaAutorizaciones, "", 0, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, False, "-1", False)
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
            DirectCast(sender, CheckBox).Refresh()
        Else
            ' Setting Unchecked on a box that is already unchecked raises no further event, so
            ' this line does not loop.
            DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
            MessageBox.Show("No tiene permiso para solicitar esta autorización", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Motivo boxes only change colour here; their values are read from CheckState when the grid
    ''' row is built.
    ''' </summary>
    Private Sub skinChbFaltaCalificacion_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbFaltaCalificacion.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' A ticked Olvido box is written as "3" into its motivo column.
    ''' </summary>
    Private Sub skinChbOlvido_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbOlvido.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' A ticked box writes MOTIVOS.Solicitud_Conserjeria, "6", into the SolConserjeriaSociedad
    ''' column.
    ''' </summary>
    Private Sub skinChbSolicitudSociedad_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbSolicitudSociedadConserjeria.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so no control in this class is bound to it by declaration.
    ''' </summary>
    Private Sub skinChbSolicitudConsejeria_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' A ticked box writes MOTIVOS.Tiene_Corte, "8", into the TieneCorte column.
    ''' </summary>
    Private Sub skinChbTieneCorte_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbTieneCorte.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' A ticked box writes MOTIVOS.Regularizar_Condicion, "5", into the Regularizarse column.
    ''' </summary>
    Private Sub skinChbRegularizarse_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbRegularizarse.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Counts as a motivo in ValidarDatos, while its grid column is always written as "0", so
    ''' bAgregar_Click never turns it into a motivo id.
    ''' </summary>
    Private Sub skinChbCasoEspecial_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbCasoEspecial.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Continuar Estudios requires Quitar SD ticked first; the refusal's untick re-enters this
    ''' handler's Else branch, which only recolours.
    ''' </summary>
    Private Sub skinChbContinuarEstudios_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbContinuarEstudios.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            If skinChbQuitarSD.CheckState = Windows.Forms.CheckState.Unchecked Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Es necesario marcar el asunto 'QUITAR SD'", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                DirectCast(sender, CheckBox).ForeColor = Color.Blue
            End If
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Saves the request: once ValidarDatos(True) allows it, listaEstatus becomes grid rows, and
    ''' within each row every non-"0" asunto is paired with every non-"0" motivo. The first pair
    ''' creates the authorization through Inserta_AutorizacionAlumnos2 and returns its id; later
    ''' pairs attach to that id. All boxes are then cleared and the form closes; a failed first
    ''' insert jumps to AQUI and closes without clearing or setting agregoSolicitudAutorizacion.
    ''' </summary>
    Private Sub bAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAgregar.Click
        If ValidarDatos(True) = VALIDAR_DATOS.NORMAL_CONTINUAR Then
            Dim msgError As String = ""
            Dim objSolictud As SOLICITUD_AUTORIZACIONES = Nothing
            Dim idAutorizacion As Long = -1
            Dim idAsuntoXautorizacion As Long = -1
            Dim ListMotivos As ArrayList = New ArrayList
            Dim ListAsuntos As ArrayList = New ArrayList
            If AgregarSolicitudesDataGridView(listaEstatus) Then
                ' Local flag hiding the field of the same name: False until the first pair has
                ' been inserted, then True so every later pair goes through the second procedure.
                Dim sigue As Boolean = False
                For i As Short = 0 To dgvAutorizaciones.Rows.Count - 1
                    ' Cells 5 to 10 are AltaMateria, AltaMateria2, BajaMateria, CambioGrupo,
                    ' Preinscripcion and QuitarSD in the column order of
                    ' Crea_Columnas_DataTablexCodigo; cells 24 and 25 are BajaPreinscripcion and
                    ' CambioElectiva. The comparison with "0" relies on these cells holding text.
                    For ci As Short = 5 To 10
                        If dgvAutorizaciones.Rows(i).Cells(ci).Value <> "0" Then
                            ListAsuntos.Add(dgvAutorizaciones.Rows(i).Cells(ci).Value)
                        End If

                    Next
                    If dgvAutorizaciones.Rows(i).Cells(24).Value <> "0" Then
                        ListAsuntos.Add(dgvAutorizaciones.Rows(i).Cells(24).Value)
                    End If
                    If dgvAutorizaciones.Rows(i).Cells(25).Value <> "0" Then
                        ListAsuntos.Add(dgvAutorizaciones.Rows(i).Cells(25).Value)
                    End If

                    ' Cells 11 to 18 are the motivo columns CasoEspecial through TieneCorte, and
                    ' cell 23 is Movilidad. Example: Olvido and TieneCorte ticked give ListMotivos
                    ' "3" then "8".
                    For cj As Short = 11 To 18
                        If dgvAutorizaciones.Rows(i).Cells(cj).Value <> "0" Then
                            ListMotivos.Add(dgvAutorizaciones.Rows(i).Cells(cj).Value)
                        End If
                    Next
                    If dgvAutorizaciones.Rows(i).Cells(23).Value <> "0" Then
                        ListMotivos.Add(dgvAutorizaciones.Rows(i).Cells(23).Value)
                    End If

                    ' Pairs run asunto first, motivo second. With one asunto and motivos "3" and
                    ' "8", on the last row the pair with "3" goes to the header insert and the
                    ' pair with "8" to Inserta_Motivo_Asunto_AutorizacionesAlumnos_BD. While the
                    ' flag is False, rows before the last add nothing.
                    For h As Short = 0 To ListAsuntos.Count - 1
                        For n As Short = 0 To ListMotivos.Count - 1
                            If Not sigue Then
                                If i = dgvAutorizaciones.Rows.Count - 1 Then
                                    ' The electiva id sent is the caller's current value, with
                                    ' anything below 1 sent as 0. The RETORNO result is tested as
                                    ' a Boolean: NUEVO or EXISTE sets the flag and has filled
                                    ' idAutorizacion, NO_INSERTO jumps to AQUI.
                                    If Inserta_Inserta_AlumnoAutorizaciones_BD(claveUnica, claveCarrera, generacion, clavePlanEstudios, ciclo, periodo, solicito, "",
                                                                               dgvAutorizaciones.Rows(i).Cells("clave_materia").Value,
                                                                               dgvAutorizaciones.Rows(i).Cells("clave_materia_seleccionada").Value,
                                                                               dgvAutorizaciones.Rows(i).Cells("GRUPO").Value,
                                                                               tbObservaciones.Text, ListAsuntos(h), ListMotivos(n), New SqlConnection(My.Settings.TMP_escolarConnectionString), msgError, idAutorizacion, idAsuntoXautorizacion, IIf(myCaller.idElectivaAutorizaciones < 1, 0, myCaller.idElectivaAutorizaciones), myCaller.idtipoModalidad, dgvAutorizaciones.Rows(i).Cells("clave_materia_ANTES").Value, dgvAutorizaciones.Rows(i).Cells("grupo_saturado").Value, SolicitudFueraFechas) Then
                                        sigue = True
                                    Else
                                        GoTo AQUI
                                    End If
                                End If
                            Else
                                ' Uses the idAutorizacion filled by the header insert; its Boolean
                                ' result is not checked, so a pair that fails does not stop the
                                ' loop.
                                Call Inserta_Motivo_Asunto_AutorizacionesAlumnos_BD(ListAsuntos(h), ListMotivos(n), New SqlConnection(My.Settings.TMP_escolarConnectionString), msgError, idAutorizacion, idAsuntoXautorizacion, dgvAutorizaciones.Rows(i).Cells("GRUPO").Value, dgvAutorizaciones.Rows(i).Cells("grupo_saturado").Value)
                            End If
                        Next
                    Next
                    ' Fresh lists per row, so each row's pairs come only from its own cells.
                    ListMotivos = Nothing
                    ListMotivos = New ArrayList
                    ListAsuntos = Nothing
                    ListAsuntos = New ArrayList
                Next
            Else

            End If
            ' Clearing the boxes raises their CheckStateChanged handlers; the Unchecked branches
            ' recolour, and those of Preinscribir, Baja Preinscripción and Cambio Opción Electiva
            ' also remove the preinscrita entry.
            tbObservaciones.Text = ""
            skinChbAltaMateria.CheckState = CheckState.Unchecked
            skinChbAltaMateria2.CheckState = CheckState.Unchecked
            skinChbBajaMateria.CheckState = CheckState.Unchecked
            skinChbCambioGrupo.CheckState = CheckState.Unchecked
            skinChbCasoEspecial.CheckState = CheckState.Unchecked
            skinChbContinuarEstudios.CheckState = CheckState.Unchecked
            skinChbFaltaCalificacion.CheckState = CheckState.Unchecked
            skinChbOlvido.CheckState = CheckState.Unchecked
            skinChbPreinscripcionAlta.CheckState = CheckState.Unchecked
            skinChbQuitarSD.CheckState = CheckState.Unchecked
            skinChbRegularizarse.CheckState = CheckState.Unchecked
            skinChbSolicitudSociedadConserjeria.CheckState = CheckState.Unchecked
            skinChbSolicitudSociedadConserjeria.CheckState = CheckState.Unchecked
            skinChbTieneCorte.CheckState = CheckState.Unchecked
            skinChbMovilidad.CheckState = CheckState.Unchecked
            skinChbPreinscripcionBaja.CheckState = CheckState.Unchecked
            skinChbCambioElectiva.CheckState = CheckState.Unchecked

            agregoSolicitudAutorizacion = True
' Reached both after the reset above and directly from a failed header insert.
AQUI:
            Me.Close()
        Else
            'si toma el control para continuar se queda en el formulario
        End If

    End Sub

    ''' <summary>
    ''' Requires at least one asunto, at least one motivo and observations of four or more non-space
    ''' characters. With mostrarMensaje True (Agregar) it reports the first gap or asks whether to
    ''' go on without observations; with False (Salir) it asks whether to leave. Example: asunto and
    ''' motivo ticked and observations "ok": on Agregar, Yes gives NORMAL_CONTINUAR and No gives
    ''' NORMAL_CANCELAR.
    ''' </summary>
    Private Function ValidarDatos(ByVal mostrarMensaje As Boolean) As VALIDAR_DATOS
        If skinChbAltaMateria.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbAltaMateria2.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbBajaMateria.CheckState <> Windows.Forms.CheckState.Checked _
        AndAlso skinChbCambioGrupo.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbPreinscripcionAlta.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbQuitarSD.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbPreinscripcionBaja.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbCambioElectiva.CheckState <> Windows.Forms.CheckState.Checked Then
            If mostrarMensaje Then
                MessageBox.Show("Es necesario tener marcado el ASUNTO", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' On exit with no asunto ticked, an unchanged row count asks about leaving
                ' unfinished; a changed count asks for plain confirmation, and Yes there returns
                ' NORMAL_CONTINUAR, which bSalir_Click treats as a finished request.
                If dgvAutorizaciones.RowCount = noRegistrosInicio Then
                    If MessageBox.Show("¿Desea salir sin terminar el proceso?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Return VALIDAR_DATOS.SALIR_CANCELAR
                    End If
                Else
                    If MessageBox.Show("¿Está seguro que desea salir?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Return VALIDAR_DATOS.NORMAL_CONTINUAR
                    End If
                End If
            End If
            Return VALIDAR_DATOS.NORMAL_CANCELAR
        ElseIf skinChbCasoEspecial.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbContinuarEstudios.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbFaltaCalificacion.CheckState <> Windows.Forms.CheckState.Checked _
       AndAlso skinChbOlvido.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbRegularizarse.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbSolicitudSociedadConserjeria.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbSolicitudSociedadConserjeria.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbTieneCorte.CheckState <> Windows.Forms.CheckState.Checked AndAlso skinChbMovilidad.CheckState <> Windows.Forms.CheckState.Checked Then
            ' Every motivo box counts here, CasoEspecial and ContinuarEstudios included.
            If mostrarMensaje Then
                MessageBox.Show("Es necesario tener marcado el MOTIVO", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If MessageBox.Show("¿Desea salir sin terminar el proceso?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Return VALIDAR_DATOS.SALIR_CANCELAR
                End If
            End If
            Return VALIDAR_DATOS.NORMAL_CANCELAR
        ElseIf tbObservaciones.Text.Trim.Length < 4 Then
            If mostrarMensaje Then
                If MessageBox.Show("¿ Quiere continuar sin registrar OBSERVACIONES ? ", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Return VALIDAR_DATOS.NORMAL_CONTINUAR
                End If
            Else
                ' Answering No here on exit falls through to the closing block, which asks the
                ' same question again and returns SALIR_CONTINUAR on a second No.
                If MessageBox.Show("¿Desea salir sin terminar el proceso?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Return VALIDAR_DATOS.SALIR_CANCELAR
                End If
            End If
        Else
            If mostrarMensaje Then
                Return VALIDAR_DATOS.NORMAL_CONTINUAR
            Else
                Return VALIDAR_DATOS.SALIR_CONTINUAR
            End If

        End If
        ' Reached only from the observations branch after a No answer.
        If Not mostrarMensaje Then
            If MessageBox.Show("¿Desea salir sin terminar el proceso?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Return VALIDAR_DATOS.SALIR_CANCELAR
            Else
                Return VALIDAR_DATOS.SALIR_CONTINUAR
            End If
        Else
            Return VALIDAR_DATOS.NORMAL_CANCELAR
        End If

    End Function

    ''' <summary>
    ''' Appends one row to DTAutorizaciones, and so to the bound grid, per listaEstatus entry. A
    ''' Nothing or empty list adds no row and still returns True, which leaves bAgregar_Click with
    ''' nothing to pair.
    ''' </summary>
    Private Function AgregarSolicitudesDataGridView(ByVal listaEstatus As ArrayList) As Boolean
        Try
            If Not listaEstatus Is Nothing AndAlso listaEstatus.Count > 0 Then
                For i As Short = 0 To listaEstatus.Count - 1
                    DTAutorizaciones = Inserta_Renglones_DataTablexCodigo(DTAutorizaciones, CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES))
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Every column declared with AllowDBNull = False must be set before Rows.Add. Otherwise Add
    ''' throws, and AgregarSolicitudesDataGridView reports False. Asunto and motivo columns hold the
    ''' enum's number as text, or "0" when the box is unticked. bAgregar_Click skips the "0" cells.
    ''' </summary>
    Private Function Inserta_Renglones_DataTablexCodigo(ByVal DT_gridview As DataTable, ByVal objListaEstatus As SOLICITUD_AUTORIZACIONES) As DataTable
        Dim myDataRow As DataRow = Nothing
        myDataRow = DT_gridview.NewRow()
        myDataRow("GRUPO") = objListaEstatus.claveGrupo
        ' Uses the label's current text, which a picker may have changed.
        myDataRow("NOMBRE DE LA MATERIA") = lbMateria.Text
        myDataRow("PROFESOR") = ""
        myDataRow("DIAS") = ""
        myDataRow("HORARIO") = ""
        Try
            ' Asunto and motivo cells are read from the boxes at the moment of saving rather than
            ' from the entry, so every row built in one save carries the same set; only group and
            ' subject keys differ between rows.
            myDataRow("CambioElectiva") = IIf(skinChbCambioElectiva.CheckState = CheckState.Checked, CInt(ASUNTOS.cambiar_opcion_electiva), "0")
            myDataRow("BajaPreinscripcion") = IIf(skinChbPreinscripcionBaja.CheckState = CheckState.Checked, CInt(ASUNTOS.baja_preinscripcion), "0")

            myDataRow("AltaMateria") = IIf(skinChbAltaMateria.CheckState = CheckState.Checked, CInt(ASUNTOS.alta_materia), "0")
            myDataRow("AltaMateria2") = IIf(skinChbAltaMateria2.CheckState = CheckState.Checked, CInt(ASUNTOS.alta_materia_cambiar_cupo), "0")
            myDataRow("BajaMateria") = IIf(skinChbBajaMateria.CheckState = CheckState.Checked, CInt(ASUNTOS.baja_materia), "0")
            myDataRow("CambioGrupo") = IIf(skinChbCambioGrupo.CheckState = CheckState.Checked, CInt(ASUNTOS.cambiar_grupo), "0")
            myDataRow("Preinscripcion") = IIf(skinChbPreinscripcionAlta.CheckState = CheckState.Checked, CInt(ASUNTOS.preinscribir), "0")
            myDataRow("QuitarSD") = IIf(skinChbQuitarSD.CheckState = CheckState.Checked, CInt(ASUNTOS.quitar_s_d), "0")
            myDataRow("CasoEspecial") = "0"
            myDataRow("ContinuarEstudios") = "0"
            myDataRow("FaltaCalificacion") = IIf(skinChbFaltaCalificacion.CheckState = CheckState.Checked, CInt(MOTIVOS.Falta_Calificacion), "0")
            myDataRow("Olvido") = IIf(skinChbOlvido.CheckState = CheckState.Checked, CInt(MOTIVOS.Olvido_Hacerlo), "0")
            myDataRow("Regularizarse") = IIf(skinChbRegularizarse.CheckState = CheckState.Checked, CInt(MOTIVOS.Regularizar_Condicion), "0")
            myDataRow("SolConserjeriaSociedad") = IIf(skinChbSolicitudSociedadConserjeria.CheckState = CheckState.Checked, CInt(MOTIVOS.Solicitud_Conserjeria), "0")
            myDataRow("SolSociedad") = "0"
            myDataRow("TieneCorte") = IIf(skinChbTieneCorte.CheckState = CheckState.Checked, CInt(MOTIVOS.Tiene_Corte), "0")
            myDataRow("Observaciones") = tbObservaciones.Text
            myDataRow("clave_materia") = objListaEstatus.claveMateria
            myDataRow("clave_materia_seleccionada") = objListaEstatus.claveMateriaSeleccionada
            ' A selection different from the plan subject gets its name looked up through the
            ' caller's shared helper and subject list; an empty selection or the same key leaves
            ' the column empty.
            If objListaEstatus.claveMateria <> objListaEstatus.claveMateriaSeleccionada AndAlso objListaEstatus.claveMateriaSeleccionada <> "" Then
                myDataRow("materia_seleccionada") = myCaller.Compartida.Busca_Nombre_Materia2(objListaEstatus.claveMateriaSeleccionada, myCaller.list_materias)
            Else
                myDataRow("materia_seleccionada") = ""
            End If
            myDataRow("Movilidad") = IIf(skinChbMovilidad.CheckState = CheckState.Checked, CInt(MOTIVOS.Movilidad), "0")
            myDataRow("BajaPreinscripcion") = IIf(skinChbPreinscripcionBaja.CheckState = CheckState.Checked, CInt(ASUNTOS.baja_preinscripcion), "0")
            myDataRow("CambioElectiva") = IIf(skinChbCambioElectiva.CheckState = CheckState.Checked, CInt(ASUNTOS.cambiar_opcion_electiva), "0")
            myDataRow("Clave_Materia_Antes") = objListaEstatus.claveMateriaAntes
            ' Stored as text "1" or "0" and converted back to Boolean when bAgregar_Click passes
            ' the cell to the inserts.
            myDataRow("grupo_saturado") = IIf(objListaEstatus.grupoSaturado, 1, 0)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        DT_gridview.Rows.Add(myDataRow)
        Return DT_gridview
    End Function

    ''' <summary>
    ''' Runs after Inicia_Dialogo: clears the result flag, disables asuntos that do not fit the
    ''' parsed status, and hides the form by opacity when mostrar is False.
    ''' </summary>
    Private Sub FSolicitudAutorizaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        agregoSolicitudAutorizacion = False
        HabilitaAsuntosValidos(objEstatus)
        If Not mostrar Then
            Me.Opacity = 0
        Else
            Me.Opacity = 100
        End If
    End Sub


    ''' <summary>
    ''' Disables the asunto boxes that do not fit the status; nothing is re-enabled here. Alta de
    ''' Materia is never disabled, because its handler enforces its own rules. Example: preinscrita
    ''' leaves Alta, Baja Preinscripción and Cambio Opción Electiva usable.
    ''' </summary>
    Private Sub HabilitaAsuntosValidos(ByVal objEstatus As ESTATUS)
        Select Case objEstatus
            Case ESTATUS.preinscrita
                skinChbPreinscripcionAlta.Enabled = False
                skinChbBajaMateria.Enabled = False
                skinChbCambioGrupo.Enabled = False
                skinChbQuitarSD.Enabled = False
            Case ESTATUS.inscrita
                skinChbPreinscripcionAlta.Enabled = False
                skinChbQuitarSD.Enabled = False
                skinChbPreinscripcionBaja.Enabled = False
            Case ESTATUS.sin_derecho
                skinChbBajaMateria.Enabled = False
                skinChbCambioGrupo.Enabled = False
                skinChbPreinscripcionBaja.Enabled = False
                skinChbCambioElectiva.Enabled = False
            Case ESTATUS.sin_estado
                skinChbBajaMateria.Enabled = False
                skinChbCambioGrupo.Enabled = False
                skinChbQuitarSD.Enabled = False
                skinChbPreinscripcionBaja.Enabled = False
                skinChbCambioElectiva.Enabled = False
            Case ESTATUS.reprobada
                skinChbBajaMateria.Enabled = False
                skinChbCambioGrupo.Enabled = False
                skinChbQuitarSD.Enabled = False
                skinChbPreinscripcionBaja.Enabled = False
                skinChbCambioElectiva.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Table behind dgvAutorizaciones, created in Shown; rows are appended only by
    ''' AgregarSolicitudesDataGridView, which needs it to exist.
    ''' </summary>
    Dim DTAutorizaciones As DataTable

    ''' <summary>
    ''' Builds the table schema. Column order matters because bAgregar_Click reads asunto and motivo
    ''' cells by position (5 to 18 and 23 to 25). Only GRUPO, PROFESOR, DIAS and HORARIO accept
    ''' null; every other column must be set on every row.
    ''' </summary>
    Private Function Crea_Columnas_DataTablexCodigo() As DataTable
        Dim dt As DataTable
        Dim column As DataColumn

        dt = New DataTable("Datos")

        column = New DataColumn("GRUPO")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = True
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("NOMBRE DE LA MATERIA")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("PROFESOR")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = True
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("DIAS")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = True
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("HORARIO")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = True
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("AltaMateria")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("AltaMateria2")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("BajaMateria")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("CambioGrupo")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("Preinscripcion")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("QuitarSD")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("CasoEspecial")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("ContinuarEstudios")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("FaltaCalificacion")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("Olvido")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("Regularizarse")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("SolConserjeriaSociedad")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("SolSociedad")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("TieneCorte")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("Observaciones")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("clave_materia")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("clave_materia_seleccionada")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("materia_seleccionada")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("Movilidad")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("BajaPreinscripcion")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)


        column = New DataColumn("CambioElectiva")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("clave_materia_antes")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)

        column = New DataColumn("grupo_saturado")
        column.DataType = System.Type.GetType("System.String")
        column.AllowDBNull = False
        column.ReadOnly = False
        dt.Columns.Add(column)


        Return dt
    End Function

    ''' <summary>
    ''' Builds and binds the table, then styles columns that exist only after binding.
    ''' noRegistrosInicio is read after AllowUserToAddRows is turned off, so the new-row placeholder
    ''' is not counted and the start count is 0.
    ''' </summary>
    Private Sub FSolicitudAutorizaciones_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DTAutorizaciones = Crea_Columnas_DataTablexCodigo()
        ' Lets pending window messages run before the grid is bound.
        Application.DoEvents()
        dgvAutorizaciones.DataSource = Nothing
        dgvAutorizaciones.DataSource = DTAutorizaciones
        dgvAutorizaciones = Prepara_Columnas_DataGridView(dgvAutorizaciones)
        dgvAutorizaciones.AllowUserToAddRows = False
        If Not dgvAutorizaciones Is Nothing Then
            noRegistrosInicio = dgvAutorizaciones.Rows.Count
        Else
            noRegistrosInicio = 0
        End If
        If cerrar Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only GRUPO, NOMBRE DE LA MATERIA, PROFESOR, DIAS, HORARIO and materia_seleccionada are
    ''' shown; the hidden columns still hold the codes and keys that bAgregar_Click saves.
    ''' </summary>
    Private Function Prepara_Columnas_DataGridView(ByVal dgvAutorizaciones As DataGridView) As DataGridView
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "GRUPO", "GRUPO", True, True, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "NOMBRE DE LA MATERIA", "NOMBRE DE LA MATERIA", True, True, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleLeft, Color.White, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "PROFESOR", "PROFESOR", True, True, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "DIAS", "DIAS", True, True, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.White, 3)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "HORARIO", "HORARIO", True, True, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "AltaMateria", "AltaMateria", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "AltaMateria2", "AltaMateria2", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "BajaMateria", "BajaMateria", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "CambioGrupo", "CambioGrupo", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "Preinscripcion", "Preinscripcion", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "QuitarSD", "QuitarSD", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "CasoEspecial", "CasoEspecial", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "ContinuarEstudios", "ContinuarEstudios", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "FaltaCalificacion", "FaltaCalificacion", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "Olvido", "Olvido", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "Regularizarse", "Regularizarse", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "SolConserjeriaSociedad", "SolConserjeriaSociedad", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "SolSociedad", "SolSociedad", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "TieneCorte", "TieneCorte", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "Observaciones", "Observaciones", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "clave_materia", "clave_materia", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "clave_materia_seleccionada", "clave_materia_seleccionada", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "materia_seleccionada", "materia_seleccionada", True, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "Movilidad", "Movilidad", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "BajaPreinscripcion", "Baja_Preinscripcion", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "CambioElectiva", "Cambio_Electiva", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "clave_materia_antes", "Clave_Materia_Antes", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        dgvAutorizaciones = Configura_Columna(dgvAutorizaciones, "grupo_saturado", "grupo_saturado", False, False, False, DataGridViewContentAlignment.MiddleCenter,
                                              DataGridViewContentAlignment.MiddleCenter, Color.LightGray, 1)
        Return dgvAutorizaciones
    End Function

    ''' <summary>
    ''' Applies header and cell alignment, disables sorting, and sets visibility and header text on
    ''' the named column, resetting the grid font on each call. The read-only, added, colour and
    ''' width arguments are not applied. The column must already exist in the bound grid.
    ''' </summary>
    Private Function Configura_Columna(ByVal dgvAutorizaciones As DataGridView, ByVal col_nombre As String, ByVal encabezado As String, ByVal visible As Boolean, ByVal solo_lectura As Boolean, ByVal agregada As Boolean, ByVal align_header As Windows.Forms.DataGridViewContentAlignment,
                                       ByVal align_cell As Windows.Forms.DataGridViewContentAlignment, ByVal col_col As Color, Optional ByVal ancho As Short = 0) As DataGridView
        dgvAutorizaciones.Font = New Drawing.Font("ARIAL", 9)
        dgvAutorizaciones.Columns(col_nombre).HeaderCell.Style.Alignment = align_header
        dgvAutorizaciones.Columns(col_nombre).DefaultCellStyle.Alignment = align_cell
        dgvAutorizaciones.Columns(col_nombre).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        dgvAutorizaciones.Columns(col_nombre).Visible = visible
        dgvAutorizaciones.Columns(col_nombre).HeaderText = encabezado
        Return dgvAutorizaciones
    End Function
    ''' <summary>
    ''' Removes the first entry whose subject is claveMateriaPlanEstudios and whose status matches;
    ''' only these two decide the match. A Nothing list or no match returns the list unchanged.
    ''' </summary>
    Private Function EliminaListaEstatus(ByVal listaEstatus As ArrayList, ByVal objESTATUS As ESTATUS, ByVal claveMateriaSeleccionada As String, ByVal claveGrupo As String, ByVal TipoElectiva As Short) As ArrayList
        If Not listaEstatus Is Nothing Then
            Dim myIndex As Short = -1
            For i As Short = 0 To listaEstatus.Count - 1
                If CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).claveMateria = claveMateriaPlanEstudios AndAlso CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).objEstatus = objESTATUS Then
                    myIndex = i
                    Exit For
                End If
            Next
            If myIndex <> -1 Then
                listaEstatus.RemoveAt(myIndex)
            End If
        End If
        Return listaEstatus
    End Function

    ''' <summary>
    ''' Adds or updates the entry keyed by plan subject plus status, creating the list on first use.
    ''' An existing entry gets only its selection and group replaced and moves to the end, keeping
    ''' its electiva, modality, earlier subject and saturation flag; a new entry takes all
    ''' arguments.
    ''' </summary>
    Private Function InsertaListaEstatus(ByVal listaEstatus As ArrayList, ByVal objESTATUS As ESTATUS, ByVal claveMateriaSeleccionada As String, ByVal claveGrupo As String, ByVal TipoElectiva As Short, ByVal claveMateriaPlanEstudios As String, ByVal edoMateria As Compartida.ForAll.EDOMATERIAS, ByVal idTipoModalidad As Short, ByVal esBaja As Boolean, ByVal claveMateriaAntes As String, ByVal grupoSaturado As Boolean) As ArrayList
        If listaEstatus Is Nothing Then
            ' For a baja of a different, non-empty selection, electiva -1 becomes 0. Example: plan
            ' A, selection B, electiva -1 stores 0; an empty selection or selection A keeps -1.
            If esBaja AndAlso claveMateriaPlanEstudios <> claveMateriaSeleccionada AndAlso claveMateriaSeleccionada <> "" Then
                If TipoElectiva = -1 Then
                    TipoElectiva = 0
                End If
            End If
            Dim registroNuevo As SOLICITUD_AUTORIZACIONES = New SOLICITUD_AUTORIZACIONES(claveMateriaPlanEstudios, objESTATUS, claveMateriaSeleccionada, claveGrupo, TipoElectiva, edoMateria, idTipoModalidad, claveMateriaAntes,
                                                                                         grupoSaturado)
            listaEstatus = New ArrayList
            listaEstatus.Add(registroNuevo)
        Else
            Dim myIndex As Short = -1
            For i As Short = 0 To listaEstatus.Count - 1
                If CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).claveMateria = claveMateriaPlanEstudios AndAlso CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).objEstatus = objESTATUS Then
                    myIndex = i
                    Exit For
                End If
            Next
            If myIndex <> -1 Then
                ' CType unboxes a copy of the structure, so it is edited and re-added rather than
                ' changed in place.
                Dim objActualizar As SOLICITUD_AUTORIZACIONES = CType(listaEstatus(myIndex), SOLICITUD_AUTORIZACIONES)
                listaEstatus.RemoveAt(myIndex)
                objActualizar.claveMateriaSeleccionada = claveMateriaSeleccionada
                objActualizar.claveGrupo = claveGrupo
                listaEstatus.Add(objActualizar)
            Else
                If esBaja AndAlso claveMateriaPlanEstudios <> claveMateriaSeleccionada AndAlso claveMateriaSeleccionada <> "" Then
                    If TipoElectiva = -1 Then
                        TipoElectiva = 0
                    End If
                End If

                Dim registroNuevo As SOLICITUD_AUTORIZACIONES = New SOLICITUD_AUTORIZACIONES(claveMateriaPlanEstudios, objESTATUS, claveMateriaSeleccionada, claveGrupo, TipoElectiva, edoMateria, idTipoModalidad, claveMateriaAntes,
                                                                                             grupoSaturado)
                listaEstatus.Add(registroNuevo)
            End If
        End If
        Return listaEstatus
    End Function

    ''' <summary>
    ''' Copies selection and electiva from listaEstatus into the ByRef arguments, which the handlers
    ''' pass as caller fields. The first pass takes entries for the plan subject whose status
    ''' differs from the form's, the last match winning; with casoCambiaElectiva a second pass takes
    ''' the last entry for the subject of any status. A Nothing or empty list leaves both unchanged.
    ''' </summary>
    Private Sub BuscarDatosListaEstatus(ByVal listaEstatus As ArrayList, ByRef claveMateriaSeleccionada As String, ByRef idElectiva As String, ByVal casoCambiaElectiva As Boolean)
        Dim myIndex As Short = -1
        If Not listaEstatus Is Nothing AndAlso listaEstatus.Count > 0 Then
            For i As Short = 0 To listaEstatus.Count - 1
                If CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).claveMateria = claveMateriaPlanEstudios AndAlso CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).objEstatus <> objEstatus Then
                    claveMateriaSeleccionada = CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).claveMateriaSeleccionada
                    idElectiva = CType(listaEstatus(i), SOLICITUD_AUTORIZACIONES).idElectiva
                End If
            Next
            If casoCambiaElectiva Then
                For j As Short = 0 To listaEstatus.Count - 1
                    If CType(listaEstatus(j), SOLICITUD_AUTORIZACIONES).claveMateria = claveMateriaPlanEstudios Then
                        claveMateriaSeleccionada = CType(listaEstatus(j), SOLICITUD_AUTORIZACIONES).claveMateriaSeleccionada
                        idElectiva = CType(listaEstatus(j), SOLICITUD_AUTORIZACIONES).idElectiva
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps ValidarDatos(False) to an action: SALIR_CONTINUAR asks once more about pending data,
    ''' NORMAL_CANCELAR stays, SALIR_CANCELAR closes without a result, and NORMAL_CONTINUAR closes
    ''' with agregoSolicitudAutorizacion True.
    ''' </summary>
    Private Sub bSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSalir.Click
        Dim EstadoEnviar As VALIDAR_DATOS = ValidarDatos(False)

        If EstadoEnviar = VALIDAR_DATOS.SALIR_CONTINUAR Then
            If MessageBox.Show("Existen datos pendientes por agregar..." + vbCrLf + vbCrLf + "¿Aún asi desea salir?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Stop) = Windows.Forms.DialogResult.Yes Then
                Me.Close()
            End If
        ElseIf EstadoEnviar = VALIDAR_DATOS.NORMAL_CANCELAR Then
            Exit Sub
        ElseIf EstadoEnviar = VALIDAR_DATOS.SALIR_CANCELAR Then
            Me.Close()
        Else
            agregoSolicitudAutorizacion = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds one asunto and motivo pair to an existing authorization. The procedure's first result
    ''' cell decides: 1 gives True and 0 gives False; no rows, any other value or an exception give
    ''' False, the exception also setting msgError. The connection is closed before returning.
    ''' </summary>
    Private Function Inserta_Motivo_Asunto_AutorizacionesAlumnos_BD(ByVal idAsunto As Short, ByVal idMotivo As Short, ByVal sqlconection As SqlConnection, ByRef msgError As String, ByVal idAutorizacion As Long, ByRef idAsuntoXautorizacion As Long, ByVal claveGrupo As String, ByVal grupoSaturado As Boolean) As Boolean
        Dim DT_Insertar_Alumnos As DataTable = New DataTable
        Dim SqlDA As SqlDataAdapter = New SqlDataAdapter("Inserta_Motivo_Asunto_AutorizacionesAlumnos", sqlconection)

        ' CommandTimeout is measured in seconds.
        SqlDA.SelectCommand.CommandTimeout = 20000
        SqlDA.SelectCommand.CommandType = CommandType.StoredProcedure
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_autorizacion", SqlDbType.BigInt))
        SqlDA.SelectCommand.Parameters("@id_autorizacion").Value = idAutorizacion
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_motivo", SqlDbType.Int, 2))
        SqlDA.SelectCommand.Parameters("@id_motivo").Value = idMotivo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_asunto", SqlDbType.Int, 2))
        SqlDA.SelectCommand.Parameters("@id_asunto").Value = idAsunto
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_grupo", SqlDbType.Char, 3))
        SqlDA.SelectCommand.Parameters("@clave_grupo").Value = claveGrupo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@grupo_saturado", SqlDbType.Bit))
        SqlDA.SelectCommand.Parameters("@grupo_saturado").Value = IIf(grupoSaturado, 1, 0)

        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@idAsuntoXautorizacionRet", SqlDbType.BigInt))
        SqlDA.SelectCommand.Parameters("@idAsuntoXautorizacionRet").Direction = ParameterDirection.Output
        SqlDA.SelectCommand.Parameters("@idAsuntoXautorizacionRet").Value = idAsuntoXautorizacion
        Try
            Dim retorno = True
            ' The connection is opened here, and Fill leaves an already open connection open, so
            ' it is closed explicitly afterwards.
            sqlconection.Open()
            SqlDA.Fill(DT_Insertar_Alumnos)
            If SqlDA IsNot Nothing Then
                SqlDA.Dispose()
                SqlDA = Nothing
            End If
            sqlconection.Close()

            If Not DT_Insertar_Alumnos Is Nothing AndAlso DT_Insertar_Alumnos.Rows.Count > 0 Then

                ' Late-bound comparison under Option Strict Off; a value that is neither 1 nor 0
                ' falls through to the False return.
                If DT_Insertar_Alumnos.Rows(0).Item(0) = 1 Then
                    Return True
                ElseIf DT_Insertar_Alumnos.Rows(0).Item(0) = 0 Then
                    Return False
                End If

            End If

        Catch ex As Exception
            msgError = "Ocurrió una excepción 6..."
        End Try
        If SqlDA IsNot Nothing Then
            SqlDA.Dispose()
            SqlDA = Nothing
        End If
        If Not DT_Insertar_Alumnos Is Nothing Then
            DT_Insertar_Alumnos = Nothing
        End If
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Creates or finds the authorization header with its first asunto and motivo pair. A first
    ''' result cell of "N" gives NUEVO and "E" gives EXISTE, both copying cells 1 and 2 into
    ''' idAutorizacion and idAsuntoXautorizacionRet; "X", any other value, no rows or an exception
    ''' give NO_INSERTO.
    ''' </summary>
    Private Function Inserta_Inserta_AlumnoAutorizaciones_BD(ByVal claveUnica As String, ByVal claveCarrera As String, ByVal generacion As Short, ByVal clavePlanEstudios As Short, ByVal ciclo As String, ByVal periodo As String, ByVal solicito As String, ByVal autorizo As String, ByVal claveMateriaPlan As String, ByVal claveMateriaSolicitud As String, ByVal claveGrupo As String, ByVal observaciones As String, ByVal idAsunto As Short, ByVal idMotivo As Short, ByVal sqlconection As SqlConnection, ByRef msgError As String, ByRef idAutorizacion As Long, ByRef idAsuntoXautorizacionRet As Long, ByVal idTipoElectiva As Short, ByVal idTipoModalidad As Short, ByVal claveMateriaAntes As String, ByVal grupoSaturado As Boolean, ByVal SolicitudFueraFechas As Boolean) As RETORNO
        Dim DT_Insertar_Alumnos As DataTable = New DataTable
        Dim SqlDA As SqlDataAdapter = New SqlDataAdapter("Inserta_AutorizacionAlumnos2", sqlconection)

        SqlDA.SelectCommand.CommandTimeout = 20000
        SqlDA.SelectCommand.CommandType = CommandType.StoredProcedure
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_unica", SqlDbType.Int, 7))
        ' String keys go into Int parameters; the conversion happens when the command runs, so a
        ' non-numeric key raises inside the Try and yields NO_INSERTO.
        SqlDA.SelectCommand.Parameters("@clave_unica").Value = claveUnica
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_carrera", SqlDbType.Char, 3))
        SqlDA.SelectCommand.Parameters("@clave_carrera").Value = claveCarrera
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
        SqlDA.SelectCommand.Parameters("@generacion").Value = generacion
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_plan_estudios", SqlDbType.Int, 4))
        SqlDA.SelectCommand.Parameters("@clave_plan_estudios").Value = clavePlanEstudios
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_ciclo_escolar", SqlDbType.Char, 9))
        SqlDA.SelectCommand.Parameters("@clave_ciclo_escolar").Value = ciclo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
        SqlDA.SelectCommand.Parameters("@periodo").Value = periodo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@fecha_autorizacion", SqlDbType.DateTime))
        ' Today.Date carries the local date with a zero time part.
        SqlDA.SelectCommand.Parameters("@fecha_autorizacion").Value = Today.Date
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@solicito", SqlDbType.VarChar, 50))
        SqlDA.SelectCommand.Parameters("@solicito").Value = solicito
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@autorizo", SqlDbType.VarChar, 50))
        SqlDA.SelectCommand.Parameters("@autorizo").Value = autorizo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia_plan", SqlDbType.Int, 5))
        SqlDA.SelectCommand.Parameters("@clave_materia_plan").Value = claveMateriaPlan
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia_solicitud", SqlDbType.Int, 5))
        ' An empty requested subject falls back to the plan subject.
        SqlDA.SelectCommand.Parameters("@clave_materia_solicitud").Value = IIf(claveMateriaSolicitud = "", claveMateriaPlan, claveMateriaSolicitud)
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_grupo", SqlDbType.Char, 3))
        SqlDA.SelectCommand.Parameters("@clave_grupo").Value = claveGrupo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@observaciones", SqlDbType.VarChar, 300))
        ' A request made outside the valid dates gets two line breaks and a fixed notice appended
        ' to the typed observations.
        SqlDA.SelectCommand.Parameters("@observaciones").Value = IIf(SolicitudFueraFechas, observaciones + vbCrLf + vbCrLf + "SOLICITUD REALIZADA FUERA DE FECHAS VÁLIDAS", observaciones)
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_asunto", SqlDbType.Int, 2))
        SqlDA.SelectCommand.Parameters("@id_asunto").Value = idAsunto
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_motivo", SqlDbType.Int, 2))
        SqlDA.SelectCommand.Parameters("@id_motivo").Value = idMotivo
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_tipo_electiva", SqlDbType.Int, 2))
        SqlDA.SelectCommand.Parameters("@id_tipo_electiva").Value = idTipoElectiva
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_tipo_modalidad", SqlDbType.Int, 2))
        SqlDA.SelectCommand.Parameters("@id_tipo_modalidad").Value = idTipoModalidad
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia_antes", SqlDbType.Int, 5))
        SqlDA.SelectCommand.Parameters("@clave_materia_antes").Value = claveMateriaAntes
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@grupo_saturado", SqlDbType.Bit))
        SqlDA.SelectCommand.Parameters("@grupo_saturado").Value = IIf(grupoSaturado, 1, 0)
        SqlDA.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@SolicitudFueraFechas", SqlDbType.Bit))
        SqlDA.SelectCommand.Parameters("@SolicitudFueraFechas").Value = IIf(SolicitudFueraFechas, 1, 0)

        Try
            Dim retorno = True
            sqlconection.Open()
            SqlDA.Fill(DT_Insertar_Alumnos)
            If SqlDA IsNot Nothing Then
                SqlDA.Dispose()
                SqlDA = Nothing
            End If
            sqlconection.Close()

            If Not DT_Insertar_Alumnos Is Nothing AndAlso DT_Insertar_Alumnos.Rows.Count > 0 Then

                If DT_Insertar_Alumnos.Rows(0).Item(0) = "N" Then
                    idAutorizacion = DT_Insertar_Alumnos.Rows(0).Item(1)
                    idAsuntoXautorizacionRet = DT_Insertar_Alumnos.Rows(0).Item(2)
                    Return FSolicitudAutorizaciones.RETORNO.NUEVO
                    'nuevo
                ElseIf DT_Insertar_Alumnos.Rows(0).Item(0) = "E" Then
                    idAutorizacion = DT_Insertar_Alumnos.Rows(0).Item(1)
                    idAsuntoXautorizacionRet = DT_Insertar_Alumnos.Rows(0).Item(2)
                    Return FSolicitudAutorizaciones.RETORNO.EXISTE
                    'existe
                ElseIf DT_Insertar_Alumnos.Rows(0).Item(0) = "X" Then

                End If

            End If

        Catch ex As Exception
            msgError = "Ocurrió una excepción 7..."

        End Try
        If SqlDA IsNot Nothing Then
            SqlDA.Dispose()
            SqlDA = Nothing
        End If
        If Not DT_Insertar_Alumnos Is Nothing Then
            DT_Insertar_Alumnos = Nothing
        End If
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        Return RETORNO.NO_INSERTO
    End Function


    Private Sub tbObservaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbObservaciones.TextChanged
        lbCaracteres.Text = 300 - DirectCast(sender, TextBox).Text.Length
    End Sub
    ''' <summary>
    ''' A ticked box writes MOTIVOS.Movilidad, "10", into cell 23 of the row.
    ''' </summary>
    Private Sub skinChbMovilidad_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skinChbMovilidad.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            DirectCast(sender, CheckBox).ForeColor = Color.Blue
        Else
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Hover styling: the exit button is red on white at rest and inverted while the pointer moves
    ''' over it.
    ''' </summary>
    Private Sub bSalir_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSalir.MouseLeave
        DirectCast(sender, Button).BackColor = Color.White
        DirectCast(sender, Button).ForeColor = Color.Red
    End Sub

    Private Sub bSalir_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bSalir.MouseMove
        DirectCast(sender, Button).BackColor = Color.Red
        DirectCast(sender, Button).ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Same hover styling for the add button, in blue.
    ''' </summary>
    Private Sub bAgregar_MouseLeave(sender As Object, e As EventArgs) Handles bAgregar.MouseLeave
        DirectCast(sender, Button).BackColor = Color.White
        DirectCast(sender, Button).ForeColor = Color.Blue
    End Sub

    Private Sub bAgregar_MouseMove(sender As Object, e As MouseEventArgs) Handles bAgregar.MouseMove
        DirectCast(sender, Button).BackColor = Color.Blue
        DirectCast(sender, Button).ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Cambio Opción Electiva: refused for sin_derecho without Quitar SD, for inscrita unless Baja
    ''' de Materia is ticked without Alta, for preinscrita while Baja Preinscripción or Alta is
    ''' ticked, and whenever Cambio de Grupo is ticked. Otherwise it runs the caller in
    ''' PRE_INSCRIPCION / VERIFICAR_INS_PRE mode and keeps the pick only when a revalidated name
    ''' comes back.
    ''' </summary>
    Private Sub skinChbCambioElectiva_CheckStateChanged(sender As Object, e As EventArgs) Handles skinChbCambioElectiva.CheckStateChanged
        If (DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked) Then
            If (objEstatus = ESTATUS.sin_derecho AndAlso skinChbQuitarSD.CheckState = CheckState.Unchecked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Debes marcar antes la opción de eliminar SD", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (objEstatus = ESTATUS.preinscrita AndAlso skinChbPreinscripcionBaja.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Solamente puedes una de los dos opciones: 'Cambio Opción Electiva ' o 'Baja Preinscripción'.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (objEstatus = ESTATUS.preinscrita AndAlso skinChbAltaMateria.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Solamente puedes una de los dos opciones: 'Alta de Materia' o 'Cambio Opción Electiva'.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (skinChbCambioGrupo.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Solamente puedes una de los dos opciones:  'Cambio de Grupo ' o 'Cambio Opción Electiva' ", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (objEstatus = ESTATUS.inscrita AndAlso skinChbBajaMateria.CheckState = CheckState.Unchecked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Es necesario marcar la opción: 'Baja de Materia' ", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (objEstatus = ESTATUS.inscrita AndAlso skinChbBajaMateria.CheckState = CheckState.Checked AndAlso skinChbAltaMateria.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Es necesario desmarcar la opción: 'Alta de materia', antes de seleccionar 'Cambio de Opción Electiva'", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else

                noInsertarParaAutorizaciones = True
                Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
                myCaller.obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION
                Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
                myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.VERIFICAR_INS_PRE
                Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
                myCaller.esta_preinscrita_autorizada = 0
                Dim save_str_grupos = myCaller.str_grupos
                myCaller.str_grupos = "supervisoresescolarvisual"
                myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
                myCaller.claveGrupoAutorizaciones = ""
                myCaller.idElectivaAutorizaciones = -1
                myCaller.nombreRevalidadaAutorizaciones = ""
                ' Code 5 is set before the call and again after it, so it is not reset to NINGUNO
                ' here.
                objINSCRIPCIONES_AUTORIZACIONES = 5
                claveMateriaCambiada = ""
                Me.Opacity = 0
                Me.Visible = False
                Me.Refresh()
                myCaller.tsm_menu_proceso_Click(sender, Nothing)
                Me.Opacity = 100
                Me.Visible = True
                Me.Refresh()

                myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
                myCaller.obj_proceso_realizar = save_obj_proceso_realizar
                myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
                myCaller.str_grupos = save_str_grupos
                objINSCRIPCIONES_AUTORIZACIONES = 5
                noInsertarParaAutorizaciones = False
                ' Without a revalidated name the pick is dropped: unticking re-enters the Else
                ' branch, which removes any preinscrita entry and restores the opening label.
                If myCaller.idElectivaAutorizaciones <> -1 OrElse myCaller.claveMateriaSeleccionadaAutorizaciones <> "" Then
                    If myCaller.nombreRevalidadaAutorizaciones <> "" Then

                        lbMateria.Text = lbMateria.Text
                        If lbMateria.Text <> myCaller.nombreRevalidadaAutorizaciones Then
                            lbMateriaTextRevalida.Visible = True
                            lbMateriaRevalidada.Visible = True
                            lbMateriaRevalidada.Text = myCaller.nombreRevalidadaAutorizaciones
                        Else
                            lbMateriaTextRevalida.Visible = False
                            lbMateriaRevalidada.Visible = False
                        End If
                        sigue = True
                    Else
                        DirectCast(sender, CheckBox).ForeColor = Color.Black
                        DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                        casoCambiaElectiva = False
                    End If
                End If
                If sigue Then
                    DirectCast(sender, CheckBox).ForeColor = Color.Blue
                    sigue = False
                    ' The entry uses status preinscrita, the same slot as Preinscribir and Baja
                    ' Preinscripción, so whichever ran last supplies its selection and group.
                    ' casoCambiaElectiva and claveMateriaCambiada then steer a later Alta de
                    ' Materia pick.
                    listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.preinscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, False, claveMateriaAntes,
                                                       False)
                    casoCambiaElectiva = True
                    claveMateriaCambiada = myCaller.claveMateriaSeleccionadaAutorizaciones
                Else
                    DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                    casoCambiaElectiva = False
                End If

            End If
        Else
            ' Untick path, also reached from every refusal above: drops the preinscrita entry and
            ' shows revalidadaInicial again when one was set at open.
            listaEstatus = EliminaListaEstatus(listaEstatus, ESTATUS.preinscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones)
            lbMateria.Text = materia
            DirectCast(sender, CheckBox).ForeColor = Color.Black
            casoCambiaElectiva = False
            If revalidadaInicial <> "" Then
                lbMateriaTextRevalida.Visible = True
                lbMateriaRevalidada.Visible = True
                lbMateriaRevalidada.Text = revalidadaInicial
            Else
                lbMateriaTextRevalida.Visible = False
                lbMateriaRevalidada.Visible = False
            End If

        End If
        DirectCast(sender, CheckBox).Refresh()
    End Sub

    ''' <summary>
    ''' Baja Preinscripción: refused while Alta de Materia or Cambio Opción Electiva is ticked;
    ''' otherwise runs the caller in PRE_INSCRIPCION / INSCRIBIR_MATERIAS_ALUMNO mode and stores a
    ''' usable pick as the preinscrita entry. Unticking removes that entry and restores the subject
    ''' label.
    ''' </summary>
    Private Sub skinChbPreinscripcionBaja_CheckStateChanged(sender As Object, e As EventArgs) Handles skinChbPreinscripcionBaja.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Checked Then
            If skinChbAltaMateria.CheckState = Windows.Forms.CheckState.Checked Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Debes desmarcar antes la opción: Alta de Materia", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf (skinChbCambioElectiva.CheckState = CheckState.Checked) Then
                DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                MessageBox.Show("Debes desmarcar antes la opción: Cambio Opción Electiva", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                noInsertarParaAutorizaciones = True
                Dim save_obj_proceso_realizar = myCaller.obj_proceso_realizar
                myCaller.obj_proceso_realizar = PROCESO_REALIZAR.PRE_INSCRIPCION
                Dim save_obj_proceso_final_realizar = myCaller.obj_proceso_final_realizar
                myCaller.obj_proceso_final_realizar = PROCESO_FINAL_REALIZAR.INSCRIBIR_MATERIAS_ALUMNO
                Dim save_esta_preinscrita_autorizada As Short = myCaller.esta_preinscrita_autorizada
                myCaller.esta_preinscrita_autorizada = 0
                Dim save_str_grupos = myCaller.str_grupos
                myCaller.str_grupos = "supervisoresescolarvisual"
                myCaller.claveMateriaSeleccionadaAutorizaciones = IIf(claveMateriaSeleccionadaInicial <> "", claveMateriaSeleccionadaInicial, "")
                myCaller.claveGrupoAutorizaciones = ""
                myCaller.idElectivaAutorizaciones = -1
                myCaller.nombreRevalidadaAutorizaciones = ""
                Me.Opacity = 0
                Me.Visible = False
                Me.Refresh()
                myCaller.tsm_menu_proceso_Click(sender, Nothing)
                Me.Opacity = 100
                Me.Visible = True
                Me.Refresh()

                myCaller.esta_preinscrita_autorizada = save_esta_preinscrita_autorizada
                myCaller.obj_proceso_realizar = save_obj_proceso_realizar
                myCaller.obj_proceso_final_realizar = save_obj_proceso_final_realizar
                myCaller.str_grupos = save_str_grupos
                ' Set to 3 only after the picker has returned, not reset to NINGUNO.
                objINSCRIPCIONES_AUTORIZACIONES = 3
                noInsertarParaAutorizaciones = False
                If myCaller.idElectivaAutorizaciones <> -1 OrElse myCaller.claveMateriaSeleccionadaAutorizaciones <> "" Then
                    If myCaller.nombreRevalidadaAutorizaciones <> "" Then
                        lbMateria.Text = lbMateria.Text
                        If lbMateria.Text <> myCaller.nombreRevalidadaAutorizaciones Then
                            lbMateriaTextRevalida.Visible = True
                            lbMateriaRevalidada.Visible = True
                            lbMateriaRevalidada.Text = myCaller.nombreRevalidadaAutorizaciones
                        Else
                            lbMateriaTextRevalida.Visible = False
                            lbMateriaRevalidada.Visible = False
                        End If
                    End If
                    sigue = True
                End If
                If sigue Then
                    DirectCast(sender, CheckBox).ForeColor = Color.Blue
                    sigue = False
                    listaEstatus = InsertaListaEstatus(listaEstatus, ESTATUS.preinscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones, claveMateriaPlanEstudios, edoMateria, myCaller.idtipoModalidad, False, "-1",
                                                       False)
                Else
                    DirectCast(sender, CheckBox).CheckState = Windows.Forms.CheckState.Unchecked
                End If
            End If
        Else
            listaEstatus = EliminaListaEstatus(listaEstatus, ESTATUS.preinscrita, myCaller.claveMateriaSeleccionadaAutorizaciones, myCaller.claveGrupoAutorizaciones, myCaller.idElectivaAutorizaciones)
            lbMateria.Text = materia
            lbMateriaTextRevalida.Visible = False
            lbMateriaRevalidada.Visible = False
            DirectCast(sender, CheckBox).ForeColor = Color.Black
        End If
        DirectCast(sender, CheckBox).Refresh()

    End Sub

    ''' <summary>
    ''' Returns an empty string when the student's preinscription count for the term is below 9, the
    ''' limit message at 9 or more, and the generic error text when the procedure returns -1, no
    ''' rows, or raises. Example: 8 gives an empty string, 9 gives the limit text.
    ''' </summary>
    Function Consulta_No_PreInscritas_BD(ByVal claveUnica As String, ByVal ciclo As String, ByVal periodo As String, ByVal carrera As String, ByVal plan As Short, ByVal generacion As Short, ByVal sqlconection As SqlConnection) As String
        Dim DT_PreInscritas As DataTable = New DataTable
        Dim SqlDA_PreInscritas As SqlDataAdapter = New SqlDataAdapter("Consulta_No_PreInscritas", sqlconection)

        SqlDA_PreInscritas.SelectCommand.CommandType = CommandType.StoredProcedure

        SqlDA_PreInscritas.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_unica", SqlDbType.Int, 7))
        SqlDA_PreInscritas.SelectCommand.Parameters("@clave_unica").Value = claveUnica
        SqlDA_PreInscritas.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@plan", SqlDbType.Int, 4))
        SqlDA_PreInscritas.SelectCommand.Parameters("@plan").Value = plan
        SqlDA_PreInscritas.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
        SqlDA_PreInscritas.SelectCommand.Parameters("@generacion").Value = generacion
        SqlDA_PreInscritas.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
        SqlDA_PreInscritas.SelectCommand.Parameters("@carrera").Value = carrera
        SqlDA_PreInscritas.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@ciclo", SqlDbType.Char, 9))
        SqlDA_PreInscritas.SelectCommand.Parameters("@ciclo").Value = ciclo
        SqlDA_PreInscritas.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
        SqlDA_PreInscritas.SelectCommand.Parameters("@periodo").Value = periodo

        Try
            sqlconection.Open()
            SqlDA_PreInscritas.Fill(DT_PreInscritas)
            ' The adapter is disposed and the connection closed before the count is inspected.
            If DT_PreInscritas IsNot Nothing AndAlso DT_PreInscritas.Rows.Count > 0 Then
                If SqlDA_PreInscritas IsNot Nothing Then
                    SqlDA_PreInscritas.Dispose()
                    SqlDA_PreInscritas = Nothing
                End If
                sqlconection.Close()
                ' Late-bound comparison; -1 skips both branches and reaches the generic error
                ' text.
                If DT_PreInscritas.Rows(0).Item(0) <> -1 Then 'marcar error de comunicación
                    If DT_PreInscritas.Rows(0).Item(0) = 0 OrElse DT_PreInscritas.Rows(0).Item(0) < 9 Then
                        'validación terminada y todo bien
                        Return ""
                    ElseIf DT_PreInscritas.Rows(0).Item(0) >= 9 Then
                        'excede el límite de preinscritas en el ciclo escolar
                        Return "Excede el límite de: " + "9" + " PreInscritas en el ciclo escolar."
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
        If SqlDA_PreInscritas IsNot Nothing Then
            SqlDA_PreInscritas.Dispose()
            SqlDA_PreInscritas = Nothing
        End If

        Return "Error al Validar Materias PreInscritas..."

    End Function
End Class
