// Stand-in for ServiceLicensing (licences and PDS subscriptions, WS_UrlA). A licence server always
// refuses: every enablement check answers "not enabled", every enablement request is refused, and the
// PDS subscription states are all "not active" (only 2 would allow sending). Credentials of B2B users
// are looked up in <data>/licensing/users/<tax id>.json; user info is built from the request.
using System.Net;
using System.Text.Json;

namespace ServicesStub;

/// <summary>
/// Without a known token, the operations that answer a boolean (Check…, Abilita…, Disabilita…,
/// InviaMail, InviaCredenzialiB2B) reply false with the error, and the rest reply null.
/// GetCredenzialiUtenteB2B returns the stored JSON file as is, keyed by PartitaIVA before
/// CodiceFiscale when made only of letters or digits; GetInfoUtente sets UtenteB2B by whether such
/// a file exists for the given partitaIVA.
/// </summary>
public class LicensingService : IService
{
    public bool Handles(string path) => path.EndsWith("/ServiceLicensing.svc", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var (op, args) = Soap.Read(ctx);
        string user = store.TokenUser(args.Arg("token"));
        if (user == null)
        {
            if (op.StartsWith("Check") || op.StartsWith("Abilita") || op.StartsWith("Disabilita") || op == "InviaMail" || op == "InviaCredenzialiB2B")
                SicurezzaService.Risposta(ctx, op, false, "Token non valido");
            else
                SicurezzaService.Risposta(ctx, op, null, "Token non valido");
            return;
        }
        switch (op)
        {
            case "CheckClienteAbilitatoB2B":
            case "CheckAbilitazioneCNDCEC":
            case "CheckApplicazioneAbilitata":
            case "CheckArticoliAbilitati":
            case "CheckCredenzialiClienteB2B":
            case "CheckNuovoCliente":
                SicurezzaService.Risposta(ctx, op, false, null);
                break;
            case "GetStatiPDS":
                SicurezzaService.Risposta(ctx, op, JsonSerializer.Serialize(new { StatoB2B = 0, StatoPA = 0, StatoFOL = 0, StatoNSO = 0 }), null);
                break;
            case "GetCredenzialiUtenteB2B":
                var key = TaxKey(args.Arg("jsonData"));
                var file = key == null ? null : Path.Combine(store.Dir("licensing", "users"), key + ".json");
                if (file != null && File.Exists(file)) SicurezzaService.Risposta(ctx, op, File.ReadAllText(file), null);
                else SicurezzaService.Risposta(ctx, op, null, "Utente B2B non trovato");
                break;
            case "GetInfoUtente":
                string piva = args.Arg("partitaIVA");
                if (string.IsNullOrEmpty(piva)) { SicurezzaService.Risposta(ctx, op, null, "Partita IVA non indicata"); break; }
                bool registered = File.Exists(Path.Combine(store.Dir("licensing", "users"), piva + ".json"));
                SicurezzaService.Risposta(ctx, op, JsonSerializer.Serialize(new
                {
                    Username = user, PartitaIVA = piva, UtenteB2B = registered,
                    StatoB2B = 0, StatoPA = 0, StatoFOL = 0, StatoNSO = 0, AbilitatoB2B = false
                }), null);
                break;
            default:
                bool boolReply = op.StartsWith("Abilita") || op.StartsWith("Disabilita") || op == "InviaMail" || op == "InviaCredenzialiB2B";
                SicurezzaService.Risposta(ctx, op, boolReply ? false : null, "Operazione non consentita: servizio non abilitato per l'utente " + user);
                break;
        }
    }

    /// <summary>PartitaIVA, else CodiceFiscale, of the JSON request.</summary>
    private static string TaxKey(string json)
    {
        if (string.IsNullOrEmpty(json)) return null;
        using var doc = JsonDocument.Parse(json);
        foreach (var name in new[] { "PartitaIVA", "CodiceFiscale" })
            if (doc.RootElement.TryGetProperty(name, out var v) && v.ValueKind == JsonValueKind.String && v.GetString().All(char.IsLetterOrDigit))
                return v.GetString();
        return null;
    }
}
