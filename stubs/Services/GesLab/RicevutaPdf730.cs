// Stand-in for the 730 service RicevutaPdf730: the receipt (PDF) of a file sent to InvioTelematico730, by protocol.
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

/// <summary>
/// The protocol's digits select the stored ricevuta.txt; none found gives esitoChiamata 1, else 0
/// with a PDF of it.
/// </summary>
public class RicevutaPdf730Service : IService
{
    static readonly XNamespace Ns = "http://ricevutapdf730.p730.sanita.sogei.it/";

    public bool Handles(string path) => path.EndsWith("/ricevutePdf", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string protocollo = string.Concat((req.Val("protocollo") ?? "").Where(char.IsDigit));
        var file = Path.Combine(store.Root, "730", protocollo, "ricevuta.txt");
        if (protocollo == "" || !File.Exists(file))
        {
            Mtom.Reply(ctx, new XElement(Ns + "DatiOutputRichiesta", new XElement(Ns + "esitoChiamata", 1)));
            return;
        }
        var pdf = Pdf.Testo("Ricevuta di invio dati spese sanitarie", File.ReadAllLines(file));
        Mtom.Reply(ctx, new XElement(Ns + "DatiOutputRichiesta", new XElement(Ns + "esitoChiamata", 0),
            new XElement(Ns + "esitiPositivi", new XElement(Ns + "dettagliEsito",
                new XElement(Ns + "protocollo", protocollo), new XElement(Ns + "pdf", Convert.ToBase64String(pdf))))));
    }
}
