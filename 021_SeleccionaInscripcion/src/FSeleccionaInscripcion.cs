/*
 * Lets the user pick between two enrollment types and then opens the matching enrollment form
 * modally. Either constructor stores the enrollment context in fields and writes a connection
 * string into the shared settings instance, which both branches later read back through its
 * conexion property. Load resets the selection flag, the two radio handlers set it to 1 or 2, and
 * the Continuar handler dispatches on it. After the chosen form's dialog closes, this form closes
 * too.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SeleccionaInscripcion
{
    public partial class FSeleccionaInscripcion
    {
        /// <summary>
        /// Selection flag: -1 means nothing chosen (set in Load), 1 means Normal and 2 means
        /// Paquetes; b_continuar_Click branches on these values.
        /// </summary>
        private short band_inscripcion_normal;
        private string clave_carrera;
        private short clave_plan_estudios;
        private string clave_unica;
        private string grupo;
        private string usuario;
        private string ciclo_act;
        private string periodo_act;
        private string ciclo_ins;
        private string periodo_ins;
        /// <summary>
        /// Set to 'R' only when the Normal branch runs, just before it is passed on.
        /// </summary>
        private char tipo_alumno;
        private char clave_grado;
        private bool aplicacion_alumnos;
        private short generacion;

        /// <summary>
        /// Parameterless constructor that fills the context with fixed values; clave_grado,
        /// aplicacion_alumnos and generacion keep their type defaults here.
        /// </summary>
        public FSeleccionaInscripcion()
        {
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FSeleccionaInscripcion_FormClosing);
            this.Load += new System.EventHandler(this.FSeleccionaInscripcion_Load);
            //
            //This call is required by the Windows Forms Designer.
            InitializeComponent();

            // Copies the configured connection back into the settings, so later reads of conexion
            // return the same string.
            SeleccionaInscripcion.My.MySettings.Default.ChangeConnectionString = SeleccionaInscripcion.My.MySettings.Default.conexion;
            this.clave_carrera = "004";
            this.clave_plan_estudios = 1998;
            this.clave_unica = "116821";
            this.grupo = "SupervisoresEscolarVisual";
            this.usuario = "";
            this.ciclo_act = "2011-2012";
            this.periodo_act = "S1";
            this.ciclo_ins = "2011-2012";
            this.periodo_ins = "S1";
        }

        /// <summary>
        /// Main entry point: callers pass the full enrollment context, and the connection string
        /// becomes what conexion returns for this settings instance.
        /// </summary>
        public FSeleccionaInscripcion(string cve_unica, string cadena_conexion, string cve_carrera, short cve_plan_estudios, string gpo, string user, string ciclo_actual, string periodo_actual, string ciclo_inscripcion, string periodo_inscripcion, string cve_grado, bool aplicacion_alumnos1, short gen)
        {
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FSeleccionaInscripcion_FormClosing);
            this.Load += new System.EventHandler(this.FSeleccionaInscripcion_Load);
            //
            //This call is required by the Windows Forms Designer.
            InitializeComponent();

            SeleccionaInscripcion.My.MySettings.Default.ChangeConnectionString = cadena_conexion;
            this.clave_carrera = cve_carrera;
            this.clave_plan_estudios = cve_plan_estudios;
            this.clave_unica = cve_unica;
            this.grupo = gpo;
            this.usuario = user;
            this.ciclo_act = ciclo_actual;
            this.periodo_act = periodo_actual;
            this.ciclo_ins = ciclo_inscripcion;
            this.periodo_ins = periodo_inscripcion;
            // Conversions.ToChar keeps the first character of cve_grado.
            this.clave_grado = Conversions.ToChar(cve_grado);
            this.aplicacion_alumnos = aplicacion_alumnos1;
            this.generacion = gen;
        }

        private void b_continuar_Click(object sender, System.EventArgs e)
        {
            // Load has already set -1, so any value other than 1 or 2 means no radio button was
            // picked, and the warning below is shown.
            if (this.band_inscripcion_normal != -1)
            {
                if (this.band_inscripcion_normal == 1)
                {
                    this.tipo_alumno = 'R';
                    Inscripciones.FMapaCurricular FMapaCurricular = new Inscripciones.FMapaCurricular(SeleccionaInscripcion.My.MySettings.Default.conexion, this.clave_carrera, this.clave_plan_estudios, this.generacion);
                    // Hides and repaints this form before the next form opens; the Paquetes branch
                    // does not hide it.
                    this.Visible = false;
                    this.Update();
                    // Calls a method named FMapaCurricular on the new instance, passing the full
                    // context plus a fixed "INSCRIPCION" string and application value.
                    FMapaCurricular.FMapaCurricular(this.clave_unica, this.grupo, this.usuario, this.clave_grado.ToString(), "INSCRIPCION", this.ciclo_act, this.periodo_act, this.ciclo_ins, this.periodo_ins, Compartida.ForAll.APLICACION.SUPERVISORES_VISUAL, this.tipo_alumno, this.aplicacion_alumnos);
                    FMapaCurricular.TopMost = true;
                    System.Windows.Forms.Application.DoEvents();
                    // Blocks until the curriculum form closes, then releases it and closes this
                    // selector.
                    FMapaCurricular.ShowDialog(this);
                    FMapaCurricular.Dispose();
                    this.Close();
                }
                else if (this.band_inscripcion_normal == 2)
                {
                    // This form takes the plan as a string and gets only part of the context;
                    // grade, cycle and period of enrollment are not passed.
                    Inscripciones_Irregulares.F_InscripcionIrregulares F_InscripcionIrregulares = new Inscripciones_Irregulares.F_InscripcionIrregulares(this.clave_unica, this.clave_carrera, this.ciclo_act, this.periodo_act, clave_plan_estudios.ToString(), SeleccionaInscripcion.My.MySettings.Default.conexion, this.usuario);
                    F_InscripcionIrregulares.TopMost = true;
                    System.Windows.Forms.Application.DoEvents();
                    F_InscripcionIrregulares.ShowDialog(this);
                    F_InscripcionIrregulares.Dispose();
                    this.Close();
                }
            }
            else
            {
                System.Windows.Forms.MessageBox.Show("Debe Seleccionar el tipo de Inscripción a Realizar", "AVISO", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
            }
        }
        private void b_cancelar_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Setting rb_paquetes.Checked to false raises rb_paquetes_CheckedChanged, which does
        /// nothing because its sender is then unchecked, so the handlers do not loop.
        /// </summary>
        private void rb_normal_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((System.Windows.Forms.RadioButton)sender).Checked == true)
            {
                this.rb_paquetes.Checked = false;
                this.rb_paquetes.ForeColor = System.Drawing.Color.Black;
                this.rb_paquetes.Refresh();
                this.band_inscripcion_normal = 1;
                this.rb_normal.ForeColor = System.Drawing.Color.Blue;
                this.rb_normal.Refresh();
            }
        }

        /// <summary>
        /// Mirror of rb_normal_CheckedChanged: unchecks and resets the other button, records 2 and
        /// marks this one blue.
        /// </summary>
        private void rb_paquetes_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((System.Windows.Forms.RadioButton)sender).Checked == true)
            {
                this.rb_normal.Checked = false;
                this.rb_normal.ForeColor = System.Drawing.Color.Black;
                this.rb_normal.Refresh();
                this.band_inscripcion_normal = 2;
                this.rb_paquetes.ForeColor = System.Drawing.Color.Blue;
                this.rb_paquetes.Refresh();
            }
        }

        private void FSeleccionaInscripcion_FormClosing(System.Object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
        }

        private void FSeleccionaInscripcion_Load(System.Object sender, System.EventArgs e)
        {
            // Runs before the user can click, so the flag starts at -1 instead of the field's
            // default 0.
            band_inscripcion_normal = -1;
        }
    }
}
