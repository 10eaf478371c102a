' Builds GRANT EXECUTE statements that give the users of one group in one faculty access to the
' stored procedures of that group's applications, and can run the script on a database the user
' picks. On load the form fills the lookup tables and asks for that target connection. Choosing a
' faculty narrows the group list, and choosing a group lists its applications. Generar looks up
' users and procedures and writes the script into tbResultados. Asignar runs that text as it
' stands against ConexionBD, so the text box is the hand-off between the two steps.
Imports System.Data.SqlClient
Public Class FGeneraCodigoxGrupos
    Const SUPERVISORESCOLARVISUAL = 1
    ''' <summary>
    ''' Id of the chosen group, set when a group is picked and used by Generar to load that group's
    ''' users.
    ''' </summary>
    Dim valorActual As String = ""
    ''' <summary>
    ''' Every generated line starts with this text, with a tab between the keyword and the procedure
    ''' name.
    ''' </summary>
    Dim INICIAL As String = "GRANT EXECUTE ON " & Chr(9)
    Const quote As String = ControlChars.Quote
    ''' <summary>
    ''' Connection string of the database where the grants run; empty means none was entered, which
    ''' Asignar checks before executing.
    ''' </summary>
    Dim ConexionBD As String = ""

    'Constantes para la relación de permisos en base a la facultad.
    Const HABITAT = "015"
    Const DERECHO = "020"
    Const MEDICINA = "009"
    Const ECONOMIA = "019"
    Const ESTOMATOLOGIA = "011"
    Const CONTADURIA = "018"
    ''' <summary>
    ''' This is the only faculty code that AsignaGruposxFacultad matches to a fixed group list.
    ''' </summary>
    Const C_INFORMACION = "081"
    ''' <summary>
    ''' Saves the given string in the ChangeConnectionString setting at construction, before Load
    ''' fills any table.
    ''' </summary>
    Public Sub New(cadena As String)

        InitializeComponent()
        My.Settings.ChangeConnectionString = cadena

    End Sub
    Private Sub FConsultas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' XGrupos first: filling the faculties selects the first one, which lists its groups.
        Me.XGruposTableAdapter.Fill(Me.DataSet1.XGrupos)
        Me.XFacultadesTableAdapter.Fill(Me.DataSet1.XFacultades)
        Me.XGrupos_x_XAplicacionTableAdapter.Fill(Me.DataSet1.XGrupos_x_XAplicacion)
        ' Setting Text shows a placeholder without selecting any item.
        cbGrupos.Text = "{seleccionar}"
        cbFacultad.Text = "{seleccionar}"
        ' Asks for the target connection once at startup; cancelling leaves ConexionBD empty, and
        ' Asignar offers the dialog again.
        ConectarBaseAsignacion()
    End Sub

    ''' <summary>
    ''' Both callers discard the result; what counts is whether ConexionBD is left filled or
    ''' cleared.
    ''' </summary>
    Private Function ConectarBaseAsignacion()
        Dim frmIBD As New FIngresarBD
        frmIBD.Owner = Me
        Dim dr = frmIBD.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            ConexionBD = frmIBD.CadenaConexion
            Return True
        Else
            ConexionBD = ""
            Return False
        End If
    End Function
    Private Sub cbGrupos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGrupos.SelectedIndexChanged

        ' Index -1 occurs when the faculty handler clears the selection, so nothing is rebuilt
        ' then.
        If CType(sender, ComboBox).SelectedIndex <> -1 Then
            Me.bGenerar.Visible = True
            tbResultados.Text = ""
            valorActual = ""
            Dim rArreglo() As DataRow = Nothing
            ' The first column of the chosen group row goes into the filter, e.g. group 7 gives
            ' "id_grupo = 7".
            rArreglo = Me.DataSet1.XGrupos_x_XAplicacion.Select("id_grupo = " & CType(sender, ComboBox).SelectedItem(0))
            valorActual = CType(sender, ComboBox).SelectedItem(0)

            ' Select returns an empty array rather than Nothing, so with no matches the list is
            ' rebuilt with no items and Generar reports no data.
            If rArreglo IsNot Nothing Then
                Dim encabezado As New ArrayList
                ' A width of 0 keeps the key column out of sight.
                encabezado.Add(New COLUMNAS("clave", 0S))
                encabezado.Add(New COLUMNAS("Aplicacion", 300S))

                Dim datosAplicaciones As New ArrayList
                For k As Short = 0 To rArreglo.Count - 1
                    ' Columns 3 and 4 of each link row are paired with the 'clave' and
                    ' 'Aplicacion' headers.
                    datosAplicaciones.Add(New DATOS(rArreglo.ElementAt(k)(3).ToString, rArreglo.ElementAt(k)(4).ToString, ""))
                Next

                Me.lvAplicaciones = ConfiguraListView(Me.lvAplicaciones, encabezado, datosAplicaciones, True)
            End If

        End If
    End Sub

    Private Sub BGenerar_Click(sender As Object, e As EventArgs) Handles bGenerar.Click
        ' Generar is shown only after a group was chosen, so the list holds that group's
        ' applications.
        If Me.lvAplicaciones.Items.Count > 0 Then '<<Validamos que haya al menos una Aplicación
            'Primero, cargamos todas las aplicaciones de la lista en un arreglo
            Dim lAplicaciones As New ArrayList
            For i As Short = 0 To Me.lvAplicaciones.Items.Count - 1
                ' SubItems(0) is the first column's text, under the 'clave' header added first.
                lAplicaciones.Add(Me.lvAplicaciones.Items(i).SubItems(0).Text)
            Next

            Dim prefijo As String
            ' The third column of the faculty row is the login prefix; its first column filters
            ' the users below.
            prefijo = Me.cbFacultad.SelectedItem(2).ToString

            Me.XUsuariosxGrupoTableAdapter.Fill(Me.DataSet1.XUsuariosxGrupo, valorActual, Me.cbFacultad.SelectedItem(0).ToString())


            ' Groups whose second column is "WEB" get bare user names; others get prefix plus
            ' backslash, e.g. prefix "DOM" and user "a" give "DOM\a".
            If Me.cbGrupos.SelectedItem(1).ToString <> "WEB" Then
                If prefijo.Trim <> "" Then
                    prefijo += "\"
                End If
            Else
                prefijo = ""
            End If


            Dim Usuarios As String = ""
            If Me.DataSet1.XUsuariosxGrupo IsNot Nothing AndAlso Me.DataSet1.XUsuariosxGrupo.Rows.Count > 0 Then
                For j As Short = 0 To Me.DataSet1.XUsuariosxGrupo.Rows.Count - 1
                    ' With users a and b the list becomes "DOM\a" , "DOM\b" with a trailing space,
                    ' ready to follow " to ".
                    If Usuarios = "" Then
                        Usuarios = quote & prefijo & Me.DataSet1.XUsuariosxGrupo.Rows(j)("usuario") & quote + " "
                    Else
                        Usuarios += ", " & quote & prefijo & Me.DataSet1.XUsuariosxGrupo.Rows(j)("usuario") & quote + " "
                    End If
                Next

            End If

            If Usuarios = "" Then
                ' This exact text also tells Asignar that there is nothing to execute.
                tbResultados.Text = "No hay usuarios"
            Else


                ' Procedures are read through the conexion setting, not through ConexionBD, where
                ' the grants are run.
                Dim tablaProcedimientos = XProcedimientos_Regresa_BD(lAplicaciones, New System.Data.SqlClient.SqlConnection(My.Settings.conexion))
                'Loop Principal que se encargará de crear los Grant's
                If tablaProcedimientos IsNot Nothing AndAlso tablaProcedimientos.Rows.Count > 0 Then
                    Dim ResultadoFinal As String = ""

                    Dim bPermisoParam As Boolean = False

                    For k As Short = 0 To tablaProcedimientos.Rows.Count - 1
                        ' Each procedure yields one line, e.g. GRANT EXECUTE ON <tab>dbo.P to
                        ' "DOM\a" ; the column name must match the result set exactly.
                        ResultadoFinal += INICIAL & tablaProcedimientos.Rows(k)("prodecimiento") & " to " & Usuarios & ControlChars.NewLine

                        'Verificar si el procedimiento se ejecutará con parámetros o no
                        If CType(tablaProcedimientos.Rows(k)("usa_parametros"), Boolean) = True Then
                            bPermisoParam = True
                        End If
                    Next

                    tbResultados.Text = ResultadoFinal

                    'Se concatena la asignación de permisos para tipo tabla parámetros
                    If bPermisoParam = True Then
                        ' Grants use of the dbo.Parametros table type to the same user list.
                        tbResultados.Text = tbResultados.Text + ControlChars.NewLine + "GRANT EXECUTE ON TYPE::[dbo].[Parametros] to " + Usuarios
                    End If

                    ' Asignar becomes visible only once a script has been produced.
                    bAsignar.Visible = True
                Else

                    MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If

            End If

        Else
            MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub BAsignar_Click(sender As Object, e As EventArgs) Handles bAsignar.Click
        If ConexionBD <> "" Then
            ' The text box content is the script, so it is sent exactly as it stands.
            If tbResultados.Text <> "" AndAlso tbResultados.Text <> "No hay usuarios" Then
                EjecutarAsignacion(tbResultados.Text)
            Else
                MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Else
            MessageBox.Show("No se ingresaron datos conexión para poder realizar la asignación de permisos.", "SIN CONEXIÓN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' With no target connection, the user is offered the connection dialog right away.
            CambiarConexion()
        End If

    End Sub


    ''' <summary>
    ''' Sends the whole multi-line script as one batch through a single command on ConexionBD.
    ''' </summary>
    Private Sub EjecutarAsignacion(ByVal ejecucion As String)
        Dim SQLConexion = New SqlConnection(ConexionBD)
        Try


            SQLConexion.Open()
            Using comando As New SqlCommand(ejecucion, SQLConexion)
                comando.ExecuteNonQuery()
            End Using

            MessageBox.Show("Se han otorgado los permisos correctamente", "PERMISOS OTORGADOS", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Any SQL or connection error is shown with its message instead of being thrown.
            MessageBox.Show("No se pudo ejecutar el otorgamiento de permisos." + ControlChars.NewLine + ex.Message(), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            If SQLConexion.State = ConnectionState.Open Then
                SQLConexion.Close()
            End If
            ' Runs after success and after failure, so each execution ends with the offer to
            ' switch databases.
            CambiarConexion()

        End Try

    End Sub

    Private Sub CambiarConexion()
        Dim v = MessageBox.Show("¿Te gustaría ingresar nuevos datos de  conexión?", "INGRESAR NUEVA CONEXIÓN", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If v = Windows.Forms.DialogResult.Yes Then
            ConectarBaseAsignacion()
        End If
    End Sub
    ''' <summary>
    ''' Passes the application keys as a one-column table parameter to XProcedimientos_Regresa and
    ''' returns its rows. It returns Nothing for an empty result, for a first cell equal to 0, or on
    ''' an error, after showing that error. It opens and closes the connection it is given.
    ''' </summary>
    Public Function XProcedimientos_Regresa_BD(ByVal lAplicaciones As ArrayList, ByVal sqlconexion As SqlConnection) As DataTable
        Dim valor As Short = 0
        Dim tabladatos_PR As DataTable = Nothing
        ' This single-column table is the shape of @param; SqlClient sends a DataTable value as a
        ' structured parameter.
        Dim param As New DataTable

        param.Columns.Add("valor1", Type.GetType("System.String"))      'Aplicaciones

        Dim adaptador As SqlDataAdapter
        If lAplicaciones IsNot Nothing AndAlso lAplicaciones.Count > 0 Then
            For k As Short = 0 To lAplicaciones.Count - 1
                param.Rows.Add(lAplicaciones.Item(k).ToString)
            Next
        End If

        adaptador = New SqlDataAdapter("XProcedimientos_Regresa", sqlconexion)
        adaptador.SelectCommand.CommandType = CommandType.StoredProcedure
        adaptador.SelectCommand.Parameters.AddWithValue("@param", param)
        ' The timeout is in seconds, so the call may wait a little over half an hour.
        adaptador.SelectCommand.CommandTimeout = 2000
        Try
            sqlconexion.Open()

            tabladatos_PR = New DataTable
            adaptador.Fill(tabladatos_PR)
            adaptador.Dispose()
            sqlconexion.Close()
            If tabladatos_PR IsNot Nothing AndAlso tabladatos_PR.Rows.Count > 0 Then
                ' A first cell equal to 0 is read as the procedure's empty answer and treated like
                ' no rows.
                If tabladatos_PR.Rows(0)(0) = 0 Then
                    Return Nothing
                End If
                Return tabladatos_PR
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try

        ' Reached after an error or an empty result; closes the connection if Fill left it open.
        If sqlconexion.State = ConnectionState.Open Then
            sqlconexion.Close()
        End If
        adaptador.Dispose()
        Return Nothing

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles bCopiar.Click

        If tbResultados.Text.Length = 0 Then
            MessageBox.Show("No hay texto para copiar", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Clears the clipboard before placing the whole script on it as plain text.
            Clipboard.Clear()
            Clipboard.SetText(tbResultados.Text)
            MessageBox.Show("Texto copiado al portapapeles", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub bGenerar_MouseLeave(sender As Object, e As EventArgs) Handles bGenerar.MouseLeave
        CType(sender, Button).ForeColor = Color.Blue
        CType(sender, Button).BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Hovering inverts the button colours, and leaving restores blue on white; the Copiar pair
    ''' does the same in green.
    ''' </summary>
    Private Sub bGenerar_MouseMove(sender As Object, e As MouseEventArgs) Handles bGenerar.MouseMove
        CType(sender, Button).ForeColor = Color.White
        CType(sender, Button).BackColor = Color.Blue
    End Sub

    Private Sub bCopiar_MouseLeave(sender As Object, e As EventArgs) Handles bCopiar.MouseLeave
        CType(sender, Button).ForeColor = Color.Green
        CType(sender, Button).BackColor = Color.White
    End Sub

    Private Sub bCopiar_MouseMove(sender As Object, e As MouseEventArgs) Handles bCopiar.MouseMove
        CType(sender, Button).ForeColor = Color.White
        CType(sender, Button).BackColor = Color.LightGreen
    End Sub

    Private Sub cbFacultad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFacultad.SelectedIndexChanged
        If CType(sender, ComboBox).SelectedIndex <> -1 Then
            ' Unbinding first so the combo drops the previous faculty's groups before the new
            ' table is bound.
            cbGrupos.DataSource = Nothing
            ' The filter comes from AsignaGruposxFacultad, e.g. faculty "081" gives "id_grupo
            ' in(7,1,2,13,8,3,5,6)"; any other code gives "id_grupo not in(0)".
            Dim esteArreglo As DataRow() = Me.DataSet1.XGrupos.Select(AsignaGruposxFacultad(CType(sender, ComboBox).SelectedItem(0))).ToArray

            ' Sorts the matching groups by name for display.
            Dim OrderedList = From row In esteArreglo
                  Order By row("grupo")

            ' CopyToDataTable throws when there are no rows, so a faculty without groups gets an
            ' empty copy of XGrupos.
            Dim SortedDT = If(esteArreglo.Length = 0, Me.DataSet1.XGrupos.Clone, OrderedList.CopyToDataTable)

            cbGrupos.DataSource = SortedDT

            cbGrupos.DisplayMember = "grupo"
            cbGrupos.ValueMember = "id_grupo"

            Me.lbGrupos.Visible = True
            Me.cbGrupos.Visible = True
            Me.lbAplicaciones.Visible = True
            Me.lvAplicaciones.Visible = True
            ' The previous group's applications, script and Asignar button are cleared so nothing
            ' carries over to the new faculty.
            Me.lvAplicaciones.Clear()
            Me.bGenerar.Visible = False
            Me.bAsignar.Visible = False
            tbResultados.Text = ""

            CType(sender, ComboBox).SelectionLength = 0
            ' No group stays selected, so Generar remains hidden until the user picks one.
            cbGrupos.SelectedIndex = -1
            cbGrupos.Text = "{seleccionar}"
            cbGrupos.SelectAll()
            cbGrupos.Focus()
        Else
            ' With no faculty chosen, the group and application controls are hidden again.
            Me.lbGrupos.Visible = False
            Me.cbGrupos.Visible = False
            Me.lbAplicaciones.Visible = False
            Me.lvAplicaciones.Visible = False
            Me.bGenerar.Visible = False
            tbResultados.Text = ""
        End If


    End Sub

#Region "Modificaciones para asignación de permisos"
    ''' <summary>
    ''' Returns a DataTable.Select filter on id_grupo for the given faculty code.
    ''' </summary>
    Private Function AsignaGruposxFacultad(facultad As String) As String

        Select Case facultad
            Case C_INFORMACION
                Return "id_grupo in(7,1,2,13,8,3,5,6)"
        End Select

        ' Any faculty without its own list sees every group except id 0.
        Return "id_grupo not in(0)"

    End Function

#End Region
End Class
