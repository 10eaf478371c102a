<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FGeneraCodigoxProcedimiento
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
        Me.lbProcedimiento = New System.Windows.Forms.Label()
        Me.cbProcedimiento = New System.Windows.Forms.ComboBox()
        Me.XProcedimientosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet = New Administracion_DLLS.DataSet1()
        Me.tbResultados = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.bCopiar = New System.Windows.Forms.Button()
        Me.bGenerar = New System.Windows.Forms.Button()
        Me.lbFacultad = New System.Windows.Forms.Label()
        Me.cbFacultad = New System.Windows.Forms.ComboBox()
        Me.FacultadesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XProcedimientosTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XProcedimientosTableAdapter()
        Me.XGruposxXAplicacionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XGruposxXAplicacionTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XGrupos_x_XAplicacionTableAdapter()
        Me.XUsuariosxXGrupoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XUsuariosxGrupoTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XUsuariosxGrupoTableAdapter()
        Me.XFacultadesTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XFacultadesTableAdapter()
        Me.bAsignar = New System.Windows.Forms.Button()
        CType(Me.XProcedimientosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FacultadesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XGruposxXAplicacionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XUsuariosxXGrupoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbProcedimiento
        '
        Me.lbProcedimiento.AutoSize = True
        Me.lbProcedimiento.BackColor = System.Drawing.Color.Transparent
        Me.lbProcedimiento.ForeColor = System.Drawing.Color.Navy
        Me.lbProcedimiento.Location = New System.Drawing.Point(227, 20)
        Me.lbProcedimiento.Name = "lbProcedimiento"
        Me.lbProcedimiento.Size = New System.Drawing.Size(74, 13)
        Me.lbProcedimiento.TabIndex = 2
        Me.lbProcedimiento.Text = "Procedimiento"
        '
        'cbProcedimiento
        '
        Me.cbProcedimiento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbProcedimiento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbProcedimiento.BackColor = System.Drawing.Color.White
        Me.cbProcedimiento.DataSource = Me.XProcedimientosBindingSource
        Me.cbProcedimiento.DisplayMember = "prodecimiento"
        Me.cbProcedimiento.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProcedimiento.ForeColor = System.Drawing.Color.Blue
        Me.cbProcedimiento.FormattingEnabled = True
        Me.cbProcedimiento.Location = New System.Drawing.Point(230, 40)
        Me.cbProcedimiento.Name = "cbProcedimiento"
        Me.cbProcedimiento.Size = New System.Drawing.Size(397, 22)
        Me.cbProcedimiento.TabIndex = 3
        Me.cbProcedimiento.ValueMember = "id_facultad"
        '
        'XProcedimientosBindingSource
        '
        Me.XProcedimientosBindingSource.DataMember = "XProcedimientos"
        Me.XProcedimientosBindingSource.DataSource = Me.DataSet
        '
        'DataSet
        '
        Me.DataSet.CaseSensitive = True
        Me.DataSet.DataSetName = "DataSet"
        Me.DataSet.EnforceConstraints = False
        Me.DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'tbResultados
        '
        Me.tbResultados.AcceptsReturn = True
        Me.tbResultados.BackColor = System.Drawing.Color.White
        Me.tbResultados.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbResultados.ForeColor = System.Drawing.Color.DimGray
        Me.tbResultados.Location = New System.Drawing.Point(22, 124)
        Me.tbResultados.Multiline = True
        Me.tbResultados.Name = "tbResultados"
        Me.tbResultados.ReadOnly = True
        Me.tbResultados.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbResultados.Size = New System.Drawing.Size(756, 291)
        Me.tbResultados.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(22, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Código"
        '
        'bCopiar
        '
        Me.bCopiar.BackColor = System.Drawing.Color.White
        Me.bCopiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCopiar.ForeColor = System.Drawing.Color.Green
        Me.bCopiar.Location = New System.Drawing.Point(353, 433)
        Me.bCopiar.Name = "bCopiar"
        Me.bCopiar.Size = New System.Drawing.Size(94, 25)
        Me.bCopiar.TabIndex = 7
        Me.bCopiar.Text = "Copiar texto"
        Me.bCopiar.UseVisualStyleBackColor = False
        '
        'bGenerar
        '
        Me.bGenerar.BackColor = System.Drawing.Color.White
        Me.bGenerar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bGenerar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bGenerar.ForeColor = System.Drawing.Color.Blue
        Me.bGenerar.Location = New System.Drawing.Point(646, 40)
        Me.bGenerar.Name = "bGenerar"
        Me.bGenerar.Size = New System.Drawing.Size(132, 23)
        Me.bGenerar.TabIndex = 8
        Me.bGenerar.Text = "Generar"
        Me.bGenerar.UseVisualStyleBackColor = False
        Me.bGenerar.Visible = False
        '
        'lbFacultad
        '
        Me.lbFacultad.AutoSize = True
        Me.lbFacultad.BackColor = System.Drawing.Color.Transparent
        Me.lbFacultad.ForeColor = System.Drawing.Color.Navy
        Me.lbFacultad.Location = New System.Drawing.Point(22, 20)
        Me.lbFacultad.Name = "lbFacultad"
        Me.lbFacultad.Size = New System.Drawing.Size(48, 13)
        Me.lbFacultad.TabIndex = 10
        Me.lbFacultad.Text = "Facultad"
        '
        'cbFacultad
        '
        Me.cbFacultad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFacultad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFacultad.BackColor = System.Drawing.Color.White
        Me.cbFacultad.DataSource = Me.FacultadesBindingSource
        Me.cbFacultad.DisplayMember = "facultad"
        Me.cbFacultad.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFacultad.ForeColor = System.Drawing.Color.Blue
        Me.cbFacultad.FormattingEnabled = True
        Me.cbFacultad.Location = New System.Drawing.Point(22, 40)
        Me.cbFacultad.Name = "cbFacultad"
        Me.cbFacultad.Size = New System.Drawing.Size(187, 22)
        Me.cbFacultad.TabIndex = 9
        Me.cbFacultad.ValueMember = "id_facultad"
        '
        'FacultadesBindingSource
        '
        Me.FacultadesBindingSource.DataMember = "XFacultades"
        Me.FacultadesBindingSource.DataSource = Me.DataSet
        '
        'XProcedimientosTableAdapter
        '
        Me.XProcedimientosTableAdapter.ClearBeforeFill = True
        '
        'XGruposxXAplicacionBindingSource
        '
        Me.XGruposxXAplicacionBindingSource.DataMember = "XGrupos_x_XAplicacion"
        Me.XGruposxXAplicacionBindingSource.DataSource = Me.DataSet
        '
        'XGruposxXAplicacionTableAdapter
        '
        Me.XGruposxXAplicacionTableAdapter.ClearBeforeFill = True
        '
        'XUsuariosxXGrupoBindingSource
        '
        Me.XUsuariosxXGrupoBindingSource.DataMember = "XUsuariosxGrupo"
        Me.XUsuariosxXGrupoBindingSource.DataSource = Me.DataSet
        '
        'XUsuariosxGrupoTableAdapter
        '
        Me.XUsuariosxGrupoTableAdapter.ClearBeforeFill = True
        '
        'XFacultadesTableAdapter
        '
        Me.XFacultadesTableAdapter.ClearBeforeFill = True
        '
        'bAsignar
        '
        Me.bAsignar.BackColor = System.Drawing.Color.White
        Me.bAsignar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAsignar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAsignar.ForeColor = System.Drawing.Color.Blue
        Me.bAsignar.Location = New System.Drawing.Point(646, 69)
        Me.bAsignar.Name = "bAsignar"
        Me.bAsignar.Size = New System.Drawing.Size(132, 25)
        Me.bAsignar.TabIndex = 11
        Me.bAsignar.Text = "Asignar permisos"
        Me.bAsignar.UseVisualStyleBackColor = False
        Me.bAsignar.Visible = False
        '
        'FGeneraCodigoxProcedimiento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(800, 480)
        Me.Controls.Add(Me.bAsignar)
        Me.Controls.Add(Me.lbFacultad)
        Me.Controls.Add(Me.cbFacultad)
        Me.Controls.Add(Me.bGenerar)
        Me.Controls.Add(Me.bCopiar)
        Me.Controls.Add(Me.tbResultados)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbProcedimiento)
        Me.Controls.Add(Me.lbProcedimiento)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(816, 519)
        Me.MinimumSize = New System.Drawing.Size(816, 519)
        Me.Name = "FGeneraCodigoxProcedimiento"
        Me.ShowIcon = False
        Me.Text = "Genera permisos por procedimiento"
        CType(Me.XProcedimientosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FacultadesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XGruposxXAplicacionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XUsuariosxXGrupoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbProcedimiento As System.Windows.Forms.Label
    Friend WithEvents cbProcedimiento As System.Windows.Forms.ComboBox
    Friend WithEvents tbResultados As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bCopiar As System.Windows.Forms.Button
    Friend WithEvents bGenerar As System.Windows.Forms.Button
    Friend WithEvents DataSet As Administracion_DLLS.DataSet1
    Friend WithEvents XProcedimientosTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XProcedimientosTableAdapter
    Friend WithEvents XProcedimientosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XGruposxXAplicacionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XGruposxXAplicacionTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XGrupos_x_XAplicacionTableAdapter
    Friend WithEvents XUsuariosxXGrupoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XUsuariosxGrupoTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XUsuariosxGrupoTableAdapter
    Friend WithEvents lbFacultad As System.Windows.Forms.Label
    Friend WithEvents cbFacultad As System.Windows.Forms.ComboBox
    Friend WithEvents FacultadesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XFacultadesTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XFacultadesTableAdapter
    Friend WithEvents bAsignar As System.Windows.Forms.Button
End Class
