// Stand-in for the DevExpress PDF viewer (XtraPdfViewer.PdfViewer, PdfZoomMode, Bars.PdfBarController). Pages are
// not rendered: LoadDocument reads and checks the PDF (an error for a file that is not a PDF, as the original)
// and the control shows the document's name, its page count and its size; CloseDocument empties it.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using DevExpress.Pdf;

namespace DevExpress.XtraPdfViewer
{
    public enum PdfZoomMode { Custom, ActualSize, PageLevel, FitToWidth, FitToVisible }

    public class PdfViewer : UserControl
    {
        readonly Label view = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, BackColor = Color.WhiteSmoke };
        PageSettings pageSettings;

        public PdfViewer()
        {
            Controls.Add(view);
            // drag and drop on the control reach the handlers of the viewer itself
            view.AllowDrop = true;
            view.DragEnter += (s, e) => OnDragEnter(e);
            view.DragDrop += (s, e) => OnDragDrop(e);
            CloseDocument();
        }

        public bool AcceptsTab { get; set; }
        public PdfZoomMode ZoomMode { get; set; }
        internal int PageCount { get; private set; }

        public void LoadDocument(string path) { Show(File.ReadAllBytes(path), Path.GetFileName(path)); }

        public void LoadDocument(Stream stream)
        {
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            Show(ms.ToArray(), "documento PDF");
        }

        void Show(byte[] data, string name)
        {
            var pdf = new PdfFile(data);
            PageCount = pdf.Pages().Count;
            view.Text = name + Environment.NewLine + PageCount + (PageCount == 1 ? " pagina" : " pagine") + ", " + (data.Length / 1024.0).ToString("N1") + " KB"
                + Environment.NewLine + Environment.NewLine + "(anteprima delle pagine non disponibile)";
        }

        public void CloseDocument()
        {
            PageCount = 0;
            view.Text = "Nessun documento";
        }

        public void ShowPrintPageSetupDialog()
        {
            if (pageSettings == null) pageSettings = new PageSettings();
            using (var d = new PageSetupDialog { PageSettings = pageSettings }) d.ShowDialog(FindForm());
        }
    }
}

namespace DevExpress.XtraPdfViewer.Bars
{
    public class PdfBarController : Component, ISupportInitialize
    {
        public PdfBarController() { }
        public PdfBarController(IContainer container) { container?.Add(this); }
        public PdfViewer Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
