' Names the map imports (Imports Compartida.CodigosError.CError, Imports Compartida.MensajesError):
' error codes and the messages that go with them.
Namespace CodigosError
    Public Class CError
    End Class
End Namespace

Public Class MensajesError
End Class
