// Stand-in for the Syncfusion PDF viewer, XlsIO and PDF converters (not served by any registry):
// only the members the invoice viewer (011 BNWebBrowser) calls. These are whole rendering and
// spreadsheet engines, so the stand-in does not render: the PDF view shows the name and size of the
// file it was given, and the Excel/Word conversions report that they are not available here.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;

namespace Syncfusion.Windows.PdfViewer
{
    /// <summary>
    /// PrintDocument is only a new PrintDocument with no page handler, so printing outputs no PDF
    /// pages. Syncfusion's viewer instead supplies a document that prints the loaded file.
    /// </summary>
    public class PdfViewerPrinterSettings { public PointF PrintLocation { get; set; } }
}

namespace Syncfusion.Windows.Forms.PdfViewer
{
    public enum ZoomMode { Default, FitPage, FitWidth }

    public class PdfDocumentView : UserControl
    {
        private readonly Label _label = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
        public PdfDocumentView() { Controls.Add(_label); }
        public int PageBorderThickness { get; set; }
        public Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings PrinterSettings { get; set; }
        public int ScrollDisplacementValue { get; set; }
        public bool ShowHorizontalScrollBar { get; set; }
        public bool ShowVerticalScrollBar { get; set; }
        public ZoomMode ZoomMode { get; set; }
        public int ZoomPercentage { get; private set; } = 100;
        public string DocumentPath { get; private set; }
        public PrintDocument PrintDocument { get; } = new PrintDocument();

        public void Load(string path)
        {
            var info = new FileInfo(path);
            if (!info.Exists) throw new FileNotFoundException(path);
            DocumentPath = path;
            _label.Text = string.Format("{0} ({1} byte)", info.Name, info.Length);
        }

        public void Unload(bool clearCache) { DocumentPath = null; _label.Text = ""; }
        /// <summary>
        /// ZoomTo only stores the percentage, and the label is not rescaled; Syncfusion redraws the
        /// pages at that zoom. clearCache in Unload is ignored here.
        /// </summary>
        public void ZoomTo(int percentage) { ZoomPercentage = percentage; }
    }
}

namespace Syncfusion.Pdf
{
    public class PdfDocument : IDisposable
    {
        public void Save(string path) { throw new NotSupportedException("Conversione in PDF non disponibile"); }
        public void Close() { }
        public void Dispose() { }
    }
}

namespace Syncfusion.XlsIO
{
    public enum ExcelVersion { Excel97to2003, Excel2007, Excel2010, Excel2013 }
    public enum ExcelOpenType { Automatic, CSV, SpreadsheetML }

    public interface IRange { bool WrapText { get; set; } void AutofitColumns(); void AutofitRows(); }
    public interface IWorksheet { IRange UsedRange { get; } }
    public interface IWorksheets { IWorksheet this[int index] { get; } }
    public interface IWorkbook { IWorksheets Worksheets { get; } ExcelVersion Version { get; set; } void SaveAs(string path); void Close(); }
    public interface IWorkbooks { IWorkbook Open(string path); IWorkbook Open(string path, ExcelOpenType openType); }
    public interface IApplication { IWorkbooks Workbooks { get; } ExcelVersion DefaultVersion { get; set; } }

    public class ExcelEngine : IDisposable, IApplication, IWorkbooks
    {
        public IApplication Excel { get { return this; } }
        public IWorkbooks Workbooks { get { return this; } }
        public ExcelVersion DefaultVersion { get; set; }
        public IWorkbook Open(string path) { return Open(path, ExcelOpenType.Automatic); }
        public IWorkbook Open(string path, ExcelOpenType openType) { throw new NotSupportedException("Motore Excel non disponibile"); }
        public void Dispose() { }
    }
}

namespace Syncfusion.ExcelToPdfConverter
{
    public class ExcelToPdfConverter : IDisposable
    {
        public ExcelToPdfConverter(Syncfusion.XlsIO.IWorkbook workbook) { }
        public Syncfusion.Pdf.PdfDocument Convert() { throw new NotSupportedException("Conversione in PDF non disponibile"); }
        public void Dispose() { }
    }
}

namespace Syncfusion.DocToPDFConverter
{
    public class DocToPDFConverter : IDisposable
    {
        public Syncfusion.Pdf.PdfDocument ConvertToPDF(string path) { throw new NotSupportedException("Conversione in PDF non disponibile"); }
        public void Dispose() { }
    }
}
