Imports System.Data.SqlClient
Imports Calcular_Ciclo_Periodo

''' <summary>
''' The technical council's authorizations of a student in the inscription period (subject,
''' condition, subject to recourse). Choosing one marks its subject on the map (myCaller). The
''' map copies lInscripcionxConsejo, the authorizations read.
''' </summary>
Public Class FAutorizaciones
    Inherits Form

    ''' <summary>
    ''' Marca_Materia acts only when this is an FMapaCurricular; otherwise selecting a row does
    ''' nothing.
    ''' </summary>
    Public myCaller As IAutorizaciones
    ''' <summary>True once the user closed the window with Cerrar.</summary>
    Public cerrar As Boolean
    ''' <summary>
    ''' Replaced by a new list on each Muestra_Dlg call, so a reference taken earlier keeps the old
    ''' entries.
    ''' </summary>
    Public lInscripcionxConsejo As New ArrayList

    Private ReadOnly conexion As SqlConnection
    Private ReadOnly ciclo As CicloEscolar
    Private ReadOnly carrera, clave, grupos, usuario As String
    Private ReadOnly plan, generacion As Short
    Private ReadOnly list_materias As ArrayList
    Friend ReadOnly dgvAutorizaciones As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend ReadOnly bCerrar As New Button With {.Text = "Cerrar", .Dock = DockStyle.Bottom}

    Public Sub New(ByVal conexion As SqlConnection, ByVal ciclo As CicloEscolar, ByVal carrera As String, ByVal plan As Short, ByVal generacion As Short,
                   ByVal clave As String, ByVal grupos As String, ByVal usuario As String, ByVal list_materias As ArrayList)
        Me.conexion = conexion : Me.ciclo = ciclo : Me.carrera = carrera : Me.plan = plan : Me.generacion = generacion
        Me.clave = clave : Me.grupos = grupos : Me.usuario = usuario : Me.list_materias = list_materias
        Name = "FAutorizaciones"
        Text = "Autorizaciones del Consejo Técnico"
        Size = New Size(500, 250)
        Controls.Add(dgvAutorizaciones)
        Controls.Add(bCerrar)
        ' Shown modally, the form is hidden rather than closed; cerrar tells the caller how it
        ' ended.
        AddHandler bCerrar.Click, Sub()
                                      cerrar = True
                                      If Modal Then Hide() Else Close()
                                  End Sub
        AddHandler dgvAutorizaciones.SelectionChanged, AddressOf Marca_Materia
    End Sub

    ''' <summary>Reads the authorizations; flotante makes it a tool window over the map.</summary>
    Public Sub Muestra_Dlg(ByVal flotante As Boolean)
        ' In a single-line If every statement after Then belongs to it, so ShowInTaskbar changes
        ' only when flotante.
        If flotante Then FormBorderStyle = FormBorderStyle.SizableToolWindow : ShowInTaskbar = False
        Dim tabla As New DataTable
        Dim compartida As New Compartida.ForAll
        ' The adapter opens and closes its own connection from the connection string; conexion
        ' itself is never opened here.
        Using da As New SqlDataAdapter("SELECT id_inscripcionxConsejoTecnico, clave_materia, id_tipoCondicional, clave_materia_recursar FROM InscripcionxConsejoTecnico" &
                                       " WHERE clave_unica = @clave AND clave_ciclo_escolar = @ciclo AND periodo = @periodo AND clave_carrera = @carrera" &
                                       " AND clave_plan_estudios = @plan AND generacion = @generacion ORDER BY clave_materia", conexion.ConnectionString)
            ' CInt throws when clave is not numeric.
            da.SelectCommand.Parameters.AddWithValue("@clave", CInt(clave))
            da.SelectCommand.Parameters.AddWithValue("@ciclo", ciclo.Ciclo)
            da.SelectCommand.Parameters.AddWithValue("@periodo", ciclo.Periodo)
            da.SelectCommand.Parameters.AddWithValue("@carrera", carrera)
            da.SelectCommand.Parameters.AddWithValue("@plan", CInt(plan))
            da.SelectCommand.Parameters.AddWithValue("@generacion", CInt(generacion))
            da.Fill(tabla)
        End Using
        ' Added after Fill, so the name column appears last in the grid and is filled row by row
        ' from list_materias.
        tabla.Columns.Add("materia", GetType(String))
        lInscripcionxConsejo = New ArrayList
        For Each r As DataRow In tabla.Rows
            Dim materia As String = r("clave_materia").ToString()
            r("materia") = compartida.Busca_Nombre_Materia2(materia, list_materias)
            ' clave_materia goes in twice, id_tipoCondicional is cast to TIPOSCONDICION, and a
            ' NULL clave_materia_recursar becomes "".
            lInscripcionxConsejo.Add(New Compartida.ForAll.INSCRIPCIONXCONSEJO(materia, CLng(r("id_inscripcionxConsejoTecnico")),
                                                                             CType(CInt(r("id_tipoCondicional")), Compartida.ForAll.TIPOSCONDICION), 0S, materia, clave,
                                                                             If(IsDBNull(r("clave_materia_recursar")), "", r("clave_materia_recursar").ToString())))
        Next
        ' Binding can change the current row, which raises SelectionChanged and marks the first
        ' subject on the map.
        dgvAutorizaciones.DataSource = tabla
    End Sub

    Private Sub Marca_Materia(ByVal sender As Object, ByVal e As EventArgs)
        Dim mapa As FMapaCurricular = TryCast(myCaller, FMapaCurricular)
        If mapa Is Nothing OrElse dgvAutorizaciones.CurrentRow Is Nothing Then Exit Sub
        ' Relies on the clave_materia column of the query above; a subject without a button on the
        ' map gives Nothing.
        Dim boton As Button = mapa.Busca_Materia_Arreglo_MapaCurricular_Ubicar(dgvAutorizaciones.CurrentRow.Cells("clave_materia").Value.ToString())
        ' Subjects not found on the map are left unmarked.
        If boton IsNot Nothing Then myCaller.Dibuja_Marcado(boton, mapa.ancho_fijo_izq)
    End Sub
End Class
