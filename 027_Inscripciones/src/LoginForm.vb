' Logs a student into the curriculum map, choosing how to check the student by the Windows account
' running the program. On load, Validar_Usuario looks the current account up in the directory;
' membership in either staff group hides the password controls and clears
' bandera_validar_constrena, so OK needs only a student key. Otherwise the user ticks one of two
' mutually exclusive boxes: the grades password is checked by the ConsultaC stored procedure, and
' the portal password by a Windows logon against tb_dominio. Refused passwords are counted, and
' the third closes the form. A valid key leads to Validar_Datos_Usuario, which loads the student's
' curriculum, shows FMapaCurricular modally while this form is hidden, and then resets the form
' for the next student. Option Compare Text makes the "=" string comparisons here
' case-insensitive, while the Contains and Replace calls stay case-sensitive.
Option Compare Text

Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.DirectoryServices
Imports System.Text
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Compartida

Public Class LoginForm

    ''' <summary>
    ''' Nombres de los Grupos de seguridad con los que se va a conectar
    ''' </summary>
    ''' <remarks></remarks>
    Private Const GPO_SUP_ESC As String = "SupervisoresEscolarVisual"
    ''' <summary>
    ''' Both group names are searched for as substrings of the joined memberOf values in
    ''' Validar_Usuario, and Load compares grupo against them to pick staff mode.
    ''' </summary>
    Private Const GRUPO_COMP As String = "grupo-computacion"
    
    ''' <summary>
    ''' True means password mode, where a checkbox, a password and a domain are required. Load sets
    ''' it False for staff accounts. It also chooses the application value and the authenticated
    ''' flag passed to the map.
    ''' </summary>
    Private bandera_validar_constrena As Boolean

    Private Const MAX As Short = 3 ' Número máximo antes de aparecer -- Acceso defendido para este sistema --

    ''' <summary>
    ''' Reset only in Load, so refusals add up across every attempt made while the form is open,
    ''' successful ones included.
    ''' </summary>
    Private oportunidades As Short = 0 ' Número de oportunidades
    Private autenticado As Boolean = False ' ¿Esta autenticado?
    Private tipo_usuario_validado As ForAll.USUARIOS ' Tipo de usuario

    ''' <summary>
    ''' Created in Load but not opened there. Each database method opens it around its own query and
    ''' closes it again before returning.
    ''' </summary>
    Private sqlconexion As SqlConnection
    ''' <summary>
    ''' Filled by Validar_Usuario during Load and passed to the map. Both are cleared to empty
    ''' strings after each student lookup, and nothing but Load sets them again.
    ''' </summary>
    Private grupo, usuario As String

    ''' <summary>
    ''' Values without an explicit number continue from the one before: NETWORK = 3, BATCH = 4,
    ''' SERVICE = 5, NETWORK_CLEARTEXT = 8, NEW_CREDENTIALS = 9. Only the interactive type is used.
    ''' </summary>
    Enum LogonType
        LOGON32_LOGON_INTERACTIVE = 2
        LOGON32_LOGON_NETWORK
        LOGON32_LOGON_BATCH
        LOGON32_LOGON_SERVICE
        LOGON32_LOGON_UNLOCK = 7
        LOGON32_LOGON_NETWORK_CLEARTEXT
        LOGON32_LOGON_NEW_CREDENTIALS
    End Enum

    ''' <summary>
    ''' Win32 LogonUser returns nonzero on success and writes the new token handle to phToken. A
    ''' provider of 0 selects the default logon provider.
    ''' </summary>
    Private Declare Auto Function LogonUser Lib "Advapi32.dll" (ByVal lpszUsername As String, ByVal lpszDomain As String, ByVal lpszPassword As String, ByVal dwLogonType As LogonType, ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Integer
    Private Declare Auto Function CloseHandle Lib "kernel32.dll" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' The result comes from the token variable, not from LogonUser's return value: a nonzero
    ''' handle converts to True. Any exception is swallowed, which leaves the token at zero and
    ''' gives False.
    ''' </summary>
    Private Function IsNTPasswordValid(ByVal Username As String, ByVal Password As String, Optional ByVal Domain As String = "") As Boolean
        Dim token As IntPtr = IntPtr.Zero
        Try
            ' In VB, Nothing also equals "", so a null domain falls back to the same default.
            If Domain = "" Then Domain = "FH0"
            LogonUser(Username, Domain, Password, LogonType.LOGON32_LOGON_INTERACTIVE, 0, token)
            CloseHandle(token)
        Catch ex As Exception
        End Try
        ' The handle number remains in the variable after CloseHandle, so the check still tells
        ' whether a token was issued.
        If token.ToInt32 Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Verifica_Datos_Completos runs first, so every branch below sees a key of at most seven
    ''' digits. The grades box is tested before the portal box, and the staff branch opens the map
    ''' with no password check at all.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click


        If Verifica_Datos_Completos() Then 'se verifica que los datos esten completos

            If chb_consulta_calif.CheckState = Windows.Forms.CheckState.Checked Then 'valida si el tipo de contraseña es la consuta de calificaciones

                ' The label is shown and repainted before the blocking query so it appears while
                ' the UI thread waits.
                lab_verificar.Visible = True
                lab_verificar.Refresh()

                If Verificar_Consulta_Calificaciones_BD() Then ' se verifica que la contraseñas corresponda a la consulta de calificaciones
                    Validar_Datos_Usuario(tb_usuario.Text, grupo, usuario)
                Else

                    MessageBox.Show("La CONTRASEÑA o la CLAVE ALUMNO no es válido", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' When Cuenta_Oportunidad returns True the form is already closing, so Exit
                    ' Sub skips clearing the fields.
                    If Cuenta_Oportunidad() Then Exit Sub

                    tb_contraseña.Text = ""
                    tb_contraseña.Refresh()

                    tb_usuario.Text = ""
                    tb_usuario.Select()
                    tb_usuario.Focus()

                End If

            ElseIf chb_portal.CheckState = CheckState.Checked Then 'valida si el tipo de contraseña es el portal de alumnos

                lab_verificar.Visible = True
                lab_verificar.Refresh()

                'se verifica que la contraseñas corresponda al portal de alumnos
                If IsNTPasswordValid(tb_usuario.Text, tb_contraseña.Text, tb_dominio.Text) Then
                    ' The domain is the read-only "ALUMNOS" that the portal checkbox places in
                    ' tb_dominio.
                    Validar_Datos_Usuario(tb_usuario.Text, grupo, usuario)
                Else
                    MessageBox.Show("La CONTRASEÑA o la CLAVE ALUMNO no es válido", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    If Cuenta_Oportunidad() Then Exit Sub

                    tb_contraseña.Text = ""
                    tb_contraseña.Refresh()

                    tb_usuario.Text = ""
                    tb_usuario.Select()
                    tb_usuario.Focus()

                End If

            ElseIf bandera_validar_constrena = False Then
                ' Staff mode: the key alone is enough to open the map.
                Validar_Datos_Usuario(tb_usuario.Text, grupo, usuario)

            Else
                MessageBox.Show("Debe seleccionar una opción para ingresar", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

        ' Reached on every path except an early Exit Sub, which hides the label again after any
        ' check.
        lab_verificar.Visible = False
        lab_verificar.Refresh()

    End Sub

    ''' <summary>
    ''' Counts a refused password; at the MAX-th the access is denied and the form closes (True).
    ''' </summary>
    Private Function Cuenta_Oportunidad() As Boolean
        ' With MAX = 3, the first and second refusals return False and the third shows the stop
        ' message and closes the form.
        oportunidades += 1
        If oportunidades < MAX Then Return False
        MessageBox.Show("-- Acceso defendido para este sistema --", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Me.Close()
        Return True
    End Function

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every input starts disabled. A non-staff user gets tb_contraseña and tb_usuario back only by
    ''' ticking a checkbox, while a staff user gets tb_usuario enabled right away and never sees the
    ''' password, domain or option controls.
    ''' </summary>
    Private Sub LoginForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        oportunidades = 0
        bandera_validar_constrena = True

        sqlconexion = New SqlConnection(My.Settings.TMP_escolarConnectionString.ToString())

        tb_contraseña.Enabled = False
        tb_contraseña.Refresh()

        tb_dominio.Enabled = False
        tb_dominio.Refresh()

        tb_usuario.Enabled = False
        tb_usuario.Refresh()

        lab_verificar.Visible = False
        lab_verificar.Refresh()

        ' The return value is ignored. An account that is not found, or belongs to neither group,
        ' leaves grupo empty and the form in password mode.
        Validar_Usuario("")

        If grupo = GPO_SUP_ESC OrElse grupo = GRUPO_COMP Then

            tb_contraseña.Visible = False
            tb_contraseña.Refresh()

            lab_contrasena.Visible = False
            lab_contrasena.Refresh()

            bandera_validar_constrena = False

            gb_tipo_contrasena.Visible = False
            gb_tipo_contrasena.Refresh()

            lab_dominio.Visible = False
            lab_dominio.Refresh()

            tb_dominio.Visible = False
            tb_dominio.Refresh()

            tb_usuario.Enabled = True
            tb_usuario.Select()
            tb_usuario.Focus()


        End If

    End Sub

    ''' <summary>
    ''' Checks each character on its own and stops at the first non-digit with a message; for
    ''' example "12a" fails at index 2. An empty string passes, because the loop never runs.
    ''' </summary>
    Private Function EsNumerico(ByVal clave_unica As String) As Boolean

        Dim caracter As Char

        For i As Integer = 0 To clave_unica.Length - 1
            caracter = clave_unica.Chars(i)

            If Not IsNumeric(caracter) Then
                MessageBox.Show(" ¡ LA CLAVE ALUMNO SOLO LLEVA NUMEROS !", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Next

        Return True

    End Function


    ''' <summary>
    ''' The adapter uses the connection passed in, but opening and closing go through
    ''' Me.sqlconexion; the only caller passes that same field. The method returns the table only
    ''' when it has rows, and returns Nothing on no rows or on an exception.
    ''' </summary>
    Private Function Consulta_Alumno_BD(ByVal clave_unica As String, ByVal sqlconexion As SqlConnection) As DataTable

        Dim sqlconsulta_alumno_curricula As New SqlDataAdapter("Consulta_Carrera_Plan_Generacion", sqlconexion)

        Dim Consulta_Alumno_curricula As New DataTable

        sqlconsulta_alumno_curricula.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_unica", SqlDbType.Int, 7))
        sqlconsulta_alumno_curricula.SelectCommand.Parameters("@clave_unica").Value = clave_unica
        sqlconsulta_alumno_curricula.SelectCommand.CommandType = CommandType.StoredProcedure

        Try
            ' Because the connection is opened here, Fill leaves it open, so each exit path has to
            ' close it itself.
            Me.sqlconexion.Open()

            sqlconsulta_alumno_curricula.Fill(Consulta_Alumno_curricula)

            If (Not (Consulta_Alumno_curricula Is Nothing)) AndAlso Consulta_Alumno_curricula.Rows.Count > 0 Then
                Me.sqlconexion.Close()

                If Not (sqlconsulta_alumno_curricula Is Nothing) Then
                    sqlconsulta_alumno_curricula.Dispose()
                    sqlconsulta_alumno_curricula = Nothing
                End If

                Return Consulta_Alumno_curricula
            End If

        Catch Excep As Exception
            MessageBox.Show(Excep.Message.ToString + "Ocurrió una excepción al consultar datos", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Update()

        End Try

        ' Reached on an empty result or after an exception; it closes the connection and discards
        ' the table.
        If Me.sqlconexion.State = ConnectionState.Open Then Me.sqlconexion.Close()

        If Not (Consulta_Alumno_curricula Is Nothing) Then
            Consulta_Alumno_curricula.Dispose()
            Consulta_Alumno_curricula = Nothing
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Checking one option unchecks the other. Setting chb_consulta_calif to Unchecked raises its
    ''' own handler, which leaves the inputs enabled because chb_portal is already checked.
    ''' </summary>
    Private Sub chb_portal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_portal.CheckedChanged

        Dim c1 As CheckBox
        c1 = sender

        If c1.Checked Then

            chb_consulta_calif.CheckState = Windows.Forms.CheckState.Unchecked
            Deshabilita_Controles(True)

            ' Fixed and read-only, so the portal logon always targets this domain.
            tb_dominio.Text = "ALUMNOS"
            tb_dominio.Enabled = False
            tb_dominio.Refresh()

            tb_usuario.Focus()
            tb_usuario.Select()
            tb_usuario.Refresh()

        Else

            If chb_consulta_calif.CheckState = Windows.Forms.CheckState.Unchecked Then

                Deshabilita_Controles(False)

            End If

        End If

    End Sub

    Private Sub chb_consulta_calif_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb_consulta_calif.CheckedChanged

        Dim c As CheckBox
        c = sender

        If c.Checked Then

            chb_portal.CheckState = Windows.Forms.CheckState.Unchecked

            Deshabilita_Controles(True)

            ' This path verifies the password through ConsultaC, which takes no domain; the value
            ' only satisfies the non-empty domain check.
            tb_dominio.Text = "FH0"
            tb_dominio.Enabled = False
            tb_dominio.Refresh()

            tb_usuario.Focus()
            tb_usuario.Select()
            tb_usuario.Refresh()

        Else

            If chb_portal.CheckState = Windows.Forms.CheckState.Unchecked Then

                Deshabilita_Controles(False)

            End If

        End If


    End Sub

    ''' <summary>
    ''' The argument is copied straight to Enabled, so True enables both text boxes and False
    ''' disables them.
    ''' </summary>
    Private Sub Deshabilita_Controles(ByVal accion As Boolean)

        tb_contraseña.Enabled = accion
        tb_contraseña.Refresh()

        tb_usuario.Enabled = accion
        tb_usuario.Refresh()

    End Sub


    ''' <summary>
    ''' Any row returned by ConsultaC for the key and password counts as a match. Key "1234567" is
    ''' sent as the integer 1234567; the seven-digit limit checked earlier keeps it within Int. Only
    ''' SqlException is caught here.
    ''' </summary>
    Private Function Verificar_Consulta_Calificaciones_BD() As Boolean

        Dim sqladpt_consulta As SqlDataAdapter
        Dim tb_consulta As DataTable = Nothing

        sqladpt_consulta = New SqlDataAdapter("ConsultaC", sqlconexion)
        sqladpt_consulta.SelectCommand.CommandType = CommandType.StoredProcedure
        sqladpt_consulta.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave", SqlDbType.Int, 7))
        sqladpt_consulta.SelectCommand.Parameters("@clave").Value = CLng(tb_usuario.Text)
        sqladpt_consulta.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@contraseña", SqlDbType.VarChar, 50))
        sqladpt_consulta.SelectCommand.Parameters("@contraseña").Value = tb_contraseña.Text

        Try

            sqlconexion.Open()

            tb_consulta = New DataTable
            sqladpt_consulta.Fill(tb_consulta)

            ' The adapter is disposed and the connection closed before the row test, so a success
            ' returns with nothing left open.
            sqladpt_consulta.Dispose()
            sqlconexion.Close()

            If (Not (tb_consulta Is Nothing) AndAlso tb_consulta.Rows.Count > 0) Then
                Return True

            End If

        Catch sqlexc As SqlException

            MessageBox.Show(sqlexc.ToString, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

        sqladpt_consulta.Dispose()

        If sqlconexion.State = ConnectionState.Open Then sqlconexion.Close()

        Return False

    End Function


    ''' <summary>
    ''' Checks run in order: option selected, key present, password present, domain present, digits
    ''' only, length. In staff mode only the key checks apply.
    ''' </summary>
    Private Function Verifica_Datos_Completos() As Boolean

        If bandera_validar_constrena = True Then
            If chb_consulta_calif.CheckState = CheckState.Unchecked AndAlso chb_portal.CheckState = CheckState.Unchecked Then
                MessageBox.Show("Debe seleccionar una opción para ingresar", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

            End If
        End If

        ' Comparing with "" also catches Nothing under VB string comparison.
        If tb_usuario.Text = "" OrElse tb_usuario.Text.Length = 0 Then
            MessageBox.Show("Es necesario que escriba su CLAVE ALUMNO", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End If

        If bandera_validar_constrena = True Then
            If tb_contraseña.Text = "" OrElse tb_contraseña.Text.Length = 0 Then
                MessageBox.Show("Es necesario que escriba su Contraseña", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

            End If
        End If

        If bandera_validar_constrena = True Then
            If tb_dominio.Text = "" OrElse tb_dominio.Text.Length = 0 Then
                MessageBox.Show("Es necesario que exista un dominio", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

            End If
        End If

        If EsNumerico(tb_usuario.Text) = False Then
            Return False

        End If

        ' No message is shown here; "12345678" passes the digit check and is then refused without
        ' a word.
        If NumeroCaracteresValido(tb_usuario.Text) = False Then
            Return False

        End If

        Return True


    End Function

    ''' <summary>
    ''' Looks up the student by key and uses the first row's carrera, plan and generation to build
    ''' the map, then resets the form whether or not a student was found.
    ''' </summary>
    Private Function Validar_Datos_Usuario(ByVal clave_unica As String, ByVal grupo As String, ByVal usuario As String) As Boolean

        Dim ctrl_consulta_alumno_curricula As DataTable = Consulta_Alumno_BD(clave_unica, sqlconexion)

        If (Not (ctrl_consulta_alumno_curricula Is Nothing)) AndAlso ctrl_consulta_alumno_curricula.Rows.Count > 0 Then

            ' The student's carrera, plan and generation go to the map, with the periods of today.
            Dim alumno As DataRow = ctrl_consulta_alumno_curricula.Rows(0)
            Dim ciclos As New Calcular_Ciclo_Periodo.CiclosEscolaresFacade(My.Settings.TMP_escolarConnectionString)
            ' Both cycles come from the same call with 6 and today's date, differing only in the
            ' final Boolean; only CicloEscolarActual of each is kept.
            Dim ciclo_act As Calcular_Ciclo_Periodo.CicloEscolar = ciclos.GetCicloEscolarActualYAnterior(6, Date.Today, False).CicloEscolarActual
            Dim ciclo_ins As Calcular_Ciclo_Periodo.CicloEscolar = ciclos.GetCicloEscolarActualYAnterior(6, Date.Today, True).CicloEscolarActual
            Dim f_mapa As New FMapaCurricular(My.Settings.TMP_escolarConnectionString, alumno("clave_carrera").ToString(), CShort(alumno("clave_plan_estudios")), CShort(alumno("generacion")))
            ' A student who gave a password opens the map authenticated, staff unauthenticated; both in the
            ' process of today's calendar (CalendarioProcesos).
            Dim proceso As ForAll.PROCESO_CALENDARIO = New ForAll().RetornaProcesoCalendarioActual(sqlconexion, Date.Today)
            f_mapa.FMapaCurricular(clave_unica, grupo, usuario, alumno("clave_grado").ToString(), proceso.ToString(), ciclo_act.Ciclo, ciclo_act.Periodo, ciclo_ins.Ciclo, ciclo_ins.Periodo,
                                   If(bandera_validar_constrena, ForAll.APLICACION.WIN_AUTENTICA, ForAll.APLICACION.WIN_INSCRIP), "R"c, bandera_validar_constrena)
            ' The login form is hidden while the map is shown and becomes visible again once the
            ' map closes.
            Me.Visible = False
            Me.Update()
            ' The map closes itself (disposed) when it finds no data for the student.
            If Not f_mapa.IsDisposed Then f_mapa.ShowDialog()

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            If Not (f_mapa Is Nothing) Then
                f_mapa.Dispose()
                f_mapa = Nothing
            End If


            tb_contraseña.Text = ""
            tb_contraseña.Refresh()

            tb_dominio.Text = ""
            tb_dominio.Refresh()

            tb_usuario.Text = ""
            tb_usuario.Select()
            tb_usuario.Focus()

            ' Unchecking the boxes raises their CheckedChanged handlers, which disable the inputs
            ' once both are unchecked.
            chb_consulta_calif.CheckState = Windows.Forms.CheckState.Unchecked
            chb_consulta_calif.Refresh()

            chb_portal.CheckState = Windows.Forms.CheckState.Unchecked
            chb_portal.Refresh()

            ' In password mode the inputs stay disabled until an option is chosen again; staff
            ' mode keeps tb_usuario enabled.
            If bandera_validar_constrena = True Then
                Deshabilita_Controles(False)
            End If

            Me.usuario = ""
            Me.grupo = ""

            Me.Visible = True
            Me.Update()


        Else
            ' The no-data branch repeats the same reset, except that it never hides the form.
            MessageBox.Show("¡ NO EXISTEN DATOS !", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

            tb_contraseña.Text = ""
            tb_contraseña.Refresh()

            tb_dominio.Text = ""
            tb_dominio.Refresh()

            tb_usuario.Text = ""
            tb_usuario.Select()
            tb_usuario.Focus()

            chb_consulta_calif.CheckState = Windows.Forms.CheckState.Unchecked
            chb_consulta_calif.Refresh()

            chb_portal.CheckState = Windows.Forms.CheckState.Unchecked
            chb_portal.Refresh()

            If bandera_validar_constrena = True Then
                Deshabilita_Controles(False)
            End If

            Me.usuario = ""
            Me.grupo = ""
        End If


    End Function

    ''' <summary>
    ''' Declared with no return type, so it returns Object. Up to seven characters are accepted,
    ''' matching the size given for the key parameters.
    ''' </summary>
    Private Function NumeroCaracteresValido(ByVal clave_usuario As String)
        If clave_usuario.Length > 7 Then
            Return False
        End If
        Return True

    End Function


    ''' <summary>
    ''' Uses the Windows account name with the "FH0\" prefix removed, or the argument when one is
    ''' given, and reads its memberOf values from the directory. Returns False when the search
    ''' fails, finds nothing or finds no groups, and True otherwise.
    ''' </summary>
    Private Function Validar_Usuario(Optional ByVal usuario As String = "")

        Dim cuenta As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name

        ' Replace is case-sensitive and matches only this prefix, so an account from any other
        ' domain keeps its prefix.
        cuenta = cuenta.Replace("FH0\", "")

        If Not (usuario = "") Then cuenta = usuario

        Me.usuario = cuenta

        ' The searcher queries the directory named by the setting directorio.
        Dim searcher As New DirectoryServices.DirectorySearcher(New DirectoryServices.DirectoryEntry(My.Settings.directorio))
        ' String.Format has no placeholders here; the result is just the concatenated filter.
        searcher.Filter = String.Format("sAMAccountName=" + cuenta)
        searcher.PropertiesToLoad.Add("memberOf")

        Dim sBuilder As New StringBuilder()
        Dim results As DirectoryServices.SearchResult = Nothing

        Try
            results = searcher.FindOne()
        Catch ex As Exception
            results = Nothing
        End Try

        If results Is Nothing Then

            Return False 'no se encontro el usuario

        Else

            Dim groupCount As Integer = results.Properties("memberOf").Count()

            If groupCount = 0 Then

                Return False
            End If

            Dim i As Integer = 0


            For i = 0 To (groupCount - 1)

                sBuilder.Append(results.Properties("memberOf")(i))
                sBuilder.Append(vbCrLf)

            Next

            ' The match is by substring anywhere in the joined text. An account in both groups
            ' gets GPO_SUP_ESC, because that group is tested first.
            If sBuilder.ToString.Contains(GRUPO_COMP) OrElse sBuilder.ToString.Contains(GPO_SUP_ESC) Then

                If sBuilder.ToString.Contains(GPO_SUP_ESC) Then
                    grupo = GPO_SUP_ESC

                ElseIf sBuilder.ToString.Contains(GRUPO_COMP) Then
                    grupo = GRUPO_COMP
                End If


            End If

            ' True whenever the account has groups, even if neither staff group matched, in which
            ' case grupo keeps its earlier value.
            Return True

        End If

    End Function

    ''' <summary>
    ''' Shows the form modally over padre and returns only once it closes, whether through Cancel or
    ''' after the third refusal.
    ''' </summary>
    Public Sub Inicia_Dlg(ByVal padre As Form)

        Me.ShowDialog(padre)

    End Sub

End Class
