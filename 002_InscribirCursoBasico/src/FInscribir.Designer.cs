using System.Diagnostics;

using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace Inscribir_Curso_Basico
{
    [DesignerGenerated()]
    public partial class FInscribir : Form
    {
        [DebuggerNonUserCode()]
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

        private System.ComponentModel.IContainer components;

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.b_inscribir = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // b_inscribir
            // 
            this.b_inscribir.Location = new System.Drawing.Point(123, 61);
            this.b_inscribir.Name = "b_inscribir";
            this.b_inscribir.Size = new System.Drawing.Size(75, 23);
            this.b_inscribir.TabIndex = 0;
            this.b_inscribir.Text = "Inscribir";
            this.b_inscribir.UseVisualStyleBackColor = true;
            this.b_inscribir.Click += new System.EventHandler(this.b_inscribir_Click);
            // 
            // FInscribir
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(322, 143);
            this.Controls.Add(this.b_inscribir);
            this.Name = "FInscribir";
            this.Text = "Form1";
            this.ResumeLayout(false);
        }

        internal virtual Button b_inscribir { get; set; }
    }
}
