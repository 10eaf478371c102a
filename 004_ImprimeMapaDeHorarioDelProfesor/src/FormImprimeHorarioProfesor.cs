/*
 * Builds printable weekly timetables for teachers and shows them in an embedded report viewer,
 * after checking the Windows user's directory groups on load. On load it reads the faculty row,
 * works out the current and next school periods from the server's date, and fills the period and
 * teacher combo boxes. Each combo item hides its key codes after a '~' separator, and
 * textBoxPeriodo's text doubles as the "next semester" mode flag that other methods test.
 * Generating a report clears a temporary table, inserts one row per teacher holding fifteen
 * hour-rows of six day-cells, fills the bound report table from it, and clears the temporary table
 * again.
 */
using System;
using System.Collections;
using System.Data;
using System.Windows.Forms;
using System.DirectoryServices;
using System.Security.Principal;

namespace ImprimeMapaDeHorarioDelProfesor
{
    public partial class FormImprimeHorarioProfesor : Form
    {
        /// <summary>
        /// Hour slots placed for the teacher being processed: reset in generaInfoCeldas, raised in
        /// llenaCeldas, then read in obtenDatosDelEncabezado, so those calls must run in that order
        /// for each teacher.
        /// </summary>
        int g_horas_esta_propuesta = 0;
        /// <summary>
        /// Combo items are built as visible text + this run of spaces + '~' + codes, so Split('~')
        /// puts the codes at index 1 and beyond.
        /// </summary>
        string g_separador = "                                                                                                                                                                                                                                                                                                       ~";
        /// <summary>
        /// Set from the first faculty row on load and passed to the next-semester teacher queries.
        /// </summary>
        string g_id_dependencia = "";
        string g_clave_ciclo_escolar_sig = "";
        string g_periodo_sig = "";
        string g_clave_ciclo_escolar_act = "";
        string g_periodo_act = "";
        string CADENA_CONEXION = "";
        /// <summary>
        /// Whether the last period chosen was the synthetic next-semester entry, so the teacher
        /// list is reloaded only when that mode is entered or left.
        /// </summary>
        bool g_en_siguiente_semestre = false;

        public FormImprimeHorarioProfesor(string cadena_conexion)
        {
            // The string is stored before InitializeComponent because the table adapters it must
            // reach exist only after that call.
            CADENA_CONEXION = cadena_conexion;
            InitializeComponent();
            cambiaCadenaConexion(CADENA_CONEXION);
        }

        /// <summary>
        /// Points each of the fourteen table adapters at the same connection string; an adapter
        /// added to the designer but not listed here keeps its designer connection.
        /// </summary>
        private void cambiaCadenaConexion(string cadena_conexion)
        {
            horarioDeMateriasTableAdapter.Connection.ConnectionString = cadena_conexion;
            horarioDelProfesorTableAdapter.Connection.ConnectionString = cadena_conexion;
            horarioDeActividadesTableAdapter.Connection.ConnectionString = cadena_conexion;
            buscaPeriodosTableAdapterTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_TodosTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesoresTableAdapter.Connection.ConnectionString = cadena_conexion;
            imprimeMapasDeHorariosTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_HoraClaseTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_TiempoCompletoTableAdapter.Connection.ConnectionString = cadena_conexion;
            datos_NombramientoVacioTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_SIG_SEMTableAdapter.Connection.ConnectionString = cadena_conexion;
            facultadTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_TC_SSTableAdapter.Connection.ConnectionString = cadena_conexion;
            profesores_HC_SSTableAdapter.Connection.ConnectionString = cadena_conexion;
        }

        private void FormImprimeHorarioProfesor_Load(object sender, EventArgs e)
        {
            // Without a qualifying directory group the form closes at once and no data is loaded.
            if (permisosDelUsuario())
            {
                DataTable dt = facultadTableAdapter.GetData();
                // Only row 0 of the faculty query is read; an empty result throws here.
                g_id_dependencia = dt.Rows[0]["id_dependencia"].ToString();

                string[] a;
                DateTime hoy = new DateTime();
                // "hoy" is split on '/' and read as day/month/year, so a value in another order or
                // with extra text after the year fails to convert.
                string h = dt.Rows[0]["hoy"].ToString();
                a = h.Split('/');
                hoy = new DateTime(Convert.ToInt32(a[2]), Convert.ToInt32(a[1]), Convert.ToInt32(a[0]));

                // Month 8 or later is the first semester. For a month of 9 in year Y: current is
                // S1 of cycle "Y-(Y+1)" and next is S2 of that same cycle. For a month of 3:
                // current is S2 of "(Y-1)-Y" and next is S1 of "Y-(Y+1)".
                g_periodo_act = hoy.Month >= 8 ? "S1" : "S2";
                g_clave_ciclo_escolar_act = g_periodo_act == "S1" ? hoy.Year.ToString() + "-" + Convert.ToString(hoy.Year + 1) : Convert.ToString(hoy.Year - 1) + "-" + Convert.ToString(hoy.Year);
                // Shows the current semester in the note panel as AGO - DIC of the cycle's first
                // year or ENE - JUN of its second.
                this.labelDescSemAct.Text = g_periodo_act == "S1" ? "AGO - DIC " + g_clave_ciclo_escolar_act.Split('-')[0] : "ENE - JUN " + g_clave_ciclo_escolar_act.Split('-')[1];
                g_periodo_sig = hoy.Month >= 8 ? "S2" : "S1";
                g_clave_ciclo_escolar_sig = hoy.Year.ToString() + "-" + Convert.ToString(hoy.Year + 1);

                // llenaPeriodos sets a selection, which runs comboBoxPeriodo_SelectedIndexChanged
                // and sets textBoxPeriodo, so the teacher list below is filled for the chosen
                // period's mode.
                formateaReportViewer();
                llenaPeriodos();
                llenaListaDeMaestros();
            }
            else
            {
                Close();
            }
        }

        private bool permisosDelUsuario()
        {
            string userName = WindowsIdentity.GetCurrent().Name;
            userName = userName.Substring(userName.IndexOf('\\') + 1);

            DirectorySearcher search = new DirectorySearcher(new DirectoryEntry(Properties.Settings.Default.directorio));
            // Escapes backslash, asterisk and parentheses as LDAP hex escapes so the name is
            // matched literally in the filter.
            search.Filter = "sAMAccountName=" + userName.Replace("\\", "\\5c").Replace("*", "\\2a").Replace("(", "\\28").Replace(")", "\\29");
            search.PropertiesToLoad.Add("memberOf");
            System.Text.StringBuilder groupNames = new System.Text.StringBuilder();

            SearchResult result = null;
            try
            {
                // Any directory failure is swallowed and treated as no result, which denies
                // access.
                result = search.FindOne();
            }
            catch
            {
                result = null;
            }

            if (result != null)
            {
                int propertyCount = result.Properties["memberOf"].Count;
                // A user with no memberOf values is refused.
                if (propertyCount == 0) return false;
                for (int propertyCounter = 0; propertyCounter < propertyCount; propertyCounter++)
                {
                    groupNames.Append((String)result.Properties["memberOf"][propertyCounter]);
                    groupNames.Append("\n");
                }

                // Group DNs are joined with newlines and checked by substring, so any group whose
                // DN contains one of these four texts grants access.
                if (groupNames.ToString().Contains("SupervisoresEscolarVisual") || groupNames.ToString().Contains("grupo-computacion")
                   || groupNames.ToString().Contains("computo-maestros") || groupNames.ToString().Contains("DireccionEscolarVisual"))
                {
                    return true;
                }
            }
            return false;
        }

        private void formateaReportViewer()
        {
            // Print layout with whole-page zoom shows each timetable as a full page.
            this.reportViewerHorarioDelProfesor.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout);
            this.reportViewerHorarioDelProfesor.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage;
        }

        private void llenaPeriodos()
        {
            comboBoxPeriodo.Enabled = false;
            comboBoxPeriodo.Items.Clear();

            DataTable dt = buscaPeriodosTableAdapterTableAdapter.GetData();

            // A synthetic row for the next semester is inserted at index 0, ahead of the periods
            // the query returns.
            DataRow drp = dt.NewRow();
            drp["clave_ciclo_escolar"] = g_clave_ciclo_escolar_sig;
            drp["periodo"] = g_periodo_sig;
            dt.Rows.InsertAt(drp, 0);

            for (int counter = 0; counter < dt.Rows.Count; counter++)
            {
                string periodo = dt.Rows[counter]["periodo"].ToString();
                string ciclo = dt.Rows[counter]["clave_ciclo_escolar"].ToString();
                string desc_periodo = "";
                // A row whose cycle and period equal the synthetic row's is labelled "SIGUIENTE
                // SEMESTRE", including a database row with the same keys.
                if (ciclo == drp["clave_ciclo_escolar"].ToString() && periodo == drp["periodo"].ToString()) desc_periodo = "SIGUIENTE SEMESTRE";
                else desc_periodo = periodo == "S1" ? "AGOSTO - DICIEMBRE " + ciclo.Split('-')[0]
                                  : periodo == "S2" ? "ENERO - JUNIO " + ciclo.Split('-')[1]
                                  : periodo == "IV" ? "INVIERNO " + ciclo.Split('-')[0]
                                  : periodo == "VE" ? "VERANO " + ciclo.Split('-')[1]
                                  : periodo == "AN" ? "AÑO " + ciclo.Split('-')[0] : "";

                // Item layout is description, separator, cycle, '~', period;
                // accionBoronGeneraReporte reads the cycle and period back by position.
                this.comboBoxPeriodo.Items.Add(desc_periodo + g_separador + dt.Rows[counter]["clave_ciclo_escolar"].ToString()
                                                                    + "~" + dt.Rows[counter]["periodo"].ToString());
            }
            // Enabled is set before the selection so the change handler acts on it; during Clear
            // and refill the combo is disabled and the handler does nothing.
            comboBoxPeriodo.Enabled = true;
            // Selects the first queried period when there is one; otherwise the synthetic row,
            // which always exists.
            if (comboBoxPeriodo.Items.Count > 1) comboBoxPeriodo.SelectedIndex = 1;
            else comboBoxPeriodo.SelectedIndex = 0;
        }

        private void comboBoxPeriodo_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The Enabled guard skips events raised while llenaPeriodos is rebuilding the list.
            if (comboBoxPeriodo.Enabled)
            {
                // Other methods test this text for "SIGUIENTE SEMESTRE" to choose next-semester
                // queries and headers.
                textBoxPeriodo.Text = comboBoxPeriodo.Text;
                ocultaElReporte();

                if (textBoxPeriodo.Text.Contains("SIGUIENTE SEMESTRE"))
                {
                    // The next-semester teacher list comes from a different query, filtered by
                    // faculty and the current period, so it is reloaded here and the header choice
                    // and note are shown.
                    llenaListaDeMaestros();
                    panelTipoEncabezado.Visible = true;
                    panelNotaSemAct.Visible = true;
                    g_en_siguiente_semestre = true;
                }
                else
                {
                    panelTipoEncabezado.Visible = false;
                    panelNotaSemAct.Visible = false;
                    // Moving between two ordinary periods keeps the list; only leaving
                    // next-semester mode reloads the general list.
                    if (g_en_siguiente_semestre)
                    {
                        llenaListaDeMaestros();
                        g_en_siguiente_semestre = false;
                    }
                }
            }
        }

        private void llenaListaDeMaestros()
        {
            comboBoxProfesor.Enabled = false;
            comboBoxProfesor.Items.Clear();

            DataTable dt = new DataTable();
            // Next-semester mode lists teachers by faculty and current cycle and period; otherwise
            // the general teacher query is used.
            if(textBoxPeriodo.Text.Contains("SIGUIENTE SEMESTRE")) 
                dt = profesores_SIG_SEMTableAdapter.GetData(g_id_dependencia, g_clave_ciclo_escolar_act, g_periodo_act);
            else dt = profesoresTableAdapter.GetData();

            for (int counter = 0; counter < dt.Rows.Count; counter++)
            {
                string nombre_profesor = dt.Rows[counter]["apellido_paterno"].ToString() + " "
                                         + dt.Rows[counter]["apellido_materno"].ToString() + " "
                                         + dt.Rows[counter]["nombre"].ToString();

                // The rpe value follows the separator and is read back at Split('~')[1] when one
                // teacher is printed.
                comboBoxProfesor.Items.Add(nombre_profesor + g_separador + dt.Rows[counter]["rpe_profesor"].ToString());
            }

            // With no teachers the combo stays disabled with no selection, so the Individual
            // report has nothing to generate.
            if (comboBoxProfesor.Items.Count > 0)
            {
                comboBoxProfesor.Enabled = true;
                comboBoxProfesor.SelectedIndex = 0;
            }
        }

        private void comboBoxProfesor_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Ignores changes made while the list is being rebuilt with the combo disabled.
            if (comboBoxProfesor.Enabled)
            {
                textBoxProfesor.Text = comboBoxProfesor.Text;
                ocultaElReporte();
            }
        }

        /// <summary>
        /// Builds one teacher's timetable and inserts it into the temporary table under id. Returns
        /// false, inserting nothing, when no header data is found: no subjects, no activities and,
        /// outside next-semester mode, no empty-appointment row.
        /// </summary>
        private bool generaInfoCeldas(long id, string clave_ciclo_escolar, string clave_periodo, decimal rpe_profesor)
        {
            //reinicia contador
            g_horas_esta_propuesta = 0;

            //extrae nombre de las variables
            String ren = "~~~~~~~~~~~~~~";

            //separa todos los renglones
            string[] ren_con_info = ren.Split('~');

            //crea una lista de informacion que llenará el reporte
            ArrayList info_celdas = new ArrayList();
            // 90 cells are 15 hour-rows (7:00 to 21:00) times 6 days, Monday to Saturday; each
            // starts as a single space so empty cells are not blank strings.
            for (int counter = 1; counter <= 90; counter++)
            {
                info_celdas.Add(" ");
            }

            //busca materias del profesor
            DataTable data_materias = horarioDeMateriasTableAdapter.GetData(clave_ciclo_escolar, clave_periodo, rpe_profesor);

            //busca actividades del profesor
            DataTable data_actividades = horarioDeActividadesTableAdapter.GetData(clave_ciclo_escolar, clave_periodo, rpe_profesor);

            //llena lista de info_celdas
            llenaCeldas(data_materias, ref info_celdas, rpe_profesor.ToString());
            // Activities are placed after subjects, so an activity in the same cell overwrites the
            // subject's text; both still add to the hour count.
            llenaCeldas(data_actividades, ref info_celdas, rpe_profesor.ToString());

            //llena lista de renglones con info_celdas de info_celdas
            llenaListaDeInformacion(info_celdas, ref ren_con_info);

            //obtiene el datatable con los datos del encabezado
            DataTable datos = new DataTable();
            // Header fields come from subjects if there are any, then activities, then in
            // next-semester mode the empty-appointment query; otherwise the table stays empty.
            if (data_materias.Rows.Count > 0) datos = data_materias;
            else if (data_actividades.Rows.Count > 0) datos = data_actividades; 
            else if (textBoxPeriodo.Text.Contains("SIGUIENTE SEMESTRE")) datos = datos_NombramientoVacioTableAdapter.GetData(rpe_profesor); 

            //llena datos del encabezado
            String horas_esta_propuesta = "", desc_periodo = "", nombre_profesor = "", horas_definitivas = "", diferencia_horas = "";
            // An empty datos leaves horas_esta_propuesta as "", which is the signal tested just
            // below.
            obtenDatosDelEncabezado(datos, clave_ciclo_escolar, clave_periodo,
                                            ref horas_esta_propuesta, ref desc_periodo,
                                            ref nombre_profesor, ref horas_definitivas,
                                            ref diferencia_horas);

            //Revisa si es un datatable con info, la cual se guarda en la tabla "temporal" de ImprimeMapasDeHorariosTableAdapter
            if (horas_esta_propuesta != "")
                imprimeMapasDeHorariosTableAdapter.Inserta(id, clave_ciclo_escolar, clave_periodo, rpe_profesor,
                                                           horas_esta_propuesta, desc_periodo, nombre_profesor, horas_definitivas, diferencia_horas,
                                                           ren_con_info[0], ren_con_info[1], ren_con_info[2], ren_con_info[3],
                                                           ren_con_info[4], ren_con_info[5], ren_con_info[6], ren_con_info[7],
                                                           ren_con_info[8], ren_con_info[9], ren_con_info[10], ren_con_info[11],
                                                           ren_con_info[12], ren_con_info[13], ren_con_info[14]);
            else return false;

            // The 15 row strings fill the report's fifteen hour columns in order.
            return true;
        }

        private void generaReporte()
        {
            // The table adapter clears the bound table before filling, so the report shows only
            // what the temporary table holds at this moment; this must run before that table is
            // cleared.
            horarioDelProfesorTableAdapter.Fill(this.escolarDataSet.HorarioDelProfesor);

            this.reportViewerHorarioDelProfesor.RefreshReport();
        }

        private void obtenDatosDelEncabezado(DataTable datos, string clave_ciclo_escolar, string clave_periodo,
                                             ref string horas_esta_propuesta, ref string desc_periodo,
                                             ref string nombre_profesor, ref string horas_definitivas,
                                             ref string diferencia_horas)
        {
            // The header radio buttons count only while their panel is visible, which is only in
            // next-semester mode.
            if (panelTipoEncabezado.Visible)
            {
                if (radioButtonEnbabezado2.Checked)
                    desc_periodo = "DISPONIBILIDAD DE HORARIO DEL PROFESOR\r\n";
                else
                    desc_periodo = "PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n";
            }
            else desc_periodo = "PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n";
            // The period line follows the same code mapping as the period combo, wrapped as
            // "(PERIODO: ...)"; an unknown code adds nothing.
            desc_periodo += clave_periodo == "S1" ? "(PERIODO: AGOSTO - DICIEMBRE " + clave_ciclo_escolar.Split('-')[0] + ")"
                         : clave_periodo == "S2" ? "(PERIODO: ENERO - JUNIO " + clave_ciclo_escolar.Split('-')[1] + ")"
                         : clave_periodo == "IV" ? "(PERIODO: INVIERNO " + clave_ciclo_escolar.Split('-')[0] + ")"
                         : clave_periodo == "VE" ? "(PERIODO: VERANO " + clave_ciclo_escolar.Split('-')[1] + ")"
                         : clave_periodo == "AN" ? "(PERIODO: AÑO " + clave_ciclo_escolar.Split('-')[0] + ")" : "" ;

            // With no rows the ref strings keep their caller values, so horas_esta_propuesta stays
            // "".
            if (datos.Rows.Count > 0)
            {
                // '¥' in stored names is replaced by 'Ñ' in each name part.
                nombre_profesor = datos.Rows[0]["apellido_paterno_profesor"].ToString().Trim().Replace('¥', 'Ñ') + " "
                                + datos.Rows[0]["apellido_materno_profesor"].ToString().Trim().Replace('¥', 'Ñ') + " "
                                + datos.Rows[0]["nombre_profesor"].ToString().Trim().Replace('¥', 'Ñ');
                // Only S1 and S2 have definitive hours; any other period compares against 0.
                horas_definitivas = clave_periodo == "S1" ? datos.Rows[0]["horas_periodo1"].ToString()
                                  : clave_periodo == "S2" ? datos.Rows[0]["horas_periodo2"].ToString()
                                  : "0";
                // Difference is proposed minus definitive hours. For example, 18 placed slots
                // against horas_periodo1 of "20" gives "-2".
                int hn = g_horas_esta_propuesta - Convert.ToInt32(horas_definitivas);
                diferencia_horas = hn.ToString();
                horas_esta_propuesta = g_horas_esta_propuesta.ToString();
            }
        }

        /// <summary>
        /// Used for both subjects and activities; each hour slot of each row is written as one cell
        /// and counted.
        /// </summary>
        private void llenaCeldas(DataTable materias, ref ArrayList celdas, string rpe_profesor)
        {
            //revisa las materias
            for (int materia_counter = 0; materia_counter < materias.Rows.Count; materia_counter++)
            {
                //imprime el horario
                string id_renglon_columna = dameRengloesYColumnasDelHorario(materias.Rows[materia_counter]["hora_inicio"].ToString(),
                                                                            materias.Rows[materia_counter]["hora_final"].ToString(),
                                                                            materias.Rows[materia_counter]["dias"].ToString());

                // Rows with no usable days or hours give an empty string and are skipped.
                if (id_renglon_columna != "")
                {
                    //obtiene renglones
                    string[] renglones = id_renglon_columna.Split('~');

                    // Each item is "day.row", as built by dameRengloesYColumnasDelHorario.
                    for (int renglon = 0; renglon < renglones.Length; renglon++)
                    {
                        //obtiene el dia (0=lunes, 5=sabado, ...) y el número de renglon (0 =7:00-8:00, 13=20:00-21:00)
                        String[] dia_y_num_celda = renglones[renglon].Split('.');

                        //grupo_cuando_sea_actividades
                        string grupo = materias.Rows[materia_counter]["clave_grupo"].ToString() == "--" ? "" : " - " + materias.Rows[materia_counter]["clave_grupo"].ToString();

                        //reemplaza el simbolo de las Ñ's
                        string materia_nombre = materias.Rows[materia_counter]["nombre_materia"].ToString().Trim();
                        // Replaces '¥' with 'Ñ' in the subject name.
                        materia_nombre = materia_nombre.Replace('¥', 'Ñ');

                        // activo o en descarga
                        string estatus_materia = "";
                        // A "--" group marks an activity, which is always shown as ACTIVO.
                        if (grupo != "")
                        {
                            // Status 1 or 2 shows ACTIVO and 8 shows DESCARGA; any other status
                            // adds no status line.
                            if (materias.Rows[materia_counter]["clave_materia_estatus"].ToString() == "1" ||
                                materias.Rows[materia_counter]["clave_materia_estatus"].ToString() == "2")
                                estatus_materia = "\r\nACTIVO";
                            else if (materias.Rows[materia_counter]["clave_materia_estatus"].ToString() == "8")
                                estatus_materia = "\r\nDESCARGA";

                        }
                        else estatus_materia = "\r\nACTIVO";

                        // The cell index is row * 6 + day. For example, Wednesday (day 2) at 10:00
                        // (row 3) fills cell 20. Hours outside the 15 grid rows are not placed in
                        // any cell.
                        int indice_celda = (Convert.ToInt32(dia_y_num_celda[1]) * 6) + Convert.ToInt32(dia_y_num_celda[0]);
                        // Cell text is the name, then habitat plus group, then room plus status,
                        // on separate lines.
                        if (indice_celda >= 0 && indice_celda < celdas.Count)
                            celdas[indice_celda] =
                        materia_nombre + "\r\n" +
                        materias.Rows[materia_counter]["clave_habitat"].ToString() +
                        grupo + "\r\n" +
                        materias.Rows[materia_counter]["clave_salon"].ToString().Trim() + estatus_materia;

                        // Counted even when the cell lies outside the grid, so the proposed hours
                        // can exceed the hours shown.
                        g_horas_esta_propuesta++;
                    }
                }
            }
        }

        /// <summary>
        /// renglones must hold exactly 15 entries, because 15 rows of 6 days use all 90 cells.
        /// </summary>
        private void llenaListaDeInformacion(ArrayList celdas, ref string[] renglones)
        {
            // Row r (hour 7 + r) joins its six day cells, Monday to Saturday (cells r*6 .. r*6+5),
            // with '~' into the report's column horarioNN.
            for (int renglon = 0; renglon < renglones.Length; renglon++)
            {
                string[] dias = new string[6];
                for (int dia = 0; dia < 6; dia++) dias[dia] = celdas[renglon * 6 + dia].ToString();
                renglones[renglon] = string.Join("~", dias);
            }
        }

        /// <summary>
        /// Returns "day.row" pairs joined by '~' for every hour of every listed day. For example,
        /// dias "135" from 9 to 11 gives "0.2~0.3~2.2~2.3~4.2~4.3".
        /// </summary>
        private string dameRengloesYColumnasDelHorario(string hora_inicio, string hora_final, string dias)
        {
            string r = "";
            for (int pos_dia = 0; pos_dia < dias.Length; pos_dia++)
            {
                // Starts at -1 so digit 1 becomes day 0 (Monday); '0', spaces and any non-digit
                // leave -1 and are skipped.
                int dia = -1;
                try { dia += Convert.ToInt32(dias[pos_dia].ToString().Trim()); }
                catch { dia = -1; }
                
                if (dia > -1)
                {
                    int inicio = -1;
                    // Hours are parsed as decimals and truncated, so 9.5 counts as 9; unparsable
                    // values skip the day.
                    try { inicio = (int)Convert.ToDecimal(hora_inicio); }
                    catch { inicio = -1; }
                
                    int final = -1;
                    try { final = (int)Convert.ToDecimal(hora_final); }
                    catch { final = -1; }
                
                    if (inicio > -1 && final > -1)//si las horas son validas
                    {
                        // The end hour is exclusive, so 9 to 11 fills the 9:00 and 10:00 rows
                        // only; an end at or before the start adds nothing.
                        for (int hora = inicio; hora < final; hora++)
                        {
                            // Hours before 7 give negative rows, and 22 or later gives rows past
                            // 14. Either falls outside the 90-cell grid and is left out there.
                            int renglon = hora - 7;
                            r += dia.ToString() + "." + renglon.ToString() + "~";
                        }
                    }
                }
            }
            // Drops the trailing '~' so Split in llenaCeldas yields no empty last item.
            if (r != "") r = r.Trim('~');
            return r;
        }

        private void textBoxPeriodo_Enter(object sender, EventArgs e)
        {
            // Moves focus to the heading label so the read-only text shown over the combo box does
            // not keep focus.
            labelEncabezado.Focus();
        }

        private void textBoxProfesor_Enter(object sender, EventArgs e)
        {
            labelEncabezado.Focus();
        }

        private void ocultaElReporte()
        {
            // Clears and cancels rendering only when the viewer is showing, so repeated calls do
            // nothing extra.
            if (reportViewerHorarioDelProfesor.Visible)
            {
                this.reportViewerHorarioDelProfesor.Visible = false;
                this.reportViewerHorarioDelProfesor.Clear();
                this.reportViewerHorarioDelProfesor.CancelRendering(1);
            }
        }

        private void buttonGenerar_Click(object sender, EventArgs e)
        {
            // Shows the wait image and defers the work to the timer tick, so the UI can repaint
            // before the blocking generation runs.
            buttonGenerar.Visible = false;
            this.pictureBoxEspera.Visible = true;
            timerGenerar.Start();
        }

        private void timerGenerar_Tick(object sender, EventArgs e)
        {
            // Stopping first makes the 25 ms timer fire once per click.
            timerGenerar.Stop();
            accionBoronGeneraReporte();
            buttonGenerar.Visible = true;
            pictureBoxEspera.Visible = false;
        }

        private void accionBoronGeneraReporte()
        {
            //borra tabla temporal
            imprimeMapasDeHorariosTableAdapter.Borra();

            //obtiene el id de la tabla (temporal), el periodo en texto y el periodo en codigo
            string ciclo = this.comboBoxPeriodo.Items[comboBoxPeriodo.SelectedIndex].ToString();
            // Item text split on '~' is [description and spaces, cycle, period]; the same item is
            // read twice for the two codes.
            string ciclo_cod = ciclo.Split('~')[1];
            string periodo = this.comboBoxPeriodo.Items[comboBoxPeriodo.SelectedIndex].ToString();
            string periodo_cod = periodo.Split('~')[2];
            bool continuar = false;
            // Each inserted teacher gets its own id in the temporary table; the loops raise it by
            // one per teacher, including those that insert nothing.
            int id = 1; // se usa en todas las busquedas como identifiacador 
            //individual
            if (radioButtonIndividual.Checked && comboBoxProfesor.SelectedIndex > -1)
            {
                // Individual needs a selected teacher; with none, no branch below runs either, so
                // no report is shown.
                decimal rpe = Convert.ToInt32(comboBoxProfesor.Items[comboBoxProfesor.SelectedIndex].ToString().Split('~')[1]);
                if (generaInfoCeldas(id, ciclo_cod, periodo_cod, rpe)) continuar = true;
            }
            //todos
            else if (radioButtonTiempoCompleto.Checked)
            {
                DataTable maestros = new DataTable();
                // In next-semester mode the full-time list is filtered by faculty and the current
                // cycle and period, the same filter as the teacher combo.
                if (textBoxPeriodo.Text.Contains("SIGUIENTE SEMESTRE"))
                    maestros = profesores_TC_SSTableAdapter.GetData(g_id_dependencia, g_clave_ciclo_escolar_act, g_periodo_act);
                else maestros = profesores_TiempoCompletoTableAdapter.GetData();
                for (int profesor = 0; profesor < maestros.Rows.Count; profesor++)
                {
                    // Any teacher who inserts a row is enough to show the report; the others are
                    // skipped.
                    if (generaInfoCeldas(id, ciclo_cod, periodo_cod, Convert.ToInt32(maestros.Rows[profesor]["rpe_profesor"].ToString())))
                        continuar = true;
                    id++;
                }
            }
            else if (radioButtonHoraClase.Checked)
            {
                DataTable maestros = new DataTable();
                // Same as the full-time branch, using the hora-clase queries.
                if (textBoxPeriodo.Text.Contains("SIGUIENTE SEMESTRE"))
                    maestros = profesores_HC_SSTableAdapter.GetData(g_id_dependencia, g_clave_ciclo_escolar_act, g_periodo_act);
                else maestros = profesores_HoraClaseTableAdapter.GetData();
                for (int profesor = 0; profesor < maestros.Rows.Count; profesor++)
                {
                    if (generaInfoCeldas(id, ciclo_cod, periodo_cod, Convert.ToInt32(maestros.Rows[profesor]["rpe_profesor"].ToString())))
                        continuar = true;
                    id++;
                }
            }
            else if (radioButtonTodos.Checked)
            {
                DataTable maestros = new DataTable();
                // Same as the full-time branch, using the queries for all teachers.
                if (textBoxPeriodo.Text.Contains("SIGUIENTE SEMESTRE"))
                    maestros = profesores_SIG_SEMTableAdapter.GetData(g_id_dependencia, g_clave_ciclo_escolar_act, g_periodo_act);
                else maestros = profesores_TodosTableAdapter.GetData();
                for (int profesor = 0; profesor < maestros.Rows.Count; profesor++)
                {
                    if (generaInfoCeldas(id, ciclo_cod, periodo_cod, Convert.ToInt32(maestros.Rows[profesor]["rpe_profesor"].ToString())))
                        continuar = true;
                    id++;
                }
            }

            //si hay algo para imprimir en el reporte Y si la tabla temporal no está vacia, imprime
            if (continuar == true)
            {
                // Nothing is shown, and no message is given, when no teacher produced a row.
                generaReporte();
                this.reportViewerHorarioDelProfesor.Visible = true;
            }

            //borra tabla temporal
            imprimeMapasDeHorariosTableAdapter.Borra();
        }

        private void muestraProfesores()
        {
            labelProfesor.Visible = true;
            comboBoxProfesor.Visible = true;
            textBoxProfesor.Visible = true;
            // The period text box sits at the combo's location but is narrower, so bringing it
            // forward covers the combo's text and leaves its right edge uncovered.
            textBoxPeriodo.BringToFront();
        }

        private void ocultaProfesores()
        {
            labelProfesor.Visible = false;
            comboBoxProfesor.Visible = false;
            textBoxProfesor.Visible = false;
            // The teacher text box is brought forward even while hidden, so it already covers the
            // combo when muestraProfesores shows it.
            textBoxProfesor.BringToFront();
        }

        private void radioButtonIndividual_CheckedChanged(object sender, EventArgs e)
        {
            // CheckedChanged fires for both the button being checked and the one being unchecked,
            // so each switch runs two of these handlers; every one hides the current report.
            muestraProfesores();
            ocultaElReporte();
        }

        private void radioButtonTiempoCompleto_CheckedChanged(object sender, EventArgs e)
        {
            ocultaProfesores();
            ocultaElReporte();
        }

        private void radioButtonHoraClase_CheckedChanged(object sender, EventArgs e)
        {
            ocultaProfesores();
            ocultaElReporte();
        }

        private void radioButtonTodos_CheckedChanged(object sender, EventArgs e)
        {
            ocultaProfesores();
            ocultaElReporte();
        }
    }
}
