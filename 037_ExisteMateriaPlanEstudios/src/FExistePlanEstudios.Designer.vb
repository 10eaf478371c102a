<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FExistePlanEstudios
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
    Friend WithEvents b_existe_plan As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.b_existe_plan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'b_existe_plan
        '
        Me.b_existe_plan.Location = New System.Drawing.Point(88, 74)
        Me.b_existe_plan.Name = "b_existe_plan"
        Me.b_existe_plan.Size = New System.Drawing.Size(92, 23)
        Me.b_existe_plan.TabIndex = 0
        Me.b_existe_plan.Text = "Existe en Plan"
        Me.b_existe_plan.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 163)
        Me.Controls.Add(Me.b_existe_plan)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
