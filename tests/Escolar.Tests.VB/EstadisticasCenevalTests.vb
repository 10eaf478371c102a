Imports EstadisticasCeneval

' 038 Calcular.IniciaCalculo for student 9003801 of career T38. Levels 1 (93801, 93802, 93806) and 2 (93803,
' 93804) are the same in plan 2090 (with level 3: 93805), plan 2091 (two levels) and plan 2092 (level 1 only).
' Kardex: in 2090-2091 S1 8.0, 5.0 then 9.0 in an extraordinary, 9.0; in S2 7.0 and NP. Groups taken
' (shift by starting hour): plan 2090 S1 7:00, S2 16:00; plan 2091 S1 7:00 and 15:00; plan 2092 S1 8:00.
Public Class EstadisticasCenevalTests
    Public Sub New()
        Sql("DELETE FROM MateriasxPlan WHERE clave_carrera = 'T38'")
        For Each t In {"AlumnosCarreras", "Kardex", "Inscripciones", "EstadisticasCeneval"}
            Sql("DELETE FROM " & t & " WHERE clave_unica = 9003801")
        Next
        Sql("DELETE FROM HorariosGrupos WHERE clave_materia BETWEEN 93801 AND 93806")
        Sql("INSERT INTO AlumnosCarreras (clave_unica, clave_carrera) VALUES (9003801, 'T38')")
        For Each plan In {2090, 2091, 2092}
            Sql("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel) VALUES " &
                "('T38', @p0, 0, 93801, 1), ('T38', @p0, 0, 93802, 1), ('T38', @p0, 0, 93806, 1)", plan)
        Next
        Sql("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel) VALUES " &
            "('T38', 2090, 0, 93803, 2), ('T38', 2090, 0, 93804, 2), ('T38', 2090, 0, 93805, 3), ('T38', 2091, 0, 93803, 2), ('T38', 2091, 0, 93804, 2)")
        Sql("INSERT INTO Kardex (clave_unica, clave_carrera, clave_materia, clave_ciclo_escolar, periodo, clave_tipo_examen, calificacion) VALUES " &
            "(9003801, 'T38', 93801, '2090-2091', 'S1', 1, '8.0'), (9003801, 'T38', 93802, '2090-2091', 'S1', 1, '5.0'), (9003801, 'T38', 93802, '2090-2091', 'S1', 2, '9.0'), " &
            "(9003801, 'T38', 93806, '2090-2091', 'S1', 1, '9.0'), (9003801, 'T38', 93803, '2090-2091', 'S2', 1, '7.0'), (9003801, 'T38', 93804, '2090-2091', 'S2', 1, 'NP')")
        For Each g In {(2090, "S1", 93801, "T1", 7), (2090, "S2", 93803, "T1", 16), (2090, "S2", 93804, "T1", 16), (2091, "S1", 93801, "T2", 7), (2091, "S1", 93806, "T2", 15), (2092, "S1", 93801, "T3", 8)}
            Sql("INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios) VALUES (9003801, '2090-2091', @p0, @p1, @p2, 'T38', @p3)", g.Item2, g.Item3, g.Item4, g.Item1)
            Sql("INSERT INTO HorariosGrupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, dias, hora_inicio, hora_final) VALUES ('2090-2091', @p0, @p1, @p2, '135', @p3, @p3 + 2)", g.Item2, g.Item3, g.Item4, g.Item5)
        Next
    End Sub

    ' Runs the calculation and reads back the row it saved.
    Private Shared Function Estadistica(plan As Short) As String
        Assert.True(New Calcular("9003801", "T38", plan, 2090, 0, Conexion).IniciaCalculo())
        Dim r As DataRow = Sql("SELECT * FROM EstadisticasCeneval WHERE clave_unica = 9003801 AND clave_plan_estudios = @p0", plan).Rows(0)
        Return String.Join(" ", {r("prom_general1"), r("reprobadas1"), r("extraordinarias1"), r("titulo1"),
                                 r("prom_general2"), r("reprobadas2"), r("extraordinarias2"), r("titulo2"), r("turno")}.Select(Function(v) CStr(v)))
    End Function

    <Fact>
    Public Sub IniciaCalculo_guarda_promedio_con_decimales_reprobadas_extraordinarios_y_turno_de_los_dos_primeros_niveles()
        ' Level 1: (8 + 9 + 9) / 3; level 2: (7 + NP) / 2 with one failed; mornings then afternoons.
        Assert.Equal("8.67 0 1 0 3.50 1 0 0 MIXTO", Estadistica(2090))
        Assert.False(New Calcular("9003899", "T38", 2090, 2090, 0, Conexion).IniciaCalculo())
    End Sub

    <Fact>
    Public Sub IniciaCalculo_con_menos_de_tres_niveles_cierra_el_ultimo_y_deja_vacio_el_que_falta()
        ' Level 1 with a morning and an afternoon group is mixed.
        Assert.Equal("8.67 0 1 0 3.50 1 0 0 MIXTO", Estadistica(2091))
        Assert.Equal("8.67 0 1 0 0.00 0 0 0 MATUTINO", Estadistica(2092))
    End Sub
End Class
