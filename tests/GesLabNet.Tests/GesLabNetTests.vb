Imports GesLab.Net

''' <summary>
''' Avvio della procedura (frmInizio) sullo stand-in SQL Server: creazione e adeguamento del database,
''' accesso, password scaduta, impostazioni (XfrmIniFile).
''' </summary>
Public Class GesLabNetTests

  <Fact>
  Public Sub Avvio_SuServerVuoto_CreaEAdeguaIlDatabaseEAccedeAdmin()
    ' Each test builds its own ServerSql, and the Using block disposes it at the end.
    Using srv As New ServerSql
      ' Esegui returns the Avvio itself. Its Finestre, Messaggi, PrincipaleMostrata and
      ' UtenteInStato record what happened during startup with these credentials.
      Dim avvio = New Avvio({"Admin", "admin"}).Esegui()
      Assert.Contains("XfrmCreaDb", avvio.Finestre)
      Assert.Equal("2650", srv.Leggi("Select VersionePrg From Versione").Rows(0)(0))
      ' The count can only succeed if the Referti table exists, and it must come back as 0.
      Assert.Equal(0, CInt(srv.Leggi("Select count(*) From Referti").Rows(0)(0)))
      Assert.Contains(avvio.Messaggi, Function(m) m.Contains("Adeguamento database alla versione: 2650"))
      Assert.True(avvio.PrincipaleMostrata)
      Assert.Equal("Admin", avvio.UtenteInStato)
    End Using
  End Sub

  <Fact>
  Public Sub Avvio_Seconda_NonRicreaNeAdeguaIlDatabase()
    Using srv As New ServerSql
      ' The first run only creates and updates the database; its result is not checked.
      Dim prima = New Avvio({"Admin", "admin"}).Esegui()
      Dim seconda = New Avvio({"Admin", "admin"}).Esegui()
      Assert.DoesNotContain("XfrmCreaDb", seconda.Finestre)
      Assert.DoesNotContain(seconda.Messaggi, Function(m) m.Contains("Adeguamento database"))
      Assert.True(seconda.PrincipaleMostrata)
    End Using
  End Sub

  <Fact>
  Public Sub Accesso_PasswordErrata_RifiutatoESenzaFinestraPrincipale()
    Using srv As New ServerSql
      Dim avvio = New Avvio({"Admin", "errata"}).Esegui()
      Assert.Contains("Utente o password errati.", avvio.Messaggi)
      ' frmLogin appears twice in Finestre: after the rejection the login comes back instead of
      ' the main window.
      Assert.Equal(2, avvio.Finestre.Where(Function(f) f = "frmLogin").Count())
      ' Utente.idUtente stays 0, so no user is left logged in.
      Assert.Equal(0, Utente.idUtente)
      Assert.Equal("", avvio.UtenteInStato)
    End Using
  End Sub

  <Fact>
  Public Sub Accesso_PasswordScaduta_CambiataConXfrmNewPassword()
    Using srv As New ServerSql
      ' A first startup creates the database and the Admin row that the update below changes.
      Call New Avvio({"Admin", "admin"}).Esegui()
      srv.Esegui("Update Utenti Set DataScadenzaPassword=@p0 Where Utente='Admin'", Date.Today.AddDays(-1))
      ' NuovaPassword is what Avvio types into XfrmNewPassword when the expired password is
      ' detected.
      Dim avvio = New Avvio({"Admin", "admin"}) With {.NuovaPassword = "nuova1"}
      avvio.Esegui()
      Assert.True(avvio.Finestre.Contains("XfrmNewPassword"), String.Join(" | ", avvio.Messaggi))
      Assert.True(avvio.PrincipaleMostrata)
      Dim utente As DataRow = srv.Leggi("Select Password, DataScadenzaPassword From Utenti Where Utente='Admin'").Rows(0)
      Assert.Equal("nuova1", utente("Password"))
      ' After the change, the expiry is stored as Null, not as a new date.
      Assert.True(IsDBNull(utente("DataScadenzaPassword")))
    End Using
  End Sub

  <Fact>
  Public Sub ImpostazioneConfigurazione_XfrmIniFileSalvaGesLabIni()
    ' i percorsi letti da GesLab.Ini restano nel modulo per i test che seguono: alla fine tornano com'erano
    Dim reportPrecedente As String = PercorsoReport
    Using srv As New ServerSql
      Dim avvio = New Avvio({"Admin", "admin"})
      avvio.AzionePrincipale =
        Sub(inizio)
          ' The ribbon item opens XfrmIniFile as an MDI child of the main form. Single also
          ' asserts that only one is open.
          Avvio.PremiPulsante(inizio, "Impostazione configurazione")
          Dim ini As XfrmIniFile = inizio.MdiChildren.OfType(Of XfrmIniFile)().Single()
          ini.txtPercorsoReport.Text = "/tmp/ReportGesLab"
          ini.btnOK.PerformClick()
        End Sub
      avvio.Esegui()
      Dim testo As String = IO.File.ReadAllText(srv.FileGesLabIni)
      Assert.Contains("Server=127.0.0.1," & srv.Porta, testo)
      Assert.Contains("Report=/tmp/ReportGesLab", testo)
      Assert.Contains("Salvataggio file ini eseguito con successo", avvio.Messaggi)
      ' The module variable changes right away, without a restart. That is why it is restored
      ' after the block.
      Assert.Equal("/tmp/ReportGesLab", PercorsoReport)
    End Using
    PercorsoReport = reportPrecedente
  End Sub

End Class
