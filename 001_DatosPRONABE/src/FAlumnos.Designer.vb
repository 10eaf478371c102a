<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAlumnos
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
        Me.bAgregar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbPlan = New System.Windows.Forms.Label()
        Me.lbGeneracion = New System.Windows.Forms.Label()
        Me.lbCarrera = New System.Windows.Forms.Label()
        Me.cbClaveUnica = New System.Windows.Forms.ComboBox()
        Me.AlumnosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EscolarDataSet = New DatosPRONABE.escolarDataSet()
        Me.AlumnosTableAdapter = New DatosPRONABE.escolarDataSetTableAdapters.AlumnosTableAdapter()
        Me.cbAlumno = New System.Windows.Forms.ComboBox()
        Me.AlumnosBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ConsultaEgresadosxCicloPRONABEBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Consulta_EgresadosxCiclo_PRONABETableAdapter = New DatosPRONABE.escolarDataSetTableAdapters.Consulta_EgresadosxCiclo_PRONABETableAdapter()
        Me.dgvAlumnos = New System.Windows.Forms.DataGridView()
        Me.bTerminar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbEstatus = New System.Windows.Forms.Label()
        CType(Me.AlumnosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EscolarDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlumnosBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConsultaEgresadosxCicloPRONABEBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAlumnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bAgregar
        '
        Me.bAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAgregar.ForeColor = System.Drawing.Color.OrangeRed
        Me.bAgregar.Location = New System.Drawing.Point(388, 204)
        Me.bAgregar.Name = "bAgregar"
        Me.bAgregar.Size = New System.Drawing.Size(103, 23)
        Me.bAgregar.TabIndex = 0
        Me.bAgregar.Text = "Añadir el alumno"
        Me.bAgregar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Clave única"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Plan"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Carrera"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Generación"
        '
        'lbPlan
        '
        Me.lbPlan.AutoSize = True
        Me.lbPlan.BackColor = System.Drawing.Color.White
        Me.lbPlan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbPlan.Location = New System.Drawing.Point(127, 129)
        Me.lbPlan.Name = "lbPlan"
        Me.lbPlan.Size = New System.Drawing.Size(2, 15)
        Me.lbPlan.TabIndex = 3
        '
        'lbGeneracion
        '
        Me.lbGeneracion.AutoSize = True
        Me.lbGeneracion.BackColor = System.Drawing.Color.White
        Me.lbGeneracion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbGeneracion.Location = New System.Drawing.Point(127, 156)
        Me.lbGeneracion.Name = "lbGeneracion"
        Me.lbGeneracion.Size = New System.Drawing.Size(2, 15)
        Me.lbGeneracion.TabIndex = 3
        '
        'lbCarrera
        '
        Me.lbCarrera.AutoSize = True
        Me.lbCarrera.BackColor = System.Drawing.Color.White
        Me.lbCarrera.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCarrera.Location = New System.Drawing.Point(127, 188)
        Me.lbCarrera.Name = "lbCarrera"
        Me.lbCarrera.Size = New System.Drawing.Size(2, 15)
        Me.lbCarrera.TabIndex = 3
        '
        'cbClaveUnica
        '
        Me.cbClaveUnica.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbClaveUnica.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbClaveUnica.DataSource = Me.AlumnosBindingSource
        Me.cbClaveUnica.DisplayMember = "clave_unica"
        Me.cbClaveUnica.DropDownHeight = 56
        Me.cbClaveUnica.ForeColor = System.Drawing.Color.Blue
        Me.cbClaveUnica.FormattingEnabled = True
        Me.cbClaveUnica.IntegralHeight = False
        Me.cbClaveUnica.Location = New System.Drawing.Point(121, 34)
        Me.cbClaveUnica.MaxDropDownItems = 2
        Me.cbClaveUnica.Name = "cbClaveUnica"
        Me.cbClaveUnica.Size = New System.Drawing.Size(97, 21)
        Me.cbClaveUnica.TabIndex = 4
        Me.cbClaveUnica.ValueMember = "clave_unica"
        '
        'AlumnosBindingSource
        '
        Me.AlumnosBindingSource.DataMember = "Alumnos"
        Me.AlumnosBindingSource.DataSource = Me.EscolarDataSet
        '
        'EscolarDataSet
        '
        Me.EscolarDataSet.DataSetName = "escolarDataSet"
        Me.EscolarDataSet.EnforceConstraints = False
        Me.EscolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AlumnosTableAdapter
        '
        Me.AlumnosTableAdapter.ClearBeforeFill = True
        '
        'cbAlumno
        '
        Me.cbAlumno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbAlumno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbAlumno.DataSource = Me.AlumnosBindingSource1
        Me.cbAlumno.DisplayMember = "alumno"
        Me.cbAlumno.DropDownHeight = 56
        Me.cbAlumno.ForeColor = System.Drawing.Color.Blue
        Me.cbAlumno.FormattingEnabled = True
        Me.cbAlumno.IntegralHeight = False
        Me.cbAlumno.Location = New System.Drawing.Point(121, 79)
        Me.cbAlumno.MaxDropDownItems = 1
        Me.cbAlumno.Name = "cbAlumno"
        Me.cbAlumno.Size = New System.Drawing.Size(388, 21)
        Me.cbAlumno.TabIndex = 4
        Me.cbAlumno.ValueMember = "clave_unica"
        '
        'AlumnosBindingSource1
        '
        Me.AlumnosBindingSource1.DataMember = "Alumnos"
        Me.AlumnosBindingSource1.DataSource = Me.EscolarDataSet
        '
        'ConsultaEgresadosxCicloPRONABEBindingSource
        '
        Me.ConsultaEgresadosxCicloPRONABEBindingSource.DataMember = "Consulta_EgresadosxCiclo_PRONABE"
        Me.ConsultaEgresadosxCicloPRONABEBindingSource.DataSource = Me.EscolarDataSet
        '
        'Consulta_EgresadosxCiclo_PRONABETableAdapter
        '
        Me.Consulta_EgresadosxCiclo_PRONABETableAdapter.ClearBeforeFill = True
        '
        'dgvAlumnos
        '
        Me.dgvAlumnos.AllowUserToAddRows = False
        Me.dgvAlumnos.AllowUserToDeleteRows = False
        Me.dgvAlumnos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAlumnos.Location = New System.Drawing.Point(37, 233)
        Me.dgvAlumnos.Name = "dgvAlumnos"
        Me.dgvAlumnos.ReadOnly = True
        Me.dgvAlumnos.Size = New System.Drawing.Size(454, 238)
        Me.dgvAlumnos.TabIndex = 5
        '
        'bTerminar
        '
        Me.bTerminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bTerminar.ForeColor = System.Drawing.Color.Blue
        Me.bTerminar.Location = New System.Drawing.Point(418, 492)
        Me.bTerminar.Name = "bTerminar"
        Me.bTerminar.Size = New System.Drawing.Size(73, 23)
        Me.bTerminar.TabIndex = 6
        Me.bTerminar.Text = "Terminar"
        Me.bTerminar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(221, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Estatus"
        '
        'lbEstatus
        '
        Me.lbEstatus.AutoSize = True
        Me.lbEstatus.BackColor = System.Drawing.Color.White
        Me.lbEstatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbEstatus.Location = New System.Drawing.Point(282, 129)
        Me.lbEstatus.Name = "lbEstatus"
        Me.lbEstatus.Size = New System.Drawing.Size(2, 15)
        Me.lbEstatus.TabIndex = 3
        '
        'FAlumnos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(521, 530)
        Me.Controls.Add(Me.bTerminar)
        Me.Controls.Add(Me.dgvAlumnos)
        Me.Controls.Add(Me.cbAlumno)
        Me.Controls.Add(Me.cbClaveUnica)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbCarrera)
        Me.Controls.Add(Me.lbGeneracion)
        Me.Controls.Add(Me.lbEstatus)
        Me.Controls.Add(Me.lbPlan)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bAgregar)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAlumnos"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Listado de Alumnos"
        Me.TopMost = True
        CType(Me.AlumnosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EscolarDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlumnosBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConsultaEgresadosxCicloPRONABEBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAlumnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bAgregar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbPlan As System.Windows.Forms.Label
    Friend WithEvents lbGeneracion As System.Windows.Forms.Label
    Friend WithEvents lbCarrera As System.Windows.Forms.Label
    Friend WithEvents cbClaveUnica As System.Windows.Forms.ComboBox
    Friend WithEvents EscolarDataSet As DatosPRONABE.escolarDataSet
    Friend WithEvents AlumnosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AlumnosTableAdapter As DatosPRONABE.escolarDataSetTableAdapters.AlumnosTableAdapter
    Friend WithEvents cbAlumno As System.Windows.Forms.ComboBox
    Friend WithEvents AlumnosBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents ConsultaEgresadosxCicloPRONABEBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Consulta_EgresadosxCiclo_PRONABETableAdapter As DatosPRONABE.escolarDataSetTableAdapters.Consulta_EgresadosxCiclo_PRONABETableAdapter
    Public WithEvents dgvAlumnos As System.Windows.Forms.DataGridView
    Friend WithEvents bTerminar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbEstatus As System.Windows.Forms.Label
End Class
