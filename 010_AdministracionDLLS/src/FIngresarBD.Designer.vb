<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FIngresarBD
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbServidor = New System.Windows.Forms.Label()
        Me.tbServidor = New System.Windows.Forms.TextBox()
        Me.lbBase = New System.Windows.Forms.Label()
        Me.tbBase = New System.Windows.Forms.TextBox()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.bAceptar = New System.Windows.Forms.Button()
        Me.bCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbServidor
        '
        Me.lbServidor.AutoSize = True
        Me.lbServidor.Location = New System.Drawing.Point(12, 15)
        Me.lbServidor.Name = "lbServidor"
        Me.lbServidor.Text = "Servidor:"
        '
        'tbServidor
        '
        Me.tbServidor.Location = New System.Drawing.Point(90, 12)
        Me.tbServidor.Name = "tbServidor"
        Me.tbServidor.Size = New System.Drawing.Size(200, 20)
        Me.tbServidor.TabIndex = 0
        '
        'lbBase
        '
        Me.lbBase.AutoSize = True
        Me.lbBase.Location = New System.Drawing.Point(12, 41)
        Me.lbBase.Name = "lbBase"
        Me.lbBase.Text = "Base:"
        '
        'tbBase
        '
        Me.tbBase.Location = New System.Drawing.Point(90, 38)
        Me.tbBase.Name = "tbBase"
        Me.tbBase.Size = New System.Drawing.Size(200, 20)
        Me.tbBase.TabIndex = 1
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Location = New System.Drawing.Point(12, 67)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.Text = "Usuario:"
        '
        'tbUsuario
        '
        Me.tbUsuario.Location = New System.Drawing.Point(90, 64)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(200, 20)
        Me.tbUsuario.TabIndex = 2
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Location = New System.Drawing.Point(12, 93)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.Text = "Contraseña:"
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(90, 90)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(200, 20)
        Me.tbPassword.TabIndex = 3
        '
        'bAceptar
        '
        Me.bAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bAceptar.Location = New System.Drawing.Point(134, 122)
        Me.bAceptar.Name = "bAceptar"
        Me.bAceptar.Size = New System.Drawing.Size(75, 23)
        Me.bAceptar.TabIndex = 4
        Me.bAceptar.Text = "Aceptar"
        '
        'bCancelar
        '
        Me.bCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancelar.Location = New System.Drawing.Point(215, 122)
        Me.bCancelar.Name = "bCancelar"
        Me.bCancelar.Size = New System.Drawing.Size(75, 23)
        Me.bCancelar.TabIndex = 5
        Me.bCancelar.Text = "Cancelar"
        '
        'FIngresarBD
        '
        Me.AcceptButton = Me.bAceptar
        Me.CancelButton = Me.bCancelar
        Me.ClientSize = New System.Drawing.Size(304, 157)
        Me.Controls.Add(Me.lbServidor)
        Me.Controls.Add(Me.tbServidor)
        Me.Controls.Add(Me.lbBase)
        Me.Controls.Add(Me.tbBase)
        Me.Controls.Add(Me.lbUsuario)
        Me.Controls.Add(Me.tbUsuario)
        Me.Controls.Add(Me.lbPassword)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.bAceptar)
        Me.Controls.Add(Me.bCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FIngresarBD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Base de datos para asignar permisos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lbServidor As System.Windows.Forms.Label
    Friend WithEvents tbServidor As System.Windows.Forms.TextBox
    Friend WithEvents lbBase As System.Windows.Forms.Label
    Friend WithEvents tbBase As System.Windows.Forms.TextBox
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents bAceptar As System.Windows.Forms.Button
    Friend WithEvents bCancelar As System.Windows.Forms.Button
End Class
