''' <summary>
''' Shows a modal exit dialog where the user picks one of two mutually exclusive checkboxes (exit
''' saving, exit without saving) or cancels, and returns that choice to the caller as an
''' ESTADO_GUARDAR value. The caller uses Muestra_Dialogo_Cerrar, which blocks on ShowDialog and
''' then copies estado_guardar into its ByRef argument. Load resets the state to ERRORR, each
''' checkbox handler switches it to GUARDAR or NO_GUARDAR and unchecks the other box, and clearing
''' the last checked box puts it back to ERRORR. Closing while still in ERRORR shows an error
''' message.
''' </summary>
Public Class FormCerrar
    Dim bandera_guardar As Boolean = False
    Dim bandera_sin_guardar As Boolean = False
    ''' <summary>
    ''' Result handed back to the caller: ERRORR while nothing is chosen, GUARDAR or NO_GUARDAR from
    ''' the checkboxes, REGRESAR from cancel.
    ''' </summary>
    Dim estado_guardar As ESTADO_GUARDAR
    Dim obj_opacidad As COpacidad
    Private Sub chb_salir_sin_guardar_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_salir_sin_guardar.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = CheckState.Checked Then

            estado_guardar = ESTADO_GUARDAR.NO_GUARDAR
            ' Unchecking the other box fires its handler, but that handler's ElseIf sees this box
            ' still checked and does nothing, so the state set here is kept.
            chb_salir_guardando.CheckState = CheckState.Unchecked
            b_salir.Enabled = True
            gb_salida.Size = New System.Drawing.Size(384, 105)
            gb_salida.Refresh()
            Me.Size = New System.Drawing.Size(489, 170)
            Refresh()

        ElseIf chb_salir_guardando.CheckState = CheckState.Unchecked Then
            ' Reached only when neither box is checked, so the exit button cannot be pressed
            ' without a choice.
            b_salir.Enabled = False
            estado_guardar = ESTADO_GUARDAR.ERRORR
            gb_salida.Size = New System.Drawing.Size(300, 105)
            gb_salida.Refresh()
            Me.Size = New System.Drawing.Size(411, 170)
            Refresh()
        End If
    End Sub

    Private Sub chb_salir_guardando_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_salir_guardando.CheckStateChanged
        If DirectCast(sender, CheckBox).CheckState = CheckState.Checked Then
            estado_guardar = ESTADO_GUARDAR.GUARDAR
            chb_salir_sin_guardar.CheckState = CheckState.Unchecked
            b_salir.Enabled = True
            gb_salida.Size = New System.Drawing.Size(384, 105)
            gb_salida.Refresh()
            Me.Size = New System.Drawing.Size(489, 170)
            Refresh()
        ElseIf chb_salir_sin_guardar.CheckState = CheckState.Unchecked Then
            b_salir.Enabled = False
            estado_guardar = ESTADO_GUARDAR.ERRORR
            gb_salida.Size = New System.Drawing.Size(300, 105)
            gb_salida.Refresh()
            Me.Size = New System.Drawing.Size(411, 170)
            Refresh()
        End If
    End Sub

    Private Sub FormCerrar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The exit button is disabled while in ERRORR and cancel sets REGRESAR first, so this
        ' message appears on other close paths, such as the title bar.
        If estado_guardar = ESTADO_GUARDAR.ERRORR Then
            MessageBox.Show("Ocurrió un error al seleccionar la opción", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub b_salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_salir.Click
        Me.Close()
    End Sub

    Private Sub b_cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_cancelar.Click
        bandera_sin_guardar = True
        bandera_guardar = False
        ' Set before Close so FormClosing does not treat a cancel as an error.
        estado_guardar = ESTADO_GUARDAR.REGRESAR
        Me.Close()
    End Sub

    Dim motrar_boton_regresar As Boolean = True
    Sub Muestra_Dialogo_Cerrar(ByRef estado_regreso As ESTADO_GUARDAR, ByVal mostrar_boton_regresar1 As Boolean)
        ' Stored before ShowDialog because Load runs inside that call.
        motrar_boton_regresar = mostrar_boton_regresar1
        Me.ShowDialog()
        estado_regreso = estado_guardar
    End Sub

    Private Sub FormCerrar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reset on every load so a result from an earlier showing does not carry over.
        estado_guardar = ESTADO_GUARDAR.ERRORR
        If motrar_boton_regresar = False Then
        End If

        obj_opacidad = New COpacidad
        obj_opacidad.Comenzar(Me, 70, 50)
        obj_opacidad = Nothing

    End Sub

    Private Sub chb_salir_guardando_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_salir_guardando.CheckedChanged

    End Sub

    Private Sub chb_salir_sin_guardar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_salir_sin_guardar.CheckedChanged

    End Sub
End Class
