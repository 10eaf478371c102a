/*
 * Lets the user pick a FoxPro/dBase table file and loads all of its rows into a DataTable through
 * the VFPOLEDB provider. Busca_Y_Obtener_Tabla_Aspirantes checks the chosen name and fills the
 * connection-string and file-name fields. It then calls Obtener_Tabla_Aspirantes, which reads
 * those fields. Callers should check CANCELADO after the call: it starts true and is cleared only
 * when a read sets no error flag.
 */
namespace Importacion_Archivo_Aspirantes
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Data.OleDb;
    using System.Diagnostics;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    [DesignerGenerated]
    public class FormImportacion : Form
    {
        private string nombre_archivo;
        private string cadena_conexion;
        /// <summary>
        /// Stays true when the dialog is dismissed, the name is rejected or the read fails.
        /// </summary>
        public bool CANCELADO;
        /// <summary>
        /// Set only in the catch block of Obtener_Tabla_Aspirantes.
        /// </summary>
        private bool ERROR_DE_LECTURA;
        private IContainer components;
        [DebuggerBrowsable(DebuggerBrowsableState.Never)]
        [AccessedThroughProperty("OpenFileDialogDBF")]
        private OpenFileDialog _OpenFileDialogDBF;

        public FormImportacion()
        {
            base.Load += new EventHandler(this.FormImportacion_Load);
            this.nombre_archivo = "";
            this.cadena_conexion = "";
            this.CANCELADO = true;
            this.ERROR_DE_LECTURA = false;
            this.InitializeComponent();
        }

        /// <summary>
        /// Returns an empty table when nothing is read, but null when the file opens and has no
        /// rows; in that last case CANCELADO still becomes false.
        /// </summary>
        public DataTable Busca_Y_Obtener_Tabla_Aspirantes()
        {
            DataTable table = new DataTable();
            DialogResult result = this.OpenFileDialogDBF.ShowDialog();
            if (result == DialogResult.OK)
            {
                if (Operators.CompareString(this.OpenFileDialogDBF.SafeFileName, "", false) != 0)
                {
                    if (this.OpenFileDialogDBF.SafeFileName.ToUpper().Contains(".DBF"))
                    {
                        // The second dot-separated part must be exactly DBF. For example,
                        // "ASPIR.DBF" passes, "ASPIR.DBFX" passes the Contains check but fails
                        // here, and "A.B.DBF" fails because part [1] is "B".
                        if (Operators.CompareString(Strings.Split(this.OpenFileDialogDBF.SafeFileName.ToUpper(), ".", -1, CompareMethod.Binary)[1], "DBF", false) == 0)
                        {
                            // The data source is the full path, upper-cased.
                            this.cadena_conexion = "Provider=VFPOLEDB.1;Data Source=" + Strings.UCase(this.OpenFileDialogDBF.FileName);
                            this.nombre_archivo = Strings.UCase(this.OpenFileDialogDBF.SafeFileName);
                            table = this.Obtener_Tabla_Aspirantes();
                            if (!this.ERROR_DE_LECTURA)
                            {
                                this.CANCELADO = false;
                            }
                        }
                    }
                }
            }
            return table;
        }

        private DataTable Obtener_Tabla_Aspirantes()
        {
            OleDbConnection connection = new OleDbConnection(this.cadena_conexion);
            DataTable dataTable = new DataTable();
            // The table name is the file name up to the first dot, so "ASPIR.DBF" gives "ASPIR".
            // With TableDirect the adapter reads that whole table.
            OleDbDataAdapter adapter = new OleDbDataAdapter(this.nombre_archivo.Substring(0, this.nombre_archivo.IndexOf(".")), connection);
            try
            {
                adapter.SelectCommand.CommandType = CommandType.TableDirect;
                connection.Open();
                // Lets the form process pending window messages around the blocking open and fill.
                Application.DoEvents();
                adapter.Fill(dataTable);
                Application.DoEvents();
                connection.Close();
            }
            catch (Exception exception)
            {
                ProjectData.SetProjectError(exception);
                // Shows the full exception text and raises the error flag. The table stays as it
                // was, so a read that fails before any rows arrive returns null below.
                Interaction.MsgBox(exception.ToString(), MsgBoxStyle.Critical, "ERROR");
                this.ERROR_DE_LECTURA = true;
                Application.DoEvents();
                if (connection.State == ConnectionState.Open)
                {
                    connection.Close();
                }
                ProjectData.ClearProjectError();
            }
            // A read that yields no rows is reported as null, the same as a failed one.
            if ((dataTable != null) && (dataTable.Rows.Count > 0))
            {
                return dataTable;
            }
            return null;
        }

        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && (this.components != null))
                {
                    this.components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private void FormImportacion_Load(object sender, EventArgs e)
        {
        }

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.OpenFileDialogDBF = new OpenFileDialog();
            this.SuspendLayout();
            this.OpenFileDialogDBF.FileName = "*.dbf; *.fpt; *.tbk";
            this.OpenFileDialogDBF.RestoreDirectory = true;
            this.OpenFileDialogDBF.Title = "Búsca el archivo DBF que quieres importar";
            this.AutoScaleDimensions = new SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(0x11c, 0x106);
            this.Name = "FormImportacion";
            this.Text = "FormImportacion";
            this.ResumeLayout(false);
        }

        internal virtual OpenFileDialog OpenFileDialogDBF
        {
            get
            {
                return this._OpenFileDialogDBF;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._OpenFileDialogDBF = value;
            }
        }
    }
}
