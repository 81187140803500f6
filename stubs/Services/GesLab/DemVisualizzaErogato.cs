// Stand-in for the DEM service visualizzaErogato (view a prescription as the dispensing facility): tipoOperazione
// 1 and 6 take the prescription in charge, 3 releases it, 4 (and any other) only shows it. State in DemRicette.
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class DemVisualizzaErogatoService : IService
{
    static readonly XNamespace Ns = "http://visualizzaerogatoricevuta.xsd.dem.sanita.finanze.it";

    public bool Handles(string path) => path.TrimEnd().EndsWith("/demVisualizzaErogato", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string nre = req.Val("nre"), op = req.Val("tipoOperazione"), erogatore = DemRicette.Erogatore(req);
        var r = DemRicette.Leggi(store, nre);
        string cf = DemRicette.Decifra(store, req.Val("cfAssistito"));
        string rifiuto = op switch
        {
            "1" or "6" => r != null && r.statoProcesso == "5" && r.erogatore == erogatore ? null : DemRicette.Rifiuto(r, erogatore, cf, "3"),
            "3" => DemRicette.Rifiuto(r, erogatore, cf, "5"),
            _ => DemRicette.Rifiuto(r, erogatore, cf, "3", "4", "5", "6", "7", "8"),
        };
        if (rifiuto != null)
        {
            Mtom.Reply(ctx, new XElement(Ns + "VisualizzaErogatoRicevuta", new XElement(Ns + "nre", nre),
                new XElement(Ns + "codEsitoVisualizzazione", "9999"), DemRicette.Errore(Ns, "ElencoErroriRicette", "9999", rifiuto)));
            return;
        }
        if (op == "1" || op == "6")
        {
            r.statoProcesso = "5";
            r.erogatore = erogatore;
            r.dataPresaInCarico ??= DateTime.Now.ToString("yyyy-MM-dd");
            r.codAutenticazioneErogatore ??= Convert.ToHexString(Guid.NewGuid().ToByteArray())[..10];
            DemRicette.Scrivi(store, r);
        }
        else if (op == "3")
        {
            r.statoProcesso = "3";
            r.erogatore = null;
            r.codAutenticazioneErogatore = null;
            r.dataPresaInCarico = null;
            DemRicette.Scrivi(store, r);
        }
        var ricevuta = new XElement(Ns + "VisualizzaErogatoRicevuta",
            new XElement(Ns + "nre", r.nre),
            new XElement(Ns + "codEsitoVisualizzazione", "0000"),
            new XElement(Ns + "cfMedico1", r.cfMedico),
            new XElement(Ns + "codASLAo", r.codAsl),
            new XElement(Ns + "testata1", "Cognome medico:" + r.cognomeMedico + ";Nome medico:" + r.nomeMedico),
            new XElement(Ns + "cognNome", r.cognNome),
            new XElement(Ns + "indirizzo", r.indirizzo),
            new XElement(Ns + "dataCompilazione", r.dataCompilazione),
            new XElement(Ns + "codAutenticazioneMedico", "M" + r.nre[^6..]),
            r.codAutenticazioneErogatore == null ? null : new XElement(Ns + "codAutenticazioneErogatore", r.codAutenticazioneErogatore),
            new XElement(Ns + "codEseNaz", r.codEsenzione ?? ""),
            new XElement(Ns + "codEsenzione", r.codEsenzione ?? ""),
            new XElement(Ns + "codDiagnosi", r.codDiagnosi ?? ""),
            new XElement(Ns + "descrizioneDiagnosi", r.descrizioneDiagnosi ?? ""),
            new XElement(Ns + "statoProcesso", r.statoProcesso),
            new XElement(Ns + "quotaFissa", string.IsNullOrEmpty(r.codEsenzione) ? "1" : "0"),
            new XElement(Ns + "franchigia", string.IsNullOrEmpty(r.codEsenzione) ? "1" : "0"),
            new XElement(Ns + "prescrizioneFruita", r.statoProcesso == "8" ? "1" : "0"),
            new XElement(Ns + "tipoErogazioneSpec", "S"),
            new XElement(Ns + "classePriorita", r.classePriorita),
            new XElement(Ns + "tipoVisita", r.tipoVisita));
        foreach (var p in r.prestazioni)
            ricevuta.Add(new XElement(Ns + "ElencoDettagliPrescrVisualErogato",
                new XElement(DemRicette.TipoDati + "statoPresc", p.statoPresc),
                new XElement(DemRicette.TipoDati + "codProdPrest", p.codProdPrest),
                new XElement(DemRicette.TipoDati + "descrProdPrest", p.descrProdPrest),
                new XElement(DemRicette.TipoDati + "codBranca", p.codBranca),
                new XElement(DemRicette.TipoDati + "prezzo", p.prezzo),
                new XElement(DemRicette.TipoDati + "quantita", p.quantita),
                new XElement(DemRicette.TipoDati + "codCatalogoPrescr", p.codProdPrest),
                new XElement(DemRicette.TipoDati + "codNomenclNaz", p.codProdPrest),
                new XElement(DemRicette.TipoDati + "flagErog", p.statoPresc == "2" ? "1" : "0")));
        ricevuta.Add(DemRicette.Errore(Ns, "ElencoErroriRicette", "0000", "Operazione eseguita"));
        Mtom.Reply(ctx, ricevuta);
    }
}
