/*
 * Builds a printable weekly timetable report of teaching proposals for one teacher or for a whole
 * group of teachers, after checking the Windows user's directory groups. Loading is staged through
 * two timers: the first fills the period and teacher lists, and the second, used only when a
 * teacher was preselected, generates the report without user input. Generation empties a print
 * table, writes one row per assignment detail for each teacher through
 * ImprimeMapasDeHorariosTableAdapter.Inserta, then fills the Imprime table that the report viewer
 * is bound to. Each inserted row carries the header data and fifteen hour rows of six day cells,
 * built by llenaCeldas and llenaListaDeInformacion. Changing any selection hides the report that
 * is on screen.
 */
using System;
using System.Collections;
using System.Data;
using System.Security.Principal;
using System.DirectoryServices;
using System.Text;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.Reporting.WinForms;

namespace HorarioCompletoProfesor
{
    public partial class FormHorarioCompleto : Form
    {
        #region Declaraciones

        /// <summary>
        /// Running count of the day-hour slots for the teacher being processed. generaInfoCeldas
        /// resets it, llenaCeldas adds to it, and obtenDatosDelEncabezado reads it, so those three
        /// calls must happen in that order for each teacher.
        /// </summary>
        private int g_horas_esta_propuesta = 0;
        /// <summary>
        /// Goes between each combo item's visible text and its keys. Because the string ends in
        /// '~', Split('~') on an item returns the padded text at [0] and the keys from [1] on.
        /// </summary>
        private string g_separador = "                                                                                                                                                                                                                                                                                                       ~";
        private string CADENA_CONEXION = "";
        /// <summary>
        /// When true, activity schedules are added to the grid, and detail rows whose group is
        /// "~~~" are inserted instead of skipped.
        /// </summary>
        private bool MOSTRAR_ACTIVIDADES = false;
        private string CLAVE_CICLO_PRESELECC = "";
        private string PERIODO_PRESELEC = "";
        private string PROFESOR_PRESELEC = "";
        #endregion 
        //
        // CONSTRUCTOR DE CLASE
        //
        public FormHorarioCompleto(string cadena_conexion, string clave_ciclo_preselec, string periodo_preselec, string profesor_preselec, bool mostrar_actividades)
        {
            // The table adapters only exist once InitializeComponent has run, so the connection
            // string can only be applied after this call.
            InitializeComponent();
            CADENA_CONEXION = cadena_conexion;
            CLAVE_CICLO_PRESELECC = clave_ciclo_preselec;
            PERIODO_PRESELEC = periodo_preselec;
            PROFESOR_PRESELEC = profesor_preselec;
            MOSTRAR_ACTIVIDADES = mostrar_actividades;
            // The five constructor values are stored before Load runs, because Load and the timer
            // ticks read them.
            cambiaCadenaConexion(CADENA_CONEXION);
        }
        //
        // MÉTODO PARA ESTABLECER LA CADENA DE CONEXIÓN A LAS TABLAS
        //
        private void cambiaCadenaConexion(string cadena_conexion)
        {
            // A chained assignment that gives all ten adapters the same connection string. An
            // adapter created in the designer but left out of this chain keeps its own default
            // connection.
            horarioDeMateriasTableAdapter.Connection.ConnectionString =
            horarioDeActividadesTableAdapter.Connection.ConnectionString =
            ImprimeTableAdapter.Connection.ConnectionString =
            imprimeMapasDeHorariosTableAdapter.Connection.ConnectionString =
            detalleNombramientoProfesorTableAdapter.Connection.ConnectionString =
            profesoresTableAdapter.Connection.ConnectionString =
            profesores_TodosTableAdapter.Connection.ConnectionString =
            buscaPeriodosTableAdapterTableAdapter.Connection.ConnectionString =
            profesores_HoraClaseTableAdapter.Connection.ConnectionString =
            profesores_TiempoCompletoTableAdapter.Connection.ConnectionString = cadena_conexion;
        }
        //
        // CARGA DE LAS VENTANA
        //
        private void FormHorarioCompleto_Load(object sender, EventArgs e)
        {
            // If the permission check fails, the form closes during Load and neither timer is
            // started.
            if (permisosDelUsuario())
            {
                // With a preselected teacher the control panel stays hidden (it is not visible in
                // the designer) and the report panel moves left to x = 121. Without one, the
                // controls are shown and no report is generated automatically.
                if (PROFESOR_PRESELEC != "")
                    panelReporte.Location = new System.Drawing.Point(121, 57);
                else
                    panelControles.Visible = true;

                // The 20 ms timer runs the database work after Load has returned, from a later
                // message-loop tick.
                timerInicia.Start();
            }
            else
            {
                Close();
            }
        }
        //
        // OBTIENE INFO
        //
        private void timerInicia_Tick(object sender, EventArgs e)
        {
            // The timer stops itself first, so this tick runs only once.
            timerInicia.Stop();

            formateaReportViewer();
            llenaPeriodos();
            llenaListaDeMaestros();
            // The automatic report starts from a second timer, so it runs only after both combos
            // have been filled and preselected.
            if (PROFESOR_PRESELEC != "")
                timerMuestraEnAutomatico.Start();

            // The waiting image stays visible until the lists have been loaded.
            pictureBoxEspera.Visible = false;
        }
        //
        // GENERA EL REPORTE AUTOMÁTICAMENTE
        //
        private void timerMuestraEnAutomatico_Tick(object sender, EventArgs e)
        {
            // The timer stops before generating, so the report is built only once.
            timerMuestraEnAutomatico.Stop();
            accionBoronGeneraReporte();
        }
        //
        // LLENA LA LISTA DE PROFESORES
        //
        private void llenaListaDeMaestros()
        {
            // The combo is disabled while it is refilled, so comboBoxProfesor_SelectedIndexChanged
            // does nothing while items are cleared and added.
            comboBoxProfesor.Enabled = false;
            comboBoxProfesor.Items.Clear();
            DataTable dt;
            dt = profesoresTableAdapter.GetData();

            // If no row matches PROFESOR_PRESELEC, the first teacher is selected. If several rows
            // match, the last one wins.
            int indice_preseleccionado = 0;
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                // The name is built as paternal surname, maternal surname, given name, each
                // trimmed, with the listed characters replaced by Ñ or Ü.
                string nombre = dt.Rows[i]["apellido_paterno"].ToString().Trim().
                    Replace("¥", "Ñ").
                    Replace("Ð", "Ñ").
                    Replace("¦", "Ü") + " " +
                    dt.Rows[i]["apellido_materno"].ToString().Trim().
                    Replace("¥", "Ñ").
                    Replace("Ð", "Ñ").
                    Replace("¦", "Ü") + " " +
                    dt.Rows[i]["nombre"].ToString().Trim().
                    Replace("¥", "Ñ").
                    Replace("Ð", "Ñ").
                    Replace("¦", "Ü");

                // The key after the separator is what accionBoronGeneraReporte reads back with
                // Split('~')[1].
                comboBoxProfesor.Items.Add(nombre + g_separador + dt.Rows[i]["rpe_profesor"].ToString());

                if (dt.Rows[i]["rpe_profesor"].ToString() == PROFESOR_PRESELEC)
                    indice_preseleccionado = i;
            }
            if (comboBoxProfesor.Items.Count > 0)
            {
                // The combo is enabled before SelectedIndex is set, so the change handler runs and
                // copies the chosen text into textBoxProfesor.
                comboBoxProfesor.Enabled = true;
                comboBoxProfesor.SelectedIndex = indice_preseleccionado;
            }
        }
        //
        // LLENA LISTA DE PERÍODOS
        //
        private void llenaPeriodos()
        {
            comboBoxPeriodo.Enabled = false;
            comboBoxPeriodo.Items.Clear();
            DataTable dt;
            dt = buscaPeriodosTableAdapterTableAdapter.GetData();

            // Both the cycle key and the period code must match the preselection. Otherwise index
            // 0 is used.
            int indice_preseleccionado = 0;
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                string periodo = dt.Rows[i]["periodo"].ToString();
                string cve_ciclo = dt.Rows[i]["clave_ciclo_escolar"].ToString();
                // The description takes the first or the second year of a cycle key shaped "X-Y":
                // S1, IV and AN use X, while S2 and VE use Y. An unknown code gives an empty
                // description, but the item is still added.
                string desc_periodo = (periodo == "S1") ? "AGOSTO - DICIEMBRE DEL " + cve_ciclo.Split('-')[0] :
                    (periodo == "S2") ? "ENERO - JUNIO DEL " + cve_ciclo.Split('-')[1] :
                    (periodo == "IV") ? "INVIERNO DEL " + cve_ciclo.Split('-')[0] :
                    (periodo == "VE") ? "VERANO DEL " + cve_ciclo.Split('-')[1] :
                    (periodo == "AN") ? "AÑO : " + cve_ciclo.Split('-')[0] : "";

                // The item is stored as description, separator, cycle key, '~', period code.
                // Split('~') then yields the cycle at [1] and the period at [2].
                comboBoxPeriodo.Items.Add(desc_periodo
                    + g_separador + dt.Rows[i]["clave_ciclo_escolar"].ToString() +
                    "~" + dt.Rows[i]["periodo"].ToString());

                // Preselection needs an exact match on both the cycle key and the period code, not
                // just one of them.
                if (dt.Rows[i]["clave_ciclo_escolar"].ToString() == CLAVE_CICLO_PRESELECC &&
                    dt.Rows[i]["periodo"].ToString() == PERIODO_PRESELEC)
                    indice_preseleccionado = i;
            }
            if (comboBoxPeriodo.Items.Count > 0)
            {
                comboBoxPeriodo.Enabled = true;
                comboBoxPeriodo.SelectedIndex = indice_preseleccionado;
            }
        }
        //
        // VALIDA LOS PERMISOS DEL USUARIO
        //
        private bool permisosDelUsuario()
        {
            string userName = WindowsIdentity.GetCurrent().Name;
            // Only the part after the backslash is kept, because the directory search filters on
            // sAMAccountName.
            userName = userName.Substring(userName.IndexOf('\\') + 1);

            // The directory root comes from the application setting "directorio". The user name is
            // escaped before it is placed in the filter.
            DirectorySearcher search = new DirectorySearcher(new DirectoryEntry(Properties.Settings.Default.directorio));
            search.Filter =
              String.Format("sAMAccountName={0}", escapaFiltroLdap(userName));

            search.PropertiesToLoad.Add("memberOf");
            StringBuilder groupNames = new StringBuilder();

            SearchResult result = null;

            try
            {
                result = search.FindOne();
            }
            catch
            {
                // Any search failure is treated like "user not found", so the method returns false
                // and no exception reaches the caller.
                result = null;
            }

            if (result != null)
            {
                int propertyCount = result.Properties["memberOf"].Count;

                // A user who belongs to no groups is refused at once.
                if (propertyCount == 0)
                    return false;

                for (int propertyCounter = 0;
                    propertyCounter < propertyCount;
                    propertyCounter++)
                {
                    groupNames.Append((String)result.Properties["memberOf"][propertyCounter]);
                    groupNames.Append("\n");
                }

                // All group names are joined with newlines and matched by substring, so access is
                // granted when any membership string contains one of the four names anywhere in
                // it.
                if (groupNames.ToString().Contains("SupervisoresEscolarVisual") || groupNames.ToString().Contains("grupo-computacion") ||
                    groupNames.ToString().Contains("computo-maestros") || groupNames.ToString().Contains("DireccionEscolarVisual"))
                {
                    return true;
                }
            }
            return false;
        }
        //
        // ESCAPA LOS CARACTERES ESPECIALES DEL FILTRO LDAP
        //
        private string escapaFiltroLdap(string valor)
        {
            // Each filter special character is replaced by a backslash and its two hex digits. For
            // example, "a*b" becomes "a\2ab". Every other character is copied unchanged.
            StringBuilder escapado = new StringBuilder();
            foreach (char c in valor)
            {
                switch (c)
                {
                    case '\\': escapado.Append("\\5c"); break;
                    case '*': escapado.Append("\\2a"); break;
                    case '(': escapado.Append("\\28"); break;
                    case ')': escapado.Append("\\29"); break;
                    case '\0': escapado.Append("\\00"); break;
                    default: escapado.Append(c); break;
                }
            }
            return escapado.ToString();
        }
        //
        // DA FORMATO AL REPORTE VIEWER Y DATOS GENERALES DE COMIENZO
        //
        private void formateaReportViewer()
        {
            // The viewer is shown in print layout, zoomed to fit the page width.
            reportViewer1.SetDisplayMode(DisplayMode.PrintLayout);
            reportViewer1.ZoomMode = ZoomMode.PageWidth;
            reportViewer1.ZoomPercent = 75;
        }
        //
        // GENERÓ LA INFORMACIÓN DE LAS CELDAS PARA QUE SEA TOMADA POR EL REPORTE
        //
        private bool generaInfoCeldas(ref long id, string clave_ciclo_escolar, string clave_periodo, decimal rpe_profesor)
        {
            // The counter is reset here so that hours from the previous teacher in the batch loop
            // are not carried over.
            g_horas_esta_propuesta = 0;

            // Fourteen '~' characters split into 15 empty strings, one per hour row, matching
            // renglones[0] to renglones[14] in the Inserta call.
            string[] renglones = ("~~~~~~~~~~~~~~").Split('~');
            ArrayList celdas_info = new ArrayList();
            for (int i = 1; i <= 90; i++)
                celdas_info.Add(" ");

            DataTable dtmaterias = horarioDeMateriasTableAdapter.GetData(clave_ciclo_escolar, clave_periodo, rpe_profesor);
            DataTable dtactividades = new DataTable();
            // When activities are off, dtactividades stays an empty table with no columns. It is
            // never filled or read by llenaCeldas in that case.
            if (MOSTRAR_ACTIVIDADES)
                dtactividades = horarioDeActividadesTableAdapter.GetData(clave_ciclo_escolar, clave_periodo, rpe_profesor);

            //
            // CARGA EN LOS ARRAYS LAS MATERIAS Y/O ACTIVIDADES
            //
            llenaCeldas(dtmaterias, ref celdas_info);
            if (MOSTRAR_ACTIVIDADES)
                llenaCeldas(dtactividades, ref celdas_info);

            llenaListaDeInformacion(celdas_info, ref renglones);

            // The header comes from the subjects table if it has rows, otherwise from the
            // activities table. If both are empty, the header values stay "" and the method
            // returns false.
            DataTable dt_info = new DataTable();
            if (dtmaterias.Rows.Count > 0)
                dt_info = dtmaterias;
            else if (dtactividades.Rows.Count > 0)
                dt_info = dtactividades;

            string horas_esta_propuesta = "";
            string desc_periodo = "";
            string nombre_profesor = "";
            string horas_definitivas = "";
            string diferencia_horas = "";
            // horas_esta_propuesta is set only when dt_info has rows, which makes it the signal
            // for "this teacher has something to print".
            obtenDatosDelEncabezado(dt_info, clave_ciclo_escolar, clave_periodo, ref horas_esta_propuesta,
                ref desc_periodo, ref nombre_profesor, ref horas_definitivas, ref diferencia_horas);


            //
            // REALIZA LA INSERCIÓN
            //
            if (horas_esta_propuesta != "")
            {
                DataTable dt_detalle = detalleNombramientoProfesorTableAdapter.GetData(rpe_profesor, clave_ciclo_escolar, clave_periodo);
                if (dt_detalle.Rows.Count > 0)
                {
                    for (int i = 0; i < dt_detalle.Rows.Count; i++)
                    {
                        string desc_estatus = "";
                        // Rows whose group is "~~~" get no status suffix. For other rows, status
                        // "1" adds ACTIVO and "8" adds DESCARGA; any other status adds nothing.
                        if (dt_detalle.Rows[i]["clave_grupo"].ToString() != "~~~")
                        {
                            if (dt_detalle.Rows[i]["clave_materia_estatus"].ToString() == "1")
                                desc_estatus = ",\r\nACTIVO";
                            else if (dt_detalle.Rows[i]["clave_materia_estatus"].ToString() == "8")
                                desc_estatus = ",\r\nDESCARGA";
                        }

                        bool proceder = true;
                        // Rows whose group is "~~~" are skipped unless activities are shown.
                        if (dt_detalle.Rows[i]["clave_grupo"].ToString() == "~~~" && !MOSTRAR_ACTIVIDADES)
                            proceder = false;
                        if (proceder)
                            imprimeMapasDeHorariosTableAdapter.Inserta(id, clave_ciclo_escolar, clave_periodo, rpe_profesor,
                                desc_periodo, nombre_profesor, horas_esta_propuesta, horas_definitivas, diferencia_horas,
                            renglones[0], renglones[1], renglones[2], renglones[3], renglones[4], renglones[5], renglones[6], renglones[7],
                            renglones[8], renglones[9], renglones[10], renglones[11], renglones[12], renglones[13], renglones[14],
                            dt_detalle.Rows[i]["clave_habitat"].ToString(), dt_detalle.Rows[i]["clave_grupo"].ToString(),
                            dt_detalle.Rows[i]["nombre_materia_actividad"].ToString() + desc_estatus,
                            dt_detalle.Rows[i]["dias"].ToString(), Convert.ToDecimal(dt_detalle.Rows[i]["hora_inicio"].ToString()),
                            Convert.ToDecimal(dt_detalle.Rows[i]["hora_final"].ToString()),
                            dt_detalle.Rows[i]["clave_salon"].ToString(), dt_detalle.Rows[i]["tipo_nombramiento"].ToString(),
                            dt_detalle.Rows[i]["apellido_paterno_sustituye"].ToString() + " " +
                            dt_detalle.Rows[i]["apellido_materno_sustituye"].ToString() + " " +
                            dt_detalle.Rows[i]["nombre_sustituye"].ToString(),
                            dt_detalle.Rows[i]["motivo"].ToString());

                        // id advances for every detail row, inserted or skipped, and the caller
                        // advances it again after each teacher. For example, a teacher with 3 rows
                        // starting at id 1 uses ids 1 to 3, and the next teacher starts at 5.
                        id++;
                    }
                }
                else
                    return false; //REGRESA FALSE, PORQUE NO HAY NADA QUÉ IMPRIMIR
            }
            else
                return false; //REGRESA FALSE, PORQUE NO HAY NADA QUÉ IMPRIMIR

            // true means detail rows existed, even if all of them were skipped by the "~~~" rule
            // above.
            return true;
        }
        //
        // LLENA LAS CELDAS CON FORMATO
        //
        private void llenaCeldas(DataTable materias, ref ArrayList celdas)
        {
            // Rows are applied in order, so a later row that covers the same day-hour cell
            // overwrites the earlier text. This includes activities applied after subjects.
            for (int i = 0; i < materias.Rows.Count; i++)
            {
                string renglones_columnas =
                    dameRengloesYColumnasDelHorario
                        (materias.Rows[i]["hora_inicio"].ToString(),
                            materias.Rows[i]["hora_final"].ToString(), materias.Rows[i]["dias"].ToString());
                // An empty result means no valid day or hour, and the row adds nothing and counts
                // nothing.
                if (renglones_columnas != "")
                {
                    string[] celdas_dentro_cuadro = renglones_columnas.Split('~');

                    for (int x = 0; x < celdas_dentro_cuadro.Length; x++)
                    {
                        string[] cuadro = celdas_dentro_cuadro[x].Split('.');
                        // A group of "--" is shown with no group suffix and is always labeled
                        // ACTIVO below.
                        string clave_grupo = (materias.Rows[i]["clave_grupo"].ToString() == "--") ?
                            "" : " - " + materias.Rows[i]["clave_grupo"].ToString();

                        string nombre_materia = materias.Rows[i]["nombre_materia"].ToString();
                        nombre_materia = nombre_materia.Trim()
                            .Replace("¥", "Ñ")
                            .Replace("Ð", "Ñ")
                            .Replace("¦", "Ü");

                        int piezas_nombre = 1;
                        // This inserts a space every 22 characters so the report can wrap long
                        // names. Each insert shifts the text by one, so later breaks fall one
                        // character earlier. piezas_nombre ends as the number of
                        // 22-character pieces.
                        for (var k = 22; k < nombre_materia.Length; k += 22)
                        {
                            nombre_materia = nombre_materia.Insert(k - 1, " ");
                            piezas_nombre++;
                        }

                        string desc_estatus = "";
                        if (clave_grupo != "")
                        {
                            if (materias.Rows[i]["clave_materia_estatus"].ToString() == "1" || materias.Rows[i]["clave_materia_estatus"].ToString() == "2")
                                desc_estatus = "\r\nACTIVO";
                            else if (materias.Rows[i]["clave_materia_estatus"].ToString() == "8")
                                desc_estatus = "\r\nDESCARGA";
                        }
                        else
                            desc_estatus = "\r\nACTIVO";

                        // A name split into three or more pieces uses "-" instead of a line break
                        // between fields. For example, a 50-character name gets two inserted
                        // spaces, gives 3 pieces, and uses "-".
                        string fin = piezas_nombre >= 3 ? "-" : "\r\n";

                        // Each cell is addressed as row * 6 + day, so the grid is stored row by
                        // row with six day columns. A class on day "1" from 9 to 11 gives
                        // "0.2~0.3" and fills cells 12 and 18. The 90 placeholder cells are 15
                        // hour rows of 6 days.
                        // Hours outside the 15 grid rows are not placed in any cell.
                        int indice_celda = (Convert.ToInt32(cuadro[1]) * 6) + Convert.ToInt32(cuadro[0]);
                        if (indice_celda >= 0 && indice_celda < celdas.Count)
                            celdas[indice_celda] =
                            nombre_materia + fin + materias.Rows[i]["clave_habitat"].ToString()
                            + clave_grupo + fin + materias.Rows[i]["clave_salon"].ToString()
                            + desc_estatus;

                        // The counter goes up once for each slot returned by
                        // dameRengloesYColumnasDelHorario, whether or not the slot fell inside the
                        // 90-cell grid.
                        g_horas_esta_propuesta++;
                    }
                }
            } //FIN FOR
        }
        /// <summary>
        /// Expects celdas to hold at least renglones.Length × 6 items. With 15 rows that is exactly
        /// the 90 cells generaInfoCeldas creates.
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
        //
        // OBTIENE LAS CELDAS (DÍA.RENGLÓN) QUE OCUPA EL HORARIO, SEPARADAS POR '~'
        //
        private string dameRengloesYColumnasDelHorario(string hora_inicio, string hora_final, string dias)
        {
            string rengloncol = "";
            dias = dias.Trim();

            for (int i = 0; i < dias.Length; i++)
            {
                // Starting at -1 and adding the digit maps day "1" to column 0 and "6" to column
                // 5. A "0" gives -1 and is skipped.
                int dia = -1;
                try
                {
                    // A character that is not a digit makes the conversion throw. The day is then
                    // set back to -1 and that character is ignored.
                    dia += Convert.ToInt32(dias[i].ToString().Trim());
                }
                catch
                {
                    dia = -1;
                }

                if (dia >= 0)
                {
                    int hi = -1;
                    try
                    {
                        // The decimal hour is truncated, so 9.5 is treated as 9. An hour that
                        // cannot be parsed makes the whole range be skipped.
                        hi = (int)Convert.ToDecimal(hora_inicio);
                    }
                    catch
                    {
                        hi = -1;
                    }
                    int hf = -1;
                    try
                    {
                        hf = (int)Convert.ToDecimal(hora_final);
                    }
                    catch
                    {
                        hf = -1;
                    }

                    if (hi >= 0 && hf >= 0)
                    {
                        // Each whole hour from the start up to, but not including, the end gives
                        // one slot. For days "25" from 13 to 15 the result is "1.6~1.7~4.6~4.7".
                        // If the end is not after the start, no slots are produced.
                        for (int x = hi; x < hf; x++)
                        {
                            int renglon = x - 7; // -7 ya que la primera hora es la 7 en el horario
                            rengloncol += dia + "." + renglon + "~";
                        }
                    }
                }
            }
            // Trim('~') removes the separator left after the last slot.
            if (rengloncol != "")
                rengloncol = rengloncol.Trim('~');

            return rengloncol;
        }
        //
        // LLENA LA INFORMACIÓN DEL ENCABEZADO
        //
        private void obtenDatosDelEncabezado(DataTable datos, string clave_ciclo_escolar, string clave_periodo,
            ref string horas_esta_propuesta, ref string desc_periodo, ref string nombre_profesor,
            ref string horas_definitivas, ref string diferencia_horas)
        {
            // The heading always starts with this line. Only the period code decides which period
            // text follows it.
            desc_periodo = "PROPUESTA DE NOMBRAMIENTO DEL PROFESOR\r\n";
            desc_periodo += (clave_periodo == "S1") ? "(PERIODO: AGOSTO - DICIEMBRE " + clave_ciclo_escolar.Split('-')[0] + ")" :
                (clave_periodo == "S2") ? "(PERIODO: ENERO - JUNIO " + clave_ciclo_escolar.Split('-')[1] + ")" :
                (clave_periodo == "IV") ? "(PERIODO: INVIERNO " + clave_ciclo_escolar.Split('-')[0] + ")" :
                (clave_periodo == "VE") ? "(PERIODO: VERANO " + clave_ciclo_escolar.Split('-')[1] + ")" :
                (clave_periodo == "AN") ? "(PERIODO: AÑO " + clave_ciclo_escolar.Split('-')[0] + ")" : "";

            // With no rows, the name, hours and difference keep the values the caller passed in,
            // which are empty strings.
            if (datos.Rows.Count > 0)
            {
                nombre_profesor = datos.Rows[0]["apellido_paterno_profesor"].ToString().Trim()
                    .Replace("¥", "Ñ")
                    .Replace("Ð", "Ñ")
                    .Replace("¦", "Ü") + " " +
                    datos.Rows[0]["apellido_materno_profesor"].ToString().Trim()
                    .Replace("¥", "Ñ")
                    .Replace("Ð", "Ñ")
                    .Replace("¦", "Ü") + " " +
                    datos.Rows[0]["nombre_profesor"].ToString().Trim()
                    .Replace("¥", "Ñ")
                    .Replace("Ð", "Ñ")
                    .Replace("¦", "Ü");
                // Defined hours are read only for S1 and S2. Other periods use "0", so the
                // difference equals the proposed hours.
                horas_definitivas = (clave_periodo == "S1") ? datos.Rows[0]["horas_periodo1"].ToString() :
                    (clave_periodo == "S2") ? datos.Rows[0]["horas_periodo2"].ToString() : "0";
                // Proposed minus defined hours. For example, 18 slots against 20 defined hours
                // gives "-2".
                int diferencia = g_horas_esta_propuesta - Convert.ToInt32(horas_definitivas);
                diferencia_horas = diferencia.ToString();
                horas_esta_propuesta = g_horas_esta_propuesta.ToString();
            }
        }
        //
        // GENERA EL REPORTE (MANDA A QUE SE LLENEN LAS TABLAS PARA IMPRESIÓN)
        //
        private void generaReporte()
        {
            // The viewer's data source is bound to escolarDataSet.Imprime, so that table must be
            // filled before RefreshReport.
            ImprimeTableAdapter.Fill(escolarDataSet.Imprime);
            reportViewer1.RefreshReport();
        }
        //
        // EVENTO DE GENERA REPORTE
        //
        private void buttonGenerar_Click(object sender, EventArgs e)
        {
            // The button is hidden while generation runs, so it cannot be clicked again until it
            // is shown.
            buttonGenerar.Visible = false;
            accionBoronGeneraReporte();
            buttonGenerar.BringToFront();
            buttonGenerar.Visible = true;
        }
        //
        // EVENTO DE GENERA REPORTE
        //
        private void accionBoronGeneraReporte()
        {
            //
            // BORRA DATOS VIEJOS
            //
            imprimeMapasDeHorariosTableAdapter.Borra();
            //
            // OBTIENE EL PERÍODO ACTUAL
            //
            string clave_ciclo_escolar = comboBoxPeriodo.Items[comboBoxPeriodo.SelectedIndex].ToString().Split('~')[1];
            // Needs a selected period: with SelectedIndex at -1, the Items lookup throws before
            // anything else runs.
            string periodo = comboBoxPeriodo.Items[comboBoxPeriodo.SelectedIndex].ToString().Split('~')[2];

            bool proceder = false;
            // The row id starts at 1 on every run, because the print table was just emptied by
            // Borra above.
            long id = 1;

            // Individual mode needs a selected teacher. Without one, no branch runs, proceder
            // stays false and no report is shown.
            if (radioButtonIndividual.Checked && comboBoxProfesor.SelectedIndex > -1)
            {
                //
                // PROFESOR INDIVIDUAL
                //
                decimal rpe_profesor = Convert.ToInt32(comboBoxProfesor.Items[comboBoxProfesor.SelectedIndex].ToString().Split('~')[1]);

                // The key is parsed as Int32 and then widened to decimal, the type the adapter
                // queries take.
                if (generaInfoCeldas(ref id, clave_ciclo_escolar, periodo, rpe_profesor))
                    proceder = true;
            }
            else if (radioButtonTiempoCompleto.Checked)
            {
                //
                // PROFESORES DE TIEMPO COMPLETO
                //
                DataTable dt = profesores_TiempoCompletoTableAdapter.GetData();

                for (int k = 0; k < dt.Rows.Count; k++)
                {
                    if (generaInfoCeldas(ref id, clave_ciclo_escolar, periodo, Convert.ToInt32(dt.Rows[k]["rpe_profesor"].ToString())))
                        proceder = true;

                    // A teacher with nothing to print still uses up one id here.
                    id++;
                }
            }
            else if (radioButtonHoraClase.Checked)
            {
                //
                // PROFESORES DE HORA CLASE
                //
                DataTable dt = profesores_HoraClaseTableAdapter.GetData();

                for (int k = 0; k < dt.Rows.Count; k++)
                {
                    if (generaInfoCeldas(ref id, clave_ciclo_escolar, periodo, Convert.ToInt32(dt.Rows[k]["rpe_profesor"].ToString())))
                        proceder = true;

                    id++;
                }
            }
            else if (radioButtonTodos.Checked)
            {
                //
                // PROFESORES ESCOLARIZADOS
                //
                DataTable dt = profesores_TodosTableAdapter.GetData();

                for (int k = 0; k < dt.Rows.Count; k++)
                {
                    if (generaInfoCeldas(ref id, clave_ciclo_escolar, periodo, Convert.ToInt32(dt.Rows[k]["rpe_profesor"].ToString())))
                        proceder = true;

                    id++;
                }
            }
            // The report is refreshed only when at least one teacher produced rows. Otherwise the
            // viewer keeps its current state.
            if (proceder)
            {
                generaReporte();
                reportViewer1.Visible = true;
            }
            //
            // BORRA DATOS VIEJOS
            //
            imprimeMapasDeHorariosTableAdapter.Borra();
        }
        /// <summary>
        /// The text box overlays the combo at the same position and shows its selection. Entering
        /// it moves focus to the header label, so the box can never keep focus.
        /// </summary>
        private void textBoxPeriodo_Enter(object sender, EventArgs e)
        {
            labelEncabezado.Focus();
        }
        private void textBoxProfesor_Enter(object sender, EventArgs e)
        {
            labelEncabezado.Focus();
        }
        private void comboBoxPeriodo_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The Enabled check skips the events fired while llenaPeriodos clears and refills the
            // list.
            if (comboBoxPeriodo.Enabled)
            {
                textBoxPeriodo.Text = comboBoxPeriodo.Text;
                ocultaElReporte();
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
        private void ocultaElReporte()
        {
            // The viewer is cleared only when it is visible, so repeated calls do no extra work.
            if (reportViewer1.Visible)
            {
                reportViewer1.Visible = false;
                reportViewer1.Clear();
                // Asks any report still rendering to stop, waiting at most 1 ms.
                reportViewer1.CancelRendering(1);
            }
        }
        /// <summary>
        /// The teacher label, combo and text box are shown only for the individual report. The
        /// other three radio handlers hide them.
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
        /// Every mode change hides the current report, so the report shown always matches the
        /// selected mode.
        /// </summary>
        private void radioButtonIndividual_CheckedChanged(object sender, EventArgs e)
        {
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
