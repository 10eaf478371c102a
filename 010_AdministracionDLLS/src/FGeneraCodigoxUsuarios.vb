' Builds SQL GRANT EXECUTE statements for the users of chosen groups and runs them against a
' database the operator picks. On load the form fills faculties, groups and group-to-application
' links into DataSet1, then asks for a target connection through FIngresarBD. Picking a faculty
' lists its groups in ListBox1, and groups moved to ListBox2 decide which applications appear in
' lvAplicaciones. Generation asks the stored procedure XProcedimientos_Regresa for the procedures
' those applications need and writes one GRANT per procedure into tbResultados. Assignment
' executes that whole text on the connection in ConexionBD, which must be chosen first.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Linq

Public Class FGeneraCodigoxUsuarios
    Private Const SUPERVISORESCOLARVISUAL As Integer = 1

    Dim valorActual As String = ""
    ''' <summary>
    ''' Prefix of every generated statement; the tab separates it from the procedure name that
    ''' follows.
    ''' </summary>
    Dim INICIAL As String = "GRANT EXECUTE ON " & vbTab
    ''' <summary>
    ''' A single double-quote character, used to wrap each user name as a quoted identifier.
    ''' Embedded quotes are doubled, so prefix DOM\ and user ab"c become "DOM\ab""c".
    ''' </summary>
    Private Const quote As String = """"

    ''' <summary>
    ''' Connection string for running the grants, set by ConectarBaseAsignacion. An empty value
    ''' means no connection was chosen or the dialog was cancelled. The procedure lookup in
    ''' BGenerar_Click uses My.Settings.conexion instead, not this value.
    ''' </summary>
    Dim ConexionBD As String = ""

    ''' <summary>
    ''' Id and name of every group of the current faculty, rebuilt on each faculty change and used
    ''' to turn ListBox2 names back into ids.
    ''' </summary>
    Dim lGruposCompleta As New ArrayList
    Dim lGruposFinal As New ArrayList

    ''' <summary>
    ''' Pairs a group id with its display name so a name from a list box can be resolved back to its
    ''' key.
    ''' </summary>
    Public Structure GRUPOS
        Public id_grupo As Short
        Public grupo As String

        Sub New(ByVal id_grupo As Short, ByVal grupo As String)
            Me.id_grupo = id_grupo
            Me.grupo = grupo
        End Sub
    End Structure

    ''' <summary>
    ''' Faculty keys compared against the first column of the selected cbFacultad row; C_INFORMACION
    ''' is the one checked in AsignaGruposxFacultad.
    ''' </summary>
    Const HABITAT As String = "015"
    Const DERECHO As String = "020"
    Const MEDICINA As String = "009"
    Const ECONOMIA As String = "019"
    Const ESTOMATOLOGIA As String = "011"
    Const CONTADURIA As String = "018"
    Const C_INFORMACION As String = "081"


    Public Sub New(ByVal cadena As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        My.Settings.ChangeConnectionString = cadena
    End Sub

    Private Sub FConsultas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' XGrupos first: filling the faculties selects the first one, which lists its groups.
        Me.XGruposTableAdapter.Fill(Me.DataSet1.XGrupos)
        Me.XFacultadesTableAdapter.Fill(Me.DataSet1.XFacultades)
        Me.XGrupos_x_XAplicacionTableAdapter.Fill(Me.DataSet1.XGrupos_x_XAplicacion)
        Me.cbFacultad.Text = "{seleccionar}"
        ' Asks for the target connection right away; cancelling leaves ConexionBD empty, and
        ' BAsignar_Click then offers the dialog again.
        ConectarBaseAsignacion()
    End Sub

    ''' <summary>
    ''' Shows FIngresarBD modally, owned by this form. OK stores its CadenaConexion; any other
    ''' result clears ConexionBD. The Boolean it returns is ignored by both callers.
    ''' </summary>
    Private Function ConectarBaseAsignacion()
        Dim ingresarBD As New FIngresarBD
        ingresarBD.Owner = Me

        Select Case ingresarBD.ShowDialog
            Case Windows.Forms.DialogResult.OK
                ConexionBD = ingresarBD.CadenaConexion
                Return True
            Case Else
                ConexionBD = ""
                Return False
        End Select
    End Function

    Private Sub BGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGenerar.Click
        'Recupera la clave del grupo, según el nombre del grupo
        Dim ClaveGrupo As Short = -1

        ' Rebuilds lvAplicaciones from ListBox2 and clears tbResultados, so each generation starts
        ' from empty output.
        MuestraAplicaciones()

        If lvAplicaciones.Items.Count > 0 Then


            ' Subitem 0 is the zero-width "clave" column, so lAplicaciones holds application keys,
            ' not names.
            Dim lAplicaciones As New ArrayList
            For indice As Short = 0 To lvAplicaciones.Items.Count - 1
                lAplicaciones.Add((lvAplicaciones.Items(indice).SubItems(0).Text))
            Next

            lGruposFinal = Nothing
            lGruposFinal = New ArrayList

            ' A name not found in lGruposCompleta yields -1 and is skipped.
            For indice As Short = 0 To ListBox2.Items.Count - 1
                ClaveGrupo = RegresaClaveGrupo(lGruposCompleta, ListBox2.Items(indice))
                If ClaveGrupo <> -1 Then
                    lGruposFinal.Add(New GRUPOS(ClaveGrupo, ListBox2.Items(indice)))

                End If
            Next

            'recupera los grupos del combo

            'Se recuperan los usuarios
            Dim prefijo As String = ""
            Dim usuariosSC As String = ""

            For indice As Short = 0 To lGruposFinal.Count - 1
                ' The prefix is read from the third column of the selected faculty row. The WEB
                ' group gets none; otherwise a non-blank prefix gains a backslash, so DOM and user
                ' ana give "DOM\ana".
                prefijo = cbFacultad.SelectedItem(2).ToString
                Me.XUsuariosxGrupoTableAdapter.Fill(Me.DataSet1.XUsuariosxGrupo, CType(lGruposFinal(indice), GRUPOS).id_grupo, cbFacultad.SelectedItem(0).ToString)

                If CType(lGruposFinal(indice), GRUPOS).grupo = "WEB" Then
                    prefijo = ""
                Else
                    If prefijo.Trim <> "" Then
                        prefijo = prefijo & "\"
                    End If
                End If
                ' Reset per group, so every group gets its own set of GRANT lines naming only its
                ' users.
                usuariosSC = ""

                If Me.DataSet1.XUsuariosxGrupo IsNot Nothing Then
                    If Me.DataSet1.XUsuariosxGrupo.Rows.Count > 0 Then
                        For rowNum As Short = 0 To Me.DataSet1.XUsuariosxGrupo.Rows.Count - 1

                            ' Builds "a" , "b" style lists; each name keeps a trailing space.
                            If usuariosSC = "" Then
                                usuariosSC = quote & prefijo & Replace(Me.DataSet1.XUsuariosxGrupo.Rows(rowNum).Item("usuario").ToString, quote, quote & quote) & quote & " "

                            Else
                                usuariosSC += (", " & quote & prefijo & Replace(Me.DataSet1.XUsuariosxGrupo.Rows(rowNum).Item("usuario").ToString, quote, quote & quote) & quote & " ")

                            End If

                        Next
                    End If
                End If

                ' The first group with no users ends generation and replaces any statements
                ' already written for earlier groups. BAsignar_Click treats this exact message as
                ' nothing to run.
                If usuariosSC = "" Then
                    Me.tbResultados.Text = "No hay usuarios"
                    Exit Sub
                End If

                'Recupera los procedimientos que requieren los usuarios con permisos de acceso
                Dim dtResultados As System.Data.DataTable = XProcedimientos_Regresa_BD(lAplicaciones, _
                                                                                       New SqlConnection(My.Settings.conexion))

                ' Nothing comes back when the procedure returned no rows, reported 0, or failed.
                If dtResultados IsNot Nothing AndAlso dtResultados.Rows.Count > 0 Then
                    Dim resultados As String = ""
                    Dim param As Boolean = False
                    For indice2 As Short = 0 To dtResultados.Rows.Count - 1
                        ' One line per procedure, e.g. GRANT EXECUTE ON, a tab, the procedure,
                        ' then to "a" , "b". The column name is spelled "prodecimiento" as the
                        ' result set returns it.
                        resultados += (INICIAL & "" & dtResultados.Rows(indice2).Item("prodecimiento") & " to " & usuariosSC & vbCrLf)

                        ' If any procedure is flagged usa_parametros, one extra grant on the table
                        ' type dbo.Parametros is added for the same users.
                        If CBool(dtResultados.Rows(indice2).Item("usa_parametros")) Then
                            param = True
                        End If
                    Next
                    ' Appended rather than assigned, so the output of successive groups
                    ' accumulates.
                    tbResultados.Text &= resultados

                    If param Then
                        tbResultados.Text &= vbCrLf & "GRANT EXECUTE ON TYPE::[dbo].[Parametros] to " & usuariosSC
                    End If

                    ' Assignment becomes available only once some group has produced statements.
                    bAsignar.Visible = True

                Else
                    MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Next

        Else
            MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub BAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAsignar.Click
        'Verifica si ya se realizó la selección de la conexión de la BD

        If ConexionBD <> "" Then
            ' The placeholder message must not be sent to the server as SQL.
            If Me.tbResultados.Text <> "" AndAlso Me.tbResultados.Text <> "No hay usuarios" Then
                EjecutarAsignacion(Me.tbResultados.Text)


            Else
                MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            MessageBox.Show("No se ingresaron datos conexión para poder realizar la asignación de permisos.", "SIN CONEXIÓN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After the error, the user may enter a connection now but must press the button again
            ' to run the grants.
            CambiarConexion()
        End If

    End Sub

    ''' <summary>
    ''' Sends the whole tbResultados text as one command, so all the GRANT lines run as a single
    ''' batch. Any exception is shown with its message.
    ''' </summary>
    Private Sub EjecutarAsignacion(ByVal ejecucion As String)
        Dim sqlConexion As New SqlConnection(ConexionBD)

        Try
            sqlConexion.Open()

            Using comando As New SqlCommand(ejecucion, sqlConexion)

                comando.ExecuteNonQuery()

            End Using

            MessageBox.Show("Se han otorgado los permisos correctamente", "PERMISOS OTORGADOS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("No se pudo ejecutar el otorgamiento de permisos." & vbNewLine & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            If sqlConexion.State = ConnectionState.Open Then
                sqlConexion.Close()
            End If

            ' Reached after both success and failure, so the operator can switch databases before
            ' the next assignment.
            CambiarConexion()
        End Try

    End Sub

    Private Sub CambiarConexion()
        Dim respuesta As DialogResult = MessageBox.Show("¿Te gustaría ingresar nuevos datos de  conexión?", "INGRESAR CONEXIÓN", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If respuesta = Windows.Forms.DialogResult.Yes Then
            ConectarBaseAsignacion()
        End If
    End Sub

    Public Function XProcedimientos_Regresa_BD(ByVal lAplicaciones As ArrayList, ByVal sqlconexion As SqlConnection) As DataTable
        Dim rowNum As Short = 0
        Dim dt As System.Data.DataTable = Nothing

        Dim dtTipo As New System.Data.DataTable
        dtTipo.Columns.Add("valor1", Type.GetType("System.String"))

        If lAplicaciones IsNot Nothing AndAlso lAplicaciones.Count > 0 Then

            For fila As Short = 0 To lAplicaciones.Count - 1
                dtTipo.Rows.Add(lAplicaciones(fila).ToString)
            Next

        End If

        ' Create the SqlDataAdapter object to fill the dataset.
        Dim da As New sqlClient.SqlDataAdapter("XProcedimientos_Regresa", sqlconexion)
        da.SelectCommand.CommandType = CommandType.StoredProcedure
        da.SelectCommand.Parameters.AddWithValue("@param", dtTipo)
        ' CommandTimeout is in seconds, so the call may wait 2000 seconds.
        da.SelectCommand.CommandTimeout = 2000

        Try
            sqlconexion.Open()
            dt = New DataTable
            da.Fill(dt)
            da.Dispose()
            sqlconexion.Close()

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' A result whose first cell equals 0 is treated as empty, and the caller gets
                ' Nothing.
                If dt.Rows(0)(0) = 0 Then
                    Return Nothing
                Else
                    Return dt
                End If
            End If
        Catch ex As Exception
            ' Errors show the full exception text, and the method then falls through to return
            ' Nothing.
            MessageBox.Show(ex.ToString)
        End Try

        ' Also reached on the error path, closing the connection if the failure happened after
        ' Open.
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If

        da.Dispose()
        Return Nothing
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCopiar.Click
        ' Clipboard.SetText throws on an empty string, so empty output is stopped here.
        If tbResultados.Text.Length = 0 Then
            MessageBox.Show("No hay texto para copiar", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Clipboard.Clear()
        Clipboard.SetText(tbResultados.Text)

        MessageBox.Show("Texto copiado al portapapeles", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The MouseMove and MouseLeave handlers swap each button's colors on hover and restore white
    ''' on leave.
    ''' </summary>
    Private Sub bGenerar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bGenerar.MouseLeave
        CType(sender, Button).ForeColor = Color.Blue
        CType(sender, Button).BackColor = Color.White
    End Sub

    Private Sub bGenerar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bGenerar.MouseMove
        CType(sender, Button).ForeColor = Color.White
        CType(sender, Button).BackColor = Color.Blue
    End Sub

    Private Sub bCopiar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCopiar.MouseLeave
        CType(sender, Button).ForeColor = Color.DarkGreen
        CType(sender, Button).BackColor = Color.White
    End Sub

    Private Sub bCopiar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bCopiar.MouseMove
        CType(sender, Button).ForeColor = Color.White
        CType(sender, Button).BackColor = Color.DarkGreen
    End Sub

    'Carga los grupos dependiendo de la facultad seleccionada en el combo.
    Private Sub cbFacultad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFacultad.SelectedIndexChanged
        'Carga los grupos
        If CType(sender, ComboBox).SelectedIndex <> -1 Then
            ' A faculty change resets both lists, the group cache, the application list and the
            ' output.
            Me.ListBox1.Items.Clear()
            Me.ListBox2.Items.Clear()

            lGruposCompleta = Nothing
            lGruposCompleta = New ArrayList

            ' CopyToDataTable throws when no rows match, so a faculty without groups gets an empty
            ' copy of XGrupos.
            Dim rGrupos() As DataRow = Me.DataSet1.XGrupos.Select(AsignaGruposxFacultad(CType(sender, ComboBox).SelectedItem(0).ToString)).ToArray

            ' Matching groups are ordered by name before filling ListBox1.
            Dim tblGrupos As DataTable = If(rGrupos.Length = 0, Me.DataSet1.XGrupos.Clone,
                (From grupos In rGrupos
                 Order By grupos("grupo")).CopyToDataTable)

            For renglon As Short = 0 To tblGrupos.Rows.Count - 1
                ListBox1.Items.Add(tblGrupos.Rows(renglon).Item(1))
                ' Column 0 is the group id and column 1 its name, the same pair kept in
                ' lGruposCompleta.
                lGruposCompleta.Add(New GRUPOS(CType(tblGrupos.Rows(renglon).Item(0), Short),
                                               CType(tblGrupos.Rows(renglon).Item(1), String)))
            Next

            gbUsuarios.Visible = True

            lbAplicaciones.Visible = True
            lvAplicaciones.Visible = True

            lvAplicaciones.Clear()

            ' Generation stays hidden until bPasar moves at least one group.
            bGenerar.Visible = False

            Me.bAsignar.Visible = False

            Me.tbResultados.Text = ""

            ' Clears the text highlight left in the combo after selection.
            CType(sender, ComboBox).SelectionLength = 0
        Else
            gbUsuarios.Visible = False
            lbAplicaciones.Visible = False
            lvAplicaciones.Visible = False

            bGenerar.Visible = False
            Me.tbResultados.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Returns a DataTable.Select filter. C_INFORMACION is limited to ids 7, 1, 2, 13, 8, 3, 5 and
    ''' 6; any other key admits every group except id 0.
    ''' </summary>
    Private Function AsignaGruposxFacultad(ByVal facultad As String) As String
        Dim grupos As String = ""

        Select Case facultad
            Case Administracion_DLLS.FGeneraCodigoxUsuarios.C_INFORMACION
                grupos = "id_grupo in(7,1,2,13,8,3,5,6)"

            Case Else
                grupos = "id_grupo not in(0)"
        End Select

        Return grupos
    End Function


    Private Sub bPasar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPasar.Click
        'Mover el elemento seleccionado, Pasándolo de listbox 1 a lisbox 2
        If ListBox1.SelectedItem IsNot Nothing Then
            ' Selected items are copied first because removing them from ListBox1 while reading
            ' SelectedItems would change that collection mid-loop.
            Dim lsEleminar As New List(Of String)
            Dim IndiceARemover As Short = -1

            For renglon As Short = 0 To ListBox1.SelectedItems.Count - 1
                lsEleminar.Add(ListBox1.SelectedItems(renglon))
            Next

            For Each grupo As String In lsEleminar
                ListBox2.Items.Add(grupo)

            Next


            For Each grupo As String In lsEleminar
                ListBox1.Items.Remove(grupo)
            Next

            ' Generation appears once ListBox2 has received groups; pressing with nothing selected
            ' hides it.
            bGenerar.Visible = True
        Else
            bGenerar.Visible = False
        End If

    End Sub

    Private Sub bRegresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRegresar.Click
        'Mover el elemento seleccionado, Pasándolo de listbox 2 a lisbox 1
        If ListBox2.SelectedItem IsNot Nothing Then
            Dim lsEleminar As New List(Of String)

            For renglon As Short = 0 To ListBox2.SelectedItems.Count - 1
                ' Copied first for the same reason as in bPasar_Click.
                lsEleminar.Add(ListBox2.SelectedItems(renglon))
            Next

            For Each grupo As String In lsEleminar
                ListBox1.Items.Add(grupo)
            Next


            For Each grupo As String In lsEleminar
                ListBox2.Items.Remove(grupo)
            Next

        Else
            bGenerar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up each ListBox2 name in XGrupos to build an id list, then selects the matching
    ''' group-to-application links. Groups with ids 3 and 7 give the filter id_grupo in (3,7).
    ''' </summary>
    Private Sub MuestraAplicaciones()
        If ListBox2.Items.Count > 0 Then
            bGenerar.Visible = True
            tbResultados.Text = ""
            valorActual = ""

            Dim rows() As DataRow = Nothing
            Dim cadena As String = ""

            Dim rGrupos As Array
            For indice As Short = 0 To ListBox2.Items.Count - 1
                rGrupos = Me.DataSet1.XGrupos.Select("grupo = '" & ListBox2.Items(indice) & "'").ToArray

                If cadena = "" Then
                    ' Takes the first match, so every name in ListBox2 must exist in XGrupos.
                    cadena = CType(rGrupos(0), DataSet1.XGruposRow).id_grupo
                Else

                    cadena = cadena & "," & CType(rGrupos(0), DataSet1.XGruposRow).id_grupo
                End If
            Next

            rows = Me.DataSet1.XGrupos_x_XAplicacion.Select("id_grupo in (" & cadena & ")")

            If rows IsNot Nothing Then
                Dim alColumnas As New ArrayList()
                ' A width of 0 hides the key column while keeping it readable for BGenerar_Click.
                alColumnas.Add(New COLUMNAS("clave", 0S))
                alColumnas.Add(New COLUMNAS("Aplicacion", 300S))

                Dim dLista As New ArrayList
                For fila As Short = 0 To rows.Count - 1
                    ' Columns 3 and 4 of each link row supply the application key and name.
                    dLista.Add(New DATOS(rows.ElementAt(fila).Item(3).ToString,
                                         rows.ElementAt(fila).Item(4).ToString, ""))
                Next

                ' The list view returned by ConfiguraListView replaces the field.
                lvAplicaciones = Administracion_DLLS.MCompartido.ConfiguraListView(lvAplicaciones, alColumnas, dLista, True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Linear search by exact name that returns the first match's id, or -1 for an empty list or no
    ''' match.
    ''' </summary>
    Private Function RegresaClaveGrupo(ByVal lGruposCompleta As ArrayList, ByVal grupo As String) As Short
        If lGruposCompleta IsNot Nothing AndAlso lGruposCompleta.Count > 0 Then
            For indice As Short = 0 To lGruposCompleta.Count - 1
                If grupo = CType(lGruposCompleta(indice), GRUPOS).grupo Then
                    Return CType(lGruposCompleta(indice), GRUPOS).id_grupo
                End If
            Next
        End If

        Return -1
    End Function

    Private Sub bPasar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPasar.MouseLeave
        CType(sender, Button).ForeColor = Color.Green
        CType(sender, Button).BackColor = Color.White
    End Sub

    Private Sub bPasar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bPasar.MouseMove
        CType(sender, Button).ForeColor = Color.White
        CType(sender, Button).BackColor = Color.Green
    End Sub

    Private Sub bRegresar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRegresar.MouseLeave
        CType(sender, Button).ForeColor = Color.Orange
        CType(sender, Button).BackColor = Color.White
    End Sub

    Private Sub bRegresar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bRegresar.MouseMove
        CType(sender, Button).ForeColor = Color.White
        CType(sender, Button).BackColor = Color.Orange
    End Sub
End Class
