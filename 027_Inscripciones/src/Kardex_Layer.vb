Namespace Global.Kardex_Layer
    ''' <summary>
    ''' Exam types of the grade records FMatxCalif shows (column tipoExamen): Kardex is the
    ''' ordinary final as the kardex keeps it (clave_tipo_examen 1); Parcial_Normal a partial grade.
    ''' </summary>
    Public Enum TipoExamen
        Kardex = 1
        Parcial_Normal = 6
    End Enum
End Namespace
