using System.Drawing;
using System.Windows.Forms;

namespace CompactaHorario
{
	public partial class FormCompactaHorario : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components = null;
		
		public FormCompactaHorario()
		{
			InitializeComponent();
		}
		
		/// <summary>
		/// Disposes resources used by the form.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		/// <summary>
		/// This method is required for Windows Forms designer support.
		/// Do not change the method contents inside the source code editor. The Forms designer might
		/// not be able to load this method if it was changed manually.
		/// </summary>
		private void InitializeComponent()
		{
			this.SuspendLayout();
			// 
			// FormCompactaHorario
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(284, 261);
			this.Name = "FormCompactaHorario";
			this.Text = "Form1";
			this.Load += new System.EventHandler(this.FormCompactaHorario_Load);
			this.ResumeLayout(false);
		}
	}
}
