// Stand-in for the DEM service annullaErogato: cancels what was sent by invioErogato (the authentication code of the
// send must be given back as codAnnullamento); the prescription returns in charge of the facility (state 5).
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class DemAnnullaErogatoService : IService
{
    static readonly XNamespace Ns = "http://annullaerogatoricevuta.xsd.dem.sanita.finanze.it";

    public bool Handles(string path) => path.TrimEnd().EndsWith("/demAnnullaErogato", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string nre = req.Val("nre"), erogatore = DemRicette.Erogatore(req);
        var r = DemRicette.Leggi(store, nre);
        string rifiuto = DemRicette.Rifiuto(r, erogatore, DemRicette.Decifra(store, req.Val("cfAssistito")), "7", "8");
        if (rifiuto == null && req.Val("codAnnullamento") != r.codAutenticazioneInvio) rifiuto = "Codice di annullamento non valido";
        if (rifiuto != null)
        {
            Mtom.Reply(ctx, new XElement(Ns + "AnnullaErogatoRicevuta", new XElement(Ns + "nre", nre), new XElement(Ns + "codEsitoAnnullamento", "9999"),
                DemRicette.Errore(Ns, "ElencoErroriRicette", "9999", rifiuto)));
            return;
        }
        r.statoProcesso = "5";
        r.dataSpedizione = null;
        r.codAutenticazioneInvio = null;
        foreach (var p in r.prestazioni) { p.statoPresc = "1"; p.quantitaErogata = "0"; p.dataErogazione = null; }
        DemRicette.Scrivi(store, r);
        Mtom.Reply(ctx, new XElement(Ns + "AnnullaErogatoRicevuta", new XElement(Ns + "nre", nre), new XElement(Ns + "codEsitoAnnullamento", "0000"),
            DemRicette.Errore(Ns, "ElencoErroriRicette", "0000", "Operazione eseguita")));
    }
}
