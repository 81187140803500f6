// Stand-in for the DEM service invioErogato: the dispensing facility that holds the prescription in charge sends
// what it dispensed; each line must be prescribed and within the quantity left. A total send (prescrizioneFruita 1)
// closes the prescription (state 8), a partial one leaves it partly dispensed (7). Answers an authentication code,
// which annullaErogato asks back.
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class DemInvioErogatoService : IService
{
    static readonly XNamespace Ns = "http://invioerogatoricevuta.xsd.dem.sanita.finanze.it";

    public bool Handles(string path) => path.TrimEnd().EndsWith("/demInvioErogato", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string nre = req.Val("nre"), erogatore = DemRicette.Erogatore(req);
        var r = DemRicette.Leggi(store, nre);
        string rifiuto = DemRicette.Rifiuto(r, erogatore, DemRicette.Decifra(store, req.Val("cfAssistito")), "5", "7");
        if (rifiuto == null && r.erogatore != erogatore) rifiuto = "Ricetta non presa in carico dall'erogatore";
        var righe = req.Descendants().Where(d => d.Name.LocalName == "ElencoDettagliPrescrInviiErogato").ToList();
        if (rifiuto == null && righe.Count == 0) rifiuto = "Nessuna prestazione erogata";
        foreach (var riga in righe)
        {
            if (rifiuto != null) break;
            var p = r.prestazioni.FirstOrDefault(x => x.codProdPrest == riga.Val("codProdPrest") || x.codProdPrest == riga.Val("codProdPrestErog"));
            int.TryParse(riga.Val("quantitaErogata"), out int q);
            if (p == null) rifiuto = "Prestazione non prescritta: " + riga.Val("codProdPrestErog");
            else if (q <= 0 || q + int.Parse(p.quantitaErogata) > int.Parse(p.quantita)) rifiuto = "Quantità erogata non valida per " + p.codProdPrest;
            else
            {
                p.quantitaErogata = (q + int.Parse(p.quantitaErogata)).ToString();
                p.statoPresc = "2";
                p.dataErogazione = riga.Val("dataFineErog") ?? riga.Val("dataIniErog");
            }
        }
        if (rifiuto != null)
        {
            Mtom.Reply(ctx, new XElement(Ns + "InvioErogatoRicevuta", new XElement(Ns + "nre", nre), new XElement(Ns + "codEsitoInserimento", "9999"),
                DemRicette.Errore(Ns, "ElencoErroriRicette", "9999", rifiuto)));
            return;
        }
        r.statoProcesso = req.Val("prescrizioneFruita") == "1" ? "8" : "7";
        r.dataSpedizione = req.Val("dataSpedizione")?.Split(' ')[0];
        r.codAutenticazioneInvio = Convert.ToHexString(Guid.NewGuid().ToByteArray())[..12];
        DemRicette.Scrivi(store, r);
        Mtom.Reply(ctx, new XElement(Ns + "InvioErogatoRicevuta", new XElement(Ns + "nre", nre),
            new XElement(Ns + "codAutenticazione", r.codAutenticazioneInvio), new XElement(Ns + "dataInserimento", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")),
            new XElement(Ns + "codEsitoInserimento", "0000"), DemRicette.Errore(Ns, "ElencoErroriRicette", "0000", "Operazione eseguita")));
    }
}
