Imports System.Data.SqlClient

Public Class FGeneraCodigoxProcedimiento
    ''' <summary>
    ''' Prefix of every procedure grant line built in GenerarAsignaciones; the procedure name from
    ''' cbProcedimiento is appended right after it.
    ''' </summary>
    Private INICIAL As String = "GRANT EXECUTE ON "
    ''' <summary>
    ''' Connection string of the server where the grants are run, taken from the FIngresarBD dialog.
    ''' An empty value means no target was given, and BAsignar_Click refuses to run.
    ''' </summary>
    Private ConexionBD As String = ""

    Public Sub New(cadena As String)
        InitializeComponent()
        ' Assigned right after InitializeComponent, so it is already set when the Load handler
        ' runs the adapter Fill calls.
        My.Settings.ChangeConnectionString = cadena
    End Sub

    Private Sub FConsultas_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' These three tables feed the Select filters in Busca_ProcedimientoXaplicacion,
        ' Busca_GruposXAplicacion and BGenerar_Click. The procedure combo stays hidden until a
        ' faculty is picked.
        Me.XProcedimientosTableAdapter.Fill(Me.DataSet.XProcedimientos)
        Me.XGruposxXAplicacionTableAdapter.Fill(Me.DataSet.XGrupos_x_XAplicacion)
        Me.XFacultadesTableAdapter.Fill(Me.DataSet.XFacultades)
        Me.cbProcedimiento.Text = "{seleccionar}"
        Me.cbFacultad.Text = "{seleccionar}"
        Me.cbProcedimiento.Visible = False
        Me.lbProcedimiento.Visible = False
        ' The target connection is requested once at load. Cancelling the dialog leaves ConexionBD
        ' empty.
        Me.ConectarBaseAsignacion()
    End Sub

    ''' <summary>
    ''' Returns True only when the dialog ends with OK. No caller in this class uses the result.
    ''' </summary>
    Private Function ConectarBaseAsignacion()
        Dim fConexion As New FIngresarBD
        fConexion.Owner = Me
        Dim resultado As DialogResult = fConexion.ShowDialog

        If resultado = Windows.Forms.DialogResult.OK Then
            ConexionBD = fConexion.CadenaConexion
            Return True
        Else
            ConexionBD = ""
            Return False
        End If
    End Function

    Private Sub CbFacultad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFacultad.SelectedIndexChanged
        ' SelectedIndex is -1 when the text is typed rather than picked from the list, so typing
        ' alone never reveals the next control.
        If CType(sender, ComboBox).SelectedIndex <> -1 Then
            Me.cbProcedimiento.Visible = True
            Me.lbProcedimiento.Visible = True
        End If
    End Sub

    Private Sub CbProcedimiento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProcedimiento.SelectedIndexChanged
        If CType(sender, ComboBox).SelectedIndex <> -1 Then
            Me.bGenerar.Visible = True
        End If
    End Sub

    Private Sub BGenerar_Click(sender As Object, e As EventArgs) Handles bGenerar.Click
        Dim xAplicaciones As New List(Of String)
        Dim usa_Parametros As Boolean = False
        Dim filaFacultad As System.Data.DataRow
        Dim gruposAplicacion() As System.Data.DataRow
        Dim HSResultados As HashSet(Of String) = New HashSet(Of String)
        Me.tbResultados.Text = ""

        ' usa_Parametros is passed ByRef and can only be switched to True by the callee.
        xAplicaciones = Me.Busca_ProcedimientoXaplicacion(Me.cbProcedimiento.Text, usa_Parametros)

        ' Nothing comes back when the procedure name has no row in XProcedimientos or the stored
        ' procedure returns no applications.
        If xAplicaciones IsNot Nothing AndAlso xAplicaciones.Count > 0 Then
            For Each aplicacion In xAplicaciones
                gruposAplicacion = Me.Busca_GruposXAplicacion(aplicacion)
                If gruposAplicacion.Length > 0 Then
                    filaFacultad = DataSet.XFacultades.Select("facultad = '" + EscaparFiltro(Me.cbFacultad.Text) + "'").FirstOrDefault
                    ' A typed faculty that matches none gives no users.
                    If filaFacultad IsNot Nothing Then HSResultados.UnionWith(GenerarAsignaciones(filaFacultad, gruposAplicacion, usa_Parametros))
                End If
            Next

            ' The HashSet drops repeated lines. For example, a user found through two groups or
            ' two applications yields one GRANT line, not two.
            If HSResultados IsNot Nothing AndAlso HSResultados.Count > 0 Then
                For Each i In HSResultados
                    ' One statement per line. This exact text, including any edits made in the
                    ' textbox, is what BAsignar_Click later sends as a single batch.
                    Me.tbResultados.Text += i + vbCrLf
                Next
                Me.bAsignar.Visible = True
            Else
                Me.tbResultados.Text = "No hay usuarios"
            End If
        Else
            MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Function GenerarAsignaciones(ByVal facultad As System.Data.DataRow, ByVal grupos() As System.Data.DataRow, ByVal usa_parametros As Boolean)
        Dim HSresultados As HashSet(Of String) = New HashSet(Of String)

        For Each grupo In grupos
            ' This call clears and refills DataSet.XUsuariosxGrupo, so the loop below sees only
            ' this group's users for this faculty. The call must stay before the loop.
            Me.Busca_UsuariosXGrupo(CStr(grupo("id_grupo")), CStr(facultad("id_facultad")))
            For Each usuario As DataRow In DataSet.XUsuariosxGrupo
                Dim aux_nombreusuario As String = ""
                If grupo("grupo").ToString <> "WEB" Then
                    aux_nombreusuario = facultad("clave") & "\" & usuario("usuario")
                Else
                    aux_nombreusuario = usuario("usuario")
                End If
                ' Doubling each double quote keeps the name one quoted identifier, so a"b becomes
                ' "a""b" in the statement.
                aux_nombreusuario = aux_nombreusuario.Replace("""", """""")
                HSresultados.Add(INICIAL + Me.cbProcedimiento.Text + " To " + """" + aux_nombreusuario + """")
                If usa_parametros Then
                    ' When the procedure is flagged as using parameters, the same login also gets
                    ' EXECUTE on the dbo.Parametros table type.
                    HSresultados.Add("GRANT EXECUTE On TYPE:: [dbo].[Parametros] to " + """" + aux_nombreusuario + """")
                End If
            Next
        Next

        Return HSresultados
    End Function

    Private Sub BAsignar_Click(sender As Object, e As EventArgs) Handles bAsignar.Click
        If Me.ConexionBD <> "" Then
            ' Both the empty text and the placeholder message written by BGenerar_Click are
            ' rejected.
            If Me.tbResultados.Text <> "" AndAlso Me.tbResultados.Text <> "No hay usuarios" Then
                EjecutarAsignacion(Me.tbResultados.Text)
            Else
                MessageBox.Show("No hay datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            MessageBox.Show("No se ingresaron datos conexión para poder realizar la asignación de permisos.", "SIN CONEXIÓN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.CambiarConexion()
        End If
    End Sub

    Private Sub EjecutarAsignacion(ByVal ejecucion As String)
        ' The grants go to the server entered in the dialog, not to My.Settings.conexion, which is
        ' used only for the lookups.
        Dim conexion As New SqlConnection(Me.ConexionBD)
        Try
            conexion.Open()
            ' The whole textbox runs as one command. Any exception is shown in the Catch block
            ' instead of being raised.
            Using comando As New SqlCommand(ejecucion, conexion)
                comando.ExecuteNonQuery()
            End Using

            MessageBox.Show("Se han otorgado los permisos correctamente", "PERMISOS OTORGADOS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("No se pudo ejecutar el otorgamiento de permisos." + vbCrLf + ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conexion.State = ConnectionState.Open Then
                conexion.Close()
            End If

            ' Runs after both success and failure, offering to switch the target server before the
            ' next run.
            Me.CambiarConexion()
        End Try
    End Sub

    Private Sub CambiarConexion()
        Dim resp As DialogResult = MessageBox.Show("¿Te gustaría ingresar nuevos datos de  conexión?", "INGRESAR CONEXIÓN", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If resp = Windows.Forms.DialogResult.Yes Then
            Me.ConectarBaseAsignacion()
        End If
    End Sub

    Private Function Busca_ProcedimientoXaplicacion(ByVal nombre As String, ByRef usa_Parametros As Boolean)
        Dim aplicaciones As New List(Of String)
        Dim procedimientos() = DataSet.XProcedimientos.Select("prodecimiento = '" & EscaparFiltro(nombre) & "'")
        If procedimientos.Length = 0 Then
            Return Nothing
        End If
        ' Only the first matching procedure row is used. A new connection is built from
        ' My.Settings.conexion, and XProcedimientos_Regresa_BD opens it.
        Dim tablaDatos As DataTable = XProcedimientos_Regresa_BD(procedimientos(0)("id_procedimiento"), New SqlClient.SqlConnection(My.Settings.conexion))

        If tablaDatos IsNot Nothing AndAlso tablaDatos.Rows.Count > 0 Then
            ' The flag is read from the first row only, and any nonzero value counts as true.
            If tablaDatos.Rows(0)("usa_parametros") <> 0 Then
                usa_Parametros = True
            End If
            For Each dato As DataRow In tablaDatos.Rows
                ' One entry per returned row. Repeated application names are kept, and the HashSet
                ' in BGenerar_Click absorbs the duplicate lines they produce.
                aplicaciones.Add(dato("aplicacion"))
            Next
        End If
        If aplicaciones.Count > 0 Then
            Return aplicaciones
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the filled table only when it has rows. It returns Nothing for an empty result or
    ''' after showing an error message.
    ''' </summary>
    Public Function XProcedimientos_Regresa_BD(ByVal id_procedimiento As Integer,
                                            ByVal sqlconexion As SqlConnection) As DataTable
        Dim Resultado As Short = 0
        Dim dt As New DataTable
        Dim dataadapter As New SqlDataAdapter("XProcedimientos_RegresaxProcedimiento", sqlconexion)
        dataadapter.SelectCommand.CommandType = CommandType.StoredProcedure

        ' Declared BigInt, but the value comes from an Integer argument.
        Dim param1 As New SqlParameter("@id_procedimiento", SqlDbType.BigInt)

        dataadapter.SelectCommand.Parameters.Add(param1)

        dataadapter.SelectCommand.Parameters("@id_procedimiento").Value = id_procedimiento

        Try
            sqlconexion.Open()
            dataadapter.Fill(dt)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If dataadapter IsNot Nothing Then
                    dataadapter.Dispose()
                    dataadapter = Nothing
                End If
                sqlconexion.Close()

                Return dt
            End If
        Catch ex As Exception
            MessageBox.Show("No se pudo recuperar la información del procedimiento." + ex.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing

    End Function

    Private Function Busca_GruposXAplicacion(ByVal nombre As String) As DataRow()
        Dim grupos() = DataSet.XGrupos_x_XAplicacion.Select("aplicacion = '" & EscaparFiltro(nombre) & "'")
        Return grupos
    End Function

    ''' <summary>
    ''' Doubles single quotes for DataTable.Select filter literals, so O'Neil becomes O''Neil and
    ''' cannot end the quoted value early. Nothing is turned into an empty string.
    ''' </summary>
    Private Shared Function EscaparFiltro(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return valor.Replace("'", "''")
    End Function

    Private Sub Busca_UsuariosXGrupo(ByVal grupo As String, ByVal facultad As String)
        ' Clearing first means rows from the previous group do not remain in the table for
        ' GenerarAsignaciones to read.
        Me.DataSet.XUsuariosxGrupo.Clear()
        Me.XUsuariosxGrupoTableAdapter.Fill(Me.DataSet.XUsuariosxGrupo, grupo, facultad)
    End Sub

    Private Sub BCopiar_Click(sender As Object, e As EventArgs) Handles bCopiar.Click
        ' Only empty text is refused, so the "No hay usuarios" placeholder can still be copied.
        If Me.tbResultados.Text.Length = 0 Then
            MessageBox.Show("No hay texto para copiar", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Clipboard.Clear()
            Clipboard.SetText(Me.tbResultados.Text)
            MessageBox.Show("Texto copiado al portapapeles", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
