<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOpciones
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.lb1 = New System.Windows.Forms.Label
        Me.lbMateria = New System.Windows.Forms.Label
        Me.chbIgual = New System.Windows.Forms.CheckBox
        Me.chbNueva = New System.Windows.Forms.CheckBox
        Me.bAceptar = New System.Windows.Forms.Button
        Me.bCancelar = New System.Windows.Forms.Button
        Me.gbOpciones = New System.Windows.Forms.GroupBox
        Me.gbOpciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'lb1
        '
        Me.lb1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(12, 10)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(404, 22)
        Me.lb1.TabIndex = 0
        Me.lb1.Text = "Tiene reprobada la materia como:"
        '
        'lbMateria
        '
        Me.lbMateria.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMateria.ForeColor = System.Drawing.Color.Blue
        Me.lbMateria.Location = New System.Drawing.Point(12, 42)
        Me.lbMateria.Name = "lbMateria"
        Me.lbMateria.Size = New System.Drawing.Size(404, 39)
        Me.lbMateria.TabIndex = 0
        Me.lbMateria.Text = "¿?"
        Me.lbMateria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbIgual
        '
        Me.chbIgual.AutoSize = True
        Me.chbIgual.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbIgual.Location = New System.Drawing.Point(59, 31)
        Me.chbIgual.Name = "chbIgual"
        Me.chbIgual.Size = New System.Drawing.Size(111, 19)
        Me.chbIgual.TabIndex = 1
        Me.chbIgual.Text = "Dejar la misma"
        Me.chbIgual.UseVisualStyleBackColor = True
        '
        'chbNueva
        '
        Me.chbNueva.AutoSize = True
        Me.chbNueva.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbNueva.Location = New System.Drawing.Point(236, 31)
        Me.chbNueva.Name = "chbNueva"
        Me.chbNueva.Size = New System.Drawing.Size(119, 19)
        Me.chbNueva.TabIndex = 2
        Me.chbNueva.Text = "Cambiar por otra"
        Me.chbNueva.UseVisualStyleBackColor = True
        '
        'bAceptar
        '
        Me.bAceptar.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.bAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAceptar.ForeColor = System.Drawing.Color.Blue
        Me.bAceptar.Location = New System.Drawing.Point(341, 192)
        Me.bAceptar.Name = "bAceptar"
        Me.bAceptar.Size = New System.Drawing.Size(70, 26)
        Me.bAceptar.TabIndex = 3
        Me.bAceptar.Text = "Aceptar"
        Me.bAceptar.UseVisualStyleBackColor = True
        '
        'bCancelar
        '
        Me.bCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.bCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCancelar.ForeColor = System.Drawing.Color.Red
        Me.bCancelar.Location = New System.Drawing.Point(245, 192)
        Me.bCancelar.Name = "bCancelar"
        Me.bCancelar.Size = New System.Drawing.Size(70, 26)
        Me.bCancelar.TabIndex = 3
        Me.bCancelar.Text = "Cancelar"
        Me.bCancelar.UseVisualStyleBackColor = True
        '
        'gbOpciones
        '
        Me.gbOpciones.Controls.Add(Me.chbIgual)
        Me.gbOpciones.Controls.Add(Me.chbNueva)
        Me.gbOpciones.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbOpciones.Location = New System.Drawing.Point(12, 104)
        Me.gbOpciones.Name = "gbOpciones"
        Me.gbOpciones.Size = New System.Drawing.Size(404, 69)
        Me.gbOpciones.TabIndex = 4
        Me.gbOpciones.TabStop = False
        Me.gbOpciones.Text = "¿ Qué desea hacer ?"
        '
        'FOpciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(428, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbOpciones)
        Me.Controls.Add(Me.bCancelar)
        Me.Controls.Add(Me.bAceptar)
        Me.Controls.Add(Me.lbMateria)
        Me.Controls.Add(Me.lb1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "FOpciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pregunta..."
        Me.TopMost = True
        Me.gbOpciones.ResumeLayout(False)
        Me.gbOpciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents lbMateria As System.Windows.Forms.Label
    Friend WithEvents chbIgual As System.Windows.Forms.CheckBox
    Friend WithEvents chbNueva As System.Windows.Forms.CheckBox
    Friend WithEvents bAceptar As System.Windows.Forms.Button
    Friend WithEvents bCancelar As System.Windows.Forms.Button
    Friend WithEvents gbOpciones As System.Windows.Forms.GroupBox
End Class
