Imports System.IO
Imports DevExpress.XtraBars
Imports Microsoft.Win32
Imports Media.Base.Framework

Partial Public Class frmInizio
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Apertura delle maschere"

    ''' <summary>
    ''' Apre la maschera come figlia della finestra principale, una sola istanza alla volta. Il
    ''' contatore delle maschere aperte sale qui e scende nel FormClosing della maschera
    ''' (Conta=False per le maschere che non lo scalano).
    ''' </summary>
    Private Sub ApriForm(Of T As {Form, New})(Optional ByVal Conta As Boolean = True)
        ' The type name is the lookup key. Application.OpenForms(name) finds the form whose Name
        ' matches, and ?. covers the case where it returns Nothing.
        If VerificaFormAperto(GetType(T).Name) Then
            Application.OpenForms(GetType(T).Name)?.Activate()
            Exit Sub
        End If
        ' Makes sure a struttura is chosen before any form opens, since the struttura may have
        ' been emptied (for example after a new login).
        If Struttura.IdStruttura = 0 Then CaricaStruttura()
        Dim frm As New T
        ' The counter goes up only after New T has succeeded, so a failing constructor does not
        ' leave it raised. With Conta=False (XfrmPresaInCarico) it is not touched.
        If Conta Then m_ChildFormNumber += 1
        ' MdiParent is set before Show so the form opens inside the main window.
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' Archivio senza maschera propria: la griglia generica sulla tabella, con le colonne
    ''' preparate da AddColumnsGridRicerca (coppie didascalia/campo; la prima, la chiave, nascosta).
    ''' </summary>
    Private Sub ApriArchivio(ByVal Titolo As String, ByVal NomeFile As String, ByVal Query As String, ParamArray Colonne() As String)
        ' Colonne holds caption/field pairs, read two at a time. i \ 2 is the column position, so
        ' 14 strings give columns 0 to 6. The first pair gets width 0 and i > 0 = False; the rest
        ' get width 150. An odd count fails at Colonne(i + 1).
        For i As Integer = 0 To Colonne.Length - 1 Step 2
            AddColumnsGridRicerca(i \ 2, Colonne(i), Colonne(i + 1), IIf(i = 0, 0, 150), , , DevExpress.XtraGrid.ColumnSortMode.DisplayText, i > 0)
        Next
        ' frmGriglia is used as a shared default instance, so its properties are set just before
        ' each ShowDialog. Being modal, the call returns only after the grid closes, and callers
        ' then read the chosen row from RigaGriglia.
        frmGriglia.TitoloGriglia = Titolo
        frmGriglia.nomefileVisualizzazione = NomeFile
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = Query
        frmGriglia.ShowDialog(Me)
        ' Clears the title so the next use of the shared grid does not inherit it.
        frmGriglia.TitoloGriglia = ""
    End Sub

    Private Function FiltroStruttura(ByVal Campo As String) As String
        If Struttura.IdStruttura = 0 Then CaricaStruttura()
        ' Val turns the id into plain numeric text, giving for example " Where idStruttura=3".
        ' With no struttura still chosen, the result is empty and the query lists every row.
        Return IIf(Struttura.IdStruttura <> 0, " Where " & Campo & "=" & Val(Struttura.IdStruttura), "")
    End Function

#End Region

#Region "Gestione Convenzione / Privata"

    Private Sub btnRicette_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnRicette.ItemClick
        ' Passes False so that opening this form leaves the child-form counter unchanged.
        ApriForm(Of XfrmPresaInCarico)(False)
    End Sub

    Private Sub btnDocumentiFiscali_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDocumentiFiscali.ItemClick
        ApriForm(Of xfrmDocumentiFiscali)()
    End Sub

    Private Sub btnDatiOutOfPocket_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDatiOutOfPocket.ItemClick
        ApriForm(Of XfrmOutOfPocket)()
    End Sub

    Private Sub btnPrescrizioni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPrescrizioni.ItemClick
        ApriForm(Of XfrmGestioneRicetta)()
    End Sub

    Private Sub btnErogatoMensile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnErogatoMensile.ItemClick
        ApriForm(Of XfrmEromatoMensile)()
    End Sub

    Private Sub btnImportAccess_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnImportAccess.ItemClick
        ApriForm(Of XfrmImportAccess)()
    End Sub

    Private Sub btnCreaFileC_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCreaFileC.ItemClick
        ApriForm(Of XfrmCreaFileC)()
    End Sub

    Private Sub btnCreaFileSpeseXML_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCreaFileSpeseXML.ItemClick
        ApriForm(Of XfrmExport)()
    End Sub

    Private Sub btnPrelevaRicevuta_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPrelevaRicevuta.ItemClick
        ApriForm(Of XfrmTelematico)()
    End Sub

    Private Sub btnElencoRicette_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnElencoRicette.ItemClick
        ApriForm(Of XfrmElencoRicette)()
    End Sub

    Private Sub btnNotificheCUP_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNotificheCUP.ItemClick
        ' elenco delle notifiche CUP; quella scelta si lavora nel dettaglio
        If VerificaFormAperto("XfrmAppuntamentoCUP") Then Exit Sub
        ' Columns are listed with idProg first, so RigaGriglia(0) after the modal list holds the
        ' chosen notification's idProg.
        ApriArchivio("Notifiche CUP", "lstNotificheCUP",
                     "Select NotificheCUPTestata.idProg, NotificheCUPTestata.DataNotifica, NotificheCUPTestata.TipoMovimento, NotificheCUPTestata.bookingCode, NotificheCUPTestata.personIdentifier," &
                     " isnull(Pazienti.Nominativo,'') as Nominativo, isnull(NotificheCUPTestata.NotificaLavorata,0) as NotificaLavorata" &
                     " From NotificheCUPTestata Left Join Pazienti On NotificheCUPTestata.personIdentifier=Pazienti.CFPaziente Order By NotificheCUPTestata.DataNotifica Desc",
                     "Id", "idProg", "Data", "DataNotifica", "Tipo", "TipoMovimento", "Prenotazione", "bookingCode", "Cod.Fiscale", "personIdentifier", "Paziente", "Nominativo", "Lavorata", "NotificaLavorata")
        ' With no row chosen, Val gives 0 and nothing opens. This form is opened directly, not
        ' through ApriForm, so the counter and the struttura check are skipped.
        If Val(RigaGriglia(0)) = 0 Then Exit Sub
        Dim frm As New XfrmAppuntamentoCUP
        ' CInt needs the id to fit in an Integer.
        frm.impostaIdNotifica = CInt(RigaGriglia(0))
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub btnDeleteAutoCUP_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDeleteAutoCUP.ItemClick
        If Messaggi.SiNo("Azzerare l'automatismo di lavorazione delle notifiche CUP?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' Only a True result is reported here; on False this handler shows nothing.
        If New ClsRicette().AzzeraTabellaLavorazioneAutomaticaCUP() Then Messaggi.Info("Automatismo lavorazione notifiche azzerato", "Messaggio...")
    End Sub

    Private Sub btnAgendaAppuntamenti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAgendaAppuntamenti.ItemClick
        ' l'agenda (LabAgenda) sulla struttura e sul medico dell'utente
        If VerificaFormAperto("frmAgenda") Then Exit Sub
        ' The agenda reads these shared settings, so they must be set before the form is created.
        ' CInt narrows both ids to Integer.
        LabAgenda.Privato.IdStruttura = CInt(Struttura.IdStruttura)
        LabAgenda.Privato.IdMedico = CInt(Utente.IdMedico)
        Dim frm As New LabAgenda.frmAgenda
        frm.MdiParent = Me
        frm.Show()
    End Sub

    ''' <summary>
    ''' One handler serves two ribbon buttons, so both open the same single instance.
    ''' </summary>
    Private Sub btnGiornataLavorativa_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGiornataLavorativa.ItemClick, btnAvanzamentoSala.ItemClick
        ApriForm(Of XfrmGiornata)()
    End Sub

    Private Sub btnCartellaClinica_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCartellaClinica.ItemClick
        ApriForm(Of XfrmCartellaCli)()
    End Sub

#End Region

#Region "FSE"

    Private Sub btnAnagraficaIAR_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAnagraficaIAR.ItemClick
        ApriForm(Of XfrmResponsabiliInvioReferto)()
    End Sub

    Private Sub btnNuovoReferto_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNuovoReferto.ItemClick
        ApriForm(Of XfrmReferto)()
    End Sub

    Private Sub btnFirmaRefertoMassiva_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFirmaRefertoMassiva.ItemClick
        ApriForm(Of XfrmFirmaMassiva)()
    End Sub

    Private Sub btnInviaReferto_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInviaReferto.ItemClick
        ApriForm(Of XfrmInvioReferto)()
    End Sub

    Private Sub btnControlloEsitoInvio_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnControlloEsitoInvio.ItemClick
        ApriForm(Of XfrmControlloEsitoInvioReferti)()
    End Sub

    Private Sub btnManutenzioneReferti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnManutenzioneReferti.ItemClick
        ApriForm(Of XfrmManutenzioneReferti)()
    End Sub

    Private Sub btnImportaReferto_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnImportaReferto.ItemClick
        ApriForm(Of XfrmImportaReferto)()
    End Sub

#End Region

#Region "Archivi"

    Private Sub btnBudgetAnnuale_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBudgetAnnuale.ItemClick
        ApriForm(Of XfrmBudgetAnnuali)()
    End Sub

    Private Sub btnTariffarioASL_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnTariffarioASL.ItemClick
        ApriForm(Of XfrmTariffarioConvenzione)()
    End Sub

    Private Sub btnUtenti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnUtenti.ItemClick
        ApriForm(Of XfrmUtenti)()
    End Sub

    Private Sub btnExportB2B_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnExportB2B.ItemClick
        ApriForm(Of xfrmExportFattureToXML)()
    End Sub

    Private Sub btnPazienti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPazienti.ItemClick
        ' No filter on struttura: every patient is listed. The pairs follow ApriArchivio's
        ' caption/field order.
        ApriArchivio("Pazienti", "lstPazienti", "Select idPaziente, Nominativo, CFPaziente, Indirizzo, Cap, Localita, Provincia, Telefono, DataNascita From Pazienti",
                     "Id", "idPaziente", "Nominativo", "Nominativo", "Cod.Fiscale", "CFPaziente", "Indirizzo", "Indirizzo", "Cap", "Cap", "Località", "Localita", "Pr", "Provincia", "Telefono", "Telefono", "Data Nascita", "DataNascita")
    End Sub

    Private Sub btnMedici_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMedici.ItemClick
        ' FiltroStruttura is appended after the From clause, so it can only add the Where
        ' condition on the current struttura's id.
        ApriArchivio("Medici", "lstMedici", "Select idMedico, Nominativo, CodiceFiscale, Telefono, Email From MediciStruttura" & FiltroStruttura("idStruttura"),
                     "Id", "idMedico", "Nominativo", "Nominativo", "Cod.Fiscale", "CodiceFiscale", "Telefono", "Telefono", "Email", "Email")
    End Sub

    Private Sub btnMediciASL_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMediciASL.ItemClick
        ApriArchivio("Medici di Base", "lstMediciASL", "Select idMedico, CodMed, ChkMed, Nominativo, CodFisc, TipMed From MediciASL",
                     "Id", "idMedico", "Codice", "CodMed", "Chk", "ChkMed", "Nominativo", "Nominativo", "Cod.Fiscale", "CodFisc", "Tipo", "TipMed")
    End Sub

    Private Sub btnStrutture_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnStrutture.ItemClick
        ' The Proprietari table is not filtered, so every struttura appears.
        ApriArchivio("Strutture", "lstStrutture", "Select idProprietario, Codice, RagioneSociale, Indirizzo, Cap, Localita, Pr, PIva, CodiceRegione, CodiceAsl, CodiceSSA From Proprietari",
                     "Id", "idProprietario", "Codice", "Codice", "Ragione Sociale", "RagioneSociale", "Indirizzo", "Indirizzo", "Cap", "Cap", "Località", "Localita", "Pr", "Pr",
                     "P. Iva", "PIva", "C.Reg.", "CodiceRegione", "Cod.ASL", "CodiceAsl", "Cod.SSA", "CodiceSSA")
    End Sub

    Private Sub btnAngEsenzioni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAngEsenzioni.ItemClick
        ApriArchivio("Esenzioni", "lstEsenzioni", "Select idEsenzione, Codice, Ticket, QNazionale, QRegionale, Obsoleto From Esenzioni",
                     "Id", "idEsenzione", "Codice", "Codice", "Ticket", "Ticket", "Quota Nazionale", "QNazionale", "Quota Regionale", "QRegionale", "Obsoleto", "Obsoleto")
    End Sub

    Private Sub btnComuni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnComuni.ItemClick
        ApriArchivio("Comuni/ASL", "lstComuni", "Select idComune, CodIstat, Comune, CodReg, Regione, codASL, DenominazioneASL From Comuni",
                     "Id", "idComune", "Cod.Istat", "CodIstat", "Comune", "Comune", "Cod.Reg.", "CodReg", "Regione", "Regione", "ASL", "codASL", "Denominazione ASL", "DenominazioneASL")
    End Sub

    Private Sub btnProgressivi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnProgressivi.ItemClick
        ' The struttura id is matched against IdProprietario, so each struttura sees only its own
        ' progressives.
        ApriArchivio("Progressivi File C", "lstProgressiviFileC", "Select idProgressivo, CodASL, AnnoGestione, Progressivo, Data From ProgressiviFileC" & FiltroStruttura("IdProprietario"),
                     "Id", "idProgressivo", "ASL", "CodASL", "Anno", "AnnoGestione", "Progressivo", "Progressivo", "Data", "Data")
    End Sub

    Private Sub btnProgressiviCaComm_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnProgressiviCaComm.ItemClick
        ApriArchivio("Progressivi File CaComm", "lstProgressiviCaComm", "Select idProgressivo, Anno, Mese, Progressivo From ProgressiviFileCaComm" & FiltroStruttura("IdProprietario"),
                     "Id", "idProgressivo", "Anno", "Anno", "Mese", "Mese", "Progressivo", "Progressivo")
    End Sub

    Private Sub btnProgressiviDocumenti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnProgressiviDocumenti.ItemClick
        ApriArchivio("Progressivi Documenti Fiscali", "lstProgressiviRicevute", "Select idProgressivo, AnnoGestione, Reparto, Progressivo, UltimaData From ProgressiviRicevute" & FiltroStruttura("IdProprietario"),
                     "Id", "idProgressivo", "Anno", "AnnoGestione", "Reparto", "Reparto", "Progressivo", "Progressivo", "Ultima Data", "UltimaData")
    End Sub

    Private Sub btnBudgetIntegrativo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBudgetIntegrativo.ItemClick
        ApriArchivio("Budget Integrativo", "lstBudgetIntegrativo", "Select id, AnnoGestione, DataInizioBudgetIntegrativo, DataFineBudgetIntegrativo From BudgetIntegrativo" & FiltroStruttura("idProprietario"),
                     "Id", "id", "Anno", "AnnoGestione", "Inizio", "DataInizioBudgetIntegrativo", "Fine", "DataFineBudgetIntegrativo")
    End Sub

    Private Sub btnTariffarioPreventivi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnTariffarioPreventivi.ItemClick
        ApriArchivio("Tariffario Privati", "lstTariffePrivati", "Select idProgressivo, CodProg, CodEsame, DescEsame, TariffaConRicetta, TariffaNoRicetta From Tariffe_Privati",
                     "Id", "idProgressivo", "Cod.", "CodProg", "Cod.Esame", "CodEsame", "Descrizione", "DescEsame", "Con Ricetta", "TariffaConRicetta", "Senza Ricetta", "TariffaNoRicetta")
    End Sub

    Private Sub btnDescrizioneTerapie_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDescrizioneTerapie.ItemClick
        ' Here the hidden key column is IdStruttura itself, filtered on the same field.
        ApriArchivio("Descrizione Terapie CC", "lstDescrizioneTerapie", "Select IdStruttura, Terapia1, Terapia2, Terapia3, Terapia4, Terapia5, Terapia6, Terapia7, Terapia8 From Cartella_Descrizione_Terapie" & FiltroStruttura("IdStruttura"),
                     "IdStruttura", "IdStruttura", "Terapia 1", "Terapia1", "Terapia 2", "Terapia2", "Terapia 3", "Terapia3", "Terapia 4", "Terapia4",
                     "Terapia 5", "Terapia5", "Terapia 6", "Terapia6", "Terapia 7", "Terapia7", "Terapia 8", "Terapia8")
    End Sub

#End Region

#Region "Strumenti e procedura"

    Private Sub btnUtilityDoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnUtilityDoc.ItemClick
        ApriForm(Of XfrmUtilityDoc)()
    End Sub

    Private Sub btnBackup_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBackup.ItemClick
        ApriForm(Of frmBackup)()
    End Sub

    Private Sub BtnEsci_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnEsci.ItemClick
        Me.Close()
    End Sub

    ''' <summary>Nuovo accesso: le maschere aperte si chiudono, poi utente (ed eventualmente struttura) si scelgono di nuovo.</summary>
    Private Sub btnLogin_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLogin.ItemClick
        ' MdiChildren returns an array, so closing children inside the loop is allowed. Each Close
        ' runs that form's FormClosing, where the counter goes back down.
        For Each Figlio As Form In Me.MdiChildren
            Figlio.Close()
        Next
        ' Both are reset before Accesso, so a failed or cancelled login leaves no previous user
        ' behind. The empty Struttura also makes CaricaStruttura choose again.
        Utente = New strUtente
        Struttura = New strStruttura
        If Not Accesso() Then
            ' Cancelling the new login closes the whole program.
            Me.Close()
            Exit Sub
        End If
        CaricaStruttura()
        ' Only the user label is refreshed here, because CaricaStruttura already updates the
        ' struttura label.
        stsUtente.Text = Utente.User
    End Sub

    ''' <summary>Il tema scelto si conserva accanto all'ultimo utente (registro, HKCU\Software\Elnenix\GesLabNET).</summary>
    Private Sub btnSalvaSkin_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSalvaSkin.ItemClick
        ' Stores the current skin name under the user's registry key; frmInizio_Shown reads it
        ' back at the next start.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName, RegistryValueKind.String)
    End Sub

    Private Sub btnRipristinaSkin_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnRipristinaSkin.ItemClick
        ' Applies the default skin and stores it too, so the next start keeps it.
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(SkinDefault)
        Registry.SetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", SkinDefault, RegistryValueKind.String)
    End Sub

    Private Sub frmInizio_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' GetValue returns SkinDefault when the value is missing and Nothing when the key is
        ' missing. IsNullOrEmpty turns either Nothing or an empty value into the default.
        Dim Skin As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", SkinDefault))
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(If(String.IsNullOrEmpty(Skin), SkinDefault, Skin))
    End Sub

    ''' <summary>
    ''' Confronta la versione pubblicata (file Versione.txt in HttpDownload) con quella della
    ''' procedura; se è più recente lo segnala con notificaAggiornamento.
    ''' </summary>
    Private Sub btnAggiornamento_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAggiornamento.ItemClick
        ' The downloaded file is written into PercorsoTmp, overwriting any earlier copy.
        Dim FileVersione As String = Path.Combine(PercorsoTmp, "Versione.txt")
        Try
            ' CreateDirectory does nothing if the folder already exists.
            Directory.CreateDirectory(PercorsoTmp)
            Using client As New System.Net.WebClient
                ' The URL is built by concatenation, so HttpDownload must end with the path
                ' separator.
                client.DownloadFile(HttpDownload & "Versione.txt", FileVersione)
            End Using
        Catch ex As Exception
            Messaggi.Errore("Impossibile verificare gli aggiornamenti." & vbCrLf & ex.Message, "Aggiornamento Procedura")
            ' A failed download ends here, before any comparison.
            Exit Sub
        End Try
        Dim Versione As String = Leggi_File_Versione(FileVersione)
        ' An empty version skips the check. Version compares each numeric part, so "2.10" is newer
        ' than "2.9", unlike a string compare. A malformed string makes New Version throw.
        If Versione <> "" AndAlso New Version(Versione) > New Version(Application.ProductVersion) Then
            notificaAggiornamento.Show(Me, "Aggiornamento Procedura", "È disponibile la versione " & Versione & " di GesLab.Net")
        Else
            Messaggi.Info("La procedura è aggiornata all'ultima versione.", "Aggiornamento Procedura")
        End If
    End Sub

    Private Sub notificaAggiornamento_ButtonClick(sender As Object, e As DevExpress.XtraBars.Alerter.AlertButtonClickEventArgs) Handles notificaAggiornamento.ButtonClick
        ' Only the alert button named "download" opens the download page; other buttons do
        ' nothing.
        If e.ButtonName <> "download" Then Exit Sub
        Try
            ApriConIlSistema(HttpDownload)
        Catch ex As System.ComponentModel.Win32Exception
            ' Only Win32Exception is caught here; any other error goes to the caller.
            Errore(ex.Message, "Attenzione")
        End Try
    End Sub

    Private Sub AgentiNotify_DoubleClick(sender As Object, e As EventArgs) Handles AgentiNotify.DoubleClick
        ' riporta in primo piano la finestra principale
        Me.Show()
        ' A minimized window comes back maximized, not at its earlier size.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Maximized
        Me.Activate()
    End Sub

#End Region

End Class
