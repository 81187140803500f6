// What the prescription (DEM) stand-ins keep: one JSON file a prescription under <data>/dem/ricette/<nre>.json,
// written by whoever prescribes (a test writes it, as the prescribing doctor's system would), then changed by
// the dispensing services (take in charge, release, dispense, suspend, cancel). The PIN and the patient's tax
// code arrive RSA-encrypted with the public key of Cer\SanitelCF.cer; the stand-in reads them with the private
// key <data>/dem/SanitelCF.key (PEM) when present, else takes them as sent.
using System.Security.Cryptography;
using System.Text.Json;
using System.Xml.Linq;

namespace ServicesStub;

public class Prestazione
{
    public string codProdPrest { get; set; }
    public string descrProdPrest { get; set; }
    public string codBranca { get; set; }
    public string prezzo { get; set; }
    public string quantita { get; set; }
    public string statoPresc { get; set; } = "1";
    public string quantitaErogata { get; set; } = "0";
    public string dataErogazione { get; set; }
}

public class Ricetta
{
    public string nre { get; set; }
    public string cfAssistito { get; set; }
    public string cognNome { get; set; }
    public string indirizzo { get; set; }
    public string cfMedico { get; set; }
    public string cognomeMedico { get; set; }
    public string nomeMedico { get; set; }
    public string codAsl { get; set; }
    public string dataCompilazione { get; set; }
    public string codEsenzione { get; set; }
    public string codDiagnosi { get; set; }
    public string descrizioneDiagnosi { get; set; }
    public string classePriorita { get; set; } = "P";
    public string tipoVisita { get; set; } = "A";
    /// <summary>3 da erogare, 4 annullata dal prescrittore, 5 in corso di erogazione, 6 sospesa, 7 erogata in parte, 8 erogata.</summary>
    public string statoProcesso { get; set; } = "3";
    public string erogatore { get; set; }
    public string codAutenticazioneErogatore { get; set; }
    public string codAutenticazioneInvio { get; set; }
    public string dataPresaInCarico { get; set; }
    public string dataSpedizione { get; set; }
    public List<Prestazione> prestazioni { get; set; } = new();
}

public static class DemRicette
{
    public static readonly XNamespace TipoDati = "http://tipodati.xsd.dem.sanita.finanze.it";
    static readonly JsonSerializerOptions Json = new() { WriteIndented = true };

    static string File(Store store, string nre) =>
        Path.Combine(store.Dir("dem", "ricette"), string.Concat((nre ?? "").Where(char.IsLetterOrDigit)) + ".json");

    public static Ricetta Leggi(Store store, string nre)
    {
        var f = File(store, nre);
        return nre != null && System.IO.File.Exists(f) ? JsonSerializer.Deserialize<Ricetta>(System.IO.File.ReadAllText(f)) : null;
    }

    public static void Scrivi(Store store, Ricetta r) => System.IO.File.WriteAllText(File(store, r.nre), JsonSerializer.Serialize(r, Json));

    public static IEnumerable<Ricetta> Tutte(Store store) =>
        Directory.GetFiles(store.Dir("dem", "ricette"), "*.json").Select(f => JsonSerializer.Deserialize<Ricetta>(System.IO.File.ReadAllText(f)));

    /// <summary>Decrypts a value encrypted with the SanitelCF certificate, when the stand-in holds its key.</summary>
    public static string Decifra(Store store, string valore)
    {
        var key = Path.Combine(store.Dir("dem"), "SanitelCF.key");
        if (string.IsNullOrEmpty(valore) || !System.IO.File.Exists(key)) return valore;
        try
        {
            using var rsa = RSA.Create();
            rsa.ImportFromPem(System.IO.File.ReadAllText(key));
            return System.Text.Encoding.ASCII.GetString(rsa.Decrypt(Convert.FromBase64String(valore), RSAEncryptionPadding.Pkcs1));
        }
        catch (FormatException) { return valore; }
    }

    /// <summary>The dispensing facility of a request: region, ASL and SSA codes.</summary>
    public static string Erogatore(XElement req) =>
        $"{req.Val("codiceRegioneErogatore")}-{req.Val("codiceAslErogatore")}-{req.Val("codiceSsaErogatore")}";

    /// <summary>One entry of ElencoErroriRicette / ElencoErrori in the DEM common types.</summary>
    public static XElement Errore(XNamespace ns, string elemento, string codice, string testo) =>
        new XElement(ns + elemento, new XElement(TipoDati + "codEsito", codice), new XElement(TipoDati + "esito", testo));

    /// <summary>Why an operation on this prescription by this facility is refused, or null.</summary>
    public static string Rifiuto(Ricetta r, string erogatore, string cf, params string[] statiAmmessi)
    {
        if (r == null) return "Ricetta non presente";
        if (!string.IsNullOrEmpty(cf) && !string.Equals(cf.Trim(), r.cfAssistito, StringComparison.OrdinalIgnoreCase))
            return "Codice fiscale dell'assistito non corrispondente alla ricetta";
        if (r.erogatore != null && r.erogatore != erogatore && r.statoProcesso != "3") return "Ricetta in carico ad altro erogatore";
        if (!statiAmmessi.Contains(r.statoProcesso)) return "Operazione non ammessa: ricetta in stato " + r.statoProcesso;
        return null;
    }

    public static int Sequenza(Store store, string nome)
    {
        var f = Path.Combine(store.Dir("seq"), nome);
        int n = System.IO.File.Exists(f) ? int.Parse(System.IO.File.ReadAllText(f)) + 1 : 1;
        System.IO.File.WriteAllText(f, n.ToString());
        return n;
    }
}
