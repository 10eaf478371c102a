namespace HorarioCompletoProfesor
{
    partial class FormHorarioCompleto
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
            this.ImprimeBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.escolarDataSet = new escolarDataSet();
            this.reportViewer1 = new Microsoft.Reporting.WinForms.ReportViewer();
            this.panelReporte = new System.Windows.Forms.Panel();
            this.pictureBoxEspera = new System.Windows.Forms.PictureBox();
            this.labelEncabezado = new System.Windows.Forms.Label();
            this.panelControles = new System.Windows.Forms.Panel();
            this.textBoxProfesor = new System.Windows.Forms.TextBox();
            this.textBoxPeriodo = new System.Windows.Forms.TextBox();
            this.buttonGenerar = new System.Windows.Forms.Button();
            this.label5 = new System.Windows.Forms.Label();
            this.radioButtonIndividual = new System.Windows.Forms.RadioButton();
            this.radioButtonTiempoCompleto = new System.Windows.Forms.RadioButton();
            this.radioButtonHoraClase = new System.Windows.Forms.RadioButton();
            this.labelProfesor = new System.Windows.Forms.Label();
            this.radioButtonTodos = new System.Windows.Forms.RadioButton();
            this.panel3 = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.comboBoxPeriodo = new System.Windows.Forms.ComboBox();
            this.comboBoxProfesor = new System.Windows.Forms.ComboBox();
            this.horarioDeMateriasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.horarioDeMateriasTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.HorarioDeMateriasTableAdapter();
            this.horarioDeActividadesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.horarioDeActividadesTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.HorarioDeActividadesTableAdapter();
            this.escolarDataSet1 = new escolarDataSet();
            this.imprimeMapasDeHorariosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.imprimeMapasDeHorariosTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.ImprimeMapasDeHorariosTableAdapter();
            this.detalleNombramientoProfesorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.detalleNombramientoProfesorTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.DetalleNombramientoProfesorTableAdapter();
            this.ImprimeTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.ImprimeTableAdapter();
            this.buscaPeriodosTableAdapterBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.buscaPeriodosTableAdapterTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.BuscaPeriodosTableAdapterTableAdapter();
            this.profesoresBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesoresTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.ProfesoresTableAdapter();
            this.profesoresTodosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TodosTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.Profesores_TodosTableAdapter();
            this.profesoresHoraClaseBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_HoraClaseTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.Profesores_HoraClaseTableAdapter();
            this.profesoresTiempoCompletoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TiempoCompletoTableAdapter = new HorarioCompletoProfesor.escolarDataSetTableAdapters.Profesores_TiempoCompletoTableAdapter();
            this.timerMuestraEnAutomatico = new System.Windows.Forms.Timer(this.components);
            this.timerInicia = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ImprimeBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).BeginInit();
            this.panelReporte.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxEspera)).BeginInit();
            this.panelControles.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeMateriasBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeActividadesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.imprimeMapasDeHorariosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.detalleNombramientoProfesorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.buscaPeriodosTableAdapterBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTodosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHoraClaseBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTiempoCompletoBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // ImprimeBindingSource
            // 
            this.ImprimeBindingSource.DataMember = "Imprime";
            this.ImprimeBindingSource.DataSource = this.escolarDataSet;
            // 
            // escolarDataSet
            // 
            this.escolarDataSet.DataSetName = "escolarDataSet";
            this.escolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // reportViewer1
            // 
            this.reportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.None;
            reportDataSource1.Name = "escolarDataSet_Imprime";
            reportDataSource1.Value = this.ImprimeBindingSource;
            this.reportViewer1.LocalReport.DataSources.Add(reportDataSource1);
            this.reportViewer1.LocalReport.ReportEmbeddedResource = "HorarioCompletoProfesor.ReportHorarioCompletoProfesor.rdlc";
            this.reportViewer1.Location = new System.Drawing.Point(3, 3);
            this.reportViewer1.Name = "reportViewer1";
            this.reportViewer1.Size = new System.Drawing.Size(883, 854);
            this.reportViewer1.TabIndex = 0;
            // 
            // panelReporte
            // 
            this.panelReporte.BackColor = System.Drawing.Color.White;
            this.panelReporte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelReporte.Controls.Add(this.pictureBoxEspera);
            this.panelReporte.Controls.Add(this.reportViewer1);
            this.panelReporte.Location = new System.Drawing.Point(238, 57);
            this.panelReporte.Name = "panelReporte";
            this.panelReporte.Size = new System.Drawing.Size(891, 862);
            this.panelReporte.TabIndex = 24;
            // 
            // pictureBoxEspera
            // 
            this.pictureBoxEspera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pictureBoxEspera.Image = global::HorarioCompletoProfesor.Properties.Resources.RELOJ;
            this.pictureBoxEspera.Location = new System.Drawing.Point(316, 340);
            this.pictureBoxEspera.Name = "pictureBoxEspera";
            this.pictureBoxEspera.Size = new System.Drawing.Size(260, 150);
            this.pictureBoxEspera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pictureBoxEspera.TabIndex = 1;
            this.pictureBoxEspera.TabStop = false;
            // 
            // labelEncabezado
            // 
            this.labelEncabezado.AutoSize = true;
            this.labelEncabezado.Font = new System.Drawing.Font("Microsoft Sans Serif", 24F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelEncabezado.Location = new System.Drawing.Point(6, 13);
            this.labelEncabezado.Name = "labelEncabezado";
            this.labelEncabezado.Size = new System.Drawing.Size(1124, 37);
            this.labelEncabezado.TabIndex = 25;
            this.labelEncabezado.Text = "IMPRESIÓN DE PROPUESTAS DE NOMBRAMIENTO POR  AMBAS CARAS";
            // 
            // panelControles
            // 
            this.panelControles.BackColor = System.Drawing.Color.LightSteelBlue;
            this.panelControles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelControles.Controls.Add(this.textBoxProfesor);
            this.panelControles.Controls.Add(this.textBoxPeriodo);
            this.panelControles.Controls.Add(this.buttonGenerar);
            this.panelControles.Controls.Add(this.label5);
            this.panelControles.Controls.Add(this.radioButtonIndividual);
            this.panelControles.Controls.Add(this.radioButtonTiempoCompleto);
            this.panelControles.Controls.Add(this.radioButtonHoraClase);
            this.panelControles.Controls.Add(this.labelProfesor);
            this.panelControles.Controls.Add(this.radioButtonTodos);
            this.panelControles.Controls.Add(this.panel3);
            this.panelControles.Controls.Add(this.comboBoxPeriodo);
            this.panelControles.Controls.Add(this.comboBoxProfesor);
            this.panelControles.Location = new System.Drawing.Point(4, 57);
            this.panelControles.Name = "panelControles";
            this.panelControles.Size = new System.Drawing.Size(230, 858);
            this.panelControles.TabIndex = 42;
            this.panelControles.Visible = false;
            // 
            // textBoxProfesor
            // 
            this.textBoxProfesor.BackColor = System.Drawing.Color.White;
            this.textBoxProfesor.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxProfesor.Enabled = false;
            this.textBoxProfesor.Location = new System.Drawing.Point(4, 466);
            this.textBoxProfesor.Multiline = true;
            this.textBoxProfesor.Name = "textBoxProfesor";
            this.textBoxProfesor.Size = new System.Drawing.Size(203, 21);
            this.textBoxProfesor.TabIndex = 34;
            this.textBoxProfesor.TabStop = false;
            this.textBoxProfesor.Enter += new System.EventHandler(this.textBoxProfesor_Enter);
            // 
            // textBoxPeriodo
            // 
            this.textBoxPeriodo.BackColor = System.Drawing.Color.White;
            this.textBoxPeriodo.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxPeriodo.Enabled = false;
            this.textBoxPeriodo.Location = new System.Drawing.Point(6, 401);
            this.textBoxPeriodo.Multiline = true;
            this.textBoxPeriodo.Name = "textBoxPeriodo";
            this.textBoxPeriodo.Size = new System.Drawing.Size(201, 21);
            this.textBoxPeriodo.TabIndex = 37;
            this.textBoxPeriodo.TabStop = false;
            this.textBoxPeriodo.Enter += new System.EventHandler(this.textBoxPeriodo_Enter);
            // 
            // buttonGenerar
            // 
            this.buttonGenerar.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonGenerar.Location = new System.Drawing.Point(22, 541);
            this.buttonGenerar.Name = "buttonGenerar";
            this.buttonGenerar.Size = new System.Drawing.Size(177, 40);
            this.buttonGenerar.TabIndex = 29;
            this.buttonGenerar.Text = "VER  REPORTE";
            this.buttonGenerar.UseVisualStyleBackColor = true;
            this.buttonGenerar.Click += new System.EventHandler(this.buttonGenerar_Click);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(72, 378);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(63, 20);
            this.label5.TabIndex = 38;
            this.label5.Text = "Periodo";
            // 
            // radioButtonIndividual
            // 
            this.radioButtonIndividual.AutoSize = true;
            this.radioButtonIndividual.Checked = true;
            this.radioButtonIndividual.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonIndividual.Location = new System.Drawing.Point(23, 180);
            this.radioButtonIndividual.Name = "radioButtonIndividual";
            this.radioButtonIndividual.Size = new System.Drawing.Size(121, 29);
            this.radioButtonIndividual.TabIndex = 26;
            this.radioButtonIndividual.TabStop = true;
            this.radioButtonIndividual.Text = "Individual";
            this.radioButtonIndividual.UseVisualStyleBackColor = true;
            this.radioButtonIndividual.CheckedChanged += new System.EventHandler(this.radioButtonIndividual_CheckedChanged);
            // 
            // radioButtonTiempoCompleto
            // 
            this.radioButtonTiempoCompleto.AutoSize = true;
            this.radioButtonTiempoCompleto.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonTiempoCompleto.Location = new System.Drawing.Point(23, 215);
            this.radioButtonTiempoCompleto.Name = "radioButtonTiempoCompleto";
            this.radioButtonTiempoCompleto.Size = new System.Drawing.Size(198, 29);
            this.radioButtonTiempoCompleto.TabIndex = 27;
            this.radioButtonTiempoCompleto.Text = "Tiempo Completo";
            this.radioButtonTiempoCompleto.UseVisualStyleBackColor = true;
            this.radioButtonTiempoCompleto.CheckedChanged += new System.EventHandler(this.radioButtonTiempoCompleto_CheckedChanged);
            // 
            // radioButtonHoraClase
            // 
            this.radioButtonHoraClase.AutoSize = true;
            this.radioButtonHoraClase.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonHoraClase.Location = new System.Drawing.Point(23, 254);
            this.radioButtonHoraClase.Name = "radioButtonHoraClase";
            this.radioButtonHoraClase.Size = new System.Drawing.Size(137, 29);
            this.radioButtonHoraClase.TabIndex = 28;
            this.radioButtonHoraClase.Text = "Hora Clase";
            this.radioButtonHoraClase.UseVisualStyleBackColor = true;
            this.radioButtonHoraClase.CheckedChanged += new System.EventHandler(this.radioButtonHoraClase_CheckedChanged);
            // 
            // labelProfesor
            // 
            this.labelProfesor.AutoSize = true;
            this.labelProfesor.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelProfesor.Location = new System.Drawing.Point(72, 443);
            this.labelProfesor.Name = "labelProfesor";
            this.labelProfesor.Size = new System.Drawing.Size(69, 20);
            this.labelProfesor.TabIndex = 35;
            this.labelProfesor.Text = "Profesor";
            // 
            // radioButtonTodos
            // 
            this.radioButtonTodos.AutoSize = true;
            this.radioButtonTodos.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonTodos.Location = new System.Drawing.Point(23, 299);
            this.radioButtonTodos.Name = "radioButtonTodos";
            this.radioButtonTodos.Size = new System.Drawing.Size(90, 29);
            this.radioButtonTodos.TabIndex = 32;
            this.radioButtonTodos.Text = "Todos";
            this.radioButtonTodos.UseVisualStyleBackColor = true;
            this.radioButtonTodos.CheckedChanged += new System.EventHandler(this.radioButtonTodos_CheckedChanged);
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(159)))), ((int)(((byte)(183)))), ((int)(((byte)(215)))));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel3.Controls.Add(this.label4);
            this.panel3.Controls.Add(this.label6);
            this.panel3.Location = new System.Drawing.Point(4, 69);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(217, 66);
            this.panel3.TabIndex = 41;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.Location = new System.Drawing.Point(9, 6);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(186, 24);
            this.label4.TabIndex = 30;
            this.label4.Text = "Selecciona el tipo de";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(3, 33);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(205, 24);
            this.label6.TabIndex = 31;
            this.label6.Text = "reporte que deseas ver";
            // 
            // comboBoxPeriodo
            // 
            this.comboBoxPeriodo.Enabled = false;
            this.comboBoxPeriodo.FormattingEnabled = true;
            this.comboBoxPeriodo.Location = new System.Drawing.Point(6, 401);
            this.comboBoxPeriodo.Name = "comboBoxPeriodo";
            this.comboBoxPeriodo.Size = new System.Drawing.Size(217, 21);
            this.comboBoxPeriodo.TabIndex = 36;
            this.comboBoxPeriodo.SelectedIndexChanged += new System.EventHandler(this.comboBoxPeriodo_SelectedIndexChanged);
            // 
            // comboBoxProfesor
            // 
            this.comboBoxProfesor.Enabled = false;
            this.comboBoxProfesor.FormattingEnabled = true;
            this.comboBoxProfesor.Location = new System.Drawing.Point(4, 466);
            this.comboBoxProfesor.Name = "comboBoxProfesor";
            this.comboBoxProfesor.Size = new System.Drawing.Size(219, 21);
            this.comboBoxProfesor.TabIndex = 33;
            this.comboBoxProfesor.SelectedIndexChanged += new System.EventHandler(this.comboBoxProfesor_SelectedIndexChanged);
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
            // escolarDataSet1
            // 
            this.escolarDataSet1.DataSetName = "escolarDataSet";
            this.escolarDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // imprimeMapasDeHorariosBindingSource
            // 
            this.imprimeMapasDeHorariosBindingSource.DataMember = "ImprimeMapasDeHorarios";
            this.imprimeMapasDeHorariosBindingSource.DataSource = this.escolarDataSet1;
            // 
            // imprimeMapasDeHorariosTableAdapter
            // 
            this.imprimeMapasDeHorariosTableAdapter.ClearBeforeFill = true;
            // 
            // detalleNombramientoProfesorBindingSource
            // 
            this.detalleNombramientoProfesorBindingSource.DataMember = "DetalleNombramientoProfesor";
            this.detalleNombramientoProfesorBindingSource.DataSource = this.escolarDataSet;
            // 
            // detalleNombramientoProfesorTableAdapter
            // 
            this.detalleNombramientoProfesorTableAdapter.ClearBeforeFill = true;
            // 
            // ImprimeTableAdapter
            // 
            this.ImprimeTableAdapter.ClearBeforeFill = true;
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
            // profesoresBindingSource
            // 
            this.profesoresBindingSource.DataMember = "Profesores";
            this.profesoresBindingSource.DataSource = this.escolarDataSet;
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
            // timerMuestraEnAutomatico
            // 
            this.timerMuestraEnAutomatico.Interval = 60;
            this.timerMuestraEnAutomatico.Tick += new System.EventHandler(this.timerMuestraEnAutomatico_Tick);
            // 
            // timerInicia
            // 
            this.timerInicia.Interval = 20;
            this.timerInicia.Tick += new System.EventHandler(this.timerInicia_Tick);
            // 
            // FormHorarioCompleto
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.ClientSize = new System.Drawing.Size(1141, 919);
            this.Controls.Add(this.panelControles);
            this.Controls.Add(this.labelEncabezado);
            this.Controls.Add(this.panelReporte);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(1147, 943);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(1147, 943);
            this.Name = "FormHorarioCompleto";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "IMPRESIÓN DE PROPUESTAS DE NOMBRAMIENTO POR AMBAS CARAS";
            this.Load += new System.EventHandler(this.FormHorarioCompleto_Load);
            ((System.ComponentModel.ISupportInitialize)(this.ImprimeBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).EndInit();
            this.panelReporte.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxEspera)).EndInit();
            this.panelControles.ResumeLayout(false);
            this.panelControles.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeMateriasBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.horarioDeActividadesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.imprimeMapasDeHorariosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.detalleNombramientoProfesorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.buscaPeriodosTableAdapterBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTodosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHoraClaseBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTiempoCompletoBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private escolarDataSet escolarDataSet;
        private System.Windows.Forms.BindingSource horarioDeMateriasBindingSource;
        private escolarDataSetTableAdapters.HorarioDeMateriasTableAdapter horarioDeMateriasTableAdapter;
        private System.Windows.Forms.BindingSource horarioDeActividadesBindingSource;
        private escolarDataSetTableAdapters.HorarioDeActividadesTableAdapter horarioDeActividadesTableAdapter;
        private escolarDataSet escolarDataSet1;
        private System.Windows.Forms.BindingSource imprimeMapasDeHorariosBindingSource;
        private escolarDataSetTableAdapters.ImprimeMapasDeHorariosTableAdapter imprimeMapasDeHorariosTableAdapter;
        private System.Windows.Forms.BindingSource detalleNombramientoProfesorBindingSource;
        private escolarDataSetTableAdapters.DetalleNombramientoProfesorTableAdapter detalleNombramientoProfesorTableAdapter;
        private Microsoft.Reporting.WinForms.ReportViewer reportViewer1;
        private System.Windows.Forms.BindingSource ImprimeBindingSource;
        private escolarDataSetTableAdapters.ImprimeTableAdapter ImprimeTableAdapter;
        private System.Windows.Forms.Panel panelReporte;
        private System.Windows.Forms.Label labelEncabezado;
        private System.Windows.Forms.Panel panelControles;
        private System.Windows.Forms.TextBox textBoxProfesor;
        private System.Windows.Forms.Button buttonGenerar;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.RadioButton radioButtonIndividual;
        private System.Windows.Forms.TextBox textBoxPeriodo;
        private System.Windows.Forms.RadioButton radioButtonTiempoCompleto;
        private System.Windows.Forms.RadioButton radioButtonHoraClase;
        private System.Windows.Forms.Label labelProfesor;
        private System.Windows.Forms.RadioButton radioButtonTodos;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.ComboBox comboBoxPeriodo;
        private System.Windows.Forms.ComboBox comboBoxProfesor;
        private System.Windows.Forms.BindingSource buscaPeriodosTableAdapterBindingSource;
        private escolarDataSetTableAdapters.BuscaPeriodosTableAdapterTableAdapter buscaPeriodosTableAdapterTableAdapter;
        private System.Windows.Forms.BindingSource profesoresBindingSource;
        private escolarDataSetTableAdapters.ProfesoresTableAdapter profesoresTableAdapter;
        private System.Windows.Forms.BindingSource profesoresTodosBindingSource;
        private escolarDataSetTableAdapters.Profesores_TodosTableAdapter profesores_TodosTableAdapter;
        private System.Windows.Forms.BindingSource profesoresHoraClaseBindingSource;
        private escolarDataSetTableAdapters.Profesores_HoraClaseTableAdapter profesores_HoraClaseTableAdapter;
        private System.Windows.Forms.BindingSource profesoresTiempoCompletoBindingSource;
        private escolarDataSetTableAdapters.Profesores_TiempoCompletoTableAdapter profesores_TiempoCompletoTableAdapter;
        private System.Windows.Forms.Timer timerMuestraEnAutomatico;
        private System.Windows.Forms.Timer timerInicia;
        private System.Windows.Forms.PictureBox pictureBoxEspera;
    }
}
