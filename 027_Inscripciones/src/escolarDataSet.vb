' The typed data set of FElimina_Calificaciones and FMaterias, written by hand here rather than generated from
' an .xsd: five tables, in the order the forms read them (FMaterias reads Tables(3)), and the table adapters
' that fill them from db/027_Inscripciones.sql through My.Settings.TMP_escolarConnectionString. Only the
' members the forms use.
Imports System.Data.SqlClient

<Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class escolarDataSet
    Inherits DataSet

    ''' <summary>
    ''' The order of these Add calls fixes each table's index (0 to 4). Tables(3) is
    ''' MateriasxPlanEstudioss only because it is the fourth one added, so inserting or reordering a
    ''' table here shifts what index-based readers get.
    ''' </summary>
    Public Sub New()
        Me.DataSetName = "escolarDataSet"
        Me.Tables.Add(New TiposAutorizacionMateriasDataTable())
        ' One DataTable class is used for two tables. Only the name passed in tells them apart,
        ' and a DataSet rejects two tables with the same name, so the two names here must stay
        ' distinct.
        Me.Tables.Add(New ProfesoresJefaturasDataTable("ProfesoresJefaturas"))
        ' The named properties below look up this name, so it must stay the same as the string
        ' used in Regresa_Profesores_Autorizan2.
        Me.Tables.Add(New ProfesoresJefaturasDataTable("Regresa_Profesores_Autorizan2"))
        Me.Tables.Add(New MateriasxPlanEstudiossDataTable())
        Me.Tables.Add(New MateriasOpcionesDataTable())
    End Sub

    Public ReadOnly Property TiposAutorizacionMaterias() As TiposAutorizacionMateriasDataTable
        Get
            ' Each property finds its table by name, not by index. If the name were missing,
            ' Tables(name) would give Nothing and the cast would pass Nothing through.
            Return CType(Me.Tables("TiposAutorizacionMaterias"), TiposAutorizacionMateriasDataTable)
        End Get
    End Property

    Public ReadOnly Property ProfesoresJefaturas() As ProfesoresJefaturasDataTable
        Get
            Return CType(Me.Tables("ProfesoresJefaturas"), ProfesoresJefaturasDataTable)
        End Get
    End Property

    Public ReadOnly Property Regresa_Profesores_Autorizan2() As ProfesoresJefaturasDataTable
        Get
            ' Returns the second ProfesoresJefaturasDataTable instance. Filling it leaves the
            ' ProfesoresJefaturas table untouched, even though both have the same columns.
            Return CType(Me.Tables("Regresa_Profesores_Autorizan2"), ProfesoresJefaturasDataTable)
        End Get
    End Property

    Public ReadOnly Property MateriasxPlanEstudioss() As MateriasxPlanEstudiossDataTable
        Get
            ' The lookup name, double "s" included, must match the name given to MyBase.New in
            ' MateriasxPlanEstudiossDataTable.
            Return CType(Me.Tables("MateriasxPlanEstudioss"), MateriasxPlanEstudiossDataTable)
        End Get
    End Property

    Public ReadOnly Property MateriasOpciones() As MateriasOpcionesDataTable
        Get
            Return CType(Me.Tables("MateriasOpciones"), MateriasOpcionesDataTable)
        End Get
    End Property

    ''' <summary>The kinds of authorization for deleting grades (combo cb_autorizacion).</summary>
    Public Class TiposAutorizacionMateriasDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("TiposAutorizacionMaterias")
            Me.Columns.Add("clave_tipo_autorizacion", GetType(Integer))
            Me.Columns.Add("nombre", GetType(String))
        End Sub
    End Class

    ''' <summary>Professors holding a headship: RPE, name, the headship and, for a career coordinator,
    ''' the career (column 3, read by FElimina_Calificaciones).</summary>
    Public Class ProfesoresJefaturasDataTable
        Inherits DataTable
        ''' <summary>
        ''' The parameterless form delegates to the named constructor with the default name, so both
        ''' forms build the same four columns.
        ''' </summary>
        Public Sub New()
            Me.New("ProfesoresJefaturas")
        End Sub
        Public Sub New(nombre As String)
            MyBase.New(nombre)
            Me.Columns.Add("rpe", GetType(Decimal))
            Me.Columns.Add("profesor", GetType(String))
            Me.Columns.Add("jefatura", GetType(String))
            ' clave_carrera is the fourth column, so it is index 3 for code that reads the row by
            ' position.
            Me.Columns.Add("clave_carrera", GetType(String))
        End Sub
    End Class

    ''' <summary>The subjects of a plan: key, name, level, whether it is an elective, and its type
    ''' (FMaterias.TIPOSM).</summary>
    Public Class MateriasxPlanEstudiossDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("MateriasxPlanEstudioss")
            Me.Columns.Add("clave_materia", GetType(Decimal))
            Me.Columns.Add("nombre", GetType(String))
            Me.Columns.Add("nivel", GetType(Short))
            Me.Columns.Add("electiva", GetType(Boolean))
            Me.Columns.Add("clave_tipo_materia", GetType(Short))
        End Sub
    End Class

    ''' <summary>The subjects that may be taken in place of an elective of the plan.</summary>
    Public Class MateriasOpcionesDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("MateriasOpciones")
            Me.Columns.Add("clave_materia_electiva", GetType(Decimal))
            Me.Columns.Add("materiaElectiva", GetType(String))
            Me.Columns.Add("clave_materia_opcion", GetType(Decimal))
            Me.Columns.Add("materiaOpcion", GetType(String))
        End Sub
    End Class
End Class

Namespace escolarDataSetTableAdapters

    ''' <summary>What every adapter shares: its connection and filling a table from one command.</summary>
    <Global.System.ComponentModel.DesignerCategory("code")> _
    Public MustInherit Class TableAdapterBase
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' With the default True, each Fill replaces the table's rows. Set to False, repeated fills
        ''' append rows instead.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True
        ''' <summary>
        ''' Every adapter instance builds its own SqlConnection from the setting when it is created.
        ''' Adapters therefore never share a connection object.
        ''' </summary>
        Public Property Connection As New SqlConnection(Global.Inscripciones.My.MySettings.Default.TMP_escolarConnectionString)

        ''' <summary>
        ''' Llenar builds a command and an adapter for one call and disposes both at the end.
        ''' SqlDataAdapter.Fill opens a closed connection and closes it again, so callers need not
        ''' manage it. The return value is the number of rows Fill added.
        ''' </summary>
        Protected Function Llenar(tabla As DataTable, texto As String, tipo As CommandType, ParamArray parametros() As SqlParameter) As Integer
            Using cmd As New SqlCommand(texto, Me.Connection), adaptador As New SqlDataAdapter(cmd)
                cmd.CommandType = tipo
                ' A ParamArray with no arguments adds nothing, which is the case for the
                ' plain-text query of TiposAutorizacionMaterias. Each Fill creates new
                ' SqlParameter objects, which matters because a parameter can belong to only one
                ' command.
                cmd.Parameters.AddRange(parametros)
                If Me.ClearBeforeFill Then
                    tabla.Clear()
                End If
                Return adaptador.Fill(tabla)
            End Using
        End Function
    End Class

    Public Class TiposAutorizacionMateriasTableAdapter
        Inherits TableAdapterBase
        Public Function Fill(tabla As escolarDataSet.TiposAutorizacionMateriasDataTable) As Integer
            ' The ORDER BY gives the authorization kinds in ascending key order.
            Return Llenar(tabla, "SELECT clave_tipo_autorizacion, nombre FROM TiposAutorizacionMaterias ORDER BY clave_tipo_autorizacion", CommandType.Text)
        End Function
    End Class

    ''' <summary>Declared by FElimina_Calificaciones, never filled.</summary>
    Public Class ProfesoresJefaturasTableAdapter
        Inherits TableAdapterBase
    End Class

    Public Class Regresa_Profesores_Autorizan2TableAdapter
        Inherits TableAdapterBase
        Public Function Fill(tabla As escolarDataSet.ProfesoresJefaturasDataTable, tipo_grupo As Char, clave_carrera As String) As Integer
            ' A Nothing career is sent as DBNull, so the procedure receives NULL instead of
            ' failing when the parameter value is unset.
            Return Llenar(tabla, "Regresa_Profesores_Autorizan2", CommandType.StoredProcedure,
                          New SqlParameter("@tipo_grupo", SqlDbType.Char, 1) With {.Value = tipo_grupo},
                          New SqlParameter("@clave_carrera", SqlDbType.Char, 3) With {.Value = If(clave_carrera, CObj(DBNull.Value))})
        End Function
    End Class

    Public Class MateriasxPlanEstudiossTableAdapter
        Inherits TableAdapterBase
        ''' <summary>
        ''' The Short arguments widen into SqlDbType.Int parameters, so any Short value fits.
        ''' </summary>
        Public Function Fill(tabla As escolarDataSet.MateriasxPlanEstudiossDataTable, clave_carrera As String, clave_plan_estudios As Short, area_especializacion As Short) As Integer
            Return Llenar(tabla, "MateriasxPlanEstudioss", CommandType.StoredProcedure,
                          New SqlParameter("@clave_carrera", SqlDbType.Char, 3) With {.Value = If(clave_carrera, CObj(DBNull.Value))},
                          New SqlParameter("@clave_plan_estudios", SqlDbType.Int) With {.Value = clave_plan_estudios},
                          New SqlParameter("@area_especializacion", SqlDbType.Int) With {.Value = area_especializacion})
        End Function
    End Class

    Public Class MateriasOpcionesTableAdapter
        Inherits TableAdapterBase
        Public Function Fill(tabla As escolarDataSet.MateriasOpcionesDataTable, clave_carrera As String, clave_plan_estudios As Short) As Integer
            Return Llenar(tabla, "MateriasOpciones", CommandType.StoredProcedure,
                          New SqlParameter("@clave_carrera", SqlDbType.Char, 3) With {.Value = If(clave_carrera, CObj(DBNull.Value))},
                          New SqlParameter("@clave_plan_estudios", SqlDbType.Int) With {.Value = clave_plan_estudios})
        End Function
    End Class
End Namespace
