// Stand-in for the DEM service reportErogatoMensile: the month's prescriptions handled by the requesting
// facility (taken in charge or dispensed in annoMese = yyyyMM), as a CSV file in a zip archive (fileCSV).
using System.IO.Compression;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace ServicesStub;

public class DemReportErogatoMensileService : IService
{
    static readonly XNamespace Ns = "http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it";

    public bool Handles(string path) => path.TrimEnd().EndsWith("/demReportErogatoMensile", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string mese = req.Val("annoMese") ?? "", erogatore = DemRicette.Erogatore(req);
        var ricette = DemRicette.Tutte(store).Where(r => r.erogatore == erogatore &&
            ((r.dataSpedizione ?? r.dataPresaInCarico ?? "").Replace("-", "").StartsWith(mese))).OrderBy(r => r.nre).ToList();
        if (mese.Length != 6 || ricette.Count == 0)
        {
            Mtom.Reply(ctx, new XElement(Ns + "ReportErogatoMensileRicevuta", new XElement(Ns + "codEsitoVisualizzazione", "9999"),
                DemRicette.Errore(Ns, "ElencoErroriRicette", "9999", mese.Length != 6 ? "Anno e mese non validi" : "Nessuna ricetta erogata nel mese " + mese)));
            return;
        }
        var csv = new StringBuilder("nre;cfAssistito;statoProcesso;dataPresaInCarico;dataErogazione;codProdPrest;quantita;quantitaErogata;prezzo\r\n");
        foreach (var r in ricette)
            foreach (var p in r.prestazioni)
                csv.Append($"{r.nre};{r.cfAssistito};{r.statoProcesso};{r.dataPresaInCarico};{p.dataErogazione};{p.codProdPrest};{p.quantita};{p.quantitaErogata};{p.prezzo}\r\n");
        Mtom.Reply(ctx, new XElement(Ns + "ReportErogatoMensileRicevuta", new XElement(Ns + "codEsitoVisualizzazione", "0000"),
            new XElement(Ns + "fileCSV", Convert.ToBase64String(Zip(("ReportErogato_" + mese + ".csv", Encoding.UTF8.GetBytes(csv.ToString()))))),
            DemRicette.Errore(Ns, "ElencoErroriRicette", "0000", "Operazione eseguita")));
    }

    public static byte[] Zip(params (string Name, byte[] Data)[] files)
    {
        using var ms = new MemoryStream();
        using (var zip = new ZipArchive(ms, ZipArchiveMode.Create))
            foreach (var (name, data) in files)
                using (var s = zip.CreateEntry(name).Open()) s.Write(data);
        return ms.ToArray();
    }
}
