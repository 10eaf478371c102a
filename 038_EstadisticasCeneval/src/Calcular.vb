' Computes one student's statistics for the first two levels of a study plan and writes them to
' SQL Server through stored procedures. IniciaCalculo loads the student's data into a DataSet
' whose tables are indexed by TABLAS. It then walks the plan rows in order and matches each
' subject against the kardex rows, adding up a MATERIAS total for each level. When a level closes,
' its shift is looked up from the last cycle and period seen in that level. The two level totals
' and a combined shift go to an insert procedure. The read and the shift queries share one
' SqlConnection: each helper opens it and closes it before returning normally, so the next helper
' can open it again.
Imports System.Data.SqlClient
Imports System.Collections.ArrayList
Public Class Calcular
    ''' <summary>
    ''' Keys of the student being processed. The constructor sets them once, and they are passed
    ''' down to every query.
    ''' </summary>
    Dim claveUnica As String
    Dim claveCarrera As String
    Dim clavePlanEstudios As Short
    Dim generacion As Short
    Dim claveAreaEspecializacion As Short

    ''' <summary>
    ''' Totals for one level of the plan. It is a value type, so adding it to an ArrayList stores a
    ''' boxed copy, and later changes to the local variable don't reach the stored entry.
    ''' </summary>
    Public Structure MATERIAS
        Public numeroMaterias As Short
        Public numeromateriasReprobadas As Short
        Public numeroExtraordinarios As Short
        Public numeroTitulos As Short
        Public sumaCalificaciones As Double
        Public turno As String

        ''' <summary>
        ''' Every counter and the grade sum start at valorInicial, and the callers pass 0. turno
        ''' starts as DESCONOCIDO, which is also what the shift lookup returns when no cycle was
        ''' recorded.
        ''' </summary>
        Sub New(ByVal valorInicial As Short)
            numeroMaterias = valorInicial
            numeromateriasReprobadas = valorInicial
            numeroExtraordinarios = valorInicial
            numeroTitulos = valorInicial
            sumaCalificaciones = valorInicial
            turno = "DESCONOCIDO"
        End Sub
    End Structure


    ''' <summary>
    ''' Positions of the result sets returned by the data procedure, in the order the DataSet
    ''' receives them. Only DATOS_PER, PLAN_EST and KARDEX are read in this class.
    ''' </summary>
    Friend Enum TABLAS
        DATOS_PER
        PLAN_EST
        KARDEX
        INSCRIPCIONES
        REVALIDACIONES
        TALLERES
        REVALIDACIONES_TEMP
        PARA_NIVEL = 10
    End Enum


    Public Sub New(ByVal clave_unica As String, ByVal clave_carrera As String, ByVal clave_plan_estudios As Short, ByVal generacion As Short, ByVal clave_area_especializacion As Short, ByVal cadena_conexion As String)
        Me.claveUnica = clave_unica
        Me.claveCarrera = clave_carrera
        Me.clavePlanEstudios = clave_plan_estudios
        Me.generacion = generacion
        Me.claveAreaEspecializacion = clave_area_especializacion
        ' The given connection string goes to My.Settings through ChangeConnectionString. Every
        ' connection in this class is later built from My.Settings.conexion.
        My.Settings.ChangeConnectionString = cadena_conexion
    End Sub

    Public Function IniciaCalculo() As Boolean
        ' This same connection object is used for the data read and for every shift query. The
        ' insert gets a connection of its own.
        Dim sqlconexion As SqlConnection = New SqlConnection(My.Settings.conexion)
        Dim dataset As DataSet = Consulta_PlanEstudiosxClaveAlumno_BD(Me.claveUnica, Me.claveCarrera, sqlconexion, Me.clavePlanEstudios, Me.claveAreaEspecializacion, Me.generacion)

        ' Nothing means the connection could not be opened, a SqlException occurred, or the
        ' student's personal-data table came back empty. In all three cases no statistics are
        ' written.
        If dataset IsNot Nothing Then
            Return Inicia_Recorrido_Materias_PlanEstudios(dataset, Me.claveUnica, Me.clavePlanEstudios, Me.claveCarrera, Me.generacion, sqlconexion)
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Has no declared return type, so it returns Object. That value holds the Boolean from the
    ''' insert.
    ''' </summary>
    Private Function Inicia_Recorrido_Materias_PlanEstudios(ByVal DS As DataSet, ByVal claveUnica As String, ByVal clavePlanEstudios As Short, ByVal claveCarrera As String, ByVal generacion As Short, ByVal sqlconexion As SqlConnection)
        Dim clave_materia_seleccionado As String = ""
        ' Both level markers start at the first plan row's nivel, so the first row never counts as
        ' a level change.
        Dim nivelAlumno As Short = DS.Tables(TABLAS.PLAN_EST).Rows(0).Item("nivel")
        Dim nivelMateria As Short = DS.Tables(TABLAS.PLAN_EST).Rows(0).Item("nivel")
        Dim contadorNiveles As Short = 0
        ' Only two levels are collected, and the insert procedure takes exactly two sets of
        ' totals.
        Dim maximoNiveles As Short = 2
        Dim calificacion As Double = 0.0
        Dim arregloCalificaciones As ArrayList = New ArrayList
        Dim objMaterias As MATERIAS = New MATERIAS(0)
        Dim encontroMateria As Boolean = False
        Dim encontroMateriaReprobada As Boolean = False
        Dim totalesNiveles As ArrayList = New ArrayList
        Dim claveCicloEscolar As String = ""
        Dim periodo As String = ""

        If DS.Tables(TABLAS.PLAN_EST) IsNot Nothing Then

            If DS.Tables(TABLAS.PLAN_EST).Rows.Count > 0 Then

                For iMateria As Short = 0 To DS.Tables(TABLAS.PLAN_EST).Rows.Count - 1
                    clave_materia_seleccionado = DS.Tables(TABLAS.PLAN_EST).Rows(iMateria).Item("clave_materia")
                    ' nivelAlumno holds the previous row's nivel. A level closes only when nivel
                    ' rises, so the plan rows must be sorted by nivel for the levels to separate.
                    nivelAlumno = nivelMateria
                    nivelMateria = DS.Tables(TABLAS.PLAN_EST).Rows(iMateria).Item("nivel")
                    If nivelMateria > nivelAlumno Then

                        ' Example with plan nivels 1,1,2,2,3. The first nivel-2 row closes level 1
                        ' and stores it as entry 0. The nivel-3 row closes level 2 as entry 1, and
                        ' the check below then exits the loop.
                        contadorNiveles += 1
                        ' The shift must be set before the Add, because the Add stores a copy. It
                        ' uses the cycle and period of the last kardex match in the level just
                        ' closed, and the row that starts the new level has not been scanned yet.
                        objMaterias.turno = Me.SIAE_Calcula_TurnoAlumno(claveUnica, claveCicloEscolar, sqlconexion, periodo, clavePlanEstudios, claveCarrera, generacion)
                        totalesNiveles.Add(objMaterias)
                        objMaterias = New MATERIAS(0)
                        claveCicloEscolar = ""
                        periodo = ""
                    End If

                    'Con los dos primeros niveles se calcula el promedio
                    If contadorNiveles >= maximoNiveles Then
                        Exit For
                    End If


                    ' Every kardex row is scanned for each plan subject. When a subject matches
                    ' several rows, the last one in table order supplies the grade, the cycle and
                    ' the period. Each matching row of type 2 or 3 adds to the extraordinary or
                    ' title count.
                    For iKardex As Short = 0 To DS.Tables(TABLAS.KARDEX).Rows.Count - 1

                        If DS.Tables(TABLAS.KARDEX).Rows(iKardex).Item("clave_materia") = clave_materia_seleccionado Then
                            encontroMateria = True
                            claveCicloEscolar = DS.Tables(TABLAS.KARDEX).Rows(iKardex).Item("clave_ciclo_escolar")
                            periodo = DS.Tables(TABLAS.KARDEX).Rows(iKardex).Item("periodo")
                            If DS.Tables(TABLAS.KARDEX).Rows(iKardex).Item("clave_tipo_examen") = 1 Then
                                calificacion = RegresaEstadoMateria_Calificacion(DS.Tables(TABLAS.KARDEX).Rows(iKardex), encontroMateriaReprobada)
                            ElseIf DS.Tables(TABLAS.KARDEX).Rows(iKardex).Item("clave_tipo_examen") = 2 Then
                                objMaterias.numeroExtraordinarios += 1
                                calificacion = RegresaEstadoMateria_Calificacion(DS.Tables(TABLAS.KARDEX).Rows(iKardex), encontroMateriaReprobada)

                            ElseIf DS.Tables(TABLAS.KARDEX).Rows(iKardex).Item("clave_tipo_examen") = 3 Then
                                objMaterias.numeroTitulos += 1
                                calificacion = RegresaEstadoMateria_Calificacion(DS.Tables(TABLAS.KARDEX).Rows(iKardex), encontroMateriaReprobada)
                            End If
                        End If

                    Next

                    ' Example: grades 8, 9 and NP give a sum of 17 over 3 subjects, one of them
                    ' failed, so the average is 5.67. AC or NA returns -1 and is left out of both
                    ' the sum and the count.
                    If encontroMateria Then
                        If calificacion <> -1 Then '"'-1" es que la materia no fue cursada o reprobada por el alumno pero es optativa.
                            objMaterias.sumaCalificaciones += calificacion
                            objMaterias.numeroMaterias += 1
                        End If
                        ' Both flags are reset here so the next plan subject starts clean.
                        encontroMateria = False
                    End If

                    If encontroMateriaReprobada Then
                        If calificacion <> -1 Then '"'-1" es que la materia no fue cursada o reprobada por el alumno pero es optativa.
                            objMaterias.numeromateriasReprobadas += 1
                        End If
                        encontroMateriaReprobada = False
                    End If

                Next
            End If
        End If

        ' A level's totals are stored only when a row of higher nivel begins. In a plan with
        ' fewer than three levels the last level is closed here, and a missing second level
        ' gets empty totals. Entries 0 and 1 are the first two levels.
        Do While totalesNiveles.Count < maximoNiveles
            ' The first pass closes the level still being filled. If another pass is needed,
            ' objMaterias is empty and the cycle is blank, so that entry's shift is DESCONOCIDO.
            objMaterias.turno = Me.SIAE_Calcula_TurnoAlumno(claveUnica, claveCicloEscolar, sqlconexion, periodo, clavePlanEstudios, claveCarrera, generacion)
            totalesNiveles.Add(objMaterias)
            objMaterias = New MATERIAS(0)
            claveCicloEscolar = ""
            periodo = ""
        Loop
        ' The two boxed entries are unboxed into MATERIAS. Their shifts are merged into the single
        ' shift sent with the insert, and the insert runs on a new connection.
        Return InsertaEstadisticasCeneval_BD(totalesNiveles.Item(0), totalesNiveles.Item(1), New SqlConnection(My.Settings.conexion), claveUnica, claveCarrera, generacion, clavePlanEstudios, RegresaTurnoFinal(CType(totalesNiveles.Item(0), MATERIAS).turno, CType(totalesNiveles.Item(1), MATERIAS).turno))
    End Function

    '=======================================================
    'Consulta_PlanEstudiosxClaveAlumno_BD
    'RETRIEVES THE INFORMATION OF A SPECIFIC SIAE STUDENT FROM THE DATABASE
    '=======================================================
    Friend Function Consulta_PlanEstudiosxClaveAlumno_BD(ByVal str_clave_unica As String, ByVal carrera As String, ByRef sqlconection As SqlConnection, ByVal plan As Short, ByVal clave_area_especializacion As Short, ByVal generacion As Short) As Object
        ' Returned as Object. It is the filled DataSet only when the personal-data table has rows;
        ' otherwise it is Nothing.
        Dim ds As DataSet = New DataSet()
        ' Define the Command to retrieve the records from the database
        Dim da As SqlDataAdapter = _
            New SqlDataAdapter( _
            "Regresa_DatosxClaveUnica6", sqlconection)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        ' The student key arrives as a string and is stored in an Int parameter, so the provider
        ' converts it when the command runs. Text that is not numeric fails at that point.
        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_unica", SqlDbType.Int, 7))
        da.SelectCommand.Parameters("@clave_unica").Value = str_clave_unica
        da.SelectCommand.Parameters.Add(New SqlParameter("@carrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@carrera").Value = carrera
        da.SelectCommand.Parameters.Add(New SqlParameter("@plan", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@plan").Value = plan
        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_area_especializacion", SqlDbType.Int, 2))
        da.SelectCommand.Parameters("@clave_area_especializacion").Value = clave_area_especializacion
        da.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@generacion").Value = generacion
        ' CommandTimeout is measured in seconds.
        da.SelectCommand.CommandTimeout = 5000
        ' Fill the DataSet
        Try
            ' Opens the ByRef connection. A failure to open is shown in a message box and skips
            ' straight to cleanup.
            If Existe_Conexion_SQL(sqlconection) = True Then
                da.Fill(ds)
                da.Dispose()
                ' Closing here lets the shift queries reopen the same connection. Opening a
                ' connection that is already open would throw, and Existe_Conexion_SQL would then
                ' report failure.
                sqlconection.Close()
                ' Only the first result set decides success. The plan or kardex tables may still
                ' be empty.
                If ds.Tables(TABLAS.DATOS_PER).Rows.Count > 0 Then
                    Return ds
                End If
            End If

            If ds IsNot Nothing Then
                ds.Dispose()
                ds = Nothing
            End If

        Catch ex As SqlException
            ' A SqlException is shown to the user and not rethrown. The caller sees only Nothing.
            System.Windows.Forms.MessageBox.Show(ex.ToString, "ERROR", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
            If ds IsNot Nothing Then
                ds.Dispose()
                ds = Nothing
            End If
        End Try
        ' Release resources
        da.Dispose()
        ' Reached on every path that did not return the DataSet. It makes sure the connection is
        ' not left open.
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If

        Return Nothing
    End Function

    '=======================================================
    'InsertaEstadisticasCeneval_BD
    'INSERTS THE STATISTICS OF A STUDENT INTO THE DATABASE
    '=======================================================
    Friend Function InsertaEstadisticasCeneval_BD(ByVal primerNivel As MATERIAS, ByVal segundoNivel As MATERIAS, ByVal sqlconection As SqlConnection, ByVal claveUnica As String, ByVal claveCarrera As String, ByVal generacion As Short, ByVal clavePlanEstudios As Short, ByVal turno As String) As Boolean
        Dim datatable As DataTable = New DataTable()
        ' Define the Command to insert the records into the database
        Dim da As SqlDataAdapter = _
            New SqlDataAdapter( _
            "InsertaEstadisticasCeneval", sqlconection)
        ' The insert procedure runs through the adapter's SelectCommand with ExecuteNonQuery. No
        ' rows are read back.
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.Add(New SqlParameter("@claveUnica", SqlDbType.Int, 7))
        da.SelectCommand.Parameters("@claveUnica").Value = claveUnica
        ' Decimal with precision 5 and scale 2. The average arrives as text from
        ' RegresaPromedioGeneral and is converted with CDbl, so "00.0" becomes 0 and "8.67"
        ' becomes 8.67.
        da.SelectCommand.Parameters.Add(New SqlParameter("@promGeneral1", SqlDbType.Decimal) With {.Precision = 5, .Scale = 2})
        da.SelectCommand.Parameters("@promGeneral1").Value = CDbl(RegresaPromedioGeneral(primerNivel))
        da.SelectCommand.Parameters.Add(New SqlParameter("@reprobadas1", SqlDbType.Int, 2))
        ' These counters come straight from the first level's totals; the @...2 parameters below
        ' do the same for the second level.
        da.SelectCommand.Parameters("@reprobadas1").Value = primerNivel.numeromateriasReprobadas
        da.SelectCommand.Parameters.Add(New SqlParameter("@extraordinarias1", SqlDbType.Int, 2))
        da.SelectCommand.Parameters("@extraordinarias1").Value = primerNivel.numeroExtraordinarios
        da.SelectCommand.Parameters.Add(New SqlParameter("@titulo1", SqlDbType.Int, 2))
        da.SelectCommand.Parameters("@titulo1").Value = primerNivel.numeroTitulos
        da.SelectCommand.Parameters.Add(New SqlParameter("@promGeneral2", SqlDbType.Decimal) With {.Precision = 5, .Scale = 2})
        da.SelectCommand.Parameters("@promGeneral2").Value = CDbl(RegresaPromedioGeneral(segundoNivel))
        da.SelectCommand.Parameters.Add(New SqlParameter("@reprobadas2", SqlDbType.Int, 2))
        da.SelectCommand.Parameters("@reprobadas2").Value = segundoNivel.numeromateriasReprobadas
        da.SelectCommand.Parameters.Add(New SqlParameter("@extraordinarias2", SqlDbType.Int, 2))
        da.SelectCommand.Parameters("@extraordinarias2").Value = segundoNivel.numeroExtraordinarios
        da.SelectCommand.Parameters.Add(New SqlParameter("@titulo2", SqlDbType.Int, 2))
        da.SelectCommand.Parameters("@titulo2").Value = segundoNivel.numeroTitulos
        da.SelectCommand.Parameters.Add(New SqlParameter("@clavePlanEstudios", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@clavePlanEstudios").Value = clavePlanEstudios
        da.SelectCommand.Parameters.Add(New SqlParameter("@claveCarrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@claveCarrera").Value = claveCarrera
        da.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@generacion").Value = generacion
        da.SelectCommand.Parameters.Add(New SqlParameter("@turno", SqlDbType.VarChar, 20))
        da.SelectCommand.Parameters("@turno").Value = turno
        da.SelectCommand.CommandTimeout = 5000
        ' Execute the command
        Try
            If Existe_Conexion_SQL(sqlconection) = True Then
                ' Success means at least one row was affected. Any other count falls through to
                ' cleanup and returns False.
                If da.SelectCommand.ExecuteNonQuery > 0 Then
                    da.Dispose()
                    sqlconection.Close()
                    Return True
                End If
            End If

            If datatable IsNot Nothing Then
                datatable = Nothing
            End If

        Catch ex As SqlException
            ' As in the read, the error is shown and the method returns False.
            System.Windows.Forms.MessageBox.Show(ex.ToString, "ERROR", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
            If datatable IsNot Nothing Then
                datatable = Nothing
            End If
        End Try
        ' Release resources
        da.Dispose()
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Maps a level's inscriptions to a shift label. A blank cycle or period, or no rows, gives
    ''' DESCONOCIDO. One row whose first column is M or V gives MATUTINO or VESPERTINO, one row with
    ''' any other value gives MIXTO, and more than one row gives MIXTO.
    ''' </summary>
    Private Function SIAE_Calcula_TurnoAlumno(ByVal claveUnica As String, ByVal claveCicloEscolar As String, ByVal sqlconexion As SqlConnection, ByVal periodo As String, ByVal clavePlanEstudios As Short, ByVal claveCarrera As String, ByVal generacion As Short) As String

        If claveCicloEscolar <> "" Then
            If periodo <> "" Then
                Dim datatable As DataTable = SIAE_Calcula_TurnoAlumno_BD(claveUnica, claveCicloEscolar, sqlconexion, periodo, clavePlanEstudios, claveCarrera, generacion)
                If datatable IsNot Nothing Then
                    If datatable.Rows.Count > 0 Then

                        ' Any exception raised while reading or comparing the first column is
                        ' swallowed, and the result falls through to DESCONOCIDO.
                        Try
                            If datatable.Rows.Count = 0 Then ' La consulta no devolvió nada, por lo tanto no es alumno vigente.
                                Return "NO APLICA"
                            ElseIf datatable.Rows.Count = 1 Then 'Si el segundo nivel solo tiene una materia
                                If datatable.Rows(0)(0) = "M" AndAlso datatable.Rows(0)(0) = "M" Then 'Revisa si el alumno está en Ambos Niveles identificados por el primer elemento del arreglo. Para comprobar que son iguales
                                    Return "MATUTINO" ' Resibe la clave del turno identificada por el segundo elemento del arreglo
                                ElseIf datatable.Rows(0)(0) = "V" AndAlso datatable.Rows(0)(0) = "V" Then
                                    Return "VESPERTINO"
                                Else
                                    Return "MIXTO"
                                End If
                            ElseIf datatable.Rows.Count > 1 Then 'Si el segundo nivel tiene más de una inscripción (por repetición), se omited y se toma la primera inscripsión.
                                Return "MIXTO"
                            End If

                        Catch ex As Exception
                        End Try

                    End If

                End If
            End If
        End If

        Return "DESCONOCIDO"

    End Function

    '=======================================================
    'SIAE_Calcula_TurnoAlumno_BD
    'RETRIEVES THE INFORMATION OF A SPECIFIC SIAE STUDENT FROM THE DATABASE
    '=======================================================
    Private Function SIAE_Calcula_TurnoAlumno_BD(ByVal claveUnica As String, ByVal claveCicloEscolar As String, ByRef sqlconection As SqlConnection, ByVal periodo As String, ByVal clavePlanEstudios As Short, ByVal claveCarrera As String, ByVal generacion As Short) As DataTable
        ' Returns the filled table only when it has rows. An empty result, a failure to open or a
        ' SqlException all give Nothing.
        Dim datatable As DataTable = New DataTable()
        ' Define the Command to retrieve the records from the database
        Dim da As SqlDataAdapter = _
            New SqlDataAdapter( _
            "SIAE_Calcula_TurnoAlumno2", sqlconection)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_unica", SqlDbType.Int, 7))
        da.SelectCommand.Parameters("@clave_unica").Value = claveUnica
        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_ciclo_escolar", SqlDbType.Char, 9))
        da.SelectCommand.Parameters("@clave_ciclo_escolar").Value = claveCicloEscolar
        da.SelectCommand.Parameters.Add(New SqlParameter("@periodo", SqlDbType.Char, 2))
        da.SelectCommand.Parameters("@periodo").Value = periodo
        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_plan_estudios", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@clave_plan_estudios").Value = clavePlanEstudios
        da.SelectCommand.Parameters.Add(New SqlParameter("@clave_carrera", SqlDbType.Char, 3))
        da.SelectCommand.Parameters("@clave_carrera").Value = claveCarrera
        da.SelectCommand.Parameters.Add(New SqlParameter("@generacion", SqlDbType.Int, 4))
        da.SelectCommand.Parameters("@generacion").Value = generacion
        da.SelectCommand.CommandTimeout = 5000
        ' Fill the dataTable
        Try
            If Existe_Conexion_SQL(sqlconection) = True Then
                da.Fill(datatable)
                da.Dispose()
                ' Closed so the next level's lookup can open the same connection again.
                sqlconection.Close()
                If datatable.Rows.Count > 0 Then
                    Return datatable
                End If
            End If

            If datatable IsNot Nothing Then
                datatable = Nothing
            End If

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show(ex.ToString, "ERROR", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error, Windows.Forms.MessageBoxDefaultButton.Button1)
            If datatable IsNot Nothing Then
                datatable = Nothing
            End If
        End Try
        ' Release resources
        da.Dispose()
        If sqlconection.State = ConnectionState.Open Then
            sqlconection.Close()
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the connection, and the caller must close it. Any exception, including one from
    ''' opening a connection that is already open, is shown in a message box and gives False.
    ''' </summary>
    Friend Function Existe_Conexion_SQL(ByRef sqlconection As SqlConnection) As Boolean
        Try
            ' Open the connection
            sqlconection.Open()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the grade and reports through encontroReprobada whether the subject counts as
    ''' failed. AC or NA gives -1 and not failed. NP or SD gives 0 and failed. A numeric grade below
    ''' 6.0 is failed, so 5.5 fails and 7 passes.
    ''' </summary>
    Private Function RegresaEstadoMateria_Calificacion(ByVal row As DataRow, ByRef encontroReprobada As Boolean) As Double
        Dim calificacion As Double = 0.0
        encontroReprobada = False

        Try
            'Si no ha cursado la materia no hace nada
            If CStr(row("calificacion")).Trim = "AC" OrElse CStr(row("calificacion")).Trim = "NA" Then
                encontroReprobada = False
                calificacion = -1 'asigno un valor para saber que es una materia no acreditada.
                'Si el alumno la está reprobando

            ElseIf CStr(row("calificacion")).Trim = "NP" OrElse CStr(row("calificacion")).Trim = "SD" Then
                encontroReprobada = True

            Else 'EVALUA LAS CALIFICACIONES NUMÉRICAS O ERRORES.
                calificacion = CDbl(row("calificacion")) '<<< en caso de dar error, esto significa que hay mal capturadas las calificaciones, sin LETRAS aceptdas de reprobada "SD" o "NP". La conversión de string a números lo hará esta instrucción.
                If calificacion < 6.0 Then
                    encontroReprobada = True
                Else
                    encontroReprobada = False
                End If
            End If
        Catch ex As Exception
            ' Text that cannot be read as a number, or a null grade, makes CStr or CDbl throw
            ' before the assignment. The subject then counts as failed with grade 0.
            encontroReprobada = True
        End Try

        Return calificacion

    End Function

    ''' <summary>
    ''' Returns the average as text with two decimals. With no subjects counted, or on any error, it
    ''' returns "00.0".
    ''' </summary>
    Private Function RegresaPromedioGeneral(ByVal obj As MATERIAS) As String
        Dim prom As Double

        If obj.numeroMaterias > 0 Then
            Try
                prom = obj.sumaCalificaciones / obj.numeroMaterias
                ' The Double is turned into text under the current culture when it is passed to
                ' Redondear, which looks only for a "." separator.
                Return Me.Redondear(prom)
            Catch ex As Exception
            End Try
        End If

        Return "00.0"
    End Function

    ''' <summary>
    ''' Rounds the decimal text to two places by looking only at the third decimal digit. Rounding
    ''' never carries into the integer part. If the second decimal digit is 9, the value is
    ''' truncated instead, so 8.695 becomes 8.69.
    ''' </summary>
    Private Function Redondear(ByVal Numero As String) As String
        Dim Centimas As Integer = 0
        Dim Cuarto As Integer = 0

        Dim cadena1 As String = ""
        Dim cadena2 As String = ""

        Dim digito3Res As Integer = 0
        Dim strdigito3Res As String = ""
        Dim punto As Short

        punto = Numero.IndexOf("."c, 0)
        If punto <> -1 Then
            ' The decimals are padded to at least three digits, so 8.5 is read as 500 and comes
            ' out as 8.50.
            cadena1 = Numero.Substring(punto + 1, Numero.Length - punto - 1)

            'obtiene los valores en 100to
            If cadena1.Length < 3 Then
                If cadena1.Length = 2 Then
                    cadena1 += "0"

                ElseIf cadena1.Length = 1 Then
                    cadena1 += "00"

                ElseIf cadena1.Length = 0 Then
                    cadena1 += "000"
                End If

            End If

            ' Leading zero, for example 8.046: the third digit is 6 and the second is 4, so the
            ' second digit becomes 5. The result is "056", of which "05" is kept, giving 8.05.
            If cadena1.Substring(0, 1) = "0" Then
                If CInt(cadena1.Substring(2, 1)) >= 5 AndAlso CInt(cadena1.Substring(1, 1)) < 9 Then 'Se suma 1 si el tercer decimal es mayor o igual a 5 y el segundo dígito es menor a 9
                    digito3Res = CInt(cadena1.Substring(1, 1))
                    digito3Res += 1
                    cadena1 = cadena1.Remove(1, 1)

                    If digito3Res > 9 Then
                        cadena1 = cadena1.Insert(1, CStr(digito3Res).Substring(1, 1))
                    Else
                        cadena1 = cadena1.Insert(1, CStr(digito3Res))
                    End If

                Else
                    cadena1 = cadena1.Substring(0, 2)

                End If

            Else
                ' Example: 8.666666 gives decimals "666". The first two digits, 66, plus one make
                ' 67, which replaces them, and the result is 8.67.
                If CInt(cadena1.Substring(2, 1)) >= 5 AndAlso CInt(cadena1.Substring(1, 1)) < 9 Then
                    digito3Res = CInt(cadena1.Substring(0, 2))
                    digito3Res += 1
                    cadena1 = cadena1.Remove(0, 2)
                    cadena1 = cadena1.Insert(0, CStr(digito3Res))
                Else
                    cadena1 = cadena1.Substring(0, 2)
                End If
            End If
        End If

        'Primero se pregunta si se pudo truncar los valores del 100to a 10mo
        If cadena1 <> "" AndAlso punto <> -1 Then
            'Pregunta si el elemento que se le pasó se pudo separar en décimos o tenía puntio para separarlo en décimos
            Return Numero.Substring(0, punto) & "." & cadena1.Substring(0, 2)
        Else
            If Numero = "NeuN" Then
                Return "0.0"
            Else
                ' Text without a decimal point gets ".0" appended, so 8 becomes "8.0".
                Return Numero & ".0"
            End If
        End If

    End Function

    ''' <summary>
    ''' Merges the two level shifts. If either is MATUTINO or VESPERTINO, equal values are kept and
    ''' a DESCONOCIDO partner yields the other value; any other mix gives MIXTO. For example,
    ''' MATUTINO with VESPERTINO gives MIXTO.
    ''' </summary>
    Private Function RegresaTurnoFinal(ByVal turnoS1 As String, ByVal turnoS2 As String) As String

        If turnoS1 = "MATUTINO" OrElse turnoS2 = "MATUTINO" Then
            If turnoS1 = turnoS2 Then
                Return turnoS1
            ElseIf turnoS1 = "DESCONOCIDO" Then
                Return turnoS2
            ElseIf turnoS2 = "DESCONOCIDO" Then
                Return turnoS1
            Else
                Return "MIXTO"
            End If

        ElseIf turnoS1 = "VESPERTINO" OrElse turnoS2 = "VESPERTINO" Then
            If turnoS1 = turnoS2 Then
                Return turnoS1
            ElseIf turnoS1 = "DESCONOCIDO" Then
                Return turnoS2
            ElseIf turnoS2 = "DESCONOCIDO" Then
                Return turnoS1
            Else
                Return "MIXTO"
            End If
        Else
            ' Neither level has a single shift here. One DESCONOCIDO yields the other value, such
            ' as MIXTO or NO APLICA, and two DESCONOCIDO stay DESCONOCIDO.
            If turnoS1 = "DESCONOCIDO" OrElse turnoS2 = "DESCONOCIDO" Then
                If turnoS1 = turnoS2 Then
                    Return "DESCONOCIDO"
                ElseIf turnoS1 = "DESCONOCIDO" Then
                    Return turnoS2
                ElseIf turnoS2 = "DESCONOCIDO" Then
                    Return turnoS1
                End If
            ElseIf turnoS1 = "MIXTO" OrElse turnoS2 = "MIXTO" Then
                Return "MIXTO"
            End If

        End If

        ' Reached when neither value is MATUTINO, VESPERTINO, DESCONOCIDO or MIXTO. For example,
        ' two NO APLICA give DESCONOCIDO.
        Return "DESCONOCIDO"
    End Function

End Class
