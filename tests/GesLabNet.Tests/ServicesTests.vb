Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports GesLab.Net

''' <summary>
''' Stand-in dei servizi remoti (stubs/Services) su una porta libera, con il suo SMTP; i certificati che il programma
''' carica si fanno qui con openssl: Cer\SanitelCF.cer (cifratura di PIN e codici fiscali; la chiave privata va allo
''' stand-in, come la tiene il servizio vero) e il certificato del responsabile d'invio (PFX) per il fascicolo.
''' </summary>
Public Class ServerServizi
  Implements IDisposable

  Private ReadOnly server As Process
  ''' <summary>
  ''' Field initializers run before the constructor body, so this unique temporary folder (a
  ''' hyphen-free GUID in its name) and both ports already exist when New builds the stub's data
  ''' tree; the folder goes to the stub as --data and is deleted whole in Dispose.
  ''' </summary>
  Public ReadOnly Dati As String = Path.Combine(Path.GetTempPath(), "servizi_" & Guid.NewGuid.ToString("N"))
  ''' <summary>
  ''' Porta is the HTTP port that ServicesTests writes into GesLab.Ini as the Servizi address;
  ''' PortaSmtp goes to the stub as --smtp. Each comes from its own PortaLibera call.
  ''' </summary>
  Public ReadOnly Porta As Integer = PortaLibera()
  Public ReadOnly PortaSmtp As Integer = PortaLibera()
  ''' <summary>
  ''' Base64 of the PKCS#12 file with an empty password; tests store it as Certificato of
  ''' ResponsabiliInvioReferto rows, and MedicoColCertificato reopens it to split out certificate
  ''' and RSA key.
  ''' </summary>
  Public ReadOnly CertificatoPfx As String

  Public Sub New()
    ' The stub's dem folder must exist before the key and the prescriptions from Prescrivi are
    ' written into it.
    Directory.CreateDirectory(Path.Combine(Dati, "dem"))
    ' The .cer goes into the Cer folder beside the running program, not into Dati, so it survives
    ' Dispose.
    Dim cer As String = Path.Combine(Application.StartupPath, "Cer")
    Directory.CreateDirectory(cer)
    ' Self-signed RSA-2048 pair, valid two days, key without passphrase (-nodes): the private key
    ' lands in the stub's dem folder, the PEM certificate only feeds the conversion on the next
    ' line.
    OpenSsl($"req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=SanitelCF -keyout ""{Path.Combine(Dati, "dem", "SanitelCF.key")}"" -out ""{Path.Combine(Dati, "sanitel.pem")}""")
    OpenSsl($"x509 -in ""{Path.Combine(Dati, "sanitel.pem")}"" -outform DER -out ""{Path.Combine(cer, "SanitelCF.cer")}""")
    ' Second self-signed pair whose subject CN is the responsible sender's fiscal code; the
    ' ResponsabileInvio tests assert exactly that subject on the certificate the program stores.
    OpenSsl($"req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=VRDLCU70A01F839G -keyout ""{Path.Combine(Dati, "k.pem")}"" -out ""{Path.Combine(Dati, "c.pem")}""")
    ' Bundles certificate and key into c.pfx with an empty password, forcing PBE-SHA1-3DES and a
    ' SHA-1 MAC instead of openssl's defaults; the same file is read by certmgr, by
    ' X509Certificate2 and into CertificatoPfx.
    OpenSsl($"pkcs12 -export -in ""{Path.Combine(Dati, "c.pem")}"" -inkey ""{Path.Combine(Dati, "k.pem")}"" -out ""{Path.Combine(Dati, "c.pfx")}"" -passout pass: -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")
    CertificatoPfx = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(Dati, "c.pfx")))
    ' l'archivio dei certificati dell'utente (CurrentUser\My di Mono, sotto XDG_CONFIG_HOME) è del test: il certificato del
    ' responsabile d'invio con la sua chiave, messo con certmgr come dice il README (cartella MY, il nome che il programma apre)
    Dim profilo As String = Path.Combine(Dati, "config")
    ' Set in this process as well, because the program under test runs in-process and must open
    ' the same user store that certmgr fills.
    Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", profilo)
    ' -c -p "" adds the certificate together with its key from the PFX, giving the empty export
    ' password.
    Dim certmgr As New ProcessStartInfo("certmgr", $"-add -c -p """" My ""{Path.Combine(Dati, "c.pfx")}""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
    certmgr.EnvironmentVariables("XDG_CONFIG_HOME") = profilo
    Using p As Process = Process.Start(certmgr)
      ' Standard output is drained before WaitForExit so a full pipe cannot stall certmgr while
      ' this process waits on it.
      p.StandardOutput.ReadToEnd()
      p.WaitForExit()
    End Using
    ' certmgr creates the store folder as My, and on a case-sensitive file system the name MY
    ' would not find it; Directory.Move throws if the folder was not created, failing the fixture.
    Directory.Move(Path.Combine(profilo, ".mono", "certs", "My"), Path.Combine(profilo, ".mono", "certs", "MY"))
    ' l'apertura del desktop (xdg-open): registra l'indirizzo o la cartella che riceve
    File.WriteAllText(Path.Combine(Dati, "xdg-open"), $"#!/bin/sh{vbLf}echo ""$1"" > ""{Dati}/aperto.txt""{vbLf}")
    ' The script must be executable to be run through PATH; waiting ensures the bit is set before
    ' any test can open something.
    Process.Start("chmod", $"+x ""{Dati}/xdg-open""").WaitForExit()
    ' Prepending Dati makes the fake xdg-open shadow any other for this process and its children,
    ' so every open request just writes its argument to aperto.txt, which tests poll and compare.
    Environment.SetEnvironmentVariable("PATH", Dati & ":" & Environment.GetEnvironmentVariable("PATH"))
    ' Started last, once the key sits in dem; PortaSmtp appears both in the arguments and as
    ' StandIn.Avvia's last parameter.
    server = StandIn.Avvia("Services", "ServicesStub.dll", $"--port {Porta} --data ""{Dati}"" --smtp {PortaSmtp}", PortaSmtp)
  End Sub

  ''' <summary>
  ''' Runs one openssl command and makes the fixture fail at construction when it fails, so no test
  ''' starts without its keys.
  ''' </summary>
  Private Shared Sub OpenSsl(argomenti As String)
    Using p As Process = Process.Start(New ProcessStartInfo("openssl", argomenti) With {.UseShellExecute = False, .RedirectStandardError = True})
      ' Standard error is read to the end before waiting, avoiding a deadlock on a full pipe, and
      ' kept for the exception text.
      Dim errori As String = p.StandardError.ReadToEnd()
      p.WaitForExit()
      If p.ExitCode <> 0 Then Throw New Exception("openssl " & argomenti & ": " & errori)
    End Using
  End Sub

  ''' <summary>Una ricetta prescritta, come la scrive il sistema del medico prescrittore.</summary>
  Public Sub Prescrivi(nre As String, cf As String, ParamArray prestazioni() As String)
    ' Each prestazione is "code|description|price" and needs all three parts or p(2) throws;
    ' "89.7|Visita generale|25.50" becomes {"codProdPrest":"89.7","descrProdPrest":"Visita
    ' generale","codBranca":"26","prezzo":"25.50","quantita":"1"}, values inserted unescaped with
    ' fixed branch 26 and quantity 1.
    Dim righe = prestazioni.Select(Function(p) p.Split("|"c)).Select(Function(p) $"{{""codProdPrest"":""{p(0)}"",""descrProdPrest"":""{p(1)}"",""codBranca"":""26"",""prezzo"":""{p(2)}"",""quantita"":""1""}}")
    Directory.CreateDirectory(Path.Combine(Dati, "dem", "ricette"))
    ' One file per NRE: writing an NRE again overwrites it and resets whatever state was stored
    ' for it, which matters because tests reuse 1500A0000000601. The doctor's fiscal code matches
    ' the PFX certificate's CN.
    File.WriteAllText(Path.Combine(Dati, "dem", "ricette", nre & ".json"),
      $"{{""nre"":""{nre}"",""cfAssistito"":""{cf}"",""cognNome"":""Rossi Mario"",""indirizzo"":""Via Roma 1|80100|Napoli|NA"",""cfMedico"":""VRDLCU70A01F839G""," &
      $"""cognomeMedico"":""Verdi"",""nomeMedico"":""Luca"",""codAsl"":""201"",""dataCompilazione"":""{Date.Today:yyyy-MM-dd}"",""prestazioni"":[{String.Join(",", righe)}]}}")
  End Sub

  Public Function Ricetta(nre As String) As String
    ' Returns the file as it is now; assertions look for "statoProcesso": "5" with a space after
    ' the colon, a form Prescrivi never writes, so a match shows the stub has rewritten the file.
    Return File.ReadAllText(Path.Combine(Dati, "dem", "ricette", nre & ".json"))
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Kill throws InvalidOperationException when the process already exited; that is ignored, and
    ' the wait for exit is capped at five seconds.
    Try
      server.Kill()
      server.WaitForExit(5000)
    Catch ex As InvalidOperationException
    End Try
    Try
      ' Removes keys, certificate store and fake xdg-open in one go; an IOException, such as a
      ' file still open, leaves the tree behind without failing the run.
      Directory.Delete(Dati, True)
    Catch ex As IOException
    End Try
  End Sub
End Class

''' <summary>
''' I lavori del programma che chiamano i servizi remoti, sugli stand-in: GesLab.Ini ha Servizi=http://127.0.0.1:porta,
''' così ogni indirizzo del programma va allo stand-in (senza TLS). Ogni test avvia la procedura, apre la schermata vera e
''' preme i suoi pulsanti; i dialoghi modali si rispondono dal timer.
''' </summary>
Public Class ServicesTests
  Implements IClassFixture(Of ServerSql), IClassFixture(Of ServerServizi)

  ''' <summary>
  ''' Both fixtures are built once and shared by all tests of the class, while xUnit creates a new
  ''' ServicesTests for each test.
  ''' </summary>
  Private ReadOnly srv As ServerSql
  Private ReadOnly servizi As ServerServizi
  ''' <summary>
  ''' Maps an expected dialog type to the one-shot answer RispondiDialoghi gives it; a test
  ''' asserting its key is gone proves the dialog appeared and was answered.
  ''' </summary>
  Private ReadOnly dialoghi As New Dictionary(Of Type, Action(Of Form))

  Public Sub New(server As ServerSql, stub As ServerServizi)
    srv = server
    servizi = stub
    ' The constructor runs for every test, so the Servizi line is appended only when no earlier
    ' test added one; any existing Servizi= entry counts, whatever its port.
    If Not File.ReadAllText(srv.FileGesLabIni).Contains("Servizi=") Then
      File.AppendAllText(srv.FileGesLabIni, $"Servizi=http://127.0.0.1:{servizi.Porta}{vbCrLf}")
    End If
    ' Folders the program writes next to its executable; CreateDirectory does nothing when one
    ' already exists.
    For Each cartella As String In {"Temp", "ZIP", "Pdf", "XML", "Export", "Report", "DocCartella"}
      Directory.CreateDirectory(Path.Combine(Application.StartupPath, cartella))
    Next
    ' A failing query on Versione is taken as an empty database: the program's start-up runs once
    ' with no main action, then the owner and one doctor are inserted. Tests rely on these values:
    ' region 150, ASL 201 and SSA 123456 give erogatore "150-201-123456" and the File C prefix
    ' "150201123456", and PIva 01234567890 gives the IT01234567890_ prefix of exported invoices.
    Try
      srv.Leggi("Select count(*) From Versione")
    Catch ex As SqlClient.SqlException
      Call New Avvio({"Admin", "admin"}).Esegui()
      srv.Esegui("Insert Into Proprietari(Codice,RagioneSociale,Localita,PIva,CFProprietario,CodiceRegione,CodiceASL,CodiceSSA,UserAccesso,PasswordAccesso,PinCodeAccesso,ClientIdCUP,ClientSecretCUP) " &
                 "Values('S1','Centro Prova','Napoli','01234567890','01234567890','150','201','123456','utente','segreta','1234567890','cup-client','cup-secret')")
      srv.Esegui("Insert Into MediciStruttura(idStruttura,Nominativo) Values(1,'Dott. Verdi')")
    End Try
  End Sub

  ''' <summary>
  ''' Runs one program session: the main action calls Leggi_Struttura(1), starts a 100 ms WinForms
  ''' timer that answers dialogs, and hands the main form to the test's action. A modal dialog's own
  ''' message loop keeps dispatching Tick, so a dialog that blocks azione is still answered.
  ''' </summary>
  Private Sub Esegui(azione As Action(Of frmInizio))
    Dim avvio = New Avvio({"Admin", "admin"})
    avvio.AzionePrincipale =
      Sub(inizio)
        Leggi_Struttura(1)
        Dim risposte As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler risposte.Tick, AddressOf RispondiDialoghi
        risposte.Start()
        Try
          azione(inizio)
        Finally
          ' Disposed even when the action throws, so no answers carry over into the next session.
          risposte.Dispose()
        End Try
      End Sub
    Try
      avvio.Esegui()
    Finally
      ' Printed even when a step fails, as a diagnostic; Messaggi is only assigned after a normal
      ' return.
      Console.WriteLine("MESSAGGI: " & String.Join(" | ", avvio.Messaggi))
    End Try
    Messaggi = avvio.Messaggi
  End Sub

  ''' <summary>
  ''' Messages of the last session run by Esegui, read by assertions after it returns.
  ''' </summary>
  Private Messaggi As List(Of String)

  ''' <summary>Ogni dialogo atteso si risponde una volta, dopo averlo tolto dall'elenco (la risposta può aprire altri dialoghi).</summary>
  Private Sub RispondiDialoghi(sender As Object, e As EventArgs)
    ' Works on a copy because closing a form or clicking here can add or remove entries in
    ' Application.OpenForms during the loop.
    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
      Dim risposta As Action(Of Form) = Nothing
      ' Only a visible modal plain Form, not a subclass, is closed outright without choosing an
      ' answer.
      If f.Visible AndAlso f.GetType() Is GetType(Form) AndAlso f.Modal Then
        f.Close()
      ElseIf f.Visible AndAlso TypeOf f Is frmGriglia AndAlso CType(f, frmGriglia).grdVista.RowCount > 0 Then
        CType(f, frmGriglia).grdVista.FocusedRowHandle = 0
        CType(f, frmGriglia).mnuSeleziona.PerformClick()
      ElseIf f.Visible AndAlso dialoghi.TryGetValue(f.GetType(), risposta) Then
        dialoghi.Remove(f.GetType())
        risposta(f)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Polls every 20 ms while pumping messages so forms keep loading and timers keep firing; after
  ''' 20 seconds it returns without error and the caller's next assertion fails instead.
  ''' </summary>
  Private Shared Sub Attendi(condizione As Func(Of Boolean))
    Dim inizio As Date = Now
    Do Until condizione() OrElse (Now - inizio).TotalSeconds > 20
      Application.DoEvents()
      Thread.Sleep(20)
    Loop
  End Sub

  ''' <summary>Nell'elenco dei certificati dell'utente si sceglie il primo, quello del responsabile d'invio.</summary>
  Private Shared Sub ScegliCertificato(f As Form)
    Dim scelta As GesLab.Net.X509Certificate2UI = CType(f, GesLab.Net.X509Certificate2UI)
    ' The store set up by ServerServizi holds the one certificate certmgr added, listed first.
    scelta.lstCertificati.Items(0).Selected = True
    scelta.btnOk.PerformClick()
  End Sub

  ''' <summary>
  ''' Opens a form as an MDI child of the main form, waits until it is visible, then pumps once more
  ''' so messages queued while showing are handled before the test touches its controls.
  ''' </summary>
  Private Shared Function Apri(Of T As {Form, New})(inizio As frmInizio) As T
    Dim frm As New T
    ' Incremented before showing, the same step ApriNotificaCUP takes.
    m_ChildFormNumber += 1
    frm.MdiParent = inizio
    frm.Show()
    Attendi(Function() frm.Visible)
    Application.DoEvents()
    Return frm
  End Function

  <Fact>
  Public Sub Ricetta_PresaInCaricoDaGestioneRicettaERilascio_CambiaLoStatoSulServizio()
    servizi.Prescrivi("1500A0000000101", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50", "90.62|Emocromo|4.50")
    ' btnNuovaRicetta is expected to open XfrmPresaInCarico as a dialog; the timer fills precode,
    ' number and fiscal code and confirms it.
    dialoghi(GetType(XfrmPresaInCarico)) =
      Sub(f)
        Dim presa As XfrmPresaInCarico = CType(f, XfrmPresaInCarico)
        presa.txtPrecodiceRicetta.Text = "1500A"
        presa.txtNumRicetta.Text = "0000000101"
        presa.txtCodFiscPaziente.Text = "RSYZAS75Z57P888I"
        presa.cmdPresaIncarico.PerformClick()
      End Sub
    Dim inCarico As String = Nothing
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmGestioneRicetta)(inizio)
        frm.btnNuovaRicetta.PerformClick()
        Assert.Equal("RSYZAS75Z57P888I", frm.txtCodFiscPaziente.Text)
        Assert.Equal(2, frm.grdVista.RowCount)
        ' Snapshot taken between taking in charge and release, since release rewrites the same
        ' file: here statoProcesso must be 5, afterwards 3.
        inCarico = servizi.Ricetta("1500A0000000101")
        frm.btnRilascioRicetta.PerformClick()
        frm.Close()
      End Sub)
    Assert.Contains("""statoProcesso"": ""5""", inCarico)
    ' "150-201-123456" is CodiceRegione, CodiceASL and CodiceSSA of the owner seeded in the
    ' constructor, joined with dashes.
    Assert.Contains("""erogatore"": ""150-201-123456""", inCarico)
    Assert.Contains("""statoProcesso"": ""3""", servizi.Ricetta("1500A0000000101"))
    ' A released prescription must leave no row in RicetteErogate.
    Assert.Equal(0, CInt(srv.Leggi("Select count(*) From RicetteErogate Where Nre='1500A0000000101'").Rows(0)(0)))
  End Sub

  Private Shared Function FileProgramma(cartella As String, nome As String) As String
    Return Path.Combine(Application.StartupPath, cartella, nome)
  End Function

  <Fact>
  Public Sub ErogatoMensile_ReportEdRicevuteSac_DelleRicetteInCaricoNelMese()
    servizi.Prescrivi("1500A0000000201", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50")
    Dim mese As String = Date.Today.ToString("yyyyMM")
    ' Old outputs are deleted so each assertion reads a file from this run; File.Delete does
    ' nothing for a missing file.
    For Each nome As String In {"ReportErogato_" & mese & ".csv", "RicevutaTransazioni_" & mese & ".pdf", "RicevutaOperazioni_" & mese & ".pdf", "Transazioni_" & mese & ".csv", "Operazioni_" & mese & ".csv"}
      File.Delete(FileProgramma("Temp", nome))
    Next
    ' Cleared so the wait below reacts only to an open request made in this run.
    File.Delete(Path.Combine(servizi.Dati, "aperto.txt"))
    Esegui(
      Sub(inizio)
        Dim presa = Apri(Of XfrmPresaInCarico)(inizio)
        presa.txtPrecodiceRicetta.Text = "1500A"
        presa.txtNumRicetta.Text = "0000000201"
        presa.txtCodFiscPaziente.Text = "RSYZAS75Z57P888I"
        presa.cmdPresaIncarico.PerformClick()
        Dim frm = Apri(Of XfrmEromatoMensile)(inizio)
        frm.cmbAnno.SelectedItem = Date.Today.Year
        ' cmbMese is zero-based, hence Month - 1.
        frm.cmbMese.SelectedIndex = Date.Today.Month - 1
        frm.btnPrelevaCsv.PerformClick()
        frm.btnPdfTransazioni.PerformClick()
        frm.btnPdfOperazioni.PerformClick()
        ' il dettaglio CSV delle transazioni (pulsante nascosto nel designer)
        frm.btnCsvTransazioni.Visible = True
        ' PerformClick raises Click only on a button that can be selected, which is why it was
        ' made visible first.
        frm.btnCsvTransazioni.PerformClick()
        Attendi(Function() File.Exists(Path.Combine(servizi.Dati, "aperto.txt")))
        frm.Close()
      End Sub)
    ' The fake xdg-open received the Temp folder path with a trailing slash.
    Assert.Equal(Application.StartupPath & "/Temp/", File.ReadAllText(Path.Combine(servizi.Dati, "aperto.txt")).Trim())
    Assert.Contains("1500A0000000201;RSYZAS75Z57P888I;5;", File.ReadAllText(FileProgramma("Temp", "ReportErogato_" & mese & ".csv")))
    Assert.StartsWith("%PDF", File.ReadAllText(FileProgramma("Temp", "RicevutaTransazioni_" & mese & ".pdf")))
    ' The saved receipt is read as plain text and searched for the NRE, code, quantity and price
    ' line.
    Assert.Contains("1500A0000000201;89.7;1;25.50", File.ReadAllText(FileProgramma("Temp", "RicevutaOperazioni_" & mese & ".pdf")))
    Assert.Contains("1500A0000000201;RSYZAS75Z57P888I;", File.ReadAllText(FileProgramma("Temp", "Transazioni_" & mese & ".csv")))
    ' None of the four buttons may produce the operations CSV.
    Assert.False(File.Exists(FileProgramma("Temp", "Operazioni_" & mese & ".csv")))
  End Sub

  <Fact>
  Public Sub Spese730_CreaValidaInviaEPrelevaRicevutaEDettaglioErrori()
    ' Both tables are emptied so exactly the two documents inserted below are exported and a
    ' single InvioTelematico row holds the protocol.
    srv.Esegui("Delete From DocumentiFiscali;Delete From InvioTelematico")
    ' Two invoices dated today for two different patients; doc(0) is the document number, doc(1)
    ' the fiscal code, and @p0 fills every date column.
    For Each doc In {({"1", "RSYZAS75Z57P888I"}), ({"2", "RSSMRA80A01F839X"})}
      srv.Esegui("Insert Into DocumentiFiscali(TipoDocumento,IdStruttura,dataEmissione,repartoDoc,numDocumento,dataPagamento,repDocRiferimento,numDocRiferimento,dataDocFattRiferimento," &
                 "flagPagamentoAnticipato,flagOperazione,cfPaziente,importoEsami,importoTicket,diniegoInvioFattura,Bollo,TipoPagamento,Trasferito) " &
                 "Values('F',1,@p0,'',@p1,@p0,'','',@p0,0,'I',@p2,20,10,0,0,1,0)", Date.Today, doc(0), doc(1))
    Next
    Directory.CreateDirectory(FileProgramma("XMLSchema", ""))
    ' The XSD comes from the repository located by Radice and overwrites any older copy beside the
    ' program.
    File.Copy(Path.Combine(Radice(), "GesLab.Net", "src", "XMLSchema", "730_precompilata.xsd"), FileProgramma("XMLSchema", "730_precompilata.xsd"), True)
    ' la ricevuta si stampa col layout che la compilazione mette in Report\ accanto al programma
    File.Copy(Path.Combine(Path.GetDirectoryName(GetType(ServicesTests).Assembly.Location), "Report", "rptRicevutaInvio.repx"), FileProgramma("Report", "rptRicevutaInvio.repx"), True)
    ' Every open goes through the fake xdg-open, so aperto.txt holds the last path opened; it is
    ' deleted between receipt and CSV so each wait sees a fresh request.
    Dim protocollo As String = Nothing, ricevutaAperta As String = Nothing, aperto As String = Path.Combine(servizi.Dati, "aperto.txt")
    File.Delete(aperto)
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmExport)(inizio)
        frm.dtEmissioneDA.DateTime = Date.Today
        frm.dtEmissioneA.DateTime = Date.Today
        frm.btnEsporta.PerformClick()
        ' The export must have created the one InvioTelematico row read here; its protocol drives
        ' both downloads.
        protocollo = CStr(srv.Leggi("Select Protocollo From InvioTelematico").Rows(0)(0))
        Dim telematico = Apri(Of XfrmTelematico)(inizio)
        telematico.txtProtocollo.Text = protocollo
        telematico.btnPrelevaRic.PerformClick()
        Attendi(Function() File.Exists(aperto))
        ricevutaAperta = File.ReadAllText(aperto).Trim()
        File.Delete(aperto)
        telematico.btnPrelevaCsv.PerformClick()
        Attendi(Function() File.Exists(aperto))
        telematico.Close()
        frm.Close()
      End Sub)
    Assert.Equal(2, CInt(srv.Leggi("Select count(*) From DocumentiFiscali Where Trasferito=1 And ProtocolloInvio=@p0", protocollo).Rows(0)(0)))
    ' The PDF receipt, read as text, must report the two documents received.
    Assert.Contains("Documenti ricevuti 2", File.ReadAllText(FileProgramma("Pdf", "Ric_" & protocollo & ".pdf")))
    Assert.Equal(FileProgramma("Pdf", "Ric_" & protocollo & ".pdf"), ricevutaAperta)
    Assert.Equal(FileProgramma("Pdf", protocollo & ".csv"), File.ReadAllText(aperto).Trim())
    Dim errori As String() = File.ReadAllLines(FileProgramma("Pdf", protocollo & ".csv"))
    ' One header line plus one error line, whose leading fields are compared.
    Assert.Equal(2, errori.Length)
    Assert.StartsWith("2;2;CF001;", errori(1))
  End Sub

  <Fact>
  Public Sub Referti_InvioAlFascicoloEControlloEsito_FirmatoCaricatoNonFirmatoScartato()
    ' The patient is deleted before being inserted again so the test can run repeatedly on the
    ' same database.
    srv.Esegui("Delete From Referti;Delete From ResponsabiliInvioReferto;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente) Values('Rossi Mario','RSYZAS75Z57P888I')")
    ' No Where clause: every doctor gets this fiscal code and the AAS role from FSE_Ruoli.
    srv.Esegui("Update MediciStruttura Set CodiceFiscale='VRDLCU70A01F839G', IdRuolo=(Select IdRuolo From FSE_Ruoli Where Valore='AAS')")
    srv.Esegui("Insert Into ResponsabiliInvioReferto(IdStruttura,Nominativo,CodiceFiscale,PinCode,IdRuolo,Obsoleto,Certificato) Values(1,'Dott. Verdi','VRDLCU70A01F839G','1234',(Select IdRuolo From FSE_Ruoli Where Valore='AAS'),0,@p0)", servizi.CertificatoPfx)
    ' Not a real signature, just text containing a /Sig dictionary with /ByteRange; the second PDF
    ' has none and ends with EsitoInvio 2 and "Firma non presente".
    Dim firmato As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4" & vbLf & "<</Type /Sig /Filter /Adobe.PPKLite /SubFilter /adbe.pkcs7.detached /ByteRange [0 10 20 30] /Contents <00>>>" & vbLf & "%%EOF")
    Dim nonFirmato As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4" & vbLf & "%%EOF")
    For Each pdf As Byte() In {firmato, nonFirmato}
      srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,FileRefertoPdf,Inviato,Cancellato,TipologiaStrutturaProdDoc,ClassificazionePratica,TipologiaAttivitaStruttura,LivelloConfidenzialita) " &
                 "Values(1,(Select min(idMedico) From MediciStruttura),@p0,0,'RSYZAS75Z57P888I',@p1,0,0,'Ospedale','AD_PSC001','CON','N')", Date.Today, pdf)
    Next
    Esegui(
      Sub(inizio)
        Dim invio = Apri(Of XfrmInvioReferto)(inizio)
        invio.txtResponsabileInvio.PerformButtonClick(invio.txtResponsabileInvio.Properties.Buttons(0))
        ' Two passes, each refiltering and sending the focused first row, to send both reports.
        For i As Integer = 1 To 2
          invio.btnFiltra.PerformClick()
          invio.grdVista.FocusedRowHandle = 0
          invio.btnInvia.PerformClick()
        Next
        Dim controllo = Apri(Of XfrmControlloEsitoInvioReferti)(inizio)
        controllo.txtResponsabileInvio.PerformButtonClick(controllo.txtResponsabileInvio.Properties.Buttons(0))
        controllo.btnEsegui.PerformClick()
        controllo.Close()
        invio.Close()
      End Sub)
    Dim referti As DataTable = srv.Leggi("Select Inviato, EsitoInvio, EsitoControllo, RiferimentoDocumento, TMP_RiferimentoDocumento From Referti Order By IdReferto")
    Assert.All(referti.Rows.Cast(Of DataRow), Sub(r) Assert.True(CBool(r("Inviato"))))
    Assert.Equal(1, CInt(referti.Rows(0)("EsitoInvio")))
    ' For the accepted report RiferimentoDocumento is "DOC" plus the temporary reference without
    ' dots: "1.2.3" would give "DOC123".
    Assert.Equal("DOC" & CStr(referti.Rows(0)("TMP_RiferimentoDocumento")).Replace(".", ""), referti.Rows(0)("RiferimentoDocumento"))
    Assert.Equal(2, CInt(referti.Rows(1)("EsitoInvio")))
    Assert.Equal("Firma non presente", referti.Rows(1)("EsitoControllo"))
  End Sub

  <Fact>
  Public Sub Aggiornamento_VersionePubblicataSulSito_MostraLAvviso()
    ' The stub serves download beneath its data folder at /download/..., the address checked at
    ' the end.
    Dim cartella As String = Path.Combine(servizi.Dati, "download", "geslab.net")
    Directory.CreateDirectory(cartella)
    ' A version string above the program's, so the update notice appears.
    File.WriteAllText(Path.Combine(cartella, "Versione.txt"), "9.9.0.0")
    File.Delete(Path.Combine(servizi.Dati, "aperto.txt"))
    Esegui(
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Aggiornamento Procedura")
        ' Single throws unless exactly one open form has this title.
        Dim avviso As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Aggiornamento Procedura")
        Assert.Contains("9.9.0.0", avviso.Controls.OfType(Of Label)().Single().Text)
        ' The notice holds one FlowLayoutPanel with one button; clicking it opens the download
        ' folder through xdg-open.
        avviso.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)().Single().PerformClick()
        Attendi(Function() File.Exists(Path.Combine(servizi.Dati, "aperto.txt")))
      End Sub)
    Assert.Equal($"http://127.0.0.1:{servizi.Porta}/download/geslab.net/", File.ReadAllText(Path.Combine(servizi.Dati, "aperto.txt")).Trim())
  End Sub

  ''' <summary>La maschera della notifica CUP più recente, figlia di frmInizio.</summary>
  Private Function ApriNotificaCUP(inizio As frmInizio) As XfrmAppuntamentoCUP
    Dim frm As New XfrmAppuntamentoCUP
    ' max(idProg) is the header inserted last, so each test inserts its header just before
    ' opening; the id is set before Show so the form loads that notification.
    frm.impostaIdNotifica = CInt(srv.Leggi("Select max(idProg) From NotificheCUPTestata").Rows(0)(0))
    m_ChildFormNumber += 1
    frm.MdiParent = inizio
    frm.Show()
    Attendi(Function() frm.Visible)
    Return frm
  End Function

  <Fact>
  Public Sub NotificaCUP_AppuntamentoSalvato_PrendeInCaricoLaRicettaSulServizio()
    servizi.Prescrivi("1500A0000000301", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50")
    srv.Esegui("Delete From NotificheCUPTestata;Delete From NotificheCUPCorpo;Delete From Appuntamenti;Delete From RicetteErogate Where Nre='1500A0000000301'")
    ' Every doctor gets agenda AG1, matching the header's externalDiaryId.
    srv.Esegui("Update MediciStruttura Set IdAgendaCUP='AG1'")
    srv.Esegui("Insert Into NotificheCUPTestata(TipoMovimento,bookingCode,contactEmail,contactphoneNumber,externalDiaryId,personIdentifier,supplyModeId,DataNotifica) " &
               "Values(1,'PR123','rossi@example.it','081555','AG1','RSYZAS75Z57P888I','1',@p0)", Date.Now)
    ' The body links to the header just inserted through max(idProg), so headers go in first; the
    ' appointment is tomorrow at 9.
    srv.Esegui("Insert Into NotificheCUPCorpo(idTestata,bookingCode,admissionCode,curCode,prescriptionNumber,scheduledDateTime) " &
               "Values((Select max(idProg) From NotificheCUPTestata),'PR123','ACC9','89.7','1500A0000000301',@p0)", Date.Today.AddDays(1).AddHours(9))
    Esegui(
      Sub(inizio)
        Dim frm = ApriNotificaCUP(inizio)
        Assert.Equal("PR123", frm.txtbookingCode.Text)
        frm.btnSalva.PerformClick()
        ' Saving may close the form itself, so it is closed here only if still alive.
        If Not frm.IsDisposed Then frm.Close()
      End Sub)
    Dim appuntamento As DataRow = srv.Leggi("Select * From Appuntamenti").Rows(0)
    Assert.Equal("PR123", appuntamento("CodicePrenotazione"))
    Assert.Equal("ACC9", appuntamento("CodiceAccettazione"))
    ' Saving must take the prescription in charge both in the archive and on the stub, where
    ' statoProcesso becomes 5.
    Assert.Equal(1, CInt(srv.Leggi("Select count(*) From RicetteErogate Where Nre='1500A0000000301'").Rows(0)(0)))
    Assert.Contains("""statoProcesso"": ""5""", servizi.Ricetta("1500A0000000301"))
    Assert.True(CBool(srv.Leggi("Select NotificaLavorata From NotificheCUPTestata").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub NotificaCUP_AgendaDellaStruttura_IlMedicoSceltoNellaGrigliaDiventaAppuntamento()
    servizi.Prescrivi("1500A0000000302", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50")
    ' Here the agenda belongs to the owner, IdAgendaCUP1 AGS, and the header's externalDiaryId
    ' points there instead of at a doctor.
    srv.Esegui("Delete From NotificheCUPTestata;Delete From NotificheCUPCorpo;Delete From Appuntamenti;Update Proprietari Set IdAgendaCUP1='AGS'")
    srv.Esegui("Insert Into MediciStruttura(idStruttura,Nominativo) Values(1,'Dott.ssa Bianchi')")
    srv.Esegui("Insert Into NotificheCUPTestata(TipoMovimento,bookingCode,externalDiaryId,personIdentifier,supplyModeId,DataNotifica) Values(1,'PR302','AGS','RSYZAS75Z57P888I','1',@p0)", Date.Now)
    srv.Esegui("Insert Into NotificheCUPCorpo(idTestata,bookingCode,admissionCode,curCode,prescriptionNumber,scheduledDateTime) " &
               "Values((Select max(idProg) From NotificheCUPTestata),'PR302','ACC302','89.7','1500A0000000302',@p0)", Date.Today.AddDays(1).AddHours(10))
    Esegui(
      Sub(inizio)
        Dim frm = ApriNotificaCUP(inizio)
        ' il medico si sceglie dall'elenco della colonna, come con il mouse
        frm.gridVista.CurrentCell = frm.gridVista.Rows(0).Cells("dettMedico")
        ' BeginEdit(True) creates the editing control, a ComboBox for a combo cell;
        ' FindStringExact returns -1 for a missing name, leaving nothing selected.
        frm.gridVista.BeginEdit(True)
        Dim medici As ComboBox = CType(frm.gridVista.EditingControl, ComboBox)
        medici.SelectedIndex = medici.FindStringExact("Dott.ssa Bianchi")
        frm.btnSalva.PerformClick()
        If Not frm.IsDisposed Then frm.Close()
      End Sub)
    ' The doctor chosen in the grid must become UserId of the appointment.
    Assert.Equal(srv.Leggi("Select idMedico From MediciStruttura Where Nominativo='Dott.ssa Bianchi'").Rows(0)(0), srv.Leggi("Select UserId From Appuntamenti Where CodicePrenotazione='PR302'").Rows(0)(0))
  End Sub

  <Fact>
  Public Sub NotificaCUP_PreAppuntamento_CodiceEsameNellaSuaColonnaEPazienteCollegato()
    srv.Esegui("Delete From NotificheCUPTestata;Delete From NotificheCUPCorpo;Delete From Appuntamenti;Delete From Pazienti Where CFPaziente='BNCLRA85C41F839K'")
    srv.Esegui("Update MediciStruttura Set IdAgendaCUP='AG1'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente,Obsoleto) Values('Bianchi Laura','BNCLRA85C41F839K',0)")
    srv.Esegui("Insert Into NotificheCUPTestata(TipoMovimento,bookingCode,contactEmail,contactphoneNumber,externalDiaryId,personIdentifier,supplyModeId,DataNotifica) " &
               "Values(2,'PRE501','bianchi@example.it','081777','AG1','BNCLRA85C41F839K','1',@p0)", Date.Now)
    ' No admission code and no prescription number, only the exam code, which must reach CurCode.
    srv.Esegui("Insert Into NotificheCUPCorpo(idTestata,bookingCode,admissionCode,curCode,prescriptionNumber,scheduledDateTime) " &
               "Values((Select max(idProg) From NotificheCUPTestata),'PRE501','','89.7','',@p0)", Date.Today.AddDays(1).AddHours(11))
    ' Read before the session, since the Finally block deletes the patient.
    Dim idPaziente As Object = srv.Leggi("Select IdPaziente From Pazienti Where CFPaziente='BNCLRA85C41F839K'").Rows(0)(0)
    Try
      Esegui(
        Sub(inizio)
          Dim frm = ApriNotificaCUP(inizio)
          frm.btnSalva.PerformClick()
          If Not frm.IsDisposed Then frm.Close()
        End Sub)
    Finally
      ' gli altri test scelgono il primo paziente dell'elenco
      srv.Esegui("Delete From Pazienti Where CFPaziente='BNCLRA85C41F839K'")
    End Try
    Dim appuntamento As DataRow = srv.Leggi("Select * From Appuntamenti Where CodicePrenotazione='PRE501'").Rows(0)
    Assert.Equal("89.7", appuntamento("CurCode"))
    Assert.Equal("", appuntamento("CodiceAccettazione"))
    Assert.Equal(idPaziente, appuntamento("IdPaziente"))
  End Sub

  <Fact>
  Public Sub NotificaCUP_AppuntamentoDaPrenotazioneProvvisoria_SalvaETogliLaProvvisoria()
    servizi.Prescrivi("1500A0000000601", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50")
    srv.Esegui("Delete From NotificheCUPTestata;Delete From NotificheCUPCorpo;Delete From Appuntamenti;Delete From RicetteErogate Where Nre='1500A0000000601'")
    srv.Esegui("Update MediciStruttura Set IdAgendaCUP='AG1'")
    ' Pre-booking PRE601 one hour older, then final booking PR601 whose preBookingCode points to
    ' it; inserted last, PR601 is what max(idProg) opens.
    srv.Esegui("Insert Into NotificheCUPTestata(TipoMovimento,bookingCode,externalDiaryId,personIdentifier,supplyModeId,DataNotifica) Values(2,'PRE601','AG1','RSYZAS75Z57P888I','1',@p0)", Date.Now.AddHours(-1))
    srv.Esegui("Insert Into NotificheCUPCorpo(idTestata,bookingCode,admissionCode,curCode,prescriptionNumber,scheduledDateTime) " &
               "Values((Select max(idProg) From NotificheCUPTestata),'PRE601','','89.7','',@p0)", Date.Today.AddDays(1).AddHours(12))
    srv.Esegui("Insert Into NotificheCUPTestata(TipoMovimento,bookingCode,externalDiaryId,personIdentifier,supplyModeId,preBookingCode,DataNotifica) Values(1,'PR601','AG1','RSYZAS75Z57P888I','1','PRE601',@p0)", Date.Now)
    srv.Esegui("Insert Into NotificheCUPCorpo(idTestata,bookingCode,admissionCode,curCode,prescriptionNumber,scheduledDateTime) " &
               "Values((Select max(idProg) From NotificheCUPTestata),'PR601','ACC601','89.7','1500A0000000601',@p0)", Date.Today.AddDays(1).AddHours(12))
    Esegui(
      Sub(inizio)
        Dim frm = ApriNotificaCUP(inizio)
        Assert.Equal("PR601", frm.txtbookingCode.Text)
        frm.btnSalva.PerformClick()
        If Not frm.IsDisposed Then frm.Close()
      End Sub)
    Assert.Equal(1, srv.Leggi("Select * From Appuntamenti Where CodicePrenotazione='PR601'").Rows.Count)
    ' Saving PR601 must delete the PRE601 header it replaces.
    Assert.Equal(0, srv.Leggi("Select * From NotificheCUPTestata Where bookingCode='PRE601'").Rows.Count)
    Assert.True(CBool(srv.Leggi("Select NotificaLavorata From NotificheCUPTestata Where bookingCode='PR601'").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub Ricetta_InvioTotaleErogatoEAnnullamento_SulServizioEInArchivio()
    servizi.Prescrivi("1500A0000000401", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50", "90.62|Emocromo|4.50")
    dialoghi(GetType(XfrmPresaInCarico)) =
      Sub(f)
        Dim presa As XfrmPresaInCarico = CType(f, XfrmPresaInCarico)
        presa.txtPrecodiceRicetta.Text = "1500A"
        presa.txtNumRicetta.Text = "0000000401"
        presa.txtCodFiscPaziente.Text = "RSYZAS75Z57P888I"
        presa.cmdPresaIncarico.PerformClick()
      End Sub
    Dim erogata As String = Nothing, statoErogata As Object = Nothing, registrata As DataRow = Nothing, totale As String = Nothing
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmGestioneRicetta)(inizio)
        frm.btnNuovaRicetta.PerformClick()
        ' First attempt without shipping date must be refused with "Inserire la Data Fine
        ' Erogazione.", asserted on Messaggi; the second attempt uses today.
        frm.txtDataSpedizione.EditValue = Nothing
        frm.mnuErogaTuttoOggi.PerformClick()
        frm.txtDataSpedizione.DateTime = Date.Today
        frm.mnuErogaTuttoOggi.PerformClick()
        frm.btnInviaTotaleErogato.PerformClick()
        ' Stub, archive, total and button state are captured before Annulla, which changes them.
        erogata = servizi.Ricetta("1500A0000000401")
        statoErogata = srv.Leggi("Select statoProcesso From RicetteErogate Where Nre='1500A0000000401'").Rows(0)(0)
        registrata = srv.Leggi("Select DataPresaInCarico, IdOperatorePresaInCarico, DataErogazione, IdOperatoreErogato, dataSpedizione From RicetteErogate Where Nre='1500A0000000401'").Rows(0)
        totale = frm.txtTotErogato.Text
        Assert.False(frm.btnInviaTotaleErogato.Enabled)
        frm.btnAnnullaErogato.PerformClick()
        frm.Close()
      End Sub)
    Assert.Contains("""statoProcesso"": ""8""", erogata)
    Assert.Contains("""quantitaErogata"": ""1""", erogata)
    Assert.Equal(8, CInt(statoErogata))
    Assert.Contains("Inserire la Data Fine Erogazione.", Messaggi)
    Assert.Equal(Date.Today, CDate(registrata("DataPresaInCarico")).Date)
    Assert.Equal(Date.Today, CDate(registrata("DataErogazione")).Date)
    ' Utente.idUtente is the user logged in by Esegui, recorded as both operators.
    Assert.Equal(Utente.idUtente, CLng(registrata("IdOperatorePresaInCarico")))
    Assert.Equal(Utente.idUtente, CLng(registrata("IdOperatoreErogato")))
    ' senza Salva: l'archivio tiene le righe e la data di spedizione inviate, la ricetta ricaricata le mostra
    Assert.Equal(Date.Today, CDate(registrata("dataSpedizione")).Date)
    Assert.All(srv.Leggi("Select statoPresc From RicetteErogateDett Where Nre='1500A0000000401'").Rows.Cast(Of DataRow), Sub(r) Assert.Equal(2, CInt(r("statoPresc"))))
    ' 25.50 + 4.50 = 30, shown without decimals.
    Assert.Equal("30", totale)
    ' Cancellation brings stub and archive back to statoProcesso 5.
    Assert.Contains("""statoProcesso"": ""5""", servizi.Ricetta("1500A0000000401"))
    Assert.Equal(5, CInt(srv.Leggi("Select statoProcesso From RicetteErogate Where Nre='1500A0000000401'").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub FattureXml_EsportaLaFatturaSceltaESegnaIlDocumento()
    srv.Esegui("Delete From DocumentiFiscali;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    ' No Where: every owner row gets these sender data for the XML.
    srv.Esegui("Update Proprietari Set RegimeFiscaleFE='RF01',Indirizzo='Via Toledo 10',Cap='80134',Pr='NA',Telefono='081000',Email='centro@example.it'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente,Indirizzo,Cap,Localita,Provincia) Values('Rossi Mario','RSYZAS75Z57P888I','Via Roma 1','80100','Napoli','NA')")
    srv.Esegui("Insert Into DocumentiFiscali(TipoDocumento,IdStruttura,dataEmissione,repartoDoc,numDocumento,dataPagamento,flagPagamentoAnticipato,flagOperazione,cfPaziente,importoEsami,importoTicket,diniegoInvioFattura,Bollo,TipoPagamento,Trasferito,EsportatoB2B,CodiceEsame1,DescEsame1) " &
               "Values('F',1,@p0,'',7,@p0,0,'I','RSYZAS75Z57P888I',30,0,0,0,1,0,0,'89.7','Visita generale')", Date.Today)
    ' IT plus the seeded PIva; earlier files are deleted so Single below finds only this run's
    ' file.
    For Each f As String In Directory.GetFiles(FileProgramma("XML", ""), "IT01234567890_*.xml")
      File.Delete(f)
    Next
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of xfrmExportFattureToXML)(inizio)
        frm.dtEmissioneDA.DateTime = Date.Today
        frm.dtEmissioneA.DateTime = Date.Today
        frm.btnFiltra.PerformClick()
        frm.grdFatture.FocusedRowHandle = 0
        frm.btnExport.PerformClick()
        frm.Close()
      End Sub)
    Dim xml As String = File.ReadAllText(Directory.GetFiles(FileProgramma("XML", ""), "IT01234567890_*.xml").Single())
    Assert.Contains("RSYZAS75Z57P888I", xml)
    ' Document number 7 inserted above becomes the invoice Numero.
    Assert.Contains("<Numero>7</Numero>", xml)
    Assert.True(CBool(srv.Leggi("Select EsportatoB2B From DocumentiFiscali").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub FattureXml_NoveEsamiConDueStrutture_NonoEsameInFatturaEContatoreDellaSolaStruttura()
    srv.Esegui("Delete From DocumentiFiscali;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I';Delete From Proprietari Where Codice='S2'")
    srv.Esegui("Update Proprietari Set RegimeFiscaleFE='RF01',Indirizzo='Via Toledo 10',Cap='80134',Pr='NA',Telefono='081000',Email='centro@example.it'")
    ' A second owner with counter 5, to check that exporting structure 1 leaves another
    ' structure's counter alone.
    srv.Esegui("Insert Into Proprietari(Codice,RagioneSociale,Localita,ProgressivoInvioFE) Values('S2','Altro Centro','Napoli',5)")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente,Indirizzo,Cap,Localita,Provincia) Values('Rossi Mario','RSYZAS75Z57P888I','Via Roma 1','80100','Napoli','NA')")
    ' Nine code/description pairs; the ninth description, Glicemia, must reach the XML.
    srv.Esegui("Insert Into DocumentiFiscali(TipoDocumento,IdStruttura,dataEmissione,repartoDoc,numDocumento,dataPagamento,flagPagamentoAnticipato,flagOperazione,cfPaziente,importoEsami,importoTicket,diniegoInvioFattura,Bollo,TipoPagamento,Trasferito,EsportatoB2B," &
               "CodiceEsame1,DescEsame1,CodiceEsame2,DescEsame2,CodiceEsame3,DescEsame3,CodiceEsame4,DescEsame4,CodiceEsame5,DescEsame5,CodiceEsame6,DescEsame6,CodiceEsame7,DescEsame7,CodiceEsame8,DescEsame8,CodiceEsame9,DescEsame9) " &
               "Values('F',1,@p0,'',8,@p0,0,'I','RSYZAS75Z57P888I',90,0,0,0,1,0,0,'1','Esame 1','2','Esame 2','3','Esame 3','4','Esame 4','5','Esame 5','6','Esame 6','7','Esame 7','8','Esame 8','9','Glicemia')", Date.Today)
    For Each f As String In Directory.GetFiles(FileProgramma("XML", ""), "IT01234567890_*.xml")
      File.Delete(f)
    Next
    Try
      Esegui(
        Sub(inizio)
          Dim frm = Apri(Of xfrmExportFattureToXML)(inizio)
          frm.dtEmissioneDA.DateTime = Date.Today
          frm.dtEmissioneA.DateTime = Date.Today
          frm.btnFiltra.PerformClick()
          frm.grdFatture.FocusedRowHandle = 0
          frm.btnExport.PerformClick()
          frm.Close()
        End Sub)
      Assert.Contains("Glicemia", File.ReadAllText(Directory.GetFiles(FileProgramma("XML", ""), "IT01234567890_*.xml").Single()))
      Assert.Equal(5, CInt(srv.Leggi("Select ProgressivoInvioFE From Proprietari Where Codice='S2'").Rows(0)(0)))
    Finally
      ' Removed even when an assertion fails, so later tests see only the seeded owner.
      srv.Esegui("Delete From Proprietari Where Codice='S2'")
    End Try
  End Sub

  ''' <summary>Un PDF di una pagina, come lo salva un programma di scrittura.</summary>
  Private Shared Function PdfSemplice(testo As String) As Byte()
    ' Catalog, page tree, page and content stream. Length covers the 21 characters around the text
    ' plus the line feed before endstream, so "Esame nella norma", 17 characters, gives 39.
    Dim oggetti As String() = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
      "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R >>", $"<< /Length {testo.Length + 22} >>" & vbLf & $"stream{vbLf}BT 50 800 Td ({testo}) Tj ET{vbLf}endstream"}
    Dim pdf As New Text.StringBuilder("%PDF-1.4" & vbLf)
    Dim posizioni As New List(Of Integer)
    For i As Integer = 0 To oggetti.Length - 1
      ' Each offset is the builder length before the object; every character is ASCII-encoded to
      ' one byte, so character offsets equal byte offsets.
      posizioni.Add(pdf.Length)
      pdf.Append($"{i + 1} 0 obj{vbLf}{oggetti(i)}{vbLf}endobj{vbLf}")
    Next
    Dim xref As Integer = pdf.Length
    ' Entry 0 is the head of the free list, so the count is objects plus one, 5 here.
    pdf.Append($"xref{vbLf}0 {oggetti.Length + 1}{vbLf}0000000000 65535 f {vbLf}")
    posizioni.ForEach(Sub(p) pdf.Append($"{p:D10} 00000 n {vbLf}"))
    ' startxref points at the xref keyword, from which readers locate the table.
    pdf.Append($"trailer{vbLf}<< /Size {oggetti.Length + 1} /Root 1 0 R >>{vbLf}startxref{vbLf}{xref}{vbLf}%%EOF{vbLf}")
    Return Text.Encoding.ASCII.GetBytes(pdf.ToString())
  End Function

  ''' <summary>Nessun referto, il paziente Rossi Mario e il medico col certificato del responsabile d'invio (Certificato, ChiavePrivata).</summary>
  Private Sub MedicoColCertificato()
    srv.Esegui("Delete From Referti;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente) Values('Rossi Mario','RSYZAS75Z57P888I')")
    ' Exportable is needed for ToXmlString(True) below to export the private parameters.
    Dim certificato As New X509Certificate2(Convert.FromBase64String(servizi.CertificatoPfx), "", X509KeyStorageFlags.Exportable)
    ' No Where: every doctor row gets the same fiscal code, DER certificate in base64 and RSA key
    ' as XML.
    srv.Esegui("Update MediciStruttura Set CodiceFiscale='VRDLCU70A01F839G', Certificato=@p0, ChiavePrivata=@p1",
               Convert.ToBase64String(certificato.RawData), CType(certificato.PrivateKey, System.Security.Cryptography.RSA).ToXmlString(True))
  End Sub

  ''' <summary>
  ''' Importa Referto dal ribbon sul medico col certificato: prima (se data) agisce sulla maschera aperta, poi i campi dai
  ''' loro elenchi, il PDF, Firma e Procedi. Restituisce il referto salvato.
  ''' </summary>
  Private Function ImportaReferto(prima As Action(Of XfrmImportaReferto)) As DataRow
    ' Starts from an empty Referti table, so Rows(0) on return is the report saved here unless
    ' prima inserted one.
    MedicoColCertificato()
    Dim file As String = Path.Combine(servizi.Dati, "referto.pdf")
    IO.File.WriteAllBytes(file, PdfSemplice("Esame nella norma"))
    Esegui(
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Importa Referto")
        ' The ribbon opens the form without blocking, so it is found among the open forms; Single
        ' throws unless exactly one is open.
        Dim importa = Application.OpenForms.OfType(Of XfrmImportaReferto)().Single()
        ' prima runs before the fields are filled, letting a test pick values early and then
        ' change the database under them.
        prima?.Invoke(importa)
        ' Each field's first button opens a lookup, answered by RispondiDialoghi with its first
        ' row.
        For Each campo In {importa.txtMedico, importa.txtPaziente, importa.txtModalita, importa.txtClassificazione, importa.txtTipologiaAttivita, importa.txtConfidenzialita}
          campo.PerformButtonClick(campo.Properties.Buttons(0))
        Next
        importa.txtFileReferto.Text = file
        importa.chkFirma.Checked = True
        importa.btnEsegui.PerformClick()
        If Not importa.IsDisposed Then importa.Close()
      End Sub)
    Return srv.Leggi("Select * From Referti").Rows(0)
  End Function

  <Fact>
  Public Sub Referto_ImportatoEFirmatoColCertificatoDelMedico_SalvatoDaInviare()
    Dim referto As DataRow = ImportaReferto(Nothing)
    Assert.Equal("RSYZAS75Z57P888I", referto("CFPaziente"))
    Assert.False(CBool(referto("Inviato")))
    Dim pdf As String = Text.Encoding.ASCII.GetString(CType(referto("FileRefertoPdf"), Byte()))
    Assert.Contains("Esame nella norma", pdf)
    ' /ByteRange in the stored PDF shows it was signed before saving, and Inviato false leaves it
    ' to be sent.
    Assert.Contains("/ByteRange", pdf)
  End Sub

  <Fact>
  Public Sub Referto_ImportatoConMedicoSenzaCertificatoDopoUnoCheLoHa_FirmatoColCertificatoSceltoDallUtente()
    Dim referto As DataRow = ImportaReferto(
      Sub(importa)
        ' The doctor is picked while still holding a certificate, then certificates are removed,
        ' so signing must fall back to the user's store and the chooser registered next.
        importa.txtMedico.PerformButtonClick(importa.txtMedico.Properties.Buttons(0))
        srv.Esegui("Update MediciStruttura Set Certificato=NULL, ChiavePrivata=NULL")
        dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
      End Sub)
    ' The key is gone only if the chooser was shown and answered.
    Assert.False(dialoghi.ContainsKey(GetType(GesLab.Net.X509Certificate2UI)))
    Assert.Contains("/ByteRange", Text.Encoding.ASCII.GetString(CType(referto("FileRefertoPdf"), Byte())))
  End Sub

  <Fact>
  Public Sub Referto_PazienteSenzaCodiceFiscaleDopoUnoCheLoHa_NonSalvatoSulPrimo()
    Try
      Dim referto As DataRow = ImportaReferto(
        Sub(importa)
          importa.txtPaziente.PerformButtonClick(importa.txtPaziente.Properties.Buttons(0))
          ' After the patient with a fiscal code is picked, the only one left has none, and the
          ' loop in ImportaReferto picks it again.
          srv.Esegui("Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I';Insert Into Pazienti(Nominativo) Values('Neri Paola')")
        End Sub)
      Assert.Equal("", referto("CFPaziente"))
    Finally
      srv.Esegui("Delete From Pazienti Where Nominativo='Neri Paola'")
    End Try
  End Sub

  <Fact>
  Public Sub Referto_AltroPazienteDopoUnSalvataggioNonRiuscito_IlRefertoDaInviareDelPrimoResta()
    Dim nonFirmato As String = Path.Combine(servizi.Dati, "nonfirmato.pdf")
    IO.File.WriteAllBytes(nonFirmato, PdfSemplice("Esame da firmare"))
    Try
      ImportaReferto(
        Sub(importa)
          For Each campo In {importa.txtMedico, importa.txtPaziente, importa.txtModalita, importa.txtClassificazione, importa.txtTipologiaAttivita, importa.txtConfidenzialita}
            campo.PerformButtonClick(campo.Properties.Buttons(0))
          Next
          ' A report for the first patient already waiting to be sent, built from the Tag values
          ' of the fields just picked.
          srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,FileRefertoPdf,Inviato,Cancellato,TipologiaStrutturaProdDoc,ClassificazionePratica,TipologiaAttivitaStruttura,LivelloConfidenzialita) " &
                     "Values(1,@p0,@p1,0,'RSYZAS75Z57P888I',@p2,0,0,@p3,@p4,@p5,'N')", importa.txtMedico.Tag, Date.Today, PdfSemplice("Esame nella norma"),
                     importa.txtModalita.Tag, importa.txtClassificazione.Tag, importa.txtTipologiaAttivita.Tag)
          ' il primo salvataggio non riesce (PDF senza firma, Firma spenta); poi si sceglie un altro paziente
          importa.txtFileReferto.Text = nonFirmato
          ' A save with the unsigned PDF and signing off, then the first patient is swapped for
          ' another, picked again by ImportaReferto before the signed save.
          importa.chkFirma.Checked = False
          importa.btnEsegui.PerformClick()
          srv.Esegui("Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I';Insert Into Pazienti(Nominativo,CFPaziente) Values('Neri Paola','NRIPLA85A41F839X')")
        End Sub)
    Finally
      srv.Esegui("Delete From Pazienti Where Nominativo='Neri Paola'")
    End Try
    ' The first patient must keep exactly the report inserted above, neither removed nor
    ' duplicated.
    Assert.Equal(1, CInt(srv.Leggi("Select count(*) From Referti Where CFPaziente='RSYZAS75Z57P888I'").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub FileC_RicettaErogataNelGiorno_ScriveAnagraficaEPrestazioniESegnaIlDettaglio()
    ' Emptied so the File C holds only the prescription inserted below.
    srv.Esegui("Delete From RicetteErogate;Delete From RicetteErogateDett")
    srv.Esegui("Insert Into RicetteErogate(IdErogatore,Nre,CfAssistito,CognomeMedico,NomeMedico,CfMedico,CodAsl,statoProcesso,prescrizioneFruita,tipoErogazioneSpec,quotaFissa,Franchigia," &
               "dataCompilazione,dataSpedizione,codEsitoVisualizzazione,codEseNaz,NonACaricoSSN,IdMedicoEsecutore,codEsenzione,codMedicoASL,classePriorita,TipoRicetta,codISTAT,EmessaFattura,InviatoFileC,InviatoFileXML,EmessoReferto,CodiceIDC9) " &
               "Values(1,'1500A0000000501','RSYZAS75Z57P888I','Verdi','Luca','VRDLCU70A01F839G','201',8,1,'','1','1',@p0,@p0,'0000','',0,1,'','1234567','P','E','063049',0,0,0,0,'')", Date.Today)
    srv.Esegui("Insert Into RicetteErogateDett(Nre,statoPresc,codProdPrestErog,descrProdPrestErog,codBranca,prezzo,qtaDaErogare,qtaErogata,codCatalogoErog,CodiceIDC9,GrpEsa,TipoVisita,InviatoFileC) " &
               "Values('1500A0000000501',2,'89.7','Visita generale','26',25.5,1,1,'89.7','','','A',0)")
    ' yyyy_MM suffix; the file names end with CodAsl 201.
    Dim mese As String = Date.Today.ToString("yyyy_MM")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmCreaFileC)(inizio)
        frm.txtAzienda.PerformButtonClick(frm.txtAzienda.Properties.Buttons(0))
        frm.txtDataFile.DateTime = Date.Today
        frm.btnCreaFile.PerformClick()
        frm.Close()
      End Sub)
    Dim anagrafica As String() = File.ReadAllLines(FileProgramma("Export", "C_ANA_" & mese & "_201.txt"))
    Dim prestazioni As String() = File.ReadAllLines(FileProgramma("Export", "C_SAN_" & mese & "_201.txt"))
    Assert.Equal(265, anagrafica(0).Length)
    ' Fixed-width 265-character record starting with CodiceRegione 150, CodiceASL 201 and
    ' CodiceSSA 123456 run together.
    Assert.Equal("150201123456", anagrafica(0).Substring(0, 12))
    Assert.Contains("VRDLCU70A01F839G", anagrafica(0))
    Assert.Contains("89.7", prestazioni(0))
    Assert.True(CBool(srv.Leggi("Select InviatoFileC From RicetteErogateDett Where Nre='1500A0000000501'").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub Ricetta_InCaricoAdAltroErogatoreEInvioParziale_RifiutoSenzaScrittureEStatoErogataInParte()
    servizi.Prescrivi("1500A0000000601", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50")
    Dim altra As String = Path.Combine(servizi.Dati, "dem", "ricette", "1500A0000000601.json")
    ' Injects statoProcesso 5 and a different erogatore ahead of "prestazioni", so the
    ' prescription is already in charge elsewhere.
    File.WriteAllText(altra, File.ReadAllText(altra).Replace("""prestazioni""", """statoProcesso"":""5"",""erogatore"":""150-201-999999"",""prestazioni"""))
    servizi.Prescrivi("1500A0000000602", "RSYZAS75Z57P888I", "89.7|Visita generale|25.50", "90.62|Emocromo|4.50")
    Esegui(
      Sub(inizio)
        Dim rifiutata = Apri(Of XfrmPresaInCarico)(inizio)
        rifiutata.txtPrecodiceRicetta.Text = "1500A"
        rifiutata.txtNumRicetta.Text = "0000000601"
        rifiutata.txtCodFiscPaziente.Text = "RSYZAS75Z57P888I"
        rifiutata.cmdPresaIncarico.PerformClick()
        If Not rifiutata.IsDisposed Then rifiutata.Close()
        ' Registered only after the refused attempt, so the timer cannot answer the form the test
        ' drives directly.
        dialoghi(GetType(XfrmPresaInCarico)) =
          Sub(f)
            Dim presa As XfrmPresaInCarico = CType(f, XfrmPresaInCarico)
            presa.txtPrecodiceRicetta.Text = "1500A"
            presa.txtNumRicetta.Text = "0000000602"
            presa.txtCodFiscPaziente.Text = "RSYZAS75Z57P888I"
            presa.cmdPresaIncarico.PerformClick()
          End Sub
        Dim frm = Apri(Of XfrmGestioneRicetta)(inizio)
        frm.btnNuovaRicetta.PerformClick()
        frm.txtDataSpedizione.DateTime = Date.Today
        frm.grdVista.FocusedRowHandle = 0
        frm.mnuErogaOggi.PerformClick()
        ' Only row 0 was delivered before the partial send.
        frm.btnInviaParzialeErogato.PerformClick()
        Assert.False(frm.btnInviaParzialeErogato.Enabled)
        frm.Close()
      End Sub)
    Assert.Contains(Messaggi, Function(m) m = "Ricetta in carico ad altro erogatore")
    Assert.Equal(0, CInt(srv.Leggi("Select count(*) From RicetteErogate Where Nre='1500A0000000601'").Rows(0)(0)))
    Dim parziale As String = servizi.Ricetta("1500A0000000602")
    Assert.Contains("""statoProcesso"": ""7""", parziale)
    ' Splitting on the text yields one piece more than its occurrences: two pieces give 1, one
    ' line delivered of two.
    Assert.Equal(1, parziale.Split({"""quantitaErogata"": ""1"""}, StringSplitOptions.None).Length - 1)
    Assert.Equal(7, CInt(srv.Leggi("Select statoProcesso From RicetteErogate Where Nre='1500A0000000602'").Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub ResponsabileInvio_CertificatoSceltoDallArchivioDellUtente_SalvatoEPoiModificatoNellaStessaRiga()
    srv.Esegui("Delete From ResponsabiliInvioReferto")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmResponsabiliInvioReferto)(inizio)
        frm.btnNuovo.PerformClick()
        frm.txtNominativo.Text = "Dott. Verdi"
        frm.txtCodFisc.Text = "VRDLCU70A01F839G"
        frm.txtRuolo.PerformButtonClick(frm.txtRuolo.Properties.Buttons(0))
        ' Registered before the click because the chooser opens as a dialog and blocks it.
        dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
        frm.txtCertificato.PerformButtonClick(frm.txtCertificato.Properties.Buttons(0))
        frm.btnSalva.PerformClick()
        frm.btnModifica.PerformClick()
        frm.txtPinCode.Text = "1234"
        frm.btnSalva.PerformClick()
        frm.Close()
      End Sub)
    Dim righe As DataTable = srv.Leggi("Select PinCode, Certificato From ResponsabiliInvioReferto")
    ' Modify then Save must update the same row, not add a second.
    Assert.Equal(1, righe.Rows.Count)
    Assert.Equal("1234", righe.Rows(0)("PinCode"))
    Dim certificato As New System.Security.Cryptography.X509Certificates.X509Certificate2(Convert.FromBase64String(CStr(righe.Rows(0)("Certificato"))))
    Assert.Equal("CN=VRDLCU70A01F839G", certificato.Subject)
    Assert.True(certificato.HasPrivateKey)
  End Sub

  <Fact>
  Public Sub FirmaMassiva_RefertoScartatoPerFirma_FirmatoColCertificatoDellUtenteETornaDaInviare()
    srv.Esegui("Delete From Referti;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente) Values('Rossi Mario','RSYZAS75Z57P888I')")
    srv.Esegui("Update MediciStruttura Set CodiceFiscale='VRDLCU70A01F839G'")
    ' A report already sent and rejected with EsitoInvio 2 for missing signature.
    srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,FileRefertoPdf,Inviato,EsitoInvio,EsitoControllo,Cancellato) " &
               "Values(1,(Select min(idMedico) From MediciStruttura),@p0,0,'RSYZAS75Z57P888I',@p1,1,2,'Firma non presente',0)", Date.Today, PdfSemplice("Esame nella norma"))
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmFirmaMassiva)(inizio)
        frm.txtMedicoRefertante.PerformButtonClick(frm.txtMedicoRefertante.Properties.Buttons(0))
        frm.rdFiltro.SelectedIndex = 1
        frm.btnFiltra.PerformClick()
        frm.grdVista.FocusedRowHandle = 0
        dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
        frm.btnFirma.PerformClick()
        frm.Close()
      End Sub)
    Dim referto As DataRow = srv.Leggi("Select Inviato, FileRefertoPdf From Referti").Rows(0)
    ' Signing resets Inviato so the report goes out again.
    Assert.False(CBool(referto("Inviato")))
    Dim pdf As String = Text.Encoding.ASCII.GetString(CType(referto("FileRefertoPdf"), Byte()))
    Assert.Contains("Esame nella norma", pdf)
    Assert.Contains("/ByteRange", pdf)
  End Sub

  <Fact>
  Public Sub FirmaMassiva_RefertoNonLeggibileConVecchioFileSulDisco_NonFirmatoEGliAltriFirmati()
    srv.Esegui("Delete From Referti;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente) Values('Rossi Mario','RSYZAS75Z57P888I')")
    srv.Esegui("Update MediciStruttura Set CodiceFiscale='VRDLCU70A01F839G'")
    ' The older report has no PDF in the archive; a file named after its IdReferto is then written
    ' into the Pdf folder.
    srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,Inviato,Cancellato) " &
               "Values(1,(Select min(idMedico) From MediciStruttura),@p0,0,'RSYZAS75Z57P888I',0,0)", Date.Today.AddDays(-1))
    srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,FileRefertoPdf,Inviato,Cancellato) " &
               "Values(1,(Select min(idMedico) From MediciStruttura),@p0,0,'RSYZAS75Z57P888I',@p1,0,0)", Date.Today, PdfSemplice("Esame nella norma"))
    Dim referti As DataTable = srv.Leggi("Select IdReferto From Referti Order By DataReferto")
    IO.File.WriteAllBytes(Path.Combine(Application.StartupPath, "Pdf", referti.Rows(0)(0).ToString & "RefertoPDF.PDF"), PdfSemplice("Esame vecchio"))
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmFirmaMassiva)(inizio)
        frm.txtMedicoRefertante.PerformButtonClick(frm.txtMedicoRefertante.Properties.Buttons(0))
        frm.rdFiltro.SelectedIndex = 0
        frm.btnFiltra.PerformClick()
        frm.gridVista.SelectAll()
        dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
        frm.btnFirma.PerformClick()
        frm.Close()
      End Sub)
    Dim pdf As DataTable = srv.Leggi("Select FileRefertoPdf From Referti Order By DataReferto")
    ' The report without PDF stays empty in the archive despite the old file on disk.
    Assert.Equal(DBNull.Value, pdf.Rows(0)(0))
    Assert.Contains("/ByteRange", Text.Encoding.ASCII.GetString(CType(pdf.Rows(1)(0), Byte())))
    ' Only the report with a PDF counts as signed.
    Assert.Contains("N° 1 referti firmati con successo.", Messaggi)
  End Sub

  <Fact>
  Public Sub Referto_CaricatoSulFascicolo_CancellatoDallaPiattaformaColCertificatoDellUtente()
    srv.Esegui("Delete From Referti;Delete From ResponsabiliInvioReferto;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente) Values('Rossi Mario','RSYZAS75Z57P888I')")
    srv.Esegui("Update MediciStruttura Set CodiceFiscale='VRDLCU70A01F839G', IdRuolo=(Select IdRuolo From FSE_Ruoli Where Valore='AAS')")
    srv.Esegui("Insert Into ResponsabiliInvioReferto(IdStruttura,Nominativo,CodiceFiscale,PinCode,IdRuolo,Obsoleto,Certificato) Values(1,'Dott. Verdi','VRDLCU70A01F839G','1234',(Select IdRuolo From FSE_Ruoli Where Valore='AAS'),0,@p0)", servizi.CertificatoPfx)
    Dim firmato As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4" & vbLf & "<</Type /Sig /Filter /Adobe.PPKLite /SubFilter /adbe.pkcs7.detached /ByteRange [0 10 20 30] /Contents <00>>>" & vbLf & "%%EOF")
    srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,FileRefertoPdf,Inviato,Cancellato,TipologiaStrutturaProdDoc,ClassificazionePratica,TipologiaAttivitaStruttura,LivelloConfidenzialita) " &
               "Values(1,(Select min(idMedico) From MediciStruttura),@p0,0,'RSYZAS75Z57P888I',@p1,0,0,'Ospedale','AD_PSC001','CON','N')", Date.Today, firmato)
    Esegui(
      Sub(inizio)
        Dim invio = Apri(Of XfrmInvioReferto)(inizio)
        invio.txtResponsabileInvio.PerformButtonClick(invio.txtResponsabileInvio.Properties.Buttons(0))
        invio.btnFiltra.PerformClick()
        invio.grdVista.FocusedRowHandle = 0
        invio.btnInvia.PerformClick()
        Dim controllo = Apri(Of XfrmControlloEsitoInvioReferti)(inizio)
        controllo.txtResponsabileInvio.PerformButtonClick(controllo.txtResponsabileInvio.Properties.Buttons(0))
        controllo.btnEsegui.PerformClick()
        controllo.Close()
        invio.Close()
        ' Opened by IdReferto outside the MDI parent; deleting asks for a certificate through the
        ' chooser registered next.
        Dim visualizza As New XfrmVisualizzaReferto(CInt(srv.Leggi("Select IdReferto From Referti").Rows(0)(0)))
        visualizza.Show()
        Attendi(Function() visualizza.Visible)
        dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
        visualizza.btnElimina.PerformClick()
        If Not visualizza.IsDisposed Then visualizza.Close()
      End Sub)
    Dim referto As DataRow = srv.Leggi("Select Cancellato, TMP_RiferimentoDocumento From Referti").Rows(0)
    Assert.True(CBool(referto("Cancellato")))
    ' The stub records the deletion in fse/<TMP_RiferimentoDocumento>/metadati.xml.
    Assert.Contains("Stato=""CANCELLATO""", File.ReadAllText(Path.Combine(servizi.Dati, "fse", CStr(referto("TMP_RiferimentoDocumento")), "metadati.xml")))
  End Sub

  ''' <summary>Sceglie in ogni campo il primo elemento, scrive il referto e lo salva firmato (confermando XfrmEditReferto).</summary>
  Private Sub CompilaEFirma(frm As XfrmReferto)
    ' Confirms XfrmEditReferto once if it appears as a dialog during saving.
    dialoghi(GetType(XfrmEditReferto)) = Sub(f) CType(f, XfrmEditReferto).btnConferma.PerformClick()
    For Each campo In {frm.txtMedico, frm.txtPaziente, frm.txtModalita, frm.txtClassificazione, frm.txtTipologiaAttivita, frm.txtConfidenzialita}
      campo.PerformButtonClick(campo.Properties.Buttons(0))
    Next
    frm.txtReferto.Text = "Emocromo nella norma"
    frm.chkFirma.Checked = True
    frm.btnEsegui.PerformClick()
    If Not frm.IsDisposed Then frm.Close()
  End Sub

  <Fact>
  Public Sub Referto_PazienteSceltoNellaMaschera_SalvatoEFirmatoColCertificatoDelMedico()
    MedicoColCertificato()
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmReferto)(inizio)
        CompilaEFirma(frm)
      End Sub)
    Dim referto As DataRow = srv.Leggi("Select * From Referti").Rows(0)
    Assert.Equal("RSYZAS75Z57P888I", referto("CFPaziente"))
    Assert.Equal("Emocromo nella norma", referto("Referto"))
    Dim pdf As String = Text.Encoding.ASCII.GetString(CType(referto("FileRefertoPdf"), Byte()))
    Assert.Contains("RSYZAS75Z57P888I", pdf)
    Assert.Contains("/ByteRange", pdf)
  End Sub

  <Fact>
  Public Sub Referto_MedicoSenzaCertificatoDopoUnoCheLoHa_FirmatoColCertificatoSceltoDallUtente()
    MedicoColCertificato()
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmReferto)(inizio)
        frm.txtMedico.PerformButtonClick(frm.txtMedico.Properties.Buttons(0))
        srv.Esegui("Update MediciStruttura Set Certificato=NULL, ChiavePrivata=NULL")
        dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
        CompilaEFirma(frm)
      End Sub)
    ' A missing key proves the certificate chooser appeared.
    Assert.False(dialoghi.ContainsKey(GetType(GesLab.Net.X509Certificate2UI)))
    Assert.Contains("/ByteRange", Text.Encoding.ASCII.GetString(CType(srv.Leggi("Select FileRefertoPdf From Referti").Rows(0)(0), Byte())))
  End Sub

  <Fact>
  Public Sub ResponsabiliInvio_ModificatiUnoColCertificatoEUnoSenza_OgnunoTieneIlSuo()
    srv.Esegui("Delete From ResponsabiliInvioReferto")
    srv.Esegui("Insert Into ResponsabiliInvioReferto(IdStruttura,Nominativo,CodiceFiscale,PinCode,IdRuolo,Obsoleto,Certificato) Values(1,'Dott. Verdi','VRDLCU70A01F839G','1234',(Select IdRuolo From FSE_Ruoli Where Valore='AAS'),0,@p0)", servizi.CertificatoPfx)
    ' The second sender has an empty Certificato.
    srv.Esegui("Insert Into ResponsabiliInvioReferto(IdStruttura,Nominativo,CodiceFiscale,PinCode,IdRuolo,Obsoleto,Certificato) Values(1,'Dott. Bianchi','BNCGNN70A01F839K','5678',(Select IdRuolo From FSE_Ruoli Where Valore='AAS'),0,'')")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmResponsabiliInvioReferto)(inizio)
        frm.btnModifica.PerformClick()
        frm.btnSalva.PerformClick()
        ' Moves to the second row to repeat Modify and Save there.
        frm.btnScorriAvanti.PerformClick()
        frm.btnModifica.PerformClick()
        frm.btnSalva.PerformClick()
        frm.Close()
      End Sub)
    Dim righe As DataTable = srv.Leggi("Select Certificato From ResponsabiliInvioReferto Order By IdResponsabile")
    Dim certificato As New X509Certificate2(Convert.FromBase64String(CStr(righe.Rows(0)(0))))
    Assert.Equal("CN=VRDLCU70A01F839G", certificato.Subject)
    Assert.True(certificato.HasPrivateKey)
    ' Saving the row without certificate must not copy the first row's certificate.
    Assert.Equal("", righe.Rows(1)(0))
  End Sub

  ''' <summary>Il paziente Rossi Mario, il medico col ruolo AAS e il responsabile d'invio Dott. Verdi col suo certificato; nessun referto.</summary>
  Private Sub ResponsabileColCertificato()
    srv.Esegui("Delete From Referti;Delete From ResponsabiliInvioReferto;Delete From Pazienti Where CFPaziente='RSYZAS75Z57P888I'")
    srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente) Values('Rossi Mario','RSYZAS75Z57P888I')")
    srv.Esegui("Update MediciStruttura Set CodiceFiscale='VRDLCU70A01F839G', IdRuolo=(Select IdRuolo From FSE_Ruoli Where Valore='AAS')")
    srv.Esegui("Insert Into ResponsabiliInvioReferto(IdStruttura,Nominativo,CodiceFiscale,PinCode,IdRuolo,Obsoleto,Certificato) Values(1,'Dott. Verdi','VRDLCU70A01F839G','1234',(Select IdRuolo From FSE_Ruoli Where Valore='AAS'),0,@p0)", servizi.CertificatoPfx)
  End Sub

  ''' <summary>Un referto firmato del medico, da inviare.</summary>
  Private Sub RefertoDaInviare()
    Dim firmato As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4" & vbLf & "<</Type /Sig /Filter /Adobe.PPKLite /SubFilter /adbe.pkcs7.detached /ByteRange [0 10 20 30] /Contents <00>>>" & vbLf & "%%EOF")
    srv.Esegui("Insert Into Referti(IdStruttura,IdMedicoRefertante,DataReferto,Oscuramento,CFPaziente,FileRefertoPdf,Inviato,Cancellato,TipologiaStrutturaProdDoc,ClassificazionePratica,TipologiaAttivitaStruttura,LivelloConfidenzialita) " &
               "Values(1,(Select min(idMedico) From MediciStruttura),@p0,0,'RSYZAS75Z57P888I',@p1,0,0,'Ospedale','AD_PSC001','CON','N')", Date.Today, firmato)
  End Sub

  ''' <summary>Al posto del responsabile scelto c'è il Dott. Bianchi, senza certificato in archivio: lo si sceglie nel campo.</summary>
  Private Sub ScegliResponsabileSenzaCertificato(campo As DevExpress.XtraEditors.ButtonEdit)
    srv.Esegui("Delete From ResponsabiliInvioReferto")
    srv.Esegui("Insert Into ResponsabiliInvioReferto(IdStruttura,Nominativo,CodiceFiscale,PinCode,IdRuolo,Obsoleto,Certificato) Values(1,'Dott. Bianchi','BNCGNN70A01F839K','5678',(Select IdRuolo From FSE_Ruoli Where Valore='AAS'),0,'')")
    ' With this sender the only row, the lookup picks it, replacing the one chosen earlier.
    campo.PerformButtonClick(campo.Properties.Buttons(0))
    dialoghi(GetType(GesLab.Net.X509Certificate2UI)) = AddressOf ScegliCertificato
  End Sub

  <Fact>
  Public Sub InvioReferti_SceltoPoiUnResponsabileSenzaCertificato_ChiedeIlCertificatoDellUtente()
    ResponsabileColCertificato()
    RefertoDaInviare()
    Esegui(
      Sub(inizio)
        Dim invio = Apri(Of XfrmInvioReferto)(inizio)
        invio.txtResponsabileInvio.PerformButtonClick(invio.txtResponsabileInvio.Properties.Buttons(0))
        ScegliResponsabileSenzaCertificato(invio.txtResponsabileInvio)
        invio.btnFiltra.PerformClick()
        invio.grdVista.FocusedRowHandle = 0
        invio.btnInvia.PerformClick()
        invio.Close()
      End Sub)
    Assert.False(dialoghi.ContainsKey(GetType(GesLab.Net.X509Certificate2UI)))
  End Sub

  <Fact>
  Public Sub ControlloEsito_SceltoPoiUnResponsabileSenzaCertificato_ChiedeIlCertificatoDellUtente()
    ResponsabileColCertificato()
    Esegui(
      Sub(inizio)
        Dim controllo = Apri(Of XfrmControlloEsitoInvioReferti)(inizio)
        controllo.txtResponsabileInvio.PerformButtonClick(controllo.txtResponsabileInvio.Properties.Buttons(0))
        ' First run with the sender holding a certificate; after the switch the second run must
        ' ask for the user's.
        controllo.btnEsegui.PerformClick()
        ScegliResponsabileSenzaCertificato(controllo.txtResponsabileInvio)
        controllo.btnEsegui.PerformClick()
        controllo.Close()
      End Sub)
    Assert.False(dialoghi.ContainsKey(GetType(GesLab.Net.X509Certificate2UI)))
  End Sub

  <Fact>
  Public Sub InvioReferti_RefertoDelMedicoSenzaRuolo_NonPartaColRefertoPrecedente()
    ResponsabileColCertificato()
    RefertoDaInviare()
    Esegui(
      Sub(inizio)
        Dim invio = Apri(Of XfrmInvioReferto)(inizio)
        invio.txtResponsabileInvio.PerformButtonClick(invio.txtResponsabileInvio.Properties.Buttons(0))
        For i As Integer = 1 To 2
          If i = 2 Then
            ' Second pass: doctors lose their role and a new report is added, which must stay
            ' unsent.
            srv.Esegui("Update MediciStruttura Set IdRuolo=NULL")
            RefertoDaInviare()
          End If
          invio.btnFiltra.PerformClick()
          invio.grdVista.FocusedRowHandle = 0
          invio.btnInvia.PerformClick()
        Next
        invio.Close()
      End Sub)
    Dim referti As DataTable = srv.Leggi("Select Inviato From Referti Order By IdReferto")
    Assert.True(CBool(referti.Rows(0)("Inviato")))
    Assert.False(CBool(referti.Rows(1)("Inviato")))
  End Sub

  <Fact>
  Public Sub ControlloEsito_ResponsabileSenzaRuolo_NonDaAlRefertoLEsitoDelPrecedente()
    ResponsabileColCertificato()
    RefertoDaInviare()
    Esegui(
      Sub(inizio)
        Dim invio = Apri(Of XfrmInvioReferto)(inizio)
        invio.txtResponsabileInvio.PerformButtonClick(invio.txtResponsabileInvio.Properties.Buttons(0))
        Dim controllo = Apri(Of XfrmControlloEsitoInvioReferti)(inizio)
        controllo.txtResponsabileInvio.PerformButtonClick(controllo.txtResponsabileInvio.Properties.Buttons(0))
        For i As Integer = 1 To 2
          If i = 2 Then RefertoDaInviare()
          invio.btnFiltra.PerformClick()
          invio.grdVista.FocusedRowHandle = 0
          invio.btnInvia.PerformClick()
          ' On the second pass the sender loses the role after sending and before the outcome
          ' check.
          If i = 2 Then srv.Esegui("Update ResponsabiliInvioReferto Set IdRuolo=NULL")
          controllo.btnEsegui.PerformClick()
        Next
        controllo.Close()
        invio.Close()
      End Sub)
    Dim referti As DataTable = srv.Leggi("Select Inviato, EsitoInvio, RiferimentoDocumento From Referti Order By IdReferto")
    Assert.Equal(1, CInt(referti.Rows(0)("EsitoInvio")))
    Assert.True(CBool(referti.Rows(1)("Inviato")))
    ' The second report must not receive the first one's document reference.
    Assert.NotEqual(referti.Rows(0)("RiferimentoDocumento"), referti.Rows(1)("RiferimentoDocumento"))
  End Sub

  ''' <summary>
  ''' Climbs from the test assembly's folder one parent at a time until GesLab.sln is found, using
  ''' the function name as the result variable.
  ''' </summary>
  Private Shared Function Radice() As String
    Radice = Path.GetDirectoryName(GetType(ServicesTests).Assembly.Location)
    Do Until File.Exists(Path.Combine(Radice, "GesLab.sln"))
      Radice = Path.GetDirectoryName(Radice)
    Loop
  End Function

End Class
