<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCorreos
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCorreos = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumnEx1 = New SpannedDataGridView.DataGridViewTextBoxColumnEx()
        Me.DataGridViewTextBoxColumnEx2 = New SpannedDataGridView.DataGridViewTextBoxColumnEx()
        Me.DataGridViewTextBoxColumnEx3 = New SpannedDataGridView.DataGridViewTextBoxColumnEx()
        Me.DataGridViewTextBoxColumnEx4 = New SpannedDataGridView.DataGridViewTextBoxColumnEx()
        Me.num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbEsperando = New System.Windows.Forms.Label()
        Me.tbErrores = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bRegresar = New System.Windows.Forms.Button()
        Me.bEnviar = New System.Windows.Forms.Button()
        Me.tb_correo_envio = New System.Windows.Forms.TextBox()
        Me.wb_correo = New System.Windows.Forms.WebBrowser()
        Me.gb_correo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bEliminar = New System.Windows.Forms.Button()
        CType(Me.dgvCorreos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_correo.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvCorreos
        '
        Me.dgvCorreos.AllowUserToAddRows = False
        Me.dgvCorreos.AllowUserToDeleteRows = False
        Me.dgvCorreos.AllowUserToResizeColumns = False
        Me.dgvCorreos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Transparent
        Me.dgvCorreos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCorreos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvCorreos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvCorreos.BackgroundColor = System.Drawing.Color.White
        Me.dgvCorreos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvCorreos.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCorreos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCorreos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCorreos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumnEx1, Me.DataGridViewTextBoxColumnEx2, Me.DataGridViewTextBoxColumnEx3, Me.DataGridViewTextBoxColumnEx4, Me.num})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCorreos.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCorreos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCorreos.Location = New System.Drawing.Point(12, 10)
        Me.dgvCorreos.MultiSelect = False
        Me.dgvCorreos.Name = "dgvCorreos"
        Me.dgvCorreos.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCorreos.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCorreos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvCorreos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCorreos.Size = New System.Drawing.Size(806, 156)
        Me.dgvCorreos.TabIndex = 0
        '
        'DataGridViewTextBoxColumnEx1
        '
        Me.DataGridViewTextBoxColumnEx1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumnEx1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumnEx1.HeaderText = "Materias"
        Me.DataGridViewTextBoxColumnEx1.Name = "DataGridViewTextBoxColumnEx1"
        Me.DataGridViewTextBoxColumnEx1.ReadOnly = True
        '
        'DataGridViewTextBoxColumnEx2
        '
        Me.DataGridViewTextBoxColumnEx2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumnEx2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumnEx2.HeaderText = "Condicion"
        Me.DataGridViewTextBoxColumnEx2.Name = "DataGridViewTextBoxColumnEx2"
        Me.DataGridViewTextBoxColumnEx2.ReadOnly = True
        Me.DataGridViewTextBoxColumnEx2.Width = 60
        '
        'DataGridViewTextBoxColumnEx3
        '
        Me.DataGridViewTextBoxColumnEx3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumnEx3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumnEx3.HeaderText = "Fecha Envio"
        Me.DataGridViewTextBoxColumnEx3.Name = "DataGridViewTextBoxColumnEx3"
        Me.DataGridViewTextBoxColumnEx3.ReadOnly = True
        Me.DataGridViewTextBoxColumnEx3.Width = 72
        '
        'DataGridViewTextBoxColumnEx4
        '
        Me.DataGridViewTextBoxColumnEx4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumnEx4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumnEx4.HeaderText = "Fecha Respuesta"
        Me.DataGridViewTextBoxColumnEx4.Name = "DataGridViewTextBoxColumnEx4"
        Me.DataGridViewTextBoxColumnEx4.ReadOnly = True
        Me.DataGridViewTextBoxColumnEx4.Width = 98
        '
        'num
        '
        Me.num.HeaderText = "num"
        Me.num.Name = "num"
        Me.num.ReadOnly = True
        Me.num.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.num.Visible = False
        Me.num.Width = 52
        '
        'lbEsperando
        '
        Me.lbEsperando.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEsperando.Location = New System.Drawing.Point(0, -1)
        Me.lbEsperando.Name = "lbEsperando"
        Me.lbEsperando.Size = New System.Drawing.Size(827, 504)
        Me.lbEsperando.TabIndex = 2
        Me.lbEsperando.Text = "Enviando correo espere..."
        Me.lbEsperando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbEsperando.Visible = False
        '
        'tbErrores
        '
        Me.tbErrores.BackColor = System.Drawing.Color.White
        Me.tbErrores.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbErrores.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbErrores.ForeColor = System.Drawing.Color.Red
        Me.tbErrores.Location = New System.Drawing.Point(12, 511)
        Me.tbErrores.Multiline = True
        Me.tbErrores.Name = "tbErrores"
        Me.tbErrores.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbErrores.Size = New System.Drawing.Size(526, 39)
        Me.tbErrores.TabIndex = 3
        Me.tbErrores.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ForeColor = System.Drawing.Color.Black
        Me.ToolTip1.IsBalloon = True
        '
        'bRegresar
        '
        Me.bRegresar.BackgroundImage = My.Resources.Resources.regresar6
        Me.bRegresar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bRegresar.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.bRegresar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.bRegresar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.bRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bRegresar.Location = New System.Drawing.Point(681, 516)
        Me.bRegresar.Name = "bRegresar"
        Me.bRegresar.Size = New System.Drawing.Size(50, 29)
        Me.bRegresar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.bRegresar, "Regresar Mapa...")
        Me.bRegresar.UseVisualStyleBackColor = True
        '
        'bEnviar
        '
        Me.bEnviar.BackgroundImage = My.Resources.Resources.correo_enviar2
        Me.bEnviar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bEnviar.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.bEnviar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.bEnviar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Blue
        Me.bEnviar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bEnviar.Location = New System.Drawing.Point(760, 516)
        Me.bEnviar.Name = "bEnviar"
        Me.bEnviar.Size = New System.Drawing.Size(50, 29)
        Me.bEnviar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.bEnviar, "Enviar Correo...")
        Me.bEnviar.UseVisualStyleBackColor = True
        '
        'tb_correo_envio
        '
        Me.tb_correo_envio.ForeColor = System.Drawing.Color.Blue
        Me.tb_correo_envio.Location = New System.Drawing.Point(6, 21)
        Me.tb_correo_envio.MaxLength = 120
        Me.tb_correo_envio.Name = "tb_correo_envio"
        Me.tb_correo_envio.Size = New System.Drawing.Size(218, 20)
        Me.tb_correo_envio.TabIndex = 5
        '
        'wb_correo
        '
        Me.wb_correo.AllowNavigation = False
        Me.wb_correo.AllowWebBrowserDrop = False
        Me.wb_correo.IsWebBrowserContextMenuEnabled = False
        Me.wb_correo.Location = New System.Drawing.Point(7, 52)
        Me.wb_correo.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_correo.Name = "wb_correo"
        Me.wb_correo.Size = New System.Drawing.Size(793, 266)
        Me.wb_correo.TabIndex = 7
        '
        'gb_correo
        '
        Me.gb_correo.Controls.Add(Me.wb_correo)
        Me.gb_correo.Controls.Add(Me.Label1)
        Me.gb_correo.Controls.Add(Me.tb_correo_envio)
        Me.gb_correo.Location = New System.Drawing.Point(12, 177)
        Me.gb_correo.Name = "gb_correo"
        Me.gb_correo.Size = New System.Drawing.Size(806, 326)
        Me.gb_correo.TabIndex = 8
        Me.gb_correo.TabStop = False
        Me.gb_correo.Text = "Correo destino ..."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(5, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(797, 269)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Label1"
        '
        'bEliminar
        '
        Me.bEliminar.BackColor = System.Drawing.Color.Black
        Me.bEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bEliminar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bEliminar.ForeColor = System.Drawing.Color.White
        Me.bEliminar.Location = New System.Drawing.Point(543, 516)
        Me.bEliminar.Name = "bEliminar"
        Me.bEliminar.Size = New System.Drawing.Size(91, 29)
        Me.bEliminar.TabIndex = 9
        Me.bEliminar.Text = "Eliminar Correo"
        Me.bEliminar.UseVisualStyleBackColor = False
        Me.bEliminar.Visible = False
        '
        'FCorreos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(814, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.bEliminar)
        Me.Controls.Add(Me.lbEsperando)
        Me.Controls.Add(Me.gb_correo)
        Me.Controls.Add(Me.tbErrores)
        Me.Controls.Add(Me.bRegresar)
        Me.Controls.Add(Me.bEnviar)
        Me.Controls.Add(Me.dgvCorreos)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximumSize = New System.Drawing.Size(850, 600)
        Me.MinimumSize = New System.Drawing.Size(579, 327)
        Me.Name = "FCorreos"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Correos ..."
        Me.TopMost = True
        CType(Me.dgvCorreos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_correo.ResumeLayout(False)
        Me.gb_correo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bEnviar As System.Windows.Forms.Button
    Friend WithEvents bRegresar As System.Windows.Forms.Button
    Friend WithEvents dgvCorreos As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumnEx1 As SpannedDataGridView.DataGridViewTextBoxColumnEx
    Friend WithEvents DataGridViewTextBoxColumnEx2 As SpannedDataGridView.DataGridViewTextBoxColumnEx
    Friend WithEvents DataGridViewTextBoxColumnEx3 As SpannedDataGridView.DataGridViewTextBoxColumnEx
    Friend WithEvents DataGridViewTextBoxColumnEx4 As SpannedDataGridView.DataGridViewTextBoxColumnEx
    Friend WithEvents num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbEsperando As System.Windows.Forms.Label
    Friend WithEvents tbErrores As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tb_correo_envio As System.Windows.Forms.TextBox
    Friend WithEvents wb_correo As System.Windows.Forms.WebBrowser
    Friend WithEvents gb_correo As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bEliminar As System.Windows.Forms.Button
End Class
