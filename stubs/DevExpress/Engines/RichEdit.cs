// Stand-in for DevExpress XtraRichEdit (RichEditControl, Document.FindAll/Replace, DocumentFormat), built on the
// WinForms RichTextBox. Loads RTF and plain text; a .docx file is loaded as its plain text (paragraphs only, no
// formatting). SaveDocument writes RTF for Rtf and also for Doc (binary Word .doc is not written: Word opens the
// RTF content), plain text for PlainText. ExportToPdf writes the text as a plain PDF (TableDocument.cs).
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using DevExpress.XtraPrinting;
using DevExpress.XtraRichEdit.API.Native;

namespace DevExpress.XtraRichEdit
{
    public enum DocumentFormat { Undefined, PlainText, Rtf, Html, OpenXml, Doc, OpenDocument, WordML, Mht, ePub }

    public class RichEditControl : RichTextBox
    {
        readonly Document document;

        public RichEditControl() { document = new Document(this); }

        public Document Document { get { return document; } }

        public void CreateNewDocument(bool raiseInvalidOperation) { Clear(); document.Ranges.Clear(); }

        public void LoadDocument(string fileName) { LoadBytes(File.ReadAllBytes(fileName), FormatOf(fileName)); }
        /// <summary>
        /// An explicit format is consulted only for Rtf. Content starting with an RTF or zip
        /// signature is handled by that signature whatever the format says, and any other format,
        /// Html included, is loaded as plain text.
        /// </summary>
        public void LoadDocument(string fileName, DocumentFormat format) { LoadBytes(File.ReadAllBytes(fileName), format); }

        /// <summary>The document as bytes: RTF when read; RTF, .docx or text when set (recognised by content).</summary>
        public byte[] DocBytes
        {
            get { return Encoding.Default.GetBytes(Rtf); }
            set { LoadBytes(value, DocumentFormat.Undefined); }
        }

        /// <summary>
        /// Only .txt and .docx are mapped. A binary .doc or .html file is shown as plain text, and
        /// an .odt file fails with InvalidDataException. RichEditControl imports all three with
        /// their formatting.
        /// </summary>
        static DocumentFormat FormatOf(string fileName)
        {
            switch (Path.GetExtension(fileName).ToLowerInvariant())
            {
                case ".txt": return DocumentFormat.PlainText;
                case ".docx": return DocumentFormat.OpenXml;
                default: return DocumentFormat.Undefined;
            }
        }

        void LoadBytes(byte[] data, DocumentFormat format)
        {
            document.Ranges.Clear();
            if (data == null || data.Length == 0) { Clear(); return; }
            string head = Encoding.ASCII.GetString(data, 0, Math.Min(5, data.Length));
            if (head.StartsWith("{\\rtf")) Rtf = Encoding.Default.GetString(data);
            else if (head.StartsWith("PK")) Text = DocxText(data);
            else if (format == DocumentFormat.Rtf) Rtf = Encoding.Default.GetString(data);
            else Text = DecodeText(data);
        }

        static string DecodeText(byte[] data)
        {
            if (data.Length >= 3 && data[0] == 0xEF && data[1] == 0xBB && data[2] == 0xBF) return Encoding.UTF8.GetString(data, 3, data.Length - 3);
            try { return new UTF8Encoding(false, true).GetString(data); }
            catch (DecoderFallbackException) { return Encoding.Default.GetString(data); }
        }

        /// <summary>Paragraph text of word/document.xml inside a .docx (zip) file.</summary>
        static string DocxText(byte[] zip)
        {
            byte[] xml = ZipEntry(zip, "word/document.xml") ?? throw new InvalidDataException("The file is not a Word document.");
            const string w = "http://schemas.openxmlformats.org/wordprocessingml/2006/main";
            var doc = new XmlDocument();
            doc.Load(new MemoryStream(xml));
            var sb = new StringBuilder();
            foreach (XmlElement p in doc.GetElementsByTagName("p", w))
            {
                foreach (XmlElement e in p.GetElementsByTagName("*"))
                {
                    if (e.NamespaceURI != w) continue;
                    if (e.LocalName == "t") sb.Append(e.InnerText);
                    else if (e.LocalName == "tab") sb.Append('\t');
                    else if (e.LocalName == "br") sb.Append('\n');
                }
                sb.Append('\n');
            }
            return sb.ToString();
        }

        static byte[] ZipEntry(byte[] z, string name)
        {
            // central directory: end record, then the entries with their local header offsets
            int eocd = -1;
            for (int i = z.Length - 22; i >= 0; i--) if (BitConverter.ToUInt32(z, i) == 0x06054b50) { eocd = i; break; }
            if (eocd < 0) return null;
            int count = BitConverter.ToUInt16(z, eocd + 10), pos = BitConverter.ToInt32(z, eocd + 16);
            for (int k = 0; k < count; k++)
            {
                int method = BitConverter.ToUInt16(z, pos + 10), csize = BitConverter.ToInt32(z, pos + 20);
                int nlen = BitConverter.ToUInt16(z, pos + 28), xlen = BitConverter.ToUInt16(z, pos + 30), clen = BitConverter.ToUInt16(z, pos + 32);
                int local = BitConverter.ToInt32(z, pos + 42);
                string n = Encoding.UTF8.GetString(z, pos + 46, nlen);
                pos += 46 + nlen + xlen + clen;
                if (n != name) continue;
                int data = local + 30 + BitConverter.ToUInt16(z, local + 26) + BitConverter.ToUInt16(z, local + 28);
                if (method == 0) return z.Skip(data).Take(csize).ToArray();
                using (var d = new DeflateStream(new MemoryStream(z, data, csize), CompressionMode.Decompress))
                using (var o = new MemoryStream()) { d.CopyTo(o); return o.ToArray(); }
            }
            return null;
        }

        /// <summary>Doc and Rtf are written as RTF; PlainText as text (UTF-8).</summary>
        public void SaveDocument(string fileName, DocumentFormat format)
        {
            byte[] b;
            switch (format)
            {
                case DocumentFormat.PlainText: b = Encoding.UTF8.GetBytes(Text); break;
                case DocumentFormat.Rtf:
                case DocumentFormat.Doc:
                case DocumentFormat.Undefined: b = Encoding.Default.GetBytes(Rtf); break;
                // Html, OpenXml, OpenDocument and the other formats throw here, whereas
                // RichEditControl saves them.
                default: throw new NotSupportedException("The rich-text stand-in writes RTF, Doc (as RTF) and plain text only, not " + format + ".");
            }
            File.WriteAllBytes(fileName, b);
        }

        /// <summary>The text as a plain PDF; PDF/A conformance (options) is not produced.</summary>
        public void ExportToPdf(string fileName, PdfExportOptions options) { TableDocument.FromText(Text).ExportToPdf(fileName); }
    }
}

namespace DevExpress.XtraRichEdit.API.Native
{
    [Flags]
    public enum SearchOptions { None = 0, CaseSensitive = 1, WholeWord = 2 }

    public class DocumentRange
    {
        internal int Start;
        public int Length { get; internal set; }
    }

    /// <summary>The document of a RichEditControl: search and replace on its text. Ranges handed out stay
    /// valid across replacements (later ranges move with the text).</summary>
    public class Document
    {
        readonly RichTextBox owner;
        internal readonly List<DocumentRange> Ranges = new List<DocumentRange>();
        internal Document(RichTextBox owner) { this.owner = owner; }

        public DocumentRange[] FindAll(string text, SearchOptions options)
        {
            var found = new List<DocumentRange>();
            if (string.IsNullOrEmpty(text)) return found.ToArray();
            string s = owner.Text;
            var cmp = (options & SearchOptions.CaseSensitive) != 0 ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            for (int i = s.IndexOf(text, cmp); i >= 0; i = s.IndexOf(text, i + text.Length, cmp))
            {
                if ((options & SearchOptions.WholeWord) != 0 &&
                    (i > 0 && char.IsLetterOrDigit(s[i - 1]) || i + text.Length < s.Length && char.IsLetterOrDigit(s[i + text.Length]))) continue;
                found.Add(new DocumentRange { Start = i, Length = text.Length });
            }
            Ranges.AddRange(found);
            return found.ToArray();
        }

        public void Replace(DocumentRange range, string text)
        {
            text = text ?? "";
            owner.Select(range.Start, range.Length);
            owner.SelectedText = text;
            int delta = text.Length - range.Length, end = range.Start + range.Length;
            foreach (var r in Ranges) if (r != range && r.Start >= end) r.Start += delta;
            range.Length = text.Length;
        }
    }
}
