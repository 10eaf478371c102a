// Stand-in for Microsoft ReportViewer for WinForms (Microsoft.Reporting.WinForms, local mode), which
// is not served. It holds only the members the code base calls and draws no report layout (.rdlc):
// RefreshReport shows, for each bound data source, its name and its rows as a plain grid, so what the
// program computed for the report can be seen.
using System;
using System.Collections;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public enum DisplayMode { Normal, PrintLayout }

    public enum ZoomMode { Percent, FullPage, PageWidth }

    public class ReportDataSource
    {
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource> { }

    public class LocalReport
    {
        public string ReportEmbeddedResource { get; set; }
        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();
    }

    public class ReportViewer : UserControl
    {
        private readonly FlowLayoutPanel hoja = new FlowLayoutPanel
        {
            Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false
        };

        public ReportViewer()
        {
            Controls.Add(hoja);
        }

        public LocalReport LocalReport { get; } = new LocalReport();
        public ZoomMode ZoomMode { get; set; } = ZoomMode.Percent;
        public int ZoomPercent { get; set; } = 100;
        private DisplayMode modo = DisplayMode.Normal;

        public void SetDisplayMode(DisplayMode mode)
        {
            modo = mode;
        }

        /// <summary>
        /// Shows the data sources as they are now: for each, a title and a grid with one line per field and
        /// one column per row of the source.
        /// </summary>
        public void RefreshReport()
        {
            Clear();
            hoja.Controls.Add(new Label { AutoSize = true, Text = LocalReport.ReportEmbeddedResource ?? "" });
            foreach (ReportDataSource fuente in LocalReport.DataSources)
            {
                IList filas = ListBindingHelper.GetList(fuente.Value) as IList ?? new object[0];
                PropertyDescriptorCollection campos = ListBindingHelper.GetListItemProperties(fuente.Value);
                var rejilla = new DataGridView
                {
                    Name = fuente.Name, ReadOnly = true, AllowUserToAddRows = false, RowHeadersVisible = false,
                    Width = Math.Max(200, Width - 30), Height = Math.Max(120, (Height - 30) / LocalReport.DataSources.Count - 30)
                };
                rejilla.DefaultCellStyle.WrapMode = DataGridViewTriState.True;
                rejilla.Columns.Add("campo", "");
                for (int f = 0; f < filas.Count; f++)
                    rejilla.Columns.Add("fila" + (f + 1), (f + 1).ToString());
                foreach (PropertyDescriptor campo in campos)
                {
                    object[] valores = new object[filas.Count + 1];
                    valores[0] = campo.Name;
                    for (int f = 0; f < filas.Count; f++)
                    {
                        object v = campo.GetValue(filas[f]);
                        valores[f + 1] = v is byte[] b ? "(" + b.Length + " bytes)" : Convert.ToString(v);
                    }
                    rejilla.Rows.Add(valores);
                }
                // Lines and columns take the size of what they hold once the grid is on screen.
                rejilla.HandleCreated += (s, e) => { rejilla.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells); rejilla.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells); };
                hoja.Controls.Add(new Label { AutoSize = true, Text = fuente.Name + ": " + filas.Count + " fila(s)" });
                hoja.Controls.Add(rejilla);
            }
        }

        public void Clear()
        {
            Control[] hechos = new Control[hoja.Controls.Count];
            hoja.Controls.CopyTo(hechos, 0);
            hoja.Controls.Clear();
            foreach (Control c in hechos) c.Dispose();
        }

        public void CancelRendering(int millisecondsTimeout)
        {
            // Nothing renders in the background here: RefreshReport draws at once.
        }
    }
}
