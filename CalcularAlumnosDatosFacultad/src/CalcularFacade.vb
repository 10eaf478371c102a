Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' Works out a student's faculty data at the end of a period from the Kardex and keeps it in
''' DatosFacultadAlumnos: the period's average, the general average up to the period (numeric grades
''' only, each subject at its last grade) and whether the student is regular (every subject taken so
''' far passed, 6 or more). The PRONABE data read it for the period before the one asked for.
''' </summary>
Public Class CalcularFacade
    Private ReadOnly _connectionString As String
    Private ReadOnly _facultad As String
    ''' <summary>
    ''' The check is v &gt;= 6, so a grade of exactly 6 counts as passed.
    ''' </summary>
    Private Const CalificacionMinima As Decimal = 6D

    Public Sub New(ByVal connectionString As String, ByVal facultad As String)
        _connectionString = connectionString
        _facultad = facultad
    End Sub

    Public Sub CalculaDatosFacultad(ByVal clave_unica As Decimal, ByVal clave_carrera As String, ByVal clave_plan_estudios As Decimal,
                                    ByVal generacion As Decimal, ByVal clave_area_especializacion As Decimal,
                                    ByVal ciclo As Calcular_Ciclo_Periodo.CicloEscolar)
        Dim kardex As New DataTable()
        Using conexion As New SqlConnection(_connectionString)
            ' The student's grades up to the period, oldest first, by the periods' start dates.
            Using da As New SqlDataAdapter(
                "SELECT k.clave_materia, k.clave_ciclo_escolar, k.periodo, k.calificacion FROM Kardex k " &
                "JOIN CiclosEscolares c ON c.clave_ciclo_escolar = k.clave_ciclo_escolar AND c.periodo = k.periodo " &
                "WHERE k.clave_unica = @clave_unica AND c.fecha_inicio <= (SELECT x.fecha_inicio FROM CiclosEscolares x " &
                "WHERE x.clave_ciclo_escolar = @ciclo AND x.periodo = @periodo) ORDER BY c.fecha_inicio", conexion)
                da.SelectCommand.Parameters.AddWithValue("@clave_unica", clave_unica)
                da.SelectCommand.Parameters.AddWithValue("@ciclo", ciclo.Ciclo)
                da.SelectCommand.Parameters.AddWithValue("@periodo", ciclo.Periodo)
                ' Fill opens the closed connection and closes it afterwards. That is why
                ' conexion.Open is still needed before the DELETE/INSERT further down.
                da.Fill(kardex)
            End Using

            Dim delPeriodo As New List(Of Decimal)
            Dim ultimas As New Dictionary(Of Decimal, Decimal?)
            For Each fila As DataRow In kardex.Rows
                Dim calificacion As Decimal
                Dim numerica As Decimal? = Nothing
                ' Only grades that parse as numbers under the invariant culture become values; for
                ' example "8.5" becomes 8.5. Any other text leaves numerica as Nothing.
                If Decimal.TryParse(fila("calificacion").ToString().Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, calificacion) Then
                    numerica = calificacion
                End If
                ' Rows come ordered by the period's start date, so each later row overwrites the
                ' earlier entry and the dictionary keeps each subject's latest grade. For example,
                ' a subject with 5 and then 8 ends at 8. A text grade recorded last replaces an
                ' earlier number with Nothing.
                ultimas(CDec(fila("clave_materia"))) = numerica
                ' The period average counts every numeric row of the requested period. A subject
                ' with two numeric rows in that period therefore contributes both.
                If numerica.HasValue AndAlso fila("clave_ciclo_escolar").ToString().Trim() = ciclo.Ciclo AndAlso fila("periodo").ToString().Trim() = ciclo.Periodo Then
                    delPeriodo.Add(numerica.Value)
                End If
            Next
            ' The general average uses one value per subject, its last grade, and skips subjects
            ' whose last grade is not numeric.
            Dim generales = ultimas.Values.Where(Function(v) v.HasValue).Select(Function(v) v.Value).ToList()
            ' A subject whose last grade is not numeric makes the student not regular. For
            ' example, the last grades A=9, B=7 and C text give a general average of 8 and regular
            ' False. With no kardex rows at all, All returns True.
            Dim regular As Boolean = ultimas.Values.All(Function(v) v.HasValue AndAlso v.Value >= CalificacionMinima)

            ' The DELETE followed by the INSERT means that recalculating the same student and
            ' period replaces the earlier row instead of adding a second one.
            Using comando As New SqlCommand(
                "DELETE FROM DatosFacultadAlumnos WHERE clave_unica = @clave_unica AND clave_ciclo_escolar = @ciclo AND periodo = @periodo; " &
                "INSERT INTO DatosFacultadAlumnos (clave_unica, clave_ciclo_escolar, periodo, clave_carrera, promedio_periodo, promedio_general, regular) " &
                "VALUES (@clave_unica, @ciclo, @periodo, @clave_carrera, @promedio_periodo, @promedio_general, @regular)", conexion)
                comando.Parameters.AddWithValue("@clave_unica", clave_unica)
                comando.Parameters.AddWithValue("@ciclo", ciclo.Ciclo)
                comando.Parameters.AddWithValue("@periodo", ciclo.Periodo)
                comando.Parameters.AddWithValue("@clave_carrera", clave_carrera)
                comando.Parameters.AddWithValue("@promedio_periodo", Promedio(delPeriodo))
                comando.Parameters.AddWithValue("@promedio_general", Promedio(generales))
                ' The flag is stored as 1 or 0.
                comando.Parameters.AddWithValue("@regular", If(regular, 1, 0))
                conexion.Open()
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' An empty list gives DBNull, so the column stores NULL instead of 0. Otherwise the average is
    ''' rounded to two decimals with midpoints away from zero; for example, [8, 7.25] averages
    ''' 7.625, which stores as 7.63.
    ''' </summary>
    Private Shared Function Promedio(ByVal calificaciones As List(Of Decimal)) As Object
        If calificaciones.Count = 0 Then Return DBNull.Value
        Return Math.Round(calificaciones.Average(), 2, MidpointRounding.AwayFromZero)
    End Function
End Class
