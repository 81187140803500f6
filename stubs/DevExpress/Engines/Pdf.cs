// Stand-in for the DevExpress PDF document API (DevExpress.Pdf: PdfDocumentProcessor, PdfDocumentSigner,
// Pkcs7Signer, PdfSignatureBuilder, PdfFileAttachment, PdfSignatureInfo) and DevExpress.Office.DigitalSignatures,
// with only the members the project calls. Files are changed by an incremental update of our own (PdfCore.cs):
// AttachFile embeds the file (EmbeddedFiles name tree); SaveDocument of the signer adds a visible signature
// field on the chosen page and a detached PKCS#7 signature (System.Security SignedCms) over the byte ranges;
// GetSignatureInfo reads the signature fields (/T) and their /Sig dictionaries (/M).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.Pkcs;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using DevExpress.Office.DigitalSignatures;

namespace DevExpress.Office.DigitalSignatures
{
    public enum HashAlgorithmType { SHA1, SHA256, SHA384, SHA512 }
}

namespace DevExpress.Pdf
{
    public class PdfRectangle
    {
        public PdfRectangle(double left, double bottom, double right, double top)
        {
            Left = left; Bottom = bottom; Right = right; Top = top;
        }
        public double Left { get; }
        public double Bottom { get; }
        public double Right { get; }
        public double Top { get; }
        public double Width { get { return Right - Left; } }
        public double Height { get { return Top - Bottom; } }
    }

    public class PdfFileAttachment
    {
        public DateTimeOffset? CreationDate { get; set; }
        public string Description { get; set; }
        public string FileName { get; set; }
        public byte[] Data { get; set; }
    }

    public class PdfSignatureInfo
    {
        public string FieldName { get; internal set; }
        public DateTimeOffset? SigningTime { get; internal set; }
    }

    public class Pkcs7Signer
    {
        internal readonly X509Certificate2 Certificate;
        internal readonly HashAlgorithmType Hash;
        public Pkcs7Signer(X509Certificate2 certificate, HashAlgorithmType hashAlgorithm = HashAlgorithmType.SHA256)
        {
            Certificate = certificate; Hash = hashAlgorithm;
        }

        internal byte[] Sign(byte[] data)
        {
            string oid = Hash == HashAlgorithmType.SHA1 ? "1.3.14.3.2.26" : Hash == HashAlgorithmType.SHA384 ? "2.16.840.1.101.3.4.2.2"
                : Hash == HashAlgorithmType.SHA512 ? "2.16.840.1.101.3.4.2.3" : "2.16.840.1.101.3.4.2.1";
            var cms = new SignedCms(new ContentInfo(data), true);
            var signer = new CmsSigner(Certificate) { DigestAlgorithm = new Oid(oid), IncludeOption = X509IncludeOption.EndCertOnly };
            signer.SignedAttributes.Add(new Pkcs9SigningTime(DateTime.Now));
            cms.ComputeSignature(signer, true);
            return cms.Encode();
        }
    }

    public class PdfSignatureFieldInfo
    {
        public PdfSignatureFieldInfo(int pageNumber) { PageNumber = pageNumber; }
        public int PageNumber { get; }
        public string Name { get; set; }
        public PdfRectangle SignatureBounds { get; set; }
    }

    public class PdfSignatureBuilder
    {
        internal readonly Pkcs7Signer Signer;
        internal readonly PdfSignatureFieldInfo FieldInfo;
        internal byte[] ImageData;
        public PdfSignatureBuilder(Pkcs7Signer signer, PdfSignatureFieldInfo fieldInfo) { Signer = signer; FieldInfo = fieldInfo; }
        public void SetImageData(byte[] imageData) { ImageData = imageData; }
    }

    public class PdfDocumentSigner : IDisposable
    {
        readonly byte[] data;
        readonly Stream source;

        /// <summary>Reads the document from the stream, which is closed when the signer is disposed.</summary>
        public PdfDocumentSigner(Stream stream)
        {
            source = stream;
            if (stream.CanSeek) stream.Position = 0;
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            data = ms.ToArray();
            new PdfFile(data);
        }

        public PdfDocumentSigner(string fileName) : this(new MemoryStream(File.ReadAllBytes(fileName))) { }

        public IList<PdfSignatureInfo> GetSignatureInfo() { return PdfSignatures.Read(new PdfFile(data)); }

        public void SaveDocument(string fileName, params PdfSignatureBuilder[] signatures)
        {
            byte[] result = data;
            foreach (var b in signatures) result = PdfSignatures.Sign(new PdfFile(result), b);
            File.WriteAllBytes(fileName, result);
        }

        public void Dispose() { source.Dispose(); }
    }

    public class PdfDocumentProcessor : IDisposable
    {
        PdfFile file;
        readonly List<PdfFileAttachment> attachments = new List<PdfFileAttachment>();

        public void LoadDocument(string path)
        {
            file = new PdfFile(File.ReadAllBytes(path));
            attachments.Clear();
        }

        public void AttachFile(PdfFileAttachment attachment)
        {
            if (file == null) throw new InvalidOperationException("No document is loaded.");
            attachments.Add(attachment);
        }

        public void SaveDocument(string path) { File.WriteAllBytes(path, Build()); }

        byte[] Build()
        {
            if (file == null) throw new InvalidOperationException("No document is loaded.");
            if (attachments.Count == 0) return file.Data;
            var upd = new PdfUpdate(file);
            var root = (PdfRef)file.Trailer["Root"];
            var catalog = (PdfDict)file.Get(root.Num);
            // Catalog /Names -> /EmbeddedFiles name tree (inline or indirect at each level).
            PdfDict names = Sub(upd, catalog, "Names", out int namesNum);
            PdfDict tree = Sub(upd, names, "EmbeddedFiles", out int treeNum);
            var list = file.Resolve(tree["Names"]) as List<object> ?? new List<object>();
            foreach (var a in attachments)
            {
                int efNum = upd.NewNumber(), fsNum = upd.NewNumber();
                var data = a.Data ?? new byte[0];
                var param = new PdfDict();
                param["Size"] = new PdfToken(data.Length.ToString(CultureInfo.InvariantCulture));
                if (a.CreationDate.HasValue) param["CreationDate"] = PdfSyntax.Date(a.CreationDate.Value);
                var ef = new PdfDict();
                ef["Type"] = new PdfToken("/EmbeddedFile");
                ef["Params"] = param;
                upd.SetStream(efNum, ef, data);
                var fs = new PdfDict();
                fs["Type"] = new PdfToken("/Filespec");
                fs["F"] = PdfSyntax.Str(a.FileName ?? "attachment");
                fs["UF"] = PdfSyntax.Str(a.FileName ?? "attachment");
                if (a.Description != null) fs["Desc"] = PdfSyntax.Str(a.Description);
                var efd = new PdfDict();
                efd["F"] = new PdfRef(efNum, 0);
                efd["UF"] = new PdfRef(efNum, 0);
                fs["EF"] = efd;
                upd.Set(fsNum, fs);
                // Name trees keep their keys in order.
                int at = 0;
                while (at + 1 < list.Count && string.CompareOrdinal(PdfSyntax.Text(list[at]), a.FileName ?? "") <= 0) at += 2;
                list.Insert(at, new PdfRef(fsNum, 0));
                list.Insert(at, PdfSyntax.Str(a.FileName ?? "attachment"));
            }
            tree["Names"] = list;
            if (treeNum > 0) upd.Set(treeNum, tree);
            if (namesNum > 0) upd.Set(namesNum, names);
            upd.Set(root.Num, catalog);
            attachments.Clear();
            return upd.ToArray();
        }

        /// <summary>The dictionary under key of parent: an indirect one is returned with its number, an
        /// inline or new one is stored in parent (number 0).</summary>
        PdfDict Sub(PdfUpdate upd, PdfDict parent, string key, out int num)
        {
            num = 0;
            if (parent[key] is PdfRef r && file.Get(r.Num) is PdfDict d) { num = r.Num; return d; }
            var inline = parent[key] as PdfDict ?? new PdfDict();
            parent[key] = inline;
            return inline;
        }

        public void Dispose() { }
    }

    /// <summary>Reading and writing of signature fields.</summary>
    internal static class PdfSignatures
    {
        const int ContentsSize = 16384; // bytes reserved for the PKCS#7 blob

        public static IList<PdfSignatureInfo> Read(PdfFile f)
        {
            var result = new List<PdfSignatureInfo>();
            foreach (int num in f.ObjectNumbers.OrderBy(n => n))
            {
                string body = f.Body(num);
                if (body == null || body.IndexOf("/Sig", StringComparison.Ordinal) < 0) continue;
                if (!(f.Get(num) is PdfDict field) || field.Name("FT") != "Sig" || field["V"] == null) continue;
                if (!(f.Resolve(field["V"]) is PdfDict sig)) continue;
                // Only the field name and the /M signing time are read in this stub. The
                // DevExpress PdfSignatureInfo reports more details of each signature, which this
                // stub does not provide.
                result.Add(new PdfSignatureInfo
                {
                    FieldName = PdfSyntax.Text(field["T"]),
                    SigningTime = PdfSyntax.ParseDate(PdfSyntax.Text(sig["M"])),
                });
            }
            return result;
        }

        public static byte[] Sign(PdfFile f, PdfSignatureBuilder b)
        {
            var info = b.FieldInfo ?? new PdfSignatureFieldInfo(1);
            var pages = f.Pages();
            if (pages.Count == 0) throw new InvalidDataException("The document has no pages.");
            int pageNum = pages[Math.Max(0, Math.Min(pages.Count, info.PageNumber) - 1)];
            var upd = new PdfUpdate(f);
            int fieldNum = upd.NewNumber(), sigNum = upd.NewNumber(), apNum = upd.NewNumber();
            var fieldRef = new PdfRef(fieldNum, 0);
            var cert = b.Signer.Certificate;
            string name = info.Name ?? "Signature" + fieldNum;
            var now = DateTimeOffset.Now;

            // The page gets the widget in /Annots (inline array or an array object).
            var page = (PdfDict)f.Get(pageNum);
            if (page["Annots"] is PdfRef ar && f.Get(ar.Num) is List<object> annotsObj) { annotsObj.Add(fieldRef); upd.Set(ar.Num, annotsObj); }
            else { var l = page["Annots"] as List<object> ?? new List<object>(); l.Add(fieldRef); page["Annots"] = l; }
            upd.Set(pageNum, page);

            // The catalog's /AcroForm lists the field; SigFlags 3: signatures exist, append only.
            var root = (PdfRef)f.Trailer["Root"];
            var catalog = (PdfDict)f.Get(root.Num);
            PdfDict acro; int acroNum = 0;
            if (catalog["AcroForm"] is PdfRef fr && f.Get(fr.Num) is PdfDict fd) { acro = fd; acroNum = fr.Num; }
            else { acro = catalog["AcroForm"] as PdfDict ?? new PdfDict(); catalog["AcroForm"] = acro; }
            if (acro["Fields"] is PdfRef flr && f.Get(flr.Num) is List<object> fl) { fl.Add(fieldRef); upd.Set(flr.Num, fl); }
            else { var l = acro["Fields"] as List<object> ?? new List<object>(); l.Add(fieldRef); acro["Fields"] = l; }
            acro["SigFlags"] = new PdfToken("3");
            if (acroNum > 0) upd.Set(acroNum, acro);
            upd.Set(root.Num, catalog);

            var r = info.SignatureBounds ?? new PdfRectangle(0, 0, 0, 0);
            Func<double, PdfToken> n = v => new PdfToken(v.ToString("0.##", CultureInfo.InvariantCulture));
            var field = new PdfDict();
            field["Type"] = new PdfToken("/Annot");
            field["Subtype"] = new PdfToken("/Widget");
            field["FT"] = new PdfToken("/Sig");
            field["T"] = PdfSyntax.Str(name);
            field["V"] = new PdfRef(sigNum, 0);
            field["P"] = new PdfRef(pageNum, 0);
            field["F"] = new PdfToken("132");
            field["Rect"] = new List<object> { n(r.Left), n(r.Bottom), n(r.Right), n(r.Top) };
            var ap = new PdfDict();
            ap["N"] = new PdfRef(apNum, 0);
            field["AP"] = ap;
            upd.Set(fieldNum, field);

            // Appearance: the signature image when given, else the signer's name and the date.
            var form = new PdfDict();
            form["Type"] = new PdfToken("/XObject");
            form["Subtype"] = new PdfToken("/Form");
            form["BBox"] = new List<object> { n(0), n(0), n(r.Width), n(r.Height) };
            var res = new PdfDict();
            string content;
            if (b.ImageData != null && r.Width > 0 && r.Height > 0)
            {
                int imgNum = upd.NewNumber();
                int w, h;
                byte[] jpeg;
                using (var img = Image.FromStream(new MemoryStream(b.ImageData)))
                using (var bmp = new Bitmap(img.Width, img.Height))
                {
                    using (var g = Graphics.FromImage(bmp)) { g.Clear(Color.White); g.DrawImage(img, 0, 0, img.Width, img.Height); }
                    var ms = new MemoryStream();
                    bmp.Save(ms, ImageFormat.Jpeg);
                    jpeg = ms.ToArray(); w = img.Width; h = img.Height;
                }
                var im = new PdfDict();
                im["Type"] = new PdfToken("/XObject");
                im["Subtype"] = new PdfToken("/Image");
                im["Width"] = new PdfToken(w.ToString());
                im["Height"] = new PdfToken(h.ToString());
                im["ColorSpace"] = new PdfToken("/DeviceRGB");
                im["BitsPerComponent"] = new PdfToken("8");
                im["Filter"] = new PdfToken("/DCTDecode");
                upd.SetStream(imgNum, im, jpeg);
                var xo = new PdfDict();
                xo["Im1"] = new PdfRef(imgNum, 0);
                res["XObject"] = xo;
                content = "q " + n(r.Width) + " 0 0 " + n(r.Height) + " 0 0 cm /Im1 Do Q";
            }
            else
            {
                var font = new PdfDict();
                font["Type"] = new PdfToken("/Font");
                font["Subtype"] = new PdfToken("/Type1");
                font["BaseFont"] = new PdfToken("/Helvetica");
                var fonts = new PdfDict();
                fonts["F1"] = font;
                res["Font"] = fonts;
                content = "BT /F1 7 Tf 2 " + n(Math.Max(2, r.Height - 9)) + " Td " + PdfSyntax.Str(cert.GetNameInfo(X509NameType.SimpleName, false)).Text
                    + " Tj 0 -9 Td " + PdfSyntax.Str(now.ToString("dd/MM/yyyy HH:mm")).Text + " Tj ET";
            }
            form["Resources"] = res;
            upd.SetStream(apNum, form, PdfSyntax.Latin1.GetBytes(content));

            // The /Sig dictionary with fixed-size placeholders, filled in once the bytes are known.
            const string rangeHolder = "[0 0000000000 0000000000 0000000000]";
            var sig = "<</Type /Sig /Filter /Adobe.PPKLite /SubFilter /adbe.pkcs7.detached /ByteRange " + rangeHolder
                + " /Contents <" + new string('0', ContentsSize * 2) + "> /M " + PdfSyntax.Date(now).Text
                + " /Name " + PdfSyntax.Str(cert.GetNameInfo(X509NameType.SimpleName, false)).Text + ">>";
            upd.SetRaw(sigNum, PdfSyntax.Latin1.GetBytes(sig));
            byte[] doc = upd.ToArray();

            string text = PdfSyntax.Latin1.GetString(doc, f.Data.Length, doc.Length - f.Data.Length);
            int rangePos = f.Data.Length + text.IndexOf(rangeHolder, StringComparison.Ordinal);
            int contentsStart = f.Data.Length + text.IndexOf("/Contents <", StringComparison.Ordinal) + 10;
            int contentsEnd = contentsStart + ContentsSize * 2 + 2;
            string range = ("[0 " + contentsStart + " " + contentsEnd + " " + (doc.Length - contentsEnd) + "]").PadRight(rangeHolder.Length);
            PdfSyntax.Latin1.GetBytes(range, 0, range.Length, doc, rangePos);
            var signed = new byte[contentsStart + doc.Length - contentsEnd];
            Array.Copy(doc, 0, signed, 0, contentsStart);
            Array.Copy(doc, contentsEnd, signed, contentsStart, doc.Length - contentsEnd);
            byte[] pkcs7 = b.Signer.Sign(signed);
            if (pkcs7.Length > ContentsSize) throw new InvalidOperationException("The signature does not fit the reserved space.");
            string hex = string.Concat(pkcs7.Select(x => x.ToString("X2")));
            PdfSyntax.Latin1.GetBytes(hex, 0, hex.Length, doc, contentsStart + 1);
            return doc;
        }
    }
}
