<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FDatosPRONABE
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv_promedio = New System.Windows.Forms.DataGridView
        Me.AlumnosCarrerasBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EscolarDataSet = New DatosPRONABE.escolarDataSet
        Me.AlumnosCarrerasTableAdapter = New DatosPRONABE.escolarDataSetTableAdapters.AlumnosCarrerasTableAdapter
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.b_exportar = New System.Windows.Forms.Button
        Me.b_generar = New System.Windows.Forms.Button
        Me.tb_alumnos = New System.Windows.Forms.TextBox
        Me.gb_alumnos = New System.Windows.Forms.GroupBox
        Me.lab_no2 = New System.Windows.Forms.Label
        Me.lab_no = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabPageAlumnos = New System.Windows.Forms.TabPage
        Me.labAlumnos = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lbIniciar = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbSeleccionaCiclo = New System.Windows.Forms.ComboBox
        Me.labDetalleCiclo = New System.Windows.Forms.Label
        Me.labEstado = New System.Windows.Forms.Label
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel
        Me.tlpEgresados = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.dtpFechaInicial = New System.Windows.Forms.DateTimePicker
        Me.lbFechaInicial = New System.Windows.Forms.Label
        Me.chbEgresados = New System.Windows.Forms.CheckBox
        Me.lbEgresados = New System.Windows.Forms.Label
        Me.tlpOpcionesExtra = New System.Windows.Forms.TableLayoutPanel
        Me.chb_alumnos_seleccionados = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tlpPromedio = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbPromedioPeriodo = New System.Windows.Forms.RadioButton
        Me.rbPromedioCiclo = New System.Windows.Forms.RadioButton
        Me.bReiniciar = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.lab_estado = New System.Windows.Forms.Label
        CType(Me.dgv_promedio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlumnosCarrerasBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EscolarDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_alumnos.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabPageAlumnos.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpPrincipal.SuspendLayout()
        Me.tlpEgresados.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpOpcionesExtra.SuspendLayout()
        Me.tlpPromedio.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_promedio
        '
        Me.dgv_promedio.AllowUserToAddRows = False
        Me.dgv_promedio.AllowUserToDeleteRows = False
        Me.dgv_promedio.AllowUserToOrderColumns = True
        Me.dgv_promedio.AllowUserToResizeColumns = False
        Me.dgv_promedio.AllowUserToResizeRows = False
        Me.dgv_promedio.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv_promedio.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgv_promedio.BackgroundColor = System.Drawing.Color.White
        Me.dgv_promedio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv_promedio.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_promedio.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_promedio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_promedio.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_promedio.Location = New System.Drawing.Point(6, 5)
        Me.dgv_promedio.Name = "dgv_promedio"
        Me.dgv_promedio.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_promedio.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_promedio.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv_promedio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_promedio.Size = New System.Drawing.Size(979, 471)
        Me.dgv_promedio.TabIndex = 0
        Me.dgv_promedio.TabStop = False
        '
        'AlumnosCarrerasBindingSource
        '
        Me.AlumnosCarrerasBindingSource.DataMember = "AlumnosCarreras"
        Me.AlumnosCarrerasBindingSource.DataSource = Me.EscolarDataSet
        '
        'EscolarDataSet
        '
        Me.EscolarDataSet.DataSetName = "escolarDataSet"
        Me.EscolarDataSet.EnforceConstraints = False
        Me.EscolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AlumnosCarrerasTableAdapter
        '
        Me.AlumnosCarrerasTableAdapter.ClearBeforeFill = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        '
        'b_exportar
        '
        Me.b_exportar.BackColor = System.Drawing.Color.White
        Me.b_exportar.BackgroundImage = My.Resources.icono_excel
        Me.b_exportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.b_exportar.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.b_exportar.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_exportar.ForeColor = System.Drawing.Color.White
        Me.b_exportar.Location = New System.Drawing.Point(961, 658)
        Me.b_exportar.Name = "b_exportar"
        Me.b_exportar.Size = New System.Drawing.Size(50, 50)
        Me.b_exportar.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.b_exportar, "Exportar a Excel")
        Me.b_exportar.UseVisualStyleBackColor = False
        Me.b_exportar.Visible = False
        '
        'b_generar
        '
        Me.b_generar.BackColor = System.Drawing.Color.White
        Me.b_generar.BackgroundImage = My.Resources.icono_generar
        Me.b_generar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.b_generar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.b_generar.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.b_generar.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_generar.ForeColor = System.Drawing.Color.White
        Me.b_generar.Location = New System.Drawing.Point(3, 3)
        Me.b_generar.Name = "b_generar"
        Me.b_generar.Size = New System.Drawing.Size(63, 50)
        Me.b_generar.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.b_generar, "Generar Datos")
        Me.b_generar.UseVisualStyleBackColor = False
        Me.b_generar.Visible = False
        '
        'tb_alumnos
        '
        Me.tb_alumnos.BackColor = System.Drawing.Color.White
        Me.tb_alumnos.ForeColor = System.Drawing.Color.Black
        Me.tb_alumnos.Location = New System.Drawing.Point(6, 19)
        Me.tb_alumnos.Multiline = True
        Me.tb_alumnos.Name = "tb_alumnos"
        Me.tb_alumnos.ReadOnly = True
        Me.tb_alumnos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_alumnos.Size = New System.Drawing.Size(663, 56)
        Me.tb_alumnos.TabIndex = 0
        '
        'gb_alumnos
        '
        Me.gb_alumnos.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.gb_alumnos.Controls.Add(Me.lab_no2)
        Me.gb_alumnos.Controls.Add(Me.tb_alumnos)
        Me.gb_alumnos.Controls.Add(Me.lab_no)
        Me.gb_alumnos.Location = New System.Drawing.Point(14, 640)
        Me.gb_alumnos.Name = "gb_alumnos"
        Me.gb_alumnos.Size = New System.Drawing.Size(768, 79)
        Me.gb_alumnos.TabIndex = 0
        Me.gb_alumnos.TabStop = False
        Me.gb_alumnos.Text = "Alumnos con error al calcular datos facultad"
        Me.gb_alumnos.Visible = False
        '
        'lab_no2
        '
        Me.lab_no2.BackColor = System.Drawing.Color.White
        Me.lab_no2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_no2.ForeColor = System.Drawing.Color.Red
        Me.lab_no2.Location = New System.Drawing.Point(715, 45)
        Me.lab_no2.Name = "lab_no2"
        Me.lab_no2.Size = New System.Drawing.Size(38, 23)
        Me.lab_no2.TabIndex = 10
        Me.lab_no2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_no
        '
        Me.lab_no.AutoSize = True
        Me.lab_no.Location = New System.Drawing.Point(703, 19)
        Me.lab_no.Name = "lab_no"
        Me.lab_no.Size = New System.Drawing.Size(59, 13)
        Me.lab_no.TabIndex = 9
        Me.lab_no.Text = "No. errores"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabPageAlumnos)
        Me.TabControl1.Location = New System.Drawing.Point(12, 140)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(999, 492)
        Me.TabControl1.TabIndex = 10
        '
        'tabPageAlumnos
        '
        Me.tabPageAlumnos.Controls.Add(Me.labAlumnos)
        Me.tabPageAlumnos.Controls.Add(Me.dgv_promedio)
        Me.tabPageAlumnos.Location = New System.Drawing.Point(4, 22)
        Me.tabPageAlumnos.Name = "tabPageAlumnos"
        Me.tabPageAlumnos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageAlumnos.Size = New System.Drawing.Size(991, 466)
        Me.tabPageAlumnos.TabIndex = 0
        Me.tabPageAlumnos.Text = "Alumnos"
        Me.tabPageAlumnos.UseVisualStyleBackColor = True
        '
        'labAlumnos
        '
        Me.labAlumnos.AutoSize = True
        Me.labAlumnos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAlumnos.ForeColor = System.Drawing.Color.Blue
        Me.labAlumnos.Location = New System.Drawing.Point(10, 482)
        Me.labAlumnos.Name = "labAlumnos"
        Me.labAlumnos.Size = New System.Drawing.Size(0, 15)
        Me.labAlumnos.TabIndex = 1
        Me.labAlumnos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.tlpPrincipal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1023, 134)
        Me.Panel1.TabIndex = 13
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.b_generar, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbIniciar, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(928, 32)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(69, 71)
        Me.TableLayoutPanel3.TabIndex = 20
        '
        'lbIniciar
        '
        Me.lbIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbIniciar.AutoSize = True
        Me.lbIniciar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIniciar.Location = New System.Drawing.Point(3, 56)
        Me.lbIniciar.Name = "lbIniciar"
        Me.lbIniciar.Size = New System.Drawing.Size(63, 15)
        Me.lbIniciar.TabIndex = 16
        Me.lbIniciar.Text = "Iniciar"
        Me.lbIniciar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbIniciar.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbSeleccionaCiclo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.labDetalleCiclo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.labEstado, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(18, 17)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(271, 57)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Seleccione el periodo: "
        '
        'cbSeleccionaCiclo
        '
        Me.cbSeleccionaCiclo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSeleccionaCiclo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbSeleccionaCiclo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbSeleccionaCiclo.BackColor = System.Drawing.Color.White
        Me.cbSeleccionaCiclo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSeleccionaCiclo.ForeColor = System.Drawing.Color.Blue
        Me.cbSeleccionaCiclo.FormattingEnabled = True
        Me.cbSeleccionaCiclo.Location = New System.Drawing.Point(154, 3)
        Me.cbSeleccionaCiclo.Name = "cbSeleccionaCiclo"
        Me.cbSeleccionaCiclo.Size = New System.Drawing.Size(114, 24)
        Me.cbSeleccionaCiclo.TabIndex = 14
        '
        'labDetalleCiclo
        '
        Me.labDetalleCiclo.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.labDetalleCiclo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labDetalleCiclo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDetalleCiclo.ForeColor = System.Drawing.Color.Navy
        Me.labDetalleCiclo.Location = New System.Drawing.Point(3, 28)
        Me.labDetalleCiclo.Name = "labDetalleCiclo"
        Me.labDetalleCiclo.Size = New System.Drawing.Size(145, 29)
        Me.labDetalleCiclo.TabIndex = 15
        Me.labDetalleCiclo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labEstado
        '
        Me.labEstado.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labEstado.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.labEstado.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.labEstado.ForeColor = System.Drawing.Color.Navy
        Me.labEstado.Location = New System.Drawing.Point(154, 33)
        Me.labEstado.Name = "labEstado"
        Me.labEstado.Size = New System.Drawing.Size(114, 18)
        Me.labEstado.TabIndex = 0
        Me.labEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 1
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPrincipal.Controls.Add(Me.tlpEgresados, 0, 2)
        Me.tlpPrincipal.Controls.Add(Me.tlpOpcionesExtra, 0, 1)
        Me.tlpPrincipal.Controls.Add(Me.tlpPromedio, 0, 0)
        Me.tlpPrincipal.Location = New System.Drawing.Point(307, 14)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 3
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(597, 106)
        Me.tlpPrincipal.TabIndex = 18
        Me.tlpPrincipal.Visible = False
        '
        'tlpEgresados
        '
        Me.tlpEgresados.ColumnCount = 3
        Me.tlpEgresados.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpEgresados.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpEgresados.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEgresados.Controls.Add(Me.TableLayoutPanel2, 2, 0)
        Me.tlpEgresados.Controls.Add(Me.chbEgresados, 1, 0)
        Me.tlpEgresados.Controls.Add(Me.lbEgresados, 0, 0)
        Me.tlpEgresados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpEgresados.Location = New System.Drawing.Point(3, 73)
        Me.tlpEgresados.Name = "tlpEgresados"
        Me.tlpEgresados.RowCount = 1
        Me.tlpEgresados.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpEgresados.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpEgresados.Size = New System.Drawing.Size(591, 30)
        Me.tlpEgresados.TabIndex = 17
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.dtpFechaInicial, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbFechaInicial, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(281, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(307, 24)
        Me.TableLayoutPanel2.TabIndex = 17
        '
        'dtpFechaInicial
        '
        Me.dtpFechaInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFechaInicial.Checked = False
        Me.dtpFechaInicial.CustomFormat = ""
        Me.dtpFechaInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaInicial.Location = New System.Drawing.Point(3, 3)
        Me.dtpFechaInicial.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpFechaInicial.Name = "dtpFechaInicial"
        Me.dtpFechaInicial.ShowCheckBox = True
        Me.dtpFechaInicial.Size = New System.Drawing.Size(145, 20)
        Me.dtpFechaInicial.TabIndex = 16
        Me.dtpFechaInicial.Visible = False
        '
        'lbFechaInicial
        '
        Me.lbFechaInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbFechaInicial.AutoSize = True
        Me.lbFechaInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaInicial.Location = New System.Drawing.Point(154, 4)
        Me.lbFechaInicial.Name = "lbFechaInicial"
        Me.lbFechaInicial.Size = New System.Drawing.Size(150, 15)
        Me.lbFechaInicial.TabIndex = 16
        Me.lbFechaInicial.Text = "Fecha de Inicio (Opcional)"
        Me.lbFechaInicial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbFechaInicial.Visible = False
        '
        'chbEgresados
        '
        Me.chbEgresados.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chbEgresados.AutoSize = True
        Me.chbEgresados.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbEgresados.ForeColor = System.Drawing.Color.Black
        Me.chbEgresados.Location = New System.Drawing.Point(83, 5)
        Me.chbEgresados.Name = "chbEgresados"
        Me.chbEgresados.Size = New System.Drawing.Size(192, 19)
        Me.chbEgresados.TabIndex = 8
        Me.chbEgresados.Text = "Incluir los del periodo anterior "
        Me.chbEgresados.UseVisualStyleBackColor = True
        '
        'lbEgresados
        '
        Me.lbEgresados.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbEgresados.AutoSize = True
        Me.lbEgresados.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEgresados.ForeColor = System.Drawing.Color.Navy
        Me.lbEgresados.Location = New System.Drawing.Point(3, 7)
        Me.lbEgresados.Name = "lbEgresados"
        Me.lbEgresados.Size = New System.Drawing.Size(74, 15)
        Me.lbEgresados.TabIndex = 0
        Me.lbEgresados.Text = "Egresados: "
        Me.lbEgresados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpOpcionesExtra
        '
        Me.tlpOpcionesExtra.ColumnCount = 3
        Me.tlpOpcionesExtra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpOpcionesExtra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpOpcionesExtra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpOpcionesExtra.Controls.Add(Me.chb_alumnos_seleccionados, 2, 0)
        Me.tlpOpcionesExtra.Controls.Add(Me.Label2, 0, 0)
        Me.tlpOpcionesExtra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpOpcionesExtra.Location = New System.Drawing.Point(0, 35)
        Me.tlpOpcionesExtra.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpOpcionesExtra.Name = "tlpOpcionesExtra"
        Me.tlpOpcionesExtra.RowCount = 1
        Me.tlpOpcionesExtra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpOpcionesExtra.Size = New System.Drawing.Size(597, 35)
        Me.tlpOpcionesExtra.TabIndex = 0
        '
        'chb_alumnos_seleccionados
        '
        Me.chb_alumnos_seleccionados.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chb_alumnos_seleccionados.AutoSize = True
        Me.chb_alumnos_seleccionados.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chb_alumnos_seleccionados.ForeColor = System.Drawing.Color.Black
        Me.chb_alumnos_seleccionados.Location = New System.Drawing.Point(112, 8)
        Me.chb_alumnos_seleccionados.Name = "chb_alumnos_seleccionados"
        Me.chb_alumnos_seleccionados.Size = New System.Drawing.Size(482, 19)
        Me.chb_alumnos_seleccionados.TabIndex = 8
        Me.chb_alumnos_seleccionados.Text = "Generar lista de Alumnos seleccionados"
        Me.chb_alumnos_seleccionados.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Opciones Extras: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpPromedio
        '
        Me.tlpPromedio.ColumnCount = 3
        Me.tlpPromedio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpPromedio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpPromedio.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPromedio.Controls.Add(Me.Label3, 0, 0)
        Me.tlpPromedio.Controls.Add(Me.rbPromedioPeriodo, 2, 0)
        Me.tlpPromedio.Controls.Add(Me.rbPromedioCiclo, 1, 0)
        Me.tlpPromedio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPromedio.Location = New System.Drawing.Point(3, 3)
        Me.tlpPromedio.Name = "tlpPromedio"
        Me.tlpPromedio.RowCount = 1
        Me.tlpPromedio.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPromedio.Size = New System.Drawing.Size(591, 29)
        Me.tlpPromedio.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(3, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Promedio:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbPromedioPeriodo
        '
        Me.rbPromedioPeriodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbPromedioPeriodo.AutoSize = True
        Me.rbPromedioPeriodo.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.rbPromedioPeriodo.Location = New System.Drawing.Point(287, 5)
        Me.rbPromedioPeriodo.Name = "rbPromedioPeriodo"
        Me.rbPromedioPeriodo.Size = New System.Drawing.Size(301, 19)
        Me.rbPromedioPeriodo.TabIndex = 21
        Me.rbPromedioPeriodo.TabStop = True
        Me.rbPromedioPeriodo.Text = "Promedio del último semestre"
        Me.rbPromedioPeriodo.UseVisualStyleBackColor = True
        '
        'rbPromedioCiclo
        '
        Me.rbPromedioCiclo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbPromedioCiclo.AutoSize = True
        Me.rbPromedioCiclo.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.rbPromedioCiclo.Location = New System.Drawing.Point(73, 5)
        Me.rbPromedioCiclo.Name = "rbPromedioCiclo"
        Me.rbPromedioCiclo.Size = New System.Drawing.Size(208, 19)
        Me.rbPromedioCiclo.TabIndex = 20
        Me.rbPromedioCiclo.TabStop = True
        Me.rbPromedioCiclo.Text = "Promedio del último ciclo escolar"
        Me.rbPromedioCiclo.UseVisualStyleBackColor = True
        '
        'bReiniciar
        '
        Me.bReiniciar.BackColor = System.Drawing.Color.White
        Me.bReiniciar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bReiniciar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bReiniciar.ForeColor = System.Drawing.Color.Red
        Me.bReiniciar.Location = New System.Drawing.Point(822, 658)
        Me.bReiniciar.Name = "bReiniciar"
        Me.bReiniciar.Size = New System.Drawing.Size(122, 50)
        Me.bReiniciar.TabIndex = 14
        Me.bReiniciar.Text = "reiniciar proceso"
        Me.bReiniciar.UseVisualStyleBackColor = False
        Me.bReiniciar.Visible = False
        '
        'lab_estado
        '
        Me.lab_estado.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.lab_estado.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lab_estado.ForeColor = System.Drawing.Color.Blue
        Me.lab_estado.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lab_estado.Location = New System.Drawing.Point(12, 140)
        Me.lab_estado.Name = "lab_estado"
        Me.lab_estado.Size = New System.Drawing.Size(999, 492)
        Me.lab_estado.TabIndex = 6
        Me.lab_estado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lab_estado.Visible = False
        '
        'FDatosPRONABE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1023, 721)
        Me.Controls.Add(Me.bReiniciar)
        Me.Controls.Add(Me.gb_alumnos)
        Me.Controls.Add(Me.b_exportar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lab_estado)
        Me.Controls.Add(Me.TabControl1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1039, 760)
        Me.MinimumSize = New System.Drawing.Size(1039, 740)
        Me.Name = "FDatosPRONABE"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos PRONABE"
        CType(Me.dgv_promedio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlumnosCarrerasBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EscolarDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_alumnos.ResumeLayout(False)
        Me.gb_alumnos.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabPageAlumnos.ResumeLayout(False)
        Me.tabPageAlumnos.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpEgresados.ResumeLayout(False)
        Me.tlpEgresados.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tlpOpcionesExtra.ResumeLayout(False)
        Me.tlpOpcionesExtra.PerformLayout()
        Me.tlpPromedio.ResumeLayout(False)
        Me.tlpPromedio.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv_promedio As System.Windows.Forms.DataGridView
    Friend WithEvents b_generar As System.Windows.Forms.Button
    Friend WithEvents EscolarDataSet As DatosPRONABE.escolarDataSet
    Friend WithEvents AlumnosCarrerasBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AlumnosCarrerasTableAdapter As DatosPRONABE.escolarDataSetTableAdapters.AlumnosCarrerasTableAdapter
    Friend WithEvents b_exportar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tb_alumnos As System.Windows.Forms.TextBox
    Friend WithEvents gb_alumnos As System.Windows.Forms.GroupBox
    Friend WithEvents lab_no As System.Windows.Forms.Label
    Friend WithEvents lab_no2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPageAlumnos As System.Windows.Forms.TabPage
    Friend WithEvents chbEgresados As System.Windows.Forms.CheckBox
    Friend WithEvents labAlumnos As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labEstado As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labDetalleCiclo As System.Windows.Forms.Label
    Friend WithEvents cbSeleccionaCiclo As System.Windows.Forms.ComboBox
    Friend WithEvents bReiniciar As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents dtpFechaInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbIniciar As System.Windows.Forms.Label
    Friend WithEvents lbFechaInicial As System.Windows.Forms.Label
    Friend WithEvents chb_alumnos_seleccionados As System.Windows.Forms.CheckBox
    Friend WithEvents tlpEgresados As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbEgresados As System.Windows.Forms.Label
    Friend WithEvents tlpOpcionesExtra As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlpPrincipal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPromedio As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbPromedioPeriodo As System.Windows.Forms.RadioButton
    Friend WithEvents rbPromedioCiclo As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lab_estado As System.Windows.Forms.Label

End Class
