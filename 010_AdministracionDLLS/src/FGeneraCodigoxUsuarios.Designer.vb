<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FGeneraCodigoxUsuarios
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
        Me.lvAplicaciones = New System.Windows.Forms.ListView()
        Me.lbAplicaciones = New System.Windows.Forms.Label()
        Me.bGenerar = New System.Windows.Forms.Button()
        Me.tbResultados = New System.Windows.Forms.TextBox()
        Me.bCopiar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbFacultad = New System.Windows.Forms.ComboBox()
        Me.XFacultadesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New Administracion_DLLS.DataSet1()
        Me.XUsuariosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.bPasar = New System.Windows.Forms.Button()
        Me.bRegresar = New System.Windows.Forms.Button()
        Me.gbUsuarios = New System.Windows.Forms.GroupBox()
        Me.XGruposBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XGruposTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XGruposTableAdapter()
        Me.XGrupos_x_XAplicacionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XGrupos_x_XAplicacionTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XGrupos_x_XAplicacionTableAdapter()
        Me.DTProcedimientosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DTProcedimientosTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.DTProcedimientosTableAdapter()
        Me.XUsuariosxGrupoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XUsuariosxGrupoTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XUsuariosxGrupoTableAdapter()
        Me.XFacultadesTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XFacultadesTableAdapter()
        Me.XUsuariosTableAdapter = New Administracion_DLLS.DataSet1TableAdapters.XUsuariosTableAdapter()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bAsignar = New System.Windows.Forms.Button()
        CType(Me.XFacultadesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XUsuariosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbUsuarios.SuspendLayout()
        CType(Me.XGruposBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XGrupos_x_XAplicacionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTProcedimientosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XUsuariosxGrupoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvAplicaciones
        '
        Me.lvAplicaciones.BackColor = System.Drawing.Color.White
        Me.lvAplicaciones.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvAplicaciones.FullRowSelect = True
        Me.lvAplicaciones.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvAplicaciones.HideSelection = False
        Me.lvAplicaciones.Location = New System.Drawing.Point(612, 104)
        Me.lvAplicaciones.MultiSelect = False
        Me.lvAplicaciones.Name = "lvAplicaciones"
        Me.lvAplicaciones.Size = New System.Drawing.Size(220, 144)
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
        Me.lbAplicaciones.Location = New System.Drawing.Point(615, 83)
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
        Me.bGenerar.Location = New System.Drawing.Point(554, 40)
        Me.bGenerar.Name = "bGenerar"
        Me.bGenerar.Size = New System.Drawing.Size(132, 23)
        Me.bGenerar.TabIndex = 3
        Me.bGenerar.Text = "Generar"
        Me.ToolTip1.SetToolTip(Me.bGenerar, "Generar el código")
        Me.bGenerar.UseVisualStyleBackColor = False
        Me.bGenerar.Visible = False
        '
        'tbResultados
        '
        Me.tbResultados.AcceptsReturn = True
        Me.tbResultados.BackColor = System.Drawing.Color.White
        Me.tbResultados.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbResultados.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbResultados.ForeColor = System.Drawing.Color.DimGray
        Me.tbResultados.Location = New System.Drawing.Point(29, 292)
        Me.tbResultados.Multiline = True
        Me.tbResultados.Name = "tbResultados"
        Me.tbResultados.ReadOnly = True
        Me.tbResultados.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbResultados.Size = New System.Drawing.Size(804, 225)
        Me.tbResultados.TabIndex = 4
        '
        'bCopiar
        '
        Me.bCopiar.BackColor = System.Drawing.Color.White
        Me.bCopiar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCopiar.ForeColor = System.Drawing.Color.DarkGreen
        Me.bCopiar.Location = New System.Drawing.Point(396, 544)
        Me.bCopiar.Name = "bCopiar"
        Me.bCopiar.Size = New System.Drawing.Size(94, 25)
        Me.bCopiar.TabIndex = 5
        Me.bCopiar.Text = "Copiar texto"
        Me.ToolTip1.SetToolTip(Me.bCopiar, "Copiar el texto...")
        Me.bCopiar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(32, 275)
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
        Me.Label4.Location = New System.Drawing.Point(32, 23)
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
        Me.cbFacultad.Location = New System.Drawing.Point(29, 40)
        Me.cbFacultad.Name = "cbFacultad"
        Me.cbFacultad.Size = New System.Drawing.Size(498, 22)
        Me.cbFacultad.TabIndex = 0
        Me.cbFacultad.ValueMember = "id_facultad"
        '
        'XFacultadesBindingSource
        '
        Me.XFacultadesBindingSource.DataMember = "XFacultades"
        Me.XFacultadesBindingSource.DataSource = Me.DataSet1
        '
        'DataSet1
        '
        Me.DataSet1.CaseSensitive = True
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.EnforceConstraints = False
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'XUsuariosBindingSource
        '
        Me.XUsuariosBindingSource.DataMember = "XUsuarios"
        Me.XUsuariosBindingSource.DataSource = Me.DataSet1
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(4, 21)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(220, 144)
        Me.ListBox1.TabIndex = 7
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 14
        Me.ListBox2.Location = New System.Drawing.Point(308, 21)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox2.Size = New System.Drawing.Size(220, 144)
        Me.ListBox2.TabIndex = 7
        '
        'bPasar
        '
        Me.bPasar.BackColor = System.Drawing.Color.White
        Me.bPasar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPasar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPasar.ForeColor = System.Drawing.Color.Green
        Me.bPasar.Location = New System.Drawing.Point(243, 48)
        Me.bPasar.Name = "bPasar"
        Me.bPasar.Size = New System.Drawing.Size(45, 23)
        Me.bPasar.TabIndex = 8
        Me.bPasar.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.bPasar, "Pasar usuarios seleccionados")
        Me.bPasar.UseVisualStyleBackColor = False
        '
        'bRegresar
        '
        Me.bRegresar.BackColor = System.Drawing.Color.White
        Me.bRegresar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bRegresar.ForeColor = System.Drawing.Color.Orange
        Me.bRegresar.Location = New System.Drawing.Point(243, 109)
        Me.bRegresar.Name = "bRegresar"
        Me.bRegresar.Size = New System.Drawing.Size(45, 23)
        Me.bRegresar.TabIndex = 8
        Me.bRegresar.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.bRegresar, "Regresar usuarios seleccionados")
        Me.bRegresar.UseVisualStyleBackColor = False
        '
        'gbUsuarios
        '
        Me.gbUsuarios.Controls.Add(Me.ListBox1)
        Me.gbUsuarios.Controls.Add(Me.bRegresar)
        Me.gbUsuarios.Controls.Add(Me.ListBox2)
        Me.gbUsuarios.Controls.Add(Me.bPasar)
        Me.gbUsuarios.ForeColor = System.Drawing.Color.Navy
        Me.gbUsuarios.Location = New System.Drawing.Point(25, 83)
        Me.gbUsuarios.Name = "gbUsuarios"
        Me.gbUsuarios.Size = New System.Drawing.Size(559, 177)
        Me.gbUsuarios.TabIndex = 9
        Me.gbUsuarios.TabStop = False
        Me.gbUsuarios.Text = "Usuarios"
        Me.gbUsuarios.Visible = False
        '
        'XGruposBindingSource
        '
        Me.XGruposBindingSource.DataMember = "XGrupos"
        Me.XGruposBindingSource.DataSource = Me.DataSet1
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
        'XFacultadesTableAdapter
        '
        Me.XFacultadesTableAdapter.ClearBeforeFill = True
        '
        'XUsuariosTableAdapter
        '
        Me.XUsuariosTableAdapter.ClearBeforeFill = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'bAsignar
        '
        Me.bAsignar.BackColor = System.Drawing.Color.White
        Me.bAsignar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAsignar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAsignar.ForeColor = System.Drawing.Color.Blue
        Me.bAsignar.Location = New System.Drawing.Point(701, 40)
        Me.bAsignar.Name = "bAsignar"
        Me.bAsignar.Size = New System.Drawing.Size(132, 23)
        Me.bAsignar.TabIndex = 10
        Me.bAsignar.Text = "Asignar permisos"
        Me.ToolTip1.SetToolTip(Me.bAsignar, "Asignar permisos en la base de datos")
        Me.bAsignar.UseVisualStyleBackColor = False
        Me.bAsignar.Visible = False
        '
        'FGeneraCodigoxUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(887, 587)
        Me.Controls.Add(Me.bAsignar)
        Me.Controls.Add(Me.gbUsuarios)
        Me.Controls.Add(Me.bCopiar)
        Me.Controls.Add(Me.tbResultados)
        Me.Controls.Add(Me.bGenerar)
        Me.Controls.Add(Me.lvAplicaciones)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbAplicaciones)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbFacultad)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(903, 626)
        Me.MinimumSize = New System.Drawing.Size(903, 626)
        Me.Name = "FGeneraCodigoxUsuarios"
        Me.ShowIcon = False
        Me.Text = "Genera permisos por usuario"
        Me.TopMost = True
        CType(Me.XFacultadesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XUsuariosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUsuarios.ResumeLayout(False)
        CType(Me.XGruposBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XGrupos_x_XAplicacionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTProcedimientosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XUsuariosxGrupoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents XUsuariosxGrupoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XUsuariosxGrupoTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XUsuariosxGrupoTableAdapter
    Friend WithEvents bCopiar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbFacultad As System.Windows.Forms.ComboBox
    Friend WithEvents XFacultadesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XFacultadesTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XFacultadesTableAdapter
    Friend WithEvents XUsuariosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents XUsuariosTableAdapter As Administracion_DLLS.DataSet1TableAdapters.XUsuariosTableAdapter
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents bPasar As System.Windows.Forms.Button
    Friend WithEvents bRegresar As System.Windows.Forms.Button
    Friend WithEvents gbUsuarios As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents bAsignar As System.Windows.Forms.Button
End Class
