Imports GesLab.Net

''' <summary>
''' Le schermate di lavoro aperte dalla procedura avviata sullo stand-in SQL Server: ogni test apre il
''' form vero come figlio della finestra principale, preme i suoi pulsanti e legge le righe scritte.
''' Le griglie di ricerca (frmGriglia) si rispondono scegliendo la prima riga (Esci se vuote), le anteprime di stampa
''' si chiudono, i messaggi li risponde Avvio (primo pulsante: OK / Sì).
''' </summary>
Partial Public Class ScreensTests
  Implements IClassFixture(Of ServerSql)

  ''' <summary>
  ''' Through IClassFixture, xUnit builds a single ServerSql for all the tests of this class and
  ''' passes it to each instance.
  ''' </summary>
  Private ReadOnly srv As ServerSql
  ''' <summary>
  ''' anteprime keeps the titles of the preview windows that RispondiDialoghi closes, in the order
  ''' they were found.
  ''' </summary>
  Private ReadOnly anteprime As New List(Of String)
  ''' <summary>
  ''' pagine keeps the AccessibleDescription of every picture shown in those previews.
  ''' </summary>
  Private ReadOnly pagine As New List(Of String)
  ''' <summary>
  ''' It is Shared because xUnit makes a new instance for each test. The database is seeded once per
  ''' server port, and a new fixture on another port is seeded again.
  ''' </summary>
  Private Shared portaPreparata As Integer
  ''' <summary>
  ''' risposti holds the forms whose answer is already queued, so the next tick cannot queue a
  ''' second one before the first runs.
  ''' </summary>
  Private ReadOnly risposti As New HashSet(Of Form)

  Public Sub New(server As ServerSql)
    srv = server
    ' la prima volta la procedura crea il database; poi una struttura con medico, paziente e tariffa
    If portaPreparata <> srv.Porta Then
      portaPreparata = srv.Porta
      ' This first startup creates the database that the inserts below fill.
      Call New Avvio({"Admin", "admin"}).Esegui()
      srv.Esegui("Insert Into Proprietari(Codice,RagioneSociale,Localita) Values('S1','Centro Prova','Napoli')")
      srv.Esegui("Insert Into MediciStruttura(idStruttura,Nominativo) Values(1,'Dott. Rossi')")
      ' @p0 is the birth date, passed as a parameter of the statement.
      srv.Esegui("Insert Into Pazienti(Nominativo,CFPaziente,Indirizzo,Cap,Localita,Provincia,Telefono,DataNascita,DocumentoIdentita) Values('Bianchi Anna','BNCNNA80A41F839X','Via Roma 1','80100','Napoli','NA','081123',@p0,'CI1')", New Date(1980, 1, 1))
      srv.Esegui("Insert Into Tariffe(codesa,desesa,valtar,flgval,codbra) Values('89.7','Visita generale',25.5,1,26)")
    End If
  End Sub

  ''' <summary>Avvia la procedura e lavora sulla struttura 1.</summary>
  Private Function Esegui(azione As Action(Of frmInizio)) As Avvio
    Dim avvio = New Avvio({"Admin", "admin"})
    avvio.AzionePrincipale =
      Sub(inizio)
        ' Leggi_Struttura(1) loads structure 1 before the test's action runs.
        Leggi_Struttura(1)
        ' i dialoghi modali si rispondono da un altro thread, attraverso la coda dei messaggi del form
        Using risposte As New Threading.Timer(AddressOf RispondiDialoghi, Nothing, 200, 200)
          azione(inizio)
        End Using
      End Sub
    ' The caller gets back Avvio, with its Messaggi and Finestre.
    Return avvio.Esegui()
  End Function

  Private Sub RispondiDialoghi(stato As Object)
    Dim forms As Form()
    Try
      ' OpenForms is read from the timer thread. If the collection changes meanwhile, the
      ' enumeration throws; that tick is skipped and the next one tries again.
      forms = Application.OpenForms.Cast(Of Form).ToArray()
    Catch ex As InvalidOperationException
      Return
    End Try
    For Each f As Form In forms
      If risposti.Contains(f) Then Continue For
      Dim g As frmGriglia = TryCast(f, frmGriglia)
      ' frmGriglia (istanza predefinita) attende la scelta finché RigaGriglia è vuota (la svuota il Load)
      If g IsNot Nothing AndAlso g.Visible AndAlso g.IsHandleCreated AndAlso RigaGriglia.Count = 0 Then
        risposti.Add(f)
        ' BeginInvoke needs the handle, hence the IsHandleCreated check. The answer then runs on
        ' the grid's UI thread.
        g.BeginInvoke(Sub()
                        ' If the grid has rows, the first one is chosen; if it is empty, Esci is
                        ' pressed so the caller is not left waiting.
                        If g.grdVista.RowCount > 0 Then
                          g.grdVista.FocusedRowHandle = 0
                          g.mnuSeleziona.PerformClick()
                        Else
                          g.mnuEsci.PerformClick()
                        End If
                        ' The grid leaves risposti once answered, so a later showing of the same
                        ' instance is answered again.
                        risposti.Remove(g)
                      End Sub)
      ElseIf f.Text.StartsWith("Anteprima") AndAlso f.Visible AndAlso f.IsHandleCreated Then
        risposti.Add(f)
        anteprime.Add(f.Text)
        ' il testo di ogni pagina mostrata (descrizione delle immagini)
        f.BeginInvoke(Sub()
                        ' The pictures are read before Close, while the preview's controls still
                        ' exist.
                        pagine.AddRange(f.Controls.OfType(Of FlowLayoutPanel).SelectMany(Function(p) p.Controls.OfType(Of PictureBox)).Select(Function(p) p.AccessibleDescription))
                        f.Close()
                      End Sub)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Attendi pumps messages with DoEvents every 20 ms until the condition holds or 20 seconds pass.
  ''' It never fails by itself; the assertions that follow decide.
  ''' </summary>
  Private Shared Sub Attendi(condizione As Func(Of Boolean))
    Dim inizio As Date = Now
    Do Until condizione() OrElse (Now - inizio).TotalSeconds > 20
      Application.DoEvents()
      Threading.Thread.Sleep(20)
    Loop
  End Sub

  ''' <summary>Preme la voce del ribbon e restituisce la maschera aperta come figlia della finestra principale.</summary>
  Private Shared Function Apri(Of T As Form)(inizio As frmInizio, voce As String) As T
    ' The counter is read before the press, to check that exactly one child was added.
    Dim aperte As Integer = m_ChildFormNumber
    Avvio.PremiPulsante(inizio, voce)
    Dim frm As T = Application.OpenForms.OfType(Of T)().Single()
    Assert.Same(inizio, frm.MdiParent)
    Assert.Equal(aperte + 1, m_ChildFormNumber)
    ' Attendi waits until the form is visible. DoEvents then lets its pending Load and Shown
    ' messages run before the test works on it.
    Attendi(Function() frm.Visible)
    Application.DoEvents()
    Return frm
  End Function

  Private Sub SeminaRicetta(nre As String)
    ' Header and details for this Nre are deleted first, so seeding the same number twice never
    ' duplicates rows.
    srv.Esegui("Delete From RicetteErogate Where Nre=@p0;Delete From RicetteErogateDett Where Nre=@p0", nre)
    srv.Esegui("Insert Into RicetteErogate(IdErogatore,Nre,CfAssistito,CognomeMedico,NomeMedico,CfMedico,CodAsl,statoProcesso,prescrizioneFruita,tipoErogazioneSpec,quotaFissa,Franchigia," &
               "dataCompilazione,dataSpedizione,codAutenticazioneMedico,codAutenticazioneErogatore,codEsitoVisualizzazione,codEseNaz,NonACaricoSSN,IdMedicoEsecutore,codEsenzione,codMedicoASL," &
               "classePriorita,TipoRicetta,codISTAT,EmessaFattura,InviatoFileC,InviatoFileXML,EmessoReferto,CodiceIDC9) Values(1,@p0,'BNCNNA80A41F839X','Verdi','Luca','VRDLCU70A01F839X','201',3,0,'','0','0'," &
               "@p1,@p1,'A1','E1','0000','',0,1,'','1234567','P','E','063049',0,0,0,0,'')", nre, Date.Today)
    ' The two detail rows cost 25.5 and 4.5, 30 in total, which is the total the invoice test
    ' expects.
    srv.Esegui("Insert Into RicetteErogateDett(Nre,statoPresc,codProdPrestErog,descrProdPrestErog,prezzo,qtaDaErogare,qtaErogata,codCatalogoErog) Values(@p0,1,'89.7','Visita generale',25.5,1,0,'89.7')", nre)
    srv.Esegui("Insert Into RicetteErogateDett(Nre,statoPresc,codProdPrestErog,descrProdPrestErog,prezzo,qtaDaErogare,qtaErogata,codCatalogoErog) Values(@p0,1,'90.62','Emocromo',4.5,1,0,'90.62')", nre)
  End Sub

  <Fact>
  Public Sub BudgetAnnuali_ApreLaStrutturaELeggeIlBudgetEChiudendoScalaIFigli()
    srv.Esegui("Delete From BudgetAnnuale")
    Esegui(
      Sub(inizio)
        ' The budget is inserted only after startup, for the current year, which the form then
        ' reads.
        srv.Esegui("Insert Into BudgetAnnuale(idProprietario,AnnoGestione,NEsami,Lordo,Netto,FRegione) Values(1,@p0,100,5000,4000,1000)", Date.Today.Year)
        Dim aperti As Integer = m_ChildFormNumber
        Dim frm = Apri(Of XfrmBudgetAnnuali)(inizio, "Budget Annuali")
        ' Attendi waits until the form has loaded the budget: the number of tests shows 100.
        Attendi(Function() frm.txtNumEsami.Text <> "" AndAlso Val(frm.txtNumEsami.EditValue) = 100)
        Assert.Equal("Centro Prova", frm.lblStruttura.Text)
        Assert.Equal(5000D, CDec(frm.txtBudgetLordo.EditValue))
        frm.btnChiudi.PerformClick()
        ' btnChiudi must lower the counter just like Close does.
        Assert.Equal(aperti, m_ChildFormNumber)
      End Sub)
  End Sub

  <Fact>
  Public Sub BudgetAnnuali_NuovoSalvato_MostraLIdDelRecord()
    srv.Esegui("Delete From BudgetAnnuale")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmBudgetAnnuali)(inizio, "Budget Annuali")
        frm.btnNuovo.PerformClick()
        frm.txtNumEsami.EditValue = 120
        frm.txtBudgetLordo.EditValue = 6000D
        frm.txtBudgetNetto.EditValue = 5000D
        frm.txtBudgetFRegione.EditValue = 1000D
        frm.btnSalva.PerformClick()
        ' The label shows the Id of the only row in BudgetAnnuale, which was emptied above.
        Assert.Equal(srv.Leggi("Select Id From BudgetAnnuale").Rows(0)(0).ToString(), frm.lblId.Text)
        frm.btnChiudi.PerformClick()
      End Sub)
  End Sub

  <Fact>
  Public Sub Utenti_NuovoSalvatoDueVolte_UnaSolaRiga()
    srv.Esegui("Delete From Utenti Where Utente='Mario'")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmUtenti)(inizio, "Anagrafica Utenti")
        frm.btnNuovo.PerformClick()
        frm.txtUser.Text = "Mario"
        frm.txtPassword.Text = "prova1"
        frm.btnSalva.PerformClick()
        frm.btnModifica.PerformClick()
        frm.txtPassword.Text = "prova2"
        ' The second save, after Modifica, must update the first row rather than insert another.
        frm.btnSalva.PerformClick()
        frm.Close()
      End Sub)
    Dim righe As DataTable = srv.Leggi("Select Password From Utenti Where Utente='Mario'")
    ' The row is read before cleanup, so the user is removed even if the assertions fail.
    srv.Esegui("Delete From Utenti Where Utente='Mario'")
    Assert.Equal(1, righe.Rows.Count)
    Assert.Equal("prova2", righe.Rows(0)(0))
  End Sub

  <Fact>
  Public Sub GestioneRicetta_ElencoErogaTuttoESalva_ScriveIlDettaglioErogato()
    SeminaRicetta("1500A0000000001")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmGestioneRicetta)(inizio, "Prescrizioni")
        frm.btnCercaRicette.PerformClick()
        Assert.Equal("BNCNNA80A41F839X", frm.txtCodFiscPaziente.Text)
        Assert.Equal(2, frm.grdVista.RowCount)
        ' The combos follow the seeded values: statoProcesso 3 and IdMedicoEsecutore 1.
        Assert.Equal(New Object() {3, 1}, {frm.cmbprocesso.SelectedValue, frm.cmbMedici.SelectedValue})
        frm.txtDataSpedizione.DateTime = Date.Today
        frm.mnuErogaTuttoOggi.PerformClick()
        frm.btnSalvaRicetta.PerformClick()
        frm.Close()
      End Sub)
    Dim righe As DataTable = srv.Leggi("Select statoPresc, qtaErogata, dataFineErog From RicetteErogateDett Where Nre='1500A0000000001'")
    Assert.All(righe.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(2, CInt(r("statoPresc"))))
    Assert.All(righe.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(1, CInt(r("qtaErogata"))))
    ' dataFineErog on the first row takes the date of txtDataSpedizione.
    Assert.Equal(Date.Today, CDate(righe.Rows(0)("dataFineErog")).Date)
  End Sub

  <Fact>
  Public Sub GestioneRicetta_SenzaMedicoDopoUnaConMedico_NonNeMostraNeSalvaUnoEAzzeraSvuotaLeListe()
    ' A second doctor is added, so the max(idMedico) used below is this one and not doctor 1.
    srv.Esegui("Insert Into MediciStruttura(idStruttura,Nominativo) Values(1,'Dott. Verdi')")
    SeminaRicetta("1500A0000000004")
    SeminaRicetta("1500A0000000005")
    ' senza Data Fine Erogazione, come dopo la presa in carico (le ricerche degli altri test non le scelgono); la seconda con stato e medico che le liste non hanno
    srv.Esegui("Update RicetteErogate Set dataSpedizione=Null, statoProcesso=0, IdMedicoEsecutore=0 Where Nre In ('1500A0000000004','1500A0000000005')")
    ' The first recipe gets status 4 and the new doctor. The second keeps 0 and 0.
    srv.Esegui("Update RicetteErogate Set statoProcesso=4, IdMedicoEsecutore=(Select max(idMedico) From MediciStruttura) Where Nre='1500A0000000004'")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmGestioneRicetta)(inizio, "Prescrizioni")
        ' il numero scritto e il campo lasciato (Validating)
        Dim carica = Sub(numero As String)
                       frm.txtPrecodiceRicetta.Text = "1500A"
                       frm.txtNumRicetta.Text = numero
                       ' ValidateChildren raises Validating on the field just left, which loads
                       ' the recipe.
                       frm.ValidateChildren()
                     End Sub
        carica("0000000004")
        carica("0000000005")
        Assert.Equal("BNCNNA80A41F839X", frm.txtCodFiscPaziente.Text)
        ' After the second recipe loads, both combos have nothing selected: status and doctor of
        ' the first one are not carried over.
        Assert.Equal({-1, -1}, {frm.cmbprocesso.SelectedIndex, frm.cmbMedici.SelectedIndex})
        frm.txtCodDiagnosiPrincipale.Text = "4019"
        frm.btnSalvaRicetta.PerformClick()
        carica("0000000004")
        frm.btnAzzera.PerformClick()
        Assert.Equal({-1, -1}, {frm.cmbprocesso.SelectedIndex, frm.cmbMedici.SelectedIndex})
        frm.Close()
      End Sub)
    srv.Esegui("Delete From MediciStruttura Where Nominativo='Dott. Verdi'")
    Dim salvata As DataRow = srv.Leggi("Select statoProcesso, IdMedicoEsecutore, CodiceIDC9, dataSpedizione From RicetteErogate Where Nre='1500A0000000005'").Rows(0)
    ' ItemArray is joined with "|": status 0, doctor 0, the saved diagnosis, and an empty string
    ' for the Null dataSpedizione.
    Assert.Equal("0|0|4019|", String.Join("|", salvata.ItemArray))
  End Sub

  <Fact>
  Public Sub DocumentiFiscali_AcquisisceRicettaESalva_ScriveLaFatturaESegnaLaRicetta()
    SeminaRicetta("1500A0000000002")
    srv.Esegui("Update RicetteErogateDett Set statoPresc=2, qtaErogata=1 Where Nre='1500A0000000002'")
    ' Every other recipe is marked as already invoiced, so the import can only pick this one.
    srv.Esegui("Update RicetteErogate Set EmessaFattura=1 Where Nre<>'1500A0000000002'")
    srv.Esegui("Delete From DocumentiFiscali")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of xfrmDocumentiFiscali)(inizio, "Documenti Fiscali")
        Attendi(Function() frm.txtData.DateTime = Date.Today)
        frm.btnImportaRicetta.PerformClick()
        Assert.Equal("BNCNNA80A41F839X", frm.txtCodFiscPaziente.Text)
        ' The total is 30: 25.5 plus 4.5 from the two detail rows seeded.
        Assert.Equal(30D, CDec(frm.txtTotDocumento.EditValue))
        frm.rdBonifico.Checked = True
        frm.btnSalvaDocumento.PerformClick()
        frm.Close()
      End Sub)
    Dim doc As DataRow = srv.Leggi("Select * From DocumentiFiscali").Rows(0)
    Assert.Equal("F", doc("TipoDocumento"))
    ' DocumentiFiscali was emptied, so the new invoice is numbered 1.
    Assert.Equal(1, CInt(doc("numDocumento")))
    Assert.Equal("BNCNNA80A41F839X", doc("cfPaziente"))
    Assert.Equal(30D, CDec(doc("importoTicket")))
    Assert.Equal(2, CInt(doc("TipoPagamento")))
    Assert.Equal("89.7", doc("CodiceEsame1"))
    Assert.Equal("Emocromo", doc("DescEsame2"))
    Assert.True(CBool(srv.Leggi("Select EmessaFattura From RicetteErogate Where Nre='1500A0000000002'").Rows(0)(0)))
    Assert.NotEmpty(anteprime)
    ' pagine(0) is the text of the first page previewed: number, date in dd/MM/yyyy, and the total
    ' with a comma for decimals.
    Assert.Contains("Fattura n. 1 del " & Date.Today.ToString("dd/MM/yyyy") & vbLf & "Totale documento: 30,00", pagine(0))
  End Sub

  <Fact>
  Public Sub CartellaClinica_NuovaConPazientePrestazioneESalva_ScriveCartellaEPrestazioni()
    srv.Esegui("Delete From CartellaClinica_Anagrafica;Delete From CartellaClinica_Prestazioni")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmCartellaCli)(inizio, "Cartella Clinica")
        frm.btnNuovo.PerformClick()
        frm.txtPaziente.PerformButtonClick(frm.txtPaziente.Properties.Buttons(0))
        Assert.Equal("BNCNNA80A41F839X", frm.txtCF.Text)
        frm.txtPeso.EditValue = 61.5D
        frm.txtAllergie.Text = "Penicillina"
        frm.mnuAggiungiPrestazione.PerformClick()
        Assert.Equal(1, frm.gridPrestazioni.RowCount)
        frm.gridPrestazioni.FocusedRowHandle = 0
        frm.mnuErogaPrestazione.PerformClick()
        frm.btnSalva.PerformClick()
        Assert.False(frm.btnSalva.Enabled)
        frm.Close()
      End Sub)
    Dim cartella As DataRow = srv.Leggi("Select * From CartellaClinica_Anagrafica").Rows(0)
    Assert.Equal("BNCNNA80A41F839X", cartella("CFPaziente"))
    Assert.Equal(61.5D, CDec(cartella("Peso")))
    Assert.Equal("Penicillina", cartella("Allergie"))
    Dim prestazione As DataRow = srv.Leggi("Select * From CartellaClinica_Prestazioni Where IdTesta=@p0", cartella("idProg")).Rows(0)
    Assert.Equal("89.7", prestazione("codPrestazione"))
    Assert.Equal(1, CInt(prestazione("TipoPrestazione")))
    Assert.False(IsDBNull(prestazione("dataErog")))
  End Sub

  <Fact>
  Public Sub CartellaClinica_PrestazioniDellaRicetta_TotaliConIDecimali()
    ' All recipes are deleted, so the chart loads only the one seeded below.
    srv.Esegui("Delete From CartellaClinica_Anagrafica;Delete From CartellaClinica_Prestazioni;Delete From RicetteErogate;Delete From RicetteErogateDett")
    SeminaRicetta("1500A0000000003")
    ' The prices become 22.5 and 45, 67.5 in total, to check that decimals survive into the
    ' totals.
    srv.Esegui("Update RicetteErogateDett Set prezzo=22.5, qtaErogata=1 Where codProdPrestErog='89.7';Update RicetteErogateDett Set prezzo=45, qtaErogata=1 Where codProdPrestErog='90.62'")
    ' These values are collected on the UI thread and checked only after Esegui returns.
    Dim totali As New List(Of Object), pagate As New List(Of Object)
    Dim piede As String = "", pagamento As DataRow = Nothing
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmCartellaCli)(inizio, "Cartella Clinica")
        frm.btnNuovo.PerformClick()
        frm.txtPaziente.PerformButtonClick(frm.txtPaziente.Properties.Buttons(0))
        frm.tabPanel.SelectedPage = frm.TabPage4
        frm.btnCaricaRicette.PerformClick()
        For i As Integer = 0 To frm.gridPrestazioni.RowCount - 1
          totali.Add(frm.gridPrestazioni.GetRowCellValue(i, "TotaleRigo"))
        Next
        ' piede joins the texts of the labels beside the services grid, which is where the total
        ' is shown.
        piede = String.Join("|", frm.grdPrestazioni.Parent.Controls.OfType(Of Label).Select(Function(l) l.Text))
        ' l'incasso sulla riga della ricetta si riferisce alla ricetta e ne segna pagate le righe
        frm.gridPrestazioni.FocusedRowHandle = 0
        ' The payment of 67.5 on the first row covers both rows of the recipe.
        Incassa(AddressOf frm.mnuIncasso.PerformClick, 67.5D)
        For i As Integer = 0 To frm.gridPrestazioni.RowCount - 1
          pagate.Add(frm.gridPrestazioni.GetRowCellValue(i, "Pagata"))
        Next
        pagamento = CType(frm.grdPagamenti.DataSource, DataTable).Rows(0)
        frm.Close()
      End Sub)
    srv.Esegui("Delete From RicetteErogate;Delete From RicetteErogateDett")
    Assert.Equal(New Object() {45D, 22.5D}, totali.ToArray)
    Assert.Contains("Totale: 67,50", piede)
    Assert.Equal(New Object() {1, 1}, pagate.ToArray)
    ' The payment row read from the grid's DataTable has TipoDocumento 1, NumRifPreventivo 0 and
    ' TipoPagamento 2.
    Assert.Equal(New Object() {1, 0, 2}, {pagamento("TipoDocumento"), pagamento("NumRifPreventivo"), pagamento("TipoPagamento")})
  End Sub

  <Fact>
  Public Sub ElencoRicette_StampaPerPresaInCarico_ColLayoutDistribuito()
    SeminaRicetta("1500A0000000003")
    ' spedita ieri, perché la ricerca delle ricette degli altri test (prima la più recente) non la scelga
    srv.Esegui("Update RicetteErogate Set DataPresaInCarico=@p0, IdOperatorePresaInCarico=1, dataSpedizione=@p1 Where Nre='1500A0000000003'", Date.Now, Date.Today.AddDays(-1))
    ' il layout come la compilazione lo mette in Report\ accanto al programma
    Dim layout As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ScreensTests).Assembly.Location), "Report", "rptElencoRicette.repx")
    IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "Report"))
    ' The layout is copied over any older copy, so the print always uses the one just built.
    IO.File.Copy(layout, IO.Path.Combine(Application.StartupPath, "Report", "rptElencoRicette.repx"), True)
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmElencoRicette)(inizio, "Elenco Ricette")
        frm.rdTipoStampa.SelectedIndex = 0
        ' The period is today only, the day DataPresaInCarico was set above.
        frm.dtPresaDA.DateTime = Date.Today
        frm.dtPresaA.DateTime = Date.Today
        frm.btnStampa.PerformClick()
        frm.Close()
      End Sub)
    Assert.Contains(anteprime, Function(t) t.StartsWith("Anteprima - Elenco Ricette per il periodo di presa in carico"))
  End Sub

  <Fact>
  Public Sub Backup_NellaCartellaCheLaCompilazioneMetteAccantoAlProgramma()
    Dim cartella As String = IO.Path.GetDirectoryName(GetType(ScreensTests).Assembly.Location)
    ' The search climbs from the test assembly's folder until it finds the one holding GesLab.sln.
    Do Until IO.File.Exists(IO.Path.Combine(cartella, "GesLab.sln"))
      cartella = IO.Path.GetDirectoryName(cartella)
    Loop
    cartella = IO.Path.Combine(cartella, "GesLab.Net", "src", "bin", "Release", "net48", "Backup")
    Esegui(
      Sub(inizio)
        ' PercorsoBackup is given with a trailing backslash.
        PercorsoBackup = cartella & "\"
        Dim frm = Apri(Of frmBackup)(inizio, "Backup/Ripristino Database")
        frm.btnOk.PerformClick()
        frm.Close()
      End Sub)
    ' Single asserts that exactly one backup file is there. It is then deleted, so the next run
    ' finds only its own.
    Dim copia As String = IO.Directory.GetFiles(cartella, "dbGesLab_*.DAT").Single()
    IO.File.Delete(copia)
  End Sub

  <Fact>
  Public Sub Giornata_AppuntamentiDelGiornoAvanzaStanzaEApreLaCartella()
    srv.Esegui("Delete From Appuntamenti;Delete From EC_Configurazione;Delete From EC_Numerazione")
    srv.Esegui("Insert Into EC_Configurazione(Stanza1,Stanza1Frase1,TipoNumerazione) Values(1,'Ambulatorio A',0)")
    srv.Esegui("Insert Into Appuntamenti(UserId,Status,Soggetto,Descrizione,Label,StartTime,EndTime,Location,AllDay,EventType,ContactInfo,IdPaziente) Values(1,0,'Bianchi Anna','Visita',3,@p0,@p1,'BNCNNA80A41F839X',0,0,'',1)",
               Date.Today.AddHours(9), Date.Today.AddHours(9.5))
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmGiornata)(inizio, "Planning Giornaliero")
        Assert.Equal(1, frm.grdVista.RowCount)
        Assert.Equal("BNCNNA80A41F839X", frm.txtCFPaziente.Text)
        Assert.Equal("Ambulatorio A", frm.lblStanza1.Text)
        frm.btnAvanza1.PerformClick()
        frm.btnAvanza1.PerformClick()
        ' Two presses of Avanza bring the last number of room 1 to 2.
        Assert.Equal("2", frm.lblUltimoNum1.Text)
        frm.btnCartella.PerformClick()
        ' btnCartella opens the chart as a child of the main form, for the fiscal code of the
        ' chosen appointment.
        Dim cartella As XfrmCartellaCli = Application.OpenForms.OfType(Of XfrmCartellaCli)().Single()
        Assert.Same(inizio, cartella.MdiParent)
        Assert.Equal("BNCNNA80A41F839X", cartella.sCFPaziente)
        frm.Close()
      End Sub)
    ' The count is kept in the row keyed by today's year and day of the year.
    Assert.Equal(2, CInt(srv.Leggi("Select Stanza1Serviti From EC_Numerazione Where Anno=@p0 And GiornoAnno=@p1", Date.Today.Year, Date.Today.DayOfYear).Rows(0)(0)))
  End Sub

  <Fact>
  Public Sub Referto_DocumentoCda_ElementiDelloSchemaHl7()
    ' The CDA is written to a temp file with a GUID name, which is deleted once it has been
    ' loaded.
    Dim cda As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xml")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmReferto)(inizio, "Creazione/Modifica Referto")
        ' Doctor and patient are chosen through their lookups before WriteCda, so the document has
        ' data for both.
        frm.txtMedico.PerformButtonClick(frm.txtMedico.Properties.Buttons(0))
        frm.txtPaziente.PerformButtonClick(frm.txtPaziente.Properties.Buttons(0))
        frm.WriteCda(cda)
        frm.Close()
      End Sub)
    Dim doc As New Xml.XmlDocument
    doc.Load(cda)
    IO.File.Delete(cda)
    Dim ns As New Xml.XmlNamespaceManager(doc.NameTable)
    ns.AddNamespace("h", "urn:hl7-org:v3")
    ' schemaLocation sits in the XML Schema instance namespace, so it is read with that namespace
    ' URI.
    Assert.Equal("urn:hl7-org:v3 CDA.xsd", doc.DocumentElement.GetAttribute("schemaLocation", "http://www.w3.org/2001/XMLSchema-instance"))
    ' The paths are relative to the root and use the prefix h mapped to the HL7 v3 namespace,
    ' because XPath does not match names in a default namespace without a prefix.
    For Each percorso As String In {"h:id", "h:versionNumber", "h:author/h:assignedAuthor", "h:custodian/h:assignedCustodian/h:representedCustodianOrganization",
                                    "h:componentOf/h:encompassingEncounter", "h:component/h:structuredBody"}
      Assert.NotNull(doc.DocumentElement.SelectSingleNode(percorso, ns))
    Next
  End Sub

End Class
