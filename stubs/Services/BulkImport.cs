// Stand-in for the hub's bulk import (API_BulkImport, multipart POST of a CSV file with the consultant's
// VAT number, the data type and the encrypted credentials in the query string). The rows after the
// header are kept under <data>/bulkimport/<vat>/<dataType>.csv and counted in the answer.
using System.Net;
using System.Text;
using System.Text.Json.Nodes;

namespace ServicesStub;

public class BulkImportService : IService
{
    public bool Handles(string path) => path.Equals("/b2b/bulkimport", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var q = ctx.Request.QueryString;
        string vat = q["consultantVat"], type = q["dataType"];
        if (string.IsNullOrEmpty(q["username"]) || string.IsNullOrEmpty(q["password"]))
        { Reply(ctx, 401, 0, 0, "Credenziali non indicate"); return; }
        // Only length and digits are tested, so any 11 digits pass; the check digit that ends a
        // real Italian VAT number is not verified, and char.IsDigit also accepts non-ASCII digits.
        if (string.IsNullOrEmpty(vat) || !vat.All(char.IsDigit) || vat.Length != 11)
        { Reply(ctx, 400, 0, 0, "Partita IVA del consulente non valida: " + vat); return; }
        if (type != "CUSTOMERS" && type != "ARTICLES") { Reply(ctx, 400, 0, 0, "Tipo di dati non valido: " + type); return; }

        string body = Program.ReadBody(ctx, Encoding.Latin1);
        string boundary = ctx.Request.ContentType?.Split("boundary=").ElementAtOrDefault(1);
        if (boundary == null) { Reply(ctx, 400, 0, 0, "Richiesta multipart non valida"); return; }
        var part = body.Split("--" + boundary).Skip(1).FirstOrDefault(p => p.Contains("name=\"file\""));
        if (part == null) { Reply(ctx, 400, 0, 0, "File non presente"); return; }
        int start = part.IndexOf("\r\n\r\n") >= 0 ? part.IndexOf("\r\n\r\n") + 4 : part.IndexOf("\n\n") + 2;
        var rows = part.Substring(start).Split('\n').Select(l => l.TrimEnd('\r')).Where(l => l.Length > 0).ToList();
        int csvRows = Math.Max(rows.Count - 1, 0);
        var valid = rows.Skip(1).Where(r => r.Split(';').Length == rows[0].Split(';').Length).ToList();
        File.WriteAllLines(Path.Combine(store.Dir("bulkimport", vat), type + ".csv"), rows.Take(1).Concat(valid));
        Reply(ctx, 200, csvRows, valid.Count, $"Importate {valid.Count} righe su {csvRows}");
    }

    private static void Reply(HttpListenerContext ctx, int status, int csvRow, int imported, string details) =>
        Program.Reply(ctx, status, "application/json", new JsonObject
        { ["statusCode"] = status, ["csvRow"] = csvRow, ["importedRow"] = imported, ["details"] = details }.ToJsonString());
}
