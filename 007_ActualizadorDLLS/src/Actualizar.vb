Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Compares the DLLs of a folder with those the update location lists (an HTTP folder listing) and
''' downloads the ones missing from the folder or newer on the server. Errors go to a log on the
''' desktop, and a DLL that can't be written into the folder is downloaded into DLLS_SIAE on the
''' desktop instead.
''' </summary>
Public Class Actualizar
    Private ReadOnly url As String
    Private ReadOnly localizacion As String
    ' The DLLs VerificarDLLS returned, in the same order, with each one's date on the server.
    Private ReadOnly dlls As New List(Of String)
    Private ReadOnly fechas As New List(Of DateTime)

    Public Sub New(url As String, loc As String)
        Me.url = If(url.EndsWith("/"), url, url & "/")
        Me.localizacion = loc
    End Sub

    ''' <summary>
    ''' Returns the names of the DLLs to update, or the exceptions met while checking.
    ''' </summary>
    Public Function VerificarDLLS() As Object
        Dim errores As New List(Of Exception)
        dlls.Clear()
        fechas.Clear()
        Try
            Dim listado As String
            Using cliente As New WebClient()
                listado = cliente.DownloadString(url)
            End Using
            For Each m As Match In Regex.Matches(listado, "href=""([^""/?]+\.dll)""", RegexOptions.IgnoreCase)
                Dim nombre = Uri.UnescapeDataString(m.Groups(1).Value)
                If dlls.Contains(nombre) Then Continue For
                Try
                    Dim fecha = FechaEnServidor(nombre)
                    Dim archivo = Path.Combine(localizacion, nombre)
                    If Not File.Exists(archivo) OrElse File.GetLastWriteTimeUtc(archivo) < fecha Then
                        dlls.Add(nombre)
                        fechas.Add(fecha)
                    End If
                Catch ex As Exception
                    errores.Add(ex)
                End Try
            Next
        Catch ex As Exception
            errores.Add(ex)
        End Try
        If errores.Count > 0 Then
            For Each ex In errores
                EscribirLog(ex.ToString())
            Next
            Return errores
        End If
        Return New List(Of String)(dlls)
    End Function

    ''' <summary>
    ''' Downloads the DLL at index (of VerificarDLLS's list) into the folder. Returns True when it is
    ''' in place.
    ''' </summary>
    Public Function ProcesarDescargaDLL(index As Integer) As Object
        Dim nombre = dlls(index)
        Try
            Descargar(index, Path.Combine(localizacion, nombre))
            Return True
        Catch ex As Exception
            EscribirLog(nombre & ": " & ex.ToString())
            Try
                Dim carpeta = Path.Combine(Escritorio(), "DLLS_SIAE")
                Directory.CreateDirectory(carpeta)
                Descargar(index, Path.Combine(carpeta, nombre))
            Catch ex2 As Exception
                EscribirLog(nombre & ": " & ex2.ToString())
            End Try
            Return False
        End Try
    End Function

    Private Function FechaEnServidor(nombre As String) As DateTime
        Dim peticion = DirectCast(WebRequest.Create(url & Uri.EscapeDataString(nombre)), HttpWebRequest)
        peticion.Method = "HEAD"
        Using respuesta = DirectCast(peticion.GetResponse(), HttpWebResponse)
            Return respuesta.LastModified.ToUniversalTime()
        End Using
    End Function

    Private Sub Descargar(index As Integer, destino As String)
        Dim datos As Byte()
        Using cliente As New WebClient()
            datos = cliente.DownloadData(url & Uri.EscapeDataString(dlls(index)))
        End Using
        File.WriteAllBytes(destino, datos)
        File.SetLastWriteTimeUtc(destino, fechas(index))
    End Sub

    Private Shared Function Escritorio() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
    End Function

    Private Shared Sub EscribirLog(texto As String)
        Directory.CreateDirectory(Escritorio())
        File.AppendAllText(Path.Combine(Escritorio(), DateTime.Now.ToString("yyyy_MM_dd") & " log_ErroresSIAE.txt"), DateTime.Now.ToString("HH:mm:ss") & " " & texto & Environment.NewLine)
    End Sub
End Class
