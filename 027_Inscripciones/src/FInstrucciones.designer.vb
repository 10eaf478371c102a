<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FInstrucciones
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
        Me.b_cerrar = New System.Windows.Forms.Button
        Me.pb_informacion = New System.Windows.Forms.PictureBox
        CType(Me.pb_informacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b_cerrar
        '
        Me.b_cerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.b_cerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_cerrar.ForeColor = System.Drawing.Color.Red
        Me.b_cerrar.Location = New System.Drawing.Point(1130, 810)
        Me.b_cerrar.Name = "b_cerrar"
        Me.b_cerrar.Size = New System.Drawing.Size(79, 37)
        Me.b_cerrar.TabIndex = 1
        Me.b_cerrar.UseVisualStyleBackColor = True
        '
        'pb_informacion
        '
        Me.pb_informacion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb_informacion.Location = New System.Drawing.Point(0, 0)
        Me.pb_informacion.Name = "pb_informacion"
        Me.pb_informacion.Size = New System.Drawing.Size(1229, 864)
        Me.pb_informacion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_informacion.TabIndex = 0
        Me.pb_informacion.TabStop = False
        '
        'FInstrucciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.b_cerrar
        Me.ClientSize = New System.Drawing.Size(1229, 864)
        Me.Controls.Add(Me.pb_informacion)
        Me.Controls.Add(Me.b_cerrar)
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1245, 900)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1245, 900)
        Me.Name = "FInstrucciones"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Instrucciones para Inscribir"
        Me.TopMost = True
        CType(Me.pb_informacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb_informacion As System.Windows.Forms.PictureBox
    Friend WithEvents b_cerrar As System.Windows.Forms.Button
End Class
