''' <summary>
''' File helpers of the part: the folder where it writes its working files (the mail preview
''' correo.html of FCorreos) and the writing of a text file.
''' </summary>
Public Module MComunes

    ''' <summary>
    ''' The folder for the part's working files, ending in its separator; "" when it can't be had.
    ''' </summary>
    Public Function ObtenerRutaArchivo() As String
        Try
            Dim ruta As String = IO.Path.Combine(IO.Path.GetTempPath(), "Inscripciones")
            IO.Directory.CreateDirectory(ruta)
            Return ruta & IO.Path.DirectorySeparatorChar
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes texto (UTF-8) to the file ruta, replacing it. False when it can't be written.
    ''' </summary>
    Public Function Inserta_Archivo_Texto(ByVal texto As String, ByVal ruta As String) As Boolean
        Try
            IO.File.WriteAllText(ruta, texto, System.Text.Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
