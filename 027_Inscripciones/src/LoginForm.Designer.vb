<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents lab_contrasena As System.Windows.Forms.Label
    Friend WithEvents tb_usuario As System.Windows.Forms.TextBox
    Friend WithEvents tb_contraseña As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.lab_contrasena = New System.Windows.Forms.Label
        Me.tb_usuario = New System.Windows.Forms.TextBox
        Me.tb_contraseña = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.cb_dominio = New System.Windows.Forms.ComboBox
        Me.tb_dominio = New System.Windows.Forms.TextBox
        Me.gb_tipo_contrasena = New System.Windows.Forms.GroupBox
        Me.chb_consulta_calif = New System.Windows.Forms.CheckBox
        Me.chb_portal = New System.Windows.Forms.CheckBox
        Me.lab_dominio = New System.Windows.Forms.Label
        Me.lab_verificar = New System.Windows.Forms.Label
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_tipo_contrasena.SuspendLayout()
        Me.SuspendLayout()
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.Image = My.Resources.Resources.inscribe1
        Me.LogoPictureBox.Location = New System.Drawing.Point(18, 43)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(140, 121)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'UsernameLabel
        '
        Me.UsernameLabel.Location = New System.Drawing.Point(176, 76)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(218, 19)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "Clave de alumno"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_contrasena
        '
        Me.lab_contrasena.Location = New System.Drawing.Point(176, 123)
        Me.lab_contrasena.Name = "lab_contrasena"
        Me.lab_contrasena.Size = New System.Drawing.Size(220, 19)
        Me.lab_contrasena.TabIndex = 2
        Me.lab_contrasena.Text = "&Contraseña"
        Me.lab_contrasena.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_usuario
        '
        Me.tb_usuario.BackColor = System.Drawing.Color.White
        Me.tb_usuario.ForeColor = System.Drawing.Color.Black
        Me.tb_usuario.Location = New System.Drawing.Point(176, 95)
        Me.tb_usuario.MaxLength = 7
        Me.tb_usuario.Name = "tb_usuario"
        Me.tb_usuario.Size = New System.Drawing.Size(297, 20)
        Me.tb_usuario.TabIndex = 3
        Me.tb_usuario.WordWrap = False
        '
        'tb_contraseña
        '
        Me.tb_contraseña.BackColor = System.Drawing.Color.White
        Me.tb_contraseña.ForeColor = System.Drawing.Color.Black
        Me.tb_contraseña.Location = New System.Drawing.Point(176, 144)
        Me.tb_contraseña.Name = "tb_contraseña"
        Me.tb_contraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tb_contraseña.Size = New System.Drawing.Size(297, 20)
        Me.tb_contraseña.TabIndex = 4
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(268, 228)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 23)
        Me.OK.TabIndex = 5
        Me.OK.Text = "&Ok"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(378, 228)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 23)
        Me.Cancel.TabIndex = 6
        Me.Cancel.Text = "&Cancel"
        '
        'cb_dominio
        '
        Me.cb_dominio.BackColor = System.Drawing.Color.White
        Me.cb_dominio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_dominio.ForeColor = System.Drawing.Color.Black
        Me.cb_dominio.FormattingEnabled = True
        Me.cb_dominio.Items.AddRange(New Object() {"ALUMNOS", "FH0", "JALVIVIO"})
        Me.cb_dominio.Location = New System.Drawing.Point(12, 185)
        Me.cb_dominio.MaxDropDownItems = 3
        Me.cb_dominio.Name = "cb_dominio"
        Me.cb_dominio.Size = New System.Drawing.Size(142, 21)
        Me.cb_dominio.TabIndex = 0
        Me.cb_dominio.TabStop = False
        Me.cb_dominio.Visible = False
        '
        'tb_dominio
        '
        Me.tb_dominio.BackColor = System.Drawing.Color.White
        Me.tb_dominio.ForeColor = System.Drawing.Color.Black
        Me.tb_dominio.Location = New System.Drawing.Point(176, 189)
        Me.tb_dominio.Name = "tb_dominio"
        Me.tb_dominio.Size = New System.Drawing.Size(297, 20)
        Me.tb_dominio.TabIndex = 5
        '
        'gb_tipo_contrasena
        '
        Me.gb_tipo_contrasena.Controls.Add(Me.chb_consulta_calif)
        Me.gb_tipo_contrasena.Controls.Add(Me.chb_portal)
        Me.gb_tipo_contrasena.Location = New System.Drawing.Point(174, 13)
        Me.gb_tipo_contrasena.Name = "gb_tipo_contrasena"
        Me.gb_tipo_contrasena.Size = New System.Drawing.Size(299, 57)
        Me.gb_tipo_contrasena.TabIndex = 9
        Me.gb_tipo_contrasena.TabStop = False
        Me.gb_tipo_contrasena.Text = "Selecciona el tipo de contraseña para ingresar"
        '
        'chb_consulta_calif
        '
        Me.chb_consulta_calif.AutoSize = True
        Me.chb_consulta_calif.Location = New System.Drawing.Point(152, 26)
        Me.chb_consulta_calif.Name = "chb_consulta_calif"
        Me.chb_consulta_calif.Size = New System.Drawing.Size(135, 17)
        Me.chb_consulta_calif.TabIndex = 2
        Me.chb_consulta_calif.Text = "Consulta Calificaciones"
        Me.chb_consulta_calif.UseVisualStyleBackColor = True
        '
        'chb_portal
        '
        Me.chb_portal.AutoSize = True
        Me.chb_portal.Location = New System.Drawing.Point(21, 26)
        Me.chb_portal.Name = "chb_portal"
        Me.chb_portal.Size = New System.Drawing.Size(111, 17)
        Me.chb_portal.TabIndex = 1
        Me.chb_portal.Text = "Portal de Alumnos"
        Me.chb_portal.UseVisualStyleBackColor = True
        '
        'lab_dominio
        '
        Me.lab_dominio.Location = New System.Drawing.Point(176, 171)
        Me.lab_dominio.Name = "lab_dominio"
        Me.lab_dominio.Size = New System.Drawing.Size(217, 16)
        Me.lab_dominio.TabIndex = 4
        Me.lab_dominio.Text = "Dominio"
        Me.lab_dominio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_verificar
        '
        Me.lab_verificar.BackColor = System.Drawing.Color.White
        Me.lab_verificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_verificar.ForeColor = System.Drawing.Color.Gray
        Me.lab_verificar.Location = New System.Drawing.Point(3, 0)
        Me.lab_verificar.Name = "lab_verificar"
        Me.lab_verificar.Size = New System.Drawing.Size(477, 258)
        Me.lab_verificar.TabIndex = 10
        Me.lab_verificar.Text = "Verificando Contraseña"
        Me.lab_verificar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoginForm
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(483, 258)
        Me.Controls.Add(Me.gb_tipo_contrasena)
        Me.Controls.Add(Me.cb_dominio)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.tb_dominio)
        Me.Controls.Add(Me.tb_contraseña)
        Me.Controls.Add(Me.lab_dominio)
        Me.Controls.Add(Me.tb_usuario)
        Me.Controls.Add(Me.lab_contrasena)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.lab_verificar)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(499, 297)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(499, 297)
        Me.Name = "LoginForm"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Validación de la Clave de Alumno"
        Me.TopMost = True
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_tipo_contrasena.ResumeLayout(False)
        Me.gb_tipo_contrasena.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_dominio As System.Windows.Forms.ComboBox
    Friend WithEvents tb_dominio As System.Windows.Forms.TextBox
    Friend WithEvents gb_tipo_contrasena As System.Windows.Forms.GroupBox
    Friend WithEvents chb_consulta_calif As System.Windows.Forms.CheckBox
    Friend WithEvents chb_portal As System.Windows.Forms.CheckBox
    Friend WithEvents lab_dominio As System.Windows.Forms.Label
    Friend WithEvents lab_verificar As System.Windows.Forms.Label

End Class
