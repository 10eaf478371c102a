/*
 * Shows a modal message dialog with either one titled message or two titled messages stacked, and
 * reports whether the user continued or cancelled. The constructor picks the layout by collapsing
 * one panel of SplitContainer1, and records which layout it chose in obj_tipo. Resultado_Msg1
 * blocks in ShowDialog until a button click or Escape stores a choice in obj_sel and closes the
 * form, then returns that choice as a short.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Mensajes
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class FMsg1 : Form
    {
        /// <summary>
        /// Resultado_Msg1 returns these numeric values, so callers compare against 1, 0 or -1.
        /// </summary>
        public enum SELECCION : int
        {
            ACEPTO = 1,
            CANCELO = 0,
            NADA = -1
        }

        public enum TIPO_MSGS : int
        {
            UNO = 1,
            DOS = 2
        }


        private SELECCION obj_sel;
        private TIPO_MSGS obj_tipo;

        private IContainer components;
        internal Button b_continuar;
        internal Button b_cancelar;
        internal Label lb_tit;
        internal TextBox tb_msg;
        internal SplitContainer SplitContainer1;
        internal TextBox tb_msg1;
        internal TextBox tb_msg2;
        internal Label lb_tit1;
        internal Label lb_tit2;
        internal Panel Panel2;

        /// <summary>
        /// Fills the two-message layout with sample text; obj_sel keeps its default of 0, which is
        /// CANCELO.
        /// </summary>
        public FMsg1()
        {
            Load += FMsg1_Load;
            InitializeComponent();
            // Panel1 holds the single-message controls lb_tit and tb_msg, and Panel2 holds the
            // two-message controls.
            SplitContainer1.Panel1Collapsed = true;
            SplitContainer1.Panel2Collapsed = false;
            obj_tipo = TIPO_MSGS.DOS;
            lb_tit1.Text = "A";
            lb_tit2.Text = "DSFSDFSDFSDFSDFSDFSDF";
            tb_msg1.Text = "B";
            tb_msg2.Text = "asasdaadfdsf sdfsdf df sdfsdfsdf";
            BackColor = Color.Cyan;
        }

        public FMsg1(Color colorr, string tit1, string msg1, string tit2, string msg2)
        {
            Load += FMsg1_Load;
            InitializeComponent();
            BackColor = colorr;
            // Two messages are shown only when the titles differ, case-sensitively, and tit2 is
            // non-empty. For example, tit1 "A" and tit2 "A" take the else branch, and msg2 is
            // dropped.
            if (Operators.CompareString(tit1, tit2, false) != 0 && tit2.Length > 0)
            {
                SplitContainer1.Panel1Collapsed = true;
                SplitContainer1.Panel2Collapsed = false;
                obj_tipo = TIPO_MSGS.DOS;
                lb_tit1.Text = tit1;
                lb_tit2.Text = tit2;
                tb_msg1.Text = msg1;
                tb_msg2.Text = msg2;
            }
            else
            {
                SplitContainer1.Panel1Collapsed = false;
                SplitContainer1.Panel2Collapsed = true;
                obj_tipo = TIPO_MSGS.UNO;
                lb_tit.Text = tit1;
                tb_msg.Text = msg1;
            }
            // Starts as cancel, so the result stays 0 unless Continuar is clicked.
            obj_sel = SELECCION.CANCELO;
        }

        public short Resultado_Msg1()
        {
            ShowDialog();
            // The checked cast cannot overflow, since the enum values 1, 0 and -1 all fit in a
            // short.
            return checked((short)((int)obj_sel));
        }

        private void b_cancelar_Click(object sender, EventArgs e)
        {
            obj_sel = SELECCION.CANCELO;
            Close();
        }

        private void b_continuar_Click(object sender, EventArgs e)
        {
            obj_sel = SELECCION.ACEPTO;
            Close();
        }

        /// <summary>
        /// The MouseMove and MouseLeave pairs invert each button's colors while hovered, and
        /// restore the designer colors on leave.
        /// </summary>
        private void b_continuar_MouseMove(object sender, MouseEventArgs e)
        {
            ((Button)sender).BackColor = Color.Blue;
            ((Button)sender).ForeColor = Color.White;
        }

        private void b_continuar_MouseLeave(object sender, EventArgs e)
        {
            ((Button)sender).BackColor = Color.White;
            ((Button)sender).ForeColor = Color.Blue;
        }

        private void b_cancelar_MouseLeave(object sender, EventArgs e)
        {
            ((Button)sender).BackColor = Color.White;
            ((Button)sender).ForeColor = Color.Red;
        }

        private void b_cancelar_MouseMove(object sender, MouseEventArgs e)
        {
            ((Button)sender).BackColor = Color.Red;
            ((Button)sender).ForeColor = Color.White;
        }

        /// <summary>
        /// Escape acts like Cancelar. Returning true marks every command key as handled, so none
        /// reaches base processing.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (keyData == Keys.Escape)
            {
                obj_sel = SELECCION.CANCELO;
                Close();
            }
            return true;
        }

        private void FMsg1_Load(object sender, EventArgs e)
        {

        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block lets base disposal run even if disposing the components throws.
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

        /// <summary>
        /// Creates and lays out all child controls. The constructors call it before touching any
        /// control field, because those fields are null until it runs.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.b_continuar = new Button();
            this.b_cancelar = new Button();
            this.lb_tit = new Label();
            this.tb_msg = new TextBox();
            this.SplitContainer1 = new SplitContainer();
            this.tb_msg1 = new TextBox();
            this.tb_msg2 = new TextBox();
            this.lb_tit2 = new Label();
            this.lb_tit1 = new Label();
            this.Panel2 = new Panel();
            this.SplitContainer1.Panel1.SuspendLayout();
            this.SplitContainer1.Panel2.SuspendLayout();
            this.SplitContainer1.SuspendLayout();
            this.Panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // b_continuar
            // 
            this.b_continuar.BackColor = Color.White;
            this.b_continuar.FlatAppearance.BorderColor = Color.White;
            this.b_continuar.ForeColor = Color.Blue;
            this.b_continuar.Location = new Point(198, 154);
            this.b_continuar.Name = "b_continuar";
            this.b_continuar.Size = new Size(64, 24);
            this.b_continuar.TabIndex = 0;
            this.b_continuar.Text = "Continuar";
            this.b_continuar.UseVisualStyleBackColor = false;
            this.b_continuar.Click += new EventHandler(this.b_continuar_Click);
            this.b_continuar.MouseMove += new MouseEventHandler(this.b_continuar_MouseMove);
            this.b_continuar.MouseLeave += new EventHandler(this.b_continuar_MouseLeave);
            // 
            // b_cancelar
            // 
            this.b_cancelar.BackColor = Color.White;
            this.b_cancelar.ForeColor = Color.Red;
            this.b_cancelar.Location = new Point(277, 154);
            this.b_cancelar.Name = "b_cancelar";
            this.b_cancelar.Size = new Size(64, 24);
            this.b_cancelar.TabIndex = 0;
            this.b_cancelar.Text = "Cancelar";
            this.b_cancelar.UseVisualStyleBackColor = false;
            this.b_cancelar.Click += new EventHandler(this.b_cancelar_Click);
            this.b_cancelar.MouseLeave += new EventHandler(this.b_cancelar_MouseLeave);
            this.b_cancelar.MouseMove += new MouseEventHandler(this.b_cancelar_MouseMove);
            // 
            // lb_tit
            // 
            this.lb_tit.AutoSize = true;
            this.lb_tit.BackColor = Color.White;
            this.lb_tit.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lb_tit.ForeColor = Color.Black;
            this.lb_tit.Location = new Point(8, 1);
            this.lb_tit.Name = "lb_tit";
            this.lb_tit.Size = new Size(10, 14);
            this.lb_tit.TabIndex = 2;
            this.lb_tit.Text = ".";
            // 
            // tb_msg
            // 
            this.tb_msg.AcceptsReturn = true;
            this.tb_msg.BackColor = Color.White;
            this.tb_msg.BorderStyle = BorderStyle.None;
            this.tb_msg.Font = new Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.tb_msg.ForeColor = Color.Black;
            this.tb_msg.Location = new Point(10, 34);
            this.tb_msg.Multiline = true;
            this.tb_msg.Name = "tb_msg";
            this.tb_msg.Size = new Size(317, 99);
            this.tb_msg.TabIndex = 3;
            this.tb_msg.Text = ".";
            // 
            // SplitContainer1
            // 
            this.SplitContainer1.BackColor = Color.WhiteSmoke;
            this.SplitContainer1.ForeColor = Color.Black;
            this.SplitContainer1.Location = new Point(12, 9);
            this.SplitContainer1.Name = "SplitContainer1";
            // 
            // SplitContainer1.Panel1
            // 
            this.SplitContainer1.Panel1.BackColor = Color.White;
            this.SplitContainer1.Panel1.Controls.Add(this.tb_msg);
            this.SplitContainer1.Panel1.Controls.Add(this.lb_tit);
            this.SplitContainer1.Panel1MinSize = 1;
            // 
            // SplitContainer1.Panel2
            // 
            this.SplitContainer1.Panel2.BackColor = Color.White;
            this.SplitContainer1.Panel2.Controls.Add(this.tb_msg1);
            this.SplitContainer1.Panel2.Controls.Add(this.tb_msg2);
            this.SplitContainer1.Panel2.Controls.Add(this.lb_tit2);
            this.SplitContainer1.Panel2.Controls.Add(this.lb_tit1);
            this.SplitContainer1.Panel2MinSize = 1;
            this.SplitContainer1.Size = new Size(338, 146);
            this.SplitContainer1.SplitterDistance = 333;
            this.SplitContainer1.TabIndex = 4;
            // 
            // tb_msg1
            // 
            this.tb_msg1.BackColor = Color.White;
            this.tb_msg1.BorderStyle = BorderStyle.None;
            this.tb_msg1.ForeColor = Color.Black;
            this.tb_msg1.Location = new Point(7, 26);
            this.tb_msg1.Multiline = true;
            this.tb_msg1.Name = "tb_msg1";
            this.tb_msg1.ReadOnly = true;
            this.tb_msg1.Size = new Size(317, 42);
            this.tb_msg1.TabIndex = 1;
            this.tb_msg1.Text = ".";
            // 
            // tb_msg2
            // 
            this.tb_msg2.BackColor = Color.White;
            this.tb_msg2.BorderStyle = BorderStyle.None;
            this.tb_msg2.ForeColor = Color.Black;
            this.tb_msg2.Location = new Point(9, 94);
            this.tb_msg2.Multiline = true;
            this.tb_msg2.Name = "tb_msg2";
            this.tb_msg2.ReadOnly = true;
            this.tb_msg2.Size = new Size(317, 42);
            this.tb_msg2.TabIndex = 1;
            this.tb_msg2.Text = ".";
            // 
            // lb_tit2
            // 
            this.lb_tit2.AutoSize = true;
            this.lb_tit2.Font = new Font("Arial", 8F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lb_tit2.Location = new Point(-2, 76);
            this.lb_tit2.Name = "lb_tit2";
            this.lb_tit2.Size = new Size(10, 14);
            this.lb_tit2.TabIndex = 0;
            this.lb_tit2.Text = ".";
            // 
            // lb_tit1
            // 
            this.lb_tit1.AutoSize = true;
            this.lb_tit1.Font = new Font("Arial", 8F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lb_tit1.Location = new Point(-2, 6);
            this.lb_tit1.Name = "lb_tit1";
            this.lb_tit1.Size = new Size(10, 14);
            this.lb_tit1.TabIndex = 0;
            this.lb_tit1.Text = ".";
            // 
            // Panel2
            // 
            this.Panel2.BackColor = Color.White;
            this.Panel2.Controls.Add(this.b_continuar);
            this.Panel2.Controls.Add(this.b_cancelar);
            this.Panel2.Location = new Point(3, 3);
            this.Panel2.Name = "Panel2";
            this.Panel2.Size = new Size(352, 185);
            this.Panel2.TabIndex = 5;
            // 
            // FMsg1
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.Cyan;
            this.ClientSize = new Size(358, 191);
            this.ControlBox = false;
            this.Controls.Add(this.SplitContainer1);
            this.Controls.Add(this.Panel2);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Name = "FMsg1";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.Text = "Mensaje";
            this.TopMost = true;
            this.SplitContainer1.Panel1.ResumeLayout(false);
            this.SplitContainer1.Panel1.PerformLayout();
            this.SplitContainer1.Panel2.ResumeLayout(false);
            this.SplitContainer1.Panel2.PerformLayout();
            this.SplitContainer1.ResumeLayout(false);
            this.Panel2.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
