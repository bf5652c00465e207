// Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports for .NET). It reads no
// .rpt layout: Load only remembers the file name; the report is its name, its formula texts and
// the rows of the DataSet given to SetDataSource, shown by CrystalReportViewer and printed as text.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : System.ComponentModel.Component
    {
        private string fileName;
        private readonly DataDefinition dataDefinition = new DataDefinition();
        private readonly ReportDefinition reportDefinition = new ReportDefinition();

        public DataDefinition DataDefinition { get { return dataDefinition; } }
        public ReportDefinition ReportDefinition { get { return reportDefinition; } }
        internal DataSet Data { get; private set; }

        // A missing file does not throw; loading another layout drops the formulas set for the last one.
        public void Load(string filename)
        {
            if (!string.Equals(filename, fileName, StringComparison.OrdinalIgnoreCase))
                dataDefinition.FormulaFields.Clear();
            fileName = filename;
        }

        public void SetDataSource(DataSet dataSet) { Data = dataSet; }

        // Unloads the report: its file, formulas and data are dropped.
        public void Close()
        {
            fileName = null;
            dataDefinition.FormulaFields.Clear();
            Data = null;
        }

        internal string Title
        {
            get
            {
                string name = fileName ?? (this is ReportClass ? ((ReportClass)this).ResourceName : null);
                return string.IsNullOrEmpty(name) ? "(no report)" : Path.GetFileNameWithoutExtension(name.Replace('\\', '/'));
            }
        }

        internal string Header()
        {
            var lines = new List<string> { Title };
            foreach (FormulaFieldDefinition f in dataDefinition.FormulaFields)
                lines.Add(f.Name + " = " + f.Text);
            return string.Join(Environment.NewLine, lines);
        }

        internal List<string> TextLines()
        {
            var lines = new List<string>(Header().Split(new[] { Environment.NewLine }, StringSplitOptions.None));
            if (Data == null) return lines;
            foreach (DataTable t in Data.Tables)
            {
                lines.Add("");
                lines.Add("[" + t.TableName + "]");
                var cells = new List<string>();
                foreach (DataColumn c in t.Columns) cells.Add(c.ColumnName);
                lines.Add(string.Join(" | ", cells));
                foreach (DataRow r in t.Rows)
                {
                    cells.Clear();
                    foreach (object v in r.ItemArray) cells.Add(Convert.ToString(v));
                    lines.Add(string.Join(" | ", cells));
                }
            }
            return lines;
        }

        // Prints TextLines() on the default printer; page numbers start at 1, 0 and 0 mean all pages.
        // Errors of the printing system (e.g. no printer installed) reach the caller.
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            List<string> lines = TextLines();
            int line = 0, page = 0;
            using (var doc = new PrintDocument())
            using (var font = new Font(FontFamily.GenericMonospace, 9f))
            {
                doc.DocumentName = Title;
                doc.PrinterSettings.Copies = (short)Math.Max(1, nCopies);
                doc.PrinterSettings.Collate = collated;
                doc.BeginPrint += (s, e) => { line = 0; page = 1; };
                doc.PrintPage += (s, e) =>
                {
                    int perPage = Math.Max(1, (int)(e.MarginBounds.Height / font.GetHeight(e.Graphics)));
                    if (page == 1 && startPageN > 1) { page = startPageN; line = (startPageN - 1) * perPage; }
                    float y = e.MarginBounds.Top;
                    for (int n = 0; n < perPage && line < lines.Count; n++, line++, y += font.GetHeight(e.Graphics))
                        e.Graphics.DrawString(lines[line], font, Brushes.Black, e.MarginBounds.Left, y);
                    page++;
                    e.HasMorePages = line < lines.Count && (endPageN <= 0 || page <= endPageN);
                };
                doc.Print();
            }
        }
    }

    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
    }

    public class DataDefinition
    {
        private readonly FormulaFieldDefinitions formulaFields = new FormulaFieldDefinitions();
        public FormulaFieldDefinitions FormulaFields { get { return formulaFields; } }
    }

    // Without a layout every name is a formula: asking for one adds it.
    public class FormulaFieldDefinitions : List<FormulaFieldDefinition>
    {
        public FormulaFieldDefinition this[string name]
        {
            get
            {
                FormulaFieldDefinition f = Find(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase));
                if (f == null) Add(f = new FormulaFieldDefinition(name));
                return f;
            }
        }
    }

    public class FormulaFieldDefinition
    {
        internal FormulaFieldDefinition(string name) { Name = name; Text = ""; }
        public string Name { get; private set; }
        public string Text { get; set; }
    }

    public class ReportDefinition
    {
        private readonly Sections sections = new Sections();
        public Sections Sections { get { return sections; } }
    }

    // Without a layout a section exists for every index asked for.
    public class Sections
    {
        private readonly List<Section> items = new List<Section>();
        public Section this[int index]
        {
            get
            {
                while (items.Count <= index) items.Add(new Section("Section" + (items.Count + 1)));
                return items[index];
            }
        }
    }

    public class Section
    {
        internal Section(string name) { Name = name; }
        public string Name { get; private set; }
    }
}
