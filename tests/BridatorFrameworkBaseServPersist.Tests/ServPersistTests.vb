Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Persistenza

''' <summary>
''' Checks the typed datasets: primary keys, binary round trips, merges and reading back from XML.
''' </summary>
Public Class ServPersistTests

  ''' <summary>
  ''' Serializes and deserializes the object with BinaryFormatter, so T must be serializable; the
  ''' result is a separate object graph.
  ''' </summary>
  Private Shared Function _Copia(Of T)(ByVal obj As T) As T
    ' Come quando il dataset attraversa il confine di un AppDomain.
    Using ms As New MemoryStream
      Dim bf As New BinaryFormatter
      bf.Serialize(ms, obj)
      ms.Position = 0
      Return CType(bf.Deserialize(ms), T)
    End Using
  End Function

  <Fact>
  Public Sub Messaggi_RigheTipizzateSopravvivonoAllaSerializzazione()
    Dim ds As New dsS520Messaggi
    ds.SiglaUtente = "MR"
    ds.S520Messaggi.Rows.Add("M1", 4, 32, 256, "Confermi [#1]?")
    Dim dsCopia As dsS520Messaggi = _Copia(ds)
    ' FindByKey on the copy works only if the primary key came through deserialization.
    Dim drw As dsS520Messaggi.S520MessaggiRow = dsCopia.S520Messaggi.FindByKey("M1")
    Assert.Equal("Confermi [#1]?", drw.S520_Text)
    Assert.Equal(32, drw.S520_Icon)
    ' NomeDatabase is never set here, yet the copy reports "ITFRAMEWORKSYS".
    Assert.Equal("ITFRAMEWORKSYS", dsCopia.S520Messaggi.NomeDatabase)
    ' A second row with key "M1" breaks the primary key constraint of the original table.
    Assert.Throws(Of ConstraintException)(Sub() ds.S520Messaggi.Rows.Add("M1", 0, 0, 0, "doppio"))
  End Sub

  <Fact>
  Public Sub Zoom_TabelleDelloZoomConChiaviComposte()
    Dim ds As New dsZoom
    ds.S510Zoom.Rows.Add("CLIENTI", "1", "MR", "", "frmClienti", "Clienti", False)
    ' Clone copies the schema only; Merge then brings in the row, which is found by its three-part
    ' key.
    Dim dsCopia As dsZoom = CType(ds.Clone, dsZoom)
    dsCopia.Merge(ds)
    Assert.Equal("Clienti", dsCopia.S510Zoom.FindByKey("CLIENTI", "1", "MR").S510_Caption)
    Assert.Null(dsCopia.S510Zoom.FindByKey("CLIENTI", "1", "ALTRO"))
    ' dsZoom holds 8 tables, not only S510Zoom.
    Assert.Equal(8, dsCopia.Tables.Count)
  End Sub

  <Fact>
  Public Sub Chm_LeggeIlFileDeiRichiami()
    Dim strFile As String = Path.Combine(Path.GetTempPath(), "fw008_" & Guid.NewGuid.ToString("N") & ".xml")
    Dim ds As New dsS540Chm
    ds.S540Chm.Rows.Add("frmClienti", "Clienti", "clienti.htm", "Manuale", "istr.htm")
    ds.WriteXml(strFile)
    Try
      Dim dsLetto As New dsS540Chm
      ' Turned off before ReadXml, so rows are loaded without constraint checks.
      dsLetto.EnforceConstraints = False
      dsLetto.ReadXml(strFile)
      Assert.Equal("clienti.htm", dsLetto.S540Chm.FindByKey("frmClienti").S540_Aiuto)
    Finally
      File.Delete(strFile)
    End Try
  End Sub

  <Fact>
  Public Sub ValoriCombo_ChiaveTabellaECodice()
    Dim ds As New dsS002ValoriCombo
    ds.S002ValoriCombo.Rows.Add("SESSO", "F", "Femmina", 2, "F - Femmina")
    ds.S002ValoriCombo.Rows.Add("SESSO", "M", "Maschio", 1, "M - Maschio")
    Assert.Equal("Maschio", _Copia(ds).S002ValoriCombo.FindByKey("SESSO", "M").S002_Descrizione)
  End Sub

  <Fact>
  Public Sub CampiCombo_TabellaComboVuota()
    Dim ds As New dsS001CampiCombo
    Dim drw As dsS001CampiCombo.S001CampiComboRow = ds.S001CampiCombo.NewS001CampiComboRow
    drw.PK_SorgDb = "DB" : drw.PK_SorgTbl = "Clienti" : drw.PK_SorgCampo = "Stato" : drw.S001_TabCombo = "STATO"
    ds.S001CampiCombo.Rows.Add(drw)
    ' After the row is added, an empty string is accepted and read back unchanged.
    drw.S001_TabCombo = ""
    Assert.Equal("", drw.S001_TabCombo)
  End Sub

End Class
