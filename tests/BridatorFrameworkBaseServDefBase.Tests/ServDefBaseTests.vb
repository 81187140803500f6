Imports System.IO
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Persistenza

''' <summary>
''' Each test gets a new temporary folder and makes it the current directory, so the relative paths
''' written by _Installazione end up inside it. Dispose puts the previous current directory back,
''' deletes the folder and loads an empty DbConfig, so the global setting does not carry over into
''' the next test.
''' </summary>
Public Class ServDefBaseTests
  Implements IDisposable

  ''' <summary>
  ''' A GUID in "N" format (32 hex digits, no hyphens) gives each instance its own folder, so
  ''' repeated runs never share files.
  ''' </summary>
  Private ReadOnly _strRoot As String = Path.Combine(Path.GetTempPath(), "fw007_" & Guid.NewGuid.ToString("N"))
  ''' <summary>
  ''' Read before the constructor changes the current directory, so Dispose can restore it.
  ''' </summary>
  Private ReadOnly _strCurDir As String = Environment.CurrentDirectory

  ' I percorsi dell'installazione hanno la forma "unita'" + cartella, come "C:Ā2": qui la
  ' cartella relativa "fw4002/" con "unita'" "fw", dentro una cartella temporanea corrente.
  Public Sub New()
    Directory.CreateDirectory(_strRoot)
    ' From here on every relative path in the tests resolves under _strRoot.
    Environment.CurrentDirectory = _strRoot
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Environment.CurrentDirectory = _strCurDir
    Directory.Delete(_strRoot, True)
    ' Clears the shared setting that the tests replace through LoadDbSetting.
    DbConfig.LoadDbSetting(New DbConfig)
  End Sub

  ''' <summary>
  ''' Installazione di prova: drvArc.ini, registro della Gestione Utenti con il menu principale,
  ''' la sua configurazione e ServerConfig.Ini.
  ''' </summary>
  Private Function _Installazione(ByVal strServerConfig As String) As String
    ' Relative folder, resolved against the current directory set in the constructor.
    Dim strInst As String = "fw4002"
    Dim strMenu As String = Path.Combine(strInst, "ITALMENU")
    Directory.CreateDirectory(Path.Combine(strInst, "UTENTI"))
    Directory.CreateDirectory(strMenu)
    ' The ArchiviUNC value "fw" is the leading part of "fw4002", matching the drive-plus-folder
    ' form described above the constructor.
    File.WriteAllText(Path.Combine(strInst, "drvArc.ini"), "[Drive]" & vbCrLf & "ArchiviUNC=fw" & vbCrLf)
    ' The user registry is a DataSet written out as XML, even though the file gets the .mdb
    ' extension.
    Dim ds As DataSet = GestioneUtenti.Interface.NuovoRegistro()
    Dim dr As DataRow = ds.Tables("Programmi").NewRow
    ' Row 1 is the program the tests ask for by key "ITALMENU"; CompletePath points to the
    ' ITALMENU folder, with a trailing slash, where its .exe.config is written.
    dr("ID") = 1 : dr("Key") = "ITALMENU" : dr("Name") = "Menu" : dr("NetProcedure") = True
    dr("CompletePath") = strMenu & "/" : dr("Drive") = "" : dr("ArchiveDrive") = ""
    ds.Tables("Programmi").Rows.Add(dr)
    dr = ds.Tables("Programmi").NewRow
    ' A second program with NetProcedure False, so the registry holds more than the entry being
    ' looked up.
    dr("ID") = 2 : dr("Key") = "VB6PROG" : dr("NetProcedure") = False
    ds.Tables("Programmi").Rows.Add(dr)
    ds.WriteXml(Path.Combine(strInst, "UTENTI", "GestioneUtenti.mdb"))
    ' Internal=True in this config is what the first test reads back as objCfg.Internal.
    File.WriteAllText(Path.Combine(strMenu, "Bridator.ItalMenu.Base.Pres_ItalMenu.exe.config"),
      "<configuration><appSettings><add key=""Internal"" value=""True""/><add key=""PrefNameSpace"" value=""Bridator.ItalMenu""/></appSettings></configuration>")
    File.WriteAllText(Path.Combine(strInst, "ServerConfig.Ini"), strServerConfig)
    ' The PRG subfolder is never created; the tests pass this path as the main-path argument of
    ' CreateDbConfig.
    Return Path.Combine(strInst, "PRG") & "/"
  End Function

  <Fact>
  Public Sub CreateDbConfig_LeggeLaConfigurazioneDellInstallazione()
    ' Instance "0" with a matching [0] section and no DbUnico key, for which the test expects
    ' DbUnico False.
    Dim strMain As String = _Installazione("[Instance]" & vbCrLf & "Name=0" & vbCrLf & "[0]" & vbCrLf &
      "TipoSql=SqlServer" & vbCrLf & "MachineName=127.0.0.1" & vbCrLf & "SqlUser=utente" & vbCrLf & "SqlPwd=abc" & vbCrLf)
    Dim dsMsg As New dsS520Messaggi
    Dim objCfg As DbConfig = DbConfig.CreateDbConfig("ITALMENU", strMain, dsMsg, False)

    Assert.True(objCfg.Internal)
    Assert.False(objCfg.DbUnico)
    Assert.Equal(DbConfig.enSupportedSql.SqlServer, objCfg.TipoSql)
    ' The connection string puts spaces around "=" and ends each part with ";", so the assertions
    ' match exactly those fragments.
    Assert.Contains("Data Source = 127.0.0.1;", objCfg.ConnectionString)
    Assert.Contains("User ID = utente;", objCfg.ConnectionString)
    Assert.Equal("YWJj", objCfg.PSW)
    ' Il catalogo dei messaggi del framework e' stato caricato nel dataset passato.
    Assert.Same(dsMsg, objCfg.Messaggi)
    ' Stores the config globally; the lookup that follows expands the "ds" parameter into the
    ' ParametroNullo catalog text.
    DbConfig.LoadDbSetting(objCfg)
    Assert.Equal("Il parametro ds non e' valorizzato.", objCfg.TextMessaggioById("ParametroNullo", "ds"))
  End Sub

  <Fact>
  Public Sub CreateDbConfig_SenzaServerConfigSegnalaIlFileMancante()
    ' ServerConfig.Ini is written and then deleted, so only its absence is being tested.
    Dim strMain As String = _Installazione("")
    File.Delete(Path.Combine("fw4002", "ServerConfig.Ini"))
    Assert.Throws(Of Bridator.Framework.Base.Serv_Eccezioni.AccessoRisorseException)(
      Sub() DbConfig.CreateDbConfig("ITALMENU", strMain, New dsS520Messaggi, False))
  End Sub

  <Fact>
  Public Sub CreateDbConfig_DbUnicoDecodificaIlCodiceStudio()
    ' With instance SRV, Data Source becomes HOST\SRV (machine name, then instance name).
    ' CodiceStudio is stored encrypted by WordEncryption and must come back as "123", from which
    ' NomeDbUnico "BNSTUDIO-123" is built.
    Dim strMain As String = _Installazione("[Instance]" & vbCrLf & "Name=SRV" & vbCrLf & "[SRV]" & vbCrLf &
      "DbUnico=Y" & vbCrLf & "MachineName=HOST" & vbCrLf & "IntegratedAuth=Y" & vbCrLf &
      "CodiceStudio=" & Encryption.WordEncryption("123", 1) & vbCrLf)
    Dim objCfg As DbConfig = DbConfig.CreateDbConfig("ITALMENU", strMain, New dsS520Messaggi, False)
    Assert.True(objCfg.DbUnico)
    Assert.Equal("123", objCfg.IdStudio)
    Assert.Equal("BNSTUDIO-123", objCfg.NomeDbUnico)
    Assert.Contains("Data Source = HOST\SRV;", objCfg.ConnectionString)
    Assert.Contains("Integrated Security = true;", objCfg.ConnectionString)
  End Sub

  <Fact>
  Public Sub CheckComboValue_SostituisceIValoriNonAmmessi()
    ' Combo metadata built by hand: program "Framework" holds definition SESSO with items M and F,
    ' and the map ITFRAMEWORKSYS → S520Messaggi → S520_Text binds that column to SESSO with
    ' default M.
    Dim objCfg As New DbConfig
    Dim objProg As New ComboProgram
    Dim objDef As New ComboDefinition With {.Name = "SESSO"}
    objDef.Items.Add("M", New ComboItem With {.Value = "M", .Description = "Maschio"})
    objDef.Items.Add("F", New ComboItem With {.Value = "F", .Description = "Femmina"})
    objProg.Definitions.Add("SESSO", objDef)
    objProg.ComboFields.Add("ITFRAMEWORKSYS", New Dictionary(Of String, Dictionary(Of String, ComboField)))
    objProg.ComboFields("ITFRAMEWORKSYS").Add("S520Messaggi", New Dictionary(Of String, ComboField))
    objProg.ComboFields("ITFRAMEWORKSYS")("S520Messaggi").Add("S520_Text", New ComboField With {.Definition = "SESSO", .DefaultValue = "M"})
    objCfg.Combo.Add("Framework", objProg)
    ' Loaded globally before the check, which goes through the table and is never given objCfg.
    DbConfig.LoadDbSetting(objCfg)

    Dim ds As New dsS520Messaggi
    Dim strValue As String = "F"
    ds.S520Messaggi.CheckComboValue("S520_Text", strValue)
    Assert.Equal("F", strValue)
    ' "X" is not among the items of SESSO, so it is replaced by the field's DefaultValue "M"; the
    ' allowed "F" was left as it was.
    strValue = "X"
    ds.S520Messaggi.CheckComboValue("S520_Text", strValue)
    Assert.Equal("M", strValue)
    ' The database name is given in lowercase and still matches the key "ITFRAMEWORKSYS".
    Assert.Equal("Femmina", objCfg.GetComboDescription("itframeworksys", "S520Messaggi", "S520_Text", "F"))
  End Sub

  <Fact>
  Public Sub TextMessaggioById_CercaNeiMessaggiDellIstanzaNonMemorizzata()
    Dim strMain As String = _Installazione("[Instance]" & vbCrLf & "Name=0" & vbCrLf & "[0]" & vbCrLf &
      "TipoSql=SqlServer" & vbCrLf & "MachineName=127.0.0.1" & vbCrLf)
    ' Empties the global config first, so the message text can only come from the new instance's
    ' own catalog.
    DbConfig.LoadDbSetting(New DbConfig)
    Dim objCfg As DbConfig = DbConfig.CreateDbConfig("ITALMENU", strMain, New dsS520Messaggi, False)
    Assert.Equal("Il parametro ds non e' valorizzato.", objCfg.TextMessaggioById("ParametroNullo", "ds"))
  End Sub

  <Fact>
  Public Sub GetComboDescription_UsaIlProgrammaIndicato()
    Dim objCfg As New DbConfig
    ' Both programs share definition, database, table and column and differ only in the
    ' description text, so the result shows which program the lookup used.
    For Each strProg As String In {"ProgA", "ProgB"}
      Dim objProg As New ComboProgram
      Dim objDef As New ComboDefinition With {.Name = "STATO"}
      objDef.Items.Add("A", New ComboItem With {.Value = "A", .Description = "Attivo " & strProg})
      objProg.Definitions.Add("STATO", objDef)
      objProg.ComboFields.Add("DBCOMUNE", New Dictionary(Of String, Dictionary(Of String, ComboField)))
      objProg.ComboFields("DBCOMUNE").Add("Clienti", New Dictionary(Of String, ComboField))
      objProg.ComboFields("DBCOMUNE")("Clienti").Add("Stato", New ComboField With {.Definition = "STATO"})
      objCfg.Combo.Add(strProg, objProg)
    Next
    Assert.Equal("Attivo ProgB", objCfg.GetComboDescription("ProgB", "DBCOMUNE", "Clienti", "Stato", "A"))
  End Sub

End Class
