' The typed data set of the forms: the
' tables and table adapters the forms use, with the queries on the tables of db/010_AdministracionDLLS.sql.
Option Strict Off
Option Explicit On

<Global.System.ComponentModel.DesignerCategoryAttribute("code"),
 Global.System.ComponentModel.ToolboxItem(True)>
Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet

    Private tableXFacultades As XFacultadesDataTable
    Private tableXGrupos As XGruposDataTable
    Private tableXGrupos_x_XAplicacion As XGrupos_x_XAplicacionDataTable
    Private tableXUsuariosxGrupo As XUsuariosxGrupoDataTable
    Private tableXUsuarios As XUsuariosDataTable
    Private tableDTProcedimientos As DTProcedimientosDataTable
    Private tableXProcedimientos As XProcedimientosDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSet1"
        Me.tableXFacultades = New XFacultadesDataTable()
        Me.tableXGrupos = New XGruposDataTable()
        Me.tableXGrupos_x_XAplicacion = New XGrupos_x_XAplicacionDataTable()
        Me.tableXUsuariosxGrupo = New XUsuariosxGrupoDataTable()
        Me.tableXUsuarios = New XUsuariosDataTable()
        Me.tableDTProcedimientos = New DTProcedimientosDataTable()
        Me.tableXProcedimientos = New XProcedimientosDataTable()
        Me.Tables.AddRange(New Global.System.Data.DataTable() {Me.tableXFacultades, Me.tableXGrupos, Me.tableXGrupos_x_XAplicacion,
                           Me.tableXUsuariosxGrupo, Me.tableXUsuarios, Me.tableDTProcedimientos, Me.tableXProcedimientos})
    End Sub

    Public ReadOnly Property XFacultades() As XFacultadesDataTable
        Get
            Return Me.tableXFacultades
        End Get
    End Property

    Public ReadOnly Property XGrupos() As XGruposDataTable
        Get
            Return Me.tableXGrupos
        End Get
    End Property

    Public ReadOnly Property XGrupos_x_XAplicacion() As XGrupos_x_XAplicacionDataTable
        Get
            Return Me.tableXGrupos_x_XAplicacion
        End Get
    End Property

    Public ReadOnly Property XUsuariosxGrupo() As XUsuariosxGrupoDataTable
        Get
            Return Me.tableXUsuariosxGrupo
        End Get
    End Property

    Public ReadOnly Property XUsuarios() As XUsuariosDataTable
        Get
            Return Me.tableXUsuarios
        End Get
    End Property

    Public ReadOnly Property DTProcedimientos() As DTProcedimientosDataTable
        Get
            Return Me.tableDTProcedimientos
        End Get
    End Property

    Public ReadOnly Property XProcedimientos() As XProcedimientosDataTable
        Get
            Return Me.tableXProcedimientos
        End Get
    End Property

    ''' <summary>Faculties: key, name and the domain prefix of its users' logins (column 2).</summary>
    Partial Public Class XFacultadesDataTable
        Inherits Global.System.Data.TypedTableBase(Of Global.System.Data.DataRow)

        Public Sub New()
            Me.TableName = "XFacultades"
            Me.Columns.Add("id_facultad", GetType(String))
            Me.Columns.Add("facultad", GetType(String))
            Me.Columns.Add("clave", GetType(String))
        End Sub
    End Class

    Partial Public Class XGruposDataTable
        Inherits Global.System.Data.TypedTableBase(Of XGruposRow)

        Public Sub New()
            Me.TableName = "XGrupos"
            Me.Columns.Add("id_grupo", GetType(Short))
            Me.Columns.Add("grupo", GetType(String))
        End Sub

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New XGruposDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New XGruposRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(XGruposRow)
        End Function
    End Class

    ''' <summary>Each group's applications: group, application key (column 3) and its name (column 4).</summary>
    Partial Public Class XGrupos_x_XAplicacionDataTable
        Inherits Global.System.Data.TypedTableBase(Of Global.System.Data.DataRow)

        Public Sub New()
            Me.TableName = "XGrupos_x_XAplicacion"
            Me.Columns.Add("id_grupo", GetType(Short))
            Me.Columns.Add("grupo", GetType(String))
            Me.Columns.Add("id_aplicacion", GetType(Integer))
            Me.Columns.Add("aplicacion", GetType(String))
            Me.Columns.Add("descripcion", GetType(String))
        End Sub
    End Class

    Partial Public Class XUsuariosxGrupoDataTable
        Inherits Global.System.Data.TypedTableBase(Of Global.System.Data.DataRow)

        Public Sub New()
            Me.TableName = "XUsuariosxGrupo"
            Me.Columns.Add("usuario", GetType(String))
        End Sub
    End Class

    Partial Public Class XUsuariosDataTable
        Inherits Global.System.Data.TypedTableBase(Of Global.System.Data.DataRow)

        Public Sub New()
            Me.TableName = "XUsuarios"
            Me.Columns.Add("usuario", GetType(String))
            Me.Columns.Add("id_grupo", GetType(Short))
            Me.Columns.Add("id_facultad", GetType(String))
        End Sub
    End Class

    ''' <summary>The rows of XProcedimientos_Regresa.</summary>
    Partial Public Class DTProcedimientosDataTable
        Inherits Global.System.Data.TypedTableBase(Of Global.System.Data.DataRow)

        Public Sub New()
            Me.TableName = "DTProcedimientos"
            Me.Columns.Add("id_procedimiento", GetType(Long))
            Me.Columns.Add("prodecimiento", GetType(String))
            Me.Columns.Add("usa_parametros", GetType(Boolean))
        End Sub
    End Class

    Partial Public Class XProcedimientosDataTable
        Inherits Global.System.Data.TypedTableBase(Of Global.System.Data.DataRow)

        Public Sub New()
            Me.TableName = "XProcedimientos"
            Me.Columns.Add("id_procedimiento", GetType(Long))
            Me.Columns.Add("prodecimiento", GetType(String))
            Me.Columns.Add("id_facultad", GetType(String))
            Me.Columns.Add("usa_parametros", GetType(Boolean))
        End Sub
    End Class

    Partial Public Class XGruposRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property id_grupo() As Short
            Get
                Return CType(Me("id_grupo"), Short)
            End Get
            Set(ByVal value As Short)
                Me("id_grupo") = value
            End Set
        End Property
    End Class
End Class

Namespace DataSet1TableAdapters

    ''' <summary>What the adapters share: the connection from My.Settings.conexion (read at the first
    ''' Fill, after the form's constructor set it) and ClearBeforeFill.</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>
    Public MustInherit Class AdaptadorBase
        Inherits Global.System.ComponentModel.Component

        Private _connection As Global.System.Data.SqlClient.SqlConnection

        Public Property ClearBeforeFill() As Boolean = True

        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me._connection = New Global.System.Data.SqlClient.SqlConnection(Global.Administracion_DLLS.My.MySettings.Default.conexion)
                End If
                Return Me._connection
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
                Me._connection = value
            End Set
        End Property

        Protected Function Llenar(ByVal dataTable As Global.System.Data.DataTable, ByVal consulta As String, ByVal ParamArray parametros() As Global.System.Data.SqlClient.SqlParameter) As Integer
            Using comando As New Global.System.Data.SqlClient.SqlCommand(consulta, Me.Connection)
                comando.Parameters.AddRange(parametros)
                If (Me.ClearBeforeFill = True) Then
                    dataTable.Clear()
                End If
                Return New Global.System.Data.SqlClient.SqlDataAdapter(comando).Fill(dataTable)
            End Using
        End Function
    End Class

    Public Class XFacultadesTableAdapter
        Inherits AdaptadorBase

        Public Overridable Function Fill(ByVal dataTable As DataSet1.XFacultadesDataTable) As Integer
            Return Llenar(dataTable, "SELECT id_facultad, facultad, clave FROM XFacultades ORDER BY facultad")
        End Function
    End Class

    Public Class XGruposTableAdapter
        Inherits AdaptadorBase

        Public Overridable Function Fill(ByVal dataTable As DataSet1.XGruposDataTable) As Integer
            Return Llenar(dataTable, "SELECT id_grupo, grupo FROM XGrupos ORDER BY id_grupo")
        End Function
    End Class

    Public Class XGrupos_x_XAplicacionTableAdapter
        Inherits AdaptadorBase

        Public Overridable Function Fill(ByVal dataTable As DataSet1.XGrupos_x_XAplicacionDataTable) As Integer
            Return Llenar(dataTable, "SELECT ga.id_grupo, g.grupo, a.id_aplicacion, a.aplicacion, a.descripcion " &
                                     "FROM XGrupos_x_XAplicacion ga INNER JOIN XGrupos g ON g.id_grupo = ga.id_grupo " &
                                     "INNER JOIN XAplicaciones a ON a.id_aplicacion = ga.id_aplicacion ORDER BY ga.id_grupo, a.descripcion")
        End Function
    End Class

    Public Class XUsuariosxGrupoTableAdapter
        Inherits AdaptadorBase

        Public Overridable Function Fill(ByVal dataTable As DataSet1.XUsuariosxGrupoDataTable, ByVal id_grupo As Short, ByVal id_facultad As String) As Integer
            Return Llenar(dataTable, "SELECT usuario FROM XUsuarios WHERE id_grupo = @id_grupo AND id_facultad = @id_facultad ORDER BY usuario",
                          New Global.System.Data.SqlClient.SqlParameter("@id_grupo", id_grupo),
                          New Global.System.Data.SqlClient.SqlParameter("@id_facultad", id_facultad))
        End Function
    End Class

    Public Class XUsuariosTableAdapter
        Inherits AdaptadorBase
    End Class

    Public Class DTProcedimientosTableAdapter
        Inherits AdaptadorBase
    End Class

    Public Class XProcedimientosTableAdapter
        Inherits AdaptadorBase

        Public Overridable Function Fill(ByVal dataTable As DataSet1.XProcedimientosDataTable) As Integer
            Return Llenar(dataTable, "SELECT id_procedimiento, prodecimiento, id_facultad, usa_parametros FROM XProcedimientos ORDER BY prodecimiento")
        End Function
    End Class
End Namespace
