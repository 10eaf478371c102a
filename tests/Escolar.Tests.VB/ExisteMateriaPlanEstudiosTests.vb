Imports ExisteMateriaPlanEstudios

' 037 FExistePlanEstudios.Regresa_Clave_Materia for career T37 (plans 2090 newest, 2080, 2070; 2000 is
' never taken) and student 9003701 enrolling in 2091-2092 S1, when plan 2090 has reached level 2.
' Plan 2080: 93701 level 1 (revalidated in 2090 by 93751), 93702 level 2 (revalidated for this student
' and period only by 93752), 93703 level 2, 93705 level 5. Plan 2090: 93751 level 1, 93754 level 4.
Public Class ExisteMateriaPlanEstudiosTests
    Public Sub New()
        For Each t In {"PlanesEstudios", "MateriasxPlan", "materiasrevalidaciones"}
            Sql("DELETE FROM " & t & " WHERE clave_carrera = 'T37'")
        Next
        Sql("DELETE FROM RevalidacionesTemporales WHERE clave_unica = 9003701")
        Sql("INSERT INTO PlanesEstudios (clave_carrera, clave_plan_estudios, area_especializacion) VALUES ('T37', 2090, 0), ('T37', 2080, 0), ('T37', 2070, 0), ('T37', 2000, 0)")
        Sql("INSERT INTO MateriasxPlan (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia, nivel) VALUES " &
            "('T37', 2080, 0, 93701, 1), ('T37', 2080, 0, 93702, 2), ('T37', 2080, 0, 93703, 2), ('T37', 2080, 0, 93705, 5), ('T37', 2090, 0, 93751, 1), ('T37', 2090, 0, 93754, 4)")
        Sql("INSERT INTO materiasrevalidaciones (clave_carrera, clave_plan_estudios, clave_materia, clave_materia_revalidada) VALUES ('T37', 2090, 93701, 93751)")
        Sql("INSERT INTO RevalidacionesTemporales (clave_unica, clave_ciclo_escolar, periodo, clave_materia_inscribir, clave_materia_revalidada) VALUES (9003701, '2091-2092', 'S1', 93702, 93752)")
    End Sub

    Private Shared Function Consulta(plan As Short, materia As String) As String
        Dim estado As Short
        Using f As New FExistePlanEstudios(Conexion, "9003701", materia, "T37", plan, "2091-2092", "S1", "L", 3)
            Return f.Regresa_Clave_Materia(estado) & "|" & estado
        End Using
    End Function

    <Fact>
    Public Sub Regresa_Clave_Materia_compara_el_nivel_de_la_materia_con_el_que_alcanzo_el_plan_nuevo()
        ' Newest plan: up to level 2 it is valid, above it the subject is not opened yet (4).
        Assert.Equal("93751|1", Consulta(2090, "93751"))
        Assert.Equal("|4", Consulta(2090, "93754"))
        ' Previous plan: above level 2 the old subject is still given.
        Assert.Equal("93705|1", Consulta(2080, "93705"))
        ' Plans older than the previous one are not opened.
        Assert.Equal("|4", Consulta(2070, "93703"))
    End Sub

    <Fact>
    Public Sub Regresa_Clave_Materia_da_la_revalidacion_permanente_o_la_temporal_del_alumno()
        Assert.Equal("93751|2", Consulta(2080, "93701"))
        Assert.Equal("93752|2", Consulta(2080, "93702"))
        Assert.Equal("|3", Consulta(2080, "93703"))
    End Sub
End Class
