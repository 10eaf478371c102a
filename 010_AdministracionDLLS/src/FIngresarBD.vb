''' <summary>
''' Asks for the database the permissions are granted on: server, database and SQL login. The forms read
''' their connection string from CadenaConexion after OK.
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

    ''' <summary>
    ''' Built by SqlConnectionStringBuilder, so a value holding ; or = stays one value.
    ''' </summary>
    Public ReadOnly Property CadenaConexion() As String
        Get
            Dim constructor As New System.Data.SqlClient.SqlConnectionStringBuilder
            constructor.DataSource = Servidor
            constructor.InitialCatalog = Base
            constructor.PersistSecurityInfo = True
            constructor.UserID = Usuario
            constructor.Password = Password
            Return constructor.ConnectionString
        End Get
    End Property
End Class
