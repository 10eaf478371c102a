Imports System.Data.SqlClient
Imports Calcular_No_Oportunidad

' Rows of the tests in the database behind the SQL Server stand-in (also used by the 037 and 038 tests).
Friend Module BdPruebas
    ' The SQL Server stand-in, as the test project's App.config names it.
    Friend ReadOnly Conexion As String = Global.System.Configuration.ConfigurationManager.ConnectionStrings("escolar").ConnectionString

    Friend Function Sql(consulta As String, ParamArray valores() As Object) As DataTable
        Using cn As New SqlConnection(Conexion), da As New SqlDataAdapter(consulta, cn)
            For i As Integer = 0 To valores.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim dt As New DataTable()
            da.Fill(dt)
            Return dt
        End Using
    End Function
End Module

' 017 CCalcularNoOportunidad on the kardex of student 9001701, career T17, subject 91701, enrolling in
' 2090-2091 S1: two ordinary attempts failed in 2089-2090 (S1 "5.0", S2 "NP").
Public Class CalcularNoOportunidadTests
    Private Const Ciclo As String = "2090-2091"

    Public Sub New()
        For Each t In {"Kardex", "Kardex_tmp"}
            Sql("DELETE FROM " & t & " WHERE clave_unica = 9001701")
        Next
    End Sub

    Private Shared Sub Kardex(tabla As String, ciclo As String, periodo As String, tipo As Short, oportunidad As Short, calificacion As String, estado As String)
        Sql("INSERT INTO " & tabla & " (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, clave_tipo_examen, numero_oportunidad, calificacion, estado_materia, examen_acreditacion) " &
            "VALUES (9001701, 91701, @p0, @p1, 'T17', 2090, @p2, @p3, @p4, @p5, 0)", ciclo, periodo, tipo, oportunidad, calificacion, estado)
    End Sub

    Private Shared Sub DosOrdinariosReprobados(Optional tabla As String = "Kardex")
        Kardex(tabla, "2089-2090", "S1", 1, 1, "5.0", "R")
        Kardex(tabla, "2089-2090", "S2", 1, 2, "NP", "R")
    End Sub

    ' As 027 creates it: the overload with the exam type.
    Private Shared Function Calculo(tipo_examen As Short, Optional periodo As String = "S1") As CCalcularNoOportunidad
        Return New CCalcularNoOportunidad("9001701", "91701", Ciclo, periodo, Conexion, tipo_examen, "T17", 2090, 3S)
    End Function

    Private Shared Function Nueva(tipo_examen As Short, Optional periodo As String = "S1") As Short
        Dim errorr As String = "", msg As String = "", ord As Short, reg As Short
        Calculo(tipo_examen, periodo).Calcula_Oportunidad_Nueva(errorr, ord, reg, msg, 0)
        Assert.Equal("", msg)
        Return ord
    End Function

    <Fact>
    Public Sub Calcula_Oportunidad_Nueva_cuenta_los_ordinarios_previos_y_respeta_el_del_periodo_actual()
        Assert.Equal(1S, Nueva(1))
        DosOrdinariosReprobados()
        Assert.Equal(3S, Nueva(1))
        ' The current term already has its attempt: it is kept, not recounted.
        Kardex("Kardex", Ciclo, "S1", 1, 3, "NP", "R")
        Assert.Equal(3S, Nueva(1))
        ' Regularisations (type 4) count their own earlier rows; the number comes back in ord too.
        Kardex("Kardex", Ciclo, "S1", 4, 1, "NP", "R")
        Assert.Equal(2S, Nueva(4, "S2"))
    End Sub

    <Fact>
    Public Sub Calcula_Oportunidad_Nueva_DUI_y_DUI_V2_pasan_a_regularizacion_tras_dos_ordinarios()
        DosOrdinariosReprobados()
        Kardex("Kardex", Ciclo, "S1", 1, 3, "NP", "R")
        Dim errorr As String = "", msg As String = "", ord As Short, reg As Short
        ' An extraordinary leaves the current term out of the count.
        Assert.True(Calculo(2).Calcula_Oportunidad_Nueva_DUI(errorr, ord, reg, msg, 0))
        Assert.Equal(3S, ord)
        Dim tipo As Short = 1, num As Short
        Assert.True(Calculo(1).Calcula_Oportunidad_DUI_V2(errorr, num, msg, tipo, False))
        Assert.Equal(4S, tipo)
        Assert.Equal(1S, num)
    End Sub

    Private Shared Sub Sabe(ByRef oportunidad As Short, ByRef tipo As Short)
        Dim msg As String = ""
        ' Exam type 4 with 3 partial exams is the ordinary exam (type 1).
        Calculo(4).Aplicar_Cacular_Numero_Oportunidad_sabe(oportunidad, tipo, True, msg, 0)
        Assert.Equal("", msg)
    End Sub

    <Fact>
    Public Sub Aplicar_Calcular_sabe_da_la_segunda_la_tercera_como_regularizacion_y_se_detiene_si_ya_aprobo()
        Dim oportunidad As Short, tipo As Short
        Kardex("Kardex", "2089-2090", "S1", 1, 1, "5.0", "R")
        Sabe(oportunidad, tipo)
        Assert.Equal({2S, 1S}, {oportunidad, tipo})
        Kardex("Kardex", "2089-2090", "S2", 1, 2, "NP", "R")
        Sabe(oportunidad, tipo)
        Assert.Equal({1S, 4S}, {oportunidad, tipo})
        ' Failed, then passed in an earlier term: nothing is counted.
        Sql("UPDATE Kardex SET calificacion = '8.0', estado_materia = 'A' WHERE clave_unica = 9001701 AND periodo = 'S2'")
        Sabe(oportunidad, tipo)
        Assert.Equal({1S, 1S}, {oportunidad, tipo})
    End Sub

    <Fact>
    Public Sub Aplicar_Calcular_sabe_cuenta_la_regularizacion_sin_calificar_de_otro_ciclo_en_el_mismo_periodo()
        ' Two graded ordinaries failed, then a regularization not presented in 2089-2090 S1: S1 is the period
        ' of the term enrolled, the cycle is not.
        Kardex("Kardex", "2088-2089", "S1", 1, 1, "5.0", "R")
        Kardex("Kardex", "2089-2090", "S1", 1, 2, "4.0", "R")
        Kardex("Kardex", "2089-2090", "S1", 4, 1, "NP", "R")
        Dim oportunidad As Short, tipo As Short
        Sabe(oportunidad, tipo)
        Assert.Equal({2S, 4S}, {oportunidad, tipo})
    End Sub

    <Fact>
    Public Sub Aplicar_Calcular_sabe_da_el_error_cuando_no_lee_el_kardex()
        ' Nothing answers on this port.
        Dim sinServidor As New SqlConnectionStringBuilder(Conexion) With {.DataSource = "127.0.0.1,1", .ConnectTimeout = 2}
        Dim oportunidad As Short, tipo As Short, msg As String = ""
        Dim calculo As New CCalcularNoOportunidad("9001701", "91701", Ciclo, "S1", sinServidor.ConnectionString, 4S, "T17", 2090, 3S)
        calculo.Aplicar_Cacular_Numero_Oportunidad_sabe(oportunidad, tipo, True, msg, 0)
        Assert.NotEqual("", msg)
    End Sub

    <Fact>
    Public Sub Aplicar_Calcular_sabe_cuenta_la_pasantia_por_sus_propios_intentos()
        ' One failed internship (type 5); exam type 8 with 3 partial exams is the internship.
        Kardex("Kardex", "2089-2090", "S1", 5, 1, "5.0", "R")
        Dim oportunidad As Short, tipo As Short, msg As String = ""
        Calculo(8).Aplicar_Cacular_Numero_Oportunidad_sabe(oportunidad, tipo, True, msg, 0)
        Assert.Equal("", msg)
        Assert.Equal({2S, 5S}, {oportunidad, tipo})
    End Sub

    <Fact>
    Public Sub Calcula_Oportunidad_TMP_lee_el_kardex_temporal()
        Kardex("Kardex_tmp", "2089-2090", "S1", 1, 1, "5.0", "R")
        Dim errorr As String = "", ord As Short, reg As Short
        Calculo(1).Calcula_Oportunidad_TMP(errorr, ord, reg, 0)
        Assert.Equal({2S, 0S}, {ord, reg})
    End Sub
End Class
