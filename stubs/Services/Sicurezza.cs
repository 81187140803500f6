// Stand-in for ServiceSicurezza (sign-in of the contracts services, WS_UrlS): GetToken and GetB2BToken
// issue a token to any non-empty user and password; CheckToken and GetTokenById read the issued tokens.
using System.Net;

namespace ServicesStub;

public class SicurezzaService : IService
{
    public const string ContractNs = "http://schemas.datacontract.org/2004/07/WCF_GestioneContratti";

    public bool Handles(string path) => path.EndsWith("/ServiceSicurezza.svc", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var (op, args) = Soap.Read(ctx);
        switch (op)
        {
            case "GetToken":
            case "GetB2BToken":
                string user = args.Arg("username"), pwd = args.Arg("password");
                if (string.IsNullOrEmpty(user) || string.IsNullOrEmpty(pwd)) Risposta(ctx, op, null, "Credenziali non valide");
                else Risposta(ctx, op, store.IssueToken(user), null);
                break;
            case "GetTokenById":
                string id = args.Arg("id") ?? args.Values.FirstOrDefault();
                if (string.IsNullOrEmpty(id)) Risposta(ctx, op, null, "Identificativo non valido");
                else Risposta(ctx, op, store.IssueToken(id), null);
                break;
            case "CheckToken":
                bool ok = store.TokenUser(args.Arg("token")) != null;
                Soap.Reply(ctx, op, ContractNs, ("Errore", false), ("ErroreCodice", 0), ("ErroreMessaggio", null), ("Risposta", ok));
                break;
            default:
                Soap.Fault(ctx, "Operazione non supportata: " + op);
                break;
        }
    }

    /// <summary>RispostaWCFOfstring: an error sets Errore and ErroreMessaggio, otherwise Risposta holds the value.</summary>
    public static void Risposta(HttpListenerContext ctx, string op, object risposta, string errore)
    {
        Soap.Reply(ctx, op, ContractNs, ("Errore", errore != null), ("ErroreCodice", errore != null ? 1 : 0),
            ("ErroreMessaggio", errore), ("Risposta", errore != null && risposta is not bool ? null : risposta));
    }
}
