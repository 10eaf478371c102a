<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMsgs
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
        Me.lab_mensaje = New System.Windows.Forms.Label
        Me.b_salir = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lab_mensaje
        '
        Me.lab_mensaje.BackColor = System.Drawing.Color.White
        Me.lab_mensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_mensaje.Location = New System.Drawing.Point(42, 12)
        Me.lab_mensaje.Name = "lab_mensaje"
        Me.lab_mensaje.Size = New System.Drawing.Size(448, 78)
        Me.lab_mensaje.TabIndex = 0
        Me.lab_mensaje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'b_salir
        '
        Me.b_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_salir.Location = New System.Drawing.Point(232, 102)
        Me.b_salir.Name = "b_salir"
        Me.b_salir.Size = New System.Drawing.Size(75, 26)
        Me.b_salir.TabIndex = 1
        Me.b_salir.Text = "Aceptar"
        Me.b_salir.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(543, 94)
        Me.Label1.TabIndex = 0
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FMsgs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(538, 134)
        Me.Controls.Add(Me.lab_mensaje)
        Me.Controls.Add(Me.b_salir)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(200, 200)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(544, 160)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(544, 160)
        Me.Name = "FMsgs"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AVISO"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lab_mensaje As System.Windows.Forms.Label
    Friend WithEvents b_salir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
