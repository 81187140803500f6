// Stand-in for DevExpress XtraPrinting (PrintingSystem, PrintableComponentLink, PageHeaderFooter, PdfExportOptions):
// CreateDocument takes the linked component's data (a grid's visible columns and rows, or a data source) into a
// plain table document (TableDocument.cs); ShowPreview opens the WinForms print preview of it, Print prints it,
// and ExportToPdf writes it as a PDF table. The product's report layout engine is not reproduced.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace DevExpress.XtraPrinting
{
    public enum BrickAlignment { None, Near, Center, Far }

    public enum PdfACompatibility { None, PdfA1b, PdfA2b, PdfA3b }

    /// <summary>PDF export options. PDF/A conformance is not produced by the stand-in's writer.</summary>
    public class PdfExportOptions
    {
        public PdfACompatibility PdfACompatibility { get; set; }
    }

    public class PageArea
    {
        public List<string> Content { get; } = new List<string>();
        public BrickAlignment LineAlignment { get; set; } = BrickAlignment.Near;
    }

    public class PageHeaderFooter
    {
        public PageArea Header { get; } = new PageArea();
        public PageArea Footer { get; } = new PageArea();
    }

    public class LinkCollection : ArrayList { }

    public class PrintingSystemBase : Component
    {
        internal TableDocument Document;
        public LinkCollection Links { get; } = new LinkCollection();

        public void ExportToPdf(string filePath)
        {
            if (Document == null && Links.Count > 0 && Links[0] is PrintableComponentLink l) l.CreateDocument();
            (Document ?? new TableDocument()).ExportToPdf(filePath);
        }
    }

    public class PrintingSystem : PrintingSystemBase, ISupportInitialize
    {
        public PrintingSystem() { }
        public PrintingSystem(IContainer container) { container?.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class LinkBase : Component
    {
        PrintingSystemBase ps;
        public PrintingSystemBase PrintingSystemBase
        {
            get { return ps; }
            set { ps = value; if (value != null && !value.Links.Contains(this)) value.Links.Add(this); }
        }
        public PrintingSystemBase PrintingSystem { get { return ps ?? (PrintingSystemBase = new PrintingSystem()); } }
    }

    public class PrintableComponentLink : LinkBase
    {
        public PrintableComponentLink() { }
        public PrintableComponentLink(IContainer container) { container?.Add(this); }
        public PrintableComponentLink(PrintingSystemBase printingSystem) { PrintingSystemBase = printingSystem; }

        /// <summary>The printed component: a grid (DataGridView) or a data source.</summary>
        public object Component { get; set; }
        public object PageHeaderFooter { get; set; } = new PageHeaderFooter();

        public void CreateDocument()
        {
            var doc = TableDocument.From(Component);
            if (PageHeaderFooter is PageHeaderFooter hf)
            {
                doc.Header = hf.Header.Content.ToArray();
            }
            PrintingSystem.Document = doc;
        }

        public void ShowPreview() { Preview(false); }
        public void ShowPreviewDialog() { Preview(true); }

        void Preview(bool modal)
        {
            if (PrintingSystem.Document == null) CreateDocument();
            PrintingSystem.Document.ShowPreview("Anteprima di stampa", modal);
        }
    }
}
