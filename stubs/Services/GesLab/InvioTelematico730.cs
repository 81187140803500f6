// Stand-in for the 730 health-expense service InvioTelematicoSS730pMtom (inviaFileMtom): takes the zipped XML
// file of expense documents, checks each documentoSpesa (patient tax code, decrypted with the SanitelCF key
// when the stand-in holds it, and amounts) and keeps file and outcome under <data>/730/<protocol>/ for the
// receipt (RicevutaPdf730) and the error detail (DettaglioErrori730).
using System.IO.Compression;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace ServicesStub;

/// <summary>
/// An unreadable zip, or one with no .xml entry, gets code 001 and nothing is stored. Otherwise
/// each documentoSpesa is numbered from 1, and each failed check adds one line to esito.csv. The
/// reply is still 000 with a new protocol even when errors were found. The receipt counts discarded
/// documents as the distinct numbers among those lines.
/// </summary>
public class InvioTelematico730Service : IService
{
    static readonly XNamespace Ns = "http://ejb.invioTelematicoSS730p.sanita.finanze.it/";

    public bool Handles(string path) => path.EndsWith("/InvioTelematicoSS730pMtomPort", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string nomeFile = req.Val("nomeFileAllegato");
        var zip = Convert.FromBase64String(req.Val("documento") ?? "");
        // the members are unqualified in the contract; Mono's client writes (and reads) them in the wrapper's namespace
        XNamespace membri = req.Elements().FirstOrDefault()?.Name.Namespace ?? XNamespace.None;
        XElement ricevuta(string esito, string descrizione, string errore, string protocollo) =>
            new XElement(Ns + "inviaFileMtomResponse", new XElement(membri + "return",
                new XElement(Ns + "codiceEsito", esito), new XElement(Ns + "descrizioneEsito", descrizione), new XElement(Ns + "idErrore", errore),
                new XElement(Ns + "dataAccoglienza", DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss")),
                new XElement(Ns + "protocollo", protocollo), new XElement(Ns + "nomeFileAllegato", nomeFile)));
        XDocument xml;
        try
        {
            using var archivio = new ZipArchive(new MemoryStream(zip));
            var voce = archivio.Entries.First(e => e.Name.EndsWith(".xml", StringComparison.OrdinalIgnoreCase));
            using var s = voce.Open();
            xml = XDocument.Load(s);
        }
        catch (Exception ex) when (ex is InvalidDataException or InvalidOperationException or System.Xml.XmlException)
        {
            Mtom.Reply(ctx, ricevuta("001", "File non accolto: archivio zip con file XML non leggibile", "E001", ""));
            return;
        }
        var errori = new List<string>();
        int n = 0;
        foreach (var doc in xml.Descendants().Where(e => e.Name.LocalName == "documentoSpesa"))
        {
            n++;
            string num = doc.Val("numDocumento"), cf = DemRicette.Decifra(store, doc.Val("cfCittadino"));
            if (!CodiceFiscaleValido(cf)) errori.Add($"{n};{num};CF001;Codice fiscale del cittadino non valido");
            foreach (var importo in doc.Descendants().Where(e => e.Name.LocalName == "importo"))
                if (!decimal.TryParse(importo.Value, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, out var v) || v <= 0)
                    errori.Add($"{n};{num};IM001;Importo non valido: {importo.Value}");
        }
        string protocollo = $"{DateTime.Now:yyMMdd}{DemRicette.Sequenza(store, "730"):D9}";
        var cartella = store.Dir("730", protocollo);
        File.WriteAllBytes(Path.Combine(cartella, nomeFile ?? "invio.zip"), zip);
        File.WriteAllText(Path.Combine(cartella, "esito.csv"), "progressivo;numDocumento;codiceErrore;descrizione\r\n" + string.Join("\r\n", errori) + "\r\n");
        File.WriteAllText(Path.Combine(cartella, "ricevuta.txt"),
            $"Protocollo {protocollo}\nFile {nomeFile}\nProprietario {req.Val("cfProprietario")}\nDocumenti ricevuti {n}\nDocumenti scartati {errori.Select(e => e.Split(';')[0]).Distinct().Count()}\n");
        Mtom.Reply(ctx, ricevuta("000", n == 0 ? "File accolto senza documenti" : $"File accolto: {n} documenti, {errori.Count} errori", "", protocollo));
    }

    /// <summary>The check character of an Italian tax code (16 characters).</summary>
    public static bool CodiceFiscaleValido(string cf)
    {
        cf = (cf ?? "").Trim().ToUpperInvariant();
        if (cf.Length != 16 || !cf.All(char.IsLetterOrDigit)) return false;
        int[] dispari = { 1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23 };
        int somma = 0;
        for (int i = 0; i < 15; i++)
        {
            int v = char.IsDigit(cf[i]) ? cf[i] - '0' : cf[i] - 'A';
            somma += i % 2 == 0 ? dispari[v] : v;
        }
        return cf[15] == (char)('A' + somma % 26);
    }
}
