Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Install_SIAE

' 019 the typed Crystal reports (stand-in stubs/CrystalReports): the values set through each report's
' parameter accessors reach the engine's parameter fields in the layout's order.
Public Class InstallSIAETests

    ''' <summary>
    ''' Reads back the first value of each of the report's first cuantos parameter fields, in the
    ''' order the engine lists them.
    ''' </summary>
    Private Shared Function Valores(rpt As ReportDocument, cuantos As Integer) As Object()
        Dim r(cuantos - 1) As Object
        For i As Integer = 0 To cuantos - 1
            ' Each field must hold exactly one discrete value, the one added through the typed
            ' accessor; the cast fails on a range value.
            r(i) = CType(rpt.DataDefinition.ParameterFields(i).CurrentValues(0), ParameterDiscreteValue).Value
        Next
        Return r
    End Function

    <Fact>
    Public Sub Cada_reporte_recibe_sus_parametros()
        ' CreateReport gives a fresh typed report whose Parameter_ properties expose the engine's
        ' parameter fields.
        Dim lista As ListaAprobadas = New CachedListaAprobadas().CreateReport()
        lista.Parameter_clave_unica.CurrentValues.AddValue(116821)
        lista.Parameter_clave_ciclo_escolar.CurrentValues.AddValue("2011-2012")
        lista.Parameter_periodo.CurrentValues.AddValue("S1")
        lista.Parameter_clave_carrera.CurrentValues.AddValue("004")
        lista.Parameter_clave_plan_estudios.CurrentValues.AddValue(1998)
        ' The expected array follows the layout order, so this also proves each accessor writes to
        ' the field at its own position.
        Assert.Equal(New Object() {116821, "2011-2012", "S1", "004", 1998}, Valores(lista, 5))

        Dim constancia As Constancia_ServicioSocial = New CachedConstancia_ServicioSocial().CreateReport()
        Dim nombres() As String = {"GENERO_AUTORIDAD_EL", "CARGO_AUTORIDAD", "NOMBRE_AUTORIDAD", "NOMBRE_FACULTAD", "NOMBRE_ALUMNO",
            "GENERACION_CORTA", "CLAVE_UNICA", "MAYOR_PROGRESO", "PROMEDIO_GENERAL", "GENERO_ASIGNADO", "ANO_INICIO", "ANO_TERMINO",
            "PLAZA", "LEMA_FACULTAD", "FECHA_ACTUAL", "CARGO_AUTORIDAD1", "NOMBRE_AUTORIDAD1", "CC1", "CC2", "CC3", "QUIEN_ELABORO",
            "APELLIDOS_ALUMNO", "NOMBRE_CARRERA", "N_GEN", "GENERO_EL_ALUMNO1", "GENERO_EL_ALUMNO2", "DONDE_REALIZA_SERVICIO", "ORDEN",
            "GENERO_EL_PASANTE_DE"}
        For Each n As String In nombres
            ' CallByName reaches each Parameter_ property by name, so the 29 names must match real
            ' properties and appear in the layout's order.
            CallByName(constancia, "Parameter_" & n, CallType.Get).CurrentValues.AddValue("valor " & n)
        Next
        ' Every value differs ("valor " plus its own name), so two swapped fields show up as a
        ' mismatch.
        Assert.Equal(nombres.Select(Function(n) CObj("valor " & n)).ToArray(), Valores(constancia, nombres.Length))
    End Sub

End Class
