// Stand-in for the DEM service ricevuteSac: the month's receipts of the requesting facility, built from the
// prescriptions it handled (DemRicette): transactions and operations, each as a PDF and as a CSV, zipped.
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace ServicesStub;

public class DemRicevuteSacService : IService
{
    static readonly XNamespace Ns = "http://ricevutesacricevuta.xsd.dem.sanita.finanze.it";

    public bool Handles(string path) => path.TrimEnd().EndsWith("/ricevuteSac", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string mese = req.Val("annoMese") ?? "", erogatore = DemRicette.Erogatore(req);
        var ricette = DemRicette.Tutte(store).Where(r => r.erogatore == erogatore &&
            ((r.dataSpedizione ?? r.dataPresaInCarico ?? "").Replace("-", "").StartsWith(mese))).OrderBy(r => r.nre).ToList();
        if (mese.Length != 6 || ricette.Count == 0)
        {
            Mtom.Reply(ctx, new XElement(Ns + "RicevuteSacRisposta", new XElement(Ns + "codEsito", "9999"),
                DemRicette.Errore(Ns, "ElencoErrori", "9999", "Nessuna ricevuta per il mese " + mese)));
            return;
        }
        var transazioni = ricette.Select(r => $"{r.nre};{r.cfAssistito};{r.statoProcesso};{r.codAutenticazioneErogatore}").ToList();
        var operazioni = ricette.SelectMany(r => r.prestazioni.Select(p => $"{r.nre};{p.codProdPrest};{p.quantita};{p.prezzo}")).ToList();
        string Csv(List<string> righe) => string.Join("\r\n", righe) + "\r\n";
        byte[] z(string nome, byte[] dati) => DemReportErogatoMensileService.Zip((nome, dati));
        Mtom.Reply(ctx, new XElement(Ns + "RicevuteSacRisposta", new XElement(Ns + "codEsito", "0000"),
            new XElement(Ns + "zipRicevutaTransazioni", Convert.ToBase64String(z($"RicevutaTransazioni_{mese}.pdf", Pdf.Testo($"Ricevuta transazioni {mese}", transazioni)))),
            new XElement(Ns + "zipRicevutaOperazioni", Convert.ToBase64String(z($"RicevutaOperazioni_{mese}.pdf", Pdf.Testo($"Ricevuta operazioni {mese}", operazioni)))),
            new XElement(Ns + "zipCsvTransazioni", Convert.ToBase64String(z($"Transazioni_{mese}.csv", Encoding.UTF8.GetBytes(Csv(transazioni))))),
            new XElement(Ns + "zipCsvOperazioni", Convert.ToBase64String(z($"Operazioni_{mese}.csv", Encoding.UTF8.GetBytes(Csv(operazioni))))),
            DemRicette.Errore(Ns, "ElencoErrori", "0000", "Operazione eseguita")));
    }
}
