namespace ImprimeDetalleNombramientoProfesor
{
    partial class FormDetalleNombramientoProfesor
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Microsoft.Reporting.WinForms.ReportDataSource reportDataSource1 = new Microsoft.Reporting.WinForms.ReportDataSource();
            Microsoft.Reporting.WinForms.ReportDataSource reportDataSource2 = new Microsoft.Reporting.WinForms.ReportDataSource();
            this.detalleNombramientoProfesorBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.escolarDataSet = new ImprimeDetalleNombramientoProfesor.escolarDataSet();
            this.ImprimeBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.reportViewer1 = new Microsoft.Reporting.WinForms.ReportViewer();
            this.panel1 = new System.Windows.Forms.Panel();
            this.labelEncabezado = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.textBoxPeriodo = new System.Windows.Forms.TextBox();
            this.comboBoxPeriodo = new System.Windows.Forms.ComboBox();
            this.labelProfesor = new System.Windows.Forms.Label();
            this.textBoxProfesor = new System.Windows.Forms.TextBox();
            this.comboBoxProfesor = new System.Windows.Forms.ComboBox();
            this.radioButtonTodos = new System.Windows.Forms.RadioButton();
            this.label6 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.buttonGenerar = new System.Windows.Forms.Button();
            this.radioButtonHoraClase = new System.Windows.Forms.RadioButton();
            this.radioButtonTiempoCompleto = new System.Windows.Forms.RadioButton();
            this.radioButtonIndividual = new System.Windows.Forms.RadioButton();
            this.detalleNombramientoProfesorTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.DetalleNombramientoProfesorTableAdapter();
            this.profesoresBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesoresTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ProfesoresTableAdapter();
            this.horasSemanaMateriasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.horasSemana_MateriasTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.HorasSemana_MateriasTableAdapter();
            this.horasSemanaActividadesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.horasSemana_ActividadesTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.HorasSemana_ActividadesTableAdapter();
            this.ImprimeTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ImprimeTableAdapter();
            this.imprimeMapasDeHorariosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.imprimeMapasDeHorariosTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ImprimeMapasDeHorariosTableAdapter();
            this.buscaPeriodosTableAdapterBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.buscaPeriodosTableAdapterTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.BuscaPeriodosTableAdapterTableAdapter();
            this.listaProfesoresBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.listaProfesoresTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ListaProfesoresTableAdapter();
            this.profesoresTodosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TodosTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.Profesores_TodosTableAdapter();
            this.profesoresHoraClaseBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_HoraClaseTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.Profesores_HoraClaseTableAdapter();
            this.profesoresTiempoCompletoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.profesores_TiempoCompletoTableAdapter = new ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.Profesores_TiempoCompletoTableAdapter();
            this.panel2 = new System.Windows.Forms.Panel();
            this.panel3 = new System.Windows.Forms.Panel();
            ((System.ComponentModel.ISupportInitialize)(this.detalleNombramientoProfesorBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ImprimeBindingSource)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.horasSemanaMateriasBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.horasSemanaActividadesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.imprimeMapasDeHorariosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.buscaPeriodosTableAdapterBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.listaProfesoresBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTodosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHoraClaseBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTiempoCompletoBindingSource)).BeginInit();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            this.SuspendLayout();
            // 
            // detalleNombramientoProfesorBindingSource
            // 
            this.detalleNombramientoProfesorBindingSource.DataMember = "DetalleNombramientoProfesor";
            this.detalleNombramientoProfesorBindingSource.DataSource = this.escolarDataSet;
            // 
            // escolarDataSet
            // 
            this.escolarDataSet.DataSetName = "escolarDataSet";
            this.escolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // ImprimeBindingSource
            // 
            this.ImprimeBindingSource.DataMember = "Imprime";
            this.ImprimeBindingSource.DataSource = this.escolarDataSet;
            // 
            // reportViewer1
            // 
            this.reportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.None;
            reportDataSource1.Name = "escolarDataSet_DetalleNombramientoProfesor";
            reportDataSource1.Value = this.detalleNombramientoProfesorBindingSource;
            reportDataSource2.Name = "escolarDataSet_Imprime";
            reportDataSource2.Value = this.ImprimeBindingSource;
            this.reportViewer1.LocalReport.DataSources.Add(reportDataSource1);
            this.reportViewer1.LocalReport.DataSources.Add(reportDataSource2);
            this.reportViewer1.LocalReport.ReportEmbeddedResource = "ImprimeDetalleNombramientoProfesor.ReportDetalleNombramientoProfesor.rdlc";
            this.reportViewer1.Location = new System.Drawing.Point(3, 3);
            this.reportViewer1.Name = "reportViewer1";
            this.reportViewer1.Size = new System.Drawing.Size(896, 854);
            this.reportViewer1.TabIndex = 0;
            this.reportViewer1.Visible = false;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.reportViewer1);
            this.panel1.Location = new System.Drawing.Point(238, 57);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(904, 862);
            this.panel1.TabIndex = 23;
            // 
            // labelEncabezado
            // 
            this.labelEncabezado.AutoSize = true;
            this.labelEncabezado.Font = new System.Drawing.Font("Microsoft Sans Serif", 21.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelEncabezado.Location = new System.Drawing.Point(234, 12);
            this.labelEncabezado.Name = "labelEncabezado";
            this.labelEncabezado.Size = new System.Drawing.Size(910, 33);
            this.labelEncabezado.TabIndex = 24;
            this.labelEncabezado.Text = "IMPRESIÓN DE DETALLE DE PROPUESTAS DE NOMBRAMIENTO";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(77, 352);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(63, 20);
            this.label5.TabIndex = 53;
            this.label5.Text = "Periodo";
            // 
            // textBoxPeriodo
            // 
            this.textBoxPeriodo.BackColor = System.Drawing.Color.White;
            this.textBoxPeriodo.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxPeriodo.Enabled = false;
            this.textBoxPeriodo.ForeColor = System.Drawing.Color.Black;
            this.textBoxPeriodo.Location = new System.Drawing.Point(11, 375);
            this.textBoxPeriodo.Multiline = true;
            this.textBoxPeriodo.Name = "textBoxPeriodo";
            this.textBoxPeriodo.Size = new System.Drawing.Size(201, 21);
            this.textBoxPeriodo.TabIndex = 52;
            this.textBoxPeriodo.TabStop = false;
            this.textBoxPeriodo.Enter += new System.EventHandler(this.textBoxPeriodo_Enter);
            // 
            // comboBoxPeriodo
            // 
            this.comboBoxPeriodo.Enabled = false;
            this.comboBoxPeriodo.FormattingEnabled = true;
            this.comboBoxPeriodo.Location = new System.Drawing.Point(11, 375);
            this.comboBoxPeriodo.Name = "comboBoxPeriodo";
            this.comboBoxPeriodo.Size = new System.Drawing.Size(217, 21);
            this.comboBoxPeriodo.TabIndex = 51;
            this.comboBoxPeriodo.SelectedIndexChanged += new System.EventHandler(this.comboBoxPeriodo_SelectedIndexChanged);
            // 
            // labelProfesor
            // 
            this.labelProfesor.AutoSize = true;
            this.labelProfesor.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelProfesor.Location = new System.Drawing.Point(77, 422);
            this.labelProfesor.Name = "labelProfesor";
            this.labelProfesor.Size = new System.Drawing.Size(69, 20);
            this.labelProfesor.TabIndex = 50;
            this.labelProfesor.Text = "Profesor";
            // 
            // textBoxProfesor
            // 
            this.textBoxProfesor.BackColor = System.Drawing.Color.White;
            this.textBoxProfesor.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxProfesor.Enabled = false;
            this.textBoxProfesor.ForeColor = System.Drawing.Color.Black;
            this.textBoxProfesor.Location = new System.Drawing.Point(9, 445);
            this.textBoxProfesor.Multiline = true;
            this.textBoxProfesor.Name = "textBoxProfesor";
            this.textBoxProfesor.Size = new System.Drawing.Size(203, 21);
            this.textBoxProfesor.TabIndex = 49;
            this.textBoxProfesor.TabStop = false;
            this.textBoxProfesor.Enter += new System.EventHandler(this.textBoxProfesor_Enter);
            // 
            // comboBoxProfesor
            // 
            this.comboBoxProfesor.Enabled = false;
            this.comboBoxProfesor.FormattingEnabled = true;
            this.comboBoxProfesor.Location = new System.Drawing.Point(9, 445);
            this.comboBoxProfesor.Name = "comboBoxProfesor";
            this.comboBoxProfesor.Size = new System.Drawing.Size(219, 21);
            this.comboBoxProfesor.TabIndex = 48;
            this.comboBoxProfesor.SelectedIndexChanged += new System.EventHandler(this.comboBoxProfesor_SelectedIndexChanged);
            // 
            // radioButtonTodos
            // 
            this.radioButtonTodos.AutoSize = true;
            this.radioButtonTodos.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonTodos.Location = new System.Drawing.Point(27, 274);
            this.radioButtonTodos.Name = "radioButtonTodos";
            this.radioButtonTodos.Size = new System.Drawing.Size(90, 29);
            this.radioButtonTodos.TabIndex = 47;
            this.radioButtonTodos.Text = "Todos";
            this.radioButtonTodos.UseVisualStyleBackColor = true;
            this.radioButtonTodos.CheckedChanged += new System.EventHandler(this.radioButtonTodos_CheckedChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(-4, 33);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(205, 24);
            this.label6.TabIndex = 46;
            this.label6.Text = "reporte que deseas ver";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.Location = new System.Drawing.Point(3, 10);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(186, 24);
            this.label4.TabIndex = 45;
            this.label4.Text = "Selecciona el tipo de";
            // 
            // buttonGenerar
            // 
            this.buttonGenerar.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonGenerar.Location = new System.Drawing.Point(35, 505);
            this.buttonGenerar.Name = "buttonGenerar";
            this.buttonGenerar.Size = new System.Drawing.Size(177, 40);
            this.buttonGenerar.TabIndex = 44;
            this.buttonGenerar.Text = "VER  REPORTE";
            this.buttonGenerar.UseVisualStyleBackColor = true;
            this.buttonGenerar.Click += new System.EventHandler(this.buttonGenerar_Click);
            // 
            // radioButtonHoraClase
            // 
            this.radioButtonHoraClase.AutoSize = true;
            this.radioButtonHoraClase.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonHoraClase.Location = new System.Drawing.Point(27, 229);
            this.radioButtonHoraClase.Name = "radioButtonHoraClase";
            this.radioButtonHoraClase.Size = new System.Drawing.Size(137, 29);
            this.radioButtonHoraClase.TabIndex = 43;
            this.radioButtonHoraClase.Text = "Hora Clase";
            this.radioButtonHoraClase.UseVisualStyleBackColor = true;
            this.radioButtonHoraClase.CheckedChanged += new System.EventHandler(this.radioButtonHoraClase_CheckedChanged);
            // 
            // radioButtonTiempoCompleto
            // 
            this.radioButtonTiempoCompleto.AutoSize = true;
            this.radioButtonTiempoCompleto.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonTiempoCompleto.Location = new System.Drawing.Point(27, 190);
            this.radioButtonTiempoCompleto.Name = "radioButtonTiempoCompleto";
            this.radioButtonTiempoCompleto.Size = new System.Drawing.Size(198, 29);
            this.radioButtonTiempoCompleto.TabIndex = 42;
            this.radioButtonTiempoCompleto.Text = "Tiempo Completo";
            this.radioButtonTiempoCompleto.UseVisualStyleBackColor = true;
            this.radioButtonTiempoCompleto.CheckedChanged += new System.EventHandler(this.radioButtonTiempoCompleto_CheckedChanged);
            // 
            // radioButtonIndividual
            // 
            this.radioButtonIndividual.AutoSize = true;
            this.radioButtonIndividual.Checked = true;
            this.radioButtonIndividual.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioButtonIndividual.Location = new System.Drawing.Point(27, 155);
            this.radioButtonIndividual.Name = "radioButtonIndividual";
            this.radioButtonIndividual.Size = new System.Drawing.Size(121, 29);
            this.radioButtonIndividual.TabIndex = 41;
            this.radioButtonIndividual.TabStop = true;
            this.radioButtonIndividual.Text = "Individual";
            this.radioButtonIndividual.UseVisualStyleBackColor = true;
            this.radioButtonIndividual.CheckedChanged += new System.EventHandler(this.radioButtonIndividual_CheckedChanged);
            // 
            // detalleNombramientoProfesorTableAdapter
            // 
            this.detalleNombramientoProfesorTableAdapter.ClearBeforeFill = true;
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
            // horasSemanaMateriasBindingSource
            // 
            this.horasSemanaMateriasBindingSource.DataMember = "HorasSemana_Materias";
            this.horasSemanaMateriasBindingSource.DataSource = this.escolarDataSet;
            // 
            // horasSemana_MateriasTableAdapter
            // 
            this.horasSemana_MateriasTableAdapter.ClearBeforeFill = true;
            // 
            // horasSemanaActividadesBindingSource
            // 
            this.horasSemanaActividadesBindingSource.DataMember = "HorasSemana_Actividades";
            this.horasSemanaActividadesBindingSource.DataSource = this.escolarDataSet;
            // 
            // horasSemana_ActividadesTableAdapter
            // 
            this.horasSemana_ActividadesTableAdapter.ClearBeforeFill = true;
            // 
            // ImprimeTableAdapter
            // 
            this.ImprimeTableAdapter.ClearBeforeFill = true;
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
            // listaProfesoresBindingSource
            // 
            this.listaProfesoresBindingSource.DataMember = "ListaProfesores";
            this.listaProfesoresBindingSource.DataSource = this.escolarDataSet;
            // 
            // listaProfesoresTableAdapter
            // 
            this.listaProfesoresTableAdapter.ClearBeforeFill = true;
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
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.LightSteelBlue;
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.labelProfesor);
            this.panel2.Controls.Add(this.buttonGenerar);
            this.panel2.Controls.Add(this.label5);
            this.panel2.Controls.Add(this.radioButtonIndividual);
            this.panel2.Controls.Add(this.textBoxPeriodo);
            this.panel2.Controls.Add(this.radioButtonTiempoCompleto);
            this.panel2.Controls.Add(this.radioButtonHoraClase);
            this.panel2.Controls.Add(this.textBoxProfesor);
            this.panel2.Controls.Add(this.radioButtonTodos);
            this.panel2.Controls.Add(this.panel3);
            this.panel2.Controls.Add(this.comboBoxPeriodo);
            this.panel2.Controls.Add(this.comboBoxProfesor);
            this.panel2.Location = new System.Drawing.Point(1, 57);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(235, 862);
            this.panel2.TabIndex = 56;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(159)))), ((int)(((byte)(183)))), ((int)(((byte)(215)))));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel3.Controls.Add(this.label4);
            this.panel3.Controls.Add(this.label6);
            this.panel3.Location = new System.Drawing.Point(18, 39);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(200, 71);
            this.panel3.TabIndex = 56;
            // 
            // FormDetalleNombramientoProfesor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.ClientSize = new System.Drawing.Size(1151, 931);
            this.Controls.Add(this.labelEncabezado);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel2);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "FormDetalleNombramientoProfesor";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "IMPRESIÓN DE DETALLE DE PROPUESTA DE NOMBRAMIENTO";
            this.Load += new System.EventHandler(this.Form1_Load);
            ((System.ComponentModel.ISupportInitialize)(this.detalleNombramientoProfesorBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ImprimeBindingSource)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.profesoresBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.horasSemanaMateriasBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.horasSemanaActividadesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.imprimeMapasDeHorariosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.buscaPeriodosTableAdapterBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.listaProfesoresBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTodosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresHoraClaseBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.profesoresTiempoCompletoBindingSource)).EndInit();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private escolarDataSet escolarDataSet;
        private System.Windows.Forms.BindingSource detalleNombramientoProfesorBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.DetalleNombramientoProfesorTableAdapter detalleNombramientoProfesorTableAdapter;
        private System.Windows.Forms.BindingSource profesoresBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ProfesoresTableAdapter profesoresTableAdapter;
        private System.Windows.Forms.BindingSource horasSemanaMateriasBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.HorasSemana_MateriasTableAdapter horasSemana_MateriasTableAdapter;
        private System.Windows.Forms.BindingSource horasSemanaActividadesBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.HorasSemana_ActividadesTableAdapter horasSemana_ActividadesTableAdapter;
        private System.Windows.Forms.BindingSource ImprimeBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ImprimeTableAdapter ImprimeTableAdapter;
        private Microsoft.Reporting.WinForms.ReportViewer reportViewer1;
        private System.Windows.Forms.BindingSource imprimeMapasDeHorariosBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ImprimeMapasDeHorariosTableAdapter imprimeMapasDeHorariosTableAdapter;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label labelEncabezado;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox textBoxPeriodo;
        private System.Windows.Forms.ComboBox comboBoxPeriodo;
        private System.Windows.Forms.Label labelProfesor;
        private System.Windows.Forms.TextBox textBoxProfesor;
        private System.Windows.Forms.ComboBox comboBoxProfesor;
        private System.Windows.Forms.RadioButton radioButtonTodos;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Button buttonGenerar;
        private System.Windows.Forms.RadioButton radioButtonHoraClase;
        private System.Windows.Forms.RadioButton radioButtonTiempoCompleto;
        private System.Windows.Forms.RadioButton radioButtonIndividual;
        private System.Windows.Forms.BindingSource buscaPeriodosTableAdapterBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.BuscaPeriodosTableAdapterTableAdapter buscaPeriodosTableAdapterTableAdapter;
        private System.Windows.Forms.BindingSource listaProfesoresBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.ListaProfesoresTableAdapter listaProfesoresTableAdapter;
        private System.Windows.Forms.BindingSource profesoresTodosBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.Profesores_TodosTableAdapter profesores_TodosTableAdapter;
        private System.Windows.Forms.BindingSource profesoresHoraClaseBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.Profesores_HoraClaseTableAdapter profesores_HoraClaseTableAdapter;
        private System.Windows.Forms.BindingSource profesoresTiempoCompletoBindingSource;
        private ImprimeDetalleNombramientoProfesor.escolarDataSetTableAdapters.Profesores_TiempoCompletoTableAdapter profesores_TiempoCompletoTableAdapter;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Panel panel3;
    }
}
