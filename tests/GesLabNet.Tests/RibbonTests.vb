Imports GesLab.Net
Imports Microsoft.Win32

''' <summary>
''' Le voci del ribbon della finestra principale (frmInizio.Ribbon.vb): maschere figlie a istanza unica,
''' archivi sulla griglia generica, nuovo accesso, temi, verifica aggiornamenti, chiusura.
''' </summary>
Partial Public Class ScreensTests

  <Fact>
  Public Sub Ribbon_VoceDiMaschera_UnaSolaIstanzaFigliaEContatoreCheTornaAllaChiusura()
    Esegui(
      Sub(inizio)
        ' m_ChildFormNumber counts the open child forms. It is read first so the checks below are
        ' relative to it.
        Dim aperte As Integer = m_ChildFormNumber
        Avvio.PremiPulsante(inizio, "Anagrafica Utenti")
        ' The item is pressed twice, but Single and the +1 on the counter show that the second
        ' press opens no new instance.
        Avvio.PremiPulsante(inizio, "Anagrafica Utenti")
        Dim utenti As XfrmUtenti = Application.OpenForms.OfType(Of XfrmUtenti)().Single()
        Assert.Same(inizio, utenti.MdiParent)
        Assert.Equal(aperte + 1, m_ChildFormNumber)
        utenti.Close()
        ' Closing the child brings the counter back to where it started.
        Assert.Equal(aperte, m_ChildFormNumber)
        Avvio.PremiPulsante(inizio, "Agenda ")
        ' The agenda form lives in another assembly, so it is found by the full name of its type.
        Dim agenda As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType().FullName = "LabAgenda.frmAgenda")
        Assert.Same(inizio, agenda.MdiParent)
        agenda.Close()
      End Sub)
  End Sub

  <Fact>
  Public Sub Ribbon_ArchivioSenzaMaschera_ApreLaGrigliaSullaTabella()
    Esegui(
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Pazienti")
        ' RigaGriglia holds the cells of the row that RispondiDialoghi chooses, which is the first
        ' one. Index 1 is the name and index 2 the fiscal code of the patient seeded in the
        ' constructor.
        Assert.Equal("Bianchi Anna", RigaGriglia(1))
        Assert.Equal("BNCNNA80A41F839X", RigaGriglia(2))
        Avvio.PremiPulsante(inizio, "Comuni/ASL")
        Assert.Equal("0", RigaGriglia(0))
      End Sub)
  End Sub

  <Fact>
  Public Sub Ribbon_Login_RientraConUnAltroUtenteESullaSuaStruttura()
    ' The user is deleted before it is inserted, because the fixture database is shared by the
    ' tests of this class and may still hold the row.
    srv.Esegui("Delete From Utenti Where Utente='Mario'")
    srv.Esegui("Insert Into Utenti(Utente,Password,IdStruttura,IdMedico,TipoUtente) Values('Mario','pw',1,1,2)")
    ' The three credential pairs are used in order: at startup, at the first Login, and at the
    ' second Login.
    Dim avvio = New Avvio({"Admin", "admin"}, {"Mario", "pw"}, {"Admin", "admin"})
    avvio.AzionePrincipale =
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Anagrafica Utenti")
        Avvio.PremiPulsante(inizio, "Login")
        ' Login closes the open child forms before the new session starts.
        Assert.Empty(Application.OpenForms.OfType(Of XfrmUtenti)())
        Assert.Equal("Mario", inizio.stsUtente.Text)
        Assert.Equal("Centro Prova", inizio.stsAzienda.Text)
        Assert.Equal(1, CInt(Utente.IdMedico))
        ' l'amministratore che esce dalla scelta resta senza struttura, non con quella di Mario
        Avvio.PremiPulsante(inizio, "Login")
        ' The second Login goes back to Admin, whose structure is not chosen, so the company label
        ' is left empty.
        Assert.True(String.IsNullOrEmpty(inizio.stsAzienda.Text))
      End Sub
    avvio.Esegui()
  End Sub

  <Fact>
  Public Sub Ribbon_MascheraRiapertaDopoLUltimaChiusa_LavoraSullaStrutturaDellUtente()
    srv.Esegui("Delete From Utenti Where Utente='Luisa'")
    srv.Esegui("Insert Into Utenti(Utente,Password,IdStruttura,IdMedico,TipoUtente) Values('Luisa','pw',1,0,1)")
    Dim avvio = New Avvio({"Luisa", "pw"})
    avvio.AzionePrincipale =
      Sub(inizio)
        ' The counter is reset to 0, so closing the first form leaves no child counted when the
        ' second is opened.
        m_ChildFormNumber = 0
        Apri(Of XfrmBudgetAnnuali)(inizio, "Budget Annuali").Close()
        Dim frm = Apri(Of XfrmBudgetAnnuali)(inizio, "Budget Annuali")
        ' The reopened form shows the structure of the user inserted above (IdStruttura 1).
        Assert.Equal("Centro Prova", frm.lblStruttura.Text)
        frm.Close()
      End Sub
    avvio.Esegui()
  End Sub

  <Fact>
  Public Sub Ribbon_StrutturaDaScegliereDiNuovo_IlDialogoMostraQuellaCaricata()
    Dim mostrate As New List(Of String)
    Dim avvio = New Avvio({"Admin", "admin"})
    ' all'avvio si sceglie la struttura dall'elenco; la seconda volta si preme solo OK
    avvio.SceltaStruttura =
      Sub(s)
        ' Only on the first call is the lookup button of txtAzienda pressed. RispondiDialoghi
        ' answers the grid that opens with its first row.
        If mostrate.Count = 0 Then s.txtAzienda.PerformButtonClick(s.txtAzienda.Properties.Buttons(0))
        s.btnOk.PerformClick()
        ' Each entry pairs the text shown in the dialog with the name of the loaded structure at
        ' that moment.
        mostrate.Add(s.txtAzienda.Text & "|" & Struttura.NomeStruttura)
      End Sub
    avvio.AzionePrincipale =
      Sub(inizio)
        m_ChildFormNumber = 0
        Apri(Of XfrmBudgetAnnuali)(inizio, "Budget Annuali").Close()
        Apri(Of XfrmBudgetAnnuali)(inizio, "Budget Annuali").Close()
      End Sub
    ' This test does not use Esegui, whose timer only starts inside AzionePrincipale. The timer
    ' here runs from the beginning, so grids opened during startup are answered too.
    Using risposte As New Threading.Timer(AddressOf RispondiDialoghi, Nothing, 200, 200)
      avvio.Esegui()
    End Using
    ' The first dialog loads the structure; the second one shows an empty field and leaves the
    ' structure name empty.
    Assert.Equal({"Centro Prova|Centro Prova", "|"}, mostrate)
  End Sub

  <Fact>
  Public Sub Ribbon_FirmaRefertoMassiva_LaChiusuraScalaUnaMaschera()
    Esegui(
      Sub(inizio)
        Dim aperte As Integer = m_ChildFormNumber
        ' Closing with btnEsci must lower the counter just like Close does.
        Apri(Of XfrmFirmaMassiva)(inizio, "Firma Referto Massiva").btnEsci.PerformClick()
        Assert.Equal(aperte, m_ChildFormNumber)
      End Sub)
  End Sub

  <Fact>
  Public Sub Ribbon_ServiziSenzaStruttura_AvvisanoELaProceduraContinua()
    Dim avvio = New Avvio({"Admin", "admin"})
    avvio.AzionePrincipale =
      Sub(inizio)
        ' With Struttura set to Nothing, every service below finds no structure loaded.
        Struttura = Nothing
        Dim frm = Apri(Of XfrmEromatoMensile)(inizio, "Scarica Lista Erogato ")
        frm.btnPrelevaCsv.PerformClick()
        frm.btnPdfTransazioni.PerformClick()
        frm.Close()
        Avvio.PremiPulsante(inizio, "Ricetta Elettronica")
        Dim presa = Application.OpenForms.OfType(Of XfrmPresaInCarico)().Single()
        presa.txtNumRicetta.Text = "0000000401"
        presa.txtCodFiscPaziente.Text = "RSSMRA80A01F839W"
        presa.cmdPresaIncarico.PerformClick()
        presa.Close()
        Dim telematico = Apri(Of XfrmTelematico)(inizio, "Preleva Ricevuta Invio Spese Sanitarie")
        telematico.txtProtocollo.Text = "1"
        telematico.btnPrelevaRic.PerformClick()
        telematico.btnPrelevaCsv.PerformClick()
        telematico.Close()
        Dim fileC = Apri(Of XfrmCreaFileC)(inizio, "Crea file x Sinfonia")
        fileC.btnCreaFile.PerformClick()
        fileC.Close()
      End Sub
    avvio.Esegui()
    ' Six warnings and five structure dialogs, and the main action still runs to its end.
    Assert.Equal(6, avvio.Messaggi.Where(Function(m) m = "Nessuna struttura Selezionata").Count())
    Assert.Equal(5, avvio.Finestre.Where(Function(f) f = "frmSelezionaStruttura").Count())
  End Sub

  <Fact>
  Public Sub Ribbon_NotificaCUPConAgendaNonCollegata_AvvisaELaProceduraContinua()
    ' Both tables are emptied so only the notification seeded below is processed.
    srv.Esegui("Delete From NotificheCUPTestata;Delete From NotificheCUPCorpo")
    srv.Esegui("Insert Into NotificheCUPTestata(TipoMovimento,bookingCode,externalDiaryId,personIdentifier,DataNotifica) Values(1,'PR9','AGX','BNCNNA80A41F839X',@p0)", Date.Now)
    srv.Esegui("Insert Into NotificheCUPCorpo(idTestata,bookingCode,admissionCode,curCode,prescriptionNumber,scheduledDateTime) " &
               "Values((Select max(idProg) From NotificheCUPTestata),'PR9','ACC9','89.7','1500A0000000309',@p0)", Date.Today.AddDays(1))
    Dim esito As Avvio = Esegui(
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Notifiche CUP")
        ' Attendi waits up to 20 seconds for the appointment form to go away before the next item
        ' is pressed.
        Attendi(Function() Not Application.OpenForms.OfType(Of XfrmAppuntamentoCUP)().Any())
        Avvio.PremiPulsante(inizio, "Pazienti")
        ' The patient grid opening afterwards shows the procedure still works after the warning.
        Assert.Equal("Bianchi Anna", RigaGriglia(1))
      End Sub)
    Assert.Contains(esito.Messaggi, Function(m) m.Contains("Agenda AGX non collegata"))
  End Sub

  <Fact>
  Public Sub Ribbon_TemiAggiornamentoEChiudiProcedura()
    Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "geslab_agg_" & Guid.NewGuid.ToString("N"))
    IO.Directory.CreateDirectory(cartella)
    IO.File.WriteAllText(IO.Path.Combine(cartella, "Versione.txt"), "9.9.0.0")
    ' HttpDownload is a module value that the update check reads. It is saved here and restored in
    ' Finally.
    Dim indirizzo As String = HttpDownload
    Try
      Esegui(
        Sub(inizio)
          DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("Office 2019 Colorful")
          Avvio.PremiPulsante(inizio, "Salva Impostazioni")
          ' Salva Impostazioni writes the current skin to the Skin value under the program's key
          ' in HKEY_CURRENT_USER.
          Assert.Equal("Office 2019 Colorful", Registry.GetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", ""))
          Avvio.PremiPulsante(inizio, "Ripristina Impostazioni Iniziali")
          Assert.Equal(SkinDefault, DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)
          Assert.Equal(SkinDefault, Registry.GetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", ""))
          ' The folder is given as a file URI with a trailing slash, so it acts as the base
          ' address for Versione.txt.
          HttpDownload = New Uri(cartella & "/").AbsoluteUri
          Avvio.PremiPulsante(inizio, "Aggiornamento Procedura")
          Dim avviso As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Aggiornamento Procedura")
          ' The notice has a single label, which must contain the version written in Versione.txt.
          Assert.Contains("9.9.0.0", avviso.Controls.OfType(Of Label)().Single().Text)
          avviso.Close()
          Avvio.PremiPulsante(inizio, "Chiudi Procedura")
          ' Chiudi Procedura disposes the main form itself.
          Assert.True(inizio.IsDisposed)
        End Sub)
    Finally
      HttpDownload = indirizzo
      IO.Directory.Delete(cartella, True)
    End Try
  End Sub

End Class
