Imports System.Data.SqlClient

''' <summary>
''' Keeps the students' status in step with their enrolment: a student enrolled in the period is
''' INSCRITO, one who is not is NO INSCRITO. Other statuses (EGRESADO, BAJA, ...) are left alone.
''' The database is the faculty's own, so facultad only names whose students these are.
''' </summary>
Public Class EstatusAlumnosFacade
    Private ReadOnly _connectionString As String
    Private ReadOnly _facultad As String

    Public Sub New(ByVal connectionString As String, ByVal facultad As String)
        _connectionString = connectionString
        _facultad = facultad
    End Sub

    ''' <summary>Updates the status for the cycle's period and returns how many students changed.</summary>
    Public Function ActualizaEstadoAlumnos(ByVal ciclo As Calcular_Ciclo_Periodo.CicloEscolar) As Integer
        Using conexion As New SqlConnection(_connectionString)
            Using comando As New SqlCommand(
                "UPDATE Alumnos SET status = CASE WHEN EXISTS (SELECT 1 FROM Inscripciones i WHERE i.clave_unica = Alumnos.clave_unica " &
                "AND i.clave_ciclo_escolar = @ciclo AND i.periodo = @periodo) THEN 'INSCRITO' ELSE 'NO INSCRITO' END " &
                "WHERE status IN ('INSCRITO', 'NO INSCRITO')", conexion)
                comando.Parameters.AddWithValue("@ciclo", ciclo.Ciclo)
                comando.Parameters.AddWithValue("@periodo", ciclo.Periodo)
                conexion.Open()
                Return comando.ExecuteNonQuery()
            End Using
        End Using
    End Function
End Class
