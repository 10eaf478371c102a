/*
 * Lets the user choose between exporting and importing DUI inscriptions, then opens the matching
 * form as a modal dialog. Both constructors write a connection string into the settings, and the
 * child forms read it back through the conexion property. The radio handlers store the choice in
 * band_proceso, which Load resets to -1 and Continuar reads to pick a branch. Whichever child form
 * opens, this form closes once that dialog returns.
 */
using Exportar_DUI;
using Importacion_DUI;
using Microsoft.VisualBasic;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace SeleccionaExpImp
{
    public partial class FSeleccionaExpImp
	{
		/// <summary>
		/// Keeps the connection string already in settings and uses the fixed user "YO" and entity
		/// "019".
		/// </summary>
		public FSeleccionaExpImp() : base()
		{
			FormClosing += FSeleccionaInscripcion_FormClosing;
			Load += FSeleccionaInscripcion_Load;

			//This call is required by the Windows Form Designer.
			InitializeComponent();

			// Add any initialization after the InitializeComponent() call.
			My.MySettingsProperty.Settings.ChangeConnectionString = My.MySettingsProperty.Settings.conexion;
			modifico = "YO";
			clave_entidad = "019";
		}

		/// <summary>
		/// The connection string is written into settings before any child form reads it; usuario
		/// goes only to the import form, while cve_entidad goes to both.
		/// </summary>
		public FSeleccionaExpImp(string cadena_conexion, string usuario, string cve_entidad) : base()
		{
			FormClosing += FSeleccionaInscripcion_FormClosing;
			Load += FSeleccionaInscripcion_Load;

			//This call is required by the Windows Form Designer.
			InitializeComponent();

			// Add any initialization after the InitializeComponent() call.
			My.MySettingsProperty.Settings.ChangeConnectionString = cadena_conexion;
			modifico = usuario;
			clave_entidad = cve_entidad;
		}

		//************************* Botones del formulario ***********************************

		private short band_proceso = 0;
		private string modifico;
		private string clave_entidad;

		private void b_continuar_Click(object sender, EventArgs e)
		{
			// -1 means nothing has been picked since Load; 1 means export and 2 means import, as
			// set by the CheckedChanged handlers.
			if (band_proceso == -1)
			{
				MessageBox.Show("Debe Seleccionar el tipo de Procesos de Inscripción a Realizar", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}
			else
			{
				if (band_proceso == 1)
				{
                    var FExportar = new Exportar_DUI.FExportar(My.MySettingsProperty.Settings.conexion, clave_entidad);
                    // Only the export branch hides this form before its dialog opens; the import
                    // branch leaves it visible behind its dialog.
                    Visible = false;
                    this.Update();
                    FExportar.TopMost = true;
                    // Handles pending window messages, such as the repaint queued by Update,
                    // before ShowDialog blocks.
                    Application.DoEvents();
                    FExportar.ShowDialog(this);
                    if (FExportar != null)
                    {
                        FExportar.Dispose();
                        FExportar = null;
                    }
                    // Closes the selector after the export dialog returns, whatever that dialog's
                    // result.
                    Close();
				}

				if (band_proceso == 2)
				{
					var FImportar_Alumnos = new Importacion_DUI.FImportar_Alumnos_DUI(My.MySettingsProperty.Settings.conexion.ToString(), modifico, clave_entidad);
					FImportar_Alumnos.TopMost = true;
					Application.DoEvents();
					FImportar_Alumnos.ShowDialog(this);
					if (FImportar_Alumnos != null)
					{
						FImportar_Alumnos.Dispose();
						FImportar_Alumnos = null;
					}
					Close();
				}
			}
		}

		//************************* Botones del formulario ***********************************
		private void b_cancelar_Click(object sender, EventArgs e)
		{
			Close();

		}
		//************************* Eventos ***********************************

		private void rb_normal_CheckedChanged(object sender, EventArgs e)
		{
			var r = (RadioButton)sender;
			if (r.Checked == true)
			{
				// Setting Checked to false raises the other button's CheckedChanged, but that
				// handler acts only when its button becomes checked.
				rb_paquetes.Checked = false;
				rb_paquetes.Refresh();
				band_proceso = 1;

				rb_normal.ForeColor = System.Drawing.Color.Blue;
				rb_normal.Refresh();
				rb_paquetes.ForeColor = System.Drawing.Color.Black;
				rb_paquetes.Refresh();
			}
		}

		private void rb_paquetes_CheckedChanged(object sender, EventArgs e)
		{
            var r = (RadioButton)sender;
			if (r.Checked == true)
			{
				rb_normal.Checked = false;
				rb_normal.Refresh();
				band_proceso = 2;

				rb_normal.ForeColor = System.Drawing.Color.Black;
				rb_normal.Refresh();
				rb_paquetes.ForeColor = System.Drawing.Color.Blue;
				rb_paquetes.Refresh();
			}
		}

		private void FSeleccionaInscripcion_FormClosing(object sender, FormClosingEventArgs e)
		{

		}

		private void FSeleccionaInscripcion_Load(object sender, EventArgs e)
		{
			// Makes Continuar show a warning until one of the options is chosen.
			band_proceso = -1;
		}

		private void b_continuar_MouseLeave(object sender, EventArgs e)
		{
			var TSender = (Button)sender;
			// Restores the button's designer colors after MouseMove inverted them.
			TSender.ForeColor = System.Drawing.Color.Blue;
			TSender.BackColor = System.Drawing.Color.White;
		}

		private void b_continuar_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			var TSender = (Button)sender;
			TSender.ForeColor = System.Drawing.Color.White;
			TSender.BackColor = System.Drawing.Color.Blue;
		}

		private void b_cancelar_MouseLeave(object sender, EventArgs e)
		{
			var TSender = (Button)sender;
			TSender.ForeColor = System.Drawing.Color.Red;
			TSender.BackColor = System.Drawing.Color.White;
		}

		private void b_cancelar_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			var TSender = (Button)sender;
			TSender.ForeColor = System.Drawing.Color.White;
			TSender.BackColor = System.Drawing.Color.Red;

		}
        //**********************************************************************************
    }
}
