// Stand-in for the FSE service comunicazioneMetadati: receives a signed report (documento, MTOM) with its
// metadata, keeps it (FseDocumenti) and answers with the temporary document id the upload outcome is asked by.
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class FseComunicazioneMetadatiService : IService
{
    static readonly XNamespace Ns = "http://comunicazionemetadatiricevuta.xsd.fse.ini.finanze.it";

    public bool Handles(string path) => path.EndsWith("/fseComunicazioneMetadati", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        var documento = Convert.FromBase64String(req.Val("documento") ?? "");
        string assistito = req.Val("IdentificativoAssistito"), utente = req.Val("IdentificativoUtente");
        string mancante = string.IsNullOrEmpty(assistito) ? "IdentificativoAssistito" : string.IsNullOrEmpty(utente) ? "IdentificativoUtente"
            : documento.Length == 0 ? "documento" : req.Val("TipologiaDocumentoAlto") == null ? "Metadato" : null;
        if (mancante != null)
        {
            Mtom.Reply(ctx, new XElement(Ns + "ComunicazioneMetadatiRicevuta", new XElement(Ns + "Esito", "9999"),
                FseDocumenti.Errore(Ns, "9999", "Campo obbligatorio mancante: " + mancante)));
            return;
        }
        string idTemporaneo = $"{DateTime.Now:yyyyMMddHHmmss}.{DemRicette.Sequenza(store, "fse"):D6}";
        var cartella = FseDocumenti.Cartella(store, idTemporaneo);
        Directory.CreateDirectory(cartella);
        File.WriteAllBytes(Path.Combine(cartella, "documento.pdf"), documento);
        var meta = new XElement("Documento", new XAttribute("IdentificativoAssistito", assistito), new XAttribute("IdentificativoUtente", utente),
            new XAttribute("Stato", "INVIATO"));
        foreach (var e in req.Descendants().Where(d => !d.HasElements && d.Name.LocalName != "documento"))
            meta.Add(new XElement(e.Name.LocalName, e.Value));
        meta.Save(Path.Combine(cartella, "metadati.xml"));
        Mtom.Reply(ctx, new XElement(Ns + "ComunicazioneMetadatiRicevuta", new XElement(Ns + "Esito", "0000"),
            new XElement(Ns + "IdentificativoDocumento", idTemporaneo)));
    }
}
