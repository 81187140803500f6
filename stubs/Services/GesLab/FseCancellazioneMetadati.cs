// Stand-in for the FSE service cancellazioneMetadati: withdraws documents loaded before (by permanent id)
// for the patient given; an unknown or already withdrawn document is refused.
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class FseCancellazioneMetadatiService : IService
{
    static readonly XNamespace Ns = "http://cancellazionemetadatiricevuta.xsd.fse.ini.finanze.it";

    public bool Handles(string path) => path.EndsWith("/fseCancellazioneMetadati", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        string assistito = req.Val("IdentificativoAssistito");
        foreach (var id in req.Descendants().Where(d => d.Name.LocalName == "IdentificativoDocumento").Select(d => d.Value))
        {
            var tmp = FseDocumenti.DaIdentificativo(store, id);
            var file = tmp == null ? null : Path.Combine(FseDocumenti.Cartella(store, tmp), "metadati.xml");
            var meta = file == null ? null : XElement.Load(file);
            string rifiuto = meta == null ? "Documento non presente: " + id
                : (string)meta.Attribute("Stato") == "CANCELLATO" ? "Documento già cancellato: " + id
                : (string)meta.Attribute("IdentificativoAssistito") != assistito ? "Documento non appartenente all'assistito" : null;
            if (rifiuto != null)
            {
                Mtom.Reply(ctx, new XElement(Ns + "CancellazioneMetadatiRicevuta", new XElement(Ns + "Esito", "9999"), FseDocumenti.Errore(Ns, "9999", rifiuto)));
                return;
            }
            meta.SetAttributeValue("Stato", "CANCELLATO");
            meta.Save(file);
        }
        Mtom.Reply(ctx, new XElement(Ns + "CancellazioneMetadatiRicevuta", new XElement(Ns + "Esito", "0000")));
    }
}
