' Lets the user pick a subject from the study plan of a given program, plan and specialization,
' then finds its button on the calling curriculum map form, highlights it and closes. On load, two
' table adapters fill the plan's subjects and the option/elective pairs, and a placeholder row is
' put at the top of the combo list. Selection changes are ignored until the form is shown, so the
' selections made while binding do not start a search. For complementary, deepening and
' complementary-option subjects, RegresaMaterias gathers related subject names from the options
' table, and they are shown once the form has closed. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Public Class FMaterias
    'utilidad: buscar materia en el plan de estudios
    Public Enum TIPOSM
        OTRAS = 0 'materia normal del plan
        COMPLEMENTARIA = 4
        COMPLEMENTARIA_OPCION = 5
        LIBRE = 6
        PROFUNDIZACION = 7
    End Enum
    ''' <summary>
    ''' Stays False until the Shown event, so that SelectedIndexChanged does nothing while the list
    ''' is being bound and preselected.
    ''' </summary>
    Private inicia_validacion As Boolean = False
    Private carrera As String
    Private plan As Short
    Private especializacion As Short
    Private clave_Materia As String
    Public myCaller As FMapaCurricular
    Private ubicacion As Button
    ''' <summary>
    ''' Set to True on every closing path, including the FormClosed handler.
    ''' </summary>
    Public cerrar As Boolean = False
    Dim imagen_tmp As Image
    Dim boton As Button

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal carrera1 As String, ByVal plan1 As Short, ByVal especializacion1 As Short)
        InitializeComponent()
        carrera = carrera1
        plan = plan1
        especializacion = especializacion1
    End Sub
    Private Sub cb_materias_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_materias.SelectedIndexChanged
        Dim tipo_materia As TIPOSM = TIPOSM.OTRAS
        If inicia_validacion Then 'variable que controla el inico de la validacion
            If Not DirectCast(sender, ComboBox).SelectedIndex = -1 Then 'si no se deselecciona un elemento
                ' Item columns are read by position: 0 is the subject key, 2 the level and 4 the
                ' subject type, the same layout as the placeholder row.
                lab_nivel.Text = DirectCast(sender, ComboBox).SelectedItem(2)
                lab_nivel.Refresh()
                clave_Materia = DirectCast(sender, ComboBox).SelectedItem(0)
                tipo_materia = DirectCast(sender, ComboBox).SelectedItem(4)

                If Not clave_Materia = "" Then
                    Dim mensaje_opciones As String = ""
                    If tipo_materia = TIPOSM.COMPLEMENTARIA OrElse tipo_materia = TIPOSM.PROFUNDIZACION OrElse tipo_materia = TIPOSM.COMPLEMENTARIA_OPCION Then
                        ' RegresaMaterias receives clave_Materia ByRef. For a complementary-option
                        ' subject it may replace the key with the matching elective's key, and
                        ' that is the key searched for on the map.
                        mensaje_opciones = RegresaMaterias(clave_Materia, tipo_materia)
                    End If
                    ' If no button is found, the form stays open and no message is shown.
                    boton = myCaller.Busca_Materia_Arreglo_MapaCurricular_Ubicar(clave_Materia)
                    If Not boton Is Nothing Then
                        boton.Focus()
                        myCaller.Dibuja_Marcado(boton, myCaller.ancho_fijo_izq)
                        cerrar = True
                        Me.Close()
                        ' The message box appears only after the picker has closed.
                        If Not mensaje_opciones = "" Then
                            MessageBox.Show(mensaje_opciones, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub FMaterias_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        cerrar = True
    End Sub

    Private Sub FMaterias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MateriasxPlanEstudiossTableAdapter.Fill(Me.EscolarDataSet.MateriasxPlanEstudioss, carrera, plan, especializacion)
        MateriasOpcionesTableAdapter.Fill(EscolarDataSet.MateriasOpciones, carrera, plan)
        Agregar_Datos_Materias(cb_materias)
    End Sub
    Private Sub Agregar_Datos_Materias(ByRef combo_box As ComboBox)
        Dim TablaPlan As DataTable = Nothing
        Dim bs As BindingSource = Nothing

        bs = CType(combo_box.DataSource, BindingSource)
        Dim ds As DataSet = CType(bs.DataSource, DataSet)


        ' Tables(3) is taken to be the table behind the combo. The placeholder has key -1, the
        ' name "[Selecciona]", level -1 and type 0 (OTRAS), so it never triggers the options
        ' lookup.
        Dim fila As DataRow = ds.Tables(3).NewRow
        fila(0) = -1
        fila(1) = "[Selecciona]"
        fila(2) = -1
        fila(3) = False
        fila(4) = 0
        ds.Tables(3).Rows.InsertAt(fila, 0)
        combo_box.DataSource = bs
        combo_box.Refresh()
        combo_box.DisplayMember = "nombre"
        combo_box.ValueMember = "clave_materia"
        combo_box.SelectionStart = 0
        ' Setting SelectedIndex raises SelectedIndexChanged, but the handler ignores it because
        ' inicia_validacion is still False.
        combo_box.SelectedIndex = 0
    End Sub

    Private Sub FMaterias_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        inicia_validacion = True 'se activa la variable del control del inicio de la validacion
        cb_materias.Focus()
        Me.Refresh()
    End Sub
    Private Sub b_ubicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_ubicar.Click

        ' Uses the key from the last selection, which may already be the replaced elective key. If
        ' no button is found, the form stays open.
        If Not clave_Materia = "" Then
            Dim ubicacion As Button = myCaller.Busca_Materia_Arreglo_MapaCurricular_Ubicar(clave_Materia)
            If Not ubicacion Is Nothing Then
                ubicacion.Focus()
                myCaller.Dibuja_Marcado(ubicacion, myCaller.ancho_fijo_izq)
                cerrar = True
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the False case changes anything: it sets full opacity and centers the form on the
    ''' screen. True leaves the form as it is.
    ''' </summary>
    Sub Muestra_Horario_Materias(ByVal flotante As Boolean)
        If Not flotante Then 'si es falso 
            Me.Opacity = 1
            Me.StartPosition = FormStartPosition.CenterScreen
        End If
    End Sub
    Private Sub b_cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_cerrar.Click
        cerrar = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' For COMPLEMENTARIA and PROFUNDIZACION it matches rows on clave_materia_electiva and collects
    ''' materiaOpcion. For COMPLEMENTARIA_OPCION it matches on clave_materia_opcion, collects
    ''' materiaElectiva and remembers the elective key. Names are joined with CRLF.
    ''' </summary>
    Private Function RegresaMaterias(ByRef claveMateria As String, ByVal tipoMateria As TIPOSM) As String
        Dim resultado As String = ""
        Dim claveMateriaOpcion As String = ""
        Dim nombreMateria As String = ""
        Dim claveMateriaElectiva As String = ""
        Dim cont_elect As Short = 0
        'se verifican todas las materias que sustituyen a la lista son complementarias o libres 
        If Not EscolarDataSet.MateriasOpciones Is Nothing AndAlso EscolarDataSet.MateriasOpciones.Rows.Count > 0 Then
            For i As Short = 0 To EscolarDataSet.MateriasOpciones.Rows.Count - 1
                If tipoMateria = TIPOSM.COMPLEMENTARIA OrElse tipoMateria = TIPOSM.PROFUNDIZACION Then
                    claveMateriaOpcion = EscolarDataSet.MateriasOpciones.Rows(i).Item("clave_materia_electiva")
                    nombreMateria = EscolarDataSet.MateriasOpciones.Rows(i).Item("materiaOpcion")
                ElseIf tipoMateria = TIPOSM.COMPLEMENTARIA_OPCION Then
                    claveMateriaOpcion = EscolarDataSet.MateriasOpciones.Rows(i).Item("clave_materia_opcion")
                    nombreMateria = EscolarDataSet.MateriasOpciones.Rows(i).Item("materiaElectiva")
                End If

                If claveMateriaOpcion = claveMateria Then
                    If tipoMateria = TIPOSM.COMPLEMENTARIA_OPCION Then
                        claveMateriaElectiva = EscolarDataSet.MateriasOpciones.Rows(i).Item("clave_materia_electiva")
                    End If
                    If resultado = "" Then
                        resultado = nombreMateria
                        cont_elect = cont_elect + 1
                    Else
                        resultado = resultado & vbCrLf & nombreMateria
                        cont_elect = cont_elect + 1
                    End If
                End If
            Next
        End If
        ' When several rows match, the elective key of the last matching row wins.
        If Not claveMateriaElectiva = "" Then
            claveMateria = claveMateriaElectiva
        End If
        ' Suppose an option subject matches one row: the name list is cleared, so no message
        ' appears, yet the key has already been replaced. With two matching rows, both elective
        ' names are returned.
        If cont_elect = 1 AndAlso tipoMateria = TIPOSM.COMPLEMENTARIA_OPCION Then
            resultado = ""
        End If
        Return resultado
    End Function
End Class
