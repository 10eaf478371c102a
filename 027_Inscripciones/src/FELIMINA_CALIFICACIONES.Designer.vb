<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FElimina_Calificaciones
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
        Me.chb_extraordinario = New System.Windows.Forms.CheckBox()
        Me.chb_titulo = New System.Windows.Forms.CheckBox()
        Me.chb_ordinario = New System.Windows.Forms.CheckBox()
        Me.lab_parcial1 = New System.Windows.Forms.Label()
        Me.lab_parcial2 = New System.Windows.Forms.Label()
        Me.lab_parcial3 = New System.Windows.Forms.Label()
        Me.lab_ordinario = New System.Windows.Forms.Label()
        Me.lab_extraordinario = New System.Windows.Forms.Label()
        Me.lab_titulo = New System.Windows.Forms.Label()
        Me.chb_regularizacion = New System.Windows.Forms.CheckBox()
        Me.lab_regularizacion = New System.Windows.Forms.Label()
        Me.chb_parcial1 = New System.Windows.Forms.CheckBox()
        Me.chb_parcial2 = New System.Windows.Forms.CheckBox()
        Me.chb_parcial3 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lab_cicloescolar = New System.Windows.Forms.Label()
        Me.lab_materia = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lab_profesor = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lab_doc_oficial = New System.Windows.Forms.Label()
        Me.lab_acreditacion = New System.Windows.Forms.Label()
        Me.lab_pasantia = New System.Windows.Forms.Label()
        Me.chb_doc_oficial = New System.Windows.Forms.CheckBox()
        Me.chb_acreditacion = New System.Windows.Forms.CheckBox()
        Me.chb_pasantia = New System.Windows.Forms.CheckBox()
        Me.chb_parcial_extra = New System.Windows.Forms.CheckBox()
        Me.chb_parcial_ord = New System.Windows.Forms.CheckBox()
        Me.chb_prom_ord = New System.Windows.Forms.CheckBox()
        Me.lab_parcial_extra = New System.Windows.Forms.Label()
        Me.lab_parcial_ord = New System.Windows.Forms.Label()
        Me.lab_prom_ord = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chb_parcial6 = New System.Windows.Forms.CheckBox()
        Me.chb_parcial5 = New System.Windows.Forms.CheckBox()
        Me.chb_parcial4 = New System.Windows.Forms.CheckBox()
        Me.lab_parcial6 = New System.Windows.Forms.Label()
        Me.lab_parcial5 = New System.Windows.Forms.Label()
        Me.lab_parcial4 = New System.Windows.Forms.Label()
        Me.b_eliminar = New System.Windows.Forms.Button()
        Me.cb_profesor_autoriza = New System.Windows.Forms.ComboBox()
        Me.RegresaProfesoresAutorizan2BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EscolarDataSet1 = New Inscripciones.escolarDataSet()
        Me.ProfesoresJefaturasBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cb_autorizacion = New System.Windows.Forms.ComboBox()
        Me.TiposAutorizacionMateriasBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.b_cancelar = New System.Windows.Forms.Button()
        Me.TiposAutorizacionMateriasTableAdapter1 = New Inscripciones.escolarDataSetTableAdapters.TiposAutorizacionMateriasTableAdapter()
        Me.ProfesoresJefaturasTableAdapter = New Inscripciones.escolarDataSetTableAdapters.ProfesoresJefaturasTableAdapter()
        Me.Regresa_Profesores_Autorizan2TableAdapter = New Inscripciones.escolarDataSetTableAdapters.Regresa_Profesores_Autorizan2TableAdapter()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RegresaProfesoresAutorizan2BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EscolarDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfesoresJefaturasBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TiposAutorizacionMateriasBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'chb_extraordinario
        '
        Me.chb_extraordinario.AutoSize = True
        Me.chb_extraordinario.Enabled = False
        Me.chb_extraordinario.Location = New System.Drawing.Point(84, 181)
        Me.chb_extraordinario.Name = "chb_extraordinario"
        Me.chb_extraordinario.Size = New System.Drawing.Size(148, 21)
        Me.chb_extraordinario.TabIndex = 0
        Me.chb_extraordinario.Text = "Final extraordinario"
        Me.chb_extraordinario.UseVisualStyleBackColor = True
        Me.chb_extraordinario.Visible = False
        '
        'chb_titulo
        '
        Me.chb_titulo.AutoSize = True
        Me.chb_titulo.Enabled = False
        Me.chb_titulo.Location = New System.Drawing.Point(343, 33)
        Me.chb_titulo.Name = "chb_titulo"
        Me.chb_titulo.Size = New System.Drawing.Size(62, 21)
        Me.chb_titulo.TabIndex = 0
        Me.chb_titulo.Text = "Título"
        Me.chb_titulo.UseVisualStyleBackColor = True
        Me.chb_titulo.Visible = False
        '
        'chb_ordinario
        '
        Me.chb_ordinario.AutoSize = True
        Me.chb_ordinario.Enabled = False
        Me.chb_ordinario.Location = New System.Drawing.Point(85, 107)
        Me.chb_ordinario.Name = "chb_ordinario"
        Me.chb_ordinario.Size = New System.Drawing.Size(117, 21)
        Me.chb_ordinario.TabIndex = 0
        Me.chb_ordinario.Text = "Final ordinario"
        Me.chb_ordinario.UseVisualStyleBackColor = True
        Me.chb_ordinario.Visible = False
        '
        'lab_parcial1
        '
        Me.lab_parcial1.BackColor = System.Drawing.Color.White
        Me.lab_parcial1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial1.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial1.Location = New System.Drawing.Point(35, 31)
        Me.lab_parcial1.Name = "lab_parcial1"
        Me.lab_parcial1.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial1.TabIndex = 0
        Me.lab_parcial1.Visible = False
        '
        'lab_parcial2
        '
        Me.lab_parcial2.BackColor = System.Drawing.Color.White
        Me.lab_parcial2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial2.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial2.Location = New System.Drawing.Point(35, 62)
        Me.lab_parcial2.Name = "lab_parcial2"
        Me.lab_parcial2.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial2.TabIndex = 0
        Me.lab_parcial2.Visible = False
        '
        'lab_parcial3
        '
        Me.lab_parcial3.BackColor = System.Drawing.Color.White
        Me.lab_parcial3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial3.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial3.Location = New System.Drawing.Point(35, 93)
        Me.lab_parcial3.Name = "lab_parcial3"
        Me.lab_parcial3.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial3.TabIndex = 0
        Me.lab_parcial3.Visible = False
        '
        'lab_ordinario
        '
        Me.lab_ordinario.BackColor = System.Drawing.Color.White
        Me.lab_ordinario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_ordinario.ForeColor = System.Drawing.Color.Blue
        Me.lab_ordinario.Location = New System.Drawing.Point(33, 106)
        Me.lab_ordinario.Name = "lab_ordinario"
        Me.lab_ordinario.Size = New System.Drawing.Size(41, 23)
        Me.lab_ordinario.TabIndex = 0
        Me.lab_ordinario.Visible = False
        '
        'lab_extraordinario
        '
        Me.lab_extraordinario.BackColor = System.Drawing.Color.White
        Me.lab_extraordinario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_extraordinario.ForeColor = System.Drawing.Color.Blue
        Me.lab_extraordinario.Location = New System.Drawing.Point(33, 180)
        Me.lab_extraordinario.Name = "lab_extraordinario"
        Me.lab_extraordinario.Size = New System.Drawing.Size(41, 23)
        Me.lab_extraordinario.TabIndex = 0
        Me.lab_extraordinario.Visible = False
        '
        'lab_titulo
        '
        Me.lab_titulo.BackColor = System.Drawing.Color.White
        Me.lab_titulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_titulo.ForeColor = System.Drawing.Color.Blue
        Me.lab_titulo.Location = New System.Drawing.Point(292, 32)
        Me.lab_titulo.Name = "lab_titulo"
        Me.lab_titulo.Size = New System.Drawing.Size(41, 23)
        Me.lab_titulo.TabIndex = 0
        Me.lab_titulo.Visible = False
        '
        'chb_regularizacion
        '
        Me.chb_regularizacion.AutoSize = True
        Me.chb_regularizacion.Enabled = False
        Me.chb_regularizacion.Location = New System.Drawing.Point(343, 70)
        Me.chb_regularizacion.Name = "chb_regularizacion"
        Me.chb_regularizacion.Size = New System.Drawing.Size(121, 21)
        Me.chb_regularizacion.TabIndex = 0
        Me.chb_regularizacion.Text = "Regularización"
        Me.chb_regularizacion.UseVisualStyleBackColor = True
        Me.chb_regularizacion.Visible = False
        '
        'lab_regularizacion
        '
        Me.lab_regularizacion.BackColor = System.Drawing.Color.White
        Me.lab_regularizacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_regularizacion.ForeColor = System.Drawing.Color.Blue
        Me.lab_regularizacion.Location = New System.Drawing.Point(292, 69)
        Me.lab_regularizacion.Name = "lab_regularizacion"
        Me.lab_regularizacion.Size = New System.Drawing.Size(41, 23)
        Me.lab_regularizacion.TabIndex = 0
        Me.lab_regularizacion.Visible = False
        '
        'chb_parcial1
        '
        Me.chb_parcial1.AutoSize = True
        Me.chb_parcial1.Location = New System.Drawing.Point(89, 32)
        Me.chb_parcial1.Name = "chb_parcial1"
        Me.chb_parcial1.Size = New System.Drawing.Size(61, 21)
        Me.chb_parcial1.TabIndex = 0
        Me.chb_parcial1.Text = "No. 1"
        Me.chb_parcial1.UseVisualStyleBackColor = True
        Me.chb_parcial1.Visible = False
        '
        'chb_parcial2
        '
        Me.chb_parcial2.AutoSize = True
        Me.chb_parcial2.Location = New System.Drawing.Point(89, 63)
        Me.chb_parcial2.Name = "chb_parcial2"
        Me.chb_parcial2.Size = New System.Drawing.Size(61, 21)
        Me.chb_parcial2.TabIndex = 0
        Me.chb_parcial2.Text = "No. 2"
        Me.chb_parcial2.UseVisualStyleBackColor = True
        Me.chb_parcial2.Visible = False
        '
        'chb_parcial3
        '
        Me.chb_parcial3.AutoSize = True
        Me.chb_parcial3.Location = New System.Drawing.Point(89, 94)
        Me.chb_parcial3.Name = "chb_parcial3"
        Me.chb_parcial3.Size = New System.Drawing.Size(61, 21)
        Me.chb_parcial3.TabIndex = 0
        Me.chb_parcial3.Text = "No. 3"
        Me.chb_parcial3.UseVisualStyleBackColor = True
        Me.chb_parcial3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(63, 368)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Ciclo Escolar"
        '
        'lab_cicloescolar
        '
        Me.lab_cicloescolar.BackColor = System.Drawing.Color.White
        Me.lab_cicloescolar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_cicloescolar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_cicloescolar.ForeColor = System.Drawing.Color.Black
        Me.lab_cicloescolar.Location = New System.Drawing.Point(66, 388)
        Me.lab_cicloescolar.Name = "lab_cicloescolar"
        Me.lab_cicloescolar.Size = New System.Drawing.Size(186, 23)
        Me.lab_cicloescolar.TabIndex = 0
        Me.lab_cicloescolar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_materia
        '
        Me.lab_materia.BackColor = System.Drawing.Color.White
        Me.lab_materia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_materia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_materia.ForeColor = System.Drawing.Color.Black
        Me.lab_materia.Location = New System.Drawing.Point(66, 32)
        Me.lab_materia.Name = "lab_materia"
        Me.lab_materia.Size = New System.Drawing.Size(433, 23)
        Me.lab_materia.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 17)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Materia"
        '
        'lab_profesor
        '
        Me.lab_profesor.BackColor = System.Drawing.Color.White
        Me.lab_profesor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_profesor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_profesor.ForeColor = System.Drawing.Color.Black
        Me.lab_profesor.Location = New System.Drawing.Point(326, 388)
        Me.lab_profesor.Name = "lab_profesor"
        Me.lab_profesor.Size = New System.Drawing.Size(371, 23)
        Me.lab_profesor.TabIndex = 0
        Me.lab_profesor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(329, 368)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 17)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Profesor"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(738, 271)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Calificaciones"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lab_doc_oficial)
        Me.GroupBox3.Controls.Add(Me.lab_acreditacion)
        Me.GroupBox3.Controls.Add(Me.lab_pasantia)
        Me.GroupBox3.Controls.Add(Me.lab_regularizacion)
        Me.GroupBox3.Controls.Add(Me.chb_doc_oficial)
        Me.GroupBox3.Controls.Add(Me.chb_acreditacion)
        Me.GroupBox3.Controls.Add(Me.chb_pasantia)
        Me.GroupBox3.Controls.Add(Me.chb_regularizacion)
        Me.GroupBox3.Controls.Add(Me.lab_titulo)
        Me.GroupBox3.Controls.Add(Me.chb_parcial_extra)
        Me.GroupBox3.Controls.Add(Me.chb_parcial_ord)
        Me.GroupBox3.Controls.Add(Me.chb_prom_ord)
        Me.GroupBox3.Controls.Add(Me.chb_ordinario)
        Me.GroupBox3.Controls.Add(Me.lab_extraordinario)
        Me.GroupBox3.Controls.Add(Me.chb_titulo)
        Me.GroupBox3.Controls.Add(Me.lab_parcial_extra)
        Me.GroupBox3.Controls.Add(Me.lab_parcial_ord)
        Me.GroupBox3.Controls.Add(Me.lab_prom_ord)
        Me.GroupBox3.Controls.Add(Me.lab_ordinario)
        Me.GroupBox3.Controls.Add(Me.chb_extraordinario)
        Me.GroupBox3.Location = New System.Drawing.Point(230, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(479, 224)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Kardex"
        '
        'lab_doc_oficial
        '
        Me.lab_doc_oficial.BackColor = System.Drawing.Color.White
        Me.lab_doc_oficial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_doc_oficial.ForeColor = System.Drawing.Color.Blue
        Me.lab_doc_oficial.Location = New System.Drawing.Point(292, 180)
        Me.lab_doc_oficial.Name = "lab_doc_oficial"
        Me.lab_doc_oficial.Size = New System.Drawing.Size(41, 23)
        Me.lab_doc_oficial.TabIndex = 0
        Me.lab_doc_oficial.Visible = False
        '
        'lab_acreditacion
        '
        Me.lab_acreditacion.BackColor = System.Drawing.Color.White
        Me.lab_acreditacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_acreditacion.ForeColor = System.Drawing.Color.Blue
        Me.lab_acreditacion.Location = New System.Drawing.Point(292, 143)
        Me.lab_acreditacion.Name = "lab_acreditacion"
        Me.lab_acreditacion.Size = New System.Drawing.Size(41, 23)
        Me.lab_acreditacion.TabIndex = 0
        Me.lab_acreditacion.Visible = False
        '
        'lab_pasantia
        '
        Me.lab_pasantia.BackColor = System.Drawing.Color.White
        Me.lab_pasantia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_pasantia.ForeColor = System.Drawing.Color.Blue
        Me.lab_pasantia.Location = New System.Drawing.Point(292, 106)
        Me.lab_pasantia.Name = "lab_pasantia"
        Me.lab_pasantia.Size = New System.Drawing.Size(41, 23)
        Me.lab_pasantia.TabIndex = 0
        Me.lab_pasantia.Visible = False
        '
        'chb_doc_oficial
        '
        Me.chb_doc_oficial.AutoSize = True
        Me.chb_doc_oficial.Enabled = False
        Me.chb_doc_oficial.Location = New System.Drawing.Point(343, 181)
        Me.chb_doc_oficial.Name = "chb_doc_oficial"
        Me.chb_doc_oficial.Size = New System.Drawing.Size(99, 21)
        Me.chb_doc_oficial.TabIndex = 0
        Me.chb_doc_oficial.Text = "Doc. Oficial"
        Me.chb_doc_oficial.UseVisualStyleBackColor = True
        Me.chb_doc_oficial.Visible = False
        '
        'chb_acreditacion
        '
        Me.chb_acreditacion.AutoSize = True
        Me.chb_acreditacion.Enabled = False
        Me.chb_acreditacion.Location = New System.Drawing.Point(343, 144)
        Me.chb_acreditacion.Name = "chb_acreditacion"
        Me.chb_acreditacion.Size = New System.Drawing.Size(122, 21)
        Me.chb_acreditacion.TabIndex = 0
        Me.chb_acreditacion.Text = "E. Acreditación"
        Me.chb_acreditacion.UseVisualStyleBackColor = True
        Me.chb_acreditacion.Visible = False
        '
        'chb_pasantia
        '
        Me.chb_pasantia.AutoSize = True
        Me.chb_pasantia.Enabled = False
        Me.chb_pasantia.Location = New System.Drawing.Point(343, 107)
        Me.chb_pasantia.Name = "chb_pasantia"
        Me.chb_pasantia.Size = New System.Drawing.Size(82, 21)
        Me.chb_pasantia.TabIndex = 0
        Me.chb_pasantia.Text = "Pasantia"
        Me.chb_pasantia.UseVisualStyleBackColor = True
        Me.chb_pasantia.Visible = False
        '
        'chb_parcial_extra
        '
        Me.chb_parcial_extra.AutoSize = True
        Me.chb_parcial_extra.Enabled = False
        Me.chb_parcial_extra.Location = New System.Drawing.Point(85, 144)
        Me.chb_parcial_extra.Name = "chb_parcial_extra"
        Me.chb_parcial_extra.Size = New System.Drawing.Size(168, 21)
        Me.chb_parcial_extra.TabIndex = 0
        Me.chb_parcial_extra.Text = "Examen extraordinario"
        Me.chb_parcial_extra.UseVisualStyleBackColor = True
        Me.chb_parcial_extra.Visible = False
        '
        'chb_parcial_ord
        '
        Me.chb_parcial_ord.AutoSize = True
        Me.chb_parcial_ord.Enabled = False
        Me.chb_parcial_ord.Location = New System.Drawing.Point(85, 70)
        Me.chb_parcial_ord.Name = "chb_parcial_ord"
        Me.chb_parcial_ord.Size = New System.Drawing.Size(137, 21)
        Me.chb_parcial_ord.TabIndex = 0
        Me.chb_parcial_ord.Text = "Examen ordinario"
        Me.chb_parcial_ord.UseVisualStyleBackColor = True
        Me.chb_parcial_ord.Visible = False
        '
        'chb_prom_ord
        '
        Me.chb_prom_ord.AutoSize = True
        Me.chb_prom_ord.Location = New System.Drawing.Point(85, 33)
        Me.chb_prom_ord.Name = "chb_prom_ord"
        Me.chb_prom_ord.Size = New System.Drawing.Size(147, 21)
        Me.chb_prom_ord.TabIndex = 0
        Me.chb_prom_ord.Text = "Promedio ordinario"
        Me.chb_prom_ord.UseVisualStyleBackColor = True
        Me.chb_prom_ord.Visible = False
        '
        'lab_parcial_extra
        '
        Me.lab_parcial_extra.BackColor = System.Drawing.Color.White
        Me.lab_parcial_extra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial_extra.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial_extra.Location = New System.Drawing.Point(33, 143)
        Me.lab_parcial_extra.Name = "lab_parcial_extra"
        Me.lab_parcial_extra.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial_extra.TabIndex = 0
        Me.lab_parcial_extra.Visible = False
        '
        'lab_parcial_ord
        '
        Me.lab_parcial_ord.BackColor = System.Drawing.Color.White
        Me.lab_parcial_ord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial_ord.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial_ord.Location = New System.Drawing.Point(33, 69)
        Me.lab_parcial_ord.Name = "lab_parcial_ord"
        Me.lab_parcial_ord.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial_ord.TabIndex = 0
        Me.lab_parcial_ord.Visible = False
        '
        'lab_prom_ord
        '
        Me.lab_prom_ord.BackColor = System.Drawing.Color.White
        Me.lab_prom_ord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_prom_ord.ForeColor = System.Drawing.Color.Blue
        Me.lab_prom_ord.Location = New System.Drawing.Point(33, 32)
        Me.lab_prom_ord.Name = "lab_prom_ord"
        Me.lab_prom_ord.Size = New System.Drawing.Size(41, 23)
        Me.lab_prom_ord.TabIndex = 0
        Me.lab_prom_ord.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chb_parcial1)
        Me.GroupBox2.Controls.Add(Me.chb_parcial2)
        Me.GroupBox2.Controls.Add(Me.chb_parcial6)
        Me.GroupBox2.Controls.Add(Me.chb_parcial5)
        Me.GroupBox2.Controls.Add(Me.chb_parcial4)
        Me.GroupBox2.Controls.Add(Me.chb_parcial3)
        Me.GroupBox2.Controls.Add(Me.lab_parcial1)
        Me.GroupBox2.Controls.Add(Me.lab_parcial2)
        Me.GroupBox2.Controls.Add(Me.lab_parcial6)
        Me.GroupBox2.Controls.Add(Me.lab_parcial5)
        Me.GroupBox2.Controls.Add(Me.lab_parcial4)
        Me.GroupBox2.Controls.Add(Me.lab_parcial3)
        Me.GroupBox2.Location = New System.Drawing.Point(25, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(175, 224)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parciales"
        '
        'chb_parcial6
        '
        Me.chb_parcial6.AutoSize = True
        Me.chb_parcial6.Location = New System.Drawing.Point(89, 187)
        Me.chb_parcial6.Name = "chb_parcial6"
        Me.chb_parcial6.Size = New System.Drawing.Size(61, 21)
        Me.chb_parcial6.TabIndex = 0
        Me.chb_parcial6.Text = "No. 6"
        Me.chb_parcial6.UseVisualStyleBackColor = True
        Me.chb_parcial6.Visible = False
        '
        'chb_parcial5
        '
        Me.chb_parcial5.AutoSize = True
        Me.chb_parcial5.Location = New System.Drawing.Point(89, 156)
        Me.chb_parcial5.Name = "chb_parcial5"
        Me.chb_parcial5.Size = New System.Drawing.Size(61, 21)
        Me.chb_parcial5.TabIndex = 0
        Me.chb_parcial5.Text = "No. 5"
        Me.chb_parcial5.UseVisualStyleBackColor = True
        Me.chb_parcial5.Visible = False
        '
        'chb_parcial4
        '
        Me.chb_parcial4.AutoSize = True
        Me.chb_parcial4.Location = New System.Drawing.Point(89, 125)
        Me.chb_parcial4.Name = "chb_parcial4"
        Me.chb_parcial4.Size = New System.Drawing.Size(61, 21)
        Me.chb_parcial4.TabIndex = 0
        Me.chb_parcial4.Text = "No. 4"
        Me.chb_parcial4.UseVisualStyleBackColor = True
        Me.chb_parcial4.Visible = False
        '
        'lab_parcial6
        '
        Me.lab_parcial6.BackColor = System.Drawing.Color.White
        Me.lab_parcial6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial6.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial6.Location = New System.Drawing.Point(35, 186)
        Me.lab_parcial6.Name = "lab_parcial6"
        Me.lab_parcial6.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial6.TabIndex = 0
        Me.lab_parcial6.Visible = False
        '
        'lab_parcial5
        '
        Me.lab_parcial5.BackColor = System.Drawing.Color.White
        Me.lab_parcial5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial5.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial5.Location = New System.Drawing.Point(35, 155)
        Me.lab_parcial5.Name = "lab_parcial5"
        Me.lab_parcial5.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial5.TabIndex = 0
        Me.lab_parcial5.Visible = False
        '
        'lab_parcial4
        '
        Me.lab_parcial4.BackColor = System.Drawing.Color.White
        Me.lab_parcial4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_parcial4.ForeColor = System.Drawing.Color.Blue
        Me.lab_parcial4.Location = New System.Drawing.Point(35, 124)
        Me.lab_parcial4.Name = "lab_parcial4"
        Me.lab_parcial4.Size = New System.Drawing.Size(41, 23)
        Me.lab_parcial4.TabIndex = 0
        Me.lab_parcial4.Visible = False
        '
        'b_eliminar
        '
        Me.b_eliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_eliminar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_eliminar.ForeColor = System.Drawing.Color.Blue
        Me.b_eliminar.Location = New System.Drawing.Point(629, 548)
        Me.b_eliminar.Name = "b_eliminar"
        Me.b_eliminar.Size = New System.Drawing.Size(77, 27)
        Me.b_eliminar.TabIndex = 12
        Me.b_eliminar.Text = "Eliminar"
        Me.b_eliminar.UseVisualStyleBackColor = False
        '
        'cb_profesor_autoriza
        '
        Me.cb_profesor_autoriza.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cb_profesor_autoriza.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cb_profesor_autoriza.BackColor = System.Drawing.Color.White
        Me.cb_profesor_autoriza.DataSource = Me.RegresaProfesoresAutorizan2BindingSource
        Me.cb_profesor_autoriza.DisplayMember = "profesor"
        Me.cb_profesor_autoriza.ForeColor = System.Drawing.Color.Blue
        Me.cb_profesor_autoriza.FormattingEnabled = True
        Me.cb_profesor_autoriza.Location = New System.Drawing.Point(13, 113)
        Me.cb_profesor_autoriza.Name = "cb_profesor_autoriza"
        Me.cb_profesor_autoriza.Size = New System.Drawing.Size(317, 24)
        Me.cb_profesor_autoriza.TabIndex = 11
        Me.cb_profesor_autoriza.ValueMember = "rpe"
        '
        'RegresaProfesoresAutorizan2BindingSource
        '
        Me.RegresaProfesoresAutorizan2BindingSource.DataMember = "Regresa_Profesores_Autorizan2"
        Me.RegresaProfesoresAutorizan2BindingSource.DataSource = Me.EscolarDataSet1
        '
        'EscolarDataSet1
        '
        Me.EscolarDataSet1.DataSetName = "escolarDataSet"
        Me.EscolarDataSet1.EnforceConstraints = False
        Me.EscolarDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProfesoresJefaturasBindingSource
        '
        Me.ProfesoresJefaturasBindingSource.DataMember = "ProfesoresJefaturas"
        Me.ProfesoresJefaturasBindingSource.DataSource = Me.EscolarDataSet1
        '
        'cb_autorizacion
        '
        Me.cb_autorizacion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cb_autorizacion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cb_autorizacion.BackColor = System.Drawing.Color.White
        Me.cb_autorizacion.DataSource = Me.TiposAutorizacionMateriasBindingSource
        Me.cb_autorizacion.DisplayMember = "nombre"
        Me.cb_autorizacion.ForeColor = System.Drawing.Color.Blue
        Me.cb_autorizacion.FormattingEnabled = True
        Me.cb_autorizacion.Location = New System.Drawing.Point(13, 51)
        Me.cb_autorizacion.Name = "cb_autorizacion"
        Me.cb_autorizacion.Size = New System.Drawing.Size(317, 24)
        Me.cb_autorizacion.TabIndex = 10
        Me.cb_autorizacion.ValueMember = "clave_tipo_autorizacion"
        '
        'TiposAutorizacionMateriasBindingSource
        '
        Me.TiposAutorizacionMateriasBindingSource.DataMember = "TiposAutorizacionMaterias"
        Me.TiposAutorizacionMateriasBindingSource.DataSource = Me.EscolarDataSet1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(12, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tipo de autorización"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(12, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Profesor que autoriza"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.cb_profesor_autoriza)
        Me.GroupBox4.Controls.Add(Me.cb_autorizacion)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(53, 435)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(347, 153)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Datos de Autorización"
        '
        'b_cancelar
        '
        Me.b_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b_cancelar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_cancelar.ForeColor = System.Drawing.Color.Red
        Me.b_cancelar.Location = New System.Drawing.Point(522, 548)
        Me.b_cancelar.Name = "b_cancelar"
        Me.b_cancelar.Size = New System.Drawing.Size(77, 27)
        Me.b_cancelar.TabIndex = 13
        Me.b_cancelar.Text = "Cancelar"
        Me.b_cancelar.UseVisualStyleBackColor = False
        '
        'TiposAutorizacionMateriasTableAdapter1
        '
        Me.TiposAutorizacionMateriasTableAdapter1.ClearBeforeFill = True
        '
        'ProfesoresJefaturasTableAdapter
        '
        Me.ProfesoresJefaturasTableAdapter.ClearBeforeFill = True
        '
        'Regresa_Profesores_Autorizan2TableAdapter
        '
        Me.Regresa_Profesores_Autorizan2TableAdapter.ClearBeforeFill = True
        '
        'FElimina_Calificaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(762, 600)
        Me.Controls.Add(Me.b_eliminar)
        Me.Controls.Add(Me.b_cancelar)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lab_profesor)
        Me.Controls.Add(Me.lab_materia)
        Me.Controls.Add(Me.lab_cicloescolar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(778, 639)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(778, 639)
        Me.Name = "FElimina_Calificaciones"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Eliminar Calificaciones"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.RegresaProfesoresAutorizan2BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EscolarDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfesoresJefaturasBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TiposAutorizacionMateriasBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chb_extraordinario As System.Windows.Forms.CheckBox
    Friend WithEvents chb_titulo As System.Windows.Forms.CheckBox
   Friend WithEvents chb_ordinario As System.Windows.Forms.CheckBox
   Friend WithEvents lab_parcial1 As System.Windows.Forms.Label
   Friend WithEvents lab_parcial2 As System.Windows.Forms.Label
   Friend WithEvents lab_parcial3 As System.Windows.Forms.Label
   Friend WithEvents lab_ordinario As System.Windows.Forms.Label
   Friend WithEvents lab_extraordinario As System.Windows.Forms.Label
   Friend WithEvents lab_titulo As System.Windows.Forms.Label
   Friend WithEvents chb_regularizacion As System.Windows.Forms.CheckBox
   Friend WithEvents lab_regularizacion As System.Windows.Forms.Label
   Friend WithEvents chb_parcial1 As System.Windows.Forms.CheckBox
   Friend WithEvents chb_parcial2 As System.Windows.Forms.CheckBox
   Friend WithEvents chb_parcial3 As System.Windows.Forms.CheckBox
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents lab_cicloescolar As System.Windows.Forms.Label
   Friend WithEvents lab_materia As System.Windows.Forms.Label
   Friend WithEvents Label6 As System.Windows.Forms.Label
   Friend WithEvents lab_profesor As System.Windows.Forms.Label
   Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents b_eliminar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chb_parcial5 As System.Windows.Forms.CheckBox
    Friend WithEvents chb_parcial4 As System.Windows.Forms.CheckBox
    Friend WithEvents lab_parcial5 As System.Windows.Forms.Label
    Friend WithEvents lab_parcial4 As System.Windows.Forms.Label
    Friend WithEvents chb_parcial6 As System.Windows.Forms.CheckBox
    Friend WithEvents lab_parcial6 As System.Windows.Forms.Label
    Friend WithEvents cb_profesor_autoriza As System.Windows.Forms.ComboBox
    Friend WithEvents cb_autorizacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EscolarDataSet As Inscripciones.escolarDataSet
    Friend WithEvents TiposAutorizacionMateriasTableAdapter As Inscripciones.escolarDataSetTableAdapters.TiposAutorizacionMateriasTableAdapter
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents b_cancelar As System.Windows.Forms.Button
   Friend WithEvents lab_pasantia As System.Windows.Forms.Label
   Friend WithEvents chb_pasantia As System.Windows.Forms.CheckBox
   Friend WithEvents chb_parcial_extra As System.Windows.Forms.CheckBox
   Friend WithEvents chb_parcial_ord As System.Windows.Forms.CheckBox
   Friend WithEvents chb_prom_ord As System.Windows.Forms.CheckBox
   Friend WithEvents lab_parcial_extra As System.Windows.Forms.Label
   Friend WithEvents lab_parcial_ord As System.Windows.Forms.Label
   Friend WithEvents lab_prom_ord As System.Windows.Forms.Label
   Friend WithEvents EscolarDataSet1 As Inscripciones.escolarDataSet
   Friend WithEvents TiposAutorizacionMateriasBindingSource As System.Windows.Forms.BindingSource
   Friend WithEvents TiposAutorizacionMateriasTableAdapter1 As Inscripciones.escolarDataSetTableAdapters.TiposAutorizacionMateriasTableAdapter
   Friend WithEvents ProfesoresJefaturasBindingSource As System.Windows.Forms.BindingSource
   Friend WithEvents ProfesoresJefaturasTableAdapter As Inscripciones.escolarDataSetTableAdapters.ProfesoresJefaturasTableAdapter
   Friend WithEvents RegresaProfesoresAutorizan2BindingSource As System.Windows.Forms.BindingSource
   Friend WithEvents Regresa_Profesores_Autorizan2TableAdapter As Inscripciones.escolarDataSetTableAdapters.Regresa_Profesores_Autorizan2TableAdapter
   Friend WithEvents lab_doc_oficial As System.Windows.Forms.Label
   Friend WithEvents lab_acreditacion As System.Windows.Forms.Label
   Friend WithEvents chb_doc_oficial As System.Windows.Forms.CheckBox
   Friend WithEvents chb_acreditacion As System.Windows.Forms.CheckBox

End Class
