// Stand-in for DevExpress XtraReports (XtraReport, Parameters) and DevExpress.DataAccess (SqlDataSource). The report
// layout engine is not reproduced: LoadLayout reads the .repx file (FileNotFoundException when it is missing) and
// takes from it the parameter names and the SQL data source; Parameters and DataSource are kept; the preview is a
// window that says plainly that the layout is not rendered and shows title, parameters and the data (one grid per
// table), with Print and PDF export of that data as a plain table (TableDocument.cs).
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;
using DevExpress.XtraPrinting;

namespace DevExpress.DataAccess.Wizard.Services
{
    public interface IConnectionProviderService { }
}

namespace DevExpress.DataAccess.Sql
{
    /// <summary>The SQL data source named in a report layout. Its queries are not run by the stand-in.</summary>
    public class SqlDataSource : Component
    {
        readonly Dictionary<Type, object> services = new Dictionary<Type, object>();
        public SqlDataSource() { }
        public SqlDataSource(string name) { Name = name; }
        public string Name { get; set; }
        public void RemoveService(Type serviceType) { services.Remove(serviceType); }
        public override string ToString() { return "SqlDataSource " + Name; }
    }
}

namespace DevExpress.XtraReports.Parameters
{
    public class Parameter
    {
        public string Name { get; set; }
        public string Description { get; set; }
        public object Value { get; set; }
    }

    public class ParameterCollection : Collection<Parameter> { }
}

namespace DevExpress.XtraReports.UI
{
    using DevExpress.XtraReports.Parameters;

    public class XtraReport : Component
    {
        public string Name { get; set; }
        public string DisplayName { get; set; }
        public object DataSource { get; set; }
        public bool Landscape { get; set; }
        public PaperKind PaperKind { get; set; } = PaperKind.A4;
        public ParameterCollection Parameters { get; } = new ParameterCollection();
        string layoutFile;

        public void LoadLayout(string fileName)
        {
            if (!File.Exists(fileName)) throw new FileNotFoundException("Could not find file \"" + fileName + "\".", fileName);
            string text = File.ReadAllText(fileName);
            layoutFile = fileName;
            ReadLayout(text);
        }

        void ReadLayout(string text)
        {
            Parameters.Clear();
            DataSource = null;
            if (text.TrimStart().StartsWith("<"))
            {
                var xml = new XmlDocument();
                xml.LoadXml(text);
                var root = xml.DocumentElement;
                string A(XmlNode n, string a) { return n.Attributes?[a]?.Value; }
                Name = A(root, "Name") ?? Name;
                DisplayName = A(root, "DisplayName") ?? DisplayName;
                Landscape = string.Equals(A(root, "Landscape"), "true", StringComparison.OrdinalIgnoreCase);
                foreach (XmlElement e in root.SelectNodes("//*"))
                {
                    // The Value kept here is the raw ValueInfo string. The parameter's Type
                    // attribute is not read, whereas a DevExpress report gives the parameter a
                    // value of its declared type.
                    if (e.ParentNode != null && e.ParentNode.LocalName == "Parameters" && e.HasAttribute("Name"))
                        Parameters.Add(new Parameter { Name = A(e, "Name"), Description = A(e, "Description"), Value = A(e, "ValueInfo") });
                    var type = A(e, "ObjectType") ?? "";
                    // Only the first element whose ObjectType mentions SqlDataSource becomes the
                    // DataSource, and it carries only its Name. The layout's connection settings
                    // are not taken from it.
                    if (DataSource == null && type.Contains("SqlDataSource"))
                        DataSource = new DataAccess.Sql.SqlDataSource(A(e, "Name"));
                }
            }
            else
            {
                // layout saved as code: parameters and data source by their declarations
                foreach (Match m in Regex.Matches(text, @"this\.(\w+)\s*=\s*new\s+DevExpress\.XtraReports\.Parameters\.Parameter\(\)"))
                {
                    var n = Regex.Match(text, @"this\." + m.Groups[1].Value + @"\.Name\s*=\s*""([^""]*)""");
                    // In a layout saved as code, only each parameter's name is taken. Its
                    // Description and Value stay null, whereas DevExpress restores them from the
                    // layout.
                    Parameters.Add(new Parameter { Name = n.Success ? n.Groups[1].Value : m.Groups[1].Value });
                }
                var ds = Regex.Match(text, @"this\.(\w+)\s*=\s*new\s+DevExpress\.DataAccess\.Sql\.SqlDataSource\(");
                if (ds.Success) DataSource = new DataAccess.Sql.SqlDataSource(ds.Groups[1].Value);
            }
        }

        string Title()
        {
            var t = Parameters.FirstOrDefault(p => p.Name == "Titolo")?.Value as string;
            return t ?? DisplayName ?? Name ?? (layoutFile != null ? Path.GetFileNameWithoutExtension(layoutFile) : "Report");
        }

        string[] Notes()
        {
            var notes = new List<string> { Title() };
            notes.AddRange(Parameters.Where(p => p.Name != "Titolo").Select(p => p.Name + ": " + TableDocument.Format(p.Value)));
            return notes.ToArray();
        }

        List<DataTable> Tables()
        {
            if (DataSource is DataSet ds) return ds.Tables.Cast<DataTable>().ToList();
            if (DataSource is DataTable dt) return new List<DataTable> { dt };
            return new List<DataTable>();
        }

        TableDocument Document(DataTable table)
        {
            var doc = table != null ? TableDocument.From(table) : TableDocument.From(DataSource is DataAccess.Sql.SqlDataSource ? null : DataSource);
            doc.Notes = Notes();
            doc.Landscape = Landscape;
            doc.Header = new[] { "", "", "[Page # of Pages #]" };
            return doc;
        }

        public void ShowPreviewDialog() { using (var f = CreatePreview()) f.ShowDialog(); }

        Form CreatePreview()
        {
            var f = new Form { Text = "Anteprima - " + Title(), Width = 1000, Height = 700, StartPosition = FormStartPosition.CenterScreen };
            var info = new Label
            {
                Dock = DockStyle.Top, Height = 40, ForeColor = Color.DarkRed, Font = new Font(SystemFonts.DefaultFont, FontStyle.Bold),
                Text = "Il layout del report" + (layoutFile != null ? " (" + Path.GetFileName(layoutFile) + ")" : "") +
                       " non viene disegnato: sono mostrati il titolo, i parametri e i dati del report. Carta " + PaperKind + (Landscape ? ", orizzontale." : ", verticale.")
            };
            var pars = new TextBox { Dock = DockStyle.Top, Multiline = true, ReadOnly = true, Height = 70, ScrollBars = ScrollBars.Vertical, Text = string.Join(Environment.NewLine, Notes()) };
            var tabs = new TabControl { Dock = DockStyle.Fill };
            foreach (var t in Tables())
            {
                var page = new TabPage(t.TableName + " (" + t.Rows.Count + " righe)");
                page.Controls.Add(new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false, DataSource = t });
                tabs.TabPages.Add(page);
            }
            if (tabs.TabPages.Count == 0)
                tabs.TabPages.Add(new TabPage("Dati") { Controls = { new Label { Dock = DockStyle.Fill, Text = DataSource is DataAccess.Sql.SqlDataSource s ? "Origine dati SQL del layout (" + s.Name + "): le sue query non sono eseguite." : "Nessun dato." } } });
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 36, FlowDirection = FlowDirection.RightToLeft };
            var close = new Button { Text = "Chiudi", Width = 90 };
            close.Click += (s, e) => f.Close();
            var pdf = new Button { Text = "Esporta PDF...", Width = 110 };
            pdf.Click += (s, e) =>
            {
                using (var d = new SaveFileDialog { Filter = "PDF (*.pdf)|*.pdf", FileName = Title() + ".pdf" })
                    if (d.ShowDialog(f) == DialogResult.OK) Document(Current(tabs)).ExportToPdf(d.FileName);
            };
            var print = new Button { Text = "Stampa...", Width = 90 };
            print.Click += (s, e) => Document(Current(tabs)).ShowPreview(f.Text, true);
            buttons.Controls.AddRange(new Control[] { close, pdf, print });
            f.Controls.Add(tabs);
            f.Controls.Add(pars);
            f.Controls.Add(info);
            f.Controls.Add(buttons);
            return f;
        }

        static DataTable Current(TabControl tabs)
        {
            return (tabs.SelectedTab?.Controls.OfType<DataGridView>().FirstOrDefault()?.DataSource) as DataTable;
        }
    }
}
