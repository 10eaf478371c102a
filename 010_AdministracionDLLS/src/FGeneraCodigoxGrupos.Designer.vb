<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FGeneraCodigoxGrupos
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
        Me.cbGrupos = New System.Windows.Forms.ComboBox()
        Me.XGruposBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New Administracion_DLLS.DataSet1()
        Me.lbGrupos = New System.Windows.Forms.Label()
        Me.lvAplicaciones = New System.Windows.Forms.ListView()
        Me.lbAplicaciones = New System.Windows.Forms.Label()
        Me.bGenerar = New System.Windows.Forms.Button()
        Me.tbResultados = New System.Windows.Forms.TextBox()
        Me.XGruposTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XGruposTableAdapter()
        Me.XGrupos_x_XAplicacionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XGrupos_x_XAplicacionTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XGrupos_x_XAplicacionTableAdapter()
        Me.DTProcedimientosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DTProcedimientosTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.DTProcedimientosTableAdapter()
        Me.XUsuariosxGrupoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XUsuariosxGrupoTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XUsuariosxGrupoTableAdapter()
        Me.bCopiar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbFacultad = New System.Windows.Forms.ComboBox()
        Me.XFacultadesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XFacultadesTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XFacultadesTableAdapter()
        Me.bAsignar = New System.Windows.Forms.Button()
        CType(Me.XGruposBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XGrupos_x_XAplicacionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTProcedimientosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XUsuariosxGrupoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XFacultadesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbGrupos
        '
        Me.cbGrupos.BackColor = System.Drawing.Color.White
        Me.cbGrupos.DataSource = Me.XGruposBindingSource
        Me.cbGrupos.DisplayMember = "grupo"
        Me.cbGrupos.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGrupos.ForeColor = System.Drawing.Color.Blue
        Me.cbGrupos.FormattingEnabled = True
        Me.cbGrupos.Location = New System.Drawing.Point(29, 127)
        Me.cbGrupos.Name = "cbGrupos"
        Me.cbGrupos.Size = New System.Drawing.Size(273, 22)
        Me.cbGrupos.TabIndex = 0
        Me.cbGrupos.ValueMember = "id_grupo"
        Me.cbGrupos.Visible = False
        '
        'XGruposBindingSource
        '
        Me.XGruposBindingSource.DataMember = "XGrupos"
        Me.XGruposBindingSource.DataSource = Me.DataSet1
        '
        'DataSet1
        '
        Me.DataSet1.CaseSensitive = True
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.EnforceConstraints = False
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lbGrupos
        '
        Me.lbGrupos.AutoSize = True
        Me.lbGrupos.BackColor = System.Drawing.Color.Transparent
        Me.lbGrupos.ForeColor = System.Drawing.Color.Navy
        Me.lbGrupos.Location = New System.Drawing.Point(29, 106)
        Me.lbGrupos.Name = "lbGrupos"
        Me.lbGrupos.Size = New System.Drawing.Size(46, 14)
        Me.lbGrupos.TabIndex = 1
        Me.lbGrupos.Text = "Grupos"
        Me.lbGrupos.Visible = False
        '
        'lvAplicaciones
        '
        Me.lvAplicaciones.BackColor = System.Drawing.Color.White
        Me.lvAplicaciones.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvAplicaciones.FullRowSelect = True
        Me.lvAplicaciones.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvAplicaciones.HideSelection = False
        Me.lvAplicaciones.Location = New System.Drawing.Point(343, 51)
        Me.lvAplicaciones.MultiSelect = False
        Me.lvAplicaciones.Name = "lvAplicaciones"
        Me.lvAplicaciones.Size = New System.Drawing.Size(315, 98)
        Me.lvAplicaciones.TabIndex = 2
        Me.lvAplicaciones.UseCompatibleStateImageBehavior = False
        Me.lvAplicaciones.View = System.Windows.Forms.View.List
        Me.lvAplicaciones.Visible = False
        '
        'lbAplicaciones
        '
        Me.lbAplicaciones.AutoSize = True
        Me.lbAplicaciones.BackColor = System.Drawing.Color.Transparent
        Me.lbAplicaciones.ForeColor = System.Drawing.Color.Navy
        Me.lbAplicaciones.Location = New System.Drawing.Point(343, 31)
        Me.lbAplicaciones.Name = "lbAplicaciones"
        Me.lbAplicaciones.Size = New System.Drawing.Size(77, 14)
        Me.lbAplicaciones.TabIndex = 1
        Me.lbAplicaciones.Text = "Aplicaciones"
        Me.lbAplicaciones.Visible = False
        '
        'bGenerar
        '
        Me.bGenerar.BackColor = System.Drawing.Color.White
        Me.bGenerar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bGenerar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bGenerar.ForeColor = System.Drawing.Color.Blue
        Me.bGenerar.Location = New System.Drawing.Point(714, 51)
        Me.bGenerar.Name = "bGenerar"
        Me.bGenerar.Size = New System.Drawing.Size(132, 25)
        Me.bGenerar.TabIndex = 3
        Me.bGenerar.Text = "Generar"
        Me.bGenerar.UseVisualStyleBackColor = False
        Me.bGenerar.Visible = False
        '
        'tbResultados
        '
        Me.tbResultados.AcceptsReturn = True
        Me.tbResultados.BackColor = System.Drawing.Color.White
        Me.tbResultados.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbResultados.ForeColor = System.Drawing.Color.DimGray
        Me.tbResultados.Location = New System.Drawing.Point(29, 199)
        Me.tbResultados.Multiline = True
        Me.tbResultados.Name = "tbResultados"
        Me.tbResultados.ReadOnly = True
        Me.tbResultados.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbResultados.Size = New System.Drawing.Size(817, 314)
        Me.tbResultados.TabIndex = 4
        '
        'XGruposTableAdapter
        '
        Me.XGruposTableAdapter.ClearBeforeFill = True
        '
        'XGrupos_x_XAplicacionBindingSource
        '
        Me.XGrupos_x_XAplicacionBindingSource.DataMember = "XGrupos_x_XAplicacion"
        Me.XGrupos_x_XAplicacionBindingSource.DataSource = Me.DataSet1
        '
        'XGrupos_x_XAplicacionTableAdapter
        '
        Me.XGrupos_x_XAplicacionTableAdapter.ClearBeforeFill = True
        '
        'DTProcedimientosBindingSource
        '
        Me.DTProcedimientosBindingSource.DataMember = "DTProcedimientos"
        Me.DTProcedimientosBindingSource.DataSource = Me.DataSet1
        '
        'DTProcedimientosTableAdapter
        '
        Me.DTProcedimientosTableAdapter.ClearBeforeFill = True
        '
        'XUsuariosxGrupoBindingSource
        '
        Me.XUsuariosxGrupoBindingSource.DataMember = "XUsuariosxGrupo"
        Me.XUsuariosxGrupoBindingSource.DataSource = Me.DataSet1
        '
        'XUsuariosxGrupoTableAdapter
        '
        Me.XUsuariosxGrupoTableAdapter.ClearBeforeFill = True
        '
        'bCopiar
        '
        Me.bCopiar.BackColor = System.Drawing.Color.White
        Me.bCopiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCopiar.ForeColor = System.Drawing.Color.Green
        Me.bCopiar.Location = New System.Drawing.Point(390, 531)
        Me.bCopiar.Name = "bCopiar"
        Me.bCopiar.Size = New System.Drawing.Size(94, 25)
        Me.bCopiar.TabIndex = 5
        Me.bCopiar.Text = "Copiar texto"
        Me.bCopiar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(29, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Código"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(29, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 14)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Facultad"
        '
        'cbFacultad
        '
        Me.cbFacultad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbFacultad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFacultad.BackColor = System.Drawing.Color.White
        Me.cbFacultad.DataSource = Me.XFacultadesBindingSource
        Me.cbFacultad.DisplayMember = "facultad"
        Me.cbFacultad.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFacultad.ForeColor = System.Drawing.Color.Blue
        Me.cbFacultad.FormattingEnabled = True
        Me.cbFacultad.Location = New System.Drawing.Point(29, 51)
        Me.cbFacultad.Name = "cbFacultad"
        Me.cbFacultad.Size = New System.Drawing.Size(273, 22)
        Me.cbFacultad.TabIndex = 0
        Me.cbFacultad.ValueMember = "id_facultad"
        '
        'XFacultadesBindingSource
        '
        Me.XFacultadesBindingSource.DataMember = "XFacultades"
        Me.XFacultadesBindingSource.DataSource = Me.DataSet1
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
        Me.bAsignar.Location = New System.Drawing.Point(714, 82)
        Me.bAsignar.Name = "bAsignar"
        Me.bAsignar.Size = New System.Drawing.Size(132, 25)
        Me.bAsignar.TabIndex = 6
        Me.bAsignar.Text = "Asignar permisos"
        Me.bAsignar.UseVisualStyleBackColor = False
        Me.bAsignar.Visible = False
        '
        'FGeneraCodigoxGrupos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(874, 587)
        Me.Controls.Add(Me.bAsignar)
        Me.Controls.Add(Me.bCopiar)
        Me.Controls.Add(Me.tbResultados)
        Me.Controls.Add(Me.bGenerar)
        Me.Controls.Add(Me.lvAplicaciones)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbAplicaciones)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbGrupos)
        Me.Controls.Add(Me.cbFacultad)
        Me.Controls.Add(Me.cbGrupos)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(890, 626)
        Me.MinimumSize = New System.Drawing.Size(890, 626)
        Me.Name = "FGeneraCodigoxGrupos"
        Me.ShowIcon = False
        Me.Text = "Genera permisos por grupo"
        Me.TopMost = True
        CType(Me.XGruposBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XGrupos_x_XAplicacionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTProcedimientosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XUsuariosxGrupoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XFacultadesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents lbGrupos As System.Windows.Forms.Label
    Friend WithEvents lvAplicaciones As System.Windows.Forms.ListView
    Friend WithEvents lbAplicaciones As System.Windows.Forms.Label
    Friend WithEvents bGenerar As System.Windows.Forms.Button
    Friend WithEvents tbResultados As System.Windows.Forms.TextBox
    Friend WithEvents DataSet1 As Administracion_DLLS.DataSet1
    Friend WithEvents XGruposBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XGruposTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XGruposTableAdapter
    Friend WithEvents XGrupos_x_XAplicacionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XGrupos_x_XAplicacionTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XGrupos_x_XAplicacionTableAdapter
    Friend WithEvents DTProcedimientosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DTProcedimientosTableAdapter As Administracion_DLLS.DataSet1TableAdapters.DTProcedimientosTableAdapter
    Friend WithEvents XUsuariosxGrupoBindingSource As BindingSource
    Friend WithEvents XUsuariosxGrupoTableAdapter As DataSet1TableAdapters.XUsuariosxGrupoTableAdapter
    Friend WithEvents bCopiar As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cbFacultad As ComboBox
    Friend WithEvents XFacultadesBindingSource As BindingSource
    Friend WithEvents XFacultadesTableAdapter As DataSet1TableAdapters.XFacultadesTableAdapter
    Friend WithEvents bAsignar As Button
End Class
