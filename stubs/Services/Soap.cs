// SOAP 1.1 document/literal wrapped helpers shared by the SOAP stand-ins (BasicHttpBinding shape).
using System.Net;
using System.Security;
using System.Xml.Linq;

namespace ServicesStub;

/// <summary>
/// Read treats the first Body element as the operation; Reply wraps members in OpResponse/OpResult
/// under tempuri, with nulls as i:nil.
/// </summary>
public static class Soap
{
    public const string Tempuri = "http://tempuri.org/";
    static readonly XNamespace Env = "http://schemas.xmlsoap.org/soap/envelope/";

    /// <summary>Reads the operation name and its parameters (by local name) from the request body.</summary>
    public static (string Operation, Dictionary<string, string> Args) Read(HttpListenerContext ctx)
    {
        var doc = XDocument.Parse(Program.ReadBody(ctx));
        var op = doc.Root.Element(Env + "Body").Elements().First();
        // Arguments match by local name regardless of namespace and case, whereas WCF's
        // serializers match both.
        var args = op.Elements().ToDictionary(e => e.Name.LocalName, e => e.Value, StringComparer.OrdinalIgnoreCase);
        return (op.Name.LocalName, args);
    }

    public static string Arg(this Dictionary<string, string> args, string name) => args.TryGetValue(name, out var v) ? v : null;

    /// <summary>Writes &lt;OpResponse&gt;&lt;OpResult&gt; with the members (name, value) in the data-contract namespace.</summary>
    public static void Reply(HttpListenerContext ctx, string operation, string contractNs, params (string Name, object Value)[] members)
    {
        XNamespace ns = contractNs;
        XNamespace i = "http://www.w3.org/2001/XMLSchema-instance";
        var result = new XElement(XName.Get(operation + "Result", Tempuri),
            new XAttribute(XNamespace.Xmlns + "a", contractNs), new XAttribute(XNamespace.Xmlns + "i", i.NamespaceName));
        foreach (var (name, value) in members)
            result.Add(value == null ? new XElement(ns + name, new XAttribute(i + "nil", "true"))
                                     : new XElement(ns + name, value is bool b ? (b ? "true" : "false") : value.ToString()));
        var env = new XElement(Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Env.NamespaceName),
            new XElement(Env + "Body", new XElement(XName.Get(operation + "Response", Tempuri), result)));
        Program.Reply(ctx, 200, "text/xml", env.ToString(SaveOptions.DisableFormatting));
    }

    public static void Fault(HttpListenerContext ctx, string message)
    {
        var env = new XElement(Env + "Envelope", new XElement(Env + "Body",
            new XElement(Env + "Fault", new XElement("faultcode", "s:Client"), new XElement("faultstring", message))));
        Program.Reply(ctx, 500, "text/xml", env.ToString(SaveOptions.DisableFormatting));
    }
}
