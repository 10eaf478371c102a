' The table adapters of escolarDataSet that the forms use; each fills its table from a stored procedure.
Imports System.Data.SqlClient

Namespace escolarDataSetTableAdapters

    ''' <summary>The students enrolled in the cycle and period, for the hand-picked list.</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>
    Partial Public Class AlumnosTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' The connection starts without a connection string. The caller has to set Connection (a
        ''' Friend property) before Fill, or opening it fails when Fill runs.
        ''' </summary>
        Private _connection As SqlConnection = New SqlConnection()

        ''' <summary>
        ''' When True, Fill empties the table before loading. When False, the new rows are added to
        ''' those already there.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        Friend Property Connection() As SqlConnection
            Get
                Return Me._connection
            End Get
            Set(ByVal value As SqlConnection)
                Me._connection = value
            End Set
        End Property

        ''' <summary>
        ''' Both values are sent by name to the stored procedure. AddWithValue infers a Unicode
        ''' string type from the String arguments.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As escolarDataSet.AlumnosDataTable, ByVal ciclo As String, ByVal periodo As String) As Integer
            ' The Using disposes the adapter after Fill. The connection itself stays owned by this
            ' table adapter and is not disposed here.
            Using adapter As New SqlDataAdapter("Consulta_Alumnos_PRONABE", Me.Connection)
                adapter.SelectCommand.CommandType = CommandType.StoredProcedure
                adapter.SelectCommand.Parameters.AddWithValue("@ciclo", ciclo)
                adapter.SelectCommand.Parameters.AddWithValue("@periodo", periodo)
                If Me.ClearBeforeFill Then
                    ' Clear runs only after the command is built, just before Fill, so the old
                    ' rows are gone only when a load is attempted.
                    dataTable.Clear()
                End If
                ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards. A
                ' connection that was already open is left open. The return value is the number of
                ' rows loaded.
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

    ''' <summary>The generations of the students.</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>
    Partial Public Class AlumnosCarrerasTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _connection As SqlConnection = New SqlConnection()

        Public Property ClearBeforeFill As Boolean = True

        Friend Property Connection() As SqlConnection
            Get
                Return Me._connection
            End Get
            Set(ByVal value As SqlConnection)
                Me._connection = value
            End Set
        End Property

        ''' <summary>
        ''' Takes no parameters, so each call reloads the whole result of the procedure.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As escolarDataSet.AlumnosCarrerasDataTable) As Integer
            Using adapter As New SqlDataAdapter("Consulta_AlumnosCarreras", Me.Connection)
                adapter.SelectCommand.CommandType = CommandType.StoredProcedure
                If Me.ClearBeforeFill Then
                    dataTable.Clear()
                End If
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

    ''' <summary>The graduates of the cycle and period, in the PRONABE columns.</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>
    Partial Public Class Consulta_EgresadosxCiclo_PRONABETableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _connection As SqlConnection = New SqlConnection()

        Public Property ClearBeforeFill As Boolean = True

        Friend Property Connection() As SqlConnection
            Get
                Return Me._connection
            End Get
            Set(ByVal value As SqlConnection)
                Me._connection = value
            End Set
        End Property

        Public Overridable Function Fill(ByVal dataTable As escolarDataSet.Consulta_EgresadosxCiclo_PRONABEDataTable, ByVal ciclo As String, ByVal periodo As String) As Integer
            Using adapter As New SqlDataAdapter("Consulta_EgresadosxCiclo_PRONABE", Me.Connection)
                adapter.SelectCommand.CommandType = CommandType.StoredProcedure
                adapter.SelectCommand.Parameters.AddWithValue("@ciclo", ciclo)
                adapter.SelectCommand.Parameters.AddWithValue("@periodo", periodo)
                If Me.ClearBeforeFill Then
                    dataTable.Clear()
                End If
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

End Namespace
