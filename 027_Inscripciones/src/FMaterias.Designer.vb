<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMaterias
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
        Me.cb_materias = New System.Windows.Forms.ComboBox()
        Me.MateriasxPlanEstudiosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EscolarDataSet = New Inscripciones.escolarDataSet()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lab_nivel = New System.Windows.Forms.Label()
        Me.b_ubicar = New System.Windows.Forms.Button()
        Me.b_cerrar = New System.Windows.Forms.Button()
        Me.MateriasxPlanEstudiossTableAdapter = New Inscripciones.escolarDataSetTableAdapters.MateriasxPlanEstudiossTableAdapter()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MateriasOpcionesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MateriasOpcionesTableAdapter = New Inscripciones.escolarDataSetTableAdapters.MateriasOpcionesTableAdapter()
        CType(Me.MateriasxPlanEstudiosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EscolarDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MateriasOpcionesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cb_materias
        '
        Me.cb_materias.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cb_materias.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cb_materias.BackColor = System.Drawing.Color.White
        Me.cb_materias.DataSource = Me.MateriasxPlanEstudiosBindingSource
        Me.cb_materias.DisplayMember = "nombre"
        Me.cb_materias.ForeColor = System.Drawing.Color.Blue
        Me.cb_materias.FormattingEnabled = True
        Me.cb_materias.Location = New System.Drawing.Point(17, 55)
        Me.cb_materias.Name = "cb_materias"
        Me.cb_materias.Size = New System.Drawing.Size(321, 21)
        Me.cb_materias.TabIndex = 0
        Me.cb_materias.ValueMember = "clave_materia"
        '
        'MateriasxPlanEstudiosBindingSource
        '
        Me.MateriasxPlanEstudiosBindingSource.DataMember = "MateriasxPlanEstudioss"
        Me.MateriasxPlanEstudiosBindingSource.DataSource = Me.EscolarDataSet
        '
        'EscolarDataSet
        '
        Me.EscolarDataSet.DataSetName = "escolarDataSet"
        Me.EscolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(15, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Seleccionar  Materia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nivel"
        '
        'lab_nivel
        '
        Me.lab_nivel.Location = New System.Drawing.Point(72, 101)
        Me.lab_nivel.Name = "lab_nivel"
        Me.lab_nivel.Size = New System.Drawing.Size(31, 13)
        Me.lab_nivel.TabIndex = 0
        '
        'b_ubicar
        '
        Me.b_ubicar.BackgroundImage = My.Resources.Resources.ubicar
        Me.b_ubicar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_ubicar.ForeColor = System.Drawing.Color.Black
        Me.b_ubicar.Location = New System.Drawing.Point(229, 115)
        Me.b_ubicar.Name = "b_ubicar"
        Me.b_ubicar.Size = New System.Drawing.Size(39, 34)
        Me.b_ubicar.TabIndex = 3
        Me.b_ubicar.UseVisualStyleBackColor = True
        Me.b_ubicar.Visible = False
        '
        'b_cerrar
        '
        Me.b_cerrar.BackgroundImage = My.Resources.Resources.regresar2
        Me.b_cerrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b_cerrar.FlatAppearance.BorderSize = 0
        Me.b_cerrar.ForeColor = System.Drawing.Color.Black
        Me.b_cerrar.Location = New System.Drawing.Point(303, 115)
        Me.b_cerrar.Name = "b_cerrar"
        Me.b_cerrar.Size = New System.Drawing.Size(39, 34)
        Me.b_cerrar.TabIndex = 3
        Me.b_cerrar.UseVisualStyleBackColor = True
        '
        'MateriasxPlanEstudiossTableAdapter
        '
        Me.MateriasxPlanEstudiossTableAdapter.ClearBeforeFill = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(226, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "buscar"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(294, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "regresar"
        '
        'MateriasOpcionesBindingSource
        '
        Me.MateriasOpcionesBindingSource.DataMember = "MateriasOpciones"
        Me.MateriasOpcionesBindingSource.DataSource = Me.EscolarDataSet
        '
        'MateriasOpcionesTableAdapter
        '
        Me.MateriasOpcionesTableAdapter.ClearBeforeFill = True
        '
        'FMaterias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(356, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.b_cerrar)
        Me.Controls.Add(Me.b_ubicar)
        Me.Controls.Add(Me.lab_nivel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_materias)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(372, 189)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(372, 189)
        Me.Name = "FMaterias"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Busca materia en plan de estudios"
        Me.TopMost = True
        CType(Me.MateriasxPlanEstudiosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EscolarDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MateriasOpcionesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_materias As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lab_nivel As System.Windows.Forms.Label
    Friend WithEvents b_ubicar As System.Windows.Forms.Button
    Friend WithEvents b_cerrar As System.Windows.Forms.Button
    Friend WithEvents MateriasxPlanEstudiosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents EscolarDataSet As Inscripciones.escolarDataSet
    Friend WithEvents MateriasxPlanEstudiossTableAdapter As Inscripciones.escolarDataSetTableAdapters.MateriasxPlanEstudiossTableAdapter
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MateriasOpcionesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MateriasOpcionesTableAdapter As Inscripciones.escolarDataSetTableAdapters.MateriasOpcionesTableAdapter
End Class
