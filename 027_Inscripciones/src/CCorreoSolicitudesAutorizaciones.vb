' Builds the HTML email that tells a student the status of each authorization request for a
' subject. GenerarCorreo_EnvioSolicitudesAutorizaciones calls GeneraDatos, which makes an empty
' working table with a fixed column set and loads a DataSet of request, group, preinscription,
' inscription and subject-type tables. Each requested subject becomes one working-table row
' through Inserta_Renglones_DataTablexCodigo_CorreoSolicitudAutorizacion, with merged motives and
' topics and a status taken from the POS enum. ConstruyeHTML_SolicitudAutorizacionesV2 then
' renders those rows as an HTML table. It writes the body to correoBD before adding the footer, so
' the stored copy and the returned email differ. Text comparison is case-insensitive for = and <>
' because of Option Compare Text, but String.Contains stays case-sensitive.
Option Compare Text

Public Class CCorreoSolicitudesAutorizaciones
    Const RUTA2 As String = "c:\Program Files (x86)\Facultad de Ejemplo\SIAE\"
    Const RUTA1 As String = "c:\Archivos de Programa\Facultad de Ejemplo\SIAE\"

    ''' <summary>
    ''' Assigns the empty working table to DT_gridview before querying, so the caller always gets a
    ''' usable table, even when the query returns Nothing. It also adds the same twelve column names
    ''' to a grid that is never shown and styles it. It returns the DataSet from the shared query,
    ''' with the error text it fills left unread here.
    ''' </summary>
    Private Function GeneraDatos(ByRef DT_gridview As DataTable, _
                                 ByRef dgvSolicitudes As DataGridView, _
                                 ByVal clave_unica As String, _
                                 ByVal carrera As String, _
                                 ByVal generacion As Int16, _
                                 ByVal plan As Int16, _
                                 ByVal ciclo As String, _
                                 ByVal periodo As String) As DataSet

        DT_gridview = Crea_Columnas_DataTablexCodigo_SolicitudAutorizaciones()

        ' These columns must exist before Prepara_Columnas_DataGridView runs, because that method
        ' looks each one up by name and would fail on a missing one.
        dgvSolicitudes.Columns.Add("clave_materia", "clave_materia")
        dgvSolicitudes.Columns.Add("materia", "materia")
        dgvSolicitudes.Columns.Add("datos_extras", "datos_extras")
        dgvSolicitudes.Columns.Add("observaciones", "observaciones")
        dgvSolicitudes.Columns.Add("motivos", "motivos")
        dgvSolicitudes.Columns.Add("asuntos", "asuntos")
        dgvSolicitudes.Columns.Add("revalidada", "revalidada")
        dgvSolicitudes.Columns.Add("nota", "nota")
        dgvSolicitudes.Columns.Add("id", "id")
        dgvSolicitudes.Columns.Add("usado", "usado")
        dgvSolicitudes.Columns.Add("saturado", "saturado")
        dgvSolicitudes.Columns.Add("clave_tipo_materia", "clave_tipo_materia")

        Prepara_Columnas_DataGridView(False, dgvSolicitudes)

        Dim obj_compartida As Compartida.ForAll = New Compartida.ForAll()
        Dim strError As String = ""
        Dim DS As DataSet = obj_compartida.Consulta_Datos_AutorizacionAlumnos_BD2(clave_unica, carrera, generacion, plan, ciclo, periodo, New Data.SqlClient.SqlConnection(My.Settings.TMP_escolarConnectionString), strError, True)
        obj_compartida = Nothing
        Return DS
    End Function


    ''' <summary>
    ''' Holds one requested subject for an email, with motives and topics gathered as comma-joined
    ''' lists. Because this is a structure, the Agrega methods change only the copy they are called
    ''' on. Calling them on a value read out of a collection leaves the stored element unchanged.
    ''' </summary>
    Public Structure MATERIAS_SOLICITADAS_CORREO
        Public claveMateria As String
        Public materia As String
        Public claveMateriaSeleccionada As String
        Public materiaSeleccionada As String
        Public motivos As String
        Public asuntos As String
        Public estatus As String
        Public datos_grupo As String
        Public electiva As String

        ''' <summary>
        ''' Starts motivos, asuntos, estatus and datos_grupo as empty strings so the Agrega methods
        ''' can test for "" instead of Nothing.
        ''' </summary>
        Public Sub New(ByVal claveMateria As String, _
                       ByVal materia As String, _
                       ByVal claveMateriaSeleccionada As String, _
                       ByVal materiaSeleccionada As String, _
                       ByVal electiva As String)
            Me.claveMateria = claveMateria
            Me.materia = materia
            Me.claveMateriaSeleccionada = claveMateriaSeleccionada
            Me.materiaSeleccionada = materiaSeleccionada
            motivos = ""
            asuntos = ""
            estatus = ""
            Me.electiva = electiva
            datos_grupo = ""
        End Sub

        ''' <summary>
        ''' Appends a motive with ", " unless the list already contains it as a substring. For
        ''' example, with "Cupo lleno" present, adding "Cupo" is skipped, but the reverse order
        ''' keeps both. The check is case-sensitive.
        ''' </summary>
        Public Sub AgregaMotivo(ByVal motivo As String)
            If motivos = "" Then
                motivos = motivo
            Else
                If motivos.Contains(motivo) = False Then
                    motivos &= ", " & motivo
                End If

            End If
        End Sub

        ''' <summary>
        ''' Same merge rule as AgregaMotivo, applied to topics: the first value is stored as it is,
        ''' and later values are appended after ", " only when not already contained.
        ''' </summary>
        Public Sub AgregaAsunto(ByVal asunto As String)
            If asuntos = "" Then
                asuntos = asunto
            Else
                If asuntos.Contains(asunto) = False Then
                    asuntos &= ", " & asunto
                End If

            End If
        End Sub

        ''' <summary>
        ''' Replaces the status outright, unlike motives and topics, which accumulate.
        ''' </summary>
        Public Sub AgregaEstatus(ByVal estatus As String)
            Me.estatus = estatus
        End Sub

        Public Function ConsultaEstatus() As String
            Return estatus
        End Function

        Public Sub AgregaDatosGrupo(ByVal datos_grupo As String)
            Me.datos_grupo = datos_grupo
        End Sub

        Public Sub AgregaElectiva(ByVal electiva As String)
            Me.electiva = electiva
        End Sub
    End Structure

    ''' <summary>
    ''' A plain name and flag pair, filled only through its constructor.
    ''' </summary>
    Structure TMP
        Dim nombre As String
        Dim usado As Boolean

        Public Sub New(ByVal nombre As String, ByVal usado As Boolean)
            Me.nombre = nombre
            Me.usado = usado
        End Sub
    End Structure

    ''' <summary>
    ''' Returns the full HTML email for one student and fills correoBD with the version saved
    ''' without footer. The plan is converted with CType to Int16, so a non-numeric plan string
    ''' throws before any query runs. Table 3 drives which subjects are listed; table 0 supplies the
    ''' request rows; table 1 supplies the group schedules; table 6 supplies the subject types; and
    ''' tables 4 and 5 are passed to the HTML builder for previous-subject and previous-schedule
    ''' text.
    ''' </summary>
    Public Function GenerarCorreo_EnvioSolicitudesAutorizaciones(ByVal str_clave As String, _
                                                      ByVal str_carrera As String, _
                                                      ByVal generacion As Int16, _
                                                      ByVal str_plan As String, _
                                                      ByVal str_ciclo_inscripcion As String, _
                                                      ByVal str_periodo_inscripcion As String, _
                                                      ByVal SqlConnection As Data.SqlClient.SqlConnection, _
                                                      ByVal OBJ_COMPARTIDA As Compartida.ForAll, _
                                                      ByRef correoBD As String, _
                                                      ByVal alumno As String) As String

        Dim strError As String = ""
        Dim estadisticas As New ArrayList
        Dim DS As New DataSet
        Dim DT_gridview As DataTable = Nothing

        Dim dgvSolicitudes As New DataGridView

        ' DT_gridview is filled by reference here, even if DS comes back Nothing.
        DS = GeneraDatos(DT_gridview, dgvSolicitudes, str_clave, str_carrera, generacion, CType(str_plan, Int16), str_ciclo_inscripcion, str_periodo_inscripcion)

        If DS IsNot Nothing Then
            Dim DT As DataTable = Nothing

            ' When table 1 is empty, DT stays Nothing, and the insert step then leaves
            ' datos_extras unset for every row.
            If DS.Tables(1) IsNot Nothing AndAlso DS.Tables(1).Rows.Count > 0 Then
                DT = DS.Tables(1)
            End If


            ' IntClaveMateria keeps the key of the last inserted subject across all outer
            ' iterations. A subject already inserted just before is therefore not inserted again
            ' when table 3 names it a second time in a row.
            Dim IntClaveMateria As Integer = 0
            Dim strMotivos As String = ""
            Dim strAsuntos As String = ""
            Dim strRevalidadas As String = ""
            Dim strNotas As String = ""
            Dim strMateriaAnterior As String = ""
            ' Loop counters here and below are Int16, so tables with more than 32767 rows would
            ' overflow the counter.
            Dim clave_tipo_materia As Int16

            For i As Int16 = 0 To (DS.Tables(3).Rows.Count - 1)
                ' The first column of each table-3 row selects one subject key. An empty value
                ' switches to listing every subject found in table 0.
                strMateriaAnterior = CType(DS.Tables(3).Rows(i)(0), String)


                ' A non-empty key inserts only the table-0 rows with that clave_materia_plan.
                ' Because IntClaveMateria is set right after the first match, later rows of the
                ' same subject are skipped, giving one email row per subject.
                If strMateriaAnterior <> "" Then


                    For Each Renglon As DataRow In DS.Tables(0).Rows
                        If IntClaveMateria <> Renglon("clave_materia_plan") Then
                            If strMateriaAnterior = Renglon("clave_materia_plan") Then


                                ' Both accumulators must be reset, because Regresa_Motivos_Asuntos
                                ' appends to whatever they already hold.
                                strAsuntos = ""
                                strMotivos = ""

                                IntClaveMateria = Renglon("clave_materia_plan")
                                clave_tipo_materia = RegresaClaveTipo(DS.Tables(6), IntClaveMateria)
                                ' The two string variables are passed in swapped positions here
                                ' and again in the next call. Motives therefore land in strAsuntos
                                ' and still reach the motivos column. Changing only one of the two
                                ' calls would swap motives and topics in the email.
                                Regresa_Motivos_Asuntos(Renglon, DS.Tables(0), strAsuntos, strMotivos)
                                Inserta_Renglones_DataTablexCodigo_CorreoSolicitudAutorizacion(Renglon, DT_gridview, DT, strAsuntos, strMotivos, Renglon("id_autorizacion"), clave_tipo_materia)


                            End If
                        End If
                    Next

                Else
                    ' With no selected key, a new row is inserted each time clave_materia_plan
                    ' differs from the previous row's. Consecutive rows of one subject collapse,
                    ' but the same subject reappearing after another one is inserted again.
                    For Each Renglon As DataRow In DS.Tables(0).Rows
                        If strMateriaAnterior <> Renglon("clave_materia_plan") Then
                            strAsuntos = ""
                            strMotivos = ""

                            strMateriaAnterior = CType(Renglon("clave_materia_plan"), String)
                            ' The key is kept as a string for the comparison and converted back
                            ' with CInt for the type lookup. A non-numeric key would throw here.
                            clave_tipo_materia = RegresaClaveTipo(DS.Tables(6), CInt(strMateriaAnterior))
                            Regresa_Motivos_Asuntos(Renglon, DS.Tables(0), strAsuntos, strMotivos)
                            Inserta_Renglones_DataTablexCodigo_CorreoSolicitudAutorizacion(Renglon, DT_gridview, DT, strAsuntos, strMotivos, Renglon("id_autorizacion"), clave_tipo_materia)

                        End If
                    Next
                End If
            Next

        End If

        ' The null-conditional access passes Nothing for the preinscription and inscription tables
        ' when the query failed. The HTML is then built from an empty working table.
        Dim HTML_CORREO As String = ConstruyeHTML_SolicitudAutorizacionesV2(alumno & " con clave: " & str_clave, correoBD, DT_gridview, DS?.Tables(4), DS?.Tables(5))
        Return HTML_CORREO
    End Function

    ''' <summary>
    ''' Renders the working table as an HTML document: a heading block with the student text, a
    ''' five-column table with one row per request, a contact note, and a footer with the current
    ''' year. correoBD receives the document as it stands after the table, so the contact note and
    ''' footer appear only in the returned string.
    ''' </summary>
    Private Function ConstruyeHTML_SolicitudAutorizacionesV2(ByVal alumno As String, ByRef correoBD As String, ByVal DT_gridview As DataTable, ByVal DTPreinscripciones As DataTable, ByVal DTInscripciones As DataTable) As String


        Dim TH1 As String = "<th>"
        Dim TH1F As String = "</th>"

        Dim TR As String = "<tr "
        Dim TRF As String = "</tr>"

        Dim TD As String = "<td "
        Dim TDF As String = "</td>"
        Dim DIV As String = "<div "
        Dim DIVF As String = "</div>"
        Dim P As String = "<p "
        Dim PF As String = "</p>"
        Dim B As String = "<b "
        Dim BF As String = "</b>"
        Dim FONT As String = "<font "
        Dim FONTF As String = "</font>"
        Dim A As String = "<a "
        Dim AF As String = "</a>"
        Dim BODY As String = "<BODY>"
        Dim BODYF As String = "</BODY>"
        Dim TABLE As String = "<table "
        Dim TABLEF As String = "</table>"
        Dim BR As String = "<br/>"
        Dim HTML_CORREO As String = ""

        Dim strDocumento As String = "<!DOCTYPE HTML><HTML><HEAD><META http-equiv=""Content-Type"" content=""text/html; charset=utf-8""/></HEAD>"
        Dim H2 As String = "<h2"
        Dim H2F As String = "</h2>"
        Dim SPAN As String = "<span"
        Dim SPANF As String = "</span>"

        Dim strPrimerDatos As String = ""
        Dim strSegundoDatos As String = ""
        Dim strTablaPrincipal As String = ""
        Dim strTablaContenido As String = ""

        Dim strTRInicio As String = "<tr>"
        Dim BOLD As String = "<strong>"
        Dim BOLD_F As String = "</strong>"
        Dim THEADF As String = "</thead>"
        Dim strTBODY As String = ""
        Dim strTH As String = "<th "
        Dim strTR As String = "<tr>"


        ' These tags are plain string fragments. Tags such as TD and P are left open ("<td ") so
        ' that each use can append its own attributes and the closing ">".
        strDocumento &= DIV & FONT & "face = ""Verdana"" size=""1"">" & BR & _
        P & "style=""text-align: center; font-weight:bold; font-size: 110%; font-family: Verdana; "">" & " UNIVERSIDAD AUTÓNOMA DE EJEMPLO" & PF & BF & _
        FONT & "face = ""Verdana"" size=""3"">" & BR & _
        P & "style=""text-align: center; font-weight:bold;  font-family: Verdana; "">" & " Facultad de Ejemplo" & PF & FONTF & _
        FONT & "face = ""Verdana"" size=""2"">" & BR & _
        P & "style=""text-align: left; margin-left:15px; font-weight:bold; color:blue;"">" & " " & alumno & PF & _
        FONTF & BR & DIVF

        strDocumento &= BODY & DIV

        strSegundoDatos = H2 & SPAN & " style=""text-align: center; font-family: arial, helvetica, sans-serif; font-size: 10pt;"">" & BOLD & "Te informamos el estatus de las siguientes solicitudes: " & BOLD_F & SPANF & H2F & "<p>&nbsp;</p>"

        strDocumento &= strSegundoDatos

        ' The column widths here (28, 28, 19, 15 and 10 percent) are repeated on every body cell
        ' below. Changing a column means editing both places.
        strTablaPrincipal = TABLE & " style = ""border-collapse: collapse; width: 100.0%;"" border=""1""> <thead>" & strTRInicio & strTH & " style = ""background-color:blue; width: 28.0%;"">" & SPAN & " style=""font-family: arial, helvetica, sans-serif; color: white; font-size: 10pt;"" >" & BOLD & "Materia Anterior" & BOLD_F & SPANF & TH1F _
                    & strTH & " style = ""background-color:blue; width: 28.0%;"">" & SPAN & " style=""font-family: arial, helvetica, sans-serif; color: white; font-size: 10pt;"">" & BOLD & "Materia Nueva" & BOLD_F & SPANF & TH1F _
                    & strTH & " style = ""background-color:blue; width: 19.0%;"">" & SPAN & " style=""font-family: arial, helvetica, sans-serif; color: white; font-size: 10pt;"">" & BOLD & "Asuntos" & BOLD_F & SPANF & TH1F _
                   & strTH & " style=""background-color:blue; width: 15.0%;"">" & SPAN & " style=""font-family: arial, helvetica, sans-serif; color: white; font-size: 10pt;"">" & BOLD & "Datos Grupo" & BOLD_F & SPANF & TH1F _
                   & strTH & " style=""background-color:blue; width: 10.0%;"">" & SPAN & " style=""font-family: arial, helvetica, sans-serif; color: white; font-size: 10pt;"">" & BOLD & "Estatus" & BOLD_F & SPANF & TH1F & TRF & THEADF & "<tbody>"

        Dim strAsuntos As String = ""

        Dim strColor1 As Object = "whitesmoke"
        Dim strColor2 As Object = "white"
        Dim strColorTemp As String = ""


        ' Rows alternate colour by index: even rows (0, 2, …) get whitesmoke and odd rows get
        ' white.
        For i As Int16 = 0 To (DT_gridview.Rows.Count - 1)
            ' CType throws on a DBNull topics value, so rows reaching here need asuntos set. Every
            ' row added by the insert step has it set.
            strAsuntos = CType(DT_gridview.Rows(i).Item("asuntos"), String)
            If i Mod 2 = 0 Then
                strColorTemp = strColor1
            Else
                strColorTemp = strColor2
            End If


            ' The first cell combines the subject with its previous subject and schedule. The
            ' second cell shows the revalidation or elective text. The fourth and fifth cells
            ' derive group data and status from the row, as done in ValidaDatosNuevoGrupo and
            ' ValidaEstatus.
            strTablaContenido &= strTR & _
                        TD & " style=""background-color: " & strColorTemp & "; width: 28.0%;""> <br>" & ValidaMateriaAnterior(DT_gridview.Rows(i), DTPreinscripciones, strAsuntos, DTInscripciones) & TDF & _
                       TD & " style = ""background-color:  " & strColorTemp & "; width: 28.0%;"" > <br>" & DT_gridview.Rows(i)("revalidada") & TDF & _
                       TD & " style = ""background-color:  " & strColorTemp & "; width: 19.0%;"" > <br>" & strAsuntos & TDF & _
                       TD & " style = ""background-color:  " & strColorTemp & "; width: 15.0%;"" > <br>" & ValidaDatosNuevoGrupo(DT_gridview.Rows(i)) & TDF & _
                       TD & " style = ""background-color:  " & strColorTemp & "; width: 10.0%;"" > <br>" & ValidaEstatus(DT_gridview.Rows(i)) & TDF & TRF
            strAsuntos = ""
        Next

        strTBODY = "</tbody>" & TABLEF & "<p>&nbsp;</p>" & H2 & " Fecha ..." & H2F & "<p>&nbsp;</p>"

        strDocumento &= strTablaPrincipal & strTablaContenido & strTBODY

        ' Captured before the contact note and closing tags are added, so the saved text is an
        ' unterminated document.
        correoBD = strDocumento

        Dim H4 As String = "<h4"
        Dim H4F As String = "</h4>"
        Dim strOtroDatos As String = ""
        strOtroDatos = H4 & " style=""color: #2f2c2c;"">" & BOLD & "Para cualquier aclaraci&oacute;n acude a la" & BOLD_F & SPAN & " style=""color: #3d00df;"">" & BOLD & " Secretar&iacute;a Escolar" & BOLD_F & SPANF & BOLD & " de la Facultad." & BOLD_F & _
                BOLD & " No respondas a este correo. Esta es una cuenta que no se monitorea." & BOLD_F & H4F
        strDocumento &= strOtroDatos & BR

        ' The footer year comes from Date.Today at the moment of building, not from the requests.
        strDocumento &= BR & P & " align=""center"" style=""margin-top: 0; margin-bottom: 0"">" & B & FONT & " face=""Verdana"" size=""1"">Facultad de Ejemplo, " & Date.Today.Year.ToString & FONTF & BF & PF & FONTF & BR & DIVF & BODYF & "</html>"
        Return strDocumento
    End Function

    ''' <summary>
    ''' Builds the "previous subject" cell. For types ELECTIVA_LIBRE, ELECTIVA and
    ''' ELECTIVA_PROFESIONAL it appends, in parentheses, the preinscribed subject name found by
    ''' revalidation key; other types show only the subject name. When the topics contain "Alta de
    ''' Materia" or "Cambio de Grupo", the inscribed group's professor, group and schedule are also
    ''' added. That phrase test is case-sensitive.
    ''' </summary>
    Private Function ValidaMateriaAnterior(ByVal objItem As DataRow, ByVal DTPreinscripciones As DataTable, ByVal asuntos As String, ByVal DTInscripciones As DataTable) As String
        Dim strMateriaAnterior As String = ""
        ' The negated AND of two inequalities is true when the type equals ELECTIVA_LIBRE or
        ' ELECTIVA. OrElse adds ELECTIVA_PROFESIONAL. The stored type is a string column and is
        ' converted to Int16 for each comparison.
        If Not (CType(objItem("clave_tipo_materia"), Int16) <> TIPOS_MATERIAS.ELECTIVA_LIBRE AndAlso CType(objItem("clave_tipo_materia"), Int16) <> TIPOS_MATERIAS.ELECTIVA) OrElse CType(objItem("clave_tipo_materia"), Int16) = TIPOS_MATERIAS.ELECTIVA_PROFESIONAL Then
            strMateriaAnterior = objItem("materia") & "<br> (" & RegresaMateriaAnteriorPreinscrita(objItem("clave_materia"), DTPreinscripciones) & ") <br>"
        Else
            strMateriaAnterior = objItem("materia")
        End If

        If asuntos.Contains("Alta de Materia") OrElse asuntos.Contains("Cambio de Grupo") Then
            strMateriaAnterior &= "<br>" & vbCrLf & vbCrLf & "( " & RegresaHorarioAnterior(objItem("clave_materia"), DTInscripciones) & " ) <br>"
        End If

        Return strMateriaAnterior
    End Function

    ''' <summary>
    ''' Collects the professor and group from the first inscription row matching the subject, plus
    ''' one schedule line per distinct days-and-hours combination. For example, dias "135" with
    ''' hours "7.00" and "9.00" yields "Lunes, Miercoles, Viernes de &lt;br&gt;7:00 - 9:00". With no
    ''' matching row it still returns the two &lt;br&gt; separators around empty text. With a
    ''' Nothing or empty table it returns "".
    ''' </summary>
    Private Function RegresaHorarioAnterior(ByVal clave_materia As String, ByVal dtGrupos As DataTable) As String
        If dtGrupos IsNot Nothing AndAlso dtGrupos.Rows.Count > 0 Then
            Dim hubo As Boolean = False
            Dim strProfesor As String = ""
            Dim strGrupo As String = ""
            Dim strHora As String = ""
            Dim strHorario As String = ""
            Dim cadenaDias As String = ""
            For i As Int16 = 0 To (dtGrupos.Rows.Count - 1)
                If clave_materia = dtGrupos.Rows(i)("clave_materia") Then
                    If hubo = False Then
                        strProfesor = "profesor: <br>" & dtGrupos.Rows(i)("profesor")
                        strGrupo = "grupo: " & dtGrupos.Rows(i)("clave_grupo")
                        hubo = True
                    End If

                    strHora = (CType(dtGrupos.Rows(i)("hora_inicio"), String)).Replace(".", ":") & " - " & CType(dtGrupos.Rows(i)("hora_final"), String).Replace(".", ":")

                    ' RegresaDias appends to cadenaDias, so it is cleared after each matching row.
                    ' Otherwise one row's day names would be carried into the next.
                    RegresaDias(dtGrupos.Rows(i)("dias"), cadenaDias)


                    If strHorario = "" Then
                        strHorario = "Horario: <br>" & vbCrLf & cadenaDias & " de <br>" & strHora
                    Else
                        ' The duplicate check is a substring test on the whole accumulated
                        ' schedule. A line identical to one already present is dropped.
                        If strHorario.Contains(cadenaDias & " de <br>" & strHora) = False Then
                            strHorario &= vbCrLf & cadenaDias & " de <br>" & strHora
                        End If
                    End If
                    cadenaDias = ""
                    strHora = ""
                End If
            Next

            Return strProfesor & "<br>" & vbCrLf & strGrupo & "<br>" & vbCrLf & strHorario
        Else
            Return ""
        End If


    End Function

    ''' <summary>
    ''' Turns a string of digit codes into comma-separated day names, 1 for Lunes through 6 for
    ''' Sabado. It appends to cadenaDias rather than replacing it, so callers must pass an empty
    ''' string for a fresh result. A character outside 1–6 adds an empty name, still with its
    ''' separator, so "17" gives "Lunes, ".
    ''' </summary>
    Private Sub RegresaDias(ByVal dias As String, ByRef cadenaDias As String)
        Dim strDia As String = ""

        For i As Int16 = 0 To (dias.Length - 1)
            strDia = ""

            Select Case dias(i)
                Case "1"c
                    strDia = "Lunes"
                Case "2"c
                    strDia = "Martes"
                Case "3"c
                    strDia = "Miercoles"
                Case "4"c
                    strDia = "Jueves"
                Case "5"c
                    strDia = "Viernes"
                Case "6"c
                    strDia = "Sabado"
            End Select

            If cadenaDias <> "" Then
                cadenaDias &= ", " & strDia
            Else
                cadenaDias &= strDia
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns nombre1 of the first preinscription row whose revalidation key matches the subject,
    ''' or "" when none matches or the table is Nothing or empty.
    ''' </summary>
    Private Function RegresaMateriaAnteriorPreinscrita(ByVal clave_materia As String, ByVal DTPreinscripciones As DataTable) As String
        If DTPreinscripciones IsNot Nothing AndAlso DTPreinscripciones.Rows.Count > 0 Then
            For i As Int16 = 0 To (DTPreinscripciones.Rows.Count - 1)
                If clave_materia = DTPreinscripciones.Rows(i)("clave_materia_revalidacion_normal") Then
                    Return DTPreinscripciones.Rows(i)("nombre1")
                End If
            Next
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Maps the POS value stored in usado to the label shown. CANCELAR gives RECHAZADA and ACEPTAR
    ''' gives ACEPTADA. MARCAR, or any other value, gives SIN REVISAR.
    ''' </summary>
    Private Function ValidaEstatus(ByVal objItem As DataRow) As String
        If objItem("usado") = POS.CANCELAR Then
            Return "RECHAZADA"
        ElseIf objItem("usado") = POS.ACEPTAR Then
            Return "ACEPTADA"
        End If
        Return "SIN REVISAR"
    End Function

    ''' <summary>
    ''' Shows the new group details only for topics containing "Alta de Materia" or "Cambio de
    ''' Grupo", and "*No aplica" otherwise. ToString turns an unset datos_extras (DBNull) into an
    ''' empty cell instead of throwing.
    ''' </summary>
    Private Function ValidaDatosNuevoGrupo(ByVal objItem As DataRow) As String
        If objItem("asuntos").Contains("Alta de Materia") OrElse objItem("asuntos").Contains("Cambio de Grupo") Then
            If objItem("asuntos").Contains("Cambio de Grupo") Then

            End If
            Return objItem("datos_extras").ToString
        End If
        Return "*No aplica"
    End Function

    ''' <summary>
    ''' Defines the twelve working columns in the same order as the grid columns added in
    ''' GeneraDatos. Only clave_materia and materia reject nulls, so every inserted row must set
    ''' those two. usado is Int16 to hold POS values. clave_tipo_materia is a string and receives an
    ''' Int16 that is converted on assignment.
    ''' </summary>
    Private Function Crea_Columnas_DataTablexCodigo_SolicitudAutorizaciones() As DataTable
        Dim nuevo_DT As DataTable = New DataTable("Datos")
        Dim columna As DataColumn = Nothing

        'Crea columna 1
        columna = New DataColumn("clave_materia")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = False
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 2
        columna = New DataColumn("materia")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = False
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 3
        columna = New DataColumn("datos_extras")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 4
        columna = New DataColumn("observaciones")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)


        'Crea columna 5
        columna = New DataColumn("motivos")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 6
        columna = New DataColumn("asuntos")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 7
        columna = New DataColumn("revalidada")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 8
        columna = New DataColumn("nota")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 9
        columna = New DataColumn("id")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)


        'Crea columna 10
        columna = New DataColumn("usado")
        columna.DataType = Type.GetType("System.Int16")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        'Crea columna 11
        columna = New DataColumn("saturado")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)


        'Crea columna 12
        columna = New DataColumn("clave_tipo_materia")
        columna.DataType = Type.GetType("System.String")
        columna.AllowDBNull = True
        columna.ReadOnly = False
        nuevo_DT.Columns.Add(columna)

        Return nuevo_DT
    End Function

    ''' <summary>
    ''' Styles the grid columns by name. Only clave_materia and materia are visible and the rest are
    ''' hidden. No column is sortable. All twelve columns must already exist, or the name lookup
    ''' returns Nothing and the property access throws.
    ''' </summary>
    Private Sub Prepara_Columnas_DataGridView(ByVal para_pruebas As Boolean, ByRef dgvSolicitudes As DataGridView)
        dgvSolicitudes.Columns("clave_materia").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("clave_materia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("clave_materia").HeaderText = "Clave de Materia"
        dgvSolicitudes.Columns("clave_materia").Visible = True
        dgvSolicitudes.Columns("clave_materia").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("clave_materia").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

        dgvSolicitudes.Columns("materia").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("materia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("materia").HeaderText = "Materia"
        dgvSolicitudes.Columns("materia").Visible = True
        dgvSolicitudes.Columns("materia").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("materia").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgvSolicitudes.Columns("materia").DefaultCellStyle.Padding = New Padding(20, 0, 0, 0)

        dgvSolicitudes.Columns("datos_extras").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("datos_extras").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("datos_extras").HeaderText = "Datos"
        dgvSolicitudes.Columns("datos_extras").Visible = False
        dgvSolicitudes.Columns("datos_extras").SortMode = DataGridViewColumnSortMode.NotSortable


        dgvSolicitudes.Columns("observaciones").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("observaciones").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("observaciones").HeaderText = "Observaciones"
        dgvSolicitudes.Columns("observaciones").Visible = False
        dgvSolicitudes.Columns("observaciones").SortMode = DataGridViewColumnSortMode.NotSortable

        dgvSolicitudes.Columns("motivos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("motivos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("motivos").HeaderText = "motivos"
        dgvSolicitudes.Columns("motivos").Visible = False
        dgvSolicitudes.Columns("motivos").SortMode = DataGridViewColumnSortMode.NotSortable

        dgvSolicitudes.Columns("asuntos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("asuntos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("asuntos").HeaderText = "asuntos"
        dgvSolicitudes.Columns("asuntos").Visible = False
        dgvSolicitudes.Columns("asuntos").SortMode = DataGridViewColumnSortMode.NotSortable

        dgvSolicitudes.Columns("revalidada").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("revalidada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("revalidada").HeaderText = "Clave de Materia"
        dgvSolicitudes.Columns("revalidada").Visible = False
        dgvSolicitudes.Columns("revalidada").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("revalidada").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

        dgvSolicitudes.Columns("nota").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("nota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("nota").HeaderText = "Nota"
        dgvSolicitudes.Columns("nota").Visible = False
        dgvSolicitudes.Columns("nota").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("nota").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

        dgvSolicitudes.Columns("id").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("id").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("id").HeaderText = "id"
        dgvSolicitudes.Columns("id").Visible = False
        dgvSolicitudes.Columns("id").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("id").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

        dgvSolicitudes.Columns("usado").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("usado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("usado").HeaderText = "usado"
        dgvSolicitudes.Columns("usado").Visible = False
        dgvSolicitudes.Columns("usado").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("usado").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

        dgvSolicitudes.Columns("saturado").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("saturado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("saturado").HeaderText = "saturado"
        dgvSolicitudes.Columns("saturado").Visible = False
        dgvSolicitudes.Columns("saturado").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("saturado").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

        dgvSolicitudes.Columns("clave_tipo_materia").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSolicitudes.Columns("clave_tipo_materia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvSolicitudes.Columns("clave_tipo_materia").HeaderText = "clave_tipo_materia"
        dgvSolicitudes.Columns("clave_tipo_materia").Visible = False
        dgvSolicitudes.Columns("clave_tipo_materia").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvSolicitudes.Columns("clave_tipo_materia").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
    End Sub

    ''' <summary>
    ''' Scans every row of the request table, not just neighbouring ones, for rows with the same
    ''' subject key. It merges their motive and topic texts with ", &lt;br&gt;" and skips a text
    ''' already contained in the list. For example, "A" then "B" then "A" gives "A, &lt;br&gt;B".
    ''' Results append to the ByRef arguments, so callers reset them first.
    ''' </summary>
    Private Sub Regresa_Motivos_Asuntos(ByVal renglonSolicitud As DataRow, ByVal DT As DataTable, ByRef motivos As String, ByRef asuntos As String)
        For i As Int16 = 0 To (DT.Rows.Count - 1)
            If renglonSolicitud("clave_materia_plan") = DT.Rows(i)("clave_materia_plan") Then
                If motivos = "" Then
                    motivos = CType(DT.Rows(i)("motivo"), String)
                Else
                    If motivos.Contains(DT.Rows(i)("motivo")) = False Then
                        motivos &= ", <br>" & DT.Rows(i)("motivo")
                    End If
                End If
                If asuntos = "" Then
                    asuntos = CType(DT.Rows(i)("asunto"), String)
                Else
                    If asuntos.Contains(DT.Rows(i)("asunto")) = False Then
                        asuntos &= ", <br>" & DT.Rows(i)("asunto")
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one working row from a request row. It sets the revalidation text, the new group's
    ''' schedule from the group rows sharing id_autorizacion, the merged motives and topics, and a
    ''' status derived from the rejection justification and authorization date. The row is added to
    ''' DT_gridview at the end, so an exception part way leaves the table unchanged.
    ''' </summary>
    Private Sub Inserta_Renglones_DataTablexCodigo_CorreoSolicitudAutorizacion(ByVal renglonSolicitud As DataRow, ByRef DT_gridview As DataTable, _
                                                                               ByVal dtGrupos As DataTable, ByVal motivos As String, _
                                                                               ByVal asuntos As String, _
                                                                               ByVal id_autorizacion As Int32, _
                                                                               ByVal clave_tipo_materia As Int16)

        Dim dr_gridview As DataRow = Nothing

        dr_gridview = DT_gridview.NewRow
        dr_gridview(0) = 0
        dr_gridview("clave_materia") = renglonSolicitud("clave_materia_plan")
        dr_gridview("materia") = renglonSolicitud("materia")

        ' id_tipo_electiva 1 always shows "rev. " plus the requested subject. 0 shows it only when
        ' the requested name differs from the current one (compared without case), otherwise "*No
        ' aplica". Any other value shows the elective name in upper case.
        If renglonSolicitud("id_tipo_electiva") = 1 Then
            dr_gridview("revalidada") = "rev. " & renglonSolicitud("materia_solicitud")
        ElseIf renglonSolicitud("id_tipo_electiva") = 0 Then
            If renglonSolicitud("materia") <> renglonSolicitud("materia_solicitud") Then
                dr_gridview("revalidada") = "rev. " & renglonSolicitud("materia_solicitud")
            Else
                dr_gridview("revalidada") = "*No aplica"
            End If
        Else
            dr_gridview("revalidada") = renglonSolicitud("electiva").ToString.ToUpper
        End If

        ' When there are no group rows, datos_extras stays DBNull, which the column allows.
        If dtGrupos IsNot Nothing Then
            Dim strProfesor As String = ""
            Dim strGrupo As String = ""
            Dim strHora As String = ""
            Dim strDias As String = ""
            Dim strHorario As String = ""
            Dim hubo As Boolean = False
            For i As Int16 = 0 To (dtGrupos.Rows.Count - 1)
                If id_autorizacion = dtGrupos.Rows(i)("id_autorizacion") Then
                    If hubo = False Then
                        strProfesor = "profesor: <br> " & dtGrupos.Rows(i)("profesor")
                        strGrupo = "grupo: " & dtGrupos.Rows(i)("clave_grupo")
                        hubo = True
                    End If

                    ' Hours come as text with a dot, for example "13.30" becomes "13:30". Unlike
                    ' RegresaHorarioAnterior, days and hours here are joined by " de " without a
                    ' line break.
                    strHora = CType(dtGrupos.Rows(i)("hora_inicio"), String).Replace(".", ":") & " - " & (CType(dtGrupos.Rows(i)("hora_final"), String)).Replace(".", ":")

                    RegresaDias(dtGrupos.Rows(i)("dias"), strDias)

                    If strHorario = "" Then
                        strHorario = "Horario: <br>" & vbCrLf & strDias & " de " & strHora
                    Else
                        If strHorario.Contains(strDias & " de " & strHora) = False Then
                            strHorario &= "<br>" & vbCrLf & strDias & " de " & strHora
                        End If
                    End If
                End If
                ' Cleared on every row, matching or not, because RegresaDias appends to strDias.
                strDias = ""
                strHora = ""
            Next

            dr_gridview("datos_extras") = strProfesor & "<br>" & vbCrLf & strGrupo & "<br>" & vbCrLf & strHorario

        End If

        dr_gridview("observaciones") = renglonSolicitud("observaciones")
        dr_gridview("asuntos") = asuntos
        dr_gridview("motivos") = motivos

        dr_gridview("nota") = ""
        dr_gridview("id") = renglonSolicitud("id_autorizacion")
        dr_gridview("saturado") = renglonSolicitud("grupo_saturado")
        ' A non-blank justification together with an authorization date means rejected, and the
        ' justification is copied into nota.
        If Not (renglonSolicitud("justificacion_rechazo") Is DBNull.Value) AndAlso renglonSolicitud("justificacion_rechazo").ToString.Trim <> "" AndAlso Not (renglonSolicitud("fecha_autorizacion") Is DBNull.Value) Then
            dr_gridview("usado") = POS.CANCELAR
            dr_gridview("nota") = renglonSolicitud("justificacion_rechazo")
        ElseIf ((Not (renglonSolicitud("justificacion_rechazo") Is DBNull.Value)) OrElse renglonSolicitud("justificacion_rechazo").ToString.Trim = "") AndAlso Not (renglonSolicitud("fecha_autorizacion") Is DBNull.Value) Then
            dr_gridview("usado") = POS.ACEPTAR
        Else
            dr_gridview("usado") = POS.MARCAR
        End If

        dr_gridview("clave_tipo_materia") = clave_tipo_materia



        DT_gridview.Rows.Add(dr_gridview)

    End Sub

    ''' <summary>
    ''' Returns clave_tipo of the first row matching the subject key, comparing the cell loosely
    ''' against the integer. It falls back to 1 when the table is Nothing, empty or has no match, so
    ''' a missing type never throws here.
    ''' </summary>
    Private Function RegresaClaveTipo(ByVal DT As DataTable, ByVal clave_materia As Integer) As Int16
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
            For i As Int16 = 0 To (DT.Rows.Count - 1)
                If DT.Rows(i)("clave_materia") = clave_materia Then
                    Return CType(DT.Rows(i)("clave_tipo"), Int16)
                End If
            Next
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Numbered positions and states. The usado column stores MARCAR, ACEPTAR or CANCELAR, which
    ''' ValidaEstatus turns into SIN REVISAR, ACEPTADA or RECHAZADA.
    ''' </summary>
    Public Enum POS As Integer
        INDEFINIDO = -1
        MARCAR = 0
        CLAVE_MATERIA = 1
        MATERIAS = 2
        DATOS_EXTRAS = 3
        OBSERVACIONES = 4
        MOTIVOS = 5
        ASUNTOS = 6
        REVALIDADA = 7
        NOTA = 8
        ID = 9
        USADO = 10
        SATURADA = 11
        ACEPTAR = 12
        CANCELAR = 13
    End Enum

End Class
