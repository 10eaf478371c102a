namespace MuestraInfoTitulacion
{
    partial class FormMuestraInforTitulacion
    {
        /// <summary>
        /// Variable del diseñador requerida.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Limpiar los recursos que se estén usando.
        /// </summary>
        /// <param name="disposing">true si los recursos administrados se deben eliminar; false en caso contrario, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código generado por el Diseñador de Windows Forms

        /// <summary>
        /// Método necesario para admitir el Diseñador. No se puede modificar
        /// el contenido de este método con el editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            this.buttonCarr1 = new System.Windows.Forms.Button();
            this.buttonCarr2 = new System.Windows.Forms.Button();
            this.buttonCarr3 = new System.Windows.Forms.Button();
            this.buttonCarr4 = new System.Windows.Forms.Button();
            this.buttonOp1 = new System.Windows.Forms.Button();
            this.buttonOp2 = new System.Windows.Forms.Button();
            this.buttonOp3 = new System.Windows.Forms.Button();
            this.buttonOp4 = new System.Windows.Forms.Button();
            this.buttonOp5 = new System.Windows.Forms.Button();
            this.panelOportunidades = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.labelTitulo = new System.Windows.Forms.Label();
            this.label32 = new System.Windows.Forms.Label();
            this.textBoxTipoTitulacion = new System.Windows.Forms.TextBox();
            this.label25 = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.textBoxCARRERA = new System.Windows.Forms.TextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.textBoxNUMERO_OPORTUNIDAD = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.textBoxNUMERO_LIBRO = new System.Windows.Forms.TextBox();
            this.textBoxNUMERO_ACTA = new System.Windows.Forms.TextBox();
            this.textBoxFECHA_EXAMEN = new System.Windows.Forms.TextBox();
            this.dataGridViewSINODALES = new System.Windows.Forms.DataGridView();
            this.RPE = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.NOMBRE = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.label1 = new System.Windows.Forms.Label();
            this.timerCARGA = new System.Windows.Forms.Timer(this.components);
            this.timeSELECCIONA = new System.Windows.Forms.Timer(this.components);
            this.labelESPERA = new System.Windows.Forms.Label();
            this.panelOportunidades.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewSINODALES)).BeginInit();
            this.SuspendLayout();
            // 
            // buttonCarr1
            // 
            this.buttonCarr1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonCarr1.Location = new System.Drawing.Point(12, 40);
            this.buttonCarr1.Name = "buttonCarr1";
            this.buttonCarr1.Size = new System.Drawing.Size(105, 25);
            this.buttonCarr1.TabIndex = 0;
            this.buttonCarr1.TabStop = false;
            this.buttonCarr1.Text = "Carr";
            this.buttonCarr1.UseVisualStyleBackColor = true;
            this.buttonCarr1.Visible = false;
            this.buttonCarr1.Click += new System.EventHandler(this.buttonCarr1_Click);
            this.buttonCarr1.Enter += new System.EventHandler(this.buttonCarr1_Enter);
            // 
            // buttonCarr2
            // 
            this.buttonCarr2.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonCarr2.Location = new System.Drawing.Point(123, 40);
            this.buttonCarr2.Name = "buttonCarr2";
            this.buttonCarr2.Size = new System.Drawing.Size(105, 25);
            this.buttonCarr2.TabIndex = 1;
            this.buttonCarr2.TabStop = false;
            this.buttonCarr2.Text = "Carr";
            this.buttonCarr2.UseVisualStyleBackColor = true;
            this.buttonCarr2.Visible = false;
            this.buttonCarr2.Click += new System.EventHandler(this.buttonCarr2_Click);
            this.buttonCarr2.Enter += new System.EventHandler(this.buttonCarr2_Enter);
            // 
            // buttonCarr3
            // 
            this.buttonCarr3.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonCarr3.Location = new System.Drawing.Point(234, 40);
            this.buttonCarr3.Name = "buttonCarr3";
            this.buttonCarr3.Size = new System.Drawing.Size(105, 25);
            this.buttonCarr3.TabIndex = 2;
            this.buttonCarr3.TabStop = false;
            this.buttonCarr3.Text = "Carr";
            this.buttonCarr3.UseVisualStyleBackColor = true;
            this.buttonCarr3.Visible = false;
            this.buttonCarr3.Click += new System.EventHandler(this.buttonCarr3_Click);
            this.buttonCarr3.Enter += new System.EventHandler(this.buttonCarr3_Enter);
            // 
            // buttonCarr4
            // 
            this.buttonCarr4.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonCarr4.Location = new System.Drawing.Point(345, 40);
            this.buttonCarr4.Name = "buttonCarr4";
            this.buttonCarr4.Size = new System.Drawing.Size(105, 25);
            this.buttonCarr4.TabIndex = 3;
            this.buttonCarr4.TabStop = false;
            this.buttonCarr4.Text = "Carr";
            this.buttonCarr4.UseVisualStyleBackColor = true;
            this.buttonCarr4.Visible = false;
            this.buttonCarr4.Click += new System.EventHandler(this.buttonCarr4_Click);
            this.buttonCarr4.Enter += new System.EventHandler(this.buttonCarr4_Enter);
            // 
            // buttonOp1
            // 
            this.buttonOp1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonOp1.Location = new System.Drawing.Point(40, 1);
            this.buttonOp1.Name = "buttonOp1";
            this.buttonOp1.Size = new System.Drawing.Size(35, 25);
            this.buttonOp1.TabIndex = 4;
            this.buttonOp1.TabStop = false;
            this.buttonOp1.Text = "1";
            this.buttonOp1.UseVisualStyleBackColor = true;
            this.buttonOp1.Visible = false;
            this.buttonOp1.Click += new System.EventHandler(this.buttonOp1_Click);
            this.buttonOp1.Enter += new System.EventHandler(this.buttonOp1_Enter);
            // 
            // buttonOp2
            // 
            this.buttonOp2.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonOp2.Location = new System.Drawing.Point(76, 1);
            this.buttonOp2.Name = "buttonOp2";
            this.buttonOp2.Size = new System.Drawing.Size(35, 25);
            this.buttonOp2.TabIndex = 5;
            this.buttonOp2.TabStop = false;
            this.buttonOp2.Text = "2";
            this.buttonOp2.UseVisualStyleBackColor = true;
            this.buttonOp2.Visible = false;
            this.buttonOp2.Click += new System.EventHandler(this.buttonOp2_Click);
            this.buttonOp2.Enter += new System.EventHandler(this.buttonOp2_Enter);
            // 
            // buttonOp3
            // 
            this.buttonOp3.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonOp3.Location = new System.Drawing.Point(112, 1);
            this.buttonOp3.Name = "buttonOp3";
            this.buttonOp3.Size = new System.Drawing.Size(35, 25);
            this.buttonOp3.TabIndex = 6;
            this.buttonOp3.TabStop = false;
            this.buttonOp3.Text = "3";
            this.buttonOp3.UseVisualStyleBackColor = true;
            this.buttonOp3.Visible = false;
            this.buttonOp3.Click += new System.EventHandler(this.buttonOp3_Click);
            this.buttonOp3.Enter += new System.EventHandler(this.buttonOp3_Enter);
            // 
            // buttonOp4
            // 
            this.buttonOp4.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonOp4.Location = new System.Drawing.Point(148, 1);
            this.buttonOp4.Name = "buttonOp4";
            this.buttonOp4.Size = new System.Drawing.Size(35, 25);
            this.buttonOp4.TabIndex = 7;
            this.buttonOp4.TabStop = false;
            this.buttonOp4.Text = "4";
            this.buttonOp4.UseVisualStyleBackColor = true;
            this.buttonOp4.Visible = false;
            this.buttonOp4.Click += new System.EventHandler(this.buttonOp4_Click);
            this.buttonOp4.Enter += new System.EventHandler(this.buttonOp4_Enter);
            // 
            // buttonOp5
            // 
            this.buttonOp5.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonOp5.Location = new System.Drawing.Point(184, 1);
            this.buttonOp5.Name = "buttonOp5";
            this.buttonOp5.Size = new System.Drawing.Size(35, 25);
            this.buttonOp5.TabIndex = 8;
            this.buttonOp5.TabStop = false;
            this.buttonOp5.Text = "5";
            this.buttonOp5.UseVisualStyleBackColor = true;
            this.buttonOp5.Visible = false;
            this.buttonOp5.Click += new System.EventHandler(this.buttonOp5_Click);
            this.buttonOp5.Enter += new System.EventHandler(this.buttonOp5_Enter);
            // 
            // panelOportunidades
            // 
            this.panelOportunidades.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(224)))), ((int)(((byte)(235)))));
            this.panelOportunidades.Controls.Add(this.buttonOp5);
            this.panelOportunidades.Controls.Add(this.buttonOp1);
            this.panelOportunidades.Controls.Add(this.buttonOp4);
            this.panelOportunidades.Controls.Add(this.buttonOp2);
            this.panelOportunidades.Controls.Add(this.buttonOp3);
            this.panelOportunidades.Controls.Add(this.label2);
            this.panelOportunidades.Location = new System.Drawing.Point(12, 69);
            this.panelOportunidades.Name = "panelOportunidades";
            this.panelOportunidades.Size = new System.Drawing.Size(232, 28);
            this.panelOportunidades.TabIndex = 9;
            this.panelOportunidades.Visible = false;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Arial", 9.25F);
            this.label2.Location = new System.Drawing.Point(-1, 6);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(44, 16);
            this.label2.TabIndex = 9;
            this.label2.Text = "Oport.";
            // 
            // labelTitulo
            // 
            this.labelTitulo.AutoSize = true;
            this.labelTitulo.Font = new System.Drawing.Font("Arial", 18F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelTitulo.Location = new System.Drawing.Point(191, 7);
            this.labelTitulo.Name = "labelTitulo";
            this.labelTitulo.Size = new System.Drawing.Size(414, 29);
            this.labelTitulo.TabIndex = 10;
            this.labelTitulo.Text = "INFORMACIÓN DE LA TITULACIÓN";
            // 
            // label32
            // 
            this.label32.AutoSize = true;
            this.label32.Location = new System.Drawing.Point(25, 315);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(120, 17);
            this.label32.TabIndex = 94;
            this.label32.Text = "Tipo de Titulación";
            // 
            // textBoxTipoTitulacion
            // 
            this.textBoxTipoTitulacion.BackColor = System.Drawing.Color.White;
            this.textBoxTipoTitulacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.textBoxTipoTitulacion.ForeColor = System.Drawing.Color.Black;
            this.textBoxTipoTitulacion.Location = new System.Drawing.Point(149, 312);
            this.textBoxTipoTitulacion.MaxLength = 14;
            this.textBoxTipoTitulacion.Name = "textBoxTipoTitulacion";
            this.textBoxTipoTitulacion.ReadOnly = true;
            this.textBoxTipoTitulacion.Size = new System.Drawing.Size(456, 25);
            this.textBoxTipoTitulacion.TabIndex = 93;
            this.textBoxTipoTitulacion.TabStop = false;
            // 
            // label25
            // 
            this.label25.AutoSize = true;
            this.label25.Location = new System.Drawing.Point(15, 105);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(58, 17);
            this.label25.TabIndex = 92;
            this.label25.Text = "Carrera";
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(298, 266);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(116, 17);
            this.label10.TabIndex = 91;
            this.label10.Text = "Número de Libro";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(34, 266);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(112, 17);
            this.label9.TabIndex = 90;
            this.label9.Text = "Número de Acta";
            // 
            // textBoxCARRERA
            // 
            this.textBoxCARRERA.BackColor = System.Drawing.Color.White;
            this.textBoxCARRERA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.textBoxCARRERA.ForeColor = System.Drawing.Color.Black;
            this.textBoxCARRERA.Location = new System.Drawing.Point(76, 102);
            this.textBoxCARRERA.Multiline = true;
            this.textBoxCARRERA.Name = "textBoxCARRERA";
            this.textBoxCARRERA.ReadOnly = true;
            this.textBoxCARRERA.Size = new System.Drawing.Size(603, 42);
            this.textBoxCARRERA.TabIndex = 82;
            this.textBoxCARRERA.TabStop = false;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(15, 217);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(130, 17);
            this.label5.TabIndex = 89;
            this.label5.Text = "Fecha del Examen";
            // 
            // textBoxNUMERO_OPORTUNIDAD
            // 
            this.textBoxNUMERO_OPORTUNIDAD.BackColor = System.Drawing.Color.White;
            this.textBoxNUMERO_OPORTUNIDAD.ForeColor = System.Drawing.Color.Black;
            this.textBoxNUMERO_OPORTUNIDAD.Location = new System.Drawing.Point(184, 165);
            this.textBoxNUMERO_OPORTUNIDAD.Name = "textBoxNUMERO_OPORTUNIDAD";
            this.textBoxNUMERO_OPORTUNIDAD.ReadOnly = true;
            this.textBoxNUMERO_OPORTUNIDAD.Size = new System.Drawing.Size(130, 25);
            this.textBoxNUMERO_OPORTUNIDAD.TabIndex = 83;
            this.textBoxNUMERO_OPORTUNIDAD.TabStop = false;
            this.textBoxNUMERO_OPORTUNIDAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(16, 168);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(164, 17);
            this.label8.TabIndex = 84;
            this.label8.Text = "Número de Oportunidad";
            // 
            // textBoxNUMERO_LIBRO
            // 
            this.textBoxNUMERO_LIBRO.BackColor = System.Drawing.Color.White;
            this.textBoxNUMERO_LIBRO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.textBoxNUMERO_LIBRO.ForeColor = System.Drawing.Color.Black;
            this.textBoxNUMERO_LIBRO.Location = new System.Drawing.Point(419, 263);
            this.textBoxNUMERO_LIBRO.MaxLength = 12;
            this.textBoxNUMERO_LIBRO.Name = "textBoxNUMERO_LIBRO";
            this.textBoxNUMERO_LIBRO.ReadOnly = true;
            this.textBoxNUMERO_LIBRO.Size = new System.Drawing.Size(130, 25);
            this.textBoxNUMERO_LIBRO.TabIndex = 88;
            this.textBoxNUMERO_LIBRO.TabStop = false;
            this.textBoxNUMERO_LIBRO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // textBoxNUMERO_ACTA
            // 
            this.textBoxNUMERO_ACTA.BackColor = System.Drawing.Color.White;
            this.textBoxNUMERO_ACTA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.textBoxNUMERO_ACTA.ForeColor = System.Drawing.Color.Black;
            this.textBoxNUMERO_ACTA.Location = new System.Drawing.Point(149, 263);
            this.textBoxNUMERO_ACTA.MaxLength = 12;
            this.textBoxNUMERO_ACTA.Name = "textBoxNUMERO_ACTA";
            this.textBoxNUMERO_ACTA.ReadOnly = true;
            this.textBoxNUMERO_ACTA.Size = new System.Drawing.Size(130, 25);
            this.textBoxNUMERO_ACTA.TabIndex = 87;
            this.textBoxNUMERO_ACTA.TabStop = false;
            this.textBoxNUMERO_ACTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // textBoxFECHA_EXAMEN
            // 
            this.textBoxFECHA_EXAMEN.BackColor = System.Drawing.Color.White;
            this.textBoxFECHA_EXAMEN.ForeColor = System.Drawing.Color.Black;
            this.textBoxFECHA_EXAMEN.Location = new System.Drawing.Point(149, 214);
            this.textBoxFECHA_EXAMEN.Name = "textBoxFECHA_EXAMEN";
            this.textBoxFECHA_EXAMEN.ReadOnly = true;
            this.textBoxFECHA_EXAMEN.Size = new System.Drawing.Size(216, 25);
            this.textBoxFECHA_EXAMEN.TabIndex = 85;
            this.textBoxFECHA_EXAMEN.TabStop = false;
            this.textBoxFECHA_EXAMEN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // dataGridViewSINODALES
            // 
            this.dataGridViewSINODALES.AllowUserToAddRows = false;
            this.dataGridViewSINODALES.AllowUserToDeleteRows = false;
            this.dataGridViewSINODALES.AllowUserToResizeColumns = false;
            this.dataGridViewSINODALES.AllowUserToResizeRows = false;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(205)))), ((int)(((byte)(218)))), ((int)(((byte)(235)))));
            this.dataGridViewSINODALES.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.dataGridViewSINODALES.BackgroundColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridViewSINODALES.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2;
            this.dataGridViewSINODALES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridViewSINODALES.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.RPE,
            this.NOMBRE});
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black;
            dataGridViewCellStyle3.Padding = new System.Windows.Forms.Padding(5, 0, 0, 0);
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.SteelBlue;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.dataGridViewSINODALES.DefaultCellStyle = dataGridViewCellStyle3;
            this.dataGridViewSINODALES.Location = new System.Drawing.Point(28, 391);
            this.dataGridViewSINODALES.MultiSelect = false;
            this.dataGridViewSINODALES.Name = "dataGridViewSINODALES";
            this.dataGridViewSINODALES.ReadOnly = true;
            this.dataGridViewSINODALES.RowHeadersVisible = false;
            this.dataGridViewSINODALES.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridViewSINODALES.ShowCellErrors = false;
            this.dataGridViewSINODALES.ShowCellToolTips = false;
            this.dataGridViewSINODALES.ShowEditingIcon = false;
            this.dataGridViewSINODALES.ShowRowErrors = false;
            this.dataGridViewSINODALES.Size = new System.Drawing.Size(725, 150);
            this.dataGridViewSINODALES.TabIndex = 95;
            this.dataGridViewSINODALES.TabStop = false;
            // 
            // RPE
            // 
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Arial", 9F);
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.RPE.DefaultCellStyle = dataGridViewCellStyle4;
            this.RPE.HeaderText = "RPE";
            this.RPE.Name = "RPE";
            this.RPE.ReadOnly = true;
            // 
            // NOMBRE
            // 
            dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle5.Font = new System.Drawing.Font("Arial", 9F);
            dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.NOMBRE.DefaultCellStyle = dataGridViewCellStyle5;
            this.NOMBRE.HeaderText = "NOMBRE DEL PROFESOR";
            this.NOMBRE.Name = "NOMBRE";
            this.NOMBRE.ReadOnly = true;
            this.NOMBRE.Width = 600;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(31, 367);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(120, 17);
            this.label1.TabIndex = 96;
            this.label1.Text = "S I N O D A L E S";
            // 
            // timerCARGA
            // 
            this.timerCARGA.Interval = 15;
            this.timerCARGA.Tick += new System.EventHandler(this.timerCARGA_Tick);
            // 
            // timeSELECCIONA
            // 
            this.timeSELECCIONA.Interval = 15;
            this.timeSELECCIONA.Tick += new System.EventHandler(this.timeSELECCIONA_Tick);
            // 
            // labelESPERA
            // 
            this.labelESPERA.AutoSize = true;
            this.labelESPERA.Location = new System.Drawing.Point(231, 145);
            this.labelESPERA.Name = "labelESPERA";
            this.labelESPERA.Size = new System.Drawing.Size(271, 17);
            this.labelESPERA.TabIndex = 97;
            this.labelESPERA.Text = "ESPERA UN MOMENTO POR FAVOR...";
            // 
            // FormMuestraInforTitulacion
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 17F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(224)))), ((int)(((byte)(235)))));
            this.ClientSize = new System.Drawing.Size(786, 572);
            this.Controls.Add(this.labelESPERA);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.dataGridViewSINODALES);
            this.Controls.Add(this.label32);
            this.Controls.Add(this.textBoxTipoTitulacion);
            this.Controls.Add(this.label25);
            this.Controls.Add(this.label10);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.textBoxCARRERA);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.textBoxNUMERO_OPORTUNIDAD);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.textBoxNUMERO_LIBRO);
            this.Controls.Add(this.textBoxNUMERO_ACTA);
            this.Controls.Add(this.textBoxFECHA_EXAMEN);
            this.Controls.Add(this.labelTitulo);
            this.Controls.Add(this.panelOportunidades);
            this.Controls.Add(this.buttonCarr4);
            this.Controls.Add(this.buttonCarr3);
            this.Controls.Add(this.buttonCarr2);
            this.Controls.Add(this.buttonCarr1);
            this.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ForeColor = System.Drawing.Color.Black;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormMuestraInforTitulacion";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(this.FormMuestraInforTitulacion_Load);
            this.panelOportunidades.ResumeLayout(false);
            this.panelOportunidades.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewSINODALES)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button buttonCarr1;
        private System.Windows.Forms.Button buttonCarr2;
        private System.Windows.Forms.Button buttonCarr3;
        private System.Windows.Forms.Button buttonCarr4;
        private System.Windows.Forms.Button buttonOp1;
        private System.Windows.Forms.Button buttonOp2;
        private System.Windows.Forms.Button buttonOp3;
        private System.Windows.Forms.Button buttonOp4;
        private System.Windows.Forms.Button buttonOp5;
        private System.Windows.Forms.Panel panelOportunidades;
        private System.Windows.Forms.Label labelTitulo;
        private System.Windows.Forms.Label label32;
        private System.Windows.Forms.TextBox textBoxTipoTitulacion;
        private System.Windows.Forms.Label label25;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.TextBox textBoxCARRERA;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox textBoxNUMERO_OPORTUNIDAD;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.TextBox textBoxNUMERO_LIBRO;
        private System.Windows.Forms.TextBox textBoxNUMERO_ACTA;
        private System.Windows.Forms.TextBox textBoxFECHA_EXAMEN;
        private System.Windows.Forms.DataGridView dataGridViewSINODALES;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.DataGridViewTextBoxColumn RPE;
        private System.Windows.Forms.DataGridViewTextBoxColumn NOMBRE;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Timer timerCARGA;
        private System.Windows.Forms.Timer timeSELECCIONA;
        private System.Windows.Forms.Label labelESPERA;

    }
}
