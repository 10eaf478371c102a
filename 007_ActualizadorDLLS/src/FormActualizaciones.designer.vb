<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormActualizaciones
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
        Me.components = New System.ComponentModel.Container()
        Me.lbUbicacion = New System.Windows.Forms.Label()
        Me.pbarActualizaciones = New System.Windows.Forms.ProgressBar()
        Me.lboxDlls = New System.Windows.Forms.ListBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.TimerActualizador = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lbUbicacion
        '
        Me.lbUbicacion.Location = New System.Drawing.Point(30, 90)
        Me.lbUbicacion.Name = "lbUbicacion"
        Me.lbUbicacion.Size = New System.Drawing.Size(370, 42)
        Me.lbUbicacion.TabIndex = 11
        Me.lbUbicacion.Text = "label2"
        Me.lbUbicacion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbarActualizaciones
        '
        Me.pbarActualizaciones.Location = New System.Drawing.Point(30, 64)
        Me.pbarActualizaciones.Name = "pbarActualizaciones"
        Me.pbarActualizaciones.Size = New System.Drawing.Size(370, 23)
        Me.pbarActualizaciones.TabIndex = 10
        '
        'lboxDlls
        '
        Me.lboxDlls.FormattingEnabled = True
        Me.lboxDlls.Location = New System.Drawing.Point(30, 135)
        Me.lboxDlls.Name = "lboxDlls"
        Me.lboxDlls.Size = New System.Drawing.Size(370, 108)
        Me.lboxDlls.TabIndex = 9
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(114, 27)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(203, 22)
        Me.label1.TabIndex = 8
        Me.label1.Text = "Actualizando sistema..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerActualizador
        '
        Me.TimerActualizador.Interval = 2000
        '
        'FormActualizaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 270)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbUbicacion)
        Me.Controls.Add(Me.pbarActualizaciones)
        Me.Controls.Add(Me.lboxDlls)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormActualizaciones"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormActualizaciones"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lbUbicacion As Label
    Private WithEvents pbarActualizaciones As ProgressBar
    Private WithEvents lboxDlls As ListBox
    Private WithEvents label1 As Label
    Friend WithEvents TimerActualizador As Timer
End Class
