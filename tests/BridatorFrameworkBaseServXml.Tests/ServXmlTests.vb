Imports System.IO
Imports Bridator.Framework.Base.Serv_Xml
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Persistenza

''' <summary>
''' Each test gets a config file in the temp folder with appSettings and a custom connessioni
''' section, plus a global DbConfig with the design-time message catalog, whose texts the exceptions
''' use.
''' </summary>
Public Class ServXmlTests
  Implements IDisposable

  Private ReadOnly _strFile As String = Path.Combine(Path.GetTempPath(), "fw004_" & Guid.NewGuid.ToString("N") & ".config")

  Public Sub New()
    ' "Vuota" has no value attribute and "Nome d'arte" has an apostrophe; there are two db nodes,
    ' and the second is empty.
    File.WriteAllText(_strFile,
      "<?xml version=""1.0""?><configuration><appSettings><add key=""PrefNameSpace"" value=""Bridator.Prova""/>" &
      "<add key=""RemotingMode"" value=""False""/><add key=""Vuota""/><add key=""Nome d'arte"" value=""Mario""/></appSettings>" &
      "<connessioni><db nome=""ARC""><server>SRV1</server></db><db nome=""SYS""/></connessioni></configuration>")
    Dim objCfg As New DbConfig
    Dim dsMsg As New dsS520Messaggi
    Call New LoadMessaggiDesing().ReadMessaggi(dsMsg)
    objCfg.Messaggi = dsMsg
    DbConfig.LoadDbSetting(objCfg)
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    File.Delete(_strFile)
  End Sub

  <Fact>
  Public Sub AppConfig_LeggeLeChiaviDelDominio()
    ' Links the file to the current AppDomain; after that, LeggiAppConfig reads from it without
    ' being given a path.
    BridatorXmlAppConfig.SetDominioConfig(AppDomain.CurrentDomain, _strFile)
    Assert.Equal(_strFile, BridatorXmlAppConfig.GetDominioConfig(AppDomain.CurrentDomain))
    Assert.Equal("Bridator.Prova", BridatorXmlAppConfig.LeggiAppConfig("PrefNameSpace"))
    Assert.Equal("False", BridatorXmlAppConfig.LeggiAppConfig("RemotingMode", "appSettings"))
    ' A missing key throws AccessoRisorseException, with the key name in Message or Dettaglio.
    Dim ex = Assert.Throws(Of AccessoRisorseException)(Sub() BridatorXmlAppConfig.LeggiAppConfig("Manca"))
    Assert.Contains("Manca", ex.Message & ex.Dettaglio)
    ' A key with no value attribute throws too.
    Assert.Throws(Of AccessoRisorseException)(Sub() BridatorXmlAppConfig.LeggiAppConfig("Vuota"))
  End Sub

  <Fact>
  Public Sub AppConfig_LeggeUnaChiaveConApostrofo()
    BridatorXmlAppConfig.SetDominioConfig(AppDomain.CurrentDomain, _strFile)
    ' The apostrophe in the key must not break the lookup.
    Assert.Equal("Mario", BridatorXmlAppConfig.LeggiAppConfig("Nome d'arte"))
  End Sub

  <Fact>
  Public Sub Gestione_NodiFratelliEDatiDelNodo()
    Dim objXml As New BridatorXmlGestione(_strFile)
    ' Two db nodes match the path; CercaNodo returns the first one, ARC.
    Dim objNodo As Xml.XmlNode = objXml.CercaNodo("/configuration/connessioni/db")
    Assert.Equal("ARC", objNodo.Attributes("nome").Value)
    ' Lists the attributes first and then the child elements, named "element.name", with Attributo
    ' True for attributes.
    Dim colDati As BridatorXmlElencoDati = objXml.LeggiDatiNodo(objNodo)
    Assert.Equal("db.nome", colDati(0).Nome)
    Assert.True(colDati(0).Attributo)
    Assert.Equal("db.server", colDati(1).Nome)
    Assert.Equal("SRV1", colDati(1).Valore)
    ' The next sibling of ARC is SYS.
    Assert.Equal("SYS", objXml.CercaNodoFratello(objNodo).Attributes("nome").Value)
    ' The relative path is resolved from objNodo.
    Assert.Equal("SRV1", objXml.CercaNodo("server", objNodo).InnerText)
    Assert.Throws(Of AccessoRisorseException)(Sub() objXml.CercaNodo("/configuration/manca"))
    ' An invalid XPath expression raises the same AccessoRisorseException as a missing node or a
    ' missing file.
    Assert.Throws(Of AccessoRisorseException)(Sub() objXml.CercaNodo("/configuration/[["))
    Assert.Throws(Of AccessoRisorseException)(Sub() objXml.CaricaFile(_strFile & ".no"))
  End Sub

  <Fact>
  Public Sub Messaggi_TestoPerIdConParametriEACapo()
    Dim objCfg As DbConfig = DbConfig.ReadDbSetting
    Assert.Equal("Operazione sui database in corso da parte dell'utente MARIO." & ControlChars.NewLine & "Riprovare piu' tardi.",
                 objCfg.TextMessaggioById(ServMessaggi.OpEscCorso, "sui database", "MARIO"))
    ' With no parameter given, the slot stays empty, which leaves the space before the period.
    Assert.Equal("Errore nella chiamata .", objCfg.TextMessaggioById(ServMessaggi.ErrChiamata))
    Dim drw As dsS520Messaggi.S520MessaggiRow = CType(objCfg.FoundRowMessagio(ServMessaggi.UtentiAttPrg), dsS520Messaggi.S520MessaggiRow)
    ' S520_Icon holds the MessageBoxIcon value as an Integer.
    Assert.Equal(CInt(Windows.Forms.MessageBoxIcon.Warning), drw.S520_Icon)
    ' An id not in the catalog raises PresentazioneException.
    Assert.Throws(Of PresentazioneException)(Sub() objCfg.TextMessaggioById("IdInesistente"))
  End Sub

End Class
