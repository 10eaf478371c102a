Namespace Global.Verifica_Corte
    ''' <summary>
    ''' The cut-off check of the larger program; the map only declares a field of this type.
    ''' </summary>
    Public Class CortesFacade
    End Class

    ''' <summary>Imported by the map; nothing of it is used.</summary>
    Public Class Corte_Concluido
    End Class
End Namespace
