// Stand-in helper for the DevExpress printing engine (XtraPrinting): a plain table document (header line,
// column captions, rows of text) laid out on A4 pages, drawn through System.Drawing.Printing (print and
// a preview window of pages drawn as images) or written as a PDF file of our own (Helvetica text and rules). It replaces the
// product's report rendering only as far as grids and data tables are printed; no layout is reproduced.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace DevExpress.XtraPrinting
{
    /// <summary>
    /// Turns a grid, a data source or plain text into rows of strings and lays them out as pages of
    /// positioned text and line records in points. Those pages feed printing, an on-screen preview
    /// and a hand-built PDF writer. From and FromText fill Captions, Widths, RightAlign and Rows,
    /// and Layout reads Captions and RightAlign by the index of each width, so both lists must be
    /// at least as long as Widths. Each output runs Layout afresh, then scales by 100/72 for
    /// printing or 96/72 for preview bitmaps, or flips Y against the page height for PDF. Text
    /// width is estimated from character count, so truncation is approximate.
    /// </summary>
    internal sealed class TableDocument
    {
        public string[] Header = new string[0];       // left, centre, right parts of one or more lines; tokens [Page #], [Pages #], [Date Printed]
        public string[] Notes = new string[0];        // lines printed above the table (report title, parameters)
        public List<string> Captions = new List<string>();
        public List<float> Widths = new List<float>();
        public List<bool> RightAlign = new List<bool>();
        public List<string[]> Rows = new List<string[]>();
        public bool Landscape;
        public bool TextOnly;                          // running text: no caption row, no rules, lines wrapped

        /// <summary>A text document: the lines wrapped to the page width.</summary>
        public static TableDocument FromText(string text)
        {
            var t = new TableDocument { TextOnly = true };
            t.Captions.Add(""); t.Widths.Add(1); t.RightAlign.Add(false);
            float usable = 595f - 2 * Margin - 4;
            foreach (var line in (text ?? "").Replace("\r\n", "\n").Replace('\r', '\n').Split('\n'))
            {
                string rest = line.Replace("\t", "    ");
                do
                {
                    string part = rest;
                    while (part.Length > 1 && Measure(part, false) > usable)
                    {
                        int sp = part.LastIndexOf(' ', part.Length - 2);
                        part = sp > 0 && Measure(part.Substring(0, sp), false) <= usable ? part.Substring(0, sp) : part.Substring(0, part.Length - 1);
                    }
                    t.Rows.Add(new[] { part });
                    rest = rest.Substring(part.Length).TrimStart(' ');
                } while (rest.Length > 0);
            }
            return t;
        }

        const float Margin = 30f, FontSize = 8f, RowH = 12f;

        internal struct Op { public float X, Y, W; public string Text; public bool Bold, Right, Center, Line; public float X2, Y2; }

        float PageW { get { return Landscape ? 842f : 595f; } }
        float PageH { get { return Landscape ? 595f : 842f; } }

        static string[] Lines(string s) { return (s ?? "").Replace("\r\n", "\n").Split('\n'); }

        static float Measure(string s, bool bold) { return s.Length * FontSize * (bold ? 0.56f : 0.52f); }

        static string Fit(string s, float w, bool bold)
        {
            s = (s ?? "").Replace("\r", " ").Replace("\n", " ");
            while (s.Length > 0 && Measure(s, bold) > w) s = s.Substring(0, s.Length - 1);
            return s;
        }

        /// <summary>Pages of drawing operations, in points from the top-left corner.</summary>
        internal List<List<Op>> Layout()
        {
            var pages = new List<List<Op>>();
            float usable = PageW - 2 * Margin;
            float total = Widths.Sum();
            var w = Widths.Select(x => total > 0 ? x / total * usable : usable / Math.Max(1, Widths.Count)).ToArray();
            int row = 0;
            bool first = true;
            while (first || row < Rows.Count)
            {
                var ops = new List<Op>();
                float y = Margin + RowH + (Header.Any(h => !string.IsNullOrEmpty(h)) ? RowH * Header.Take(3).Max(h => Lines(h).Length) : 0);
                if (first)
                {
                    foreach (var n in Notes) { ops.Add(new Op { X = Margin, Y = y, W = usable, Text = Fit(n, usable, true), Bold = true }); y += RowH; }
                    if (Notes.Length > 0) y += RowH / 2;
                }
                first = false;
                float x = Margin;
                if (!TextOnly)
                {
                // column captions
                ops.Add(new Op { Line = true, X = Margin, Y = y - RowH + 2, X2 = Margin + usable, Y2 = y - RowH + 2 });
                for (int c = 0; c < w.Length; c++)
                {
                    ops.Add(new Op { X = x + 2, Y = y, W = w[c] - 4, Text = Fit(Captions[c], w[c] - 4, true), Bold = true });
                    x += w[c];
                }
                ops.Add(new Op { Line = true, X = Margin, Y = y + 3, X2 = Margin + usable, Y2 = y + 3 });
                y += RowH;
                }
                while (row < Rows.Count && y < PageH - Margin - RowH)
                {
                    x = Margin;
                    for (int c = 0; c < w.Length; c++)
                    {
                        string v = c < Rows[row].Length ? Rows[row][c] : "";
                        ops.Add(new Op { X = x + 2, Y = y, W = w[c] - 4, Text = Fit(v, w[c] - 4, false), Right = RightAlign[c] });
                        x += w[c];
                    }
                    y += RowH;
                    row++;
                }
                if (!TextOnly) ops.Add(new Op { Line = true, X = Margin, Y = y - RowH + 3, X2 = Margin + usable, Y2 = y - RowH + 3 });
                pages.Add(ops);
            }
            // header line with page numbers, now that the page count is known
            for (int p = 0; p < pages.Count; p++)
            {
                for (int i = 0; i < Header.Length && i < 3; i++)
                {
                    string t = Header[i] ?? "";
                    t = t.Replace("[Page # of Pages #]", (p + 1) + " di " + pages.Count).Replace("[Page #]", (p + 1).ToString())
                         .Replace("[Pages #]", pages.Count.ToString()).Replace("[Date Printed]", DateTime.Now.ToShortDateString())
                         .Replace("[Time Printed]", DateTime.Now.ToShortTimeString());
                    if (Header.Length == 1) i = 1; // a single part is centred
                    var lines = Lines(t);
                    for (int k = 0; k < lines.Length; k++)
                        pages[p].Insert(k, new Op { X = Margin, Y = Margin + k * RowH, W = usable, Text = Fit(lines[k], usable / 3, false), Center = i == 1, Right = i == 2 });
                }
            }
            return pages;
        }

        // ----- print and preview through System.Drawing.Printing -----

        public PrintDocument CreatePrintDocument()
        {
            var doc = new PrintDocument();
            doc.DefaultPageSettings.Landscape = Landscape;
            List<List<Op>> pages = null;
            int index = 0;
            doc.BeginPrint += (s, e) => { pages = Layout(); index = 0; };
            doc.PrintPage += (s, e) =>
            {
                DrawPage(e.Graphics, pages[index], 100f / 72);
                index++;
                e.HasMorePages = index < pages.Count;
            };
            return doc;
        }

        /// <summary>Draws a page; scale is device units per point (coordinates are scaled here: Mono's text
        /// drawing does not follow Graphics.PageUnit).</summary>
        static void DrawPage(Graphics g, List<Op> ops, float scale)
        {
            using (var f = new Font("Arial", FontSize))
            using (var fb = new Font("Arial", FontSize, FontStyle.Bold))
            using (var pen = new Pen(Color.Black, 0.5f * scale))
            {
                foreach (var op in ops)
                {
                    if (op.Line) { g.DrawLine(pen, op.X * scale, op.Y * scale, op.X2 * scale, op.Y2 * scale); continue; }
                    var font = op.Bold ? fb : f;
                    float w = op.Right || op.Center ? g.MeasureString(op.Text, font).Width : 0;
                    float x = op.Right ? op.X * scale + op.W * scale - w : op.Center ? (op.X + op.W / 2) * scale - w / 2 : op.X * scale;
                    g.DrawString(op.Text, font, Brushes.Black, x, (op.Y - FontSize * 0.8f) * scale);
                }
            }
        }

        /// <summary>A preview window of its own (the WinForms print preview needs an installed printer): the pages
        /// drawn as images, with Print and PDF export.</summary>
        public void ShowPreview(string title, bool modal)
        {
            var f = new Form { Text = title, Width = 900, Height = 750, StartPosition = FormStartPosition.CenterScreen };
            var pagesPanel = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false, BackColor = Color.Gray };
            var pages = Layout();
            foreach (var ops in pages)
            {
                var bmp = new Bitmap((int)(PageW * 96 / 72), (int)(PageH * 96 / 72));
                bmp.SetResolution(96, 96);
                using (var g = Graphics.FromImage(bmp)) { g.Clear(Color.White); DrawPage(g, ops, 96f / 72); }
                pagesPanel.Controls.Add(new PictureBox { Image = bmp, SizeMode = PictureBoxSizeMode.AutoSize, Margin = new Padding(10), AccessibleDescription = string.Join("\n", ops.Where(o => !o.Line).Select(o => o.Text)) });
            }
            var bar = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 34 };
            var print = new Button { Text = "Stampa...", Width = 90 };
            print.Click += (s, e) =>
            {
                try
                {
                    var doc = CreatePrintDocument();
                    using (var d = new PrintDialog { Document = doc }) if (d.ShowDialog(f) == DialogResult.OK) doc.Print();
                }
                catch (Exception ex) { MessageBox.Show(f, ex.Message, title); }
            };
            var pdf = new Button { Text = "Esporta PDF...", Width = 110 };
            pdf.Click += (s, e) =>
            {
                using (var d = new SaveFileDialog { Filter = "PDF (*.pdf)|*.pdf" })
                    if (d.ShowDialog(f) == DialogResult.OK) ExportToPdf(d.FileName);
            };
            var close = new Button { Text = "Chiudi", Width = 90 };
            close.Click += (s, e) => f.Close();
            bar.Controls.AddRange(new Control[] { print, pdf, close, new Label { Text = pages.Count + (pages.Count == 1 ? " pagina" : " pagine"), AutoSize = true, Padding = new Padding(8, 8, 0, 0) } });
            f.Controls.Add(pagesPanel);
            f.Controls.Add(bar);
            if (modal) { f.ShowDialog(); f.Dispose(); } else f.Show();
        }

        // ----- PDF -----

        public void ExportToPdf(string path)
        {
            using (var fs = File.Create(path)) ExportToPdf(fs);
        }

        public void ExportToPdf(Stream output)
        {
            var pages = Layout();
            var enc = Encoding.GetEncoding(1252);
            var objs = new List<byte[]>();
            Func<string, byte[]> A = t => enc.GetBytes(t);
            // 1 catalog, 2 pages, 3 font, 4 bold font, then page and content pairs
            var kids = new StringBuilder();
            for (int i = 0; i < pages.Count; i++) kids.Append(5 + 2 * i).Append(" 0 R ");
            objs.Add(A("<< /Type /Catalog /Pages 2 0 R >>"));
            objs.Add(A("<< /Type /Pages /Kids [" + kids + "] /Count " + pages.Count + " >>"));
            objs.Add(A("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"));
            objs.Add(A("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>"));
            Func<float, string> N = v => v.ToString("0.##", CultureInfo.InvariantCulture);
            for (int i = 0; i < pages.Count; i++)
            {
                var c = new StringBuilder("0.5 w\n");
                foreach (var op in pages[i])
                {
                    if (op.Line) { c.Append(N(op.X)).Append(' ').Append(N(PageH - op.Y)).Append(" m ").Append(N(op.X2)).Append(' ').Append(N(PageH - op.Y2)).Append(" l S\n"); continue; }
                    float tw = Measure(op.Text, op.Bold);
                    float x = op.Right ? op.X + op.W - tw : op.Center ? op.X + (op.W - tw) / 2 : op.X;
                    c.Append("BT /").Append(op.Bold ? "F2" : "F1").Append(' ').Append(N(FontSize)).Append(" Tf ")
                     .Append(N(x)).Append(' ').Append(N(PageH - op.Y)).Append(" Td (");
                    foreach (char ch in op.Text)
                    {
                        if (ch == '(' || ch == ')' || ch == '\\') c.Append('\\').Append(ch);
                        else if (ch < 32 || ch > 126)
                        {
                            var b = enc.GetBytes(ch.ToString());
                            c.Append('\\').Append(Convert.ToString(b.Length > 0 ? b[0] : (byte)'?', 8).PadLeft(3, '0'));
                        }
                        else c.Append(ch);
                    }
                    c.Append(") Tj ET\n");
                }
                byte[] content = A(c.ToString());
                objs.Add(A("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " + N(PageW) + " " + N(PageH) + "] /Resources << /Font << /F1 3 0 R /F2 4 0 R >> >> /Contents " + (6 + 2 * i) + " 0 R >>"));
                objs.Add(A("<< /Length " + content.Length + " >>\nstream\n").Concat(content).Concat(A("\nendstream")).ToArray());
            }
            var ms = new MemoryStream();
            Action<byte[]> W = b => ms.Write(b, 0, b.Length);
            W(A("%PDF-1.4\n%\u00e2\u00e3\u00cf\u00d3\n"));
            var offsets = new List<long>();
            for (int i = 0; i < objs.Count; i++)
            {
                offsets.Add(ms.Position);
                W(A((i + 1) + " 0 obj\n")); W(objs[i]); W(A("\nendobj\n"));
            }
            long xref = ms.Position;
            var x2 = new StringBuilder("xref\n0 " + (objs.Count + 1) + "\n0000000000 65535 f\r\n");
            foreach (var o in offsets) x2.Append(o.ToString("0000000000")).Append(" 00000 n\r\n");
            x2.Append("trailer\n<< /Size " + (objs.Count + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
            W(A(x2.ToString()));
            ms.Position = 0;
            ms.CopyTo(output);
        }

        // ----- sources -----

        /// <summary>A table from a grid (a DataGridView: its visible columns in display order and its rows
        /// as shown) or from a data source (DataTable, DataView, DataSet, BindingSource, list).</summary>
        public static TableDocument From(object source)
        {
            var t = new TableDocument();
            var grid = source as DataGridView ?? (source as Control)?.Controls.OfType<DataGridView>().FirstOrDefault();
            if (grid != null && (grid.Rows.Count > 0 || grid.DataSource == null))
            {
                var cols = grid.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
                foreach (var c in cols)
                {
                    t.Captions.Add(c.HeaderText);
                    t.Widths.Add(Math.Max(10, c.Width));
                    var vt = Nullable.GetUnderlyingType(c.ValueType ?? typeof(string)) ?? c.ValueType ?? typeof(string);
                    t.RightAlign.Add(c.InheritedStyle.Alignment.ToString().EndsWith("Right") || vt.IsPrimitive && vt != typeof(bool) || vt == typeof(decimal));
                }
                foreach (DataGridViewRow r in grid.Rows)
                {
                    if (r.IsNewRow || !r.Visible) continue;
                    t.Rows.Add(cols.Select(c => Convert.ToString(r.Cells[c.Index].FormattedValue ?? r.Cells[c.Index].Value)).ToArray());
                }
                return t;
            }
            object data = grid != null ? grid.DataSource : source;
            var p = source == null ? null : TypeDescriptor.GetProperties(source)["DataSource"];
            if (p != null && !(source is IList) && !(source is IListSource)) data = p.GetValue(source);
            if (data is DataSet ds && string.IsNullOrEmpty(grid?.DataMember)) data = ds.Tables.Count > 0 ? ds.Tables[0] : null;
            var list = data == null ? null : ListBindingHelper.GetList(data, grid?.DataMember) as IList;
            if (list == null) return t;
            var props = ListBindingHelper.GetListItemProperties(list);
            foreach (PropertyDescriptor pd in props)
            {
                t.Captions.Add(pd.DisplayName);
                t.Widths.Add(80);
                var ty = Nullable.GetUnderlyingType(pd.PropertyType) ?? pd.PropertyType;
                t.RightAlign.Add(ty.IsPrimitive && ty != typeof(bool) || ty == typeof(decimal));
            }
            foreach (var item in list)
                t.Rows.Add(props.Cast<PropertyDescriptor>().Select(pd => Format(pd.GetValue(item))).ToArray());
            return t;
        }

        internal static string Format(object v)
        {
            if (v == null || v is DBNull) return "";
            if (v is DateTime d) return d.TimeOfDay == TimeSpan.Zero ? d.ToShortDateString() : d.ToString("g");
            if (v is decimal m) return m.ToString("N2");
            if (v is double db) return db.ToString("N2");
            if (v is byte[]) return "(dati binari)";
            return Convert.ToString(v);
        }
    }
}
