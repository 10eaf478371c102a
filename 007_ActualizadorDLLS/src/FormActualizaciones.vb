' Once shown, the form builds an Actualizar from the location and URL passed to the constructor,
' asks it which DLLs are out of date, and downloads them one by one by index. Progress appears in
' a progress bar and a list box. The update runs directly inside the Shown handler. A timer,
' started first, polls the terminado flag and closes the form one second after it becomes True.
' Failures are reported in message boxes instead of being thrown.
Imports System.Threading
Imports System.Text

Public Class FormActualizaciones
    Private LOCALIZACION As String = ""
    Private URL_ACTUALIZACIONES As String = ""
    Private actualizador As Actualizar
    ''' <summary>
    ''' Declared without a type, so it is Object. It is written only from ActualizarDLLS's result
    ''' and read by the timer tick.
    ''' </summary>
    Private terminado = False

    Public Sub New(loc As String, url_act As String)
        InitializeComponent()
        Me.LOCALIZACION = loc
        Me.URL_ACTUALIZACIONES = url_act
        lbUbicacion.Text = loc
    End Sub

    Private Sub FormActualizaciones_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The timer is started before the blocking update so it is already running when terminado
        ' is set. Refresh paints the form before the work begins.
        TimerActualizador.Start()
        Me.Refresh()
        terminado = ActualizarDLLS()
    End Sub


    ''' <summary>
    ''' Always returns True, even after an exception has been caught and shown, so the form closes
    ''' in every case.
    ''' </summary>
    Public Function ActualizarDLLS()
        Try

            actualizador = New Actualizar(URL_ACTUALIZACIONES, LOCALIZACION)

            Dim dllsPorActualizar = VerificarDLLS()
            If dllsPorActualizar IsNot Nothing Then
                DescargarDLLS(dllsPorActualizar)
            Else
                pbarActualizaciones.Value = 100
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERROR AL ACTUALIZAR DLLS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return True
    End Function


    Private Sub TimerActualizador_Tick(sender As Object, e As EventArgs) Handles TimerActualizador.Tick
        If terminado = True Then
            TimerActualizador.Stop()
            Thread.Sleep(1000)
            Me.Close()
        End If
    End Sub


    Private Function VerificarDLLS() As List(Of String)
        Dim resultado = actualizador.VerificarDLLS()
        ' Actualizar.VerificarDLLS returns either a list of DLL names or a list of exceptions. An
        ' empty list or any other result gives Nothing, which ActualizarDLLS treats as nothing to
        ' download and fills the bar.
        If TypeOf resultado Is List(Of String) AndAlso DirectCast(resultado, List(Of String)).Count > 0 Then
            Return DirectCast(resultado, List(Of String))
        ElseIf TypeOf resultado Is List(Of Exception) AndAlso DirectCast(resultado, List(Of Exception)).Count > 0 Then
            Dim errores = DirectCast(resultado, List(Of Exception))
            Dim listaErrores = GenerarListaErrores(errores)
            MessageBox.Show(listaErrores, "ERROR AL ACTUALIZAR DLLS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return Nothing
    End Function

    Private Sub DescargarDLLS(dllsPorActualizar As List(Of String))
        Try
            Dim listaErrores = New List(Of String)
            Dim totalDLLS = dllsPorActualizar.Count
            For index = 0 To totalDLLS - 1
                ' The download is requested by position, so the name shown for each index assumes
                ' Actualizar keeps the same order as the list it returned.
                Dim result = actualizador.ProcesarDescargaDLL(index)

                ' Any result other than a Boolean True counts as a failure.
                If TypeOf result Is Boolean AndAlso DirectCast(result, Boolean) Then
                    ActualizaProgressbar(dllsPorActualizar(index), totalDLLS, index + 1)
                Else
                    ActualizaProgressbar("ERROR: " + dllsPorActualizar(index), totalDLLS, index + 1)
                    listaErrores.Add(dllsPorActualizar(index))
                End If
                Me.Refresh()
            Next
            If listaErrores.Count > 0 Then
                MessageBox.Show("No se pudieron actualizar algunas DLLS. Se ha creado un archivo de log en el escritorio llamado: " + System.DateTime.Now.ToString("yyyy_MM_dd") + " log_ErroresSIAE, donde se detallan los errores encontrados." + vbNewLine + "Además, se ha generado una carpeta en el escritorio llamada: DLLS_SIAE, donde se descargaron las DLLS." & vbNewLine & vbNewLine & "Se recomienda revisar el log para obtener más información sobre los problemas presentados.", "ERROR AL ACTUALIZAR DLLS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "ERROR AL ACTUALIZAR DLLS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ActualizaProgressbar(nombre As String, totalDLLS As Integer, indice As Integer)
        ' The division is floating point before rounding. For example, 2 of 3 gives 66.67, which
        ' becomes 67, and the last item gives 100.
        Dim porcentaje As Integer = CInt(indice / totalDLLS * 100)
        pbarActualizaciones.Value = porcentaje
        lboxDlls.Items.Add(nombre)
    End Sub

    Private Function GenerarListaErrores(excepciones As List(Of Exception)) As String
        Dim sb As New StringBuilder()
        For Each excepcion As Exception In excepciones
            sb.AppendLine(excepcion.ToString())
        Next
        Return sb.ToString()
    End Function
End Class
