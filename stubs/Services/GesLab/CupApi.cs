// Stand-in for the regional CUP REST API and its token service: the token service (client credentials) answers
// plainly with a bearer token; with it, PATCH of bookings (v3) and admissions (v4) sets the status asked for on
// each booking or prescription identified, kept under <data>/cup/, and answers with their new status.
using System.Net;
using System.Text.Json;
using System.Text.Json.Nodes;
using System.Web;

namespace ServicesStub;

public class CupApiService : IService
{
    public bool Handles(string path) => path.StartsWith("/nghcupapi/", StringComparison.OrdinalIgnoreCase) ||
                                        path.EndsWith("/protocol/openid-connect/token", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        string path = ctx.Request.Url.AbsolutePath;
        if (path.EndsWith("/token", StringComparison.OrdinalIgnoreCase))
        {
            var form = HttpUtility.ParseQueryString(Program.ReadBody(ctx));
            // Any non-empty client_id and client_secret get a token here, where a real OAuth 2.0
            // server checks the secret registered for the client; a wrong grant_type also gets 401
            // invalid_client, where the standard answers 400 unsupported_grant_type.
            if (form["grant_type"] != "client_credentials" || string.IsNullOrEmpty(form["client_id"]) || string.IsNullOrEmpty(form["client_secret"]))
            {
                Program.Reply(ctx, 401, "application/json", "{\"error\":\"invalid_client\"}");
                return;
            }
            string token = store.IssueToken(form["client_id"]);
            Program.Reply(ctx, 200, "application/json", new JsonObject { ["access_token"] = token, ["token_type"] = "Bearer", ["expires_in"] = 300 }.ToJsonString());
            return;
        }
        string auth = ctx.Request.Headers["Authorization"] ?? "";
        // The scheme must be written exactly "Bearer ", while HTTP treats the authorization scheme
        // name as case-insensitive.
        if (!auth.StartsWith("Bearer ") || store.TokenUser(auth.Substring(7)) == null)
        {
            Program.Reply(ctx, 401, "application/json", "{\"_messages\":[{\"level\":\"ERROR\",\"text\":\"Token non valido\"}]}");
            return;
        }
        bool prenotazioni = path.EndsWith("/booking-management/bookings", StringComparison.OrdinalIgnoreCase);
        if (ctx.Request.HttpMethod != "PATCH" || !(prenotazioni || path.EndsWith("/admission-management/admissions", StringComparison.OrdinalIgnoreCase)))
        {
            Program.Reply(ctx, 404, "application/json", "{\"_messages\":[{\"level\":\"ERROR\",\"text\":\"Risorsa non trovata\"}]}");
            return;
        }
        var voci = JsonNode.Parse(Program.ReadBody(ctx)).AsArray();
        var content = new JsonArray();
        var messaggi = new JsonArray();
        foreach (var v in voci)
        {
            var id = prenotazioni ? v : v["admissionIdentification"];
            string tipo = (string)id["identifiedBy"], identificativo = (string)id["identifier"];
            string stato = (string)(prenotazioni ? v["bookingStatus"] : v["admissionStatus"]);
            var file = Path.Combine(store.Dir("cup", prenotazioni ? "bookings" : "admissions"), string.Concat(identificativo.Where(char.IsLetterOrDigit)) + ".json");
            var storia = File.Exists(file) ? JsonNode.Parse(File.ReadAllText(file)).AsArray() : new JsonArray();
            storia.Add(new JsonObject { ["status"] = stato, ["identifiedBy"] = tipo, ["reasonId"] = (int?)v["reasonId"] ?? 0, ["date"] = DateTime.Now.ToString("s") });
            File.WriteAllText(file, storia.ToJsonString());
            content.Add(new JsonObject { ["id"] = identificativo, ["code"] = identificativo, ["status"] = new JsonObject { ["id"] = storia.Count, ["name"] = stato } });
            messaggi.Add(new JsonObject { ["level"] = "INFO", ["text"] = $"{tipo} {identificativo}: {stato}" });
        }
        var risposta = prenotazioni ? new JsonObject { ["content"] = content, ["_messages"] = new JsonArray() } : new JsonObject { ["_messages"] = messaggi };
        Program.Reply(ctx, 200, "application/json", risposta.ToJsonString());
    }
}
