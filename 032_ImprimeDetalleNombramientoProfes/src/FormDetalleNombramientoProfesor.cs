/*
 * Builds a printable report of teachers' appointment proposals. It reads a period and a teacher
 * selection from the form, copies schedule detail rows into a staging table through
 * imprimeMapasDeHorariosTableAdapter, fills the Imprime table that the report viewer is bound to,
 * then empties the staging table. Every table adapter is pointed at the connection string given to
 * the constructor. On load, the form checks the Windows user's directory group memberships and
 * closes if none match. The combo box items carry hidden keys after a '~' separator, and the rest
 * of the code parses those keys back out.
 */
using System;
using System.Data;
using System.Text;
using System.Windows.Forms;
using System.DirectoryServices;
using System.Security.Principal;
using Microsoft.Reporting.WinForms;


namespace ImprimeDetalleNombramientoProfesor
{
    public partial class FormDetalleNombramientoProfesor : Form
    {
        /// <summary>
        /// Spaces followed by the first '~' of each combo item. They push the key past the visible
        /// width of the combo box and the overlay text box, while Split('~') can still recover it.
        /// </summary>
        private string g_separador = "                                                                                                                                                                                                                                                                                                       ~";
        private string CADENA_CONEXION = "";

        /// <summary>
        /// InitializeComponent must run before cambiaCadenaConexion, because it creates the table
        /// adapters whose connections are rewritten there.
        /// </summary>
        public FormDetalleNombramientoProfesor(string cadena_conexion)
        {
            CADENA_CONEXION = cadena_conexion;
            InitializeComponent();
            cambiaCadenaConexion(CADENA_CONEXION);
        }

        /// <summary>
        /// Each adapter has its own connection, so any adapter added to the form must also be
        /// listed here. Otherwise it keeps whatever connection string it was created with.
        /// </summary>
        private void cambiaCadenaConexion(string cadena_conexion)
        {
            ImprimeTableAdapter.Connection.ConnectionString = cadena_conexion;

            profesores_HoraClaseTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_TodosTableAdapter.Connection.ConnectionString = cadena_conexion;
            listaProfesoresTableAdapter.Connection.ConnectionString = cadena_conexion;
            buscaPeriodosTableAdapterTableAdapter.Connection.ConnectionString = cadena_conexion;
            detalleNombramientoProfesorTableAdapter.Connection.ConnectionString = cadena_conexion;
            imprimeMapasDeHorariosTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesoresTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_TiempoCompletoTableAdapter.Connection.ConnectionString = cadena_conexion;
            horasSemana_MateriasTableAdapter.Connection.ConnectionString = cadena_conexion;
            horasSemana_ActividadesTableAdapter.Connection.ConnectionString = cadena_conexion;




        }

        /// <summary>
        /// Computes the report header fields for one teacher. It returns false only when a
        /// weekly-hours row exists but its total_horas is empty. If the teacher is not found, the
        /// ref values are left as the caller set them, apart from desc_periodo.
        /// </summary>
        private bool obtenDatosEncabezado(ref string desc_periodo, ref string horas_definitivas, ref string horas_esta_propuesta, ref string diferencia_horas, ref string nombre_profesor, decimal rpe_profesor, string clave_ciclo_escolar, string clave_periodo)
        {
            DataTable maestro, horas_materia, horas_actividad;
            int hsemana;

            // The cycle key is split on '-' to choose a year. For a key "A-B", S1 and IV use A,
            // while S2 and VE use B. Any other period code gives only the first line.
            desc_periodo =
                "PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n" +
                (clave_periodo == "S1" ? "(PERIODO: AGOSTO - DICIEMBRE " + clave_ciclo_escolar.Split('-')[0] + ")" : ( clave_periodo == "S2" ? "(PERIODO: ENERO - JUNIO " + clave_ciclo_escolar.Split('-')[1] + ")"  :   (clave_periodo == "IV" ? "(PERIODO: INVIERNO " + clave_ciclo_escolar.Split('-')[0] + ")"   : (clave_periodo == "VE" ? "(PERIODO: VERANO " + clave_ciclo_escolar.Split('-')[1] + ")" : (clave_periodo == "AN" ? "(PERIODO: AÑO " + clave_ciclo_escolar.Split('-')[0] + ")" : "")))));

            maestro = profesoresTableAdapter.GetData(rpe_profesor);
            if (maestro.Rows.Count > 0)
            {
                // Only S1 and S2 have stored definitive hours; every other period is treated as
                // "0".
                horas_definitivas = (clave_periodo == "S1" ? maestro.Rows[0]["horas_periodo1"].ToString() : (clave_periodo == "S2" ? maestro.Rows[0]["horas_periodo2"].ToString() : "0"));
                // Each name part is trimmed and has '¥' replaced with 'Ñ' before joining, giving
                // the order paternal, maternal, given name.
                nombre_profesor = maestro.Rows[0]["apellido_paterno"].ToString().Trim().Replace('¥', 'Ñ') + " " + maestro.Rows[0]["apellido_materno"].ToString().Trim().Replace('¥', 'Ñ') + " " + maestro.Rows[0]["nombre"].ToString().Trim().Replace('¥', 'Ñ');

                horas_materia = horasSemana_MateriasTableAdapter.GetData(rpe_profesor, clave_ciclo_escolar, clave_periodo);
                horas_actividad = horasSemana_ActividadesTableAdapter.GetData(rpe_profesor, clave_ciclo_escolar, clave_periodo);
                // Class hours and activity hours are added together. Each total is cast to int,
                // which truncates: "12.5" plus "3" gives 15. With 20 definitive hours, the
                // difference becomes 15 - 20 = -5.
                hsemana = 0;
                if (horas_materia.Rows.Count > 0)
                {
                    if (horas_materia.Rows[0]["total_horas"].ToString() != "")
                        hsemana += (int)Convert.ToDecimal(horas_materia.Rows[0]["total_horas"].ToString());
                    else
                        return false;
                }
                if (horas_actividad.Rows.Count > 0)
                {
                    if (horas_actividad.Rows[0]["total_horas"].ToString() != "")
                        hsemana += (int)Convert.ToDecimal(horas_actividad.Rows[0]["total_horas"].ToString());
                    else
                        return false;
                }

                horas_esta_propuesta = hsemana.ToString();
                int diferencia = 0;
                diferencia = hsemana - Convert.ToInt32(horas_definitivas);
                diferencia_horas = diferencia.ToString();
            }
            return true;
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            // The report controls are loaded only for permitted users; anyone else sees the form
            // close during Load.
            if (permisosDelUsuario())
            {
                formateaReportViewer();
                llenaPeriodos();
                llenaListaDeMaestros();
            }
            else
            {
                this.Close();
            }
        }

        /// <summary>
        /// Looks up the current Windows account in the directory root named by the directorio
        /// setting. It returns true when any memberOf value contains one of four group-name
        /// substrings. A failed search, a missing account or an account with no groups all give
        /// false.
        /// </summary>
        private bool permisosDelUsuario()
        {
            string username = WindowsIdentity.GetCurrent().Name; ;
            username = username.Substring(username.IndexOf('\\') + 1);
            // Escapes the characters that are special inside an LDAP filter, so the account name
            // is matched literally in sAMAccountName.
            username = username.Replace("\\", "\\5c").Replace("*", "\\2a").Replace("(", "\\28").Replace(")", "\\29").Replace("\0", "\\00");

            var directorySearcher = new DirectorySearcher(new DirectoryEntry(Properties.Settings.Default.directorio));
            directorySearcher.Filter = string.Format("sAMAccountName=" + username); ;
            directorySearcher.PropertiesToLoad.Add("memberOf");
            var sb = new StringBuilder();
            SearchResult result = null;
            try
            {
                result = directorySearcher.FindOne();
            }
            catch
            { result = null; }
            
            if (result != null)
            {
                int propertyCount = result.Properties["memberOf"].Count;
                if (propertyCount == 0)
                    return false;
                int j;
                for (j = 0; j < propertyCount; j++)
                {
                    sb.Append((string)result.Properties["memberOf"][j]);
                    sb.Append("\n");
                }

                // This is a substring test over all group DNs joined with newlines, so a match can
                // come from any part of a DN.
                if (sb.ToString().Contains("SupervisoresEscolarVisual") || sb.ToString().Contains("grupo-computacion") || sb.ToString().Contains("computo-maestros") || sb.ToString().Contains("DireccionEscolarVisual"))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Rebuilds the report for the chosen scope. It clears the staging table, writes rows for
        /// one teacher or for a group list, and shows the viewer only if at least one teacher had
        /// detail rows. Otherwise the viewer keeps its current visibility.
        /// </summary>
        private void generaReporte(string clave_ciclo_escolar, string clave_periodo)
        {
            Boolean hayInformacion = false;
            DataTable maestros;
            int i;
            // A running row id shared across teachers through ref. generaReporteIndividual
            // advances it once per detail row, and the loops add one more per teacher. A first
            // teacher with 2 rows takes ids 1 and 2, and the next teacher starts at 4.
            int id = 1;

            // Clears leftover staging rows so ids restart at 1 without clashing.
            imprimeMapasDeHorariosTableAdapter.Borra();

            if (radioButtonIndividual.Checked && comboBoxProfesor.SelectedIndex > -1)
            {
                // The item text is "name" + padding + "~" + rpe, so index 1 of the split is the
                // teacher key.
                decimal rpe = Convert.ToInt32(comboBoxProfesor.Items[comboBoxProfesor.SelectedIndex].ToString().Split('~')[1]);
                if (generaReporteIndividual(ref id, rpe, clave_ciclo_escolar, clave_periodo))
                    hayInformacion = true;
            }
            else if (radioButtonTiempoCompleto.Checked)
            {
                maestros = profesores_TiempoCompletoTableAdapter.GetData();
                for (i = 0; i < maestros.Rows.Count; i++)
                {
                    if (generaReporteIndividual(ref id, Convert.ToInt32(maestros.Rows[i]["rpe_profesor"].ToString()), clave_ciclo_escolar, clave_periodo))
                        hayInformacion = true;
                    id++;
                }
            }
            else if (radioButtonHoraClase.Checked)
            {
                maestros = profesores_HoraClaseTableAdapter.GetData();
                for (i = 0; i < maestros.Rows.Count; i++)
                {
                    if (generaReporteIndividual(ref id, Convert.ToInt32(maestros.Rows[i]["rpe_profesor"].ToString()), clave_ciclo_escolar, clave_periodo))
                        hayInformacion = true;
                    id++;
                }
            }
            else if (radioButtonTodos.Checked)
            {
                maestros = profesores_TodosTableAdapter.GetData();
                for (i = 0; i < maestros.Rows.Count; i++)
                {
                    if (generaReporteIndividual(ref id, Convert.ToInt32(maestros.Rows[i]["rpe_profesor"].ToString()), clave_ciclo_escolar, clave_periodo))
                        hayInformacion = true;
                    id++;
                }
            }
            // muestraReporte copies the staged rows into the in-memory Imprime table before the
            // final Borra. The report therefore keeps its data after the staging rows are deleted.
            if (hayInformacion)
            {
                muestraReporte();
                reportViewer1.Visible = true;
            }

            imprimeMapasDeHorariosTableAdapter.Borra();
        }

        private void formateaReportViewer()
        {
            reportViewer1.SetDisplayMode(DisplayMode.PrintLayout);
            reportViewer1.ZoomMode = ZoomMode.FullPage;
            // Fixed 75 percent zoom for the print-layout view.
            reportViewer1.ZoomPercent = 75;
        }

        /// <summary>
        /// Loads the period list with the first entry selected. The combo box stays disabled when
        /// no periods come back.
        /// </summary>
        private void llenaPeriodos()
        {
            comboBoxPeriodo.Enabled = false;
            comboBoxPeriodo.Items.Clear();
            DataTable periodos;
            int i;
            string texto_periodo;
            string aux;
            periodos = buscaPeriodosTableAdapterTableAdapter.GetData();
            for (i = 0; i < periodos.Rows.Count; i++)
            {
                aux = periodos.Rows[i]["periodo"].ToString();

                // Same label rules as the header. For cycle "A-B", S1, IV and AN show A, while S2
                // and VE show B. Unknown codes show an empty label.
                texto_periodo = (aux == "S1" ? "AGOSTO - DICIEMBRE DEL " + periodos.Rows[i]["clave_ciclo_escolar"].ToString().Split('-')[0] :
                   (aux == "S2" ? "ENERO - JUNIO DEL " + periodos.Rows[i]["clave_ciclo_escolar"].ToString().Split('-')[1] :
                   (aux == "IV" ? "INVIERNO DEL " + periodos.Rows[i]["clave_ciclo_escolar"].ToString().Split('-')[0] :
                   (aux == "VE" ? "VERANO DEL " + periodos.Rows[i]["clave_ciclo_escolar"].ToString().Split('-')[1] :
                   (aux == "AN" ? "AÑO : " + periodos.Rows[i]["clave_ciclo_escolar"].ToString().Split('-')[0] :
                   "")))));

                // Item layout is label + padding + "~" + cycle + "~" + period. buttonGenerar_Click
                // reads indexes 1 and 2 of Split('~').
                comboBoxPeriodo.Items.Add(texto_periodo + g_separador + periodos.Rows[i]["clave_ciclo_escolar"].ToString() + "~" + periodos.Rows[i]["periodo"].ToString());
            }
            if (comboBoxPeriodo.Items.Count > 0)
            {
                comboBoxPeriodo.Enabled = true;
                comboBoxPeriodo.SelectedIndex = 0;
            }
        }

        private void comboBoxPeriodo_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The Enabled check skips the change events raised while llenaPeriodos refills the
            // list, because the box is disabled until loading ends.
            if (comboBoxPeriodo.Enabled)
            {
                // Mirrors the selection into the disabled text box drawn over the combo box, then
                // hides any report built for the previous choice.
                textBoxPeriodo.Text = comboBoxPeriodo.Text;
                ocultaElReporte();
            }
        }

        /// <summary>
        /// Loads the teacher list in the same way as the periods, with the teacher key hidden after
        /// the padding.
        /// </summary>
        private void llenaListaDeMaestros()
        {
            comboBoxProfesor.Enabled = false;
            comboBoxProfesor.Items.Clear();
            DataTable maestros;
            int i;
            string nombre_profesor;

            maestros = listaProfesoresTableAdapter.GetData();
            for (i = 0; i < maestros.Rows.Count; i++)
            {
                // Unlike the header, these name parts are not trimmed.
                nombre_profesor = maestros.Rows[i]["apellido_paterno"].ToString().Replace('¥', 'Ñ') + " " + maestros.Rows[i]["apellido_materno"].ToString().Replace('¥', 'Ñ') + " " + maestros.Rows[i]["nombre"].ToString().Replace('¥', 'Ñ');
                comboBoxProfesor.Items.Add(nombre_profesor + g_separador + maestros.Rows[i]["rpe_profesor"].ToString());
            }
            if (comboBoxProfesor.Items.Count > 0)
            {
                comboBoxProfesor.Enabled = true;
                comboBoxProfesor.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Does nothing when the viewer is already hidden. Otherwise it clears the report and waits
        /// up to 1 ms for any render in progress to cancel.
        /// </summary>
        private void ocultaElReporte()
        {
            if (reportViewer1.Visible)
            {
                reportViewer1.Visible = false;
                reportViewer1.Clear();
                reportViewer1.CancelRendering(1);
            }
        }

        private void comboBoxProfesor_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (comboBoxProfesor.Enabled)
            {
                textBoxProfesor.Text = comboBoxProfesor.Text;
                ocultaElReporte();
            }
        }

        /// <summary>
        /// Must run after the staging rows are written and before they are deleted; RefreshReport
        /// then renders from escolarDataSet.Imprime.
        /// </summary>
        private void muestraReporte()
        {
            this.ImprimeTableAdapter.Fill(this.escolarDataSet.Imprime);
            reportViewer1.RefreshReport();
        }

        /// <summary>
        /// Writes one staging row per detail row of the teacher and period, advancing id for each.
        /// It returns false when the teacher has no detail rows, so that teacher adds nothing. The
        /// header values are repeated on every row.
        /// </summary>
        private bool generaReporteIndividual(ref int id, decimal rpe_profesor, string clave_ciclo_escolar, string clave_periodo)
        {
            DataTable detalle;
            string desc_periodo = "", horas_definitivas = "0", horas_esta_propuesta = "0", diferencia_horas = "0", nombre_profesor = "";
            int i;
            string desc_materia;

            obtenDatosEncabezado(ref desc_periodo, ref horas_definitivas, ref horas_esta_propuesta, ref diferencia_horas, ref nombre_profesor, rpe_profesor, clave_ciclo_escolar, clave_periodo);

            detalle = detalleNombramientoProfesorTableAdapter.GetData(rpe_profesor, clave_ciclo_escolar, clave_periodo);
            if (detalle.Rows.Count > 0)
            {
                for (i = 0; i < detalle.Rows.Count; i++)
                {
                    desc_materia = "";
                    // Rows whose group key is "~~~" never get a status suffix. Other rows get
                    // ACTIVO for status "1" or DESCARGA for status "8" on a new line.
                    if (detalle.Rows[i]["clave_grupo"].ToString() != "~~~")
                    {
                        if (detalle.Rows[i]["clave_materia_estatus"].ToString() == "1")
                            desc_materia = ",\r\nACTIVO";
                        else if (detalle.Rows[i]["clave_materia_estatus"].ToString() == "8")
                            desc_materia = ",\r\nDESCARGA";
                    }
                    // hora_inicio and hora_final go through string to decimal, so a non-numeric
                    // value throws here. The substitute's name is joined from three fields even
                    // when they are empty.
                    imprimeMapasDeHorariosTableAdapter.Nuevo(id, clave_ciclo_escolar, clave_periodo, detalle.Rows[i]["clave_habitat"].ToString(), detalle.Rows[i]["clave_grupo"].ToString(), (detalle.Rows[i]["nombre_materia_actividad"].ToString() + desc_materia), detalle.Rows[i]["dias"].ToString(), Convert.ToDecimal(detalle.Rows[i]["hora_inicio"].ToString()), Convert.ToDecimal(detalle.Rows[i]["hora_final"].ToString()), detalle.Rows[i]["clave_salon"].ToString(), detalle.Rows[i]["tipo_nombramiento"].ToString(), detalle.Rows[i]["apellido_paterno_sustituye"].ToString() + " " + detalle.Rows[i]["apellido_materno_sustituye"].ToString() + " " + detalle.Rows[i]["nombre_sustituye"].ToString(), detalle.Rows[i]["motivo"].ToString(), rpe_profesor, nombre_profesor, horas_definitivas, horas_esta_propuesta, diferencia_horas, desc_periodo);
                    id++;
                }
            }
            else
                return false;
            return true;
        }

        private void textBoxPeriodo_Enter(object sender, EventArgs e)
        {
            // Entering the overlay text box sends a focus request to the header label.
            labelEncabezado.Focus();
        }

        private void textBoxProfesor_Enter(object sender, EventArgs e)
        {
            labelEncabezado.Focus();
        }

        /// <summary>
        /// Runs whenever this button's check state changes. In Individual mode the teacher selector
        /// is shown.
        /// </summary>
        private void radioButtonIndividual_CheckedChanged(object sender, EventArgs e)
        {
            muestraProfesores();
            ocultaElReporte();
            muestraProfesores();
        }

        /// <summary>
        /// This scope and the next two build the report from a group query, so the teacher selector
        /// is hidden and any shown report is discarded.
        /// </summary>
        private void radioButtonTiempoCompleto_CheckedChanged(object sender, EventArgs e)
        {
            muestraProfesores();
            ocultaElReporte();
            ocultaProfesores();
        }

        private void radioButtonHoraClase_CheckedChanged(object sender, EventArgs e)
        {
            muestraProfesores();
            ocultaElReporte();
            ocultaProfesores();
        }

        private void radioButtonTodos_CheckedChanged(object sender, EventArgs e)
        {
            muestraProfesores();
            ocultaElReporte();
            ocultaProfesores();
        }

        /// <summary>
        /// The text boxes sit at the same positions as their combo boxes; textBoxPeriodo is brought
        /// to the front of its combo box.
        /// </summary>
        private void muestraProfesores()
        {
            labelProfesor.Visible = true;
            comboBoxProfesor.Visible = true;
            textBoxProfesor.Visible = true;
            textBoxPeriodo.BringToFront();
        }

        private void ocultaProfesores()
        {
            labelProfesor.Visible = false;
            comboBoxProfesor.Visible = false;
            textBoxProfesor.Visible = false;
            textBoxProfesor.BringToFront();
        }

        /// <summary>
        /// Needs a selected period; the cycle and period keys are indexes 1 and 2 of the item split
        /// on '~'.
        /// </summary>
        private void buttonGenerar_Click(object sender, EventArgs e)
        {
            string clave_ciclo_escolar = comboBoxPeriodo.Items[comboBoxPeriodo.SelectedIndex].ToString().Split('~')[1];
            string clave_periodo = comboBoxPeriodo.Items[comboBoxPeriodo.SelectedIndex].ToString().Split('~')[2];
            // The button is hidden while the report is generated and shown again after
            // generaReporte returns.
            buttonGenerar.Visible = false;
            generaReporte(clave_ciclo_escolar, clave_periodo);
            buttonGenerar.BringToFront();
            buttonGenerar.Visible = true;
        }
    }
}
