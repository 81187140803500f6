Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Ogni gruppo di /Metodi passa per lo smistamento di mdlMain del programma compilato, con i file
''' JSON in una cartella temporanea e il sostituto dei servizi avviato dalla fixture.
''' </summary>
Public Class ServiziB2BTests
  Implements IClassFixture(Of ServiziFixture)

  ''' <summary>
  ''' Credentials passed as the extra /user and /password arguments to calls that need a login.
  ''' </summary>
  Private Const UTENTE As String = "utente1"
  Private Const PASSWORD As String = "segreta"
  ''' <summary>
  ''' The fixture is shared by the whole class. One services process and one work folder, with the
  ''' same in.json and out.json files, serve every test here.
  ''' </summary>
  Private ReadOnly _f As ServiziFixture

  Public Sub New(f As ServiziFixture)
    _f = f
  End Sub

  ''' <summary>
  ''' Reads the message of a failed response, so the response must carry an Error object.
  ''' </summary>
  Private Shared Function Errore(r As JObject) As String
    Return CStr(r("Error")("error_description"))
  End Function

  ''' <summary>
  ''' Builds the {ArchiveId, FileName} identifier used by the document calls. Later steps add
  ''' properties by replacing its closing brace.
  ''' </summary>
  Private Function Identificativo(strArchivio As String, strFile As String) As String
    Return New JObject(New JProperty("ArchiveId", strArchivio), New JProperty("FileName", strFile)).ToString()
  End Function

  <Fact>
  Public Sub Version_ValidateFile_SenzaCredenziali()
    ' Version and ValidateFile run without user or password arguments.
    Dim r As JObject = _f.Esegui("Version", "{}")
    Assert.True(CBool(r("success")))
    Assert.False(String.IsNullOrEmpty(CStr(r("Data")("Version"))))

    r = _f.Esegui("ValidateFile", New JObject(New JProperty("FullFileName", _f.Fattura)).ToString())
    Assert.True(CBool(r("success")))
    Assert.True(CBool(r("Data")("Result")), r.ToString())

    ' The copy with a letter in the postal code is still a successful call. The rejection shows
    ' only as Result false with a non-empty Errors list.
    Dim strErrata As String = Path.Combine(_f.Lavoro, "IT01234567897_00003.xml")
    File.WriteAllText(strErrata, File.ReadAllText(_f.Fattura).Replace("<CAP>00100</CAP>", "<CAP>0010A</CAP>"))
    r = _f.Esegui("ValidateFile", New JObject(New JProperty("FullFileName", strErrata)).ToString())
    Assert.True(CBool(r("success")))
    Assert.False(CBool(r("Data")("Result")))
    Assert.NotEmpty(r("Data")("Errors"))
  End Sub

  <Fact>
  Public Sub ArgomentiMancanti_MetodoSconosciuto()
    ' Senza /FileOut la risposta non ha dove essere scritta.
    Dim strOut As String = Path.Combine(_f.Lavoro, "out.json")
    ' Removing a stale out.json ensures the existence check reflects only this run.
    If File.Exists(strOut) Then File.Delete(strOut)
    _f.EseguiArgomenti("/Version", "/" & Path.Combine(_f.Lavoro, "in.json"))
    Assert.False(File.Exists(strOut))

    ' The missing username is reported first. With a username, the missing password is reported.
    ' Only with both is the method name checked.
    Dim r As JObject = _f.Esegui("BookFileName", "{}")
    Assert.False(CBool(r("success")))
    Assert.Contains("Parametro strUsername non passato", Errore(r))
    r = _f.Esegui("BookFileName", "{}", UTENTE)
    Assert.Contains("Parametro strPassword non passato", Errore(r))
    r = _f.Esegui("Pippo", "{}", UTENTE, PASSWORD)
    Assert.Contains("Nome del metodo Pippo non valido", Errore(r))
  End Sub

  <Fact>
  Public Sub SenzaFileOut_CodiceDiUscitaDiErrore()
    ' La risposta che non si puo' scrivere e' segnalata al chiamante con il codice di uscita.
    Dim strIn As String = Path.Combine(_f.Lavoro, "in.json")
    ' The input file exists, so the only thing missing is the output path. The exit code is then
    ' non-zero, and zero once /FileOut is given.
    File.WriteAllText(strIn, "{}")
    Assert.NotEqual(0, _f.EseguiArgomenti("/Version", "/" & strIn))
    Assert.Equal(0, _f.EseguiArgomenti("/Version", "/" & strIn, "/" & Path.Combine(_f.Lavoro, "out.json")))
  End Sub

  <Fact>
  Public Sub Licenze_Rifiutate_InfoUtente_StatiPDS()
    Dim strPiva As String = "{""TaxId"":""01234567897""}"
    ' UserEnabled and AbilitazioneCNDCEC answer success with Data false. UserAccreditation instead
    ' fails with a "non abilitato" error.
    Dim r As JObject = _f.Esegui("UserEnabled", strPiva, UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    Assert.False(CBool(r("Data")))
    r = _f.Esegui("AbilitazioneCNDCEC", "{}", UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    Assert.False(CBool(r("Data")))
    r = _f.Esegui("UserAccreditation", "{""PartitaIva"":""01234567897"",""Denominazione"":""Studio Rossi""}", UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))
    Assert.Contains("non abilitato", Errore(r))

    r = _f.Esegui("GetInfoUtente", strPiva, UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    ' The Data of GetInfoUtente is a JSON string and has to be parsed again.
    Dim objInfo As JObject = JObject.Parse(CStr(r("Data")))
    Assert.Equal("01234567897", CStr(objInfo("PartitaIVA")))
    Assert.Equal(UTENTE, CStr(objInfo("Username")))

    r = _f.Esegui("GetStatiPDS", "{}", UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    ' Both states are 0 here, which is why the later send attempts in this class are refused.
    Assert.Equal(0, CInt(r("Data")("StatoB2B")))
    Assert.Equal(0, CInt(r("Data")("StatoPA")))
  End Sub

  <Fact>
  Public Sub Login_PasswordConCaratteriSpeciali_LoginFallito_StatiConErrore()
    ' La password va nel modulo di login codificata come un form, con & e < come ogni altro carattere.
    Dim r As JObject = _f.Esegui("BookFileName", "{""CountryCode"":""IT"",""TaxId"":""01234567897""}", "utente2", "&segreta<1>")
    ' success true shows the login with this password went through.
    Assert.True(CBool(r("success")), r.ToString())

    ' Chi usa la libreria senza guardare Authorization riceve dagli stati PDS l'errore del login.
    Dim objB2B As Object = Activator.CreateInstance(Assembly.LoadFrom(Path.Combine(_f.CartellaExe, "Bridator.Framework.Base.Serv_B2B.dll")).GetType("Bridator.Framework.Base.Serv_B2B.ServiziB2B"),
                                                    Path.Combine(_f.CartellaExe, ServiziFixture.NOME_EXE & ".config"), UTENTE, "")
    ' A failed login does not throw. GetStatiPDS returns success false with the login message in
    ' Error.error_description.
    Dim objStati As Object = objB2B.GetStatiPDS()
    Assert.False(CBool(objStati.success))
    Assert.Equal("Credenziali non valide", CStr(objStati.Error.error_description))
  End Sub

  <Fact>
  Public Sub BookFileName_Univoco_InvioFermoAlControlloStatiPDS()
    Dim strSoggetto As String = "{""CountryCode"":""IT"",""TaxId"":""01234567897""}"
    ' Two bookings for the same subject give distinct names, both starting with country code, tax
    ' id and underscore.
    Dim r1 As JObject = _f.Esegui("BookFileName", strSoggetto, UTENTE, PASSWORD)
    Dim r2 As JObject = _f.Esegui("BookFileName", strSoggetto, UTENTE, PASSWORD)
    Assert.True(CBool(r1("success")))
    Assert.StartsWith("IT01234567897_", CStr(r1("Data")))
    Assert.NotEqual(CStr(r1("Data")), CStr(r2("Data")))

    ' Uno zip con la fattura: il formato FPR12 richiede StatoB2B = 2, che i servizi non concedono.
    Dim objZip As New MemoryStream()
    ' leaveOpen True keeps objZip usable after the archive is disposed. Disposing the archive
    ' first writes the zip directory, so ToArray returns a complete file.
    Using objArchivio As New ZipArchive(objZip, ZipArchiveMode.Create, True)
      ' The entry is named after the first booking, and the zip after the second.
      Using objVoce As Stream = objArchivio.CreateEntry(CStr(r1("Data")) & ".xml").Open()
        Dim abyt() As Byte = File.ReadAllBytes(_f.Fattura)
        objVoce.Write(abyt, 0, abyt.Length)
      End Using
    End Using
    Dim strFile As String = Convert.ToBase64String(objZip.ToArray())
    ' SendFile and ImportFile are refused with the code in Error.error, not in error_description.
    Dim r As JObject = _f.Esegui("SendFile", "{""SendMode"":0,""filename"":""" & CStr(r2("Data")) & ".zip"",""file"":""" & strFile & """}", UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))
    Assert.Equal("Invio non consentito", CStr(r("Error")("error")))
    r = _f.Esegui("ImportFile", "{""Category"":1,""Filename"":""" & CStr(r2("Data")) & ".zip"",""File"":""" & strFile & """}", UTENTE, PASSWORD)
    Assert.Equal("Invio non consentito", CStr(r("Error")("error")))

    ' For an existing file SD_SendFile is refused in the same way. A missing path gives a
    ' different message instead.
    r = _f.Esegui("SD_SendFile", New JObject(New JProperty("CountryCode", "IT"), New JProperty("TaxId", "01234567897"), New JProperty("Email", "a@b.it"), New JProperty("FullFileName", _f.Fattura)).ToString(), UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))
    Assert.Equal("Invio non consentito", CStr(r("Error")("error")))
    r = _f.Esegui("SD_SendFile", New JObject(New JProperty("FullFileName", Path.Combine(_f.Lavoro, "manca.xml"))).ToString(), UTENTE, PASSWORD)
    Assert.Contains("Il file non esiste", Errore(r))
  End Sub

  <Fact>
  Public Sub DocumentiRicevuti_ListaContenutoStatoRicevuteRegistrazione()
    ' Filtering by this recipient must return exactly one file, which is the sample invoice copied
    ' into the inbox.
    Dim r As JObject = _f.Esegui("ListDocumentsV2_1", "{""Recipient"":{""CountryCode"":""IT"",""TaxId"":""RSRLWX43Y41X667P""}}", UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    Dim objFile As JToken = Assert.Single(r("Data")("file"))
    Dim strArchivio As String = CStr(objFile("ArchiveId"))
    Dim strNome As String = CStr(objFile("FileName"))
    Assert.Equal("IT01234567897_00001.xml", strNome)
    Dim strId As String = Identificativo(strArchivio, strNome)

    r = _f.Esegui("GetDocument", strId, UTENTE, PASSWORD)
    Assert.Contains("<FatturaElettronicaHeader>", CStr(r("Data")))
    ' Adding FileFormat 1 inside the identifier makes GetDocumentV2 fail. GetDocument returns raw
    ' XML, and V3 returns Filename and Content.
    r = _f.Esegui("GetDocumentV2", strId.Replace("}", ",""FileFormat"":1}"), UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))
    r = _f.Esegui("GetDocumentV3", strId, UTENTE, PASSWORD)
    Assert.Equal(strNome, CStr(r("Data")("Filename")))
    Assert.Contains("Laboratorio Analisi Srl", CStr(r("Data")("Content")))
    r = _f.Esegui("GetXmlFileSendingState", strId, UTENTE, PASSWORD)
    ' The expected state values, 20 for sending and 0 for archive, are those the services report
    ' for this document.
    Assert.Equal(20, CInt(r("Data")("State")))
    r = _f.Esegui("GetXmlFileArchiveState", strId, UTENTE, PASSWORD)
    Assert.Equal(0, CInt(r("Data")("State")))
    r = _f.Esegui("GetReceipt", strId, UTENTE, PASSWORD)
    Assert.Contains("MetadatiInvioFile", CStr(r("Data")))
    r = _f.Esegui("GetReceipts", strId, UTENTE, PASSWORD)
    ' Exactly one receipt is expected, and its name ends with _MT_001.xml.
    Assert.EndsWith("_MT_001.xml", CStr(Assert.Single(r("Data"))("FileName")))

    Dim strSalvato As String = Path.Combine(_f.Lavoro, "salvato.xml")
    ' JValue with Formatting.None yields an escaped JSON string literal. This lets the backslashes
    ' or separators of the temp path sit inside the hand-built JSON.
    r = _f.Esegui("SD_GetDocument", strId.Replace("}", ",""FullFileNameOut"":" & New JValue(strSalvato).ToString(Newtonsoft.Json.Formatting.None) & "}"), UTENTE, PASSWORD)
    Assert.True(CBool(r("Data")))
    Assert.Contains("Laboratorio Analisi Srl", File.ReadAllText(strSalvato))

    ' The '#' placeholder takes the invoice number: 99 must fail and 15 must succeed. Replacing
    ' false with true flips only Remove, the template's single false. V3 drops the document from
    ' the unregistered list, and V4 with Remove true brings it back.
    Dim strMarca As String = "[" & strId.Replace("}", ",""Invoices"":[{""Year"":""2024"",""Number"":""#"",""DocumentType"":""TD01"",""RegisteredType"":1,""Remove"":false}]}") & "]"
    r = _f.Esegui("MarkDocumentAsRegisteredV3", strMarca.Replace("#", "99"), UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))
    r = _f.Esegui("MarkDocumentAsRegisteredV3", strMarca.Replace("#", "15"), UTENTE, PASSWORD)
    Assert.True(CBool(r("Data")))
    r = _f.Esegui("ListDocumentsV3", "{""Registered"":false}", UTENTE, PASSWORD)
    Assert.DoesNotContain(strNome, r("Data")("file").Select(Function(t) CStr(t("FileName"))))
    r = _f.Esegui("MarkDocumentAsRegisteredV4", strMarca.Replace("#", "15").Replace("false", "true"), UTENTE, PASSWORD)
    Assert.True(CBool(r("Data")))
    r = _f.Esegui("ListDocumentsV3", "{""Registered"":false}", UTENTE, PASSWORD)
    Assert.Contains(strNome, r("Data")("file").Select(Function(t) CStr(t("FileName"))))
  End Sub

  <Fact>
  Public Sub GetDocumentV3_NomeAccentatoSuUnSistemaNonUtf8_DocumentoTrovato()
    ' Il corpo JSON va al servizio in UTF-8 anche dove la codifica del sistema non lo e' (qui ASCII).
    Const NOME As String = "Fattura_Società.xml"
    ' A file with an accented name is dropped straight into the inbox so the listing assigns it an
    ' ArchiveId.
    File.WriteAllText(Path.Combine(_f.Dati, "hub", "inbox", NOME), "<a/>")
    Dim r As JObject = _f.Esegui("ListDocumentsV3", "{""Registered"":false}", UTENTE, PASSWORD)
    Dim strArchivio As String = CStr(r("Data")("file").Single(Function(t) CStr(t("FileName")) = NOME)("ArchiveId"))
    Dim strLocale As String = Environment.GetEnvironmentVariable("LC_ALL")
    ' LC_ALL=C is set in this process, and the mono child started by Esegui inherits it through
    ' ProcessStartInfo's copy of the environment. Finally restores the previous value, including
    ' Nothing.
    Environment.SetEnvironmentVariable("LC_ALL", "C")
    Try
      r = _f.Esegui("GetDocumentV3", Identificativo(strArchivio, NOME), UTENTE, PASSWORD)
    Finally
      Environment.SetEnvironmentVariable("LC_ALL", strLocale)
    End Try
    Assert.True(CBool(r("success")), r.ToString())
  End Sub

  <Fact>
  Public Sub ExportBook_ExportDownload_ListErrors()
    ' The booking for the current month returns its id. Download then reports State 3 and a link
    ' ending in id.csv. An unknown id fails, and month 13 is rejected.
    Dim r As JObject = _f.Esegui("ExportBook", "{""Year"":""" & Now.Year & """,""Month"":""" & Now.Month & """}", UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    Dim strPrenotazione As String = CStr(r("Data"))
    r = _f.Esegui("ExportDownload", "{""bookingid"":""" & strPrenotazione & """}", UTENTE, PASSWORD)
    Assert.Equal(3, CInt(r("Data")("State")))
    Assert.EndsWith(strPrenotazione & ".csv", CStr(r("Data")("Link")))
    r = _f.Esegui("ExportDownload", "{""bookingid"":""nessuna""}", UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))
    r = _f.Esegui("ExportBook", "{""Year"":""2026"",""Month"":""13""}", UTENTE, PASSWORD)
    Assert.False(CBool(r("success")))

    r = _f.Esegui("ListErrors", "{}", UTENTE, PASSWORD)
    ' Only the non-XML file placed in the inbox by the fixture is listed as an error.
    Dim objErrore As JToken = Assert.Single(r("Data")("Errors"))
    Assert.Equal("IT01234567897_00009.xml", CStr(objErrore("FileName")))
  End Sub

  <Fact>
  Public Sub DelegaAdE_BulkImport()
    ' Results come back per subject, in order. The overall call succeeds while the "XYZ" subject
    ' fails.
    Dim r As JObject = _f.Esegui("DelegaAdE", "{""CodiceFiscale"":""01234567897"",""Soggetti"":[{""CodiceFiscale"":""RSRLWX43Y41X667P""},{""CodiceFiscale"":""XYZ""}]}", UTENTE, PASSWORD)
    Assert.True(CBool(r("success")))
    Assert.Equal({True, False}, r("Data").Select(Function(t) CBool(t("Success"))).ToArray())

    Dim strCsv As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Codice;Nome" & vbCrLf & "1;Rossi" & vbCrLf & "2;Bianchi" & vbCrLf))
    ' Two data rows under a header give importedRow 2. BulkImport answers with statusCode and
    ' importedRow instead of success and Data.
    r = _f.Esegui("BulkImport", "{""consultantVat"":""01234567897"",""dataType"":0,""checkVat"":true,""file"":""" & strCsv & """}", UTENTE, PASSWORD)
    Assert.Equal(200, CInt(r("statusCode")))
    Assert.Equal(2, CInt(r("importedRow")))
  End Sub

  <Fact>
  Public Sub GoToUrl_SD_GetCredential()
    ' Il portale si apre con il browser del desktop; qui non ce n'è e CreateProcess lo dice con un
    ' messaggio che riporta l'indirizzo, con le credenziali cifrate.
    Dim strOut As String = Path.Combine(_f.Lavoro, "url_out.json")
    ' Runs in-process and joins every private instance string field of the first visible form. The
    ' message holding the address is found among those fields.
    Dim strMessaggio As String = CStr(_f.EseguiNelProcesso(Function(x) String.Join(" ", x.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(c) c.FieldType Is GetType(String)).Select(Function(c) CStr(c.GetValue(x)))),
                                                          "/GoToUrl", "/" & Path.Combine(_f.Lavoro, "in.json"), "/" & strOut, "/" & UTENTE, "/" & PASSWORD))
    ' The port in the address is the fixture's, so the rewritten config reached this call.
    Assert.Contains("http://127.0.0.1:" & _f.Porta & "/b2b/web/#/silent?user=", strMessaggio)
    Assert.Contains("&page=home", strMessaggio)
    Assert.True(CBool(JObject.Parse(File.ReadAllText(strOut))("Data")))
  End Sub

  <Fact>
  Public Sub SD_GetCredential_CredenzialiDallAnagrafica()
    ' Le procedure installate in EVOL-STD sulla radice dell'unità del programma; l'anagrafica registra due soggetti.
    _f.Installa({"IT01234567897", "laboratorio", "pw-lab"}, {"ITRSRLWX43Y41X667P", "rossi", "pw-rossi"})
    ' No user or password arguments are passed; the credentials come only from the installed
    ' configuration. An unknown subject's error quotes the full country-plus-tax-id key.
    Dim r As JObject = _f.Esegui("SD_GetCredential", "{""CountryCode"":""IT"",""TaxId"":""01234567897""}")
    Assert.True(CBool(r("success")), r.ToString())
    Assert.Equal("laboratorio", CStr(r("Data")("Username")))
    Assert.Equal("pw-lab", CStr(r("Data")("Password")))
    r = _f.Esegui("SD_GetCredential", "{""CountryCode"":""IT"",""TaxId"":""RSRLWX43Y41X667P""}")
    Assert.Equal("rossi", CStr(r("Data")("Username")))
    Assert.Equal("pw-rossi", CStr(r("Data")("Password")))
    r = _f.Esegui("SD_GetCredential", "{""CountryCode"":""IT"",""TaxId"":""99999999999""}")
    Assert.False(CBool(r("success")))
    Assert.Contains("IT99999999999", Errore(r))
  End Sub

  <Fact>
  Public Sub ViewFile_MostraLaFatturaComeTesto()
    Dim strIn As String = Path.Combine(_f.Lavoro, "view.json")
    Dim strOut As String = Path.Combine(_f.Lavoro, "view_out.json")
    ' Size and Location are passed as "width, height" and "x, y" strings. The location reaches the
    ' form as Point(10, 10).
    File.WriteAllText(strIn, New JObject(New JProperty("Style", "Ministeriale"), New JProperty("FullFileName", _f.Fattura), New JProperty("Size", "800, 600"), New JProperty("Location", "10, 10")).ToString())
    ' The lambda runs on the form's thread and returns its type name, location and the text of the
    ' single txtHtml control, found recursively.
    Dim aobj() As Object = CType(_f.EseguiNelProcesso(Function(x) New Object() {x.GetType().Name, x.Location, x.Controls.Find("txtHtml", True).Single().Text}, "/ViewFile", "/" & strIn, "/" & strOut), Object())

    Assert.Equal("BNWebBrowser", aobj(0))
    Assert.Equal(New Drawing.Point(10, 10), aobj(1))
    Assert.Contains("Laboratorio Analisi Srl", CStr(aobj(2)))
    Assert.True(CBool(JObject.Parse(File.ReadAllText(strOut))("Data")))
  End Sub

  <Fact>
  Public Sub ViewFile_SemplificataColSecondoStile_MostraLaFattura()
    ' La fattura semplificata ha il solo primo stile: il secondo richiesto mostra quello.
    Dim strIn As String = Path.Combine(_f.Lavoro, "view_sempl.json")
    ' The second sample invoice sits in the same data folder as the first.
    Dim strSemplificata As String = Path.Combine(Path.GetDirectoryName(_f.Fattura), "IT01234567897_00002.xml")
    File.WriteAllText(strIn, New JObject(New JProperty("Style", "Assosoftware"), New JProperty("FullFileName", strSemplificata), New JProperty("Size", "800, 600"), New JProperty("Location", "10, 10")).ToString())
    Dim strTesto As String = CStr(_f.EseguiNelProcesso(Function(x) x.Controls.Find("txtHtml", True).Single().Text, "/ViewFile", "/" & strIn, "/" & Path.Combine(_f.Lavoro, "view_sempl_out.json")))

    Assert.Contains("Prelievo a domicilio", strTesto)
  End Sub
End Class
