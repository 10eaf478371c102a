namespace ConversacionProfesores
{
    partial class FormConversacionProfesores
    {
        private System.Windows.Forms.TextBox textBoxTitulo;
        private System.Windows.Forms.TabControl tabControlConversacion;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.TabPage tabPage2;
        private System.Windows.Forms.Panel panelCubreI;
        private System.Windows.Forms.Panel panelCubreD;
        private System.Windows.Forms.Panel panelCubreF;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.TextBox textBoxMensaje;
        private System.Windows.Forms.Panel panelConversacion;  // Panel sobre el que se mostrará la conversación extraída de ConversaciónProfesores
        private System.Windows.Forms.DataGridView dataGridViewConversacionesPendientes;
        private System.Windows.Forms.PictureBox pictureBoxEspera;
        private System.Windows.Forms.Timer timerCargarConversacionesPendientes;

        private System.Windows.Forms.BindingSource conversacionesPendientesBindingSource;
        private escolarDataSet escolarDataSet;
        private ConversacionProfesores.escolarDataSetTableAdapters.ConversacionesPendientesTableAdapter conversacionesPendientesTableAdapter;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button buttonNuevoMansaje;
        private System.Windows.Forms.Button buttonContinuarConversacion;
        private System.Windows.Forms.TextBox textBoxTitulo2;
        private System.Windows.Forms.TextBox textBoxAutoridad;
        private System.Windows.Forms.TextBox textBoxProfesor;
        private System.Windows.Forms.Button buttonTerminar;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button buttonContinuarDespues;
        private System.Windows.Forms.DataGridViewImageColumn profesorDataGridViewImageColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn rpeDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn nombreDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn últimoMensajeDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn abreviaturaDataGridViewTextBoxColumn;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox textBoxCaracteres;
        private System.Windows.Forms.TextBox textBoxTipo;
        private System.Windows.Forms.ComboBox comboBoxTipo;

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
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            this.textBoxTitulo = new System.Windows.Forms.TextBox();
            this.tabControlConversacion = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.pictureBoxEspera = new System.Windows.Forms.PictureBox();
            this.textBoxTitulo2 = new System.Windows.Forms.TextBox();
            this.buttonNuevoMansaje = new System.Windows.Forms.Button();
            this.buttonContinuarConversacion = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.dataGridViewConversacionesPendientes = new System.Windows.Forms.DataGridView();
            this.profesorDataGridViewImageColumn = new System.Windows.Forms.DataGridViewImageColumn();
            this.rpeDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nombreDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.últimoMensajeDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.abreviaturaDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.conversacionesPendientesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.escolarDataSet = new ConversacionProfesores.escolarDataSet();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.textBoxCaracteres = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonTerminar = new System.Windows.Forms.Button();
            this.buttonContinuarDespues = new System.Windows.Forms.Button();
            this.textBoxAutoridad = new System.Windows.Forms.TextBox();
            this.textBoxProfesor = new System.Windows.Forms.TextBox();
            this.textBoxMensaje = new System.Windows.Forms.TextBox();
            this.panelConversacion = new System.Windows.Forms.Panel();
            this.panelCubreI = new System.Windows.Forms.Panel();
            this.panelCubreD = new System.Windows.Forms.Panel();
            this.panelCubreF = new System.Windows.Forms.Panel();
            this.timerCargarConversacionesPendientes = new System.Windows.Forms.Timer(this.components);
            this.conversacionesPendientesTableAdapter = new ConversacionProfesores.escolarDataSetTableAdapters.ConversacionesPendientesTableAdapter();
            this.textBoxTipo = new System.Windows.Forms.TextBox();
            this.comboBoxTipo = new System.Windows.Forms.ComboBox();
            this.tabControlConversacion.SuspendLayout();
            this.tabPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxEspera)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewConversacionesPendientes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.conversacionesPendientesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).BeginInit();
            this.tabPage2.SuspendLayout();
            this.SuspendLayout();
            // 
            // textBoxTitulo
            // 
            this.textBoxTitulo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.textBoxTitulo.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxTitulo.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxTitulo.Font = new System.Drawing.Font("Arial", 20.25F, System.Drawing.FontStyle.Bold);
            this.textBoxTitulo.ForeColor = System.Drawing.Color.Black;
            this.textBoxTitulo.Location = new System.Drawing.Point(5, 12);
            this.textBoxTitulo.Name = "textBoxTitulo";
            this.textBoxTitulo.ReadOnly = true;
            this.textBoxTitulo.Size = new System.Drawing.Size(848, 32);
            this.textBoxTitulo.TabIndex = 0;
            this.textBoxTitulo.TabStop = false;
            this.textBoxTitulo.Text = "PREGUNTAS DE PROFESORES";
            this.textBoxTitulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textBoxTitulo.Enter += new System.EventHandler(this.textBoxTitulo_Enter);
            // 
            // tabControlConversacion
            // 
            this.tabControlConversacion.Controls.Add(this.tabPage1);
            this.tabControlConversacion.Controls.Add(this.tabPage2);
            this.tabControlConversacion.Location = new System.Drawing.Point(12, 17);
            this.tabControlConversacion.Name = "tabControlConversacion";
            this.tabControlConversacion.SelectedIndex = 0;
            this.tabControlConversacion.Size = new System.Drawing.Size(836, 650);
            this.tabControlConversacion.TabIndex = 1;
            // 
            // tabPage1
            // 
            this.tabPage1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.tabPage1.Controls.Add(this.pictureBoxEspera);
            this.tabPage1.Controls.Add(this.textBoxTipo);
            this.tabPage1.Controls.Add(this.comboBoxTipo);
            this.tabPage1.Controls.Add(this.textBoxTitulo2);
            this.tabPage1.Controls.Add(this.buttonNuevoMansaje);
            this.tabPage1.Controls.Add(this.buttonContinuarConversacion);
            this.tabPage1.Controls.Add(this.label1);
            this.tabPage1.Controls.Add(this.dataGridViewConversacionesPendientes);
            this.tabPage1.Location = new System.Drawing.Point(4, 27);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage1.Size = new System.Drawing.Size(828, 619);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "tabPage1";
            // 
            // pictureBoxEspera
            // 
            this.pictureBoxEspera.BackColor = System.Drawing.Color.White;
            this.pictureBoxEspera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pictureBoxEspera.Image = global::ConversacionProfesores.Properties.Resources.RELOJ;
            this.pictureBoxEspera.Location = new System.Drawing.Point(64, 51);
            this.pictureBoxEspera.Name = "pictureBoxEspera";
            this.pictureBoxEspera.Size = new System.Drawing.Size(700, 540);
            this.pictureBoxEspera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pictureBoxEspera.TabIndex = 2;
            this.pictureBoxEspera.TabStop = false;
            // 
            // textBoxTitulo2
            // 
            this.textBoxTitulo2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.textBoxTitulo2.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxTitulo2.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxTitulo2.Font = new System.Drawing.Font("Arial", 20.25F, System.Drawing.FontStyle.Bold);
            this.textBoxTitulo2.ForeColor = System.Drawing.Color.Black;
            this.textBoxTitulo2.Location = new System.Drawing.Point(3, 2);
            this.textBoxTitulo2.Name = "textBoxTitulo2";
            this.textBoxTitulo2.ReadOnly = true;
            this.textBoxTitulo2.Size = new System.Drawing.Size(819, 32);
            this.textBoxTitulo2.TabIndex = 3;
            this.textBoxTitulo2.TabStop = false;
            this.textBoxTitulo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textBoxTitulo2.Enter += new System.EventHandler(this.textBoxTitulo2_Enter);
            // 
            // buttonNuevoMansaje
            // 
            this.buttonNuevoMansaje.Location = new System.Drawing.Point(476, 546);
            this.buttonNuevoMansaje.Name = "buttonNuevoMansaje";
            this.buttonNuevoMansaje.Size = new System.Drawing.Size(207, 45);
            this.buttonNuevoMansaje.TabIndex = 5;
            this.buttonNuevoMansaje.Text = "Mandar un nuevo mensaje a otro Profesor";
            this.buttonNuevoMansaje.UseVisualStyleBackColor = true;
            this.buttonNuevoMansaje.Click += new System.EventHandler(this.buttonNuevoMansaje_Click);
            this.buttonNuevoMansaje.Enter += new System.EventHandler(this.buttonNuevoMansaje_Enter);
            // 
            // buttonContinuarConversacion
            // 
            this.buttonContinuarConversacion.Location = new System.Drawing.Point(145, 546);
            this.buttonContinuarConversacion.Name = "buttonContinuarConversacion";
            this.buttonContinuarConversacion.Size = new System.Drawing.Size(214, 45);
            this.buttonContinuarConversacion.TabIndex = 4;
            this.buttonContinuarConversacion.Text = "Continuar conversación con el Profesor seleccionado";
            this.buttonContinuarConversacion.UseVisualStyleBackColor = true;
            this.buttonContinuarConversacion.Click += new System.EventHandler(this.buttonContinuarConversacion_Click);
            this.buttonContinuarConversacion.Enter += new System.EventHandler(this.buttonContinuarConversacion_Enter);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(61, 59);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(204, 18);
            this.label1.TabIndex = 3;
            this.label1.Text = "Conversaciones Pendientes";
            // 
            // dataGridViewConversacionesPendientes
            // 
            this.dataGridViewConversacionesPendientes.AllowUserToAddRows = false;
            this.dataGridViewConversacionesPendientes.AllowUserToDeleteRows = false;
            this.dataGridViewConversacionesPendientes.AllowUserToResizeColumns = false;
            this.dataGridViewConversacionesPendientes.AllowUserToResizeRows = false;
            this.dataGridViewConversacionesPendientes.AutoGenerateColumns = false;
            this.dataGridViewConversacionesPendientes.BackgroundColor = System.Drawing.Color.White;
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridViewConversacionesPendientes.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.dataGridViewConversacionesPendientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridViewConversacionesPendientes.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.profesorDataGridViewImageColumn,
            this.rpeDataGridViewTextBoxColumn,
            this.nombreDataGridViewTextBoxColumn,
            this.últimoMensajeDataGridViewTextBoxColumn,
            this.abreviaturaDataGridViewTextBoxColumn});
            this.dataGridViewConversacionesPendientes.DataSource = this.conversacionesPendientesBindingSource;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.White;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.SkyBlue;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.dataGridViewConversacionesPendientes.DefaultCellStyle = dataGridViewCellStyle2;
            this.dataGridViewConversacionesPendientes.Location = new System.Drawing.Point(64, 80);
            this.dataGridViewConversacionesPendientes.MultiSelect = false;
            this.dataGridViewConversacionesPendientes.Name = "dataGridViewConversacionesPendientes";
            this.dataGridViewConversacionesPendientes.ReadOnly = true;
            this.dataGridViewConversacionesPendientes.RowHeadersVisible = false;
            this.dataGridViewConversacionesPendientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridViewConversacionesPendientes.ShowCellErrors = false;
            this.dataGridViewConversacionesPendientes.ShowCellToolTips = false;
            this.dataGridViewConversacionesPendientes.ShowEditingIcon = false;
            this.dataGridViewConversacionesPendientes.ShowRowErrors = false;
            this.dataGridViewConversacionesPendientes.Size = new System.Drawing.Size(700, 453);
            this.dataGridViewConversacionesPendientes.TabIndex = 0;
            this.dataGridViewConversacionesPendientes.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewConversacionesPendientes_CellDoubleClick);
            // 
            // profesorDataGridViewImageColumn
            // 
            this.profesorDataGridViewImageColumn.DataPropertyName = "Profesor";
            this.profesorDataGridViewImageColumn.HeaderText = "Profesor";
            this.profesorDataGridViewImageColumn.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch;
            this.profesorDataGridViewImageColumn.Name = "profesorDataGridViewImageColumn";
            this.profesorDataGridViewImageColumn.ReadOnly = true;
            this.profesorDataGridViewImageColumn.Width = 70;
            // 
            // rpeDataGridViewTextBoxColumn
            // 
            this.rpeDataGridViewTextBoxColumn.DataPropertyName = "Rpe";
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            this.rpeDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle3;
            this.rpeDataGridViewTextBoxColumn.HeaderText = "Rpe";
            this.rpeDataGridViewTextBoxColumn.Name = "rpeDataGridViewTextBoxColumn";
            this.rpeDataGridViewTextBoxColumn.ReadOnly = true;
            // 
            // nombreDataGridViewTextBoxColumn
            // 
            this.nombreDataGridViewTextBoxColumn.DataPropertyName = "Nombre";
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.Padding = new System.Windows.Forms.Padding(10, 0, 0, 0);
            this.nombreDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle4;
            this.nombreDataGridViewTextBoxColumn.HeaderText = "Nombre";
            this.nombreDataGridViewTextBoxColumn.Name = "nombreDataGridViewTextBoxColumn";
            this.nombreDataGridViewTextBoxColumn.ReadOnly = true;
            this.nombreDataGridViewTextBoxColumn.Width = 300;
            // 
            // últimoMensajeDataGridViewTextBoxColumn
            // 
            this.últimoMensajeDataGridViewTextBoxColumn.DataPropertyName = "Último Mensaje";
            dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            this.últimoMensajeDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle5;
            this.últimoMensajeDataGridViewTextBoxColumn.HeaderText = "Último Mensaje";
            this.últimoMensajeDataGridViewTextBoxColumn.Name = "últimoMensajeDataGridViewTextBoxColumn";
            this.últimoMensajeDataGridViewTextBoxColumn.ReadOnly = true;
            this.últimoMensajeDataGridViewTextBoxColumn.Width = 200;
            // 
            // abreviaturaDataGridViewTextBoxColumn
            // 
            this.abreviaturaDataGridViewTextBoxColumn.DataPropertyName = "abreviatura";
            this.abreviaturaDataGridViewTextBoxColumn.HeaderText = "abreviatura";
            this.abreviaturaDataGridViewTextBoxColumn.Name = "abreviaturaDataGridViewTextBoxColumn";
            this.abreviaturaDataGridViewTextBoxColumn.ReadOnly = true;
            this.abreviaturaDataGridViewTextBoxColumn.Visible = false;
            // 
            // conversacionesPendientesBindingSource
            // 
            this.conversacionesPendientesBindingSource.DataMember = "ConversacionesPendientes";
            this.conversacionesPendientesBindingSource.DataSource = this.escolarDataSet;
            // 
            // escolarDataSet
            // 
            this.escolarDataSet.DataSetName = "escolarDataSet";
            this.escolarDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // tabPage2
            // 
            this.tabPage2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.tabPage2.Controls.Add(this.textBoxCaracteres);
            this.tabPage2.Controls.Add(this.label3);
            this.tabPage2.Controls.Add(this.label2);
            this.tabPage2.Controls.Add(this.buttonTerminar);
            this.tabPage2.Controls.Add(this.buttonContinuarDespues);
            this.tabPage2.Controls.Add(this.textBoxAutoridad);
            this.tabPage2.Controls.Add(this.textBoxProfesor);
            this.tabPage2.Controls.Add(this.textBoxMensaje);
            this.tabPage2.Controls.Add(this.panelConversacion);
            this.tabPage2.Location = new System.Drawing.Point(4, 22);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage2.Size = new System.Drawing.Size(828, 624);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = "tabPage2";
            // 
            // textBoxCaracteres
            // 
            this.textBoxCaracteres.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.textBoxCaracteres.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxCaracteres.Cursor = System.Windows.Forms.Cursors.Default;
            this.textBoxCaracteres.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Italic);
            this.textBoxCaracteres.ForeColor = System.Drawing.Color.Black;
            this.textBoxCaracteres.Location = new System.Drawing.Point(554, 526);
            this.textBoxCaracteres.Name = "textBoxCaracteres";
            this.textBoxCaracteres.ReadOnly = true;
            this.textBoxCaracteres.Size = new System.Drawing.Size(57, 15);
            this.textBoxCaracteres.TabIndex = 12;
            this.textBoxCaracteres.Text = "0";
            this.textBoxCaracteres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textBoxCaracteres.Enter += new System.EventHandler(this.textBoxCaracteres_Enter);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(612, 525);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(151, 16);
            this.label3.TabIndex = 11;
            this.label3.Text = "caracteres (255 máximo)";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(60, 525);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(384, 16);
            this.label2.TabIndex = 9;
            this.label2.Text = "ESCRIBE ABAJO TU MENSAJE Y LO ENVIAS CON <ENTER>";
            // 
            // buttonTerminar
            // 
            this.buttonTerminar.Location = new System.Drawing.Point(463, 585);
            this.buttonTerminar.Name = "buttonTerminar";
            this.buttonTerminar.Size = new System.Drawing.Size(300, 27);
            this.buttonTerminar.TabIndex = 7;
            this.buttonTerminar.TabStop = false;
            this.buttonTerminar.Text = "Dar por terminada esta Conversación";
            this.buttonTerminar.UseVisualStyleBackColor = true;
            this.buttonTerminar.Click += new System.EventHandler(this.buttonTerminar_Click);
            // 
            // buttonContinuarDespues
            // 
            this.buttonContinuarDespues.Location = new System.Drawing.Point(63, 585);
            this.buttonContinuarDespues.Name = "buttonContinuarDespues";
            this.buttonContinuarDespues.Size = new System.Drawing.Size(330, 27);
            this.buttonContinuarDespues.TabIndex = 8;
            this.buttonContinuarDespues.TabStop = false;
            this.buttonContinuarDespues.Text = "Continuar Conversación para otro momento";
            this.buttonContinuarDespues.UseVisualStyleBackColor = true;
            this.buttonContinuarDespues.Click += new System.EventHandler(this.buttonContinuarDespues_Click);
            // 
            // textBoxAutoridad
            // 
            this.textBoxAutoridad.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.textBoxAutoridad.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxAutoridad.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxAutoridad.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.textBoxAutoridad.ForeColor = System.Drawing.Color.Black;
            this.textBoxAutoridad.Location = new System.Drawing.Point(423, 18);
            this.textBoxAutoridad.Name = "textBoxAutoridad";
            this.textBoxAutoridad.ReadOnly = true;
            this.textBoxAutoridad.Size = new System.Drawing.Size(340, 19);
            this.textBoxAutoridad.TabIndex = 5;
            this.textBoxAutoridad.TabStop = false;
            this.textBoxAutoridad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textBoxAutoridad.Enter += new System.EventHandler(this.textBoxAutoridad_Enter);
            // 
            // textBoxProfesor
            // 
            this.textBoxProfesor.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.textBoxProfesor.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxProfesor.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.textBoxProfesor.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.textBoxProfesor.ForeColor = System.Drawing.Color.Black;
            this.textBoxProfesor.Location = new System.Drawing.Point(63, 18);
            this.textBoxProfesor.Name = "textBoxProfesor";
            this.textBoxProfesor.ReadOnly = true;
            this.textBoxProfesor.Size = new System.Drawing.Size(340, 19);
            this.textBoxProfesor.TabIndex = 4;
            this.textBoxProfesor.TabStop = false;
            this.textBoxProfesor.Enter += new System.EventHandler(this.textBoxProfesor_Enter);
            // 
            // textBoxMensaje
            // 
            this.textBoxMensaje.BackColor = System.Drawing.Color.White;
            this.textBoxMensaje.ForeColor = System.Drawing.Color.Black;
            this.textBoxMensaje.Location = new System.Drawing.Point(63, 544);
            this.textBoxMensaje.MaxLength = 255;
            this.textBoxMensaje.Name = "textBoxMensaje";
            this.textBoxMensaje.Size = new System.Drawing.Size(700, 26);
            this.textBoxMensaje.TabIndex = 2;
            this.textBoxMensaje.TabStop = false;
            this.textBoxMensaje.TextChanged += new System.EventHandler(this.textBoxMensaje_TextChanged);
            this.textBoxMensaje.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textBoxMensaje_KeyDown);
            // 
            // panelConversacion
            // 
            this.panelConversacion.AutoScroll = true;
            this.panelConversacion.BackColor = System.Drawing.Color.LightYellow;
            this.panelConversacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panelConversacion.Location = new System.Drawing.Point(63, 39);
            this.panelConversacion.Name = "panelConversacion";
            this.panelConversacion.Size = new System.Drawing.Size(700, 480);
            this.panelConversacion.TabIndex = 1;
            this.panelConversacion.Scroll += new System.Windows.Forms.ScrollEventHandler(this.panelConversacion_Scroll);
            this.panelConversacion.Paint += new System.Windows.Forms.PaintEventHandler(this.panelConversacion_Paint);
            // 
            // panelCubreI
            // 
            this.panelCubreI.Location = new System.Drawing.Point(5, 44);
            this.panelCubreI.Name = "panelCubreI";
            this.panelCubreI.Size = new System.Drawing.Size(14, 625);
            this.panelCubreI.TabIndex = 0;
            // 
            // panelCubreD
            // 
            this.panelCubreD.Location = new System.Drawing.Point(839, 44);
            this.panelCubreD.Name = "panelCubreD";
            this.panelCubreD.Size = new System.Drawing.Size(14, 625);
            this.panelCubreD.TabIndex = 1;
            // 
            // panelCubreF
            // 
            this.panelCubreF.Location = new System.Drawing.Point(5, 660);
            this.panelCubreF.Name = "panelCubreF";
            this.panelCubreF.Size = new System.Drawing.Size(848, 14);
            this.panelCubreF.TabIndex = 2;
            // 
            // timerCargarConversacionesPendientes
            // 
            this.timerCargarConversacionesPendientes.Interval = 13;
            this.timerCargarConversacionesPendientes.Tick += new System.EventHandler(this.timerCargarConversacionesPendientes_Tick);
            // 
            // conversacionesPendientesTableAdapter
            // 
            this.conversacionesPendientesTableAdapter.ClearBeforeFill = true;
            // 
            // textBoxTipo
            // 
            this.textBoxTipo.BackColor = System.Drawing.Color.White;
            this.textBoxTipo.Cursor = System.Windows.Forms.Cursors.Default;
            this.textBoxTipo.ForeColor = System.Drawing.Color.Black;
            this.textBoxTipo.Location = new System.Drawing.Point(504, 51);
            this.textBoxTipo.Name = "textBoxTipo";
            this.textBoxTipo.ReadOnly = true;
            this.textBoxTipo.Size = new System.Drawing.Size(243, 26);
            this.textBoxTipo.TabIndex = 9;
            this.textBoxTipo.TabStop = false;
            this.textBoxTipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textBoxTipo.Enter += new System.EventHandler(this.textBoxTipo_Enter);
            // 
            // comboBoxTipo
            // 
            this.comboBoxTipo.BackColor = System.Drawing.Color.White;
            this.comboBoxTipo.ForeColor = System.Drawing.Color.Black;
            this.comboBoxTipo.FormattingEnabled = true;
            this.comboBoxTipo.Location = new System.Drawing.Point(504, 51);
            this.comboBoxTipo.Name = "comboBoxTipo";
            this.comboBoxTipo.Size = new System.Drawing.Size(260, 26);
            this.comboBoxTipo.TabIndex = 8;
            this.comboBoxTipo.TabStop = false;
            this.comboBoxTipo.SelectedIndexChanged += new System.EventHandler(this.comboBoxTipo_SelectedIndexChanged);
            // 
            // FormConversacionProfesores
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(214)))), ((int)(((byte)(221)))), ((int)(((byte)(231)))));
            this.ClientSize = new System.Drawing.Size(860, 674);
            this.Controls.Add(this.panelCubreF);
            this.Controls.Add(this.panelCubreD);
            this.Controls.Add(this.panelCubreI);
            this.Controls.Add(this.textBoxTitulo);
            this.Controls.Add(this.tabControlConversacion);
            this.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ForeColor = System.Drawing.Color.Black;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.Name = "FormConversacionProfesores";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(this.FormConversacionProfesores_Load);
            this.tabControlConversacion.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.tabPage1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxEspera)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewConversacionesPendientes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.conversacionesPendientesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.escolarDataSet)).EndInit();
            this.tabPage2.ResumeLayout(false);
            this.tabPage2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
