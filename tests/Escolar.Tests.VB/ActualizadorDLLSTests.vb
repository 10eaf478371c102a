Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Each test gets a fresh instance, so every run has its own temporary tree: servidor is published
''' over HTTP, local is the DLL folder being updated, and escritorio is where the form's desktop
''' output must land.
''' </summary>
Public Class ActualizadorDLLSTests
    Implements IDisposable

    Private ReadOnly raiz As String = Path.Combine(Path.GetTempPath(), "actualizador_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly servidor As String = Path.Combine(raiz, "servidor")
    Private ReadOnly local As String = Path.Combine(raiz, "local")
    ''' <summary>
    ''' This folder is not created here. The first test asserts it still does not exist, so anything
    ''' the form writes to the desktop during a clean update fails that test.
    ''' </summary>
    Private ReadOnly escritorio As String = Path.Combine(raiz, "escritorio")
    Private python As Process

    Public Sub New()
        Directory.CreateDirectory(servidor)
        Directory.CreateDirectory(local)
        ' Mono takes the desktop folder from XDG_DESKTOP_DIR.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", escritorio)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If python IsNot Nothing Then
            ' The process is killed and waited for before raiz is deleted, so it no longer has the
            ' served folder open.
            python.Kill()
            python.WaitForExit()
        End If
        ' Cleared so that later tests in the same process do not inherit this instance's desktop
        ' folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
        Directory.Delete(raiz, True)
    End Sub

    Private Shared Function PuertoLibre() As Integer
        ' Port 0 lets the OS pick a free port. The listener is stopped at once so the port can be
        ' reused, and the second test uses it as an address where nothing listens.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return puerto
    End Function

    ' Serves the folder "servidor" over HTTP on 127.0.0.1 and returns its address.
    Private Function Servir() As String
        Dim puerto = PuertoLibre()
        python = Process.Start(New ProcessStartInfo("python3", $"-m http.server {puerto} --bind 127.0.0.1 --directory ""{servidor}""") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' Polls up to 100 times at 100 ms, about ten seconds in all, until a TCP connect succeeds;
        ' the address is returned either way.
        For intento = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", puerto)
                End Using
                Exit For
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        Return $"http://127.0.0.1:{puerto}/"
    End Function

    ' Shows the splash until it closes itself and returns what it listed.
    Private Shared Function Mostrar(url As String, loc As String) As String()
        ' The local folder goes first and the URL second, the reverse of this helper's own
        ' parameters.
        Dim f As New ActualizadorDLLS.FormActualizaciones(loc, url)
        Dim lista As String() = Nothing
        ' The items are copied in FormClosed, while the form and its ListBox still exist;
        ' Application.Run returns only after the form has closed itself.
        AddHandler f.FormClosed, Sub() lista = CType(f.Controls.Find("lboxDlls", True)(0), ListBox).Items.Cast(Of String)().ToArray()
        Application.Run(f)
        Return lista
    End Function

    Private Function Log() As String
        Return File.ReadAllText(Path.Combine(escritorio, DateTime.Now.ToString("yyyy_MM_dd") & " log_ErroresSIAE.txt"))
    End Function

    <Fact>
    Public Sub Descarga_y_lista_las_DLLS_nuevas_o_faltantes()
        File.WriteAllText(Path.Combine(servidor, "A.dll"), "A nueva")
        File.WriteAllText(Path.Combine(servidor, "B.dll"), "B servidor")
        File.WriteAllText(Path.Combine(servidor, "C.dll"), "C")
        File.WriteAllText(Path.Combine(servidor, "leeme.txt"), "no es DLL")
        File.WriteAllText(Path.Combine(local, "A.dll"), "A vieja")
        ' An old write time makes the server copy of A newer, while B's local time one day ahead
        ' keeps its local copy.
        File.SetLastWriteTime(Path.Combine(local, "A.dll"), New DateTime(2001, 1, 1))
        File.WriteAllText(Path.Combine(local, "B.dll"), "B al dia")
        File.SetLastWriteTime(Path.Combine(local, "B.dll"), DateTime.Now.AddDays(1))

        Assert.Equal({"A.dll", "C.dll"}, Mostrar(Servir(), local))
        Assert.Equal("A nueva", File.ReadAllText(Path.Combine(local, "A.dll")))
        Assert.Equal("C", File.ReadAllText(Path.Combine(local, "C.dll")))
        Assert.Equal("B al dia", File.ReadAllText(Path.Combine(local, "B.dll")))
        Assert.False(Directory.Exists(escritorio))
    End Sub

    <Fact>
    Public Sub Los_errores_se_avisan_y_quedan_en_el_log_del_escritorio()
        ' An update location where nothing listens.
        Dim lista As String() = Nothing
        Dim aviso = Avisos.Mensaje(Sub() lista = Mostrar($"http://127.0.0.1:{PuertoLibre()}/", local))
        ' A failed download still yields an empty array, not Nothing.
        Assert.Empty(lista)
        Assert.Contains("WebException", aviso)
        Assert.Contains("WebException", Log())

        ' A DLL that can't be written into the folder goes to DLLS_SIAE on the desktop.
        File.WriteAllText(Path.Combine(servidor, "D.dll"), "D")
        ' A directory named D.dll blocks writing the file there, which forces the desktop
        ' fallback.
        Directory.CreateDirectory(Path.Combine(local, "D.dll"))
        aviso = Avisos.Mensaje(Sub() lista = Mostrar(Servir(), local))
        Assert.Equal({"ERROR: D.dll"}, lista)
        Assert.Contains("DLLS_SIAE", aviso)
        Assert.Equal("D", File.ReadAllText(Path.Combine(escritorio, "DLLS_SIAE", "D.dll")))
        ' The same day's log file also holds the WebException from the first part.
        Assert.Contains("D.dll: ", Log())
    End Sub
End Class
