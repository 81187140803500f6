// Stand-in for the DelegaAdE service (tax-agency delegations, WS_UrlD) and base of the two contribution
// services, which share its contract: Logon issues a token to any non-empty user and password (Data is
// the token as a JSON string); UploadDataEx checks that the token belongs to the user named in its JSON,
// checks each subject's tax code and keeps the accepted upload under <data>/<service>/<intermediary>/.
using System.Net;
using System.Text.Json;
using System.Text.Json.Nodes;

namespace ServicesStub;

public abstract class B2BUploadService : IService
{
    const string ContractNs = "http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE";
    protected abstract string SvcName { get; }

    public bool Handles(string path) => path.EndsWith("/" + SvcName + ".svc", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var (op, args) = Soap.Read(ctx);
        switch (op)
        {
            case "Logon":
                string user = args.Arg("username"), pwd = args.Arg("password");
                if (string.IsNullOrEmpty(user) || string.IsNullOrEmpty(pwd)) Reply(ctx, op, null, "Credenziali non valide");
                else Reply(ctx, op, JsonSerializer.Serialize(store.IssueToken(user)), null);
                break;
            case "UploadData":
            case "UploadDataEx":
                Upload(ctx, store, op, args);
                break;
            default:
                Reply(ctx, op, null, "Operazione non supportata: " + op);
                break;
        }
    }

    private void Upload(HttpListenerContext ctx, Store store, string op, Dictionary<string, string> args)
    {
        string user;
        if (op == "UploadDataEx")
        {
            var auth = JsonNode.Parse(args.Arg("jsonToken") ?? "{}");
            user = store.TokenUser((string)auth?["Token"]);
            if (user == null || !string.Equals(user, (string)auth?["Username"], StringComparison.OrdinalIgnoreCase))
            { Reply(ctx, op, null, "Token non valido"); return; }
        }
        else
        {
            user = args.Arg("domainID");
            if (string.IsNullOrEmpty(user)) { Reply(ctx, op, null, "Dominio non indicato"); return; }
        }
        var data = JsonNode.Parse(args.Arg("jsonData") ?? "null") as JsonObject;
        string intermediario = (string)data?["CodiceFiscale"];
        if (!ValidTaxCode(intermediario)) { Reply(ctx, op, null, "Codice fiscale dell'intermediario non valido"); return; }
        var results = new JsonArray();
        foreach (var s in (data["Soggetti"] as JsonArray) ?? new JsonArray())
        {
            string cf = (string)s?["CodiceFiscale"];
            // A tax code passes on length and character class alone: the check character that ends
            // a real personal codice fiscale and the check digit of an 11-digit number are not
            // verified, and lowercase or non-Latin letters pass too.
            bool ok = ValidTaxCode(cf);
            results.Add(new JsonObject
            {
                ["CodiceFiscale"] = cf, ["Error"] = ok ? null : "Codice fiscale non valido",
                ["Success"] = ok, ["SuccessSpecified"] = true
            });
        }
        var dir = store.Dir(SvcName, intermediario.ToUpperInvariant());
        File.WriteAllText(Path.Combine(dir, DateTime.Now.ToString("yyyyMMddHHmmssfff") + ".json"),
            new JsonObject { ["User"] = user, ["Data"] = data.DeepClone(), ["Esito"] = results.DeepClone() }.ToJsonString());
        Reply(ctx, op, results.ToJsonString(), null);
    }

    /// <summary>16 letters and digits (person) or 11 digits (company).</summary>
    public static bool ValidTaxCode(string cf) =>
        !string.IsNullOrEmpty(cf) && ((cf.Length == 16 && cf.All(char.IsLetterOrDigit)) || (cf.Length == 11 && cf.All(char.IsDigit)));

    private static void Reply(HttpListenerContext ctx, string op, string data, string error) =>
        Soap.Reply(ctx, op, ContractNs, ("Data", data), ("Error", error), ("Success", error == null));
}

public class DelegaAdEService : B2BUploadService { protected override string SvcName => "DelegaAdE"; }
