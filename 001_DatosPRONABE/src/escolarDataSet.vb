' The core of the typed data set, which escolarDataSet.Designer.vb and escolarDataSet.*.Designer.vb complete: the data
' set body, the constructors, columns, indexer and events of PromedioAlumnos_Top10DataTable, the row change events and their delegates.
Partial Public Class escolarDataSet

    ''' <summary>
    ''' These typed references point at the same table objects held in the base Tables collection.
    ''' Clone has to rebind them on the copy, or they would still point at this data set's tables.
    ''' </summary>
    Private tablePromedioAlumnos_Top10 As PromedioAlumnos_Top10DataTable
    Private tableAlumnosCarreras As AlumnosCarrerasDataTable
    Private tableCiclosEscolares As CiclosEscolaresDataTable
    Private tableAlumnos As AlumnosDataTable
    Private tableConsulta_EgresadosxCiclo_PRONABE As Consulta_EgresadosxCiclo_PRONABEDataTable

    ''' <summary>
    ''' The order of the Tables.Add calls below sets each table's index in Tables:
    ''' PromedioAlumnos_Top10 is 0, AlumnosCarreras 1, CiclosEscolares 2, Alumnos 3 and
    ''' Consulta_EgresadosxCiclo_PRONABE 4. Code that reads Tables by position depends on this
    ''' order.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the setup, so the tables and properties are applied as one
        ' initialization rather than one change at a time.
        Me.BeginInit()
        Me.DataSetName = "escolarDataSet"
        Me.Prefix = ""
        ' This is the XML namespace written with the data set's schema and its XML. Reading XML
        ' back expects it to match.
        Me.Namespace = "http://tempuri.org/escolarDataSet.xsd"
        ' With constraints on, a row change that breaks a table's constraints throws at once
        ' instead of being accepted.
        Me.EnforceConstraints = True
        Me.tablePromedioAlumnos_Top10 = New PromedioAlumnos_Top10DataTable()
        MyBase.Tables.Add(Me.tablePromedioAlumnos_Top10)
        Me.tableAlumnosCarreras = New AlumnosCarrerasDataTable()
        MyBase.Tables.Add(Me.tableAlumnosCarreras)
        Me.tableCiclosEscolares = New CiclosEscolaresDataTable()
        MyBase.Tables.Add(Me.tableCiclosEscolares)
        Me.tableAlumnos = New AlumnosDataTable()
        MyBase.Tables.Add(Me.tableAlumnos)
        Me.tableConsulta_EgresadosxCiclo_PRONABE = New Consulta_EgresadosxCiclo_PRONABEDataTable()
        MyBase.Tables.Add(Me.tableConsulta_EgresadosxCiclo_PRONABE)
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer serialize the table's contents rather than replacing
    ''' the reference, which the read-only property would not allow anyway.
    ''' </summary>
    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property PromedioAlumnos_Top10() As PromedioAlumnos_Top10DataTable
        Get
            ' Returns the same instance on every read, giving typed access without casting
            ' Tables("PromedioAlumnos_Top10").
            Return Me.tablePromedioAlumnos_Top10
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property AlumnosCarreras() As AlumnosCarrerasDataTable
        Get
            Return Me.tableAlumnosCarreras
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property CiclosEscolares() As CiclosEscolaresDataTable
        Get
            Return Me.tableCiclosEscolares
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Alumnos() As AlumnosDataTable
        Get
            Return Me.tableAlumnos
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Consulta_EgresadosxCiclo_PRONABE() As Consulta_EgresadosxCiclo_PRONABEDataTable
        Get
            Return Me.tableConsulta_EgresadosxCiclo_PRONABE
        End Get
    End Property

    ''' <summary>
    ''' MyBase.Clone copies the structure of the data set into a new escolarDataSet, without rows.
    ''' The typed fields are then looked up again by table name so that each points into the clone's
    ''' own Tables.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As escolarDataSet = CType(MyBase.Clone(), escolarDataSet)
        ' The lookup key must equal the table's TableName. For example,
        ' PromedioAlumnos_Top10DataTable sets "PromedioAlumnos_Top10" in its constructor, so
        ' renaming it in only one place leaves this field Nothing.
        cln.tablePromedioAlumnos_Top10 = CType(cln.Tables("PromedioAlumnos_Top10"), PromedioAlumnos_Top10DataTable)
        ' CType of a missing table gives Nothing. The guard then skips InitVars and leaves the
        ' field Nothing instead of throwing.
        If cln.tablePromedioAlumnos_Top10 IsNot Nothing Then cln.tablePromedioAlumnos_Top10.InitVars()
        cln.tableAlumnosCarreras = CType(cln.Tables("AlumnosCarreras"), AlumnosCarrerasDataTable)
        If cln.tableAlumnosCarreras IsNot Nothing Then cln.tableAlumnosCarreras.InitVars()
        cln.tableCiclosEscolares = CType(cln.Tables("CiclosEscolares"), CiclosEscolaresDataTable)
        If cln.tableCiclosEscolares IsNot Nothing Then cln.tableCiclosEscolares.InitVars()
        cln.tableAlumnos = CType(cln.Tables("Alumnos"), AlumnosDataTable)
        If cln.tableAlumnos IsNot Nothing Then cln.tableAlumnos.InitVars()
        cln.tableConsulta_EgresadosxCiclo_PRONABE = CType(cln.Tables("Consulta_EgresadosxCiclo_PRONABE"), Consulta_EgresadosxCiclo_PRONABEDataTable)
        If cln.tableConsulta_EgresadosxCiclo_PRONABE IsNot Nothing Then cln.tableConsulta_EgresadosxCiclo_PRONABE.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Each delegate takes the typed event-args class of its table, so handlers get the typed row
    ''' without casting e.Row.
    ''' </summary>
    Public Delegate Sub PromedioAlumnos_Top10RowChangeEventHandler(ByVal sender As Object, ByVal e As PromedioAlumnos_Top10RowChangeEvent)
    Public Delegate Sub AlumnosCarrerasRowChangeEventHandler(ByVal sender As Object, ByVal e As AlumnosCarrerasRowChangeEvent)
    Public Delegate Sub CiclosEscolaresRowChangeEventHandler(ByVal sender As Object, ByVal e As CiclosEscolaresRowChangeEvent)
    Public Delegate Sub AlumnosRowChangeEventHandler(ByVal sender As Object, ByVal e As AlumnosRowChangeEvent)
    Public Delegate Sub Consulta_EgresadosxCiclo_PRONABERowChangeEventHandler(ByVal sender As Object, ByVal e As Consulta_EgresadosxCiclo_PRONABERowChangeEvent)

    ''' <summary>
    ''' Carries the row and the DataRowAction of a change. Both are fixed by the constructor and
    ''' exposed read-only.
    ''' </summary>
    Public Class PromedioAlumnos_Top10RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PromedioAlumnos_Top10Row
        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' The row is stored as given. Nothing is checked, so a Nothing row reaches handlers as
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal row As PromedioAlumnos_Top10Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PromedioAlumnos_Top10Row
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This and the three classes below repeat the same row-plus-action pattern for their own row
    ''' types.
    ''' </summary>
    Public Class AlumnosCarrerasRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AlumnosCarrerasRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AlumnosCarrerasRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AlumnosCarrerasRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class CiclosEscolaresRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CiclosEscolaresRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CiclosEscolaresRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CiclosEscolaresRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class AlumnosRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AlumnosRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AlumnosRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AlumnosRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Class Consulta_EgresadosxCiclo_PRONABERowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As Consulta_EgresadosxCiclo_PRONABERow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As Consulta_EgresadosxCiclo_PRONABERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As Consulta_EgresadosxCiclo_PRONABERow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <Global.System.Serializable(),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Partial Public Class PromedioAlumnos_Top10DataTable

        ''' <summary>
        ''' TableName is set before InitClass, and Clone finds the table by this exact name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "PromedioAlumnos_Top10"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' This is the deserialization path. The base constructor restores the columns from info,
        ''' and InitClass does not run here, so InitVars is called to bind the typed column fields.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Returns the column field. Each column accessor below does the same for its own column.
        ''' </summary>
        Public ReadOnly Property clave_unicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclave_unica
            End Get
        End Property

        Public ReadOnly Property alumnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalumno
            End Get
        End Property

        Public ReadOnly Property clave_carreraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnclave_carrera
            End Get
        End Property

        Public ReadOnly Property promedioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpromedio
            End Get
        End Property

        Public ReadOnly Property generacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngeneracion
            End Get
        End Property

        Public ReadOnly Property carreraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncarrera
            End Get
        End Property

        ''' <summary>
        ''' Hidden from the property grid. The result always equals Rows.Count.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at that position to the typed row. An index outside 0 to Count - 1 throws
        ''' from Rows. For example, with 10 rows, Item(10) throws and Item(9) is the last row.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As PromedioAlumnos_Top10Row
            Get
                Return CType(Me.Rows(index), PromedioAlumnos_Top10Row)
            End Get
        End Property

        ''' <summary>
        ''' Handlers receive a PromedioAlumnos_Top10RowChangeEvent holding the row and the
        ''' DataRowAction.
        ''' </summary>
        Public Event PromedioAlumnos_Top10RowChanging As PromedioAlumnos_Top10RowChangeEventHandler

        Public Event PromedioAlumnos_Top10RowChanged As PromedioAlumnos_Top10RowChangeEventHandler

        Public Event PromedioAlumnos_Top10RowDeleting As PromedioAlumnos_Top10RowChangeEventHandler
    End Class

End Class
