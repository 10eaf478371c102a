using Microsoft.VisualBasic;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SeleccionaExpImp
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FSeleccionaExpImp : System.Windows.Forms.Form
	{
		[System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try {
				if (disposing && components != null) {
					components.Dispose();
				}
			}
            finally {
                base.Dispose(disposing);
            }
        }

        private System.ComponentModel.IContainer components;
		[System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            b_continuar = new System.Windows.Forms.Button();
            GroupBox1 = new System.Windows.Forms.GroupBox();
            rb_paquetes = new System.Windows.Forms.RadioButton();
            rb_normal = new System.Windows.Forms.RadioButton();
            b_cancelar = new System.Windows.Forms.Button();
            GroupBox1.SuspendLayout();
            SuspendLayout();
            //
            //b_continuar
            //
            b_continuar.BackColor = System.Drawing.Color.White;
            b_continuar.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            b_continuar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.5f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
            b_continuar.ForeColor = System.Drawing.Color.Blue;
            b_continuar.Location = new System.Drawing.Point(255, 144);
            b_continuar.Name = "b_continuar";
            b_continuar.Size = new System.Drawing.Size(82, 27);
            b_continuar.TabIndex = 0;
            b_continuar.Text = "Continuar";
            b_continuar.UseVisualStyleBackColor = false;
            //
            //GroupBox1
            //
            GroupBox1.Controls.Add(rb_paquetes);
            GroupBox1.Controls.Add(rb_normal);
            GroupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 10f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
            GroupBox1.ForeColor = System.Drawing.Color.Black;
            GroupBox1.Location = new System.Drawing.Point(47, 25);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new System.Drawing.Size(290, 102);
            GroupBox1.TabIndex = 1;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "Inscripciones DUI";
            //
            //rb_paquetes
            //
            rb_paquetes.AutoSize = true;
            rb_paquetes.ForeColor = System.Drawing.Color.Black;
            rb_paquetes.Location = new System.Drawing.Point(168, 47);
            rb_paquetes.Name = "rb_paquetes";
            rb_paquetes.Size = new System.Drawing.Size(78, 21);
            rb_paquetes.TabIndex = 0;
            rb_paquetes.TabStop = true;
            rb_paquetes.Text = "Importar";
            rb_paquetes.UseVisualStyleBackColor = true;
            //
            //rb_normal
            //
            rb_normal.AutoSize = true;
            rb_normal.ForeColor = System.Drawing.Color.Black;
            rb_normal.Location = new System.Drawing.Point(38, 47);
            rb_normal.Name = "rb_normal";
            rb_normal.Size = new System.Drawing.Size(79, 21);
            rb_normal.TabIndex = 0;
            rb_normal.TabStop = true;
            rb_normal.Text = "Exportar";
            rb_normal.UseVisualStyleBackColor = true;
            //
            //b_cancelar
            //
            b_cancelar.BackColor = System.Drawing.Color.White;
            b_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            b_cancelar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.5f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
            b_cancelar.ForeColor = System.Drawing.Color.Red;
            b_cancelar.Location = new System.Drawing.Point(150, 144);
            b_cancelar.Name = "b_cancelar";
            b_cancelar.Size = new System.Drawing.Size(82, 27);
            b_cancelar.TabIndex = 0;
            b_cancelar.Text = "Cancelar";
            b_cancelar.UseVisualStyleBackColor = false;
            //
            //FSeleccionaExpImp
            //
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.Color.White;
            ClientSize = new System.Drawing.Size(383, 186);
            Controls.Add(GroupBox1);
            Controls.Add(b_cancelar);
            Controls.Add(b_continuar);
            ForeColor = System.Drawing.Color.Black;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FSeleccionaExpImp";
            ShowIcon = false;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "Seleccionar Tipo de Proceso";
            TopMost = true;
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            ResumeLayout(false);

        }

        internal virtual System.Windows.Forms.Button b_continuar
        {
            get { return _b_continuar; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = b_continuar_Click;
                MouseEventHandler eventHandler1 = b_continuar_MouseMove;
                EventHandler eventHandler2 = b_continuar_MouseLeave;

                if (_b_continuar != null)
                {
                    _b_continuar.Click -= eventHandler;
                    _b_continuar.MouseLeave -= eventHandler2;
                    _b_continuar.MouseMove -= eventHandler1;
                }

                _b_continuar = value;
                if (_b_continuar != null)
                {
                    _b_continuar.Click += eventHandler;
                    _b_continuar.MouseLeave += eventHandler2;
                    _b_continuar.MouseMove += eventHandler1;
                }
            }
        }
        private System.Windows.Forms.Button _b_continuar;

		internal virtual System.Windows.Forms.GroupBox GroupBox1
        {
            get { return _GroupBox1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox1 = value;
            }
        }
        private System.Windows.Forms.GroupBox _GroupBox1;

		internal virtual System.Windows.Forms.RadioButton rb_paquetes
        {
            get { return _rb_paquetes; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = rb_paquetes_CheckedChanged;
                if (_rb_paquetes != null)
                {
                    _rb_paquetes.CheckedChanged -= eventHandler;
                }

                _rb_paquetes = value;
                if (_rb_paquetes != null)
                {
                    _rb_paquetes.CheckedChanged += eventHandler;
                }
            }
        }
        private System.Windows.Forms.RadioButton _rb_paquetes;

		internal virtual System.Windows.Forms.RadioButton rb_normal
        {
            get { return _rb_normal; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = rb_normal_CheckedChanged;
                if (_rb_normal != null)
                {
                    _rb_normal.CheckedChanged -= eventHandler;
                }

                _rb_normal = value;
                if (_rb_normal != null)
                {
                    _rb_normal.CheckedChanged += eventHandler;
                }
            }
        }
        private System.Windows.Forms.RadioButton _rb_normal;

		internal virtual System.Windows.Forms.Button b_cancelar
        {
            get { return _b_cancelar; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = b_cancelar_Click;
                MouseEventHandler eventHandler1 = b_cancelar_MouseMove;
                EventHandler eventHandler2 = b_cancelar_MouseLeave;

                if (_b_cancelar != null)
                {
                    _b_cancelar.Click -= eventHandler;
                    _b_cancelar.MouseLeave -= eventHandler2;
                    _b_cancelar.MouseMove -= eventHandler1;
                }

                _b_cancelar = value;
                if (_b_cancelar != null)
                {
                    _b_cancelar.Click += eventHandler;
                    _b_cancelar.MouseLeave += eventHandler2;
                    _b_cancelar.MouseMove += eventHandler1;
                }
            }
        }
        private System.Windows.Forms.Button _b_cancelar;
	}
}
