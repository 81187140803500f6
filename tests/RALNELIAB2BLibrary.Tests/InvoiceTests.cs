/*
 * Tests the invoice library with xUnit against two sample invoices, an ordinary one and a
 * simplified one, read from the Data folder beside the test assembly. Failing cases are built by
 * text substitution on those samples. FileValidator is checked on its boolean result and on
 * Errors, which in the failing cases shown starts with a blank line, a context line and the coded
 * message. Other tests deserialize the samples, write them back and revalidate them, check
 * ExtractMetadata.GetSenderDescription, and render the bundled XSLT sheets to HTML.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using System.Xml.Xsl;
using RALNELIA.B2B.Library.Commons;
using RALNELIA.B2B.Library.InvoicingBaseTypes;
using RALNELIA.B2B.Library.Transmitter.Validator;
using Xunit;
using FatturaPA = RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA;
using FatturaPANoAllegati = RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati;
using FatturaSemplificata = RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata;
using FatturaSemplificataNoAllegati = RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificataNoAllegati;

namespace RALNELIAB2BLibrary.Tests
{
    public class InvoiceTests
    {
        /// <summary>
        /// Sample names resolved by Testo. Every fragment that Modifica searches for below must
        /// stay present in these files, or that test fails at its Assert.Contains.
        /// </summary>
        private const string ORDINARIA = "IT01234567897_00001.xml";
        private const string SEMPLIFICATA = "IT01234567897_00002.xml";
        /// <summary>
        /// Namespaces bound to the p prefix by Serializza. The ordinary one is also the root
        /// namespace given to XmlSerializer in the round-trip test.
        /// </summary>
        private const string NS_ORDINARIA = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2";
        private const string NS_SEMPLIFICATA = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.0";

        /// <summary>
        /// A ds:Signature element inserted before the closing root tag. The tests rely only on its
        /// presence and its schema shape, not on its digest or value.
        /// </summary>
        private const string FIRMA =
            "<ds:Signature xmlns:ds=\"http://www.w3.org/2000/09/xmldsig#\"><ds:SignedInfo>" +
            "<ds:CanonicalizationMethod Algorithm=\"http://www.w3.org/TR/2001/REC-xml-c14n-20010315\"/>" +
            "<ds:SignatureMethod Algorithm=\"http://www.w3.org/2001/04/xmldsig-more#rsa-sha256\"/>" +
            "<ds:Reference URI=\"\"><ds:DigestMethod Algorithm=\"http://www.w3.org/2001/04/xmlenc#sha256\"/>" +
            "<ds:DigestValue>AAAA</ds:DigestValue></ds:Reference></ds:SignedInfo>" +
            "<ds:SignatureValue>AAAA</ds:SignatureValue></ds:Signature>";

        private static string Testo(string nome)
        {
            // The path is built from the AppDomain base directory, not the working directory, so
            // the Data files must be copied next to the test assembly.
            return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", nome));
        }

        private static byte[] Bytes(string xml)
        {
            // Encoding.UTF8.GetBytes emits no byte order mark, so the validator gets the XML text
            // bytes alone.
            return Encoding.UTF8.GetBytes(xml);
        }

        private static string Modifica(string nome, string cerca, string sostituisci)
        {
            string xml = Testo(nome);
            // Without this check, a missing fragment would make Replace return the file unchanged,
            // and the test would silently check an unmodified invoice. Every occurrence gets
            // replaced.
            Assert.Contains(cerca, xml);
            return xml.Replace(cerca, sostituisci);
        }

        [Theory]
        [InlineData(ORDINARIA)]
        [InlineData(SEMPLIFICATA)]
        public void Validate_FatturaValida_Passa(string nome)
        {
            FileValidator validator = new FileValidator();

            // Both calls run on one instance and Errors is empty afterwards. The joined errors
            // serve as the assertion message, so a failure shows what the validator reported.
            Assert.True(validator.Validate(Bytes(Testo(nome)), nome), string.Join("\n", validator.Errors));
            Assert.True(validator.ValidateOnlySchema(Bytes(Testo(nome)), nome, true), string.Join("\n", validator.Errors));
            Assert.Empty(validator.Errors);
        }

        [Fact]
        public void ValidateOnlySchema_ErroreDiSchema_Da00200ConIntestazioneFattura()
        {
            FileValidator validator = new FileValidator();

            // A letter in the postal code breaks the schema. The context line then carries the
            // sender, number and date read from the invoice.
            bool esito = validator.ValidateOnlySchema(Bytes(Modifica(ORDINARIA, "<CAP>00100</CAP>", "<CAP>0010A</CAP>")), ORDINARIA, true);

            Assert.False(esito);
            Assert.Equal(" ", validator.Errors[0]);
            Assert.Equal("Cedente/prestatore Laboratorio Analisi Srl Fattura num. 15 del 15/03/2024", validator.Errors[1]);
            Assert.StartsWith("Codice errore 00200: File non conforme al formato", validator.Errors[2]);
        }

        [Fact]
        public void Validate_FileOltreIlLimite_Da00003()
        {
            FileValidator validator = new FileValidator();

            // A zero-filled buffer of this length fails on size alone: the exact list holds no
            // schema message, and the context line names the file instead of an invoice.
            Assert.False(validator.Validate(new byte[4818593], "grande.xml"));
            Assert.Equal(new[] { " ", "File grande.xml", "Codice errore 00003: Le dimensioni del file superano quelle ammesse" }, validator.Errors);
        }

        [Fact]
        public void Validate_FileFirmato_RifiutatoSoloSeSiControllaLaFirma()
        {
            byte[] firmato = Bytes(Modifica(ORDINARIA, "</p:FatturaElettronica>", FIRMA + "</p:FatturaElettronica>"));

            FileValidator validator = new FileValidator();
            // Validate checks the signature, so the asserted message is matched whole and carries
            // no error code.
            Assert.False(validator.Validate(firmato, ORDINARIA));
            Assert.Contains("Nel file è presente la firma digitale", validator.Errors);

            // senza controllo della firma il blocco ds:Signature è valido per lo schema xmldsig importato
            FileValidator senzaFirma = new FileValidator();
            Assert.True(senzaFirma.ValidateOnlySchema(firmato, ORDINARIA, false), string.Join("\n", senzaFirma.Errors));

            // una busta CAdES (.p7m) non è XML: respinta già al controllo della firma
            FileValidator p7m = new FileValidator();
            Assert.False(p7m.Validate(new byte[] { 0x30, 0x80, 0x06, 0x09 }.Concat(Bytes(Testo(ORDINARIA))).ToArray(), ORDINARIA + ".p7m"));
            // As for the oversized file, the context line names the file rather than the invoice
            // sender.
            Assert.Equal("File " + ORDINARIA + ".p7m", p7m.Errors[1]);
            Assert.StartsWith("Codice errore 00200: File non conforme al formato", p7m.Errors[2]);
        }

        [Theory]
        [InlineData(ORDINARIA, "<Imposta>22.00</Imposta>", "<Imposta>25.00</Imposta>", "Codice errore 00421")]
        [InlineData(ORDINARIA, "<IdCodice>01234567897</IdCodice></IdFiscaleIVA>", "<IdCodice>01234567890</IdCodice></IdFiscaleIVA>", "Codice errore 00301")]
        [InlineData(ORDINARIA, "<CodiceFiscale>RSSMRA80A01H501U</CodiceFiscale>", "<CodiceFiscale>RSSMRA80A01H501A</CodiceFiscale>", "Codice errore 00306")]
        [InlineData(SEMPLIFICATA, "<Importo>30.00</Importo>", "<Importo>450.00</Importo>", "Codice errore 00460")]
        public void Validate_RegolaSdIViolata_DaIlCodiceErrore(string nome, string cerca, string sostituisci, string codice)
        {
            // Each substitution keeps the value valid for the schema, as the last assertion shows,
            // but breaks one content rule that only Validate applies. The IdCodice fragment
            // includes its closing IdFiscaleIVA tag to target only that element.
            byte[] file = Bytes(Modifica(nome, cerca, sostituisci));

            FileValidator validator = new FileValidator();
            Assert.False(validator.Validate(file, nome));
            Assert.Contains(validator.Errors, e => e.StartsWith(codice));

            // il solo controllo di schema non applica le regole SdI
            Assert.True(new FileValidator().ValidateOnlySchema(file, nome, true));
        }

        [Fact]
        public void GetSenderDescription_DenominazioneOppureNomeECognome()
        {
            // Unlike the round-trip test, no XmlRootAttribute is given, so these types must map
            // the root element and namespace themselves.
            XmlSerializer ordinaria = new XmlSerializer(typeof(FatturaPANoAllegati.FatturaElettronicaType));
            XmlSerializer semplificata = new XmlSerializer(typeof(FatturaSemplificataNoAllegati.FatturaElettronicaType));

            var fattura = (FatturaPANoAllegati.FatturaElettronicaType)ordinaria.Deserialize(new StringReader(Testo(ORDINARIA)));
            var fatturaS = (FatturaSemplificataNoAllegati.FatturaElettronicaType)semplificata.Deserialize(new StringReader(Testo(SEMPLIFICATA)));

            // The ordinary sample names its sender by company name, and the simplified one by
            // first and last name, which come back joined by one space.
            Assert.Equal("Laboratorio Analisi Srl", ExtractMetadata.GetSenderDescription(fattura.FatturaElettronicaHeader));
            Assert.Equal("Anna Bianchi", ExtractMetadata.GetSenderDescription(fatturaS.FatturaElettronicaHeader));
        }

        [Fact]
        public void GetSenderDescription_SenzaAnagrafica_Eccezione()
        {
            var header = new FatturaPANoAllegati.FatturaElettronicaHeaderType
            {
                CedentePrestatore = new FatturaPANoAllegati.CedentePrestatoreType { DatiAnagrafici = new FatturaPANoAllegati.DatiAnagraficiCedenteType() }
            };

            // Assert.Throws matches the exact type, so an empty DatiAnagrafici must raise
            // System.Exception itself, not a subclass.
            Exception ex = Assert.Throws<Exception>(() => ExtractMetadata.GetSenderDescription(header));
            Assert.Equal("Non sono presenti i dati anagrafici del fornitore.", ex.Message);
        }

        [Fact]
        public void FatturaOrdinaria_SerializzataERiletta_ConservaDatiEAllegati()
        {
            // This type needs an explicit root and namespace. The number is changed before
            // writing, so the reread value proves the data came through the serializer, and the
            // rewritten bytes must still pass full validation.
            XmlSerializer serializer = new XmlSerializer(typeof(FatturaPA.FatturaElettronicaType), new XmlRootAttribute("FatturaElettronica") { Namespace = NS_ORDINARIA });
            var fattura = (FatturaPA.FatturaElettronicaType)serializer.Deserialize(new StringReader(Testo(ORDINARIA)));
            fattura.FatturaElettronicaBody[0].DatiGenerali.DatiGeneraliDocumento.Numero = "16";

            byte[] scritto = Serializza(serializer, fattura, NS_ORDINARIA);
            FileValidator validator = new FileValidator();
            Assert.True(validator.Validate(scritto, "riscritta.xml"), string.Join("\n", validator.Errors));

            var riletta = (FatturaPA.FatturaElettronicaType)serializer.Deserialize(new MemoryStream(scritto));
            FatturaPA.FatturaElettronicaBodyType body = riletta.FatturaElettronicaBody.Single();
            Assert.Equal(FatturaPA.FormatoTrasmissioneType.FPR12, riletta.versione);
            Assert.Equal("16", body.DatiGenerali.DatiGeneraliDocumento.Numero);
            Assert.Equal(new DateTime(2024, 3, 15), body.DatiGenerali.DatiGeneraliDocumento.Data);
            Assert.Equal(FatturaPA.TipoDocumentoType.TD01, body.DatiGenerali.DatiGeneraliDocumento.TipoDocumento);
            // The name choice is kept as Items plus a parallel ItemsElementName array, and the
            // Nome-then-Cognome order must survive the round trip.
            Assert.Equal(new[] { FatturaPA.ItemsChoiceType.Nome, FatturaPA.ItemsChoiceType.Cognome }, riletta.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.Anagrafica.ItemsElementName);
            Assert.Equal(22.00m, body.DatiBeniServizi.DatiRiepilogo[0].Imposta);
            Assert.Equal("referto.txt", body.Allegati[0].NomeAttachment);
            // Attachment holds the decoded bytes of the base64 content, so it reads back as plain
            // ASCII text.
            Assert.Equal("referto", Encoding.ASCII.GetString(body.Allegati[0].Attachment));
        }

        [Fact]
        public void FatturaSemplificata_SerializzataERiletta_ConservaDati()
        {
            XmlSerializer serializer = new XmlSerializer(typeof(FatturaSemplificata.FatturaElettronicaType));
            var fattura = (FatturaSemplificata.FatturaElettronicaType)serializer.Deserialize(new StringReader(Testo(SEMPLIFICATA)));

            byte[] scritto = Serializza(serializer, fattura, NS_SEMPLIFICATA);
            FileValidator validator = new FileValidator();
            Assert.True(validator.Validate(scritto, "riscritta.xml"), string.Join("\n", validator.Errors));

            var riletta = (FatturaSemplificata.FatturaElettronicaType)serializer.Deserialize(new MemoryStream(scritto));
            Assert.Equal(FatturaSemplificata.FormatoTrasmissioneType.FSM10, riletta.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione);
            Assert.Equal(new object[] { "Anna", "Bianchi" }, riletta.FatturaElettronicaHeader.CedentePrestatore.Items);
            Assert.Equal(5.41m, riletta.FatturaElettronicaBody[0].DatiBeniServizi[0].DatiIVA.Imposta);
        }

        private static byte[] Serializza(XmlSerializer serializer, object fattura, string ns)
        {
            // The p prefix matches the samples' root prefix. UTF8Encoding(false) omits the BOM,
            // and disposing the writer flushes it before ToArray.
            XmlSerializerNamespaces prefissi = new XmlSerializerNamespaces();
            prefissi.Add("p", ns);
            MemoryStream stream = new MemoryStream();
            using (XmlWriter writer = XmlWriter.Create(stream, new XmlWriterSettings { Encoding = new UTF8Encoding(false), Indent = true }))
                serializer.Serialize(writer, fattura, prefissi);
            return stream.ToArray();
        }

        [Theory]
        [InlineData(StyleSheet_Type.Sheet_Type.Assosoftware, ORDINARIA, "Laboratorio Analisi Srl", "Analisi del sangue")]
        [InlineData(StyleSheet_Type.Sheet_Type.Ministeriale, ORDINARIA, "Mario Rossi", "Analisi del sangue")]
        [InlineData(StyleSheet_Type.Sheet_Type.Ministeriale, SEMPLIFICATA, "Anna Bianchi", "Prelievo a domicilio")]
        public void StyleSheet_TrasformaLaFatturaInHtml(StyleSheet_Type.Sheet_Type tipo, string nome, string soggetto, string riga)
        {
            // NotNull gives a clear failure when the sheet yields no stream. The stream is
            // disposed once Load has read it.
            StyleSheet_Type foglio = new StyleSheet_Type(tipo);
            XslCompiledTransform xslt = new XslCompiledTransform();
            using (Stream stile = foglio.StyleStream)
            {
                Assert.NotNull(stile);
                xslt.Load(XmlReader.Create(stile));
            }

            StringWriter html = new StringWriter();
            // The transform runs with no parameters. The two sheets are checked for different
            // party names in the same ordinary invoice.
            xslt.Transform(XmlReader.Create(new StringReader(Testo(nome))), null, html);

            Assert.Contains("<html", html.ToString());
            Assert.Contains(soggetto, html.ToString());
            Assert.Contains(riga, html.ToString());
        }
    }
}
