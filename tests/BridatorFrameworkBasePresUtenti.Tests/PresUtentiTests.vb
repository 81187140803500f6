Imports System.IO
Imports Bridator.Framework.Base.Pres_Utenti
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_Persistenza

''' <summary>
''' Every test builds a user registry on a temporary drive and initializes the shared
''' SHRGestioneUtenti on it. Its state is static, which is why the tests re-initialize and log in
''' again to act as a new session.
''' </summary>
Public Class PresUtentiTests
  Implements IDisposable

  ''' <summary>
  ''' The random folder stands in for the drive passed to InizializzazioneGestUte.
  ''' </summary>
  Private ReadOnly _strDrive As String = Path.Combine(Path.GetTempPath(), "fw010_" & Guid.NewGuid.ToString("N"))
  Private ReadOnly _strRegistro As String
  Private ReadOnly _strPath As String

  ''' <summary>
  ''' Registro della Gestione Utenti dove lo cerca SHRGestioneUtenti (unita' + percorso del
  ''' programma senza unita'): due utenti, i programmi, un'abilitazione e un'autorizzazione.
  ''' </summary>
  Public Sub New()
    ' The message catalog is loaded into the global DbConfig before user management is used.
    ' PresUtilityTests uses the same sequence.
    Dim objCfg As New DbConfig
    Dim dsMsg As New dsS520Messaggi
    Call New Bridator.Framework.Base.Serv_Messaggi.LoadMessaggiDesing().ReadMessaggi(dsMsg)
    objCfg.Messaggi = dsMsg
    DbConfig.LoadDbSetting(objCfg)

    _strPath = _strDrive & MainPath.GetPathWithoutDrive()
    Directory.CreateDirectory(Path.Combine(_strPath, "UTENTI"))
    ' The file has an .mdb name, but its content is the DataSet XML written with WriteXml below.
    _strRegistro = Path.Combine(_strPath, "UTENTI", "GestioneUtenti.mdb")
    ' NuovoRegistro supplies the table schema. The Rows.Add calls rely on the column order of that
    ' schema.
    Dim ds As DataSet = GestioneUtenti.Interface.NuovoRegistro()
    ds.Tables("Parametri").Rows.Add("IDDominio", "DOM-1")
    ds.Tables("Parametri").Rows.Add("PrefissoStudio", "ST01")
    ' ADMIN has an empty password and the first True flag, which makes User.Administrator true in
    ' the failed-password test.
    ds.Tables("Utenti").Rows.Add(1, 1, "ADMIN", "ADMIN", "", "Amministratore", "", True, "", "", True, True, True, True, False)
    ds.Tables("Utenti").Rows.Add(2, 2, "MARIO", "MR", "pwd", "Mario Rossi", "mario@studio.it", False, "mario.cloud", "cpwd", False, False, False, False, False)
    ' Each array gives ID, Key, Year, Name, NetProcedure, DbPrefix and SectionID. Two CTB rows
    ' differ only in year, and VB6 is marked as not a .NET procedure.
    For Each objRiga As Object() In {New Object() {1, "ITALMENU", "", "Menu", True, "", 1},
                                    New Object() {2, "CTB", "2024", "Contabilita' 2024", True, "CTB24", 2},
                                    New Object() {3, "CTB", "2023", "Contabilita' 2023", True, "CTB23", 2},
                                    New Object() {4, "VB6", "", "Vecchio", False, "", 3}}
      Dim dr As DataRow = ds.Tables("Programmi").NewRow
      dr("ID") = objRiga(0) : dr("Key") = objRiga(1) : dr("Year") = objRiga(2) : dr("Name") = objRiga(3)
      dr("NetProcedure") = objRiga(4) : dr("DbPrefix") = objRiga(5) : dr("SectionID") = objRiga(6)
      ds.Tables("Programmi").Rows.Add(dr)
    Next
    ' Both the permission and the attribute name the program as Key plus Year, here CTB plus 2024.
    ds.Tables("Abilitazioni").Rows.Add(2, "CTB2024", True)
    ' Only the Elaborare key is stored, as the string "True". Cancellare has no row and is
    ' expected to be refused.
    ds.Tables("Attributi").Rows.Add(2, "CTB2024", New ChiaviDescrAutorizzazioni().GetChiaveAutorizzazione(TipoAutorizzazione.Elaborare), "True")
    ds.WriteXml(_strRegistro)
    Assert.True(SHRGestioneUtenti.InizializzazioneGestUte(_strDrive))
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Directory.Delete(_strPath, True)
  End Sub

  <Fact>
  Public Sub Accesso_UtenteProgrammiEImpostazioni()
    Assert.True(SHRGestioneUtenti.AccessoUtente("MARIO", "pwd", "Prova"))
    Assert.Equal("Mario Rossi", SHRGestioneUtenti.User.Description)
    Assert.Equal("mario.cloud", SHRGestioneUtenti.UserNameCloud)
    Assert.Equal("DOM-1", SHRGestioneUtenti.IDDominio)

    Dim colProg As ArrayList = SHRGestioneUtenti.GetYearPrograms("2024", True)
    ' For year 2024 the result keeps the yearless ITALMENU and VB6 and the CTB row for 2024, and
    ' drops the 2023 row, in ID order.
    Assert.Equal(New String() {"ITALMENU", "CTB2024", "VB6"}, colProg.Cast(Of Program).Select(Function(p) p.Key & p.Year).ToArray)
    ' Both CTB years count as .NET programs, whatever year was passed before.
    Assert.Equal(2, SHRGestioneUtenti.UtentiGetAllNETPrograms.Cast(Of Program).Count(Function(p) p.Key = "CTB"))
    ' All four rows come back in ID order, so their sections read 1, 2, 2, 3.
    Assert.Equal(New Integer() {1, 2, 2, 3}, SHRGestioneUtenti.GetAllPrograms.Cast(Of Program).Select(Function(p) p.SectionID).ToArray)
    Assert.Equal("CTB24", SHRGestioneUtenti.GetDbPrefix("CTB2024"))
    Assert.True(SHRGestioneUtenti.Autorizzazione("CTB2024", TipoAutorizzazione.Elaborare))
    Assert.False(SHRGestioneUtenti.Autorizzazione("CTB2024", TipoAutorizzazione.Cancellare))

    ' The brightness starts at 0 because the registry row sets no value.
    Assert.Equal(0, SHRGestioneUtenti.UserBrightness)
    SHRGestioneUtenti.UserBrightness = 30
    SHRGestioneUtenti.Ipovedente = True
    ' Le impostazioni restano nel registro: una nuova sessione le rilegge.
    Assert.True(SHRGestioneUtenti.InizializzazioneGestUte(_strDrive))
    Assert.True(SHRGestioneUtenti.AccessoUtente("MARIO", "pwd", "Prova"))
    Assert.Equal(30, SHRGestioneUtenti.UserBrightness)
    Assert.True(SHRGestioneUtenti.Ipovedente)
    Assert.False(SHRGestioneUtenti.ShowUserOptions)
  End Sub

  <Fact>
  Public Sub Accesso_PasswordErrataRifiutata()
    ' A wrong password and an unknown user both return False. ADMIN with an empty password is
    ' accepted.
    Assert.False(SHRGestioneUtenti.AccessoUtente("MARIO", "sbagliata", "Prova"))
    Assert.False(SHRGestioneUtenti.AccessoUtente("NESSUNO", "", "Prova"))
    Assert.True(SHRGestioneUtenti.AccessoUtente("ADMIN", "", "Prova"))
    Assert.True(SHRGestioneUtenti.User.Administrator)
    Assert.True(SHRGestioneUtenti.BackupAbilitato(False))
  End Sub

  <Fact>
  Public Sub OperazioneEsclusiva_BloccaGliAltriUtenti()
    Assert.True(SHRGestioneUtenti.AccessoUtente("ADMIN", "", "Prova"))
    ' Starting the operation writes a lock named after the program, CTB2024.lck, which records
    ' ADMIN as its owner.
    Assert.True(SHRGestioneUtenti.StartOperazioneEsclusiva("CTB2024", 2, "Contabilita'", Nothing, False))
    Assert.Equal("ADMIN", SHRGestioneUtenti.GetLockUserName("CTB2024.lck", False))
    ' Re-initializing without ending the operation leaves the lock in place for the next session.
    Assert.True(SHRGestioneUtenti.InizializzazioneGestUte(_strDrive))
    Assert.True(SHRGestioneUtenti.AccessoUtente("MARIO", "pwd", "Prova"))
    ' Per MARIO l'operazione esclusiva di ADMIN e' in corso.
    Assert.True(SHRGestioneUtenti.RunOperazioneEsclusiva("CTB2024", "Contabilita'", Nothing, False, False))
    ' While another user's operation is running, a second start is refused.
    Assert.False(SHRGestioneUtenti.StartOperazioneEsclusiva("CTB2024", 2, "Contabilita'", Nothing, False))
    Assert.True(SHRGestioneUtenti.EndOperazioneEsclusiva("CTB2024", Nothing, False))
    ' After EndOperazioneEsclusiva returns True, Run no longer reports an operation in progress.
    Assert.False(SHRGestioneUtenti.RunOperazioneEsclusiva("CTB2024", "Contabilita'", Nothing, False, False))
  End Sub

End Class
