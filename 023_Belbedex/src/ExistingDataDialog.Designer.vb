<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExistingDataDialog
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
        Me.lab_encabezado = New System.Windows.Forms.Label
        Me.b_existen = New System.Windows.Forms.Button
        Me.b_nuevos = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lab_encabezado
        '
        Me.lab_encabezado.AutoSize = True
        Me.lab_encabezado.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_encabezado.Location = New System.Drawing.Point(85, 29)
        Me.lab_encabezado.Name = "lab_encabezado"
        Me.lab_encabezado.Size = New System.Drawing.Size(269, 19)
        Me.lab_encabezado.TabIndex = 0
        Me.lab_encabezado.Text = "YA EXISTEN DATOS GENERADOS"
        '
        'b_existen
        '
        Me.b_existen.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_existen.ForeColor = System.Drawing.Color.Blue
        Me.b_existen.Location = New System.Drawing.Point(261, 155)
        Me.b_existen.Name = "b_existen"
        Me.b_existen.Size = New System.Drawing.Size(135, 47)
        Me.b_existen.TabIndex = 1
        Me.b_existen.Text = "Mostrar Datos Existentes"
        Me.b_existen.UseVisualStyleBackColor = True
        '
        'b_nuevos
        '
        Me.b_nuevos.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_nuevos.ForeColor = System.Drawing.Color.Red
        Me.b_nuevos.Location = New System.Drawing.Point(34, 155)
        Me.b_nuevos.Name = "b_nuevos"
        Me.b_nuevos.Size = New System.Drawing.Size(135, 47)
        Me.b_nuevos.TabIndex = 1
        Me.b_nuevos.Text = "Volver a Generar los Datos"
        Me.b_nuevos.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(127, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 19)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "¿ Qué Desea Hacer ?"
        '
        'ExistingDataDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(431, 228)
        Me.ControlBox = False
        Me.Controls.Add(Me.b_nuevos)
        Me.Controls.Add(Me.b_existen)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lab_encabezado)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExistingDataDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lab_encabezado As System.Windows.Forms.Label
    Friend WithEvents b_existen As System.Windows.Forms.Button
    Friend WithEvents b_nuevos As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
