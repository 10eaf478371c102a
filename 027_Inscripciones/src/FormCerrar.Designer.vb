<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCerrar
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCerrar))
        Me.chb_salir_sin_guardar = New System.Windows.Forms.CheckBox
        Me.chb_salir_guardando = New System.Windows.Forms.CheckBox
        Me.b_cancelar = New System.Windows.Forms.Button
        Me.gb_salida = New System.Windows.Forms.GroupBox
        Me.b_salir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.gb_salida.SuspendLayout()
        Me.SuspendLayout()
        '
        'chb_salir_sin_guardar
        '
        Me.chb_salir_sin_guardar.AutoSize = True
        Me.chb_salir_sin_guardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_salir_sin_guardar.ForeColor = System.Drawing.Color.Red
        Me.chb_salir_sin_guardar.Location = New System.Drawing.Point(32, 72)
        Me.chb_salir_sin_guardar.Name = "chb_salir_sin_guardar"
        Me.chb_salir_sin_guardar.Size = New System.Drawing.Size(253, 21)
        Me.chb_salir_sin_guardar.TabIndex = 2
        Me.chb_salir_sin_guardar.Text = "SALIR SIN GUARDAR Cambios "
        Me.chb_salir_sin_guardar.UseVisualStyleBackColor = True
        '
        'chb_salir_guardando
        '
        Me.chb_salir_guardando.AutoSize = True
        Me.chb_salir_guardando.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_salir_guardando.ForeColor = System.Drawing.Color.Blue
        Me.chb_salir_guardando.Location = New System.Drawing.Point(32, 33)
        Me.chb_salir_guardando.Name = "chb_salir_guardando"
        Me.chb_salir_guardando.Size = New System.Drawing.Size(231, 21)
        Me.chb_salir_guardando.TabIndex = 1
        Me.chb_salir_guardando.Text = "SALIR y GUARDAR Cambios"
        Me.chb_salir_guardando.UseVisualStyleBackColor = True
        '
        'b_cancelar
        '
        Me.b_cancelar.BackgroundImage = My.Resources.Resources.regresar2
        Me.b_cancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_cancelar.Location = New System.Drawing.Point(19, 56)
        Me.b_cancelar.Name = "b_cancelar"
        Me.b_cancelar.Size = New System.Drawing.Size(50, 46)
        Me.b_cancelar.TabIndex = 4
        Me.b_cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.b_cancelar, "Regresar")
        Me.b_cancelar.UseVisualStyleBackColor = True
        '
        'gb_salida
        '
        Me.gb_salida.Controls.Add(Me.chb_salir_guardando)
        Me.gb_salida.Controls.Add(Me.b_salir)
        Me.gb_salida.Controls.Add(Me.chb_salir_sin_guardar)
        Me.gb_salida.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_salida.Location = New System.Drawing.Point(87, 18)
        Me.gb_salida.MinimumSize = New System.Drawing.Size(305, 105)
        Me.gb_salida.Name = "gb_salida"
        Me.gb_salida.Size = New System.Drawing.Size(305, 105)
        Me.gb_salida.TabIndex = 3
        Me.gb_salida.TabStop = False
        Me.gb_salida.Text = "Seleccione una opción antes de Salir"
        '
        'b_salir
        '
        Me.b_salir.BackgroundImage = CType(resources.GetObject("b_salir.BackgroundImage"), System.Drawing.Image)
        Me.b_salir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_salir.Enabled = False
        Me.b_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_salir.Location = New System.Drawing.Point(309, 38)
        Me.b_salir.Name = "b_salir"
        Me.b_salir.Size = New System.Drawing.Size(50, 46)
        Me.b_salir.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.b_salir, "Salir")
        Me.b_salir.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Regresar"
        '
        'FormCerrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(411, 142)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.b_cancelar)
        Me.Controls.Add(Me.gb_salida)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(489, 170)
        Me.Name = "FormCerrar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Confirmación de Salida"
        Me.TopMost = True
        Me.gb_salida.ResumeLayout(False)
        Me.gb_salida.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chb_salir_sin_guardar As System.Windows.Forms.CheckBox
    Friend WithEvents chb_salir_guardando As System.Windows.Forms.CheckBox
    Friend WithEvents b_salir As System.Windows.Forms.Button
    Friend WithEvents b_cancelar As System.Windows.Forms.Button
    Friend WithEvents gb_salida As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
