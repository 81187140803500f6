// SOAP 1.1 over MTOM (multipart/related, XOP) as the main program's clients send it (BasicHttpBinding with
// MessageEncoding Mtom, XmlSerializer message contracts): reads the request envelope with its binary parts
// put back in place as base64 text, and answers with an MTOM envelope (binary data inline as base64).
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace ServicesStub;

public static class Mtom
{
    public static readonly XNamespace Env = "http://schemas.xmlsoap.org/soap/envelope/";
    static readonly XNamespace Xop = "http://www.w3.org/2004/08/xop/include";
    // Mono's WCF client writes the unwrapped body element with no namespace and reads the reply's the same way
    [ThreadStatic] static bool radiceSenzaNamespace;

    /// <summary>The first element of the SOAP body, with xop:Include parts replaced by their base64 content.</summary>
    public static XElement Read(HttpListenerContext ctx)
    {
        byte[] body;
        using (var ms = new MemoryStream()) { ctx.Request.InputStream.CopyTo(ms); body = ms.ToArray(); }
        string type = ctx.Request.ContentType ?? "";
        var parts = new Dictionary<string, byte[]>();
        string xml;
        if (type.StartsWith("multipart/related", StringComparison.OrdinalIgnoreCase) && !type.Contains("boundary=", StringComparison.OrdinalIgnoreCase))
        {
            // Mono writes the MIME headers (with the boundary) at the start of the body
            int fine = IndexOf(body, Encoding.ASCII.GetBytes("\r\n\r\n"), 0);
            if (fine > 0) type = string.Join(";", Encoding.ASCII.GetString(body, 0, fine).Split("\r\n")
                .Where(l => l.StartsWith("Content-Type:", StringComparison.OrdinalIgnoreCase)).Select(l => l.Substring(13).Trim()));
        }
        int b = type.IndexOf("boundary=", StringComparison.OrdinalIgnoreCase);
        if (type.StartsWith("multipart/related", StringComparison.OrdinalIgnoreCase) && b >= 0)
        {
            string boundary = type.Substring(b + 9).Split(';')[0].Trim('"');
            xml = null;
            foreach (var part in Split(body, Encoding.ASCII.GetBytes("--" + boundary)))
            {
                int h = IndexOf(part, Encoding.ASCII.GetBytes("\r\n\r\n"), 0);
                if (h < 0) continue;
                string headers = Encoding.ASCII.GetString(part, 0, h);
                var content = part.Skip(h + 4).ToArray();
                if (content.Length >= 2 && content[^2] == '\r' && content[^1] == '\n') content = content[..^2];
                string id = headers.Split("\r\n").Where(l => l.StartsWith("Content-ID:", StringComparison.OrdinalIgnoreCase))
                    .Select(l => l.Substring(11).Trim().Trim('<', '>')).FirstOrDefault() ?? "";
                if (xml == null) xml = Encoding.UTF8.GetString(content);
                else parts[id] = content;
            }
        }
        else xml = Encoding.UTF8.GetString(body);
        var doc = XDocument.Parse(xml);
        foreach (var inc in doc.Descendants(Xop + "Include").ToList())
        {
            string href = Uri.UnescapeDataString(((string)inc.Attribute("href") ?? "").Replace("cid:", ""));
            inc.Parent.Value = parts.TryGetValue(href, out var data) ? Convert.ToBase64String(data) : "";
        }
        var radice = doc.Root.Element(Env + "Body").Elements().First();
        radiceSenzaNamespace = radice.Name.Namespace == XNamespace.None;
        return radice;
    }

    /// <summary>Value of the first descendant with this local name (namespaces vary between proxies), or null.</summary>
    public static string Val(this XElement e, string name) =>
        e.Descendants().FirstOrDefault(d => d.Name.LocalName.Equals(name, StringComparison.OrdinalIgnoreCase))?.Value;

    /// <summary>Answers with the body element, as MTOM when the request was MTOM, else as text/xml.</summary>
    public static void Reply(HttpListenerContext ctx, XElement bodyContent)
    {
        if (radiceSenzaNamespace) bodyContent.Name = bodyContent.Name.LocalName;
        // streamed clients may leave the reply unread to its end: closing the connection keeps them from
        // running out of pooled connections (two per host)
        ctx.Response.KeepAlive = false;
        string env = new XElement(Env + "Envelope", new XAttribute(XNamespace.Xmlns + "soapenv", Env.NamespaceName),
            new XElement(Env + "Body", bodyContent)).ToString(SaveOptions.DisableFormatting);
        if (!(ctx.Request.ContentType ?? "").StartsWith("multipart/related", StringComparison.OrdinalIgnoreCase))
        {
            Program.Reply(ctx, 200, "text/xml", env);
            return;
        }
        string boundary = "uuid:" + Guid.NewGuid().ToString("N");
        string text = $"--{boundary}\r\nContent-ID: <root.message@stub>\r\nContent-Type: application/xop+xml; charset=utf-8; type=\"text/xml\"\r\n" +
                      $"Content-Transfer-Encoding: 8bit\r\n\r\n{env}\r\n--{boundary}--\r\n";
        var bytes = Encoding.UTF8.GetBytes(text);
        ctx.Response.StatusCode = 200;
        ctx.Response.ContentType = $"multipart/related; type=\"application/xop+xml\"; boundary=\"{boundary}\"; start=\"<root.message@stub>\"; start-info=\"text/xml\"";
        ctx.Response.ContentLength64 = bytes.Length;
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
        ctx.Response.Close();
    }

    /// <summary>Builds an element whose children (name, value) are in the same namespace; null values are left out.</summary>
    public static XElement El(XNamespace ns, string name, params object[] children) =>
        new XElement(ns + name, children.Where(c => c != null));

    static IEnumerable<byte[]> Split(byte[] data, byte[] sep)
    {
        int start = IndexOf(data, sep, 0);
        while (start >= 0)
        {
            int from = start + sep.Length;
            if (from + 2 <= data.Length && data[from] == '-' && data[from + 1] == '-') yield break;
            if (from + 2 <= data.Length && data[from] == '\r') from += 2;
            int next = IndexOf(data, sep, from);
            if (next < 0) yield break;
            yield return data[from..next];
            start = next;
        }
    }

    static int IndexOf(byte[] data, byte[] pat, int from)
    {
        for (int i = from; i <= data.Length - pat.Length; i++)
        {
            int j = 0;
            while (j < pat.Length && data[i + j] == pat[j]) j++;
            if (j == pat.Length) return i;
        }
        return -1;
    }
}
