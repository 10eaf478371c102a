namespace ImprimeMapaDeHorarioDelProfesor
{
    partial class FormImprimeHorarioProfesor
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Microsoft.Reporting.WinForms.ReportDataSource reportDataSource1 = new Microsoft.Reporting.WinForms.ReportDataSource();
            this.horarioDelProfesorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.escolarDataSet = new ImprimeMapaDeHorarioDelProfesor.escolarDataSet();
            this.reportViewerHorarioDelProfesor = new Microsoft.Reporting.WinForms.ReportViewer();
            this.panel1 = new System.Windows.Forms.Panel();
            this.pictureBoxEspera = new System.Windows.Forms.PictureBox();
            this.labelEncabezado = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.buttonGenerar = new System.Windows.Forms.Button();
            this.radioButtonHoraClase = new System.Windows.Forms.RadioButton();
            this.radioButtonTiempoCompleto = new System.Windows.Forms.RadioButton();
            this.radioButtonIndividual = new System.Windows.Forms.RadioButton();
            this.radioButtonTodos = new System.Windows.Forms.RadioButton();
            this.label5 = new System.Windows.Forms.Label();
            this.textBoxPeriodo = new System.Windows.Forms.TextBox();
            this.comboBoxPeriodo = new System.Windows.Forms.ComboBox();
            this.labelProfesor = new System.Windows.Forms.Label();
            this.textBoxProfesor = new System.Windows.Forms.TextBox();
            this.comboBoxProfesor = new System.Windows.Forms.ComboBox();
            this.panel2 = new System.Windows.Forms.Panel();
            this.panelNotaSemAct = new System.Windows.Forms.Panel();
            this.label11 = new System.Windows.Forms.Label();
            this.labelDescSemAct = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.panel3 = new System.Windows.Forms.Panel();
            this.timerGenerar = new System.Windows.Forms.Timer(this.components);
            this.horarioDeMateriasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.horarioDeMateriasTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.HorarioDeMateriasTableAdapter();
            this.horarioDeActividadesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.horarioDeActividadesTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.HorarioDeActividadesTableAdapter();
            this.horarioDelProfesorTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.HorarioDelProfesorTableAdapter();
            this.imprimeMapasDeHorariosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.imprimeMapasDeHorariosTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.ImprimeMapasDeHorariosTableAdapter();
            this.buscaPeriodosTableAdapterBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.buscaPeriodosTableAdapterTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.BuscaPeriodosTableAdapterTableAdapter();
            this.escolarDataSet1 = new ImprimeMapaDeHorarioDelProfesor.escolarDataSet();
            this.profesoresBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesoresTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.ProfesoresTableAdapter();
            this.profesoresTodosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TodosTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_TodosTableAdapter();
            this.profesoresHoraClaseBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_HoraClaseTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_HoraClaseTableAdapter();
            this.profesoresTiempoCompletoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TiempoCompletoTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_TiempoCompletoTableAdapter();
            this.datosNombramientoVacioBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.datos_NombramientoVacioTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Datos_NombramientoVacioTableAdapter();
            this.profesoresSIGSEMBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_SIG_SEMTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_SIG_SEMTableAdapter();
            this.facultadBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.facultadTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.FacultadTableAdapter();
            this.profesoresTCSSBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TC_SSTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_TC_SSTableAdapter();
            this.profesoresHCSSBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_HC_SSTableAdapter = new ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_HC_SSTableAdapter();
            this.panelTipoEncabezado = new System.Windows.Forms.Panel();
            this.radioButtonEncabezado1 = new System.Windows.Forms.RadioButton();
            this.radioButtonEnbabezado2 = new System.Windows.Forms.RadioButton();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDelProfesorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxEspera)).BeginInit();
            this.panel2.SuspendLayout();
            this.panelNotaSemAct.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeMateriasBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeActividadesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.imprimeMapasDeHorariosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.buscaPeriodosTableAdapterBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTodosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHoraClaseBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTiempoCompletoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.datosNombramientoVacioBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresSIGSEMBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.facultadBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTCSSBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHCSSBindingSource)).BeginInit();
            this.panelTipoEncabezado.SuspendLayout();
            this.SuspendLayout();
            // 
            // horarioDelProfesorBindingSource
            // 
            this.horarioDelProfesorBindingSource.DataMember = "HorarioDelProfesor";
            this.horarioDelProfesorBindingSource.DataSource = this.escolarDataSet;
            // 
            // escolarDataSet
            // 
            this.escolarDataSet.DataSetName = "escolarDataSet";
            this.escolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // reportViewerHorarioDelProfesor
            // 
            this.reportViewerHorarioDelProfesor.BorderStyle = System.Windows.Forms.BorderStyle.None;
            reportDataSource1.Name = "escolarDataSet_HorarioDelProfesor";
            reportDataSource1.Value = this.horarioDelProfesorBindingSource;
            this.reportViewerHorarioDelProfesor.LocalReport.DataSources.Add(reportDataSource1);
            this.reportViewerHorarioDelProfesor.LocalReport.ReportEmbeddedResource = "ImprimeMapaDeHorarioDelProfesor.ReporteHorarioProfesores.rdlc";
            this.reportViewerHorarioDelProfesor.Location = new System.Drawing.Point(3, 3);
            this.reportViewerHorarioDelProfesor.Name = "reportViewerHorarioDelProfesor";
            this.reportViewerHorarioDelProfesor.Size = new System.Drawing.Size(883, 854);
            this.reportViewerHorarioDelProfesor.TabIndex = 0;
            this.reportViewerHorarioDelProfesor.Visible = false;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.pictureBoxEspera);
            this.panel1.Controls.Add(this.reportViewerHorarioDelProfesor);
            this.panel1.Location = new System.Drawing.Point(238, 57);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(891, 862);
            this.panel1.TabIndex = 23;
            // 
            // pictureBoxEspera
            // 
            this.pictureBoxEspera.Image = global::ImprimeMapaDeHorarioDelProfesor.Properties.Resources.RELOJ;
            this.pictureBoxEspera.Location = new System.Drawing.Point(314, 348);
            this.pictureBoxEspera.Name = "pictureBoxEspera";
            this.pictureBoxEspera.Size = new System.Drawing.Size(240, 142);
            this.pictureBoxEspera.TabIndex = 1;
            this.pictureBoxEspera.TabStop = false;
            this.pictureBoxEspera.Visible = false;
            // 
            // labelEncabezado
            // 
            this.labelEncabezado.AutoSize = true;
            this.labelEncabezado.Font = new System.Drawing.Font("Microsoft Sans Serif", 24F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelEncabezado.Location = new System.Drawing.Point(293, 13);
            this.labelEncabezado.Name = "labelEncabezado";
            this.labelEncabezado.Size = new System.Drawing.Size(798, 37);
            this.labelEncabezado.TabIndex = 24;
            this.labelEncabezado.Text = "IMPRESIÓN DE PROPUESTAS DE NOMBRAMIENTO";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(3, 30);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(205, 24);
            this.label6.TabIndex = 31;
            this.label6.Text = "reporte que deseas ver";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.Location = new System.Drawing.Point(10, 6);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(186, 24);
            this.label4.TabIndex = 30;
            this.label4.Text = "Selecciona el tipo de";
            // 
            // buttonGenerar
            // 
            this.buttonGenerar.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonGenerar.Location = new System.Drawing.Point(27, 570);
            this.buttonGenerar.Name = "buttonGenerar";
            this.buttonGenerar.Size = new System.Drawing.Size(177, 40);
            this.buttonGenerar.TabIndex = 29;
            this.buttonGenerar.Text = "VER  REPORTE";
            this.buttonGenerar.UseVisualStyleBackColor = true;
            this.buttonGenerar.Click += new System.EventHandler(this.buttonGenerar_Click);
            // 
            // radioButtonHoraClase
            // 
            this.radioButtonHoraClase.AutoSize = true;
            this.radioButtonHoraClase.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonHoraClase.ForeColor = System.Drawing.Color.Black;
            this.radioButtonHoraClase.Location = new System.Drawing.Point(16, 185);
            this.radioButtonHoraClase.Name = "radioButtonHoraClase";
            this.radioButtonHoraClase.Size = new System.Drawing.Size(121, 28);
            this.radioButtonHoraClase.TabIndex = 28;
            this.radioButtonHoraClase.Text = "Hora Clase";
            this.radioButtonHoraClase.UseVisualStyleBackColor = true;
            this.radioButtonHoraClase.CheckedChanged += new System.EventHandler(this.radioButtonHoraClase_CheckedChanged);
            // 
            // radioButtonTiempoCompleto
            // 
            this.radioButtonTiempoCompleto.AutoSize = true;
            this.radioButtonTiempoCompleto.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonTiempoCompleto.ForeColor = System.Drawing.Color.Black;
            this.radioButtonTiempoCompleto.Location = new System.Drawing.Point(16, 148);
            this.radioButtonTiempoCompleto.Name = "radioButtonTiempoCompleto";
            this.radioButtonTiempoCompleto.Size = new System.Drawing.Size(179, 28);
            this.radioButtonTiempoCompleto.TabIndex = 27;
            this.radioButtonTiempoCompleto.Text = "Tiempo Completo";
            this.radioButtonTiempoCompleto.UseVisualStyleBackColor = true;
            this.radioButtonTiempoCompleto.CheckedChanged += new System.EventHandler(this.radioButtonTiempoCompleto_CheckedChanged);
            // 
            // radioButtonIndividual
            // 
            this.radioButtonIndividual.AutoSize = true;
            this.radioButtonIndividual.Checked = true;
            this.radioButtonIndividual.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonIndividual.ForeColor = System.Drawing.Color.Black;
            this.radioButtonIndividual.Location = new System.Drawing.Point(16, 111);
            this.radioButtonIndividual.Name = "radioButtonIndividual";
            this.radioButtonIndividual.Size = new System.Drawing.Size(107, 28);
            this.radioButtonIndividual.TabIndex = 26;
            this.radioButtonIndividual.TabStop = true;
            this.radioButtonIndividual.Text = "Individual";
            this.radioButtonIndividual.UseVisualStyleBackColor = true;
            this.radioButtonIndividual.CheckedChanged += new System.EventHandler(this.radioButtonIndividual_CheckedChanged);
            // 
            // radioButtonTodos
            // 
            this.radioButtonTodos.AutoSize = true;
            this.radioButtonTodos.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonTodos.ForeColor = System.Drawing.Color.Black;
            this.radioButtonTodos.Location = new System.Drawing.Point(16, 222);
            this.radioButtonTodos.Name = "radioButtonTodos";
            this.radioButtonTodos.Size = new System.Drawing.Size(82, 28);
            this.radioButtonTodos.TabIndex = 32;
            this.radioButtonTodos.Text = "Todos";
            this.radioButtonTodos.UseVisualStyleBackColor = true;
            this.radioButtonTodos.CheckedChanged += new System.EventHandler(this.radioButtonTodos_CheckedChanged);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(73, 307);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(63, 20);
            this.label5.TabIndex = 38;
            this.label5.Text = "Periodo";
            // 
            // textBoxPeriodo
            // 
            this.textBoxPeriodo.BackColor = System.Drawing.Color.White;
            this.textBoxPeriodo.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxPeriodo.Enabled = false;
            this.textBoxPeriodo.ForeColor = System.Drawing.Color.Black;
            this.textBoxPeriodo.Location = new System.Drawing.Point(7, 330);
            this.textBoxPeriodo.Multiline = true;
            this.textBoxPeriodo.Name = "textBoxPeriodo";
            this.textBoxPeriodo.Size = new System.Drawing.Size(201, 21);
            this.textBoxPeriodo.TabIndex = 37;
            this.textBoxPeriodo.TabStop = false;
            this.textBoxPeriodo.Enter += new System.EventHandler(this.textBoxPeriodo_Enter);
            // 
            // comboBoxPeriodo
            // 
            this.comboBoxPeriodo.Enabled = false;
            this.comboBoxPeriodo.FormattingEnabled = true;
            this.comboBoxPeriodo.Location = new System.Drawing.Point(7, 330);
            this.comboBoxPeriodo.Name = "comboBoxPeriodo";
            this.comboBoxPeriodo.Size = new System.Drawing.Size(217, 21);
            this.comboBoxPeriodo.TabIndex = 36;
            this.comboBoxPeriodo.SelectedIndexChanged += new System.EventHandler(this.comboBoxPeriodo_SelectedIndexChanged);
            // 
            // labelProfesor
            // 
            this.labelProfesor.AutoSize = true;
            this.labelProfesor.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelProfesor.Location = new System.Drawing.Point(73, 427);
            this.labelProfesor.Name = "labelProfesor";
            this.labelProfesor.Size = new System.Drawing.Size(69, 20);
            this.labelProfesor.TabIndex = 35;
            this.labelProfesor.Text = "Profesor";
            // 
            // textBoxProfesor
            // 
            this.textBoxProfesor.BackColor = System.Drawing.Color.White;
            this.textBoxProfesor.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxProfesor.Enabled = false;
            this.textBoxProfesor.Location = new System.Drawing.Point(5, 450);
            this.textBoxProfesor.Multiline = true;
            this.textBoxProfesor.Name = "textBoxProfesor";
            this.textBoxProfesor.Size = new System.Drawing.Size(203, 21);
            this.textBoxProfesor.TabIndex = 34;
            this.textBoxProfesor.TabStop = false;
            this.textBoxProfesor.Enter += new System.EventHandler(this.textBoxProfesor_Enter);
            // 
            // comboBoxProfesor
            // 
            this.comboBoxProfesor.Enabled = false;
            this.comboBoxProfesor.FormattingEnabled = true;
            this.comboBoxProfesor.Location = new System.Drawing.Point(5, 450);
            this.comboBoxProfesor.Name = "comboBoxProfesor";
            this.comboBoxProfesor.Size = new System.Drawing.Size(219, 21);
            this.comboBoxProfesor.TabIndex = 33;
            this.comboBoxProfesor.SelectedIndexChanged += new System.EventHandler(this.comboBoxProfesor_SelectedIndexChanged);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.LightSteelBlue;
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.panelTipoEncabezado);
            this.panel2.Controls.Add(this.panelNotaSemAct);
            this.panel2.Controls.Add(this.textBoxProfesor);
            this.panel2.Controls.Add(this.textBoxPeriodo);
            this.panel2.Controls.Add(this.buttonGenerar);
            this.panel2.Controls.Add(this.label5);
            this.panel2.Controls.Add(this.radioButtonIndividual);
            this.panel2.Controls.Add(this.radioButtonTiempoCompleto);
            this.panel2.Controls.Add(this.radioButtonHoraClase);
            this.panel2.Controls.Add(this.labelProfesor);
            this.panel2.Controls.Add(this.radioButtonTodos);
            this.panel2.Controls.Add(this.panel3);
            this.panel2.Controls.Add(this.comboBoxPeriodo);
            this.panel2.Controls.Add(this.comboBoxProfesor);
            this.panel2.Location = new System.Drawing.Point(4, 57);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(230, 858);
            this.panel2.TabIndex = 41;
            // 
            // panelNotaSemAct
            // 
            this.panelNotaSemAct.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(159)))), ((int)(((byte)(183)))), ((int)(((byte)(215)))));
            this.panelNotaSemAct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panelNotaSemAct.Controls.Add(this.label11);
            this.panelNotaSemAct.Controls.Add(this.labelDescSemAct);
            this.panelNotaSemAct.Controls.Add(this.label10);
            this.panelNotaSemAct.Controls.Add(this.label9);
            this.panelNotaSemAct.Controls.Add(this.label8);
            this.panelNotaSemAct.Controls.Add(this.label7);
            this.panelNotaSemAct.Controls.Add(this.label3);
            this.panelNotaSemAct.Controls.Add(this.label1);
            this.panelNotaSemAct.Controls.Add(this.label2);
            this.panelNotaSemAct.Location = new System.Drawing.Point(7, 668);
            this.panelNotaSemAct.Name = "panelNotaSemAct";
            this.panelNotaSemAct.Size = new System.Drawing.Size(215, 175);
            this.panelNotaSemAct.TabIndex = 42;
            this.panelNotaSemAct.Visible = false;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.ForeColor = System.Drawing.Color.Black;
            this.label11.Location = new System.Drawing.Point(-1, 51);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(208, 16);
            this.label11.TabIndex = 38;
            this.label11.Text = "SIGUIENTE SEMESTRE, sólo se";
            // 
            // labelDescSemAct
            // 
            this.labelDescSemAct.AutoSize = true;
            this.labelDescSemAct.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelDescSemAct.ForeColor = System.Drawing.Color.Black;
            this.labelDescSemAct.Location = new System.Drawing.Point(44, 145);
            this.labelDescSemAct.Name = "labelDescSemAct";
            this.labelDescSemAct.Size = new System.Drawing.Size(34, 16);
            this.labelDescSemAct.TabIndex = 37;
            this.labelDescSemAct.Text = "sem";
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = System.Drawing.Color.Black;
            this.label10.Location = new System.Drawing.Point(-1, 145);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(50, 16);
            this.label10.TabIndex = 36;
            this.label10.Text = "actual: ";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.Black;
            this.label9.Location = new System.Drawing.Point(-1, 126);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(184, 16);
            this.label9.TabIndex = 35;
            this.label9.Text = "actividades en éste semestre";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Black;
            this.label8.Location = new System.Drawing.Point(-1, 107);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(183, 16);
            this.label8.TabIndex = 34;
            this.label8.Text = "de ésta Facultad y que tienen";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.Black;
            this.label7.Location = new System.Drawing.Point(-1, 87);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(214, 16);
            this.label7.TabIndex = 33;
            this.label7.Text = "correspondientes a los Profesores";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.Black;
            this.label3.Location = new System.Drawing.Point(-1, 69);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(185, 16);
            this.label3.TabIndex = 32;
            this.label3.Text = "mostrarán los nombramientos";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.Location = new System.Drawing.Point(3, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(54, 16);
            this.label1.TabIndex = 30;
            this.label1.Text = "NOTA:";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.Location = new System.Drawing.Point(-1, 32);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(206, 16);
            this.label2.TabIndex = 31;
            this.label2.Text = "Cuando se selecciona el periodo";
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(159)))), ((int)(((byte)(183)))), ((int)(((byte)(215)))));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel3.Controls.Add(this.label4);
            this.panel3.Controls.Add(this.label6);
            this.panel3.Location = new System.Drawing.Point(7, 33);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(215, 66);
            this.panel3.TabIndex = 41;
            // 
            // timerGenerar
            // 
            this.timerGenerar.Interval = 25;
            this.timerGenerar.Tick += new System.EventHandler(this.timerGenerar_Tick);
            // 
            // horarioDeMateriasBindingSource
            // 
            this.horarioDeMateriasBindingSource.DataMember = "HorarioDeMaterias";
            this.horarioDeMateriasBindingSource.DataSource = this.escolarDataSet;
            // 
            // horarioDeMateriasTableAdapter
            // 
            this.horarioDeMateriasTableAdapter.ClearBeforeFill = true;
            // 
            // horarioDeActividadesBindingSource
            // 
            this.horarioDeActividadesBindingSource.DataMember = "HorarioDeActividades";
            this.horarioDeActividadesBindingSource.DataSource = this.escolarDataSet;
            // 
            // horarioDeActividadesTableAdapter
            // 
            this.horarioDeActividadesTableAdapter.ClearBeforeFill = true;
            // 
            // horarioDelProfesorTableAdapter
            // 
            this.horarioDelProfesorTableAdapter.ClearBeforeFill = true;
            // 
            // imprimeMapasDeHorariosBindingSource
            // 
            this.imprimeMapasDeHorariosBindingSource.DataMember = "ImprimeMapasDeHorarios";
            this.imprimeMapasDeHorariosBindingSource.DataSource = this.escolarDataSet;
            // 
            // imprimeMapasDeHorariosTableAdapter
            // 
            this.imprimeMapasDeHorariosTableAdapter.ClearBeforeFill = true;
            // 
            // buscaPeriodosTableAdapterBindingSource
            // 
            this.buscaPeriodosTableAdapterBindingSource.DataMember = "BuscaPeriodosTableAdapter";
            this.buscaPeriodosTableAdapterBindingSource.DataSource = this.escolarDataSet;
            // 
            // buscaPeriodosTableAdapterTableAdapter
            // 
            this.buscaPeriodosTableAdapterTableAdapter.ClearBeforeFill = true;
            // 
            // escolarDataSet1
            // 
            this.escolarDataSet1.DataSetName = "escolarDataSet";
            this.escolarDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // profesoresBindingSource
            // 
            this.profesoresBindingSource.DataMember = "Profesores";
            this.profesoresBindingSource.DataSource = this.escolarDataSet1;
            // 
            // profesoresTableAdapter
            // 
            this.profesoresTableAdapter.ClearBeforeFill = true;
            // 
            // profesoresTodosBindingSource
            // 
            this.profesoresTodosBindingSource.DataMember = "Profesores_Todos";
            this.profesoresTodosBindingSource.DataSource = this.escolarDataSet;
            // 
            // profesores_TodosTableAdapter
            // 
            this.profesores_TodosTableAdapter.ClearBeforeFill = true;
            // 
            // profesoresHoraClaseBindingSource
            // 
            this.profesoresHoraClaseBindingSource.DataMember = "Profesores_HoraClase";
            this.profesoresHoraClaseBindingSource.DataSource = this.escolarDataSet;
            // 
            // profesores_HoraClaseTableAdapter
            // 
            this.profesores_HoraClaseTableAdapter.ClearBeforeFill = true;
            // 
            // profesoresTiempoCompletoBindingSource
            // 
            this.profesoresTiempoCompletoBindingSource.DataMember = "Profesores_TiempoCompleto";
            this.profesoresTiempoCompletoBindingSource.DataSource = this.escolarDataSet;
            // 
            // profesores_TiempoCompletoTableAdapter
            // 
            this.profesores_TiempoCompletoTableAdapter.ClearBeforeFill = true;
            // 
            // datosNombramientoVacioBindingSource
            // 
            this.datosNombramientoVacioBindingSource.DataMember = "Datos_NombramientoVacio";
            this.datosNombramientoVacioBindingSource.DataSource = this.escolarDataSet;
            // 
            // datos_NombramientoVacioTableAdapter
            // 
            this.datos_NombramientoVacioTableAdapter.ClearBeforeFill = true;
            // 
            // profesoresSIGSEMBindingSource
            // 
            this.profesoresSIGSEMBindingSource.DataMember = "Profesores_SIG_SEM";
            this.profesoresSIGSEMBindingSource.DataSource = this.escolarDataSet;
            // 
            // profesores_SIG_SEMTableAdapter
            // 
            this.profesores_SIG_SEMTableAdapter.ClearBeforeFill = true;
            // 
            // facultadBindingSource
            // 
            this.facultadBindingSource.DataMember = "Facultad";
            this.facultadBindingSource.DataSource = this.escolarDataSet;
            // 
            // facultadTableAdapter
            // 
            this.facultadTableAdapter.ClearBeforeFill = true;
            // 
            // profesoresTCSSBindingSource
            // 
            this.profesoresTCSSBindingSource.DataMember = "Profesores_TC_SS";
            this.profesoresTCSSBindingSource.DataSource = this.escolarDataSet;
            // 
            // profesores_TC_SSTableAdapter
            // 
            this.profesores_TC_SSTableAdapter.ClearBeforeFill = true;
            // 
            // profesoresHCSSBindingSource
            // 
            this.profesoresHCSSBindingSource.DataMember = "Profesores_HC_SS";
            this.profesoresHCSSBindingSource.DataSource = this.escolarDataSet;
            // 
            // profesores_HC_SSTableAdapter
            // 
            this.profesores_HC_SSTableAdapter.ClearBeforeFill = true;
            // 
            // panelTipoEncabezado
            // 
            this.panelTipoEncabezado.Controls.Add(this.radioButtonEnbabezado2);
            this.panelTipoEncabezado.Controls.Add(this.radioButtonEncabezado1);
            this.panelTipoEncabezado.Location = new System.Drawing.Point(0, 357);
            this.panelTipoEncabezado.Name = "panelTipoEncabezado";
            this.panelTipoEncabezado.Size = new System.Drawing.Size(230, 43);
            this.panelTipoEncabezado.TabIndex = 43;
            // 
            // radioButtonEncabezado1
            // 
            this.radioButtonEncabezado1.AutoSize = true;
            this.radioButtonEncabezado1.Checked = true;
            this.radioButtonEncabezado1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonEncabezado1.Location = new System.Drawing.Point(5, 3);
            this.radioButtonEncabezado1.Name = "radioButtonEncabezado1";
            this.radioButtonEncabezado1.Size = new System.Drawing.Size(221, 19);
            this.radioButtonEncabezado1.TabIndex = 0;
            this.radioButtonEncabezado1.TabStop = true;
            this.radioButtonEncabezado1.Text = "PROPUESTA DE NOMBRAMIENTO";
            this.radioButtonEncabezado1.UseVisualStyleBackColor = true;
            // 
            // radioButtonEnbabezado2
            // 
            this.radioButtonEnbabezado2.AutoSize = true;
            this.radioButtonEnbabezado2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonEnbabezado2.Location = new System.Drawing.Point(5, 22);
            this.radioButtonEnbabezado2.Name = "radioButtonEnbabezado2";
            this.radioButtonEnbabezado2.Size = new System.Drawing.Size(198, 19);
            this.radioButtonEnbabezado2.TabIndex = 1;
            this.radioButtonEnbabezado2.Text = "DISPONIBILIDAD DE HORARIO";
            this.radioButtonEnbabezado2.UseVisualStyleBackColor = true;
            // 
            // FormImprimeHorarioProfesor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.ClientSize = new System.Drawing.Size(1141, 919);
            this.Controls.Add(this.labelEncabezado);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel2);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "FormImprimeHorarioProfesor";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "IMPRESIÓN DE PROPUESTAS DE NOMBRAMIENTO";
            this.Load += new System.EventHandler(this.FormImprimeHorarioProfesor_Load);
            ((System.ComponentModel.ISupportInitialize)(this.horarioDelProfesorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxEspera)).EndInit();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panelNotaSemAct.ResumeLayout(false);
            this.panelNotaSemAct.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeMateriasBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeActividadesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.imprimeMapasDeHorariosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.buscaPeriodosTableAdapterBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTodosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHoraClaseBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTiempoCompletoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.datosNombramientoVacioBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresSIGSEMBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.facultadBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTCSSBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHCSSBindingSource)).EndInit();
            this.panelTipoEncabezado.ResumeLayout(false);
            this.panelTipoEncabezado.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Microsoft.Reporting.WinForms.ReportViewer reportViewerHorarioDelProfesor;
        private System.Windows.Forms.BindingSource horarioDelProfesorBindingSource;
        private escolarDataSet escolarDataSet;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.HorarioDelProfesorTableAdapter horarioDelProfesorTableAdapter;
        private System.Windows.Forms.BindingSource horarioDeMateriasBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.HorarioDeMateriasTableAdapter horarioDeMateriasTableAdapter;
        private System.Windows.Forms.BindingSource horarioDeActividadesBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.HorarioDeActividadesTableAdapter horarioDeActividadesTableAdapter;
        private System.Windows.Forms.BindingSource imprimeMapasDeHorariosBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.ImprimeMapasDeHorariosTableAdapter imprimeMapasDeHorariosTableAdapter;
        private System.Windows.Forms.BindingSource buscaPeriodosTableAdapterBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.BuscaPeriodosTableAdapterTableAdapter buscaPeriodosTableAdapterTableAdapter;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label labelEncabezado;
        private escolarDataSet escolarDataSet1;
        private System.Windows.Forms.BindingSource profesoresBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.ProfesoresTableAdapter profesoresTableAdapter;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Button buttonGenerar;
        private System.Windows.Forms.RadioButton radioButtonHoraClase;
        private System.Windows.Forms.RadioButton radioButtonTiempoCompleto;
        private System.Windows.Forms.RadioButton radioButtonIndividual;
        private System.Windows.Forms.RadioButton radioButtonTodos;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox textBoxPeriodo;
        private System.Windows.Forms.ComboBox comboBoxPeriodo;
        private System.Windows.Forms.Label labelProfesor;
        private System.Windows.Forms.TextBox textBoxProfesor;
        private System.Windows.Forms.ComboBox comboBoxProfesor;
        private System.Windows.Forms.BindingSource profesoresTodosBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_TodosTableAdapter profesores_TodosTableAdapter;
        private System.Windows.Forms.BindingSource profesoresHoraClaseBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_HoraClaseTableAdapter profesores_HoraClaseTableAdapter;
        private System.Windows.Forms.BindingSource profesoresTiempoCompletoBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_TiempoCompletoTableAdapter profesores_TiempoCompletoTableAdapter;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.PictureBox pictureBoxEspera;
        private System.Windows.Forms.Timer timerGenerar;
        private System.Windows.Forms.BindingSource datosNombramientoVacioBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Datos_NombramientoVacioTableAdapter datos_NombramientoVacioTableAdapter;
        private System.Windows.Forms.BindingSource profesoresSIGSEMBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_SIG_SEMTableAdapter profesores_SIG_SEMTableAdapter;
        private System.Windows.Forms.BindingSource facultadBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.FacultadTableAdapter facultadTableAdapter;
        private System.Windows.Forms.BindingSource profesoresTCSSBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_TC_SSTableAdapter profesores_TC_SSTableAdapter;
        private System.Windows.Forms.BindingSource profesoresHCSSBindingSource;
        private ImprimeMapaDeHorarioDelProfesor.escolarDataSetTableAdapters.Profesores_HC_SSTableAdapter profesores_HC_SSTableAdapter;
        private System.Windows.Forms.Panel panelNotaSemAct;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label labelDescSemAct;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Panel panelTipoEncabezado;
        private System.Windows.Forms.RadioButton radioButtonEnbabezado2;
        private System.Windows.Forms.RadioButton radioButtonEncabezado1;
    }
}
