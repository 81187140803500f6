Imports System.IO
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Persistenza

''' <summary>
''' Each test has its own temporary folder, the it-IT culture and a global DbConfig whose message
''' catalog comes from LoadMessaggiDesing. Dispose restores the culture and deletes the folder but
''' leaves DbConfig as it is.
''' </summary>
Public Class ServUtilityTests
  Implements IDisposable

  Private ReadOnly _strDir As String = Path.Combine(Path.GetTempPath(), "fw002_" & Guid.NewGuid.ToString("N"))
  ''' <summary>
  ''' Kept so Dispose can restore the thread's culture.
  ''' </summary>
  Private ReadOnly _objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

  Public Sub New()
    Directory.CreateDirectory(_strDir)
    ' it-IT uses a comma for decimals and a dot for thousands, which the "1.234,50" assertion
    ' depends on.
    Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("it-IT")
    ' Il catalogo dei messaggi serve ai messaggi di errore dei metodi.
    Dim objCfg As New DbConfig
    Dim dsMsg As New dsS520Messaggi
    Dim objLoad As New Bridator.Framework.Base.Serv_Messaggi.LoadMessaggiDesing
    objLoad.ReadMessaggi(dsMsg)
    objCfg.Messaggi = dsMsg
    DbConfig.LoadDbSetting(objCfg)
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Threading.Thread.CurrentThread.CurrentCulture = _objCulture
    Directory.Delete(_strDir, True)
  End Sub

  <Fact>
  Public Sub FileIni_ScriveERilegge()
    Dim strIni As String = Path.Combine(_strDir, "drvArc.ini")
    File.WriteAllText(strIni, "[Drive]" & vbCrLf & "ArchiviUNC=X:" & vbCrLf)
    Assert.Equal("X:", GestFileIni.GetFileINI("Drive", "ArchiviUNC", strIni, 100))
    ' PutFileINI returns True both when it replaces an existing key and when it adds a new
    ' section.
    Assert.True(GestFileIni.PutFileINI("Drive", "ArchiviUNC", strIni, "Y:"))
    Assert.True(GestFileIni.PutFileINI("Altro", "Chiave", strIni, "123"))
    Assert.Equal("Y:", GestFileIni.GetFileINI("Drive", "ArchiviUNC", strIni, 100))
    Assert.Equal("123", GestFileIni.GetFileINI("Altro", "Chiave", strIni, 100))
    ' The last argument limits the length: with 3, "123" comes back as "12", so one place is lost
    ' and the value is cut to the limit minus one.
    Assert.Equal("12", GestFileIni.GetFileINI("Altro", "Chiave", strIni, 3))
    ' A key that is not there gives Nothing, not an empty string.
    Assert.Null(GestFileIni.GetFileINI("Drive", "Manca", strIni, 100))
  End Sub

  <Fact>
  Public Sub FileIni_SezioneConMaiuscoleESpaziERigaConSpazi()
    Dim strIni As String = Path.Combine(_strDir, "spazi.ini")
    ' Section header in uppercase with spaces around it, and a key line padded with spaces.
    File.WriteAllText(strIni, " [DRIVE] " & vbCrLf & "  ArchiviUNC = X:  " & vbCrLf & "Altra=1" & vbCrLf)
    Assert.True(GestFileIni.PutFileINI("Drive", "ArchiviUNC", strIni, "Y:"))
    Assert.True(GestFileIni.PutFileINI("Drive", "Nuova", strIni, "Z:"))
    ' The section is found despite case and spaces, and its header line stays as written. The
    ' existing key is rewritten as "ArchiviUNC=Y:" without padding, the new key goes right after
    ' the header and other lines are untouched.
    Assert.Equal(" [DRIVE] " & vbCrLf & "Nuova=Z:" & vbCrLf & "ArchiviUNC=Y:" & vbCrLf & "Altra=1" & vbCrLf, File.ReadAllText(strIni))
  End Sub

  <Fact>
  Public Sub Zip_ComprimeElencaVerificaEDecomprime()
    Dim strSrc As String = Path.Combine(_strDir, "src")
    Directory.CreateDirectory(Path.Combine(strSrc, "sub"))
    File.WriteAllText(Path.Combine(strSrc, "a.txt"), "alfa")
    File.WriteAllText(Path.Combine(strSrc, "sub", "b.txt"), "beta")
    Dim strZip As String = Path.Combine(_strDir, "out", "arc.zip")
    Dim objZip As New GestZip
    Dim intEventi As Integer
    ' Counts the progress events; the test only checks that at least one fires.
    AddHandler objZip.ProgressStatusZip, Sub() intEventi += 1

    ' The listing then holds the bare names "a.txt" and "b.txt", so the file from the sub folder
    ' is stored without its folder.
    Assert.True(objZip.CreaFileZip(5, Path.Combine(strSrc, "*.txt"), False, True, strZip, True, True))
    Assert.True(intEventi > 0)
    Dim colFiles As ArrayList = objZip.ContenutoZip(strZip, False)
    ' Sorted before comparing, so the test does not depend on the order ContenutoZip returns
    ' entries in.
    Assert.Equal(New String() {"a.txt", "b.txt"}, colFiles.Cast(Of String).OrderBy(Function(s) s).ToArray)
    Assert.False(objZip.ZipCorrotto(strZip))

    Dim colOut As ArrayList = Nothing
    Dim exErr As Exception = Nothing
    Dim strDest As String = Path.Combine(_strDir, "dest")
    ' b.txt lands directly in dest because entries have flat names, and colOut gets one item for
    ' each extracted file (2).
    Assert.Equal(GestZip.enExtractResult.Extracted, objZip.DecomprimiZip(strZip, True, True, strDest, "", colOut, exErr))
    Assert.Equal("beta", File.ReadAllText(Path.Combine(strDest, "b.txt")))
    Assert.Equal(2, colOut.Count)

    File.WriteAllText(Path.Combine(_strDir, "non.zip"), "non e' uno zip")
    ' A text file is reported as corrupt, DecomprimiZip gives NotValidFormat for it and
    ' FileNotPresent for a missing path, and neither case throws.
    Assert.True(objZip.ZipCorrotto(Path.Combine(_strDir, "non.zip")))
    Assert.Equal(GestZip.enExtractResult.NotValidFormat, objZip.DecomprimiZip(Path.Combine(_strDir, "non.zip"), True, True, strDest, "", colOut, exErr))
    Assert.Equal(GestZip.enExtractResult.FileNotPresent, objZip.DecomprimiZip(Path.Combine(_strDir, "manca.zip"), True, True, strDest, "", colOut, exErr))
  End Sub

  <Fact>
  Public Sub Zip_ConPasswordRichiedeLaPassword()
    File.WriteAllText(Path.Combine(_strDir, "segreto.txt"), "riservato")
    Dim strZip As String = Path.Combine(_strDir, "pwd.zip")
    Dim objZip As New GestZip
    Assert.True(objZip.CreaFileZip(New String() {Path.Combine(_strDir, "segreto.txt")}, False, False, strZip, True, True, "pw1"))
    Dim colOut As ArrayList = Nothing
    Dim exErr As Exception = Nothing
    Dim strDest As String = Path.Combine(_strDir, "d2")
    ' A wrong password gives Corrupted and leaves no extracted file on disk.
    Assert.Equal(GestZip.enExtractResult.Corrupted, objZip.DecomprimiZip(strZip, True, True, strDest, "", colOut, exErr, "sbagliata"))
    Assert.False(File.Exists(Path.Combine(strDest, "segreto.txt")))
    Assert.Equal(GestZip.enExtractResult.Extracted, objZip.DecomprimiZip(strZip, True, True, strDest, "", colOut, exErr, "pw1"))
    Assert.Equal("riservato", File.ReadAllText(Path.Combine(strDest, "segreto.txt")))
  End Sub

  <Fact>
  Public Sub Zip_RiparaLArchivioSenzaDirectoryCentrale()
    File.WriteAllText(Path.Combine(_strDir, "dati.txt"), New String("x"c, 5000))
    Dim strZip As String = Path.Combine(_strDir, "rotto.zip")
    Dim objZip As New GestZip
    Assert.True(objZip.CreaFileZip(New String() {Path.Combine(_strDir, "dati.txt")}, False, False, strZip, True, True))
    ' Tronca la directory centrale in fondo all'archivio.
    Dim abyt() As Byte = File.ReadAllBytes(strZip)
    ' Removing the last 30 bytes cuts into the end of the archive; RiparaZip then rebuilds a
    ' readable copy in a new file.
    File.WriteAllBytes(strZip, abyt.Take(abyt.Length - 30).ToArray)
    Dim strRiparato As String = Path.Combine(_strDir, "riparato.zip")
    Assert.True(objZip.RiparaZip(strZip, strRiparato))
    Assert.False(objZip.ZipCorrotto(strRiparato))
    Assert.Equal(New String() {"dati.txt"}, objZip.ContenutoZip(strRiparato, False).Cast(Of String).ToArray)
    ' Un byte alterato nei dati compressi fa fallire la verifica.
    abyt = File.ReadAllBytes(strRiparato)
    ' Offset of the first entry's data: 30 fixed bytes of the ZIP local header, plus the name
    ' length (offset 26) and extra-field length (offset 28). For "dati.txt" (8) with no extra
    ' field that gives 38, and +2 moves two bytes into the data.
    Dim intDati As Integer = 30 + BitConverter.ToInt16(abyt, 26) + BitConverter.ToInt16(abyt, 28) + 2
    ' XOR with &HFF flips every bit of that byte.
    abyt(intDati) = CByte(abyt(intDati) Xor &HFF)
    File.WriteAllBytes(strRiparato, abyt)
    Assert.True(objZip.ZipCorrotto(strRiparato))
  End Sub

  <Fact>
  Public Sub DataSet_ModificheMergeEProssimoNumero()
    Dim ds As New dsS520Messaggi
    ds.S520Messaggi.Rows.Add("A", 0, 16, 0, "uno")
    ds.S520Messaggi.Rows.Add("B", 0, 16, 0, "due")
    ds.AcceptChanges()
    ' When all changes are accepted, RitornaModifiche returns Nothing rather than an empty
    ' dataset.
    Assert.Null(GestioneDataSet.RitornaModifiche(ds))
    ds.S520Messaggi.FindByKey("B").S520_Text = "DUE"
    ' Only the edited row B is returned.
    Dim dsMod As DataSetBase = GestioneDataSet.RitornaModifiche(ds)
    Assert.Equal(1, dsMod.Tables("S520Messaggi").Rows.Count)
    Assert.Equal("DUE", dsMod.Tables("S520Messaggi").Rows(0)("S520_Text"))

    ' The next number is the column maximum plus one: icons 16 and 16 give 17.
    Assert.Equal(17, GestioneDataSet.ProssimoNumero(ds.S520Messaggi, "S520_Icon"))
    Dim dsAltro As New dsS520Messaggi
    dsAltro.S520Messaggi.Rows.Add("C", 0, 64, 0, "tre")
    ' Merge adds row C to A and B, giving 3 rows.
    GestioneDataSet.EseguiMerge(ds, dsAltro)
    Assert.Equal(3, ds.S520Messaggi.Rows.Count)
    GestioneDataSet.CancellaRighe(ds, "S520Messaggi")
    ' Select() with no arguments skips deleted rows, so 0 shows that every row was removed or
    ' marked deleted.
    Assert.Equal(0, ds.S520Messaggi.Select().Length)
    ' An unknown table name raises ServiziException.
    Assert.Throws(Of Bridator.Framework.Base.Serv_Eccezioni.ServiziException)(Sub() GestioneDataSet.CancellaRighe(ds, "NonEsiste"))
  End Sub

  <Fact>
  Public Sub DataTable_SelectOrdinataPerStatoEPosizioneRiga()
    Dim ds As New dsS520Messaggi
    ds.S520Messaggi.Rows.Add("A", 0, 16, 0, "uno")
    ds.S520Messaggi.Rows.Add("B", 0, 64, 0, "due")
    ds.AcceptChanges()
    ' Sorting by "S520_Icon DESC" puts B (64) before A (16).
    Assert.Equal("B", GestioneDataTable.EseguiSelect(ds.S520Messaggi, "", "S520_Icon DESC")(0)("PK_ID"))
    ds.S520Messaggi.FindByKey("A").Delete()
    ' With the Deleted row state only A comes back, and it is still in Deleted state.
    Dim adrCancellate() As DataRow = GestioneDataTable.EseguiSelect(ds.S520Messaggi, "", "", DataViewRowState.Deleted)
    Assert.Equal(DataRowState.Deleted, Assert.Single(adrCancellate).RowState)
    ' A row made with NewRow but never added is not found, giving -1.
    Assert.Equal(-1, GestioneDataTable.RetPositionRow(ds.S520Messaggi, ds.S520Messaggi.NewRow()))
  End Sub

  <Fact>
  Public Sub ConvertDs_HashtableAndataERitorno()
    Dim ds As New dsS520Messaggi
    ' SuffissoNomeDatabase has to survive the trip through the Hashtable together with the rows.
    ds.SuffissoNomeDatabase = "B"
    ds.S520Messaggi.Rows.Add("X", 4, 32, 256, "Confermi?")
    Dim objConv As New GestioneConvertDs
    Dim ht As Hashtable = objConv.DsToHashtable(ds)
    ' The empty typed dataset passed in is filled and returned as DataSetBase.
    Dim dsCopia As DataSetBase = objConv.HashtableToDs(ht, New dsS520Messaggi)
    Assert.Equal("B", dsCopia.SuffissoNomeDatabase)
    Assert.Equal("Confermi?", CType(dsCopia, dsS520Messaggi).S520Messaggi.FindByKey("X").S520_Text)
  End Sub

  <Fact>
  Public Sub Festivita_PasquaEFesteNazionali()
    Assert.Equal(New Date(2024, 3, 31), Festivita.Pasqua(2024))
    Assert.Equal(New Date(2025, 4, 21), Festivita.Pasquetta(2025))
    Assert.True(Festivita.GiornoFestaNazionale(New Date(2025, 6, 2)))
    Assert.False(Festivita.GiornoFestaNazionale(New Date(2025, 6, 3)))
    Assert.Equal(12, Festivita.GiorniDiFesta(2025).Count)
  End Sub

  <Fact>
  Public Sub Anno_BisestiliMesiETrimestri()
    Assert.True(Anno.IsBisestile(2000))
    ' A century year is a leap year only if it divides by 400: 2000 is one, 1900 is not.
    Assert.False(Anno.IsBisestile(1900))
    Assert.Equal(366, Anno.NumGiorni(2024))
    Assert.Equal(New Date(2024, 2, 29), Anno.DataFineMese(New Date(2024, 2, 10)))
    ' A date in May falls in the April–June quarter, so the quarter starts on the first of April
    ' and ends on the last day of June.
    Assert.Equal(New Date(2024, 4, 1), Anno.DataInizioTrimestre(New Date(2024, 5, 20)))
    Assert.Equal(New Date(2024, 6, 30), Anno.DataFineTrimestre(New Date(2024, 5, 20)))
  End Sub

  <Fact>
  Public Sub FilesAscii_VerificaLunghezzaRecord()
    Dim strFile As String = Path.Combine(_strDir, "rec.txt")
    File.WriteAllText(strFile, "ABCDE" & vbCrLf & "FGHIJ" & vbCrLf)
    Assert.Equal(FilesAscii.TipoErrFileAscii.Corretto, FilesAscii.VerificaFileAscii(strFile, 5))
    ' Records of 5 characters checked against length 4 give LunghezzaErrata; CRLF is not counted
    ' in the length.
    Assert.Equal(FilesAscii.TipoErrFileAscii.LunghezzaErrata, FilesAscii.VerificaFileAscii(strFile, 4))
    File.WriteAllText(strFile, "")
    Assert.Equal(FilesAscii.TipoErrFileAscii.FileVuoto, FilesAscii.VerificaFileAscii(strFile, 5))
    ' A missing file gives NonEsiste.
    Assert.Equal(FilesAscii.TipoErrFileAscii.NonEsiste, FilesAscii.VerificaFileAscii(strFile & ".no", 5))
  End Sub

  <Fact>
  Public Sub Calcoli_ArrotondamentiFormatoEVersioni()
    ' RndEuro rounds the 5 up (2.345 → 2.35), RndEuroInf rounds down (2.349 → 2.34) and RndEuroSup
    ' rounds up (2.341 → 2.35).
    Assert.Equal(2.35D, FunzioniCalcoli.RndEuro(2.345D, 2))
    Assert.Equal(2.34D, FunzioniCalcoli.RndEuroInf(2.349D, 2))
    Assert.Equal(2.35D, FunzioniCalcoli.RndEuroSup(2.341D, 2))
    Assert.Equal("1.234,50", Formattamento.Importo(1234.5D, 2))
    ' Parts are compared as numbers (10 > 3, not as text). The result is 1 when the second version
    ' is higher, -1 when the first is higher, 0 when they are equal and -2 when the part counts
    ' differ.
    Assert.Equal(1, GestioneVersioni.CompareVersion("1.2.3.4", "1.2.10.0"))
    Assert.Equal(-1, GestioneVersioni.CompareVersion("2.0.0.0", "1.9.9.9"))
    Assert.Equal(0, GestioneVersioni.CompareVersion("1.0", "1.0"))
    Assert.Equal(-2, GestioneVersioni.CompareVersion("1.2", "1.2.3"))
  End Sub

End Class
