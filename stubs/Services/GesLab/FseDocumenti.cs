// What the health-record (FSE) stand-ins keep: each document sent by comunicazioneMetadati under
// <data>/fse/<temporary id>/ (documento.pdf and metadati.xml, with the permanent id and the state).
using System.Text;
using System.Xml.Linq;

namespace ServicesStub;

public static class FseDocumenti
{
    public static readonly XNamespace TipoDati = "http://tipodati.xsd.fse.ini.finanze.it";

    public static string Cartella(Store store, string idTemporaneo) =>
        Path.Combine(store.Dir("fse"), string.Concat((idTemporaneo ?? "").Where(c => char.IsLetterOrDigit(c) || c == '.')));

    /// <summary>The temporary id of the document whose permanent id is given, or null.</summary>
    public static string DaIdentificativo(Store store, string idDocumento) =>
        Directory.GetDirectories(store.Dir("fse")).Select(Path.GetFileName)
            .FirstOrDefault(t => File.Exists(Path.Combine(store.Dir("fse", t), "metadati.xml")) &&
                (string)XElement.Load(Path.Combine(store.Dir("fse", t), "metadati.xml")).Attribute("IdentificativoDocumento") == idDocumento);

    /// <summary>A PDF carries a signature when it holds a signature dictionary (PKCS#7 with its byte range).</summary>
    public static bool Firmato(byte[] pdf)
    {
        string testo = Encoding.Latin1.GetString(pdf);
        return testo.Contains("/ByteRange") && (testo.Contains("adbe.pkcs7") || testo.Contains("ETSI.CAdES"));
    }

    public static XElement Errore(XNamespace ns, string codice, string testo) =>
        new XElement(ns + "ElencoErrori", new XElement(TipoDati + "codEsito", codice), new XElement(TipoDati + "esito", testo));
}
