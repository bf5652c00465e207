// Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports for .NET).
// It lays out no pages: it shows the report's name and formula texts above one tab per table
// of the DataSet the report was given, each a read-only grid of its rows.
using System.Data;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class CrystalReportViewer : UserControl
    {
        private readonly TextBox header = new TextBox { Multiline = true, ReadOnly = true, Dock = DockStyle.Top, ScrollBars = ScrollBars.Vertical };
        private readonly TabControl tables = new TabControl { Dock = DockStyle.Fill };
        private object reportSource;

        public CrystalReportViewer()
        {
            Controls.Add(tables);
            Controls.Add(header);
        }

        public bool DisplayGroupTree { get; set; }
        public bool DisplayToolbar { get; set; }

        public object ReportSource
        {
            get { return reportSource; }
            set { reportSource = value; ShowReport(value as ReportDocument); }
        }

        // There are no pages to zoom; the grids already fill the width.
        public void Zoom(int zoomLevel) { }

        private void ShowReport(ReportDocument report)
        {
            tables.TabPages.Clear();
            header.Text = report == null ? "" : report.Header();
            header.Height = System.Math.Min(160, (header.Lines.Length + 1) * (header.Font.Height + 2) + 8);
            if (report == null || report.Data == null) return;
            foreach (DataTable t in report.Data.Tables)
            {
                var page = new TabPage(t.TableName + " (" + t.Rows.Count + ")");
                page.Controls.Add(new DataGridView
                {
                    Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false,
                    AllowUserToDeleteRows = false, DataSource = t
                });
                tables.TabPages.Add(page);
            }
        }
    }
}
