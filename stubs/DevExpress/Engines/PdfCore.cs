// Stand-in helper for the DevExpress PDF engine (DevExpress.Pdf, XtraPdfViewer): a small reader of PDF
// files (objects, object streams, trailer, pages, signature dictionaries) and an incremental-update writer
// that appends changed and new objects with their cross-reference section. It is not a PDF renderer.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace DevExpress.Pdf
{
    /// <summary>Indirect reference "n g R".</summary>
    internal sealed class PdfRef
    {
        public int Num, Gen;
        public PdfRef(int num, int gen) { Num = num; Gen = gen; }
        public override string ToString() { return Num + " " + Gen + " R"; }
    }

    /// <summary>Name, number, string, keyword: kept as the token text written in the file.</summary>
    internal sealed class PdfToken
    {
        public string Text;
        public PdfToken(string text) { Text = text; }
        public override string ToString() { return Text; }
    }

    /// <summary>Dictionary keeping key order (keys without the slash).</summary>
    internal sealed class PdfDict
    {
        public readonly List<KeyValuePair<string, object>> Items = new List<KeyValuePair<string, object>>();
        public object this[string key]
        {
            get { foreach (var kv in Items) if (kv.Key == key) return kv.Value; return null; }
            set
            {
                for (int i = 0; i < Items.Count; i++)
                    if (Items[i].Key == key) { Items[i] = new KeyValuePair<string, object>(key, value); return; }
                Items.Add(new KeyValuePair<string, object>(key, value));
            }
        }
        public string Name(string key) { var t = this[key] as PdfToken; return t != null && t.Text.StartsWith("/") ? t.Text.Substring(1) : null; }
    }

    internal static class PdfSyntax
    {
        public static readonly Encoding Latin1 = Encoding.GetEncoding(28591);

        public static string Write(object o)
        {
            var sb = new StringBuilder();
            Write(sb, o);
            return sb.ToString();
        }

        static void Write(StringBuilder sb, object o)
        {
            if (o is PdfDict d)
            {
                sb.Append("<<");
                foreach (var kv in d.Items) { sb.Append('/').Append(kv.Key).Append(' '); Write(sb, kv.Value); sb.Append(' '); }
                sb.Append(">>");
            }
            else if (o is List<object> a)
            {
                sb.Append('[');
                for (int i = 0; i < a.Count; i++) { if (i > 0) sb.Append(' '); Write(sb, a[i]); }
                sb.Append(']');
            }
            else if (o == null) sb.Append("null");
            else sb.Append(o.ToString());
        }

        /// <summary>Literal string token for a text (PDFDocEncoding for Latin-1 text, else UTF-16BE).</summary>
        public static PdfToken Str(string s)
        {
            bool latin = s.All(c => c < 256);
            byte[] b = latin ? Latin1.GetBytes(s) : new byte[] { 0xFE, 0xFF }.Concat(Encoding.BigEndianUnicode.GetBytes(s)).ToArray();
            var sb = new StringBuilder("(");
            foreach (byte x in b)
            {
                if (x == '(' || x == ')' || x == '\\') sb.Append('\\').Append((char)x);
                else if (x < 32 || x > 126) sb.Append('\\').Append(Convert.ToString(x, 8).PadLeft(3, '0'));
                else sb.Append((char)x);
            }
            return new PdfToken(sb.Append(')').ToString());
        }

        public static PdfToken Date(DateTimeOffset t)
        {
            var off = t.Offset;
            string z = off == TimeSpan.Zero ? "Z" : (off < TimeSpan.Zero ? "-" : "+") + Math.Abs(off.Hours).ToString("00") + "'" + Math.Abs(off.Minutes).ToString("00") + "'";
            return Str("D:" + t.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture) + z);
        }

        /// <summary>Decodes a literal or hex string token to text.</summary>
        public static string Text(object token)
        {
            var t = token as PdfToken;
            if (t == null) return null;
            string s = t.Text;
            var bytes = new List<byte>();
            if (s.StartsWith("<"))
            {
                string hex = Regex.Replace(s.Substring(1, s.Length - 2), @"\s", "");
                if (hex.Length % 2 == 1) hex += "0";
                for (int i = 0; i < hex.Length; i += 2) bytes.Add(Convert.ToByte(hex.Substring(i, 2), 16));
            }
            else if (s.StartsWith("("))
            {
                for (int i = 1; i < s.Length - 1; i++)
                {
                    char c = s[i];
                    if (c != '\\') { bytes.Add((byte)c); continue; }
                    c = s[++i];
                    switch (c)
                    {
                        case 'n': bytes.Add(10); break;
                        case 'r': bytes.Add(13); break;
                        case 't': bytes.Add(9); break;
                        case 'b': bytes.Add(8); break;
                        case 'f': bytes.Add(12); break;
                        case '\r': if (i + 1 < s.Length && s[i + 1] == '\n') i++; break;
                        case '\n': break;
                        default:
                            if (c >= '0' && c <= '7')
                            {
                                int n = 0, k = 0;
                                while (k < 3 && i < s.Length - 1 && s[i] >= '0' && s[i] <= '7') { n = n * 8 + (s[i] - '0'); i++; k++; }
                                i--;
                                bytes.Add((byte)n);
                            }
                            else bytes.Add((byte)c);
                            break;
                    }
                }
            }
            else return s;
            var arr = bytes.ToArray();
            if (arr.Length >= 2 && arr[0] == 0xFE && arr[1] == 0xFF) return Encoding.BigEndianUnicode.GetString(arr, 2, arr.Length - 2);
            return Latin1.GetString(arr);
        }

        /// <summary>Reads a PDF date string "D:YYYYMMDDHHmmSSOHH'mm'".</summary>
        public static DateTimeOffset? ParseDate(string s)
        {
            if (s == null) return null;
            var m = Regex.Match(s, @"^(?:D:)?(\d{4})(\d{2})?(\d{2})?(\d{2})?(\d{2})?(\d{2})?\s*([Zz+\-])?(\d{2})?'?(\d{2})?'?");
            if (!m.Success) return null;
            int G(int i, int def) { return m.Groups[i].Success ? int.Parse(m.Groups[i].Value, CultureInfo.InvariantCulture) : def; }
            var off = TimeSpan.Zero;
            if (m.Groups[7].Success && m.Groups[7].Value != "Z" && m.Groups[7].Value != "z")
            {
                off = new TimeSpan(G(8, 0), G(9, 0), 0);
                if (m.Groups[7].Value == "-") off = off.Negate();
            }
            try { return new DateTimeOffset(G(1, 1), G(2, 1), G(3, 1), G(4, 0), G(5, 0), G(6, 0), off); }
            catch (ArgumentException) { return null; }
        }
    }

    /// <summary>Parses one PDF object from text (Latin-1 view of the bytes).</summary>
    internal sealed class PdfParser
    {
        readonly string s;
        int p;
        public PdfParser(string text, int pos = 0) { s = text; p = pos; }

        void Skip()
        {
            while (p < s.Length)
            {
                char c = s[p];
                if (c == '%') { while (p < s.Length && s[p] != '\n' && s[p] != '\r') p++; }
                else if (c == ' ' || c == '\n' || c == '\r' || c == '\t' || c == '\f' || c == '\0') p++;
                else break;
            }
        }

        static bool Delim(char c) { return "()<>[]{}/% \n\r\t\f\0".IndexOf(c) >= 0; }

        public object Parse()
        {
            Skip();
            if (p >= s.Length) return null;
            char c = s[p];
            if (c == '<' && p + 1 < s.Length && s[p + 1] == '<')
            {
                p += 2;
                var d = new PdfDict();
                while (true)
                {
                    Skip();
                    if (p >= s.Length) return d;
                    if (s[p] == '>') { p += 2; return d; }
                    var key = Parse() as PdfToken;
                    if (key == null) return d;
                    d[key.Text.TrimStart('/')] = Parse();
                }
            }
            if (c == '[')
            {
                p++;
                var a = new List<object>();
                while (true)
                {
                    Skip();
                    if (p >= s.Length) return a;
                    if (s[p] == ']') { p++; return a; }
                    a.Add(Parse());
                }
            }
            if (c == '(')
            {
                int start = p, depth = 0;
                for (; p < s.Length; p++)
                {
                    if (s[p] == '\\') { p++; continue; }
                    if (s[p] == '(') depth++;
                    else if (s[p] == ')' && --depth == 0) { p++; break; }
                }
                return new PdfToken(s.Substring(start, p - start));
            }
            if (c == '<')
            {
                int e = s.IndexOf('>', p);
                if (e < 0) e = s.Length - 1;
                var t = new PdfToken(s.Substring(p, e - p + 1));
                p = e + 1;
                return t;
            }
            int st = p;
            p++;
            while (p < s.Length && !Delim(s[p])) p++;
            string tok = s.Substring(st, p - st);
            if (Regex.IsMatch(tok, @"^\d+$"))
            {
                var m = Regex.Match(s.Substring(p, Math.Min(24, s.Length - p)), @"^\s+(\d+)\s+R(?![A-Za-z0-9])");
                if (m.Success) { p += m.Length; return new PdfRef(int.Parse(tok), int.Parse(m.Groups[1].Value)); }
            }
            return new PdfToken(tok);
        }
    }

    /// <summary>A PDF file read into memory: its objects (also those inside object streams) and trailer.</summary>
    internal sealed class PdfFile
    {
        public readonly byte[] Data;
        readonly string text;
        // object number -> (position in the file, object text)
        readonly Dictionary<int, KeyValuePair<int, string>> objects = new Dictionary<int, KeyValuePair<int, string>>();
        readonly Dictionary<int, int> bodyStarts = new Dictionary<int, int>();
        public PdfDict Trailer = new PdfDict();
        public int StartXref = -1;
        public bool XrefIsStream;

        public PdfFile(byte[] data)
        {
            Data = data;
            text = PdfSyntax.Latin1.GetString(data);
            if (!text.StartsWith("%PDF-") && text.IndexOf("%PDF-", 0, Math.Min(1024, text.Length), StringComparison.Ordinal) < 0)
                throw new InvalidDataException("The file is not a PDF document.");
            // The trailer's /Encrypt entry is never read, so the strings and streams of an
            // encrypted file stay encrypted in this stub. DevExpress decrypts such documents,
            // asking for a password where one is set.
            foreach (Match m in Regex.Matches(text, @"(?<![0-9])(\d+)\s+(\d+)\s+obj\b"))
            {
                int end = text.IndexOf("endobj", m.Index + m.Length, StringComparison.Ordinal);
                if (end < 0) end = text.Length;
                objects[int.Parse(m.Groups[1].Value)] = new KeyValuePair<int, string>(m.Index, text.Substring(m.Index + m.Length, end - m.Index - m.Length));
                bodyStarts[int.Parse(m.Groups[1].Value)] = m.Index + m.Length;
            }
            foreach (var kv in objects.ToList())
            {
                if (!Regex.IsMatch(kv.Value.Value, @"/Type\s*/ObjStm\b")) continue;
                try { ReadObjectStream(kv.Value.Key, bodyStarts[kv.Key], kv.Value.Value); } catch (Exception) { }
            }
            int sx = text.LastIndexOf("startxref", StringComparison.Ordinal);
            if (sx >= 0)
            {
                var m = Regex.Match(text.Substring(sx + 9, Math.Min(40, text.Length - sx - 9)), @"\d+");
                if (m.Success) StartXref = int.Parse(m.Value);
            }
            int tr = text.LastIndexOf("trailer", StringComparison.Ordinal);
            if (StartXref >= 0 && StartXref < text.Length && !text.Substring(StartXref, Math.Min(4, text.Length - StartXref)).StartsWith("xref"))
            {
                XrefIsStream = true;
                var m = Regex.Match(text.Substring(StartXref, Math.Min(40, text.Length - StartXref)), @"^\s*\d+\s+\d+\s+obj");
                if (m.Success) Trailer = new PdfParser(text, StartXref + m.Length).Parse() as PdfDict ?? new PdfDict();
            }
            else if (tr >= 0) Trailer = new PdfParser(text, tr + 7).Parse() as PdfDict ?? new PdfDict();
            if (Trailer["Root"] == null)
            {
                // Damaged or unusual trailer: take the catalog by its type.
                foreach (var kv in objects)
                    if (Regex.IsMatch(kv.Value.Value, @"/Type\s*/Catalog\b")) Trailer["Root"] = new PdfRef(kv.Key, 0);
            }
        }

        void ReadObjectStream(int pos, int bodyStart, string body)
        {
            var dict = new PdfParser(body).Parse() as PdfDict;
            byte[] raw = StreamData(bodyStart, body);
            string content = PdfSyntax.Latin1.GetString(Decode(dict, raw));
            int n = int.Parse(((PdfToken)dict["N"]).Text), first = int.Parse(((PdfToken)dict["First"]).Text);
            var nums = content.Substring(0, first).Split(new[] { ' ', '\n', '\r', '\t' }, StringSplitOptions.RemoveEmptyEntries).Select(int.Parse).ToArray();
            for (int i = 0; i < n; i++)
            {
                int start = first + nums[2 * i + 1];
                int end = i + 1 < n ? first + nums[2 * i + 3] : content.Length;
                int num = nums[2 * i];
                // A direct object written later in the file (an update) takes precedence.
                if (objects.TryGetValue(num, out var existing) && existing.Key > pos) continue;
                objects[num] = new KeyValuePair<int, string>(pos, content.Substring(start, end - start));
            }
        }

        /// <summary>The raw stream bytes of an object whose body (after "n g obj") is given.</summary>
        byte[] StreamData(int bodyStart, string body)
        {
            int si = body.IndexOf("stream", StringComparison.Ordinal);
            int start = bodyStart + si + 6;
            if (text[start] == '\r') start++;
            if (text[start] == '\n') start++;
            var dict = new PdfParser(body).Parse() as PdfDict;
            int len = -1;
            var l = dict?["Length"];
            if (l is PdfToken lt) int.TryParse(lt.Text, out len);
            else if (l is PdfRef lr && objects.TryGetValue(lr.Num, out var lo)) int.TryParse(lo.Value.Trim(), out len);
            if (len < 0 || start + len > Data.Length) len = text.IndexOf("endstream", start, StringComparison.Ordinal) - start;
            var b = new byte[len];
            Array.Copy(Data, start, b, 0, len);
            return b;
        }

        static byte[] Decode(PdfDict dict, byte[] raw)
        {
            var f = dict["Filter"];
            string filter = f is PdfToken t ? t.Text : f is List<object> a && a.Count > 0 ? a[0].ToString() : null;
            // Only /FlateDecode is undone in this stub, and only when it is the sole filter or the
            // first entry of a filter array. The two-byte zlib header is skipped, and any other
            // filter leaves the bytes as stored. The DevExpress engine decodes the standard PDF
            // filters.
            if (filter != "/FlateDecode") return raw;
            using (var ms = new MemoryStream(raw, 2, raw.Length - 2))
            using (var z = new DeflateStream(ms, CompressionMode.Decompress))
            using (var o = new MemoryStream())
            {
                z.CopyTo(o);
                return o.ToArray();
            }
        }

        public IEnumerable<int> ObjectNumbers { get { return objects.Keys; } }

        public object Get(int num)
        {
            if (!objects.TryGetValue(num, out var o)) return null;
            return new PdfParser(o.Value).Parse();
        }

        public object Resolve(object o) { return o is PdfRef r ? Get(r.Num) : o; }

        public string Body(int num) { return objects.TryGetValue(num, out var o) ? o.Value : null; }

        public int Size
        {
            get
            {
                int size = 0;
                if (Trailer["Size"] is PdfToken t) int.TryParse(t.Text, out size);
                return Math.Max(size, objects.Count == 0 ? 1 : objects.Keys.Max() + 1);
            }
        }

        /// <summary>Page objects in document order (through the page tree; by scan if the tree is unreadable).</summary>
        public List<int> Pages()
        {
            var result = new List<int>();
            try
            {
                var root = Resolve(Trailer["Root"]) as PdfDict;
                if (root?["Pages"] is PdfRef pr) Walk(pr.Num, result, new HashSet<int>());
            }
            catch (Exception) { result.Clear(); }
            if (result.Count == 0)
                foreach (var kv in objects.OrderBy(k => k.Key))
                    if (Regex.IsMatch(kv.Value.Value, @"/Type\s*/Page(?![A-Za-z])")) result.Add(kv.Key);
            return result;
        }

        void Walk(int num, List<int> result, HashSet<int> seen)
        {
            if (!seen.Add(num)) return;
            var d = Get(num) as PdfDict;
            if (d == null) return;
            if (d.Name("Type") == "Page") { result.Add(num); return; }
            if (Resolve(d["Kids"]) is List<object> kids)
                foreach (var k in kids) if (k is PdfRef r) Walk(r.Num, result, seen);
        }
    }

    /// <summary>Appends an incremental update (new versions of objects) to a PDF file.</summary>
    internal sealed class PdfUpdate
    {
        readonly PdfFile file;
        readonly SortedDictionary<int, byte[]> written = new SortedDictionary<int, byte[]>();
        int next;

        public PdfUpdate(PdfFile file) { this.file = file; next = file.Size; }

        public int NewNumber() { return next++; }

        public void Set(int num, object value) { written[num] = PdfSyntax.Latin1.GetBytes(PdfSyntax.Write(value)); }

        public void SetRaw(int num, byte[] body) { written[num] = body; }

        public void SetStream(int num, PdfDict dict, byte[] data)
        {
            dict["Length"] = new PdfToken(data.Length.ToString(CultureInfo.InvariantCulture));
            var head = PdfSyntax.Latin1.GetBytes(PdfSyntax.Write(dict) + "\nstream\n");
            var tail = PdfSyntax.Latin1.GetBytes("\nendstream");
            written[num] = head.Concat(data).Concat(tail).ToArray();
        }

        /// <summary>The original bytes followed by the update.</summary>
        public byte[] ToArray()
        {
            var ms = new MemoryStream();
            ms.Write(file.Data, 0, file.Data.Length);
            Action<string> w = t => { var b = PdfSyntax.Latin1.GetBytes(t); ms.Write(b, 0, b.Length); };
            if (file.Data.Length > 0 && file.Data[file.Data.Length - 1] != '\n') w("\n");
            var offsets = new SortedDictionary<int, long>();
            foreach (var kv in written)
            {
                offsets[kv.Key] = ms.Position;
                w(kv.Key + " 0 obj\n");
                ms.Write(kv.Value, 0, kv.Value.Length);
                w("\nendobj\n");
            }
            var trailer = new PdfDict();
            foreach (var key in new[] { "Root", "Info", "ID" }) if (file.Trailer[key] != null) trailer[key] = file.Trailer[key];
            if (file.StartXref >= 0) trailer["Prev"] = new PdfToken(file.StartXref.ToString(CultureInfo.InvariantCulture));
            if (!file.XrefIsStream)
            {
                long xref = ms.Position;
                var sb = new StringBuilder("xref\n");
                foreach (var run in Runs(offsets.Keys.ToList()))
                {
                    sb.Append(run[0]).Append(' ').Append(run.Count).Append('\n');
                    foreach (int n in run) sb.Append(offsets[n].ToString("0000000000")).Append(" 00000 n\r\n");
                }
                trailer["Size"] = new PdfToken(next.ToString(CultureInfo.InvariantCulture));
                sb.Append("trailer\n").Append(PdfSyntax.Write(trailer)).Append("\nstartxref\n").Append(xref).Append("\n%%EOF\n");
                w(sb.ToString());
            }
            else
            {
                // The original uses a cross-reference stream: the update gets one too (uncompressed).
                int xnum = next++;
                long xref = ms.Position;
                offsets[xnum] = xref;
                var data = new MemoryStream();
                var index = new List<object>();
                foreach (var run in Runs(offsets.Keys.ToList()))
                {
                    index.Add(new PdfToken(run[0].ToString())); index.Add(new PdfToken(run.Count.ToString()));
                    foreach (int n in run)
                    {
                        long o = offsets[n];
                        data.WriteByte(1);
                        data.Write(new[] { (byte)(o >> 24), (byte)(o >> 16), (byte)(o >> 8), (byte)o }, 0, 4);
                        data.WriteByte(0); data.WriteByte(0);
                    }
                }
                trailer["Type"] = new PdfToken("/XRef");
                trailer["Size"] = new PdfToken(next.ToString(CultureInfo.InvariantCulture));
                trailer["Index"] = index;
                trailer["W"] = new List<object> { new PdfToken("1"), new PdfToken("4"), new PdfToken("2") };
                var bytes = data.ToArray();
                trailer["Length"] = new PdfToken(bytes.Length.ToString());
                w(xnum + " 0 obj\n" + PdfSyntax.Write(trailer) + "\nstream\n");
                ms.Write(bytes, 0, bytes.Length);
                w("\nendstream\nendobj\nstartxref\n" + xref + "\n%%EOF\n");
            }
            return ms.ToArray();
        }

        static IEnumerable<List<int>> Runs(List<int> nums)
        {
            var run = new List<int>();
            foreach (int n in nums)
            {
                if (run.Count > 0 && n != run[run.Count - 1] + 1) { yield return run; run = new List<int>(); }
                run.Add(n);
            }
            if (run.Count > 0) yield return run;
        }
    }
}
