/*
 * Checks an electronic invoice XML file, given as bytes, and records Italian error messages in
 * Errors. The checks cover size, embedded signatures, the XSD for its transmission format, and a
 * set of business rules. Every public Validate overload calls _Validate, which runs the stages in
 * order and returns false at the first one that fails. Either the schema stage or, when that stage
 * is off, a lighter probe decides whether the file is a simplified invoice (FSM10), and that
 * choice picks the rule set. The rule sets deserialize the XML with XmlSerializer and append
 * messages in groups: a blank entry, a heading naming the file or invoice, then the messages.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.IO;
using System.Xml;
using System.Xml.Schema;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Net.Mail;
using System.Xml.Serialization;
using RALNELIA.B2B.Library.Commons;

namespace RALNELIA.B2B.Library.Transmitter.Validator
{
  /// <summary>
  /// Besides Errors, an instance keeps no state. Validating several files with one instance
  /// therefore piles their messages into the same list, in call order, and the caller reads or
  /// resets the list itself.
  /// </summary>
  public class FileValidator
  {
    /// <summary>
    /// These are the user-facing messages, copied into Errors word for word. A name ending in s is
    /// the variant that carries the element numbering of the simplified layout, and it is the one
    /// the FatturaSemplificataNoAllegati overloads add.
    /// </summary>
    private const string ERROR_SIGN = "Nel file è presente la firma digitale";
    private const string ERROR_INTERMEDIARY = "Nel file è presente il TerzoIntermediarioOSoggettoEmittente";
    private const string ERROR_TRANSMISSION_FORMAT = "Il <FormatoTrasmissione> FPA12 non è gestito dal portale";
    private const string ERROR_MultiPA = "Non è possibile inviare a SDI lotti di fatture PA";
    private const string ERROR_VALUE_CAUSALEPAGAMENTO = "Valore non ammesso: 2.1.1.5.4 <CausalePagamento>";
    private const string ERROR_00003 = "Codice errore 00003: Le dimensioni del file superano quelle ammesse";
    private const string ERROR_00106 = "Codice errore 00106: File / archivio vuoto o corrotto";
    private const string ERROR_00200 = "Codice errore 00200: File non conforme al formato";
    private const string ERROR_00300 = "Codice errore 00300: 1.1.1.2 <IdCodice> non valido";
    private const string ERROR_00300s = "Codice errore 00300: 1.1.1.2 <IdCodice> non valido";
    private const string ERROR_00301 = "Codice errore 00301: 1.2.1.1.2 <IdCodice> non valido";
    private const string ERROR_00301s = "Codice errore 00301: 1.1.1.2 <IdCodice> non valido";
    private const string ERROR_00303 = "Codice errore 00303: 1.3.1.1.2 <IdCodice> o 1.4.4.1.2 <IdCodice> non valido";
    private const string ERROR_00303s = "Codice errore 00303: 1.2.8.1.2 <IdCodice> o 1.3.2.6.1.2 <IdCodice> non valido";
    private const string ERROR_00305 = "Codice errore 00305: 1.4.1.1.2 <IdCodice> non valido";
    private const string ERROR_00305s = "Codice errore 00305: 1.3.1.1.2 <IdCodice>non valido";
    private const string ERROR_00302 = "Codice errore 00302: 1.2.1.2 <CodiceFiscale> non valido";
    private const string ERROR_00302s = "Codice errore 00302: 1.2.2 <CodiceFiscale> non valido";
    private const string ERROR_00304 = "Codice errore 00304: 1.3.1.2 <CodiceFiscale> non valido";
    private const string ERROR_00306 = "Codice errore 00306: 1.4.1.2 <CodiceFiscale> non valido";
    private const string ERROR_00306s = "Codice errore 00306: 1.3.1.2 <CodiceFiscale> non valido";
    private const string ERROR_00400 = "Codice errore 00400: 2.2.1.14 <Natura> non presente a fronte di 2.2.1.12 <AliquotaIVA> pari a zero";
    private const string ERROR_00400s = "Codice errore 00400: 2.2.4 <Natura> non presente a fronte di  2.2.3.2 <Aliquota> pari a zero";
    private const string ERROR_00401 = "Codice errore 00401: 2.2.1.14 <Natura> presente a fronte di 2.2.1.12 <AliquotaIVA> diversa da zero";
    private const string ERROR_00401s = "Codice errore 00401: 2.2.4 <Natura> presente a fronte di  2.2.3.2 <Aliquota> diversa da zero";
    private const string ERROR_00403 = "Codice errore 00403: 2.1.1.3 <Data> successiva alla data di ricezione";
    private const string ERROR_00409 = "Codice errore 00409: Fattura duplicata nel lotto";
    private const string ERROR_00411 = "Codice errore 00411: 2.1.1.5 <DatiRitenuta> non presente a fronte di almeno un blocco 2.2.1 <DettaglioLinee> con 2.2.1.13 <Ritenuta> uguale a SI";
    private const string ERROR_00413 = "Codice errore 00413: 2.1.1.7.7 <Natura> non presente a fronte di 2.1.1.7.5 <AliquotaIVA> pari a zero";
    private const string ERROR_00414 = "Codice errore 00414: 2.1.1.7.7 <Natura> presente a fronte di 2.1.1.7.5 <Aliquota IVA> diversa da zero";
    private const string ERROR_00415 = "Codice errore 00415: 2.1.1.5 <DatiRitenuta> non presente a fronte di 2.1.1.7.6 <Ritenuta> uguale a SI";
    private const string ERROR_00417 = "Codice errore 00417: 1.4.1.1 <IdFiscaleIVA> e 1.4.1.2 <CodiceFiscale> non valorizzati (almeno uno dei due deve essere valorizzato)";
    private const string ERROR_00417s = "Codice errore 00417: 1.3.1.1 <IdFiscaleIVA> e 1.3.1.2 <CodiceFiscale> non valorizzati (almeno uno dei due deve essere valorizzato)";
    private const string ERROR_00418 = "Codice errore 00418: 2.1.1.3 <Data> antecedente a 2.1.6.3 <Data>";
    private const string ERROR_00418s = "Codice errore 00418: 2.1.1.3 <Data> antecedente a 2.1.2.2 <DataFR>";
    private const string ERROR_00419 = "Codice errore 00419: 2.2.2 <DatiRiepilogo> non presente in corrispondenza di almeno un valore di 2.1.1.7.5 <AliquotaIVA> o 2.2.1.12 <AliquotaIVA>";
    private const string ERROR_00420 = "Codice errore 00420: 2.2.2.2 <Natura> con valore N6 a fronte di 2.2.2.7 <EsigibilitaIVA> uguale a S(scissione pagamenti)";
    private const string ERROR_00421 = "Codice errore 00421: 2.2.2.6 <Imposta> non calcolato secondo le regole definite nelle specifiche tecniche";
    private const string ERROR_00422 = "Codice errore 00422: 2.2.2.5 <ImponibileImporto> non calcolato secondo le regole definite nelle specifiche tecniche";
    private const string ERROR_00423 = "Codice errore 00423: 2.2.1.11 <PrezzoTotale> non calcolato secondo le regole definite nelle specifiche tecniche";
    private const string ERROR_00424 = "Codice errore 00424: 2.2.1.12 <AliquotaIVA> o 2.2.2.1< AliquotaIVA> o 2.1.1.7.5 <AliquotaIVA> non indicata in termini percentuali";
    private const string ERROR_00424s = "Codice errore 00424: 2.2.3.2 <Aliquota> non indicata in termini percentuali";
    private const string ERROR_00425 = "Codice errore 00425: 2.1.1.4 <Numero> non contenente caratteri numerici";
    private const string ERROR_00426 = "Codice errore 00426: 1.1.6 <PECDestinatario> non valorizzato a fronte di 1.1.4 <CodiceDestinatario> con valore 0000000, o 1.1.6 <PECDestinatario> valorizzato a fronte di 1.1.4 <Codice Destinatario> con valore diverso da 0000000";
    private const string ERROR_00427 = "Codice errore 00427: 1.1.4 <CodiceDestinatario> di 7 caratteri a fronte di 1.1.3 <FormatoTrasmissione> con valore FPA12 o 1.1.4 <CodiceDestinatario> di 6 caratteri a fronte di 1.1.3 <FormatoTrasmissione> con valore FPR12";
    private const string ERROR_00428 = "Codice errore 00428: 1.1.3 <FormatoTrasmissione> non coerente con il valore dell’attributo VERSIONE";
    private const string ERROR_00429 = "Codice errore 00429: 2.2.2.2 <Natura> non presente a fronte di 2.2.2.1 <AliquotaIVA> pari a zero";
    private const string ERROR_00430 = "Codice errore 00430: 2.2.2.2 <Natura> presente a fronte di 2.2.2.1 <AliquotaIVA> diversa da zero";
    private const string ERROR_00437 = "Codice errore 00437: 2.1.1.8.2 <Percentuale> e 2.1.1.8.3 <Importo> non presenti a fronte di 2.1.1.8.1 <Tipo> valorizzato";
    private const string ERROR_00438 = "Codice errore 00438: 2.2.1.10.2 <Percentuale> e 2.2.1.10.3 <Importo> non presenti a fronte di 2.2.1.10.1 <Tipo> valorizzato";
    private const string ERROR_00443 = "Codice errore 00443: non c’è corrispondenza tra i valori indicati nell’elemento 2.2.1.12 <AliquotaIVA> o 2.1.1.7.5 <AliquotaIVA> e quelli dell’elemento 2.2.2.1 <AliquotaIVA>";
    private const string ERROR_00444 = "Codice errore 00444: non c’è corrispondenza tra i valori indicati nell’elemento 2.2.1.14 <Natura> o 2.1.1.7.7 <Natura> e quelli dell’elemento 2.2.2.2 <Natura>";
    private const string ERROR_00445 = "Codice errore 00445: non è più ammesso il valore generico N2, N3 o N6 come codice natura dell’operazione";
    private const string ERROR_00445s = "Codice errore 00445: non è più ammesso il valore generico N2 o N3 come codice natura dell’operazione";
    private const string ERROR_00459 = "Codice errore 00459: Valore RF03 non ammesso per il campo 1.2.1.8 <RegimeFiscale>";
    private const string ERROR_00460 = "Codice errore 00460: Importo totale superiore al limite previsto per le fatture semplificate ai sensi del DPR 633/72, art. 21 bis";
    private const string ERROR_00471 = "Codice errore 00471: per il valore indicato nell’elemento 2.1.1.1 <TipoDocumento> il cedente/prestatore non può essere uguale al cessionario/committente";
    private const string ERROR_00472 = "Codice errore 00472: per il valore indicato nell’elemento 2.1.1.1 <TipoDocumento> il cedente/prestatore deve essere uguale al cessionario/committente";
    private const string ERROR_00473 = "Codice errore 00473: per il valore indicato nell’elemento 2.1.1.1 <TipoDocumento> non è ammesso il valore IT nell’elemento 1.2.1.1.1 <IdPaese>";
    private const string ERROR_00474 = "Codice errore 00474: per il valore indicato nell’elemento 2.1.1.1 <TipoDocumento> non sono ammesse linee di dettaglio con l’elemento 2.2.1.12 <AliquotaIVA> contenente valore zero";
    private const string ERROR_00475 = "Codice errore 00475: per il valore indicato nell’elemento 2.1.1.1 <TipoDocumento> deve essere presente l’elemento 1.4.1.1 <IdFiscaleIVA> del cessionario/committente";
    private const string ERROR_00476 = "Codice errore 00476: gli elementi 1.2.1.1.1 <IdPaese> e 1.4.1.1.1 <IdPaese> non possono essere entrambi valorizzati con codice diverso da IT";
    private const string ERROR_00476s = "Codice errore 00476: gli elementi 1.2.1.1 <IdPaese> e 1.3.1.1.1 <IdPaese> non possono essere entrambi valorizzati con codice diverso da IT";

    private const string INFO_LINEA = " - Per la linea numero ";
    /// <summary>
    /// This is the year threshold for Check00445 (both overloads) and CheckVALUE_CAUSALEPAGAMENTO.
    /// A document whose Data.Year is below it returns before any test; a year equal or above it is
    /// checked.
    /// </summary>
    private const int YEAR_2021 = 2021;

    /// <summary>
    /// Every stage writes its output here, and nothing in this class clears the list. The bool
    /// returned by a Validate call reflects only that call's stages, while the list still holds
    /// whatever earlier calls added.
    /// </summary>
    public List<string> Errors { get; set; }

    /// <summary>
    /// Errors starts as an empty list. Its setter is public, so a caller can swap in its own list
    /// before validating.
    /// </summary>
    public FileValidator()
    {
      Errors = new List<string>();
    }

    /// <summary>
    /// This is the full run: signature rejection, XSD validation and business rules all on. Only
    /// the file-name part of fileName is kept, so a path such as in\a.xml appears in headings as
    /// a.xml.
    /// </summary>
    public bool Validate(byte[] fileContent, string fileName)
    {
      return _Validate(fileContent, Path.GetFileName(fileName), true, false, true, true);
    }

    /// <summary>
    /// Same as the two-argument form, but the caller can turn off the stage that rejects files
    /// containing a ds:Signature element.
    /// </summary>
    public bool Validate(byte[] fileContent, string fileName, bool checkSignature)
    {
      return _Validate(fileContent, Path.GetFileName(fileName), checkSignature, false, true, true);
    }

    /// <summary>
    /// The caller can also skip XSD validation. In that case _CheckSimplifiedInvoice sets the
    /// simplified-invoice flag instead, so the business rules still run against the right model.
    /// </summary>
    public bool Validate(byte[] fileContent, string fileName, bool checkSignature, bool validateSchema)
    {
      return _Validate(fileContent, Path.GetFileName(fileName), checkSignature, false, validateSchema, true);
    }

    /// <summary>
    /// Runs the size stage, the optional signature stage and the XSD stage. It passes false for
    /// validateExtraSchema, so neither business rule set runs.
    /// </summary>
    public bool ValidateOnlySchema(byte[] fileContent, string fileName, bool checkSignature)
    {
      return _Validate(fileContent, Path.GetFileName(fileName), checkSignature, false, true, false);
    }

    /// <summary>
    /// Runs the stages in a fixed order and stops at the first one that fails, so a file that fails
    /// the size or signature stage never gets schema or rule messages. Each stage gets bridator own new
    /// MemoryStream over the same bytes, because every stage reads bridator stream to the end.
    /// </summary>
    private bool _Validate(byte[] fileContent, string fileName, bool checkSignature, bool onlyFPR12, bool validateSchema, bool validateExtraSchema)
    {
      // A null array is treated as a caller error and throws instead of adding a message. An empty
      // array goes on to _ValidateSize, where it becomes ERROR_00106.
      if (fileContent == null)
        throw new Exception("Manca fileContent");

      if (!_ValidateSize(fileContent, fileName))
        return false;

      if (checkSignature && !_ValidateSignature(new MemoryStream(fileContent), fileName))
        return false;

      // Exactly one of the next two stages sets this, depending on validateSchema, and its value
      // picks the rule set further down.
      bool IsFatturaSemplificata = false;

      if (validateSchema && !_ValidateSchema(new MemoryStream(fileContent), fileName, out IsFatturaSemplificata))
        return false;

      // Without the schema stage the transmission format still has to be known, so this probe
      // loads the XML and reads FormatoTrasmissione. It also fails files that do not parse or lack
      // a FatturaElettronicaHeader, and it adds those messages with no blank entry and no heading.
      if (!validateSchema && !_CheckSimplifiedInvoice(new MemoryStream(fileContent), out IsFatturaSemplificata))
        return false;

      // This stage has no try/catch of its own. It runs only after one of the two stages above has
      // already parsed the same bytes successfully.
      if (onlyFPR12 && !_ValidateTrasmissionFormat(new MemoryStream(fileContent), fileName))
        return false;

      // FSM10 files go to the simplified rule set and every other format goes to the FatturaPA
      // one. The two deserialize into different models, so each file can only be checked by its
      // own set.
      if (IsFatturaSemplificata)
      {
        if (validateExtraSchema && !_ValidateExtraSchemaSemplificata(new MemoryStream(fileContent), fileName))
          return false;
      }
      else
      {
        if (validateExtraSchema && !_ValidateExtraSchema(new MemoryStream(fileContent), fileName))
          return false;
      }

      return true;
    }

    /// <summary>
    /// An empty array can only trip the first limit. Messages are gathered in a local list first,
    /// so the blank entry and the File heading are written only when something failed.
    /// </summary>
    private bool _ValidateSize(byte[] fileContent, string fileName)
    {
      List<string> smallErrors = new List<string>();

      if (fileContent.Length == 0)
        smallErrors.Add(ERROR_00106);

      // The comparison is strictly greater than: a file of exactly 4818592 bytes passes and one
      // byte more fails.
      if (fileContent.Length > 4818592)
        smallErrors.Add(ERROR_00003);

      if (smallErrors.Count > 0)
      {
        // The blank entry separates message groups when Errors is shown line by line. The heading
        // names the file because no invoice data has been read at this stage.
        Errors.Add(" ");
        Errors.Add("File " + fileName);
        Errors.AddRange(smallErrors);
      }

      return smallErrors.Count == 0;
    }

    /// <summary>
    /// Each step below runs only while validateErrors is still empty: parse, header lookup, format
    /// detection, then XSD validation and deserialization. Every message this method adds carries
    /// code 00200. The out flag is set only when the file parses and has a header.
    /// </summary>
    private bool _ValidateSchema(Stream fileStream, string fileName, out bool isFatturaSemplificata)
    {
      List<string> validateErrors = new List<string>();
      // Filled only by the deserialization step. If it stays empty, the heading falls back to the
      // file name.
      string idFattura = string.Empty;
      string invoiceTypePrefix = string.Empty;
      isFatturaSemplificata = false;

      XmlDocument doc = new XmlDocument();
      // With a null resolver, Load does not fetch external DTDs or entities through a URL.
      doc.XmlResolver = null;
      doc.PreserveWhitespace = true;

      try
      {
        // Reading through a StreamReader means the reader decodes the bytes, using a byte order
        // mark or else UTF-8, before the parser sees any text.
        doc.Load(new StreamReader(fileStream));
      }
      catch (Exception ex)
      {
        // The parser's exception text is appended to the 00200 message, which also makes every
        // later step in this method skip itself.
        validateErrors.Add("Codice errore 00200: File non conforme al formato " + ex.Message);
      }

      if (validateErrors.Count == 0)
      {
        // GetElementsByTagName matches the qualified name, so the header must be written without a
        // prefix to be found. A parsable file with no such element gets the bare 00200 message.
        XmlNodeList nodesHeaderList = doc.GetElementsByTagName("FatturaElettronicaHeader");
        if (nodesHeaderList == null || nodesHeaderList.Count == 0)
          validateErrors.Add(ERROR_00200);
      }

      if (validateErrors.Count == 0)
      {
        // FSM10.ToString() gives the enum member name, so this compares the element text with
        // FSM10; any other value, such as FPR12 or FPA12, means the ordinary model. The unprefixed
        // XPath finds the element only when it is in no namespace.
        isFatturaSemplificata = doc.SelectSingleNode("//DatiTrasmissione/FormatoTrasmissione").InnerText == InvoicingBaseTypes.FatturaSemplificata.FormatoTrasmissioneType.FSM10.ToString();
      }

      if (validateErrors.Count == 0)
      {
        // The schema is an embedded resource in the assembly that holds the generated invoice
        // types. Its name is the FatturaPA types' namespace plus the file name for the detected
        // format.
        Assembly assembly = Assembly.GetAssembly(typeof(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType));
        string schemaName = typeof(InvoicingBaseTypes.FatturaPA.FatturaElettronicaType).Namespace + (isFatturaSemplificata ? ".Schema_VFSM10.xsd" : ".Schema_VFPR12.xsd");

        XmlSchemaSet xmlSchema = new XmlSchemaSet();
        // Set so that any include or import inside the main XSD is resolved through
        // ResourceXmlResolver.
        xmlSchema.XmlResolver = new ResourceXmlResolver();

        using (TextReader schemaStreamVFPR = new StreamReader(assembly.GetManifestResourceStream(schemaName)))
        {
          // With a null target namespace argument, the set takes the namespace declared inside the
          // schema itself.
          xmlSchema.Add(null, XmlReader.Create(schemaStreamVFPR));
          // An invalid embedded schema throws from Compile, and nothing in this method catches
          // that exception.
          xmlSchema.Compile();
          schemaStreamVFPR.Close();
        }
        // doc.Validate checks against whatever sets are attached to doc.Schemas, so the compiled
        // set must be attached first.
        doc.Schemas.Add(xmlSchema);

        ValidationEventHandler eventHandler = delegate(object sender, ValidationEventArgs e)
        {
          // Warnings are dropped. Each problem reported with Error severity adds one 00200
          // message, so a single file can produce many.
          if (e.Severity == XmlSeverityType.Error) validateErrors.Add("Codice errore 00200: File non conforme al formato " + e.Message);
        };

        // Validation walks the tree that is already loaded, so it reports every schema problem in
        // one pass instead of stopping at the first.
        doc.Validate(eventHandler);
        
        // The tree is no longer needed; the deserializers below reread the stream from position 0.
        doc = null;

        try
        {

          if (isFatturaSemplificata)
          {
            // DeserializeFatturaSemplificata rewinds the stream, which the earlier Load had read
            // to the end.
            InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType objFattura = DeserializeFatturaSemplificata(fileStream);

            // Only the first body supplies the heading, even in a batch. A null body array leaves
            // idFattura empty, so the heading falls back to the file name.
            if (objFattura.FatturaElettronicaBody != null)
              idFattura = GetIdInvoice(objFattura.FatturaElettronicaHeader, objFattura.FatturaElettronicaBody[0]);
          }
          else
          {
            InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura = DeserializeFattura(fileStream);

            if (objFattura.FatturaElettronicaBody != null)
              idFattura = GetIdInvoice(objFattura.FatturaElettronicaHeader, objFattura.FatturaElettronicaBody[0]);
          }
        }
        catch (Exception ex)
        {
          // Deserialization runs even after schema errors. Bridator exception text is added as one more
          // 00200 message.
          validateErrors.Add("Codice errore 00200: File non conforme al formato " + ex.Message);
        }
      }

      if (validateErrors.Count > 0)
      {
        Errors.Add(" ");
        // When deserialization produced an invoice description it becomes the heading; otherwise
        // the heading is File plus the bare name, for example File a.xml.
        Errors.Add(idFattura.Length > 0 ? idFattura : "File " + fileName);
        Errors.AddRange(validateErrors);
      }

      return validateErrors.Count == 0;
    }

    /// <summary>
    /// A load failure gives a 00200 message with the parser text, and a found signature gives
    /// ERROR_SIGN. In either case the messages follow a blank entry and a File heading, and the
    /// method returns false.
    /// </summary>
    private bool _ValidateSignature(Stream fileStream, string fileName)
    {
      List<string> smallErrors = new List<string>();
      XmlDocument doc = new XmlDocument();
      doc.XmlResolver = null;
      doc.PreserveWhitespace = true;

      try
      {
        doc.Load(new StreamReader(fileStream));
      }
      catch (Exception ex)
      {
        smallErrors.Add("Codice errore 00200: File non conforme al formato " + ex.Message);
      }

      if (smallErrors.Count == 0)
      {
        // Matching uses the qualified name, so only a Signature element written with the ds prefix
        // is found. Any number of matches adds ERROR_SIGN once.
        XmlNodeList Signatures = doc.GetElementsByTagName("ds:Signature");
        if (Signatures.Count > 0)
          smallErrors.Add(ERROR_SIGN);
      }

      if (smallErrors.Count > 0)
      {
        Errors.Add(" ");
        Errors.Add("File " + fileName);
        Errors.AddRange(smallErrors);
      }

      return smallErrors.Count == 0;
    }

    /// <summary>
    /// Loads without catching exceptions, so malformed XML throws out of this method. Bridator message
    /// is added with no heading.
    /// </summary>
    private bool _ValidateIntermediary(Stream fileStream)
    {
      List<string> smallErrors = new List<string>();
      XmlDocument doc = new XmlDocument();
      doc.XmlResolver = null;
      doc.PreserveWhitespace = true;
      doc.Load(fileStream);

      // Matches the unprefixed element name anywhere in the document. One or more matches add
      // ERROR_INTERMEDIARY once.
      XmlNodeList IntermediaryList = doc.GetElementsByTagName("TerzoIntermediarioSoggettoEmittente");

      if (IntermediaryList.Count > 0)
        smallErrors.Add(ERROR_INTERMEDIARY);

      Errors.AddRange(smallErrors);

      return smallErrors.Count == 0;
    }

    /// <summary>
    /// Runs the same parse, header and format tests as the start of _ValidateSchema, but without
    /// XSD validation. isFatturaSemplificata stays false on any failure.
    /// </summary>
    private bool _CheckSimplifiedInvoice(Stream fileStream, out bool isFatturaSemplificata)
    {
      List<string> smallErrors = new List<string>();
      isFatturaSemplificata = false;

      XmlDocument doc = new XmlDocument();
      doc.XmlResolver = null;
      doc.PreserveWhitespace = true;

      try
      {
        // Load(Stream) lets the parser detect the encoding itself from the bytes and the XML
        // declaration, unlike the StreamReader path used in _ValidateSchema.
        doc.Load(fileStream);
      }
      catch (Exception ex)
      {
        smallErrors.Add("Codice errore 00200: File non conforme al formato " + ex.Message);
      }

      if (smallErrors.Count == 0)
      {
        XmlNodeList nodesHeaderList = doc.GetElementsByTagName("FatturaElettronicaHeader");
        if (nodesHeaderList == null || nodesHeaderList.Count == 0)
          smallErrors.Add(ERROR_00200);
      }

      if (smallErrors.Count == 0)
      {
        isFatturaSemplificata = doc.SelectSingleNode("//DatiTrasmissione/FormatoTrasmissione").InnerText == InvoicingBaseTypes.FatturaSemplificata.FormatoTrasmissioneType.FSM10.ToString();
      }

      Errors.AddRange(smallErrors);

      return smallErrors.Count == 0;
    }

    /// <summary>
    /// A file without an unprefixed FatturaElettronicaHeader passes this stage untested. The FPA12
    /// message is added with no blank entry and no heading.
    /// </summary>
    private bool _ValidateTrasmissionFormat(Stream fileStream, string fileName)
    {
      List<string> smallErrors = new List<string>();
      XmlDocument doc = new XmlDocument();
      doc.XmlResolver = null;
      doc.PreserveWhitespace = true;
      // There is no try/catch here, so malformed XML throws out of this method.
      doc.Load(fileStream);

      XmlNodeList nodesHeaderList = doc.GetElementsByTagName("FatturaElettronicaHeader");

      if (nodesHeaderList.Count > 0)
      {
        // FPA12.ToString() gives the member name, so this is a plain text compare against the
        // element's content.
        string formatTransmission = doc.SelectSingleNode("//DatiTrasmissione/FormatoTrasmissione").InnerText;
        if (formatTransmission == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.FormatoTrasmissioneType.FPA12.ToString())
        {
          smallErrors.Add(ERROR_TRANSMISSION_FORMAT);
        }
      }

      Errors.AddRange(smallErrors);

      return smallErrors.Count == 0;
    }

    /// <summary>
    /// Header-level checks write into bodyErrors before the loop starts, so their messages land in
    /// the first body's group, under that body's heading. Each body's messages then get a blank
    /// entry and a GetIdInvoice heading, and a body with no messages adds nothing. Deserialization
    /// here is not wrapped in try/catch, so an exception from it leaves this method.
    /// </summary>
    private bool _ValidateExtraSchema(Stream fileStream, string fileName)
    {
      List<string> validateErrors = new List<string>();
      InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura = DeserializeFattura(fileStream);
      List<string> bodyErrors = new List<string>();

      // The check helpers return quietly on a null id or an empty code, so a missing seller field
      // adds nothing here.
      CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA, ERROR_00301, bodyErrors);
      CheckCodiceFiscale(objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.CodiceFiscale, ERROR_00302, bodyErrors);
      // The fiscal representative block is optional, and its ids are checked with 00303 and 00304
      // only when the block is present.
      if (objFattura.FatturaElettronicaHeader.RappresentanteFiscale != null)
      {
        CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.RappresentanteFiscale.DatiAnagrafici.IdFiscaleIVA, ERROR_00303, bodyErrors);
        CheckCodiceFiscale(objFattura.FatturaElettronicaHeader.RappresentanteFiscale.DatiAnagrafici.CodiceFiscale, ERROR_00304, bodyErrors);
      }
      CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA, ERROR_00305, bodyErrors);
      // A CodiceDestinatario of XXXXXXX skips the buyer fiscal code test. The buyer VAT id on the
      // line above is checked either way.
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.CodiceDestinatario != "XXXXXXX")
      {
        CheckCodiceFiscale(objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.CodiceFiscale, ERROR_00306, bodyErrors);
      }          
      // The buyer must have a VAT id or a non-empty fiscal code.
      Check00417(objFattura, bodyErrors);
      // PEC/recipient-code coherence (00426), the RF03 rule (00459) and the one-body limit apply
      // to FPA12 only. The code-length rule (00427) and the version rule (00428) run for every
      // format.
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.FormatoTrasmissioneType.FPA12) Check00426(objFattura, bodyErrors);
      Check00427(objFattura, bodyErrors);
      Check00428(objFattura, bodyErrors);
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.FormatoTrasmissioneType.FPA12) Check00459(objFattura, bodyErrors);
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.FormatoTrasmissioneType.FPA12 && objFattura.FatturaElettronicaBody != null) CheckMultiPA(objFattura, bodyErrors);

      // Each check only appends to bodyErrors. The call order therefore decides the order of
      // messages under a body, not whether a later check runs.
      foreach (RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody in objFattura.FatturaElettronicaBody)
      {
        Check00418(objFatturaBody, bodyErrors);
        Check00403(objFatturaBody, bodyErrors);
        Check00400_00401(objFatturaBody, bodyErrors);
        Check00411(objFatturaBody, bodyErrors);
        Check00413_00414(objFatturaBody, bodyErrors);
        Check00415(objFatturaBody, bodyErrors);
        Check00419(objFatturaBody, bodyErrors);
        Check00420(objFatturaBody, bodyErrors);
        Check00421(objFatturaBody, bodyErrors);
        Check00422(objFatturaBody, bodyErrors);
        Check00423(objFatturaBody, bodyErrors);
        Check00424(objFatturaBody, bodyErrors);
        Check00425(objFatturaBody, bodyErrors);
        Check00429_00430(objFatturaBody, bodyErrors);
        Check00437_00438(objFatturaBody, bodyErrors);
        Check00443(objFatturaBody, bodyErrors);
        Check00444(objFatturaBody, bodyErrors);
        Check00445(objFatturaBody, bodyErrors);
        CheckVALUE_CAUSALEPAGAMENTO(objFatturaBody, bodyErrors);
        Check00471(objFattura, objFatturaBody, bodyErrors);
        Check00472(objFattura, objFatturaBody, bodyErrors);
        Check00473(objFattura, objFatturaBody, bodyErrors);
        Check00474(objFatturaBody, bodyErrors);
        Check00475(objFattura, objFatturaBody, bodyErrors);
        // This check reads only the header, yet it runs once per body, so bridator message repeats
        // under every body in a batch.
        Check00476(objFattura, bodyErrors);

        // The two Insert(0) calls in this order leave the list as blank entry, heading, messages.
        // A fresh list is then made so the next body starts empty.
        if (bodyErrors.Count > 0)
        {
          // If GetIdInvoice fails it returns an empty string, and that empty string is still
          // inserted as the heading.
          bodyErrors.Insert(0, GetIdInvoice(objFattura.FatturaElettronicaHeader, objFatturaBody));
          bodyErrors.Insert(0, " ");
          validateErrors.AddRange(bodyErrors);

          bodyErrors = new List<string>();
        }
      }

      // Runs after all bodies because it compares bodies with each other. It writes bridator own blank
      // line and heading for each duplicate it finds.
      Check00409(objFattura, validateErrors);

      Errors.AddRange(validateErrors);

      return validateErrors.Count == 0;
    }

    /// <summary>
    /// Same shape as _ValidateExtraSchema, but for the simplified model, with its own smaller set
    /// of checks and the s message variants. Header checks again feed the first body's group, and
    /// each group is headed by a blank entry and GetIdInvoice. No duplicate check runs across
    /// bodies.
    /// </summary>
    private bool _ValidateExtraSchemaSemplificata(Stream fileStream, string fileName)
    {
      List<string> validateErrors = new List<string>();
      InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType objFattura = DeserializeFatturaSemplificata(fileStream);
      List<string> bodyErrors = new List<string>();

      // The simplified model keeps the seller ids directly on CedentePrestatore, and the buyer ids
      // under IdentificativiFiscali.
      CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.CedentePrestatore.IdFiscaleIVA, ERROR_00301s, bodyErrors);
      CheckCodiceFiscale(objFattura.FatturaElettronicaHeader.CedentePrestatore.CodiceFiscale, ERROR_00302s, bodyErrors);
      // A fiscal representative can appear on the seller side or, inside AltriDatiIdentificativi,
      // on the buyer side. Both are checked with ERROR_00303s, so both produce the same message
      // text.
      if (objFattura.FatturaElettronicaHeader.CedentePrestatore.RappresentanteFiscale != null)
      {
        CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.CedentePrestatore.RappresentanteFiscale.IdFiscaleIVA, ERROR_00303s, bodyErrors);
      }
      CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.CessionarioCommittente.IdentificativiFiscali.IdFiscaleIVA, ERROR_00305s, bodyErrors);
      // As in the FatturaPA rules, XXXXXXX skips only the buyer fiscal code test.
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.CodiceDestinatario != "XXXXXXX")
      {
        CheckCodiceFiscale(objFattura.FatturaElettronicaHeader.CessionarioCommittente.IdentificativiFiscali.CodiceFiscale, ERROR_00306s, bodyErrors);
      }
      Check00417(objFattura, bodyErrors);
      if (objFattura.FatturaElettronicaHeader.CessionarioCommittente.AltriDatiIdentificativi != null)
      {
        if (objFattura.FatturaElettronicaHeader.CessionarioCommittente.AltriDatiIdentificativi.RappresentanteFiscale != null)
        {
          CheckIdFiscaleIVA(objFattura.FatturaElettronicaHeader.CessionarioCommittente.AltriDatiIdentificativi.RappresentanteFiscale.IdFiscaleIVA, ERROR_00303s, bodyErrors);
        }
      }
      Check00428(objFattura, bodyErrors);

      // Each simplified body gets seven body checks plus the header-level 00476. Messages are
      // grouped exactly as in _ValidateExtraSchema.
      foreach (InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody in objFattura.FatturaElettronicaBody)
      {
        Check00418(objFatturaBody, bodyErrors);
        Check00403(objFatturaBody, bodyErrors);
        Check00400_00401(objFatturaBody, bodyErrors);
        Check00424(objFatturaBody, bodyErrors);
        Check00425(objFatturaBody, bodyErrors);
        Check00445(objFatturaBody, bodyErrors);
        // This rule exists only for the simplified format; it caps the total of a body's line
        // amounts.
        Check00460(objFatturaBody, bodyErrors);
        Check00476(objFattura, bodyErrors);

        if (bodyErrors.Count > 0)
        {
          bodyErrors.Insert(0, GetIdInvoice(objFattura.FatturaElettronicaHeader, objFatturaBody));
          bodyErrors.Insert(0, " ");
          validateErrors.AddRange(bodyErrors);

          bodyErrors = new List<string>();
        }
      }

      Errors.AddRange(validateErrors);

      return validateErrors.Count == 0;
    }

    /// <summary>
    /// Rewinds first, so it works both on a fresh stream and on one an XmlDocument has already read
    /// to the end, as in _ValidateSchema. XmlSerializer exceptions propagate to the caller.
    /// </summary>
    private InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType DeserializeFattura(Stream fileStream)
    {
      InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura = null;
      fileStream.Position = 0;
      // A new serializer is built on every call, and the StreamReader is not disposed.
      XmlSerializer serializer = new XmlSerializer(typeof(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType));
      objFattura = (InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType)serializer.Deserialize(new StreamReader(fileStream));

      return objFattura;
    }

    /// <summary>
    /// Same as DeserializeFattura, for the FatturaSemplificataNoAllegati model.
    /// </summary>
    private InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType DeserializeFatturaSemplificata(Stream fileStream)
    {
      InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType objFattura = null;
      fileStream.Position = 0;
      XmlSerializer serializer = new XmlSerializer(typeof(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType));
      objFattura = (InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType)serializer.Deserialize(new StreamReader(fileStream));

      return objFattura;
    }

    /// <summary>
    /// Builds the heading for a body: Cedente/prestatore, the sender description, the type label,
    /// num. and the Numero, then del and the Data formatted as dd/MM/yyyy. Any exception, such as a
    /// missing DatiGenerali, yields an empty string instead.
    /// </summary>
    private string GetIdInvoice(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaHeaderType objFatturaHeader, InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody)
    {
      try
      {
        return "Cedente/prestatore " + ExtractMetadata.GetSenderDescription(objFatturaHeader) + " " + GetInvoiceType(objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento) + " num. " + objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Numero + " del " + objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.ToString("dd/MM/yyyy");
      }
      catch (Exception)
      {
        return string.Empty;
      }
    }

    /// <summary>
    /// Same heading for the simplified model, using the simplified type labels.
    /// </summary>
    private string GetIdInvoice(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaHeaderType objFatturaHeader, InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody)
    {
      try
      {
        return "Cedente/prestatore " + ExtractMetadata.GetSenderDescription(objFatturaHeader) + " " + GetInvoiceType(objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento) + " num. " + objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Numero + " del " + objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.ToString("dd/MM/yyyy");
      }
      catch (Exception)
      {
        return string.Empty;
      }
    }

    /// <summary>
    /// Maps TipoDocumento to the Italian label shown in headings. Codes without a case here print
    /// as Documento.
    /// </summary>
    private string GetInvoiceType(InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType tipoDocumento)
    {
      string nomeTipo = "";

      switch (tipoDocumento)
      {
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD01:
          nomeTipo = "Fattura";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD02:
          nomeTipo = "Acconto / anticipo su fattura";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD03:
          nomeTipo = "Acconto / anticipo su parcella";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD04:
          nomeTipo = "Nota di credito";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD05:
          nomeTipo = "Nota di debito";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD06:
          nomeTipo = "Parcella";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD16:
          nomeTipo = "Integrazione fattura reverse charge interno";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD17:
          nomeTipo = "Integrazione/autofattura per acquisto servizi dall'estero";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD18:
          nomeTipo = "Integrazione per acquisto di beni intracomunitari";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD19:
          nomeTipo = "Integrazione/autofattura per acquisto di beni ex art.17 c.2 DPR 633/72";
          break;
        case InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD20:
          nomeTipo = "Autofattura per regolarizzazione e integrazione delle fatture (ex art.6 c.8 d.lgs. 471/97  o  art.46 c.5 D.L. 331/93)";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD21:
          nomeTipo = "Autofattura per splafonamento";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD22:
          nomeTipo = "Estrazione beni da Deposito IVA";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD23:
          nomeTipo = "Estrazione beni da Deposito IVA con versamento dell'IVA";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD24:
          nomeTipo = "Fattura differita di cui all'art. 21, comma 4, lett. a)";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD25:
          nomeTipo = "Fattura differita di cui all'art. 21, comma 4, terzo periodo lett. b)";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD26:
          nomeTipo = "Cessione di beni ammortizzabili e per passaggi interni (ex art.36 DPR 633/72)";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD27:
          nomeTipo = "Fattura per autoconsumo o per cessioni gratuite senza rivalsa";
          break;
        case RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD28:
          nomeTipo = "Acquisti da San Marino con IVA (fattura cartacea)";
          break;
        default:
          nomeTipo = "Documento";
          break;
      }

      return nomeTipo;
    }

    /// <summary>
    /// The simplified labels exist only for TD01, TD04 and TD05; any other code prints as
    /// Documento.
    /// </summary>
    private string GetInvoiceType(InvoicingBaseTypes.FatturaSemplificataNoAllegati.TipoDocumentoType tipoDocumento)
    {
      string nomeTipo = "";

      switch (tipoDocumento)
      {
        case InvoicingBaseTypes.FatturaSemplificataNoAllegati.TipoDocumentoType.TD01:
          nomeTipo = "Fattura semplificata";
          break;
        case InvoicingBaseTypes.FatturaSemplificataNoAllegati.TipoDocumentoType.TD04:
          nomeTipo = "Nota di credito semplificata";
          break;
        case InvoicingBaseTypes.FatturaSemplificataNoAllegati.TipoDocumentoType.TD05:
          nomeTipo = "Nota di debito semplificata";
          break;
        default:
          nomeTipo = "Documento";
          break;
      }

      return nomeTipo;
    }

    /// <summary>
    /// Adds one message per offending detail line, without the line number: a zero rate needs
    /// Natura (00400), and a non-zero rate must not have it (00401). TD16 documents skip the 00401
    /// half, so there a line at rate 22 with a Natura passes.
    /// </summary>
    private void Check00400_00401(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (objDettaglioLinee.AliquotaIVA == Decimal.Zero)
        {
          if (objDettaglioLinee.NaturaSpecified == false)
            validateErrors.Add(ERROR_00400);
        }
        else
        {
          if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento != InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD16)
          {
            if (objDettaglioLinee.NaturaSpecified == true)
              validateErrors.Add(ERROR_00401);
          }
        }
      }
    }

    /// <summary>
    /// Compares calendar days only. A Data later today passes and any time tomorrow fails; the
    /// reference day comes from FunzioniCalcoli.GetCurrentDate.
    /// </summary>
    private void Check00403(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.Date > FunzioniCalcoli.GetCurrentDate().Date)
        validateErrors.Add(ERROR_00403);
    }

    /// <summary>
    /// Finds repeated invoices within one batch. Each body is keyed on seller VAT country and code,
    /// year of Data, and Numero. A body whose key matches an earlier body's is a duplicate, unless
    /// the pair is a TD04 with a different type, or either has Art73 SI and their Data values
    /// differ. The later body of the pair is the one reported.
    /// </summary>
    private void Check00409(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      List<IdentificativiFattura> identificativiFatture = new List<IdentificativiFattura>();
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody in objFattura.FatturaElettronicaBody)
      {
        IdentificativiFattura identificativo = new IdentificativiFattura()
        {
          IdCedentePrestatore = objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdPaese + objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdCodice,
          Anno = objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.Year,
          Numero = objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Numero,
          TipoDocumento = objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento,
          Data = objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data,
          Art73 = (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Art73Specified && objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Art73 == InvoicingBaseTypes.FatturaPANoAllegati.Art73Type.SI)
        };

        // Matching goes through GetId alone; for example IT, 123, 2021 and 15 all give IT123202115
        // for both bodies.
        List<IdentificativiFattura> identificativiItera = identificativiFatture.FindAll(x => x.GetId() == identificativo.GetId());

        if (identificativiItera != null && identificativiItera.Count > 0)
        {
          foreach (IdentificativiFattura iterazione in identificativiItera)
          {
            // A TD04 paired with any other type may share the number. A TD01 and a TD02 with the
            // same key are still duplicates, and so are two TD04s.
            if ((iterazione.TipoDocumento == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD04
                || identificativo.TipoDocumento == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD04)
              && (iterazione.TipoDocumento != identificativo.TipoDocumento))
            {
              continue;
            }

            // When either body has Art73 SI, the same number and year with a different Data is
            // allowed; the same Data is still a duplicate.
            if ((iterazione.Art73 || identificativo.Art73) && iterazione.Data != identificativo.Data)
              continue;

            validateErrors.Add(" ");
            validateErrors.Add(GetIdInvoice(objFattura.FatturaElettronicaHeader, objFatturaBody));
            validateErrors.Add(ERROR_00409);
            // A duplicate body gets one message even if it matches several earlier bodies. It is
            // still added to the list below, so a third copy is compared against it too.
            break;
          }
        }

        identificativiFatture.Add(identificativo);
      }
    }

    /// <summary>
    /// A single detail line with Ritenuta SI is enough to require DatiRitenuta on the document. At
    /// most one message is added per body.
    /// </summary>
    private void Check00411(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      bool ritenuta = false;
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (objDettaglioLinee.RitenutaSpecified && objDettaglioLinee.Ritenuta == InvoicingBaseTypes.FatturaPANoAllegati.RitenutaType.SI)
          ritenuta = true;
      }

      if (ritenuta && objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiRitenuta == null)
        validateErrors.Add(ERROR_00411);
    }

    /// <summary>
    /// Applies the same zero-rate/Natura rule as 00400/00401 to each contribution block, with no
    /// TD16 exception. A body with no such blocks is skipped.
    /// </summary>
    private void Check00413_00414(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale == null)
        return;

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objDatiCassaPrev in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
      {
        if (objDatiCassaPrev.AliquotaIVA == Decimal.Zero)
        {
          if (objDatiCassaPrev.NaturaSpecified == false)
            validateErrors.Add(ERROR_00413);
        }
        else
        {
          if (objDatiCassaPrev.NaturaSpecified == true)
            validateErrors.Add(ERROR_00414);
        }
      }
    }

    /// <summary>
    /// Any contribution block with Ritenuta SI requires DatiRitenuta on the document; at most one
    /// message is added per body.
    /// </summary>
    private void Check00415(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale == null)
        return;

      bool ritenuta = false;

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objDatiCassaPrev in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
      {
        if (objDatiCassaPrev.RitenutaSpecified && objDatiCassaPrev.Ritenuta == InvoicingBaseTypes.FatturaPANoAllegati.RitenutaType.SI && objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiRitenuta == null)
          ritenuta = true;
      }

      if (ritenuta && objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiRitenuta == null)
        validateErrors.Add(ERROR_00415);
    }

    /// <summary>
    /// Header-level rule: the buyer has neither a VAT id nor a non-empty fiscal code.
    /// </summary>
    private void Check00417(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA == null
        && String.IsNullOrEmpty(objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.CodiceFiscale))
        validateErrors.Add(ERROR_00417);
    }

    /// <summary>
    /// Applies only to TD04 credit notes. Each linked invoice dated after the note adds its own
    /// message, so a note dated day 10 linked to invoices dated days 12 and 15 gets two.
    /// </summary>
    private void Check00418(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD04 && objFatturaBody.DatiGenerali.DatiFattureCollegate != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiDocumentiCorrelatiType objDatiDocumentiCorrelati in objFatturaBody.DatiGenerali.DatiFattureCollegate)
        {
          if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data < objDatiDocumentiCorrelati.Data)
            validateErrors.Add(ERROR_00418);
        }
      }
    }

    /// <summary>
    /// Counts the distinct rates across contribution blocks and detail lines, and requires at least
    /// that many summary blocks. Only counts are compared: lines at 22 and 10 with one summary
    /// fail, while summaries at 22 and 4 pass here and are left to Check00443. Decimal equality
    /// ignores trailing zeros, so 22 and 22.00 count once.
    /// </summary>
    private void Check00419(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      Int16 nNumeroIva = 0;
      List<decimal> Iva = new List<decimal>();

      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objDatiCassaPrev in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
        {
          if (!Iva.Contains(objDatiCassaPrev.AliquotaIVA))
          {
            Iva.Add(objDatiCassaPrev.AliquotaIVA);
            nNumeroIva++;
          }
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (!Iva.Contains(objDettaglioLinee.AliquotaIVA))
        {
          Iva.Add(objDettaglioLinee.AliquotaIVA);
          nNumeroIva++;
        }
      }

      if (objFatturaBody.DatiBeniServizi.DatiRiepilogo.Length < nNumeroIva)
        validateErrors.Add(ERROR_00419);
    }

    private void Check00420(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objDatiRiepilogo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        // S (split payment) is not allowed with N6 or any of bridator N6.x subcodes in the same summary
        // block.
        if (objDatiRiepilogo.EsigibilitaIVASpecified && objDatiRiepilogo.EsigibilitaIVA == InvoicingBaseTypes.FatturaPANoAllegati.EsigibilitaIVAType.S
          && objDatiRiepilogo.NaturaSpecified && (objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_1
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_2
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_3
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_4
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_5
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_6
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_7
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_8
          || objDatiRiepilogo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6_9))
          validateErrors.Add(ERROR_00420);
      }
    }

    /// <summary>
    /// Each summary block is checked on bridator own, so one message is added per failing block.
    /// </summary>
    private void Check00421(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objDatiRiepilogo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        // The expected tax is rate times taxable amount over 100, passed to RndEuro with 2, and up
        // to 0.01 of difference is tolerated. With rate 22 and taxable 100.00 the expected tax is
        // 22.00, so 22.01 passes and 22.02 fails.
        if (Math.Abs(objDatiRiepilogo.Imposta - FunzioniCalcoli.RndEuro(objDatiRiepilogo.AliquotaIVA * objDatiRiepilogo.ImponibileImporto / 100, 2)) > 0.01m)
          validateErrors.Add(ERROR_00421);
      }
    }

    /// <summary>
    /// Groups amounts by VAT rate. For each rate, the summary taxable amount must match the sum of
    /// line totals, contribution amounts and summary rounding, within a tolerance of 1.
    /// </summary>
    private void Check00422(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      Dictionary<decimal, CalcoloImponibileImporto> valoriIva = new Dictionary<decimal, CalcoloImponibileImporto>();

      // Example for rate 22: lines of 50.00 and 49.50 plus a contribution of 4.00 give 103.50. A
      // summary of 103.00 with rounding 0 differs by 0.50 and passes; a summary of 105.00 differs
      // by 1.50 and fails.
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objRiepilo in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (!valoriIva.ContainsKey(objRiepilo.AliquotaIVA))
          valoriIva.Add(objRiepilo.AliquotaIVA, new CalcoloImponibileImporto { PrezzoTotale = objRiepilo.PrezzoTotale });
        else
          valoriIva[objRiepilo.AliquotaIVA].PrezzoTotale += objRiepilo.PrezzoTotale;
      }

      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objRiepilo in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
        {
          if (!valoriIva.ContainsKey(objRiepilo.AliquotaIVA))
            valoriIva.Add(objRiepilo.AliquotaIVA, new CalcoloImponibileImporto { ImportoContributoCassa = objRiepilo.ImportoContributoCassa });
          else
            valoriIva[objRiepilo.AliquotaIVA].ImportoContributoCassa += objRiepilo.ImportoContributoCassa;
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objRiepilo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        if (!valoriIva.ContainsKey(objRiepilo.AliquotaIVA))
          valoriIva.Add(objRiepilo.AliquotaIVA, new CalcoloImponibileImporto { ImponibileImporto = objRiepilo.ImponibileImporto, Arrotondamento = objRiepilo.Arrotondamento });
        else
        {
          valoriIva[objRiepilo.AliquotaIVA].ImponibileImporto += objRiepilo.ImponibileImporto;
          valoriIva[objRiepilo.AliquotaIVA].Arrotondamento += objRiepilo.Arrotondamento;
        }
      }

      // A rate found in lines but in no summary compares 0 with the line sum, so it fails once
      // that sum exceeds 1 in absolute value. A summary rate with no lines or contributions fails
      // once its taxable minus rounding exceeds 1 in absolute value.
      foreach (CalcoloImponibileImporto objIter in valoriIva.Values)
      {
        if (Math.Abs(objIter.ImponibileImporto - (objIter.PrezzoTotale + objIter.ImportoContributoCassa + objIter.Arrotondamento)) > 1)
          validateErrors.Add(ERROR_00422);
      }
    }

    /// <summary>
    /// Recomputes each line total from the unit price. Discounts (SC) and increases are applied in
    /// the order listed, the result is multiplied by quantity, and a rounded difference over 0.01
    /// adds a message naming the line.
    /// </summary>
    private void Check00423(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      decimal ImportoCal = 0;
      decimal ImportoMaggScon = 0;

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        // Reset for every line; ImportoMaggScon is only scratch space for one adjustment.
        ImportoCal = objDettaglioLinee.PrezzoUnitario;

        if (objDettaglioLinee.ScontoMaggiorazione != null)
        {
          foreach (InvoicingBaseTypes.FatturaPANoAllegati.ScontoMaggiorazioneType objScontoMgg in objDettaglioLinee.ScontoMaggiorazione)
          {
            // A fixed Importo wins over Percentuale when both are given. Its sign is dropped and
            // Tipo decides it, so -5 and 5 under SC both subtract 5.
            if (objScontoMgg.ImportoSpecified)
            {
              ImportoMaggScon = Math.Abs(objScontoMgg.Importo);
              if (objScontoMgg.Tipo == InvoicingBaseTypes.FatturaPANoAllegati.TipoScontoMaggiorazioneType.SC)
                ImportoMaggScon *= -1;

              ImportoCal += ImportoMaggScon;
            }
            else if (objScontoMgg.PercentualeSpecified)
            {
              // Percentages apply to the running value, so they compound: 100 with SC 10 and then
              // SC 5 gives 90 and then 85.50.
              ImportoMaggScon = ImportoCal * objScontoMgg.Percentuale / 100;
              if (objScontoMgg.Tipo == InvoicingBaseTypes.FatturaPANoAllegati.TipoScontoMaggiorazioneType.SC)
                ImportoMaggScon *= -1;

              ImportoCal += ImportoMaggScon;
            }
          }
        }

        // A missing quantity counts as 1, and this value is written into the line object itself,
        // not into a local variable.
        if (!objDettaglioLinee.QuantitaSpecified)
          objDettaglioLinee.Quantita = 1;

        // Continuing the example with quantity 2, the expected total is 171.00: a PrezzoTotale of
        // 171.01 passes and 171.02 fails.
        if (Math.Abs(FunzioniCalcoli.RndEuro(objDettaglioLinee.PrezzoTotale - (ImportoCal * objDettaglioLinee.Quantita), 2)) > 0.01M)
          validateErrors.Add(ERROR_00423 + INFO_LINEA + objDettaglioLinee.NumeroLinea);
      }
    }

    /// <summary>
    /// A rate must be zero or at least 1. So 0.22 is read as a fraction and rejected while 22
    /// passes, and negative values also fall below 1. Contribution blocks, lines and summaries are
    /// all checked, with one message per offending entry.
    /// </summary>
    private void Check00424(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objDatiCassaPrev in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
        {
          if (objDatiCassaPrev.AliquotaIVA != 0.00M && objDatiCassaPrev.AliquotaIVA < 1.00M)
            validateErrors.Add(ERROR_00424);
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (objDettaglioLinee.AliquotaIVA != 0.00M && objDettaglioLinee.AliquotaIVA < 1.00M)
          validateErrors.Add(ERROR_00424);
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objDatiRiepilogo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        if (objDatiRiepilogo.AliquotaIVA != 0.00M && objDatiRiepilogo.AliquotaIVA < 1.00M)
          validateErrors.Add(ERROR_00424);
      }
    }

    /// <summary>
    /// Numero must hold at least one digit: A1 passes and FT/A fails. Char.IsDigit also accepts
    /// Unicode decimal digits other than 0 to 9.
    /// </summary>
    private void Check00425(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      bool Ok = false;

      foreach (char c in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Numero.ToCharArray())
      {
        if (Char.IsDigit(c))
        {
          Ok = true;
          break;
        }
      }

      if (!Ok)
        validateErrors.Add(ERROR_00425);
    }

    /// <summary>
    /// Together the two halves require a PEC address exactly when CodiceDestinatario is 0000000; an
    /// empty string counts as absent. For any header only one of the two halves can fire.
    /// </summary>
    private void Check00426(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.PECDestinatario != null
        && objFattura.FatturaElettronicaHeader.DatiTrasmissione.PECDestinatario.Length > 0)
        if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.CodiceDestinatario != "0000000")
          validateErrors.Add(ERROR_00426);

      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.CodiceDestinatario == "0000000")
        if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.PECDestinatario == null
          || objFattura.FatturaElettronicaHeader.DatiTrasmissione.PECDestinatario.Length == 0)
          validateErrors.Add(ERROR_00426);
    }

    /// <summary>
    /// FPA12 rejects a 7-character recipient code, and every other format rejects a 6-character
    /// one. Other lengths pass here.
    /// </summary>
    private void Check00427(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione == RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.FormatoTrasmissioneType.FPA12)
      {

        if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.CodiceDestinatario.Length == 7)
          validateErrors.Add(ERROR_00427);

      }
      else
      {
        if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.CodiceDestinatario.Length == 6)
          validateErrors.Add(ERROR_00427);
      }
    }

    /// <summary>
    /// Compares the FormatoTrasmissione element with the root's versione attribute; any mismatch
    /// adds the message.
    /// </summary>
    private void Check00428(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione != objFattura.versione)
        validateErrors.Add(ERROR_00428);
    }

    /// <summary>
    /// Checks each summary block: a zero rate needs Natura, and a non-zero rate must not have it.
    /// TD16 documents skip the 00430 half.
    /// </summary>
    private void Check00429_00430(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objDatiRiepilogo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        if (objDatiRiepilogo.AliquotaIVA == Decimal.Zero)
        {
          if (objDatiRiepilogo.NaturaSpecified == false)
            validateErrors.Add(ERROR_00429);
        }
        else
        {
          if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento != InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD16)
          {
            if (objDatiRiepilogo.NaturaSpecified == true)
              validateErrors.Add(ERROR_00430);
          }
        }
      }
    }

    /// <summary>
    /// Each discount or increase entry must give Percentuale or Importo. Document-level entries
    /// report 00437 and line-level entries 00438, one message per empty entry; lines without
    /// entries are skipped.
    /// </summary>
    private void Check00437_00438(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.ScontoMaggiorazione != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.ScontoMaggiorazioneType objScontoMgg in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.ScontoMaggiorazione)
        {
          if (objScontoMgg.PercentualeSpecified == false && objScontoMgg.ImportoSpecified == false)
            validateErrors.Add(ERROR_00437);
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (objDettaglioLinee.ScontoMaggiorazione == null)
          continue;

        foreach (InvoicingBaseTypes.FatturaPANoAllegati.ScontoMaggiorazioneType objScontoMgg in objDettaglioLinee.ScontoMaggiorazione)
        {
          if (objScontoMgg.PercentualeSpecified == false && objScontoMgg.ImportoSpecified == false)
            validateErrors.Add(ERROR_00438);
        }
      }
    }

    /// <summary>
    /// Collects the distinct VAT rates of summaries, contribution blocks and detail lines. Every
    /// contribution and line rate must have a summary, and every summary rate must come from a line
    /// or a contribution. At most one message is added per body.
    /// </summary>
    private void Check00443(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      Hashtable RiepiloPrin = new Hashtable();
      Hashtable RiepiloCass = new Hashtable();
      Hashtable RiepiloDett = new Hashtable();

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objRiepilo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        if (!RiepiloPrin.ContainsKey(objRiepilo.AliquotaIVA))
          RiepiloPrin.Add(objRiepilo.AliquotaIVA, objRiepilo.AliquotaIVA);
      }

      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objRiepilo in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
        {
          if (!RiepiloCass.ContainsKey(objRiepilo.AliquotaIVA))
            RiepiloCass.Add(objRiepilo.AliquotaIVA, objRiepilo.AliquotaIVA);
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objRiepilo in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (!RiepiloDett.ContainsKey(objRiepilo.AliquotaIVA))
          RiepiloDett.Add(objRiepilo.AliquotaIVA, objRiepilo.AliquotaIVA);
      }

      bool bResult = false;

      // Example: lines at 22 and 10 with summaries at 22 and 4 fail, since 10 has no summary. Any
      // one mismatch sets bResult, and the later loops cannot clear it.
      foreach (object objIter in RiepiloCass.Keys)
      {
        if (!RiepiloPrin.ContainsKey(objIter))
        {
          bResult = true;
          break;
        }
      }

      foreach (object objIter in RiepiloDett.Keys)
      {
        if (!RiepiloPrin.ContainsKey(objIter))
        {
          bResult = true;
          break;
        }
      }

      foreach (object objIter in RiepiloPrin.Keys)
      {
        if (!(RiepiloDett.ContainsKey(objIter) || RiepiloCass.ContainsKey(objIter)))
        {
          bResult = true;
          break;
        }
      }

      if (bResult)
        validateErrors.Add(ERROR_00443);
    }

    /// <summary>
    /// Same three-way match as Check00443, but over Natura codes. Only entries whose Natura is
    /// specified are collected, so blocks without a nature take no part.
    /// </summary>
    private void Check00444(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      Hashtable RiepiloPrin = new Hashtable();
      Hashtable RiepiloCass = new Hashtable();
      Hashtable RiepiloDett = new Hashtable();

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objRiepilo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        if (objRiepilo.NaturaSpecified && !RiepiloPrin.ContainsKey(objRiepilo.Natura))
          RiepiloPrin.Add(objRiepilo.Natura, objRiepilo.Natura);
      }

      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objRiepilo in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
        {
          if (objRiepilo.NaturaSpecified && !RiepiloCass.ContainsKey(objRiepilo.Natura))
            RiepiloCass.Add(objRiepilo.Natura, objRiepilo.Natura);
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objRiepilo in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (objRiepilo.NaturaSpecified && !RiepiloDett.ContainsKey(objRiepilo.Natura))
          RiepiloDett.Add(objRiepilo.Natura, objRiepilo.Natura);
      }

      bool bResult = false;

      foreach (object objIter in RiepiloCass.Keys)
      {
        if (!RiepiloPrin.ContainsKey(objIter))
        {
          bResult = true;
          break;
        }
      }

      foreach (object objIter in RiepiloDett.Keys)
      {
        if (!RiepiloPrin.ContainsKey(objIter))
        {
          bResult = true;
          break;
        }
      }

      foreach (object objIter in RiepiloPrin.Keys)
      {
        if (!(RiepiloDett.ContainsKey(objIter) || RiepiloCass.ContainsKey(objIter)))
        {
          bResult = true;
          break;
        }
      }

      if (bResult)
        validateErrors.Add(ERROR_00444);
    }

    /// <summary>
    /// From YEAR_2021 on, the generic codes N2, N3 and N6 are refused in contribution blocks, lines
    /// and summaries. Subcodes such as N6_1 are different enum values and do not match. At most one
    /// message is added per body.
    /// </summary>
    private void Check00445(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.Year < YEAR_2021)
        return;

      bool bResult = false;

      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiCassaPrevidenzialeType objRiepilo in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiCassaPrevidenziale)
        {
          if (objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N2
            || objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N3
            || objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6)
          {
            bResult = true;
            break;
          }
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objRiepilo in objFatturaBody.DatiBeniServizi.DettaglioLinee)
      {
        if (objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N2
            || objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N3
            || objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6)
        {
          bResult = true;
          break;
        }
      }

      foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRiepilogoType objRiepilo in objFatturaBody.DatiBeniServizi.DatiRiepilogo)
      {
        if (objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N2
            || objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N3
            || objRiepilo.Natura == InvoicingBaseTypes.FatturaPANoAllegati.NaturaType.N6)
        {
          bResult = true;
          break;
        }
      }

      if (bResult)
        validateErrors.Add(ERROR_00445);
    }

    /// <summary>
    /// From YEAR_2021 on, any withholding block with CausalePagamento Z adds one message per body.
    /// </summary>
    private void CheckVALUE_CAUSALEPAGAMENTO(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.Year < YEAR_2021)
        return;

      bool bResult = false;

      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiRitenuta != null)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DatiRitenutaType objRiepilo in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.DatiRitenuta)
        {
          if (objRiepilo.CausalePagamento == InvoicingBaseTypes.FatturaPANoAllegati.CausalePagamentoType.Z)
          {
            bResult = true;
            break;
          }
        }
      }


      if (bResult)
        validateErrors.Add(ERROR_VALUE_CAUSALEPAGAMENTO);
    }

    /// <summary>
    /// Compares the enum's name, so only RegimeFiscale RF03 matches. It is called for FPA12 only.
    /// </summary>
    private void Check00459(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.RegimeFiscale.ToString() == "RF03")
        validateErrors.Add(ERROR_00459);
    }

    /// <summary>
    /// For TD16 to TD20, seller and buyer must differ. When both have a VAT id, country and code
    /// are compared; otherwise the fiscal codes are compared if both exist. For example, IT/123 on
    /// both sides fails.
    /// </summary>
    private void Check00471(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura,
      InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody,
      List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD16
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD17
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD18
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD19
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD20)
      {
        if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA != null
          && objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA != null)
        {
          if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdPaese == objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA.IdPaese
            && objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdCodice == objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA.IdCodice)
            validateErrors.Add(ERROR_00471);
        }
        else
        {
          if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.CodiceFiscale != null
            && objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.CodiceFiscale != null)
          {
            if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.CodiceFiscale == objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.CodiceFiscale)
              validateErrors.Add(ERROR_00471);
          }
        }
      }
    }

    /// <summary>
    /// TD21 is the reverse: seller and buyer must be the same, compared in the same way. If either
    /// side lacks a VAT id and either side lacks a fiscal code, nothing is compared and no message
    /// is added.
    /// </summary>
    private void Check00472(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura,
      InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD21)
      {
        if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA != null
          && objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA != null)
        {
          if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdPaese != objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA.IdPaese
            || objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdCodice != objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA.IdCodice)
            validateErrors.Add(ERROR_00472);
        }
        else
        {
          if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.CodiceFiscale != null
            && objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.CodiceFiscale != null)
          {
            if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.CodiceFiscale != objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.CodiceFiscale)
              validateErrors.Add(ERROR_00472);
          }
        }
      }
    }

    /// <summary>
    /// For TD17 to TD19 the seller's VAT country must not be IT. A seller with no VAT id passes.
    /// </summary>
    private void Check00473(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura,
      InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD17
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD18
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD19)
      {
        if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA != null
            && objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdPaese == "IT")
          validateErrors.Add(ERROR_00473);
      }
    }

    /// <summary>
    /// A TD21 document with any zero-rate line gets a single message, however many such lines it
    /// has.
    /// </summary>
    private void Check00474(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD21)
      {
        foreach (InvoicingBaseTypes.FatturaPANoAllegati.DettaglioLineeType objDettaglioLinee in objFatturaBody.DatiBeniServizi.DettaglioLinee)
        {
          if (objDettaglioLinee.AliquotaIVA == 0.00M)
          {
            validateErrors.Add(ERROR_00474);
            break;
          }
        }
      }
    }

    /// <summary>
    /// For the listed document types the buyer must carry a VAT id; a fiscal code alone is not
    /// enough.
    /// </summary>
    private void Check00475(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura,
      InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD16
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD17
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD18
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD19
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD20
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD22
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD23
        || objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType.TD28)
      {
        if (objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA == null)
          validateErrors.Add(ERROR_00475);
      }
    }

    /// <summary>
    /// Fails only when seller and buyer both have a VAT id and neither country is IT. A side
    /// without a VAT id makes the check pass.
    /// </summary>
    private void Check00476(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA != null
          && objFattura.FatturaElettronicaHeader.CedentePrestatore.DatiAnagrafici.IdFiscaleIVA.IdPaese != "IT"
          && (objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA != null
          && objFattura.FatturaElettronicaHeader.CessionarioCommittente.DatiAnagrafici.IdFiscaleIVA.IdPaese != "IT"))
        validateErrors.Add(ERROR_00476);
    }

    /// <summary>
    /// An FPA12 file may hold only one body. Two or more bodies add one message, which lands in the
    /// first body's group.
    /// </summary>
    private void CheckMultiPA(InvoicingBaseTypes.FatturaPANoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaBody.Length > 1)
        validateErrors.Add(ERROR_MultiPA);
    }

    /// <summary>
    /// Only Italian VAT numbers are checked; a null id or another country returns quietly. An IT
    /// code must be 11 characters long and pass CodiceFiscale.PartitaIvaPari, and a failing code is
    /// appended to the message after a space.
    /// </summary>
    private void CheckIdFiscaleIVA(InvoicingBaseTypes.FatturaPANoAllegati.IdFiscaleType objIdFiscaleIVA, string errorCode, List<string> validateErrors)
    {
      if (objIdFiscaleIVA == null)
        return;

      if (objIdFiscaleIVA.IdPaese != "IT")
        return;

      if (!(CodiceFiscale.PartitaIvaPari(objIdFiscaleIVA.IdCodice)) | objIdFiscaleIVA.IdCodice.Length != 11)
        validateErrors.Add(errorCode + " " + objIdFiscaleIVA.IdCodice);
    }

    /// <summary>
    /// Null or empty codes are skipped. Any other code goes to
    /// CodiceFiscale.CodiceFiscalePartitaIvaPari, and when that returns false the code is appended
    /// to the message after a space.
    /// </summary>
    private void CheckCodiceFiscale(string codiceFiscale, string errorCode, List<string> validateErrors)
    {
      if (String.IsNullOrEmpty(codiceFiscale))
        return;

      if (!(CodiceFiscale.CodiceFiscalePartitaIvaPari(codiceFiscale)))
        validateErrors.Add(errorCode + " " + codiceFiscale);
    }

    /// <summary>
    /// Uses both rate and tax: rate 0 with tax 0 needs Natura (00400s), and a rate above 0 with
    /// Natura gives 00401s. Rate 0 with a non-zero tax falls into the second branch and passes,
    /// because its rate is not above 0.
    /// </summary>
    private void Check00400_00401(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      foreach (InvoicingBaseTypes.FatturaSemplificataNoAllegati.DatiBeniServiziType objLinee in objFatturaBody.DatiBeniServizi)
      {
        if (objLinee.DatiIVA.Aliquota == Decimal.Zero && objLinee.DatiIVA.Imposta == Decimal.Zero)
        {
          if (objLinee.NaturaSpecified == false)
            validateErrors.Add(ERROR_00400s);
        }
        else
        {
          if (objLinee.DatiIVA.Aliquota > Decimal.Zero && objLinee.NaturaSpecified == true)
            validateErrors.Add(ERROR_00401s);
        }
      }
    }

    /// <summary>
    /// Same calendar-day comparison as the FatturaPA overload.
    /// </summary>
    private void Check00403(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.Date > FunzioniCalcoli.GetCurrentDate().Date)
        validateErrors.Add(ERROR_00403);
    }

    /// <summary>
    /// Same rule as the FatturaPA Check00417, reading the buyer ids from IdentificativiFiscali.
    /// </summary>
    private void Check00417(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.CessionarioCommittente.IdentificativiFiscali.IdFiscaleIVA == null
        && String.IsNullOrEmpty(objFattura.FatturaElettronicaHeader.CessionarioCommittente.IdentificativiFiscali.CodiceFiscale))
        validateErrors.Add(ERROR_00417s);
    }

    /// <summary>
    /// A simplified credit note has a single corrected-invoice block, so at most one message is
    /// added. For example, a note dated day 10 with DataFR on day 12 fails.
    /// </summary>
    private void Check00418(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.TipoDocumento == InvoicingBaseTypes.FatturaSemplificataNoAllegati.TipoDocumentoType.TD04
        && objFatturaBody.DatiGenerali.DatiFatturaRettificata != null)
      {
        if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data < objFatturaBody.DatiGenerali.DatiFatturaRettificata.DataFR)
          validateErrors.Add(ERROR_00418s);
      }
    }

    /// <summary>
    /// Same percentage rule as the FatturaPA overload, applied to each line's DatiIVA.Aliquota.
    /// </summary>
    private void Check00424(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      foreach (InvoicingBaseTypes.FatturaSemplificataNoAllegati.DatiBeniServiziType objLinee in objFatturaBody.DatiBeniServizi)
      {
        if (objLinee.DatiIVA.Aliquota != 0.00M && objLinee.DatiIVA.Aliquota < 1.00M)
          validateErrors.Add(ERROR_00424s);
      }
    }

    /// <summary>
    /// Same at-least-one-digit rule as the FatturaPA overload.
    /// </summary>
    private void Check00425(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      bool Ok = false;

      foreach (char c in objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Numero.ToCharArray())
      {
        if (Char.IsDigit(c))
        {
          Ok = true;
          break;
        }
      }

      if (!Ok)
        validateErrors.Add(ERROR_00425);
    }

    /// <summary>
    /// Same version comparison as the FatturaPA overload.
    /// </summary>
    private void Check00428(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione != objFattura.versione)
        validateErrors.Add(ERROR_00428);
    }

    /// <summary>
    /// From YEAR_2021 on, only N2 and N3 are refused here; N6 is not tested for simplified
    /// invoices, as the wording of ERROR_00445s states.
    /// </summary>
    private void Check00445(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiGeneraliDocumento.Data.Year < YEAR_2021)
        return;


      bool bResult = false;

      foreach (InvoicingBaseTypes.FatturaSemplificataNoAllegati.DatiBeniServiziType objRiepilo in objFatturaBody.DatiBeniServizi)
      {
        if (objRiepilo.Natura == InvoicingBaseTypes.FatturaSemplificataNoAllegati.NaturaType.N2
          || objRiepilo.Natura == InvoicingBaseTypes.FatturaSemplificataNoAllegati.NaturaType.N3)
        {
          bResult = true;
          break;
        }
      }

      if (bResult)
        validateErrors.Add(ERROR_00445s);
    }

    /// <summary>
    /// Skipped for documents that correct another invoice. Otherwise the line amounts are summed
    /// and a total over 400 fails: 250 plus 160 gives 410 and fails, while exactly 400 passes.
    /// </summary>
    private void Check00460(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaBodyType objFatturaBody, List<string> validateErrors)
    {
      if (objFatturaBody.DatiGenerali.DatiFatturaRettificata != null)
        return;

      decimal Tot = 0;

      foreach (InvoicingBaseTypes.FatturaSemplificataNoAllegati.DatiBeniServiziType objLinee in objFatturaBody.DatiBeniServizi)
      {
        Tot += objLinee.Importo;
      }

      if (Tot > 400)
        validateErrors.Add(ERROR_00460);
    }

    /// <summary>
    /// Same rule as the FatturaPA overload, with the buyer VAT id read from IdentificativiFiscali.
    /// </summary>
    private void Check00476(InvoicingBaseTypes.FatturaSemplificataNoAllegati.FatturaElettronicaType objFattura, List<string> validateErrors)
    {
      if (objFattura.FatturaElettronicaHeader.CedentePrestatore.IdFiscaleIVA != null
          && objFattura.FatturaElettronicaHeader.CedentePrestatore.IdFiscaleIVA.IdPaese != "IT"
          && (objFattura.FatturaElettronicaHeader.CessionarioCommittente.IdentificativiFiscali.IdFiscaleIVA != null
          && objFattura.FatturaElettronicaHeader.CessionarioCommittente.IdentificativiFiscali.IdFiscaleIVA.IdPaese != "IT"))
        validateErrors.Add(ERROR_00476s);
    }

    /// <summary>
    /// Same rule as the FatturaPA overload, for the simplified model's id type.
    /// </summary>
    private void CheckIdFiscaleIVA(InvoicingBaseTypes.FatturaSemplificataNoAllegati.IdFiscaleType objIdFiscaleIVA, string errorCode, List<string> validateErrors)
    {
      if (objIdFiscaleIVA == null)
        return;

      if (objIdFiscaleIVA.IdPaese != "IT")
        return;

      if (!(CodiceFiscale.PartitaIvaPari(objIdFiscaleIVA.IdCodice)) | objIdFiscaleIVA.IdCodice.Length != 11)
        validateErrors.Add(errorCode + " " + objIdFiscaleIVA.IdCodice);
    }

    /// <summary>
    /// Holds the per-rate totals for Check00422. Each rate's instance starts from whichever source
    /// first names that rate, and the other sources add to it, so fields no source fills stay 0.
    /// </summary>
    private class CalcoloImponibileImporto
    {
      public decimal ImponibileImporto { get; set; }
      public decimal Arrotondamento { get; set; }
      public decimal PrezzoTotale { get; set; }
      public decimal ImportoContributoCassa { get; set; }
    }

    /// <summary>
    /// Holds one record per body for Check00409. GetId alone decides whether two bodies match,
    /// while TipoDocumento, Data and Art73 decide whether a match counts as a duplicate.
    /// </summary>
    private class IdentificativiFattura
    {
      public string IdCedentePrestatore { get; set; }
      public int Anno { get; set; }
      public string Numero { get; set; }
      public RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPANoAllegati.TipoDocumentoType TipoDocumento { get; set; }
      public DateTime Data { get; set; }
      public bool Art73 { get; set; }

      /// <summary>
      /// Plain concatenation with no separators: IT, 123, 2021 and 15 give IT123202115.
      /// </summary>
      public string GetId()
      {
        return IdCedentePrestatore + Anno.ToString() + Numero;
      }
    }
  }
}
