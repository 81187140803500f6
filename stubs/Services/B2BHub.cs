// Stand-in for the B2B hub (electronic invoices exchanged with the SdI, REST). Login: POST the ticket
// request (API_GetTicket, form text) and validate the ticket (API_TicketValidate) to get a bearer token
// whose UrlWS is the service named in the ticket request. Then JSON POSTs to UrlWS + API_<name>.
// Kept under <data>/hub: booked file names (unique per subject), archives of files sent, imported or
// received, with their state, metadata and receipts. An XML invoice dropped into <data>/hub/inbox is
// taken in as a received (passive) document on the next request; one that is not XML becomes a
// document in error. Files sent are delivered at once: state Delivered with a delivery receipt.
using System.IO.Compression;
using System.Net;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;
using System.Xml.Linq;

namespace ServicesStub;

public class B2BHub : IService
{
    // XmlFileState_Type / FileArchiveState_Type / CategoryTypeStatus values of the client library
    const int Delivered = 16, Imported = 19, Received = 20, ValidationError = 6;
    static readonly int[] ErrorStates = { 2, 4, 6, 8, 10, 12, 14, 17, 18, 25 };
    const int Active = 1, Passive = 2;

    Store _store;
    string Hub(params string[] p) => _store.Dir(new[] { "hub" }.Concat(p).ToArray());

    public bool Handles(string path) => path.StartsWith("/b2b/", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        _store = store;
        string path = ctx.Request.Url.AbsolutePath.Substring("/b2b".Length);
        if (path.Equals("/cas/tickets", StringComparison.OrdinalIgnoreCase)) { Ticket(ctx); return; }
        if (path.Equals("/cas/validate", StringComparison.OrdinalIgnoreCase)) { Validate(ctx); return; }
        if (path.StartsWith("/web", StringComparison.OrdinalIgnoreCase))
        { Program.Reply(ctx, 200, "text/html", "<html><body><h1>Portale B2B</h1></body></html>"); return; }
        if (path.StartsWith("/exports/", StringComparison.OrdinalIgnoreCase)) { ExportFile(ctx, path.Substring(9)); return; }
        if (!path.StartsWith("/api/", StringComparison.OrdinalIgnoreCase)) { Program.Reply(ctx, 404, "text/plain", "Non trovato"); return; }

        string auth = ctx.Request.Headers["Authorization"] ?? "";
        string user = auth.StartsWith("Bearer ") ? _store.TokenUser(auth.Substring(7).Trim()) : null;
        if (user == null || !File.Exists(Path.Combine(Hub("bearer"), auth.Substring(7).Trim())))
        { Program.Reply(ctx, 401, "application/json", Err("invalid_token", "Token non valido o scaduto").ToJsonString()); return; }

        Ingest();
        string[] parts = path.Substring(5).Split('/', 2);
        JsonNode req = ctx.Request.HttpMethod == "POST" ? JsonNode.Parse(Program.ReadBody(ctx, Encoding.UTF8)) : null;
        JsonObject res = parts[0].ToLowerInvariant() switch
        {
            "bookfilename" => BookFileName(req),
            "sendfile" => Upload(req, "filename", "file", Active, Delivered, true),
            "importfile" => Upload(req, "Filename", "File", (int?)Get(req, "Category") is int c && c != 0 ? c : Active, Imported, false),
            "markdocumentasregistered" or "markdocumentasregisteredv3" or "markdocumentasregisteredv4" => Mark(req as JsonArray),
            "listdocuments" => List(req, false),
            "listdocumentsv2_1" or "listdocumentsv3" => List(req, true),
            "getdocument" or "getdocumentv2" => Document(req, false),
            "getdocumentv3" => Document(req, true),
            "getxmlfilesendingstate" => WithDoc(req, m => new JsonObject { ["State"] = (int)m["State"], ["ErrorDescription"] = (string)m["Error"] ?? "" }),
            "getxmlfilearchivestate" => WithDoc(req, m => new JsonObject { ["State"] = (bool)m["Registered"] ? 1 : 0 }),
            "getreceipt" => Receipts(req, false),
            "getreceipts" => Receipts(req, true),
            "exportbook" => ExportBook(ctx.Request.QueryString["year"], ctx.Request.QueryString["month"]),
            "exportbookdownload" => ExportDownload(ctx, parts.Length > 1 ? parts[1] : ""),
            "listerrors" => ListErrors(req),
            _ => null,
        };
        if (res == null) Program.Reply(ctx, 404, "application/json", Err("not_found", "Metodo non disponibile: " + parts[0]).ToJsonString());
        else Program.Reply(ctx, 200, "application/json", res.ToJsonString());
    }

    // ---- login ---------------------------------------------------------------------------------

    private void Ticket(HttpListenerContext ctx)
    {
        var form = ParseForm(Program.ReadBody(ctx, Encoding.Latin1));
        // Any non-empty user name and password pass here and neither is checked against an
        // account, unlike the hub's own login, which rejects wrong credentials.
        if (form.GetValueOrDefault("grant_type") != "password" || string.IsNullOrEmpty(form.GetValueOrDefault("username")) || string.IsNullOrEmpty(form.GetValueOrDefault("password")))
        { Program.Reply(ctx, 401, "application/json", new JsonObject { ["error"] = "invalid_grant", ["error_description"] = "Credenziali non valide" }.ToJsonString()); return; }
        string ticket = "TGT-" + Guid.NewGuid().ToString("N");
        File.WriteAllText(Path.Combine(Hub("tickets"), ticket), form["username"] + "\n" + form.GetValueOrDefault("service", "").TrimEnd('/'));
        Program.Reply(ctx, 200, "text/plain", ticket);
    }

    private void Validate(HttpListenerContext ctx)
    {
        string ticket = ParseForm(Program.ReadBody(ctx, Encoding.Latin1)).GetValueOrDefault("ticket", "");
        string file = ticket.StartsWith("TGT-") && ticket.All(ch => char.IsLetterOrDigit(ch) || ch == '-') ? Path.Combine(Hub("tickets"), ticket) : null;
        if (file == null || !File.Exists(file))
        { Program.Reply(ctx, 401, "application/json", new JsonObject { ["error"] = "invalid_ticket", ["error_description"] = "Ticket non valido" }.ToJsonString()); return; }
        var lines = File.ReadAllLines(file);
        File.Delete(file);
        string token = _store.IssueToken(lines[0]);
        File.WriteAllText(Path.Combine(Hub("bearer"), token), lines[0]);
        Program.Reply(ctx, 200, "application/json", new JsonObject
        { ["access_token"] = token, ["token_type"] = "bearer", ["expires_in"] = "3600", ["UrlWS"] = lines.Length > 1 ? lines[1] : "" }.ToJsonString());
    }

    private static Dictionary<string, string> ParseForm(string body) =>
        body.Split('&').Select(p => p.Split('=', 2)).Where(p => p.Length == 2).GroupBy(p => p[0]).ToDictionary(g => g.Key, g => WebUtility.UrlDecode(g.First()[1]));

    // ---- names and uploads -----------------------------------------------------------------------

    private JsonObject BookFileName(JsonNode req)
    {
        string country = (string)Get(req, "CountryCode"), taxId = (string)Get(req, "TaxId");
        if (string.IsNullOrEmpty(country) || country.Length != 2 || !country.All(char.IsLetter) || string.IsNullOrEmpty(taxId) || !taxId.All(char.IsLetterOrDigit))
            return Err("INVALID_SUBJECT", "Soggetto non valido: indicare CountryCode (2 lettere) e TaxId");
        string subject = country.ToUpperInvariant() + taxId.ToUpperInvariant();
        string file = Path.Combine(Hub("booked"), subject + ".txt");
        int next = (File.Exists(file) ? File.ReadAllLines(file).Length : 0) + 1;
        string name = subject + "_" + ToBase36(next).PadLeft(5, '0');
        File.AppendAllLines(file, new[] { name });
        return Ok(name);
    }

    private static string ToBase36(int n)
    {
        const string digits = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ";
        var sb = new StringBuilder();
        do { sb.Insert(0, digits[n % 36]); n /= 36; } while (n > 0);
        return sb.ToString();
    }

    /// <summary>booked name -> used? (null when not booked)</summary>
    private bool? Booked(string name)
    {
        int us = name.IndexOf('_');
        if (us < 3 || name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0) return null;
        string file = Path.Combine(Hub("booked"), name.Substring(0, us) + ".txt");
        if (!File.Exists(file) || !File.ReadAllLines(file).Contains(name)) return null;
        return File.Exists(Path.Combine(Hub("used"), name));
    }

    private JsonObject Upload(JsonNode req, string nameField, string fileField, int category, int state, bool mustBeBooked)
    {
        string filename = Path.GetFileName((string)Get(req, nameField) ?? "");
        string b64 = (string)Get(req, fileField);
        if (string.IsNullOrEmpty(filename)) return Err("INVALID_FILENAME", "Nome del file non indicato");
        if (string.IsNullOrEmpty(b64)) return Err("FILE_NULL", "Contenuto del file non indicato");
        byte[] bytes = Convert.FromBase64String(b64);
        bool isZip = filename.EndsWith(".zip", StringComparison.OrdinalIgnoreCase);
        var files = new List<(string Name, byte[] Content)>();
        if (isZip)
        {
            try
            {
                using var zip = new ZipArchive(new MemoryStream(bytes));
                foreach (var e in zip.Entries.Where(e => e.Length > 0))
                {
                    using var ms = new MemoryStream();
                    e.Open().CopyTo(ms);
                    files.Add((Path.GetFileName(e.FullName), ms.ToArray()));
                }
            }
            catch (InvalidDataException) { return Err("INVALID_FILE", "Il file zip non è valido"); }
            if (files.Count == 0) return Err("INVALID_FILE", "Il file zip è vuoto");
        }
        else files.Add((filename, bytes));

        if (mustBeBooked)
        {
            string baseName = Path.GetFileNameWithoutExtension(filename);
            var b = Booked(baseName);
            if (b == null) return Err(isZip ? "ZIPNAME_NOT_BOOKED" : "FILENAME_NOT_BOOKED", "Nome file non prenotato: " + baseName);
            if (b == true) return Err(isZip ? "ZIPNAME_ALREADY_USED" : "FILENAME_ALREADY_USED", "Nome file già utilizzato: " + baseName);
            if (isZip)
                foreach (var f in files)
                {
                    var bf = Booked(Path.GetFileNameWithoutExtension(f.Name));
                    if (bf == null) return Err("FILENAME_NOT_BOOKED", "Nome file non prenotato: " + f.Name);
                    if (bf == true) return Err("FILENAME_ALREADY_USED", "Nome file già utilizzato: " + f.Name);
                }
            foreach (var n in files.Select(f => f.Name).Append(filename))
                File.WriteAllText(Path.Combine(Hub("used"), Path.GetFileNameWithoutExtension(n)), DateTime.Now.ToString("s"));
        }
        var archive = Guid.NewGuid();
        foreach (var f in files) AddDocument(archive, f.Name, f.Content, category, state);
        return Ok(new JsonObject { ["ArchiveId"] = archive.ToString() });
    }

    /// <summary>Files dropped into hub/inbox become received documents, each in its own archive.</summary>
    private void Ingest()
    {
        foreach (var file in Directory.GetFiles(Hub("inbox")).OrderBy(f => f))
        {
            AddDocument(Guid.NewGuid(), Path.GetFileName(file), File.ReadAllBytes(file), Passive, Received);
            File.Delete(file);
        }
    }

    private void AddDocument(Guid archive, string fileName, byte[] content, int category, int state)
    {
        string dir = Hub("archives", archive.ToString());
        File.WriteAllBytes(Path.Combine(dir, fileName), content);
        var now = DateTime.Now;
        // The SdI identifier here is just the number of archive folders plus 1000, so with three
        // archives on disk a new document gets 1003, whereas the SdI assigns its own identifier to
        // each file it receives.
        int sdiId = Directory.GetDirectories(Hub("archives")).Length + 1000;
        var meta = new JsonObject
        {
            ["ArchiveId"] = archive.ToString(), ["FileName"] = fileName, ["Category"] = category, ["State"] = state,
            ["CreatedTime"] = now.ToString("s"), ["ReceptionTime"] = now.ToString("s"), ["SdiId"] = sdiId.ToString(),
            ["Registered"] = false, ["RegisteredType"] = 0, ["Error"] = null, ["Sender"] = "", ["Recipient"] = "", ["Invoices"] = new JsonArray(),
        };
        try
        {
            var x = XDocument.Parse(Encoding.UTF8.GetString(content));
            meta["Sender"] = SubjectId(x, "CedentePrestatore");
            meta["Recipient"] = SubjectId(x, "CessionarioCommittente");
            foreach (var d in x.Descendants().Where(e => e.Name.LocalName == "DatiGeneraliDocumento"))
                ((JsonArray)meta["Invoices"]).Add(new JsonObject
                {
                    ["DocumentType"] = Child(d, "TipoDocumento"), ["Number"] = Child(d, "Numero"),
                    ["Year"] = (Child(d, "Data") ?? "").Split('-')[0],
                });
            var rcv = category == Passive ? Receipt("MetadatiInvioFile", sdiId, fileName, now, meta)
                    : state == Delivered ? Receipt("RicevutaConsegna", sdiId, fileName, now, meta) : null;
            if (rcv != null) File.WriteAllText(Path.Combine(Hub("archives", archive.ToString(), "receipts"),
                Path.GetFileNameWithoutExtension(fileName) + (category == Passive ? "_MT_001.xml" : "_RC_001.xml")), rcv);
        }
        catch (System.Xml.XmlException ex)
        {
            meta["State"] = ValidationError;
            meta["Error"] = "File non valido: " + ex.Message;
        }
        SaveMeta(meta);
    }

    private static string Child(XElement e, string name) => e.Elements().FirstOrDefault(c => c.Name.LocalName == name)?.Value;

    private static string SubjectId(XDocument x, string party)
    {
        var id = x.Descendants().FirstOrDefault(e => e.Name.LocalName == party)?.Descendants().FirstOrDefault(e => e.Name.LocalName == "IdFiscaleIVA");
        if (id != null) return (Child(id, "IdPaese") + Child(id, "IdCodice")).ToUpperInvariant();
        var cf = x.Descendants().FirstOrDefault(e => e.Name.LocalName == party)?.Descendants().FirstOrDefault(e => e.Name.LocalName == "CodiceFiscale");
        return cf == null ? "" : ("IT" + cf.Value).ToUpperInvariant();
    }

    private static string Receipt(string kind, int sdiId, string fileName, DateTime now, JsonObject meta)
    {
        XNamespace ns = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/messaggi/v1.0";
        var root = new XElement(ns + kind, new XAttribute(XNamespace.Xmlns + "ns2", ns), new XAttribute("versione", "1.0"),
            new XElement("IdentificativoSdI", sdiId), new XElement("NomeFile", fileName));
        if (kind == "RicevutaConsegna")
            root.Add(new XElement("DataOraRicezione", now.ToString("s")), new XElement("DataOraConsegna", now.ToString("s")),
                     new XElement("Destinatario", new XElement("Codice", (string)meta["Recipient"])), new XElement("MessageId", sdiId));
        else
            root.Add(new XElement("CodiceDestinatario", (string)meta["Recipient"]), new XElement("Formato", "FPR12"),
                     new XElement("TentativiInvio", 1), new XElement("MessageId", sdiId));
        return new XDeclaration("1.0", "utf-8", null) + Environment.NewLine + root;
    }

    // ---- documents ---------------------------------------------------------------------------------

    private IEnumerable<JsonObject> AllMeta() =>
        Directory.GetDirectories(Hub("archives")).SelectMany(d => Directory.GetFiles(d, "*.meta.json"))
                 .Select(f => (JsonObject)JsonNode.Parse(File.ReadAllText(f))).OrderBy(m => (string)m["CreatedTime"]);

    private void SaveMeta(JsonObject m) =>
        File.WriteAllText(Path.Combine(Hub("archives", (string)m["ArchiveId"]), (string)m["FileName"] + ".meta.json"), m.ToJsonString());

    private JsonObject FindMeta(JsonNode id)
    {
        string archive = (string)Get(id, "ArchiveId"), name = (string)Get(id, "FileName");
        return AllMeta().FirstOrDefault(m => string.Equals((string)m["ArchiveId"], archive, StringComparison.OrdinalIgnoreCase)
                                          && string.Equals((string)m["FileName"], name, StringComparison.OrdinalIgnoreCase));
    }

    private JsonObject WithDoc(JsonNode req, Func<JsonObject, JsonNode> answer)
    {
        var m = FindMeta(req);
        return m == null ? Err("FILE_NOT_FOUND", $"Documento non trovato: {(string)Get(req, "FileName")}") : Ok(answer(m));
    }

    private JsonObject List(JsonNode req, bool v3)
    {
        var recipient = Get(req, "Recipient");
        string wanted = recipient == null ? null : ((string)Get(recipient, "CountryCode") + (string)Get(recipient, "TaxId")).ToUpperInvariant();
        DateTime? from = Date(Get(req, "From")), to = Date(Get(req, "To"));
        bool registered = (bool?)Get(req, "Registered") ?? false;
        int? regType = (int?)Get(req, "RegisteredType"), category = (int?)Get(req, "Category");
        var files = new JsonArray();
        foreach (var m in AllMeta())
        {
            var received = DateTime.Parse((string)m["ReceptionTime"]);
            if (!string.IsNullOrEmpty(wanted) && (string)m["Recipient"] != wanted) continue;
            if ((from != null && received < from) || (to != null && received > to)) continue;
            if (!registered && (bool)m["Registered"]) continue;
            if (registered && regType is int rt && rt >= 0 && (bool)m["Registered"] && (int)m["RegisteredType"] != rt) continue;
            if (category is int c && c != 0 && (int)m["Category"] != c) continue;
            var entry = new JsonObject { ["ReceptionTime"] = (string)m["ReceptionTime"], ["FileName"] = (string)m["FileName"], ["ArchiveId"] = (string)m["ArchiveId"] };
            if (v3) { entry["CreatedTime"] = (string)m["CreatedTime"]; entry["SdiId"] = (string)m["SdiId"]; }
            files.Add(entry);
        }
        return Ok(new JsonObject { ["file"] = files });
    }

    private JsonObject Mark(JsonArray marks)
    {
        if (marks == null || marks.Count == 0) return Err("INVALID_REQUEST", "Nessun documento indicato");
        var found = new List<(JsonObject Meta, JsonNode Mark)>();
        foreach (var mark in marks)
        {
            var m = FindMeta(mark);
            if (m == null) return Err("FILE_NOT_FOUND", $"Documento non trovato: {(string)Get(mark, "FileName")}");
            foreach (var inv in (Get(mark, "Invoices") as JsonArray) ?? new JsonArray())
            {
                string number = (string)Get(inv, "Number"), year = (string)Get(inv, "Year");
                if (!((JsonArray)m["Invoices"]).Any(i => (string)i["Number"] == number && (string.IsNullOrEmpty(year) || (string)i["Year"] == year)))
                    return Err("INVOICE_NOT_FOUND", $"Fattura {number}/{year} non presente nel documento {(string)m["FileName"]}");
            }
            found.Add((m, mark));
        }
        foreach (var (m, mark) in found)
        {
            var first = ((Get(mark, "Invoices") as JsonArray) ?? new JsonArray()).FirstOrDefault();
            bool remove = first != null && ((bool?)Get(first, "Remove") ?? false);
            int type = first != null && Get(first, "RegisteredType") is JsonNode t && (int)t > 0 ? (int)t : 1;
            m["Registered"] = !remove;
            m["RegisteredType"] = remove ? 0 : type;
            SaveMeta(m);
        }
        return Ok(true);
    }

    private JsonObject Document(JsonNode req, bool v3)
    {
        var m = FindMeta(req);
        if (m == null) return Err("FILE_NOT_FOUND", $"Documento non trovato: {(string)Get(req, "FileName")}");
        if ((int?)Get(req, "FileFormat") == 1) return Err("FORMAT_NOT_AVAILABLE", "Il documento non è firmato: formato p7m non disponibile");
        string content = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(Hub("archives", (string)m["ArchiveId"]), (string)m["FileName"])));
        return v3 ? Ok(new JsonObject { ["Filename"] = (string)m["FileName"], ["Content"] = content }) : Ok(content);
    }

    private JsonObject Receipts(JsonNode req, bool all)
    {
        var m = FindMeta(req);
        if (m == null) return Err("FILE_NOT_FOUND", $"Documento non trovato: {(string)Get(req, "FileName")}");
        var files = Directory.GetFiles(Hub("archives", (string)m["ArchiveId"], "receipts")).OrderBy(f => f).ToList();
        if (!all)
            return files.Count == 0 ? Err("RECEIPT_NOT_FOUND", "Nessuna ricevuta per il documento " + (string)m["FileName"])
                                    : Ok(Convert.ToBase64String(File.ReadAllBytes(files.Last())));
        var list = new JsonArray();
        foreach (var f in files) list.Add(new JsonObject { ["FileName"] = Path.GetFileName(f), ["Content"] = Convert.ToBase64String(File.ReadAllBytes(f)) });
        return Ok(list);
    }

    private JsonObject ListErrors(JsonNode req)
    {
        DateTime? from = Date(Get(req, "From")), to = Date(Get(req, "To"));
        var errors = new JsonArray();
        foreach (var m in AllMeta().Where(m => ErrorStates.Contains((int)m["State"])))
        {
            var created = DateTime.Parse((string)m["CreatedTime"]);
            if ((from != null && created < from) || (to != null && created > to)) continue;
            errors.Add(new JsonObject
            {
                ["ArchiveId"] = (string)m["ArchiveId"], ["FileName"] = (string)m["FileName"], ["Date"] = (string)m["CreatedTime"],
                ["Category"] = (int)m["Category"], ["Activity"] = "Validazione", ["Error"] = (string)m["Error"],
            });
        }
        return Ok(new JsonObject { ["Errors"] = errors });
    }

    // ---- book export -------------------------------------------------------------------------------

    private JsonObject ExportBook(string year, string month)
    {
        if (!int.TryParse(year, out int y) || y < 2000 || y > 2100 || !int.TryParse(month, out int mo) || mo < 1 || mo > 12)
            return Err("INVALID_PERIOD", $"Periodo non valido: anno {year} mese {month}");
        string id = Guid.NewGuid().ToString("N");
        var lines = new List<string> { "ArchiveId;FileName;Categoria;Stato;DataRicezione" };
        foreach (var m in AllMeta())
        {
            var d = DateTime.Parse((string)m["ReceptionTime"]);
            if (d.Year == y && d.Month == mo)
                lines.Add($"{m["ArchiveId"]};{m["FileName"]};{m["Category"]};{m["State"]};{m["ReceptionTime"]}");
        }
        File.WriteAllLines(Path.Combine(Hub("exports"), id + ".csv"), lines);
        return Ok(id);
    }

    private JsonObject ExportDownload(HttpListenerContext ctx, string id)
    {
        string file = id.All(char.IsLetterOrDigit) && id.Length > 0 ? Path.Combine(Hub("exports"), id + ".csv") : null;
        if (file == null || !File.Exists(file)) return Err("BOOKING_NOT_FOUND", "Prenotazione non trovata: " + id);
        bool downloaded = File.Exists(file + ".downloaded");
        var url = ctx.Request.Url;
        return Ok(new JsonObject { ["State"] = downloaded ? 4 : 3, ["Link"] = $"{url.Scheme}://{url.Authority}/b2b/exports/{id}.csv" });
    }

    private void ExportFile(HttpListenerContext ctx, string name)
    {
        string file = Path.Combine(Hub("exports"), Path.GetFileName(name));
        if (!name.EndsWith(".csv") || !File.Exists(file)) { Program.Reply(ctx, 404, "text/plain", "Non trovato"); return; }
        File.WriteAllText(file + ".downloaded", DateTime.Now.ToString("s"));
        Program.Reply(ctx, 200, "text/csv", File.ReadAllText(file));
    }

    // ---- JSON helpers -------------------------------------------------------------------------------

    /// <summary>Member of a JSON object by name, ignoring case (the client library's names vary in case).</summary>
    public static JsonNode Get(JsonNode node, string name) =>
        node is JsonObject o ? o.FirstOrDefault(p => string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase)).Value : null;

    private static DateTime? Date(JsonNode n) => n == null ? null : DateTime.Parse((string)n);

    private static JsonObject Ok(JsonNode data) => new JsonObject { ["success"] = true, ["Error"] = null, ["Data"] = data };

    public static JsonObject Err(string code, string description) =>
        new JsonObject { ["success"] = false, ["Error"] = new JsonObject { ["error"] = code, ["error_description"] = description } };
}
