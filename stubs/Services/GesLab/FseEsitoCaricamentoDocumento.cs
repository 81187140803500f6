// Stand-in for the FSE service esitoCaricamentoDocumento: the outcome of each document sent (by its temporary
// id): OK with a permanent document id when the PDF carries a signature, else KO "Firma non presente".
using System.Net;
using System.Xml.Linq;

namespace ServicesStub;

public class FseEsitoCaricamentoDocumentoService : IService
{
    static readonly XNamespace Ns = "http://esitocaricamentodocumentoricevuta.xsd.fse.ini.finanze.it";

    public bool Handles(string path) => path.EndsWith("/fseEsitoCaricamentoDocumento", StringComparison.OrdinalIgnoreCase);

    public void Handle(HttpListenerContext ctx, Store store)
    {
        var req = Mtom.Read(ctx);
        var ids = req.Descendants().Where(d => d.Name.LocalName == "IdentificativiTemporaneiDocumenti").Select(d => d.Value).ToList();
        var esiti = new List<XElement>();
        foreach (var id in ids)
        {
            var cartella = FseDocumenti.Cartella(store, id);
            if (!Directory.Exists(cartella))
            {
                Mtom.Reply(ctx, new XElement(Ns + "EsitoCaricamentoDocumentoRicevuta", new XElement(Ns + "Esito", "9999"),
                    FseDocumenti.Errore(Ns, "9999", "Identificativo temporaneo sconosciuto: " + id)));
                return;
            }
            var meta = XElement.Load(Path.Combine(cartella, "metadati.xml"));
            bool firmato = FseDocumenti.Firmato(File.ReadAllBytes(Path.Combine(cartella, "documento.pdf")));
            if (firmato && meta.Attribute("IdentificativoDocumento") == null)
            {
                meta.SetAttributeValue("IdentificativoDocumento", "DOC" + id.Replace(".", ""));
                meta.SetAttributeValue("Stato", "CARICATO");
                meta.Save(Path.Combine(cartella, "metadati.xml"));
            }
            esiti.Add(new XElement(Ns + "EsitoCaricamentoDocumento",
                new XElement(FseDocumenti.TipoDati + "IdentificativoTemporaneo", id),
                new XElement(FseDocumenti.TipoDati + "StatoElaborazione", firmato ? "OK" : "KO"),
                firmato ? new XElement(FseDocumenti.TipoDati + "IdentificativoDocumento", (string)meta.Attribute("IdentificativoDocumento")) : null,
                firmato ? null : new XElement(FseDocumenti.TipoDati + "MotivazioneScarto", "Firma non presente")));
        }
        Mtom.Reply(ctx, new XElement(Ns + "EsitoCaricamentoDocumentoRicevuta", new XElement(Ns + "Esito", "0000"), esiti));
    }
}
