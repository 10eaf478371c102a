<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCancelar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbMensaje = New System.Windows.Forms.Label()
        Me.bContinuar = New System.Windows.Forms.Button()
        Me.chbCancelar = New System.Windows.Forms.CheckBox()
        Me.lbCancelar = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbMensaje
        '
        Me.lbMensaje.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMensaje.ForeColor = System.Drawing.Color.Black
        Me.lbMensaje.Location = New System.Drawing.Point(22, 41)
        Me.lbMensaje.Name = "lbMensaje"
        Me.lbMensaje.Size = New System.Drawing.Size(317, 86)
        Me.lbMensaje.TabIndex = 0
        Me.lbMensaje.Text = "mensaje"
        '
        'bContinuar
        '
        Me.bContinuar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bContinuar.ForeColor = System.Drawing.Color.Blue
        Me.bContinuar.Location = New System.Drawing.Point(264, 164)
        Me.bContinuar.Name = "bContinuar"
        Me.bContinuar.Size = New System.Drawing.Size(75, 23)
        Me.bContinuar.TabIndex = 1
        Me.bContinuar.Text = "Continuar"
        Me.bContinuar.UseVisualStyleBackColor = True
        '
        'chbCancelar
        '
        Me.chbCancelar.AutoSize = True
        Me.chbCancelar.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chbCancelar.ForeColor = System.Drawing.Color.Black
        Me.chbCancelar.Location = New System.Drawing.Point(22, 168)
        Me.chbCancelar.Name = "chbCancelar"
        Me.chbCancelar.Size = New System.Drawing.Size(15, 14)
        Me.chbCancelar.TabIndex = 2
        Me.chbCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chbCancelar.UseVisualStyleBackColor = True
        '
        'lbCancelar
        '
        Me.lbCancelar.AutoSize = True
        Me.lbCancelar.Location = New System.Drawing.Point(37, 169)
        Me.lbCancelar.Name = "lbCancelar"
        Me.lbCancelar.Size = New System.Drawing.Size(100, 13)
        Me.lbCancelar.TabIndex = 3
        Me.lbCancelar.Text = "¿ Desea cancelar ?"
        '
        'FCancelar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(371, 210)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbCancelar)
        Me.Controls.Add(Me.chbCancelar)
        Me.Controls.Add(Me.bContinuar)
        Me.Controls.Add(Me.lbMensaje)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FCancelar"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mensaje ..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbMensaje As System.Windows.Forms.Label
    Friend WithEvents bContinuar As System.Windows.Forms.Button
    Friend WithEvents chbCancelar As System.Windows.Forms.CheckBox
    Friend WithEvents lbCancelar As System.Windows.Forms.Label
End Class
