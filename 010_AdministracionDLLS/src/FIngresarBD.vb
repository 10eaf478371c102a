''' <summary>
''' Asks for the database the permissions are granted on: server, database and SQL login. The forms build
''' their connection string from these four properties after OK.
''' </summary>
Public Class FIngresarBD

    Public ReadOnly Property Servidor() As String
        Get
            Return tbServidor.Text.Trim
        End Get
    End Property

    Public ReadOnly Property Base() As String
        Get
            Return tbBase.Text.Trim
        End Get
    End Property

    Public ReadOnly Property Usuario() As String
        Get
            Return tbUsuario.Text.Trim
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return tbPassword.Text
        End Get
    End Property
End Class
