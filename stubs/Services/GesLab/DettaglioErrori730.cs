// Stand-in for the 730 service DettaglioErrori730: the error detail of a file sent to InvioTelematico730, as a
// CSV named <protocol>.csv in a zip archive.
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class DettaglioErrori730Service : IService
{
    static readonly XNamespace Ns = "http://dettaglioerrori730.p730.sanita.sogei.it/";

    public bool Handles(string path) => path.EndsWith("/DettaglioErrori730Service", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string protocollo = string.Concat((req.Val("protocollo") ?? "").Where(char.IsDigit));
        var file = Path.Combine(store.Root, "730", protocollo, "esito.csv");
        if (protocollo == "" || !File.Exists(file))
        {
            Mtom.Reply(ctx, new XElement(Ns + "DatiOutputRichiesta", new XElement(Ns + "esitoChiamata", 1)));
            return;
        }
        var zip = DemReportErogatoMensileService.Zip((protocollo + ".csv", File.ReadAllBytes(file)));
        Mtom.Reply(ctx, new XElement(Ns + "DatiOutputRichiesta", new XElement(Ns + "esitoChiamata", 0),
            new XElement(Ns + "esitiPositivi", new XElement(Ns + "dettagliEsito",
                new XElement(Ns + "protocollo", protocollo), new XElement(Ns + "csv", Convert.ToBase64String(zip))))));
    }
}
