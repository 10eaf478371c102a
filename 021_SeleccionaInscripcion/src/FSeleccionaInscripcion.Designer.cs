namespace SeleccionaInscripcion
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FSeleccionaInscripcion : System.Windows.Forms.Form
    {
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.b_continuar = new System.Windows.Forms.Button();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.rb_paquetes = new System.Windows.Forms.RadioButton();
            this.rb_normal = new System.Windows.Forms.RadioButton();
            this.b_cancelar = new System.Windows.Forms.Button();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            //
            //b_continuar
            //
            this.b_continuar.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.b_continuar.ForeColor = System.Drawing.Color.Blue;
            this.b_continuar.Location = new System.Drawing.Point(81, 146);
            this.b_continuar.Name = "b_continuar";
            this.b_continuar.Size = new System.Drawing.Size(82, 26);
            this.b_continuar.TabIndex = 0;
            this.b_continuar.Text = "Continuar";
            this.b_continuar.UseVisualStyleBackColor = true;
            //
            //GroupBox1
            //
            this.GroupBox1.Controls.Add(this.rb_paquetes);
            this.GroupBox1.Controls.Add(this.rb_normal);
            this.GroupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 10.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GroupBox1.ForeColor = System.Drawing.Color.Black;
            this.GroupBox1.Location = new System.Drawing.Point(44, 25);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(290, 102);
            this.GroupBox1.TabIndex = 1;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Inscripciones";
            //
            //rb_paquetes
            //
            this.rb_paquetes.AutoSize = true;
            this.rb_paquetes.ForeColor = System.Drawing.Color.Black;
            this.rb_paquetes.Location = new System.Drawing.Point(168, 47);
            this.rb_paquetes.Name = "rb_paquetes";
            this.rb_paquetes.Size = new System.Drawing.Size(86, 21);
            this.rb_paquetes.TabIndex = 0;
            this.rb_paquetes.TabStop = true;
            this.rb_paquetes.Text = "Paquetes";
            this.rb_paquetes.UseVisualStyleBackColor = true;
            //
            //rb_normal
            //
            this.rb_normal.AutoSize = true;
            this.rb_normal.ForeColor = System.Drawing.Color.Black;
            this.rb_normal.Location = new System.Drawing.Point(38, 47);
            this.rb_normal.Name = "rb_normal";
            this.rb_normal.Size = new System.Drawing.Size(71, 21);
            this.rb_normal.TabIndex = 0;
            this.rb_normal.TabStop = true;
            this.rb_normal.Text = "Normal";
            this.rb_normal.UseVisualStyleBackColor = true;
            //
            //b_cancelar
            //
            this.b_cancelar.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.b_cancelar.ForeColor = System.Drawing.Color.Red;
            this.b_cancelar.Location = new System.Drawing.Point(211, 146);
            this.b_cancelar.Name = "b_cancelar";
            this.b_cancelar.Size = new System.Drawing.Size(82, 26);
            this.b_cancelar.TabIndex = 0;
            this.b_cancelar.Text = "Cancelar";
            this.b_cancelar.UseVisualStyleBackColor = true;
            //
            //FSeleccionaInscripcion
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(383, 186);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.b_cancelar);
            this.Controls.Add(this.b_continuar);
            this.ForeColor = System.Drawing.Color.Black;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FSeleccionaInscripcion";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Seleccionar Tipo de Inscripción";
            this.TopMost = true;
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.ResumeLayout(false);
        }
        private System.Windows.Forms.Button _b_continuar;
        internal virtual System.Windows.Forms.Button b_continuar
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _b_continuar; }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = new System.EventHandler(this.b_continuar_Click);
                if (_b_continuar != null)
                {
                    _b_continuar.Click -= value_Click;
                }
                _b_continuar = value;
                if (_b_continuar != null)
                {
                    _b_continuar.Click += value_Click;
                }
            }
        }
        private System.Windows.Forms.GroupBox _GroupBox1;

        internal virtual System.Windows.Forms.GroupBox GroupBox1
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _GroupBox1; }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox1 = value; }
        }
        private System.Windows.Forms.RadioButton _rb_paquetes;
        internal virtual System.Windows.Forms.RadioButton rb_paquetes
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _rb_paquetes; }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_CheckedChanged = new System.EventHandler(this.rb_paquetes_CheckedChanged);
                if (_rb_paquetes != null)
                {
                    _rb_paquetes.CheckedChanged -= value_CheckedChanged;
                }
                _rb_paquetes = value;
                if (_rb_paquetes != null)
                {
                    _rb_paquetes.CheckedChanged += value_CheckedChanged;
                }
            }
        }
        private System.Windows.Forms.RadioButton _rb_normal;

        internal virtual System.Windows.Forms.RadioButton rb_normal
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _rb_normal; }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_CheckedChanged = new System.EventHandler(this.rb_normal_CheckedChanged);
                if (_rb_normal != null)
                {
                    _rb_normal.CheckedChanged -= value_CheckedChanged;
                }
                _rb_normal = value;
                if (_rb_normal != null)
                {
                    _rb_normal.CheckedChanged += value_CheckedChanged;
                }
            }
        }
        private System.Windows.Forms.Button _b_cancelar;

        internal virtual System.Windows.Forms.Button b_cancelar
        {
            [System.Diagnostics.DebuggerNonUserCode()]
            get { return _b_cancelar; }
            [System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = new System.EventHandler(this.b_cancelar_Click);
                if (_b_cancelar != null)
                {
                    _b_cancelar.Click -= value_Click;
                }
                _b_cancelar = value;
                if (_b_cancelar != null)
                {
                    _b_cancelar.Click += value_Click;
                }
            }
        }
    }
}
