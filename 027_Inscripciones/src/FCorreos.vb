' Shows a modal form that lists the conditioned subjects of a student's pre-enrollment, builds an
' HTML notice from them, sends it by email, and records or deletes the send through SqlClient
' stored procedures. The caller builds the form and then calls one of two methods. MuestraDlg
' queries the condition types, builds lEnvioCorreo, checks earlier sends, fills the grid and calls
' ShowDialog. ValidarEstadoEnvioCorreo makes the same checks without showing anything. The private
' [error] field carries both error messages and the sentinel "Continua", and FCorreos_Load and
' bEnviar_Click branch on it, while objEstado tells the caller how the form ended. Option Compare
' Text makes string comparisons with = and <> in this class case-insensitive.
Option Compare Text
''' <summary>
''' One instance serves one student's notice. Both constructors store the shared connection and
''' helper, and each query method opens and closes that connection itself. Calling Open on a
''' SqlConnection that is already open throws, and the query methods catch that and turn it into
''' their exception messages.
''' </summary>
Public Class FCorreos

#Region "Enumeradores y Estructuras"
    'Enumerador para saber el estado de la forma
    Public Enum ESTADO
        ''' <summary>
        ''' ERROR is 0, the default value of the enum type. Both constructors start objEstado at
        ''' CERRO, and CERRO is the only state on which FCorreos_Closed sets the authorizations back
        ''' to unused.
        ''' </summary>
        [ERROR] = 0
        CERRO = 1
        ENVIO = 2
    End Enum
    'Estructura para guardar la materia y su condicion pertenecientes a investigacion (TE)
    Public Structure CLAVEXMATERIA
        ''' <summary>
        ''' One subject line of the notice. claveMateriaRev and materiaRev hold a second subject
        ''' that ConstruyeHTML shows in parentheses after materia, unless materiaRev is empty or
        ''' "0". An id_inscripcionxConsejoTecnico of 0 keeps the subject out of the id list sent to
        ''' the database.
        ''' </summary>
        Public claveMateria As String
        Public materia As String
        Public id_inscripcionxConsejoTecnico As Long
        Public claveMateriaRev As String
        Public materiaRev As String
        ''' <summary>
        ''' Copies all five values as given, with no check or default, so Nothing strings stay
        ''' Nothing.
        ''' </summary>
        Sub New(ByVal claveMateria As String, ByVal materia As String, ByVal id_inscripcionxConsejoTecnico As Long, ByVal claveMateriaRev As String, ByVal materiaRev As String)
            Me.claveMateria = claveMateria
            Me.materia = materia
            Me.id_inscripcionxConsejoTecnico = id_inscripcionxConsejoTecnico
            Me.claveMateriaRev = claveMateriaRev
            Me.materiaRev = materiaRev
        End Sub
        Public Function RegresaMateria() As String
            Return materia
        End Function
        Public Function RegresaMateriaRev() As String
            Return materiaRev
        End Function
        ''' <summary>
        ''' Replaces both revision fields in one call, so the key and the name are always set
        ''' together. Because CLAVEXMATERIA is a Structure, the call changes only the instance it is
        ''' made on.
        ''' </summary>
        Public Sub Asigna_MateriaRev(ByVal claveMateriaRev As String, ByVal materiaRev As String)
            Me.claveMateriaRev = claveMateriaRev
            Me.materiaRev = materiaRev
        End Sub
    End Structure
    'Estructura principal que contiene valores necesarios pertenecientes al envio del correo
    Public Structure ENVIO_CORREO
        ''' <summary>
        ''' Items are boxed CLAVEXMATERIA values. The constructor adds the first one and
        ''' AgregalClaveXMateria appends the rest, and all items of one ENVIO_CORREO share
        ''' tipoCondicion and condicion.
        ''' </summary>
        Public lClaveXMateria As ArrayList 'Lista de estructuras CLAVEXMATERIA que contiene las materias condicionadas por TE
        Public tipoCondicion As Short 'Tipo de condicion ( primera, segunda o tercera vez,  ordinaria condicionada o extraordinaria)
        Public condicion As String 'Cadena con la condicion por materia (Primera, segunda o tercera vez) este se construye, en building de query validar_materia_tresopcionales
        ''' <summary>
        ''' After construction the items are CLAVEXMATERIA values built from the keys passed in, not
        ''' the raw key strings. ConstruyeHTML reads their materia and HayMasDeUnaMateriaCondicional
        ''' reads their claveMateria.
        ''' </summary>
        Public lCondicionales As ArrayList 'Lista de cadenas que contiene las materias Condicionales 
        ''' <summary>
        ''' Both dates start as empty strings and change only through AsignaFechas. The grid does
        ''' not read them; it takes its dates from the database table instead.
        ''' </summary>
        Public fechaEnvio As String
        Public fechaRespuesta As String

        ''' <summary>
        ''' lCondicionales must not be Nothing, because its Count is read. Each key becomes a
        ''' CLAVEXMATERIA whose name comes from OBJ_COMPARTIDA.Busca_Nombre_Materia2 over
        ''' list_materias, with id 0 and the same revision key and name as the main subject.
        ''' Example: keys ("A1", "B2") give two entries with id 0.
        ''' Genera_lid_inscripcionxConsejoTecnico reads only lClaveXMateria, so it never sees them.
        ''' </summary>
        Sub New(ByVal claveMateria As String, ByVal materia As String, ByVal tipoCondicion As Short, ByVal condicion As String, ByVal lCondicionales As ArrayList, ByVal id_inscripcionxConsejoTecnico As Long, ByVal OBJ_COMPARTIDA As Compartida.ForAll, ByVal list_materias As ArrayList, ByVal claveMateriaRev As String, ByVal materiaRev As String)
            lClaveXMateria = New ArrayList
            lClaveXMateria.Add(New CLAVEXMATERIA(claveMateria, materia, id_inscripcionxConsejoTecnico, claveMateriaRev, materiaRev))
            Me.tipoCondicion = tipoCondicion
            Me.condicion = condicion
            Me.lCondicionales = New ArrayList
            If lCondicionales.Count > 0 Then
                For i As Short = 0 To lCondicionales.Count - 1
                    Me.lCondicionales.Add(New CLAVEXMATERIA(lCondicionales.Item(i), OBJ_COMPARTIDA.Busca_Nombre_Materia2(lCondicionales.Item(i), list_materias), 0, claveMateriaRev, materiaRev))
                Next
            End If
            Me.fechaEnvio = ""
            Me.fechaRespuesta = ""
        End Sub
        Public Function RegresalClavexMateria() As ArrayList
            Return lClaveXMateria
        End Function
        Public Function RegresalCondicionales() As ArrayList
            Return lCondicionales
        End Function
        Public Function RegresaCondicion() As String
            Return condicion
        End Function
        ''' <summary>
        ''' Adds another subject under the same condition. MuestraDatosDataGridView then gives the
        ''' entry one grid row per subject, and ConstruyeHTML gives it one table row per subject.
        ''' </summary>
        Public Sub AgregalClaveXMateria(ByVal claveMateria As String, ByVal materia As String, ByVal id_inscripcionxConsejoTecnico As Long, ByVal claveMateriaRev As String, ByVal materiaRev As String)
            lClaveXMateria.Add(New CLAVEXMATERIA(claveMateria, materia, id_inscripcionxConsejoTecnico, claveMateriaRev, materiaRev))
        End Sub
        ''' <summary>
        ''' Sets both dates in one call. The values are stored as strings with no parsing or format
        ''' check.
        ''' </summary>
        Public Sub AsignaFechas(ByVal fechaEnvio As String, ByVal fechaRespuesta As String)
            Me.fechaEnvio = fechaEnvio
            Me.fechaRespuesta = fechaRespuesta
        End Sub
        Public Function RegresaFechaEnvio() As String
            Return fechaEnvio
        End Function
        Public Function RegresaFechaRespuesta() As String
            Return fechaRespuesta
        End Function
        Public Function RegresaTipoCondicion() As Short
            Return tipoCondicion
        End Function
    End Structure
#End Region

#Region "Constantes"
    '1a parte del mensaje del correo
    Private Const INFORMACION As String = "Se le comunica que tiene PREINSCRITAS las siguientes materias condicionadas:"
    Private Const INFORMACION2 As String = "Es necesario que apruebe la(s) materia(as):"
    Private Const INFORMACION3 As String = "Materias PREINSCRITAS condicionadas"
    'Parte II del mensaje del correo (Es restringido si tiene perteneciente a OPCIONES)
    Private Const INFORMACION_3RA_VEZ1 = "Se le hace saber, que por "
    Private Const UNICA_OCASION = "ÚNICA OCASIÓN"
    Private Const INFORMACION_3RA_VEZ2 = ", se le Autorizará" & vbCrLf & vbCrLf & "inscribirla por"
    Private Const TERCERA_VEZ = " 3RA. VEZ"
    Private Const INFORMACION_3RA_VEZ3 = ", comprometiéndose a acreditarla, " & vbCrLf & vbCrLf & "ya que, de no ser así, usted causará"
    Private Const BAJA_DEFINITIVA = " BAJA DEFINITIVA "
    Private Const INFORMACION_3RA_VEZ4 = "de " & vbCrLf & vbCrLf & "esta Facultad."

#End Region


#Region "Variables Globales"
    ''' <summary>
    ''' Doubles as a state flag. Existe_EnvioCorreoCondicional_BD writes "Continua" when no send is
    ''' recorded, and only in that case does FCorreos_Load build the preview and bEnviar_Click send.
    ''' Any other non-empty text is either shown to the user or makes the form close.
    ''' </summary>
    Private [error] As String = "" 'Variable global que contiene el valor de error
    Private sqlconexion As SqlClient.SqlConnection 'Objeto para la conexion
    Private OBJ_COMPARTIDA As Compartida.ForAll
    ''' <summary>
    ''' Only the second constructor fills these. With the first constructor they stay Nothing, and
    ''' the &amp; concatenations in ConstruyeHTML treat them as empty text.
    ''' </summary>
    Private alumno, link, textoLink As String 'Variables que guardan los valores para armar el HTML
    ''' <summary>
    ''' Built by Genera_lEnvioCorreo in Envia_CorreoCondicional or Valida_CorreoCondicional, then
    ''' read by the grid and HTML builders.
    ''' </summary>
    Private lEnvioCorreo As ArrayList 'Lista de envios realizados de manera condicional
    ''' <summary>
    ''' Holds the caller's ArrayList object itself, not a copy of the list.
    ''' </summary>
    Private lInscripcionxConsejo As ArrayList 'Lista de autorizaciones dadas por TE
    Private list_materias As ArrayList 'Lista de materias del plan de estudios de la carrera
    ''' <summary>
    ''' Second result set of Existe_EnvioCorreoCondicional. RegresaFechas matches its rows by
    ''' materia, Verificar_ClaveValida by column 0 and bEliminar_Click by column 18, and the whole
    ''' table is passed as the id table to Inserta_EnvioCorreoCondicional_BD. It is Nothing when the
    ''' check failed.
    ''' </summary>
    Private dtCorreo As DataTable 'Datatable para la validacionde envio de correo, Existe en la BD o no
    ''' <summary>
    ''' cuerpo is the full message, link button and footer included, and it is what gets sent.
    ''' correoBD is the same HTML cut off before the button, and it is what gets stored and
    ''' previewed.
    ''' </summary>
    Private cuerpo As String = "" 'Variable para guardar el cuerpo HTML
    Private correoBD As String = "" 'Guarda cuerpo del correo
    ''' <summary>
    ''' Public so the caller can read how the form ended once MuestraDlg returns.
    ''' </summary>
    Public objEstado As ESTADO ' Variable para saber el estado si es error, si cerro o si envio el correo
    Private list_mat_preinscritas As ArrayList
    ''' <summary>
    ''' Checked with Contains against a single group literal. The result decides whether the address
    ''' box is editable and whether bEliminar appears.
    ''' </summary>
    Private grupo As String
#End Region

#Region "Constructores"

    ' Constructor que recibe la coexion y mostrar el mapa curricular
    ' Ya que se manipula 
    Public Sub New(ByVal SqlConnection As SqlClient.SqlConnection, ByVal OBJ_COMPARTIDA As Compartida.ForAll, ByVal list_materias As ArrayList, ByVal list_mat_preinscritas As ArrayList, ByVal grupo As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        sqlconexion = SqlConnection
        Me.OBJ_COMPARTIDA = OBJ_COMPARTIDA
        Me.list_materias = list_materias
        ' Starts as CERRO, so a form closed without any decision counts as closed and the Closed
        ' handler marks the authorizations unused again.
        objEstado = ESTADO.CERRO
        Me.list_mat_preinscritas = list_mat_preinscritas
        Me.grupo = grupo
    End Sub

    ' Constructor que recibe la coexion, y los datos necesario para construir el correo
    ' Ya que solo se muestra el correo creado
    Public Sub New(ByVal correo As String, ByVal SqlConnection As SqlClient.SqlConnection, ByVal OBJ_COMPARTIDA As Compartida.ForAll, ByVal alumno As String, ByVal link As String, ByVal textoLink As String, ByVal list_materias As ArrayList, ByVal list_mat_preinscritas As ArrayList, ByVal grupo As String)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        sqlconexion = SqlConnection
        Me.OBJ_COMPARTIDA = OBJ_COMPARTIDA
        Me.alumno = alumno
        Me.link = link
        Me.textoLink = textoLink
        Me.list_materias = list_materias
        objEstado = ESTADO.CERRO
        Me.list_mat_preinscritas = list_mat_preinscritas
        ' The recipient address comes from the caller. Only when grupo contains the group literal
        ' can the user edit it; otherwise the box is disabled.
        tb_correo_envio.Text = correo
        If Not grupo.Contains("supervisoresescolarvisual") Then
            tb_correo_envio.Enabled = False
        End If
        Me.grupo = grupo
    End Sub

#End Region

#Region "Procedimientos principales"

    ' Procedimiento que se llama para poder ver datos capturados por el usuario 
    Public Sub MuestraDlg(ByRef [error] As String, ByRef lInscripcionxConsejo As ArrayList)
        ' The list must be stored first, because Envia_CorreoCondicional and the form's handlers
        ' read Me.lInscripcionxConsejo. The call blocks inside ShowDialog until the form closes,
        ' and then the final message goes back through the ByRef parameter. Any non-empty text,
        ' "Continua" included, leads to Me.Close.
        Me.lInscripcionxConsejo = lInscripcionxConsejo
        Envia_CorreoCondicional()
        [error] = Me.error
        lInscripcionxConsejo = Me.lInscripcionxConsejo
        If Not Me.error = "" Then
            Me.Close()
        End If
        ' Hides the waiting label that bEnviar_Click may have left visible.
        MostrarMensajeCorreoEnviando(False)
    End Sub

    ' Procedimiento para mostrar datos en el grid 
    Private Sub MuestraDatosDataGridView(ByVal lEnvioCorreo As ArrayList, ByRef dgvCorreos As DataGridView, ByVal dtCorreo As DataTable)
        ' Builds one grid row per subject of each entry, then shades entries light cyan by index.
        ' The row array holds subject, condition, send date and reply date, in that column order.
        Dim fechaEnvio, fechaRespuesta As String

        If lEnvioCorreo.Count > 0 Then 'Ya que siempre debe haber una condicion y una materia que lo condicione
            Dim obj As ENVIO_CORREO
            Dim lInicioFin As ArrayList = New ArrayList
            Dim objMostrar As CLAVEXMATERIA
            fechaEnvio = ""
            fechaRespuesta = ""
            For i As Short = 0 To lEnvioCorreo.Count - 1
                obj = lEnvioCorreo.Item(i)
                'Agrega las materias condicionadas a cada participante (puede ser uno o varios)
                For j As Short = 0 To obj.RegresalClavexMateria.Count - 1
                    objMostrar = obj.RegresalClavexMateria.Item(j)
                    ' Dates are looked up by subject name, so two entries with the same materia
                    ' both show the dates of the first matching database row.
                    RegresaFechas(objMostrar.RegresaMateria, dtCorreo, fechaEnvio, fechaRespuesta)
                    dgvCorreos.Rows.Add(New Object() {CType(obj.RegresalClavexMateria.Item(j), CLAVEXMATERIA).RegresaMateria, obj.RegresaCondicion, fechaEnvio, fechaRespuesta})
                Next
                ' Called only when an entry has several subjects, for columns 1 to 3, passing the
                ' entry index i and the subject count. Column 0 is left alone because each row
                ' keeps its own subject.
                If obj.RegresalClavexMateria.Count > 1 Then
                    Ajusta_Columnas_Renglones_DataGriView(dgvCorreos, i, 1, obj.RegresalClavexMateria.Count)
                    Ajusta_Columnas_Renglones_DataGriView(dgvCorreos, i, 2, obj.RegresalClavexMateria.Count)
                    Ajusta_Columnas_Renglones_DataGriView(dgvCorreos, i, 3, obj.RegresalClavexMateria.Count)
                End If


                'Guarda la posicion y cuantas veces aparece el participante (el valor de i si son piares o nones)
                lInicioFin.Add(New Point(i, obj.RegresalClavexMateria.Count))
            Next i
            'Pone en color blanco todas las columnas (por que algunos toommaron uno de los colores)
            For i As Short = 0 To dgvCorreos.Rows.Count - 1
                ' Resets every row first, so shading from an earlier fill does not stay on the
                ' grid.
                dgvCorreos.Rows(i).DefaultCellStyle.BackColor = Color.White
            Next
            ' Todos los renglones de un mismo participante que estan entre [x,y] se pintara de nada
            For i As Short = 0 To dgvCorreos.Rows.Count - 1
                ' When a row index is even and equals some entry's X, that entry's Y rows from
                ' that index are colored. Example: counts 1,1,1 give rows 0,1,2 and X values
                ' 0,1,2, so rows 0 and 2 turn cyan and row 1 stays white. Counts 2,1 give X values
                ' 0 and 1: row 0 matches X 0 and colors rows 0 and 1, while row 2 matches nothing
                ' and stays white.
                If i Mod 2 = 0 Then
                    For j As Short = 0 To lInicioFin.Count - 1
                        If i = CType(lInicioFin.Item(j), Point).X Then
                            For k As Short = i To CType(lInicioFin.Item(j), Point).Y + i - 1
                                dgvCorreos.Rows(k).DefaultCellStyle.BackColor = Color.LightCyan
                            Next
                        End If
                    Next
                End If
            Next
        End If

    End Sub


#End Region

#Region "Procedimientos"

    ' Procedimiento para enviar Correos Condicionales
    Private Function Envia_CorreoCondicional() As String
        ' Runs the full check before the dialog opens: read the condition types, build
        ' lEnvioCorreo, turn its ids into a table parameter, look up earlier sends, fill the grid,
        ' then ShowDialog. The outcome is left in [error] and objEstado. The String result is
        ' [error] only when the type query fails, and "" otherwise. Consulta_DTCondicionales_TE
        ' writes its message only on failure, so a non-empty [error] left from before the call
        ' also takes the early return.
        Dim dtCondicionales_TE As DataTable = Consulta_DTCondicionales_TE(sqlconexion, [error]) ' Datatable con tipos de condiciones 
        If Not [error] = "" Then
            Return [error]
        Else
            lEnvioCorreo = Genera_lEnvioCorreo(dtCondicionales_TE, True) 'Genera el arreglo de correos con los tipos de condiciones dado en los Consejos Tecnicos
            If lEnvioCorreo.Count > 0 Then
                Dim lId_inscripcionxConsejoTecnico As ArrayList = Genera_lid_inscripcionxConsejoTecnico(lEnvioCorreo) 'Genera lista de ID_inscripcionxConsejoTecnico
                ' RegresaTablaParam turns the id list into the DataTable that the lookup sends as
                ' a table-valued parameter.
                Dim dtID_InscripcionxConsejoTecnico As DataTable = OBJ_COMPARTIDA.RegresaTablaParam(lId_inscripcionxConsejoTecnico)
                'Verifica si existe informacion sobre el envio del correo, regresando la fecha de envio y la fecha de respuesta
                dtCorreo = Existe_EnvioCorreoCondicional_BD(sqlconexion, dtID_InscripcionxConsejoTecnico, [error], False)
                MuestraDatosDataGridView(lEnvioCorreo, dgvCorreos, dtCorreo) 'Muestra los datos en el grid
                ShowDialog()
            Else
                ' Cierra el formuario si ya no existen lEnvioCorreo y solo existen autorizacionesNo usadas
                If ExistenAutorizacionesNoUsadas(lInscripcionxConsejo) Then
                    objEstado = ESTADO.ERROR
                    [error] = "Ocurrió un Error al intentar enviar el correo."
                Else
                    objEstado = ESTADO.ERROR
                    [error] = "No existen materias validadas para enviar por correo."
                End If
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Sets PUsado to False on each item so the authorizations count as unused again. It is called
    ''' on the error paths, after a successful insert, and from FCorreos_Closed when the state is
    ''' CERRO. An empty list does nothing, and a Nothing list throws on Count.
    ''' </summary>
    Private Sub DesmarcarAutorizacionesUsadas(ByRef lInscripcionxConsejo As ArrayList)
        Dim objInscripcion As Compartida.ForAll.INSCRIPCIONXCONSEJO
        If lInscripcionxConsejo.Count > 0 Then
            For i As Short = 0 To lInscripcionxConsejo.Count - 1
                objInscripcion = CType(lInscripcionxConsejo.Item(i), Compartida.ForAll.INSCRIPCIONXCONSEJO)
                objInscripcion.PUsado = False
            Next
        End If
    End Sub

    'Procedimiento para hacer el alta del correo de materias condicionadas
    Public Function Inserta_EnvioCorreoCondicional_BD(ByVal correo As String, ByVal sqlconexion As SqlClient.SqlConnection, ByVal dtID_InscripcionxConsejoTecnico As DataTable, ByRef msgError As String, ByVal correoHtml As String) As DataTable
        Dim Ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter("Inserta_EnvioCorreoCondicional", sqlconexion)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@correo", SqlDbType.VarChar, 80))
        da.SelectCommand.Parameters.Item("@correo").Value = correo
        ' AddWithValue with a DataTable value makes SqlClient send it as a Structured,
        ' table-valued parameter.
        da.SelectCommand.Parameters.AddWithValue("@id_inscripcionxConsejoTecnico", dtID_InscripcionxConsejoTecnico)
        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@correoHtml", SqlDbType.NText))
        da.SelectCommand.Parameters.Item("@correoHtml").Value = correoHtml
        Try
            ' The connection is opened and closed here rather than left open. If Fill throws, the
            ' check after the Try closes it.
            sqlconexion.Open()
            da.Fill(Ds)
            ' The adapter is disposed and set to Nothing inside the Try. On the success path the
            ' cleanup after the Try therefore skips it, and it disposes the adapter only when an
            ' exception came first.
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            sqlconexion.Close()

            ' The cell is an Object compared with an Integer through late binding. A result with
            ' no rows or no second table throws, and the Catch turns that into the exception
            ' message.
            If Ds.Tables.Item(0).Rows.Item(0).Item(0) = 1 Then
                msgError = ""
                Return Ds.Tables.Item(1)
            ElseIf Ds.Tables.Item(0).Rows.Item(0).Item(0) = -1 Then
                msgError = "Ocurrió un Error, al insertar el correo."
            ElseIf Ds.Tables.Item(0).Rows.Item(0).Item(0) = 2 Then
                msgError = "Ya se encuentra registrado, el envio del correo."
            End If
        Catch ex As Exception
            msgError = "Ocurrió una excepción 1..."
        End Try
        If Not da Is Nothing Then
            da.Dispose()
            da = Nothing
        End If
        If Not Ds Is Nothing Then
            Ds.Dispose()
            Ds = Nothing
        End If
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return Nothing
    End Function

    'Procedimiento para validar si existe el correo de materias condicionadas
    Private Function Existe_EnvioCorreoCondicional_BD(ByVal sqlconexion As SqlClient.SqlConnection, ByVal dtID_InscripcionxConsejoTecnico As DataTable, ByRef msgError As String, ByVal soloValidacion As Boolean) As DataTable
        Dim Ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter("Existe_EnvioCorreoCondicional", sqlconexion)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.AddWithValue("@id_inscripcionxConsejoTecnico", dtID_InscripcionxConsejoTecnico)
        Try
            sqlconexion.Open()
            da.Fill(Ds)
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            sqlconexion.Close()

            If Ds.Tables.Item(0).Rows.Item(0).Item(0) = 1 Then
                msgError = "Continua"
                Return Ds.Tables.Item(1)
            ElseIf Ds.Tables.Item(0).Rows.Item(0).Item(0) = -1 Then
                msgError = "Ocurrió un Error, al insertar el correo."
            ElseIf Ds.Tables.Item(0).Rows.Item(0).Item(0) = 2 Then
                msgError = "Ya se encuentra registrado, el envio del correo."
                ' Only the validation path looks at the reply date. When the first returned row
                ' has fechaHoraRespondido, the message becomes the confirmation text with that
                ' date in short date form. The inner Try keeps the already-registered message if
                ' the row or column is missing.
                If soloValidacion Then
                    Try
                        If Not Ds.Tables.Item(1).Rows.Item(0).Item("fechaHoraRespondido") Is DBNull.Value Then
                            msgError = "Ya se encuentra confirmado el correo de materias condicionadas: " & CDate(Ds.Tables.Item(1).Rows.Item(0).Item("fechaHoraRespondido")).ToShortDateString
                        End If
                    Catch ex As Exception

                    End Try
                End If
                ' Returned even though a send exists, so the grid can show its dates and
                ' bEliminar_Click can read the ids of the recorded send.
                Return Ds.Tables.Item(1)
            End If
        Catch ex As Exception
            msgError = "Ocurrió una excepción 2..."
        End Try
        If Not da Is Nothing Then
            da.Dispose()
            da = Nothing
        End If
        If Not Ds Is Nothing Then
            Ds.Dispose()
            Ds = Nothing
        End If
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Thin wrapper whose properties read and write straight through to Cell and its owning row and
    ''' column. Cell must be set, through the constructor or the property, before any other property
    ''' is used, or the access throws NullReferenceException.
    ''' </summary>
    Public Class CellPresenter
        ''' <summary>
        ''' Browsable(False) hides Cell from property grids, so only the pass-through properties are
        ''' listed.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> Public Property Cell As DataGridViewCell
        ''' <summary>
        ''' Celda de sólo lectura?
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property [ReadOnly]() As Boolean
            Get
                Return Cell.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Cell.ReadOnly = value
            End Set
        End Property

        ''' <summary>
        ''' Valor de la celda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Value() As String
            Get
                ' Cell.Value is an Object converted to String on return. Nothing comes back as
                ' Nothing, and a value VB cannot convert to String throws InvalidCastException.
                Return Cell.Value
            End Get
            Set(ByVal Value As String)
                Cell.Value = Value
            End Set
        End Property

        ''' <summary>
        ''' Indica/asigna si la columna propietaria de la celda está congelada.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ColumnFrozen() As Boolean
            Get
                ' This is the owning column's flag, so setting it affects every cell of that
                ' column, not only this one.
                Return Cell.OwningColumn.Frozen
            End Get
            Set(ByVal Value As Boolean)
                Cell.OwningColumn.Frozen = Value
            End Set
        End Property

        ''' <summary>
        ''' Indica/asigna si la fila propietaria de la celda actual está congelada.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property RowFrozen() As Boolean
            Get
                Return Cell.OwningRow.Frozen
            End Get
            Set(ByVal Value As Boolean)
                Cell.OwningRow.Frozen = Value
            End Set
        End Property

        ''' <summary>
        ''' Indica/asigna el estilo de la celda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property CellStyle() As DataGridViewCellStyle
            Get
                Return Cell.Style
            End Get
            Set(ByVal Value As DataGridViewCellStyle)
                Cell.Style = Value
            End Set
        End Property

        ''' <summary>
        ''' Separación (directamente a la izquierda de la columna propietaria) hasta el centro de la celda actual
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ColumnDividerWidth() As Integer
            Get
                Return Cell.OwningColumn.DividerWidth
            End Get
            Set(ByVal Value As Integer)
                Cell.OwningColumn.DividerWidth = Value
            End Set
        End Property

        ''' <summary>
        ''' Separación (directamente a la derecha de la fila propietaria) hasta el centro de la celda actual
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property RowDividerHeight() As Integer
            Get
                Return Cell.OwningRow.DividerHeight
            End Get
            Set(ByVal Value As Integer)
                Cell.OwningRow.DividerHeight = Value
            End Set
        End Property

        ''' <summary>
        ''' Constructor de la presentación de la celda
        ''' </summary>
        ''' <param name="cell">Celda a usar en la presentación</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal cell As System.Windows.Forms.DataGridViewCell)
            Me.Cell = cell
        End Sub
    End Class

    ''' <summary>
    ''' Same pass-through idea for a whole row. The row is fixed in the constructor and cannot be
    ''' replaced afterwards.
    ''' </summary>
    Public Class RowPresenter
        Private m_Row As System.Windows.Forms.DataGridViewRow

        Public Property Visible() As Boolean
            Get
                Return m_Row.Visible
            End Get

            Set(ByVal Value As Boolean)
                m_Row.Visible = Value
            End Set
        End Property


        Public Property Frozen() As Boolean
            Get
                Return m_Row.Frozen
            End Get

            Set(ByVal Value As Boolean)
                m_Row.Frozen = Value
            End Set
        End Property

        ''' <summary>
        ''' Read-only because a row's position comes from the grid that owns it.
        ''' </summary>
        Public ReadOnly Property Index() As Integer
            Get
                Return m_Row.Index
            End Get
        End Property

        Public Sub New(ByVal row As System.Windows.Forms.DataGridViewRow)
            m_Row = row
        End Sub
    End Class

    'Function que compara 2 objetos de la clase INSCRIPCIONXCONSEJO
    Private Function ComparaObj_INSCRIPCIONXCONSEJO(ByVal objExiste As Compartida.ForAll.INSCRIPCIONXCONSEJO, ByVal objNuevo As Compartida.ForAll.INSCRIPCIONXCONSEJO) As Boolean
        If objExiste.RegresaTipoCondicion = objNuevo.RegresaTipoCondicion Then
            If objExiste.Regresa_lMateriasCondicionales.Count = objNuevo.Regresa_lMateriasCondicionales.Count Then
                Dim cont As Short = 0
                If objExiste.Regresa_lMateriasCondicionales.Count = 0 Then
                    Return True
                End If
                For i As Short = 0 To objExiste.Regresa_lMateriasCondicionales.Count - 1
                    For j As Short = 0 To objNuevo.Regresa_lMateriasCondicionales.Count - 1
                        If objExiste.Regresa_lMateriasCondicionales.Item(i) = objNuevo.Regresa_lMateriasCondicionales.Item(j) Then
                            cont += 1
                            Exit For
                        End If
                    Next
                Next
                If cont = objExiste.Regresa_lMateriasCondicionales.Count Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ' Funcion que regresa una cadena de descripcion del tipo de condicion (recibe el tipo de condicion y el datatable de tipos)
    Private Function BuscaCadenaTipoCondicion(ByVal tipoCondicion As Compartida.ForAll.TIPOSCONDICION, ByVal dtTiposCondicionales As DataTable) As String
        If Not tipoCondicion = Compartida.ForAll.TIPOSCONDICION.NINGUNA Then
            For i As Short = 0 To dtTiposCondicionales.Rows.Count - 1
                If dtTiposCondicionales.Rows.Item(i).Item("id_tipoCondicional") = tipoCondicion Then
                    Return dtTiposCondicionales.Rows.Item(i).Item("nombre")
                End If
            Next
        End If
        Return ""
    End Function

    ' Procedimiento que construye el HTML a enviar por correo
    Private Function ConstruyeHTML(ByVal alumno As String, ByVal lEnvioCorreo As ArrayList, ByVal link As String, ByVal textoLink As String, ByVal lcolumnas As ArrayList, ByVal dtCorreo As DataTable, ByRef correoBD As String) As String
        ' Opening pieces without a closing bracket, such as "<tr ", leave room for attributes
        ' written right after them. The names with a trailing underscore hold the closing tags.
        Dim TH As String = "<th>"
        Dim TH_ As String = "</th>"
        Dim TR As String = "<tr "
        Dim TR_ As String = "</tr>"
        Dim TD As String = "<td "
        Dim TD_ As String = "</td>"
        Dim DIV As String = "<div "
        Dim DIV_ As String = "</div>"
        Dim P As String = "<p "
        Dim P_ As String = "</p>"
        Dim B As String = "<b "
        Dim B_ As String = "</b>"
        Dim FONT As String = "<font "
        Dim FONT_ As String = "</font>"
        Dim A As String = "<a "
        Dim A_ As String = "</a>"
        Dim BODY As String = "<BODY>"
        Dim BODY_ As String = "</BODY>"
        Dim TABLA As String = "<table "
        Dim TABLA_ As String = "</table>"
        Dim BR As String = "<br/>"
        Dim html As String = ""
        Dim doctype As String = "<!DOCTYPE HTML><HTML><HEAD><META http-equiv=""Content-Type"" content=""text/html; charset=utf-8""/></HEAD>"

        html += doctype
        html += BODY
        ' Opens the 800-pixel outer div and the Arial font, which the footer closes at the end.
        html += DIV & "style=""width:800px; background-color:whitesmoke;"">" & FONT & "face=""Arial"" size=""2"">"

        ' Both headers are built once before the loop and reused for each printed entry.
        Dim encabezadoPrimerEnvio = DIV & FONT & "face = ""Verdana"" size=""3"">" _
                 & BR & BR _
                 & P & "style=""margin-left:15px; font-weight:bold;""> " & alumno & P_ & FONT_ & BR & BR _
                 & P & "style=""margin-left:15px;  margin-right:15px; text-align:justify; text-align:center; vertical-align:middle; font-size:19px; color:blue;"">" & INFORMACION & P_ & DIV_ & BR
        Dim encabezadoEnvio = DIV & P & "style=""margin-left:15px;  margin-right:15px; text-align:justify; text-align:center; vertical-align:middle; font-size:19px; color:blue;"">" & INFORMACION3 & P_ & DIV_ & BR

        If lEnvioCorreo.Count > 0 Then
            Dim contador As Short = 0
            For i As Short = 0 To lEnvioCorreo.Count - 1
                Dim obj_ENVIO_CORREO As ENVIO_CORREO
                ' Entries whose subjects have no id in column 0 of dtCorreo are skipped entirely.
                ' contador counts only printed entries, so the first printed entry gets the long
                ' header even when earlier entries were skipped.
                If Verificar_ClaveValida(dtCorreo, lEnvioCorreo.Item(i)) Then
                    ' The first printed entry gets encabezadoPrimerEnvio, with the student name and
                    ' INFORMACION. Later entries get the shorter INFORMACION3 header.
                    If contador = 0 Then
                        html += encabezadoPrimerEnvio
                    Else
                        html += encabezadoEnvio
                    End If
                    contador += 1
                    html += TABLA & " border=""1"" bordercolor=""#0000FF"" cellspacing=""5"" cellpadding=""10"" style=""width:770px; margin-left:15px; margin-right:15px;"">" & TR & "style=""background-color:BLUE; vertical-align:middle; text-align:center; color:white;"">"
                    ' lcolumnas supplies the header cells. FCorreos_Load passes only "Materias",
                    ' so the table has one column.
                    For j As Short = 0 To lcolumnas.Count - 1
                        html &= TH & lcolumnas(j) & TH_
                    Next
                    html += TR_
                    Dim esTerceraVez As Boolean = False
                    ' Both branches write one row per subject; the k = 0 branch and the later one
                    ' differ only in whitespace inside the style attribute. When materiaRev is
                    ' neither empty nor "0" the cell reads materia ( materiaRev ), for example
                    ' Física ( Química ); otherwise it reads just materia.
                    For k As Short = 0 To CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lClaveXMateria.Count - 1
                        If k = 0 Then
                            obj_ENVIO_CORREO = lEnvioCorreo.Item(i)
                            If Not CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).RegresaMateriaRev = "" AndAlso Not CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).RegresaMateriaRev = "0" Then
                                obj_ENVIO_CORREO = lEnvioCorreo.Item(i)
                                html += TR & "style=""background-color:white  ""  valign=""middle"" align=""left"">" & TD & "valign=""middle"" align=""left"">" & CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).materia & " ( " & CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).RegresaMateriaRev & " )" & TD_ & TR_
                            Else
                                html += TR & "style=""background-color:white  ""  valign=""middle"" align=""left"">" & TD & "valign=""middle"" align=""left"">" & CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).materia & TD_ & TR_
                            End If
                        Else
                            obj_ENVIO_CORREO = lEnvioCorreo.Item(i)
                            If Not CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).RegresaMateriaRev = "" AndAlso Not CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).RegresaMateriaRev = "0" Then
                                obj_ENVIO_CORREO = lEnvioCorreo.Item(i)
                                html += TR & "style=""background-color:white  "" valign=""middle"" align=""left"">" & TD & "valign=""middle"" align=""left"">" & CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).materia & " ( " & CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).RegresaMateriaRev & " )" & TD_ & TR_
                            Else
                                html += TR & "style=""background-color:white  "" valign=""middle"" align=""left"">" & TD & "valign=""middle"" align=""left"">" & CType(obj_ENVIO_CORREO.lClaveXMateria.Item(k), CLAVEXMATERIA).materia & TD_ & TR_
                            End If
                        End If
                        obj_ENVIO_CORREO = lEnvioCorreo.Item(i)
                        ' Checked on each subject although the type belongs to the whole entry, so
                        ' a REGLAMENTO_INSCRIP entry with at least one subject gets the warning
                        ' once, after its table.
                        If obj_ENVIO_CORREO.RegresaTipoCondicion = Compartida.ForAll.TIPOSCONDICION.REGLAMENTO_INSCRIP Then
                            esTerceraVez = True
                        End If
                    Next
                    html += TR_
                    html += TABLA_
                    If esTerceraVez Then
                        Dim avisoTerceraVez As String = DIV & BR & FONT & "face = ""Verdana"" size=""4"">" _
                         & BR & BR _
                         & P & "style=""margin-left:15px;  margin-right:15px; text-align:justify;  vertical-align:middle; font-size:19px;     " & vbCrLf & _
                         "                                                         color:red;"">" & INFORMACION_3RA_VEZ1 & B & _
                         "style=""color:blue;"" >" & UNICA_OCASION & B_ & INFORMACION_3RA_VEZ2 & B & _
                         "style=""color:blue;"" >" & TERCERA_VEZ & B_ & INFORMACION_3RA_VEZ3 & B & _
                         "style=""color:blue;"" >" & BAJA_DEFINITIVA & B_ & INFORMACION_3RA_VEZ4 & P_ & FONT_ & DIV_ & BR
                        html += avisoTerceraVez
                    End If
                    ' A list holding only the placeholder key "0" adds two line breaks through
                    ' HayMasDeUnaMateriaCondicional instead of the red table. Any other non-empty
                    ' list prints INFORMACION2 and one row per conditional subject name.
                    If CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lCondicionales.Count > 0 Then
                        If HayMasDeUnaMateriaCondicional(lEnvioCorreo.Item(i), html, BR) Then
                            html += BR & BR & P & "style=""margin-right:15px; text-align:justify; text-align:center; vertical-align:central; font-size:19px; color:blue;"">" & INFORMACION2 & P_ & BR & BR

                            html += TABLA & "border=""1"" bordercolor=""#0000FF"" cellspacing=""5"" cellpadding=""10"" style=""white-space:nowrap; margin-left:15px; margin-right:15px; width:770px;"">" & TR & "style=""background-color:RED; vertical-align:middle; text-align:center; "">"
                            html += TH & "Materias" & TH_ & TR_
                            For k As Short = 0 To CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lCondicionales.Count - 1
                                html += TR & "style=""background-color:white  "" valign=""middle"" align=""left"">" & TD & "valign=""middle"" align=""left"">" & CType(CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lCondicionales.Item(k), CLAVEXMATERIA).materia & TD_ & TR_
                            Next
                            html += TABLA_ + BR + BR
                        End If
                    End If

                End If
            Next
        End If
        ' The snapshot is taken before the button and footer, so the stored copy and the previewed
        ' file never contain the link.
        correoBD = html
        ' link goes directly after href=, and textoLink becomes the visible button label. With the
        ' first constructor both are Nothing and end up as empty text.
        Dim botonLink As String = TABLA & " style = ""border-spacing:0; font-family:sans-serif; color:#262626; border-collapse:collapse; background-color:#282828"" cellspacing=""0"" cellpadding=""0"" border=""0"" align=""center""> <tbody> " _
            & TR & " style = ""background-color:#262626"" >" _
            & TD & " style=""width:100%; padding:15px 15px; background-color:#0000FF"" align=""center""> " _
            & P & " class=""x_button-text"" style=""font-family: &quot;Segoe UI&quot;, &quot;Segoe UI Regular&quot;, SUWR, Arial, sans-serif, serif, &quot;EmojiFont&quot;; margin: 0px 0px 2px; font-size: 14px; background: RGB(0,0,255) none repeat scroll 0% 0%;"">" _
            & A & " href=" & link & " target=""_blank"" rel=""noopener noreferrer"" data-auth=""NotApplicable"" style=""background-color:#282828; color:#fff; text-decoration:none; font-family:'Segoe UI','Segoe UI Regular',SUWR,Arial,sans-serif; font-size:14px; line-height:18px; background:#0000FF; text-align:center""><span class=""x_button-text"" style=""font-family: &quot;Segoe UI&quot;, &quot;Segoe UI Regular&quot;, SUWR, Arial, sans-serif, serif, &quot;EmojiFont&quot;; margin-bottom: 0px; background: rgb(0,0,255) none repeat scroll 0% 0%; color: rgb(255, 255, 255);"">" & textoLink & "</span>" & A_ & P_ & TD_ & TR_ & "</tbody> " & TABLA_ + BR + BR

        html += botonLink
        ' The year is read when the HTML is built. This also closes the outer font and div opened
        ' at the start.
        html += P & "align=""center"" style=""margin-top: 0; margin-bottom: 0"">" & B & FONT & "face=""Verdana"" size=""1"">Instituto Ejemplar, " & Date.Today.Year.ToString & FONT_ & B_ & P_ & FONT_ & BR & DIV_ & BODY_ & "</html>"

        Return html

    End Function

    ' Procedimiento para generar el arreglo de ID_inscripcionxcosejotecnico de un arreglo de ENVIO_CORREO
    Private Function Genera_lid_inscripcionxConsejoTecnico(ByVal lEnvioCorreo As ArrayList) As ArrayList
        Dim lid_inscripcionxConsejo As ArrayList = New ArrayList
        If lEnvioCorreo.Count > 0 Then 'Ya que siempre debe haber una condicion y una materia que lo condicione
            For i As Short = 0 To lEnvioCorreo.Count - 1
                If CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lClaveXMateria.Count > 0 Then 'Agrega las materias condicionadas a cada participante (puede ser uno o varios)
                    For j As Short = 0 To CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lClaveXMateria.Count - 1
                        If CType(CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lClaveXMateria.Item(j), CLAVEXMATERIA).id_inscripcionxConsejoTecnico <> 0 Then
                            lid_inscripcionxConsejo.Add(CType(CType(lEnvioCorreo.Item(i), ENVIO_CORREO).lClaveXMateria.Item(j), CLAVEXMATERIA).id_inscripcionxConsejoTecnico)
                        End If
                    Next
                End If

            Next
        End If
        Return lid_inscripcionxConsejo
    End Function

    ' Funcion que regresa los tipos de condiciones existentes (Ordinaria, extraordirinarias, etc)
    Private Function Consulta_DTCondicionales_TE(ByVal sqlconexion As SqlClient.SqlConnection, ByRef msgError As String) As DataTable
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter("select * from TiposCondicionales", sqlconexion)
        da.SelectCommand.CommandType = CommandType.Text
        Try
            sqlconexion.Open()
            da.Fill(dt)
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            sqlconexion.Close()

        Catch ex As Exception
            msgError = "Ocurrió una excepción 3..."
        End Try

        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return dt
    End Function

    ' Funcion que regresa si existe un envio de correo (declaradoel consejo, pero no el envio de autorizaciones)
    Private Function ExistenAutorizacionesNoUsadas(ByVal lInscripcionxConsejo As ArrayList) As Boolean
        If lInscripcionxConsejo.Count > 0 Then
            Dim obj As Compartida.ForAll.INSCRIPCIONXCONSEJO
            For i As Short = 0 To lInscripcionxConsejo.Count - 1
                obj = CType(lInscripcionxConsejo.Item(i), Compartida.ForAll.INSCRIPCIONXCONSEJO)
                If obj.PUsado = False Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    ' procedimiento para mandar envio de correo y hacer el alta en la BD
    Private Sub bEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEnviar.Click
        If [error] = "Continua" Then
            Dim resp As DialogResult = MessageBox.Show("¿Desea continuar con el envio?", "PREGUNTA", MessageBoxButtons.YesNo)
            If resp = Windows.Forms.DialogResult.Yes Then
                MostrarMensajeCorreoEnviando(True)
                ' The waiting label is made visible and painted before this call, so the form
                ' shows progress while the send runs.
                If OBJ_COMPARTIDA.Envia_CorreoHTML(INFORMACION, cuerpo, [error], tb_correo_envio.Text, "") Then
                    Dim dtinsertadoCorreoBD As DataTable = Inserta_EnvioCorreoCondicional_BD(tb_correo_envio.Text, sqlconexion, dtCorreo, [error], correoBD)
                    If Not [error] = "" Then
                        DesmarcarAutorizacionesUsadas(lInscripcionxConsejo)
                        objEstado = ESTADO.ERROR
                        ' For an already recorded send the form stays open as a message screen.
                        ' The send button is hidden, bRegresar takes its place, the delete button
                        ' appears only for the group literal, and the message shows in tbErrores.
                        ' Any other insert error closes the form.
                        If [error].Contains("Ya se encuentra registrado, el envio del correo.") Then
                            bEnviar.Visible = False
                            bEnviar.Refresh()
                            If grupo.Contains("supervisoresescolarvisual") Then
                                bEliminar.Visible = True
                            Else
                                bEliminar.Visible = False
                            End If

                            bRegresar.Location = New Point(bEnviar.Location.X, bEnviar.Location.Y)
                            tbErrores.Text = [error]
                            tbErrores.Refresh()
                            tbErrores.Visible = True
                            MostrarMensajeCorreoEnviando(False)
                        Else
                            Me.Close()
                        End If
                        Exit Sub
                    Else
                        DesmarcarAutorizacionesUsadas(lInscripcionxConsejo)
                    End If
                Else
                    ' A failed send closes with ERROR. The authorizations are not unmarked here,
                    ' and FCorreos_Closed does not unmark them for ERROR.
                    objEstado = ESTADO.ERROR
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' Answering No counts as closing, so FCorreos_Closed unmarks the authorizations.
                objEstado = ESTADO.CERRO
                Me.Close()
                Exit Sub
            End If
        End If
        objEstado = ESTADO.ENVIO
        Me.Close()
    End Sub

    ' procedimiento para regresar y limpiar autorizaciones usadas
    Private Sub bRegresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRegresar.Click
        ' CERRO lets FCorreos_Closed set each authorization back to unused.
        objEstado = ESTADO.CERRO
        Me.Close()
    End Sub

#End Region

#Region "Eventos"

    ' Muestra el error, o construye y muestra el correo a enviar
    Private Sub FCorreos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs when ShowDialog first shows the form. An error other than "Continua" unmarks the
        ' authorizations and then either turns the form into a message screen, when a send is
        ' already recorded, or closes it. "Continua" builds the HTML, writes correoBD to
        ' correo.html in the path from MComunes.ObtenerRutaArchivo, and loads that file into
        ' wb_correo. An empty [error] leaves the form as the grid filled it.
        If Not [error] = "" AndAlso Not [error] = "Continua" Then
            DesmarcarAutorizacionesUsadas(lInscripcionxConsejo)
            objEstado = ESTADO.ERROR
            If [error].Contains("Ya se encuentra registrado, el envio del correo.") Then
                bEnviar.Visible = False
                bEnviar.Refresh()
                If grupo.Contains("supervisoresescolarvisual") Then
                    bEliminar.Visible = True
                Else
                    bEliminar.Visible = False
                End If
                bRegresar.Location = New Point(bEnviar.Location.X, bEnviar.Location.Y)
                tbErrores.Text = [error]
                tbErrores.Refresh()
                tbErrores.Visible = True
                MostrarMensajeCorreoEnviando(False)
            Else
                Me.Close()
            End If
        ElseIf [error] = "Continua" Then
            Dim lcolumnas As ArrayList = New ArrayList
            lcolumnas.Add("Materias")
            ' lcolumnas sets the table columns and dtCorreo decides which entries appear. correoBD
            ' is filled through the ByRef argument, while cuerpo keeps the full text for
            ' bEnviar_Click.
            cuerpo = ConstruyeHTML(alumno, lEnvioCorreo, link, textoLink, lcolumnas, dtCorreo, correoBD)
            Dim ruta As String = MComunes.ObtenerRutaArchivo()
            ' An empty path stops the preview but leaves the form open, and [error] is still
            ' "Continua".
            If ruta = "" Then
                MessageBox.Show("ocurrio un error al construir el correo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The path is joined to the file name with no separator added, so the returned path
            ' has to end in one.
            If Not MComunes.Inserta_Archivo_Texto(correoBD, ruta & "correo.html") Then
                MessageBox.Show("ocurrio un error al preparar el envío del correo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Try
                ' The preview shows correoBD, the stored part, not cuerpo, so the link button does
                ' not appear in it.
                wb_correo.Navigate("file:///" & ruta & "correo.html")
            Catch ex As Exception
                MessageBox.Show("ocurrio una excepción, al mostrar el correo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If
    End Sub

    ' Limpia lEnvioCorreo, retorno datos defaul (Por que cerro la forma)
    Private Sub FCorreos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Only CERRO unmarks here. The ERROR paths that unmark do so before closing, and ENVIO
        ' keeps whatever bEnviar_Click left.
        If objEstado = ESTADO.CERRO Then
            DesmarcarAutorizacionesUsadas(lInscripcionxConsejo)
        End If
    End Sub

    ' permite mostrar un solo tono en todos aquellos renglones que corresspondan a cada participante
    Private Sub dgvCorreos_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCorreos.CellClick
        ' Copying the current row's shade into the selection color keeps a clicked row light cyan
        ' or white instead of the system highlight, so an entry's rows still look grouped.
        Me.dgvCorreos.RowsDefaultCellStyle.SelectionBackColor = CType(sender, DataGridView).CurrentRow.DefaultCellStyle.BackColor
        Me.dgvCorreos.RowsDefaultCellStyle.SelectionForeColor = Color.Black
    End Sub

    ' Elimina las cabeceras y desmarca el grid 
    Private Sub FCorreos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load, so these settings apply once the grid is filled. Clearing the
        ' selection removes the default highlight on the first row.
        dgvCorreos.RowHeadersVisible = False
        dgvCorreos.ClearSelection()
        Me.Activate()
        Me.Select()
    End Sub


    ' procedimiento que regresa las fechas del envio del correo
    Private Sub RegresaFechas(ByVal materia As String, ByVal dtCorreo As DataTable, ByRef fechaEnvio As String, ByRef fechaRespuesta As String)
        ' Both outputs are cleared first, so a Nothing or empty table, or no row with that
        ' materia, leaves blanks. The first row whose materia equals the argument,
        ' case-insensitively, gives each date as short date, " - ", then short time in the current
        ' culture; DBNull gives an empty string. An exception stops the loop and keeps whatever
        ' was already set.
        fechaEnvio = ""
        fechaRespuesta = ""
        If Not dtCorreo Is Nothing Then
            If dtCorreo.Rows.Count > 0 Then
                Try
                    For i As Short = 0 To dtCorreo.Rows.Count - 1
                        If materia = dtCorreo.Rows(i).Item("materia") Then
                            If dtCorreo.Rows(i).Item("fechaHoraEnviado") Is DBNull.Value Then
                                fechaEnvio = ""
                            Else
                                fechaEnvio = CType(dtCorreo.Rows(i).Item("fechaHoraEnviado"), Date).ToShortDateString & " - " & CType(dtCorreo.Rows(i).Item("fechaHoraEnviado"), Date).ToShortTimeString
                            End If
                            If dtCorreo.Rows(i).Item("fechaHoraRespondido") Is DBNull.Value Then
                                fechaRespuesta = ""
                            Else
                                fechaRespuesta = CType(dtCorreo.Rows(i).Item("fechaHoraRespondido"), Date).ToShortDateString & " - " & CType(dtCorreo.Rows(i).Item("fechaHoraRespondido"), Date).ToShortTimeString
                            End If
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub

    Private Sub MostrarMensajeCorreoEnviando(ByVal visible As Boolean)
        ' Refresh paints the label before the change. DoEvents then handles the pending paint
        ' messages so the new visibility shows before a long blocking call follows.
        lbEsperando.Refresh()
        lbEsperando.Visible = visible
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Function Verificar_ClaveValida(ByVal dtCorreo As DataTable, ByVal obj_ENVIO_CORREO As ENVIO_CORREO) As Boolean
        ' Returns True when any subject id of the entry equals column 0 of any row of dtCorreo;
        ' the function name holds the result and starts at False. dtCorreo must not be Nothing,
        ' because its rows are read whenever the entry has at least one subject.
        Verificar_ClaveValida = False
        For i As Short = 0 To obj_ENVIO_CORREO.lClaveXMateria.Count - 1
            For j As Short = 0 To dtCorreo.Rows.Count - 1
                If dtCorreo.Rows(j).Item(0) = CType(obj_ENVIO_CORREO.lClaveXMateria.Item(i), CLAVEXMATERIA).id_inscripcionxConsejoTecnico Then
                    Verificar_ClaveValida = True
                    Exit Function
                End If
            Next
        Next
    End Function

    Private Function HayMasDeUnaMateriaCondicional(ByVal obj_ENVIO_CORREO As ENVIO_CORREO, ByRef html As String, ByVal BR As String) As Boolean
        ' Returns False only for the placeholder list, exactly one conditional whose claveMateria
        ' is "0", and in that case appends two line breaks to html through the ByRef argument.
        ' Example: ("0") gives False, while ("X") and ("0", "X") give True.
        If obj_ENVIO_CORREO.lCondicionales.Count = 1 AndAlso CType(obj_ENVIO_CORREO.lCondicionales.Item(0), CLAVEXMATERIA).claveMateria = "0" Then
            html += BR & BR
            Return False
        Else
            Return True
        End If
    End Function


    Public Function ValidarEstadoEnvioCorreo(ByRef lInscripcionxConsejo As ArrayList, ByRef dtCorreo As DataTable) As String
        ' Public check used without showing the form. With a non-empty list it runs
        ' Valida_CorreoCondicional and returns its message, which is "Continua" when no send is
        ' recorded. A Nothing or empty list returns "no hay autorizaciones". The message is also
        ' kept in [error], and dtCorreo receives the lookup table.
        If Not lInscripcionxConsejo Is Nothing AndAlso lInscripcionxConsejo.Count <> 0 Then
            Me.lInscripcionxConsejo = lInscripcionxConsejo
            [error] = Valida_CorreoCondicional(dtCorreo)
        Else
            [error] = "no hay autorizaciones"
        End If
        Return [error]
    End Function

    Private Function Valida_CorreoCondicional(ByRef dtCorreo As DataTable) As String
        Dim msgError As String = ""
        ' Same steps as Envia_CorreoCondicional up to the database lookup, but with a fresh local
        ' message and soloValidacion True. A recorded send that has been answered therefore
        ' returns the confirmation text with its date. No grid is filled and no dialog is shown.
        Dim dtCondicionales_TE As DataTable = Consulta_DTCondicionales_TE(sqlconexion, msgError) ' Datatable con tipos de condiciones 
        If Not msgError = "" Then
            Return msgError
        Else
            lEnvioCorreo = Genera_lEnvioCorreo(dtCondicionales_TE, False) 'Genera el arreglo de correos con los tipos de condiciones dado en los Consejos Tecnicos
            If lEnvioCorreo.Count > 0 Then
                Dim lId_inscripcionxConsejoTecnico As ArrayList = Genera_lid_inscripcionxConsejoTecnico(lEnvioCorreo) 'Genera lista de ID_inscripcionxConsejoTecnico
                Dim dtID_InscripcionxConsejoTecnico As DataTable = OBJ_COMPARTIDA.RegresaTablaParam(lId_inscripcionxConsejoTecnico)
                'Verifica si existe informacion sobre el envio del correo, regresando la fecha de envio y la fecha de respuesta
                dtCorreo = Existe_EnvioCorreoCondicional_BD(sqlconexion, dtID_InscripcionxConsejoTecnico, msgError, True)
            Else
                objEstado = ESTADO.ERROR
                msgError = "No existen materias validadas para enviar por correo."
            End If
            Return msgError
        End If

    End Function

    ''' <summary>
    ''' Calls the stored procedure ActualizarFechaCorreoCondicional with typed parameters and reads
    ''' a status from the first cell. Status 1 clears [error] and returns True; 0 and -1 set their
    ''' messages; any other value leaves [error] as passed. The [error] parameter hides the form
    ''' field, so messages reach only the caller's variable.
    ''' </summary>
    Public Function ActualizarFechaCorreoCondicional_BD(ByVal id As Long, ByVal sqlconexion As SqlClient.SqlConnection, ByRef [error] As String, _
                                                        ByVal clave_unica As String, ByVal carrera As String, ByVal ciclo_actual As String, ByVal periodo_actual As String, ByVal plan As Short, _
                                                        ByVal generacion As Short, ByVal actualiza As Short) As Boolean
        Dim dt As New DataTable

        Dim da As New SqlClient.SqlDataAdapter("ActualizarFechaCorreoCondicional", sqlconexion)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@id_envioCorreoCondicional", SqlDbType.BigInt))
        da.SelectCommand.Parameters.Item("@id_envioCorreoCondicional").Value = id

        ' clave_unica is a String bound to an Int parameter. The conversion happens when the
        ' command runs, and a non-numeric value ends in the Catch message. The size arguments do
        ' not change fixed-size types such as Int.
        da.SelectCommand.Parameters.Add("@claveUnica", SqlDbType.Int, 7)
        da.SelectCommand.Parameters.Item("@claveUnica").Value = clave_unica

        da.SelectCommand.Parameters.Add("@cicloEscolar", SqlDbType.Char, 9)
        da.SelectCommand.Parameters.Item("@cicloEscolar").Value = ciclo_actual

        da.SelectCommand.Parameters.Add("@periodo", SqlDbType.Char, 2)
        da.SelectCommand.Parameters.Item("@periodo").Value = periodo_actual


        da.SelectCommand.Parameters.Add("@claveCarrera", SqlDbType.Char, 3)
        da.SelectCommand.Parameters.Item("@claveCarrera").Value = carrera

        da.SelectCommand.Parameters.Add("@planEstudios", SqlDbType.Int, 4)
        da.SelectCommand.Parameters.Item("@planEstudios").Value = plan

        da.SelectCommand.Parameters.Add("@generacion", SqlDbType.Int, 4)
        da.SelectCommand.Parameters.Item("@generacion").Value = generacion

        da.SelectCommand.Parameters.Add("@actualiza", SqlDbType.Int, 1)
        da.SelectCommand.Parameters.Item("@actualiza").Value = actualiza

        Try
            sqlconexion.Open()
            da.Fill(dt)
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            sqlconexion.Close()
            If dt.Rows(0).Item(0) = 1 Then
                [error] = ""
                Return True
            ElseIf dt.Rows(0).Item(0) = 0 Then
                [error] = "Ocurrió un ERROR, al insertar actualizar el estado."
            ElseIf dt.Rows(0).Item(0) = -1 Then
                [error] = "Ocurrió un excepción, al actualizar el estado."
            End If
        Catch ex As Exception
            [error] = "Ocurrió una excepción 4..."
        End Try
        If Not da Is Nothing Then
            da.Dispose()
            da = Nothing
        End If
        If Not dt Is Nothing Then
            dt = Nothing
        End If
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return False
    End Function


    Private Sub chb_Correo_Pruebas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Checked turns the caption blue and shows an emptied address box. Unchecked turns it
        ' black and hides the box, keeping the typed text.
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            CType(sender, CheckBox).ForeColor = Color.Blue
            tb_correo_envio.Text = ""
            tb_correo_envio.Visible = True
        Else
            CType(sender, CheckBox).ForeColor = Color.Black
            tb_correo_envio.Visible = False
        End If
    End Sub

    Private Sub bEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bEliminar.Click
        ' Deletes the recorded send. It gathers the distinct values of column index 18 of
        ' dtCorreo, turns them into a table parameter, asks for confirmation and calls
        ' Elimina_Envio_Correos_Condicionales_BD. After Yes the form closes as CERRO whether or
        ' not the delete worked, so FCorreos_Closed unmarks the authorizations; No leaves the form
        ' open.
        If Not dtCorreo Is Nothing Then
            If dtCorreo.Rows.Count > 0 Then
                Try
                    'obtiene los valores de index de las tablas que existen
                    Dim arreglo As ArrayList = New ArrayList
                    ' Linear de-duplication that keeps first-appearance order. Example: values 7,
                    ' 7, 9 give (7, 9). A table with fewer than 19 columns throws, and the Catch
                    ' shows the exception text.
                    For i As Short = 0 To dtCorreo.Rows.Count - 1
                        If arreglo.Count = 0 Then
                            arreglo.Add(dtCorreo.Rows(i).Item(18))
                        Else
                            Dim bandera As Boolean = False
                            For j As Short = 0 To arreglo.Count - 1
                                If arreglo.Item(j) = dtCorreo.Rows(i).Item(18) Then
                                    bandera = True
                                    Exit For
                                End If
                            Next
                            If bandera = False Then
                                arreglo.Add(dtCorreo.Rows(i).Item(18))
                            End If
                        End If
                    Next
                    If arreglo.Count > 0 Then
                        Dim id_correo_envio As DataTable = OBJ_COMPARTIDA.RegresaTablaParam(arreglo)

                        Dim resp As DialogResult = MessageBox.Show("¿ Está seguro que desea eliminar el registro de envío del correo ?", "PREGUNTA", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If resp = Windows.Forms.DialogResult.Yes Then
                            Dim msgError As String = ""
                            If Not Elimina_Envio_Correos_Condicionales_BD(sqlconexion, id_correo_envio, msgError) Then
                                MessageBox.Show(msgError, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show("Registro Eliminado", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            objEstado = ESTADO.CERRO
                            Me.Close()
                        End If
                    Else
                        MessageBox.Show("No se encontró registro alguno", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                MessageBox.Show("Ocurrió un error al buscar los registros del correo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Ocurrió un error al buscar los registros del correo", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Reads the status in the first cell. Status 1 clears msgError and returns True; -1 and 2 set
    ''' their messages; any other value leaves msgError unchanged. Every status other than 1 returns
    ''' False. The connection is closed again after the Try if an exception left it open.
    ''' </summary>
    Private Function Elimina_Envio_Correos_Condicionales_BD(ByVal sqlconexion As SqlClient.SqlConnection, ByVal id_correo_envio As DataTable, ByRef msgError As String) As Boolean
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter("Elimina_Envio_Correos_Condicionales", sqlconexion)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.AddWithValue("@id_correo_envio", id_correo_envio)

        Try
            sqlconexion.Open()
            da.Fill(dt)
            If Not da Is Nothing Then
                da.Dispose()
                da = Nothing
            End If
            sqlconexion.Close()
            If dt.Rows(0).Item(0) = 1 Then
                msgError = ""
                Return True
            ElseIf dt.Rows(0).Item(0) = -1 Then
                msgError = "Ocurrió un Error..."
            ElseIf dt.Rows(0).Item(0) = 2 Then
                msgError = "No fue encontrado...."
            End If
        Catch ex As Exception
            msgError = "Ocurrió una excepción 5..."
        End Try
        If Not da Is Nothing Then
            da.Dispose()
            da = Nothing
        End If
        If Not dt Is Nothing Then
            dt = Nothing
        End If
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        Return False
    End Function

    Private Sub bEliminar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bEliminar.MouseLeave
        ' MouseLeave restores the white background and black text that MouseMove inverted.
        CType(sender, Button).BackColor = Color.White
        CType(sender, Button).ForeColor = Color.Black
    End Sub

    Private Sub bEliminar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bEliminar.MouseMove
        ' Inverts the colors on each mouse movement over the button, until MouseLeave restores
        ' them.
        CType(sender, Button).BackColor = Color.Black
        CType(sender, Button).ForeColor = Color.White
    End Sub

#End Region

End Class
