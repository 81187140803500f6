Imports DevExpress.XtraBars
Partial Class frmInizio
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInizio))
        Dim superToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim skinPaddingEdges1 As DevExpress.Skins.SkinPaddingEdges = New DevExpress.Skins.SkinPaddingEdges()
        Dim alertButton1 As DevExpress.XtraBars.Alerter.AlertButton = New DevExpress.XtraBars.Alerter.AlertButton()
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(xfrmWait), True, True, DevExpress.XtraSplashScreen.SplashFormStartPosition.Manual, New System.Drawing.Point(0, 0))
        Me.ribToolbar = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnUtenti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAggiornamento = New DevExpress.XtraBars.BarButtonItem()
        Me.btnConfig = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInfo = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnEsci = New DevExpress.XtraBars.BarButtonItem()
        Me.btnStrutture = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPazienti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBackup = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRicette = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportAccess = New DevExpress.XtraBars.BarButtonItem()
        Me.btnErogatoMensile = New DevExpress.XtraBars.BarButtonItem()
        Me.btnStampa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMedici = New DevExpress.XtraBars.BarButtonItem()
        Me.btnStampaMedico = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMediciASL = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAngEsenzioni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCreaFileC = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRicetteRosse = New DevExpress.XtraBars.BarButtonItem()
        Me.btnProgressivi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInternet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPortaleSinfonia = New DevExpress.XtraBars.BarButtonItem()
        Me.btnComuni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCreaFileSpeseXML = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDocumentiFiscali = New DevExpress.XtraBars.BarButtonItem()
        Me.btnProgressiviDocumenti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAgendaAppuntamenti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnListaDocFiscali = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEsportaFileXML = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrelevaRicevuta = New DevExpress.XtraBars.BarButtonItem()
        Me.btnStampaAppMedici = New DevExpress.XtraBars.BarButtonItem()
        Me.btnUtilityDoc = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLogin = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGiornataLavorativa = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEmettiPreventivi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTariffarioPreventivi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrescrizioni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCartellaClinica = New DevExpress.XtraBars.BarButtonItem()
        Me.btnStampaLavoriEseguiti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAvanzamentoSala = New DevExpress.XtraBars.BarButtonItem()
        Me.skinGalleryBarItem = New DevExpress.XtraBars.SkinRibbonGalleryBarItem()
        Me.btnSalvaSkin = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRipristinaSkin = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTariffarioASL = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBudgetIntegrativo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCreaFileCACOMM = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPortaleCaComm = New DevExpress.XtraBars.BarButtonItem()
        Me.btnProgressiviCaComm = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnagraficaIAR = New DevExpress.XtraBars.BarButtonItem()
        Me.brnModelloReferto = New DevExpress.XtraBars.BarButtonItem()
        Me.btnNuovoReferto = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnVariaReferto = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInviaReferto = New DevExpress.XtraBars.BarButtonItem()
        Me.btnManutenzioneReferti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnControlloEsitoInvio = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportaReferto = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRicetteGiornata = New DevExpress.XtraBars.BarButtonItem()
        Me.btnNotificheCUP = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDatiOutOfPocket = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBudgetAnnuale = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPortaleCUP = New DevExpress.XtraBars.BarButtonItem()
        Me.btnElencoRicette = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDeleteAutoCUP = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFirmaRefertoMassiva = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExportB2B = New DevExpress.XtraBars.BarButtonItem()
        Me.btnModelliCartellaClinica = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDescrizioneTerapie = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageCategory1 = New DevExpress.XtraBars.Ribbon.RibbonPageCategory()
        Me.ribGestioneConvenzione = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ribOperazioniGiornaliere = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribOperazioniPrescrizioni = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribOperazioniPeriodiche = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribOperazioniStampe = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribCUP = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribGestionePrivata = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ribGestionePreventivi = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribGestioneAgenda = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribGestioneClinica = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribGestioneSala = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribFSE = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribBase = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ribTabelleBase = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribAnagraficheGenerali = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribAnagraficheStruttura = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribBasePortali = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribBaseLogin = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribBaseExit = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribStrumenti = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ribUtility = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ribSkin = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stsProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.stsMessaggio = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsPrg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsAzienda = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsUtente = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsServer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsAnnoGestione = New System.Windows.Forms.ToolStripStatusLabel()
        Me.AgentiNotify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.notificaAggiornamento = New DevExpress.XtraBars.Alerter.AlertControl(Me.components)
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ribAssistenza = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnSupremo = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.ribToolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'ribToolbar
        '
        Me.ribToolbar.AllowGlyphSkinning = True
        Me.ribToolbar.AllowKeyTips = False
        Me.ribToolbar.AllowMdiChildButtons = False
        Me.ribToolbar.AllowMinimizeRibbon = False
        Me.ribToolbar.ExpandCollapseItem.Id = 0
        Me.ribToolbar.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ribToolbar.ExpandCollapseItem, Me.ribToolbar.SearchEditItem, Me.btnUtenti, Me.btnAggiornamento, Me.btnConfig, Me.btnInfo, Me.BtnEsci, Me.btnStrutture, Me.btnPazienti, Me.btnBackup, Me.btnRicette, Me.btnImportAccess, Me.btnErogatoMensile, Me.btnStampa, Me.btnMedici, Me.btnStampaMedico, Me.btnMediciASL, Me.btnAngEsenzioni, Me.btnCreaFileC, Me.btnRicetteRosse, Me.btnProgressivi, Me.btnInternet, Me.btnPortaleSinfonia, Me.btnComuni, Me.btnCreaFileSpeseXML, Me.btnDocumentiFiscali, Me.btnProgressiviDocumenti, Me.btnAgendaAppuntamenti, Me.btnListaDocFiscali, Me.btnEsportaFileXML, Me.btnPrelevaRicevuta, Me.btnStampaAppMedici, Me.btnUtilityDoc, Me.btnLogin, Me.btnGiornataLavorativa, Me.btnEmettiPreventivi, Me.btnTariffarioPreventivi, Me.BarButtonItem1, Me.btnPrescrizioni, Me.btnCartellaClinica, Me.btnStampaLavoriEseguiti, Me.btnAvanzamentoSala, Me.skinGalleryBarItem, Me.btnSalvaSkin, Me.btnRipristinaSkin, Me.btnTariffarioASL, Me.btnBudgetIntegrativo, Me.btnCreaFileCACOMM, Me.btnPortaleCaComm, Me.btnProgressiviCaComm, Me.btnAnagraficaIAR, Me.brnModelloReferto, Me.btnNuovoReferto, Me.BarButtonItem8, Me.btnVariaReferto, Me.btnInviaReferto, Me.btnManutenzioneReferti, Me.btnControlloEsitoInvio, Me.btnImportaReferto, Me.btnRicetteGiornata, Me.btnNotificheCUP, Me.btnDatiOutOfPocket, Me.btnBudgetAnnuale, Me.btnPortaleCUP, Me.btnElencoRicette, Me.btnDeleteAutoCUP, Me.btnFirmaRefertoMassiva, Me.btnExportB2B, Me.btnModelliCartellaClinica, Me.BarButtonItem2, Me.btnDescrizioneTerapie, Me.btnSupremo})
        Me.ribToolbar.Location = New System.Drawing.Point(0, 0)
        Me.ribToolbar.MaxItemId = 98
        Me.ribToolbar.Name = "ribToolbar"
        Me.ribToolbar.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.RibbonPageCategory1})
        Me.ribToolbar.PageHeaderItemLinks.Add(Me.btnInternet)
        Me.ribToolbar.PageHeaderItemLinks.Add(Me.btnPortaleSinfonia)
        Me.ribToolbar.PageHeaderItemLinks.Add(Me.btnPortaleCUP)
        Me.ribToolbar.PageHeaderItemLinks.Add(Me.btnPortaleCaComm)
        Me.ribToolbar.PageHeaderItemLinks.Add(Me.btnLogin)
        Me.ribToolbar.PageHeaderItemLinks.Add(Me.BtnEsci)
        Me.ribToolbar.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ribGestioneConvenzione, Me.ribGestionePrivata, Me.ribBase, Me.ribStrumenti})
        Me.ribToolbar.QuickToolbarItemLinks.Add(Me.btnAgendaAppuntamenti)
        Me.ribToolbar.QuickToolbarItemLinks.Add(Me.btnPazienti)
        Me.ribToolbar.QuickToolbarItemLinks.Add(Me.btnRicette)
        Me.ribToolbar.QuickToolbarItemLinks.Add(Me.btnNotificheCUP)
        Me.ribToolbar.ShowToolbarCustomizeItem = False
        Me.ribToolbar.Size = New System.Drawing.Size(1490, 143)
        Me.ribToolbar.Toolbar.ShowCustomizeItem = False
        '
        'btnUtenti
        '
        Me.btnUtenti.Caption = "Anagrafica Utenti"
        Me.btnUtenti.Id = 32
        Me.btnUtenti.ImageOptions.Image = CType(resources.GetObject("btnUtenti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUtenti.Name = "btnUtenti"
        Me.btnUtenti.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnAggiornamento
        '
        Me.btnAggiornamento.Caption = "Aggiornamento Procedura"
        Me.btnAggiornamento.Id = 66
        Me.btnAggiornamento.ImageOptions.Image = CType(resources.GetObject("btnAggiornamento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAggiornamento.Name = "btnAggiornamento"
        Me.btnAggiornamento.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnConfig
        '
        Me.btnConfig.Caption = "Impostazione configurazione"
        Me.btnConfig.Id = 25
        Me.btnConfig.ImageOptions.Image = CType(resources.GetObject("btnConfig.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnInfo
        '
        Me.btnInfo.Caption = "Informazioni su..."
        Me.btnInfo.Id = 27
        Me.btnInfo.ImageOptions.Image = CType(resources.GetObject("btnInfo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BtnEsci
        '
        Me.BtnEsci.Caption = "Chiudi Procedura"
        Me.BtnEsci.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.BtnEsci.Id = 30
        Me.BtnEsci.ImageOptions.Image = CType(resources.GetObject("BtnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnEsci.Name = "BtnEsci"
        Me.BtnEsci.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        toolTipTitleItem1.Text = "Chiudi Procedura"
        superToolTip1.Items.Add(toolTipTitleItem1)
        Me.BtnEsci.SuperTip = superToolTip1
        '
        'btnStrutture
        '
        Me.btnStrutture.Caption = "Strutture"
        Me.btnStrutture.Id = 26
        Me.btnStrutture.ImageOptions.Image = CType(resources.GetObject("btnStrutture.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStrutture.Name = "btnStrutture"
        Me.btnStrutture.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'btnPazienti
        '
        Me.btnPazienti.Caption = "Pazienti"
        Me.btnPazienti.Id = 27
        Me.btnPazienti.ImageOptions.Image = CType(resources.GetObject("btnPazienti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPazienti.Name = "btnPazienti"
        Me.btnPazienti.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnBackup
        '
        Me.btnBackup.Caption = "Backup/Ripristino Database"
        Me.btnBackup.Id = 1
        Me.btnBackup.ImageOptions.Image = CType(resources.GetObject("btnBackup.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnRicette
        '
        Me.btnRicette.Caption = "Ricetta Elettronica"
        Me.btnRicette.Id = 6
        Me.btnRicette.ImageOptions.Image = CType(resources.GetObject("btnRicette.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRicette.Name = "btnRicette"
        Me.btnRicette.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnImportAccess
        '
        Me.btnImportAccess.Caption = "Importazione Tariffario"
        Me.btnImportAccess.Id = 7
        Me.btnImportAccess.ImageOptions.Image = CType(resources.GetObject("btnImportAccess.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImportAccess.Name = "btnImportAccess"
        Me.btnImportAccess.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnErogatoMensile
        '
        Me.btnErogatoMensile.Caption = "Scarica Lista Erogato "
        Me.btnErogatoMensile.Id = 8
        Me.btnErogatoMensile.ImageOptions.Image = CType(resources.GetObject("btnErogatoMensile.ImageOptions.Image"), System.Drawing.Image)
        Me.btnErogatoMensile.Name = "btnErogatoMensile"
        Me.btnErogatoMensile.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnStampa
        '
        Me.btnStampa.Caption = "Lista Totali x ASL "
        Me.btnStampa.Id = 10
        Me.btnStampa.ImageOptions.Image = CType(resources.GetObject("btnStampa.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnMedici
        '
        Me.btnMedici.Caption = "Medici"
        Me.btnMedici.Id = 11
        Me.btnMedici.ImageOptions.Image = CType(resources.GetObject("btnMedici.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMedici.Name = "btnMedici"
        Me.btnMedici.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnStampaMedico
        '
        Me.btnStampaMedico.Caption = "Lista Ricette x Medico Esecutore"
        Me.btnStampaMedico.Id = 12
        Me.btnStampaMedico.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnStampaMedico.ImageOptions.Image = CType(resources.GetObject("btnStampaMedico.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampaMedico.Name = "btnStampaMedico"
        Me.btnStampaMedico.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnMediciASL
        '
        Me.btnMediciASL.Caption = "Medici di Base"
        Me.btnMediciASL.Id = 13
        Me.btnMediciASL.ImageOptions.Image = CType(resources.GetObject("btnMediciASL.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMediciASL.Name = "btnMediciASL"
        Me.btnMediciASL.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnAngEsenzioni
        '
        Me.btnAngEsenzioni.Caption = "Esenzioni"
        Me.btnAngEsenzioni.Id = 14
        Me.btnAngEsenzioni.ImageOptions.Image = CType(resources.GetObject("btnAngEsenzioni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAngEsenzioni.Name = "btnAngEsenzioni"
        Me.btnAngEsenzioni.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnCreaFileC
        '
        Me.btnCreaFileC.Caption = "Crea file x Sinfonia"
        Me.btnCreaFileC.Id = 16
        Me.btnCreaFileC.ImageOptions.Image = CType(resources.GetObject("btnCreaFileC.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCreaFileC.Name = "btnCreaFileC"
        Me.btnCreaFileC.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnRicetteRosse
        '
        Me.btnRicetteRosse.Caption = "Ricetta Rossa"
        Me.btnRicetteRosse.Id = 17
        Me.btnRicetteRosse.ImageOptions.Image = CType(resources.GetObject("btnRicetteRosse.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRicetteRosse.Name = "btnRicetteRosse"
        Me.btnRicetteRosse.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnProgressivi
        '
        Me.btnProgressivi.Caption = "Progressivi File C"
        Me.btnProgressivi.Id = 18
        Me.btnProgressivi.ImageOptions.Image = CType(resources.GetObject("btnProgressivi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnProgressivi.Name = "btnProgressivi"
        Me.btnProgressivi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnInternet
        '
        Me.btnInternet.Caption = "Portale SistemaTS"
        Me.btnInternet.Id = 19
        Me.btnInternet.ImageOptions.Image = CType(resources.GetObject("btnInternet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInternet.Name = "btnInternet"
        Me.btnInternet.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnPortaleSinfonia
        '
        Me.btnPortaleSinfonia.Caption = "Portale Sinfonia"
        Me.btnPortaleSinfonia.Id = 22
        Me.btnPortaleSinfonia.ImageOptions.Image = CType(resources.GetObject("btnPortaleSinfonia.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPortaleSinfonia.Name = "btnPortaleSinfonia"
        Me.btnPortaleSinfonia.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnComuni
        '
        Me.btnComuni.Caption = "Comuni/ASL"
        Me.btnComuni.Id = 23
        Me.btnComuni.ImageOptions.Image = CType(resources.GetObject("btnComuni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnComuni.Name = "btnComuni"
        Me.btnComuni.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnCreaFileSpeseXML
        '
        Me.btnCreaFileSpeseXML.Caption = "Invio File Spese Sanitarie"
        Me.btnCreaFileSpeseXML.Id = 25
        Me.btnCreaFileSpeseXML.ImageOptions.Image = CType(resources.GetObject("btnCreaFileSpeseXML.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCreaFileSpeseXML.Name = "btnCreaFileSpeseXML"
        Me.btnCreaFileSpeseXML.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnDocumentiFiscali
        '
        Me.btnDocumentiFiscali.Caption = "Documenti Fiscali"
        Me.btnDocumentiFiscali.Id = 31
        Me.btnDocumentiFiscali.ImageOptions.Image = CType(resources.GetObject("btnDocumentiFiscali.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDocumentiFiscali.Name = "btnDocumentiFiscali"
        Me.btnDocumentiFiscali.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnProgressiviDocumenti
        '
        Me.btnProgressiviDocumenti.Caption = "Progressivi Documenti Fiscali"
        Me.btnProgressiviDocumenti.Id = 32
        Me.btnProgressiviDocumenti.ImageOptions.Image = CType(resources.GetObject("btnProgressiviDocumenti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnProgressiviDocumenti.Name = "btnProgressiviDocumenti"
        Me.btnProgressiviDocumenti.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnAgendaAppuntamenti
        '
        Me.btnAgendaAppuntamenti.Caption = "Agenda "
        Me.btnAgendaAppuntamenti.Id = 34
        Me.btnAgendaAppuntamenti.ImageOptions.Image = CType(resources.GetObject("btnAgendaAppuntamenti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAgendaAppuntamenti.Name = "btnAgendaAppuntamenti"
        Me.btnAgendaAppuntamenti.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnListaDocFiscali
        '
        Me.btnListaDocFiscali.Caption = "Lista Documenti Fiscali"
        Me.btnListaDocFiscali.Id = 35
        Me.btnListaDocFiscali.ImageOptions.Image = CType(resources.GetObject("btnListaDocFiscali.ImageOptions.Image"), System.Drawing.Image)
        Me.btnListaDocFiscali.Name = "btnListaDocFiscali"
        Me.btnListaDocFiscali.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnEsportaFileXML
        '
        Me.btnEsportaFileXML.Caption = "Crea File Ricette XML per invio "
        Me.btnEsportaFileXML.Id = 36
        Me.btnEsportaFileXML.ImageOptions.Image = CType(resources.GetObject("btnEsportaFileXML.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsportaFileXML.Name = "btnEsportaFileXML"
        Me.btnEsportaFileXML.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnPrelevaRicevuta
        '
        Me.btnPrelevaRicevuta.Caption = "Preleva Ricevuta Invio Spese Sanitarie"
        Me.btnPrelevaRicevuta.Id = 37
        Me.btnPrelevaRicevuta.ImageOptions.Image = CType(resources.GetObject("btnPrelevaRicevuta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrelevaRicevuta.Name = "btnPrelevaRicevuta"
        Me.btnPrelevaRicevuta.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnStampaAppMedici
        '
        Me.btnStampaAppMedici.Caption = "Lista"
        Me.btnStampaAppMedici.Id = 46
        Me.btnStampaAppMedici.ImageOptions.Image = CType(resources.GetObject("btnStampaAppMedici.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampaAppMedici.Name = "btnStampaAppMedici"
        Me.btnStampaAppMedici.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnUtilityDoc
        '
        Me.btnUtilityDoc.Caption = "Utility Documenti Fiscali"
        Me.btnUtilityDoc.Id = 49
        Me.btnUtilityDoc.ImageOptions.Image = CType(resources.GetObject("btnUtilityDoc.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUtilityDoc.Name = "btnUtilityDoc"
        Me.btnUtilityDoc.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnLogin
        '
        Me.btnLogin.Caption = "Login"
        Me.btnLogin.Id = 50
        Me.btnLogin.ImageOptions.Image = CType(resources.GetObject("btnLogin.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnGiornataLavorativa
        '
        Me.btnGiornataLavorativa.Caption = "Planning Giornaliero"
        Me.btnGiornataLavorativa.Id = 52
        Me.btnGiornataLavorativa.ImageOptions.Image = CType(resources.GetObject("btnGiornataLavorativa.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGiornataLavorativa.Name = "btnGiornataLavorativa"
        Me.btnGiornataLavorativa.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnEmettiPreventivi
        '
        Me.btnEmettiPreventivi.Caption = "Documenti"
        Me.btnEmettiPreventivi.Id = 53
        Me.btnEmettiPreventivi.ImageOptions.Image = CType(resources.GetObject("btnEmettiPreventivi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEmettiPreventivi.Name = "btnEmettiPreventivi"
        Me.btnEmettiPreventivi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnTariffarioPreventivi
        '
        Me.btnTariffarioPreventivi.Caption = "Tariffario Privati"
        Me.btnTariffarioPreventivi.Id = 54
        Me.btnTariffarioPreventivi.ImageOptions.Image = CType(resources.GetObject("btnTariffarioPreventivi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnTariffarioPreventivi.Name = "btnTariffarioPreventivi"
        Me.btnTariffarioPreventivi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Importa Tariffario da file Excel"
        Me.BarButtonItem1.Id = 55
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.BarButtonItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnPrescrizioni
        '
        Me.btnPrescrizioni.Caption = "Prescrizioni"
        Me.btnPrescrizioni.Id = 56
        Me.btnPrescrizioni.ImageOptions.Image = CType(resources.GetObject("btnPrescrizioni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrescrizioni.Name = "btnPrescrizioni"
        Me.btnPrescrizioni.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnCartellaClinica
        '
        Me.btnCartellaClinica.Caption = "Cartella Clinica"
        Me.btnCartellaClinica.Id = 57
        Me.btnCartellaClinica.ImageOptions.Image = CType(resources.GetObject("btnCartellaClinica.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCartellaClinica.Name = "btnCartellaClinica"
        Me.btnCartellaClinica.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnStampaLavoriEseguiti
        '
        Me.btnStampaLavoriEseguiti.Caption = "Lista Lavori Eseguiti"
        Me.btnStampaLavoriEseguiti.Id = 58
        Me.btnStampaLavoriEseguiti.ImageOptions.Image = CType(resources.GetObject("btnStampaLavoriEseguiti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampaLavoriEseguiti.Name = "btnStampaLavoriEseguiti"
        Me.btnStampaLavoriEseguiti.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnAvanzamentoSala
        '
        Me.btnAvanzamentoSala.Caption = "Avanzamento Paziente"
        Me.btnAvanzamentoSala.Id = 59
        Me.btnAvanzamentoSala.ImageOptions.Image = CType(resources.GetObject("btnAvanzamentoSala.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanzamentoSala.Name = "btnAvanzamentoSala"
        Me.btnAvanzamentoSala.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'skinGalleryBarItem
        '
        Me.skinGalleryBarItem.Caption = "SkinRibbonGalleryBarItem1"
        '
        'skinGalleryBarItem.Gallery
        '
        Me.skinGalleryBarItem.Gallery.AllowHoverImages = True
        Me.skinGalleryBarItem.Gallery.ColumnCount = 4
        Me.skinGalleryBarItem.Gallery.FixedHoverImageSize = False
        Me.skinGalleryBarItem.Gallery.ImageSize = New System.Drawing.Size(16, 16)
        Me.skinGalleryBarItem.Gallery.ItemCheckMode = DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio
        Me.skinGalleryBarItem.Gallery.ItemImageLayout = DevExpress.Utils.Drawing.ImageLayoutMode.[Default]
        Me.skinGalleryBarItem.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Left
        skinPaddingEdges1.Left = 8
        skinPaddingEdges1.Right = 8
        Me.skinGalleryBarItem.Gallery.ItemImagePadding = skinPaddingEdges1
        Me.skinGalleryBarItem.Id = 61
        Me.skinGalleryBarItem.ImageOptions.SvgImage = CType(resources.GetObject("skinGalleryBarItem.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.skinGalleryBarItem.Name = "skinGalleryBarItem"
        '
        'btnSalvaSkin
        '
        Me.btnSalvaSkin.Caption = "Salva Impostazioni"
        Me.btnSalvaSkin.Id = 62
        Me.btnSalvaSkin.ImageOptions.Image = CType(resources.GetObject("btnSalvaSkin.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalvaSkin.Name = "btnSalvaSkin"
        '
        'btnRipristinaSkin
        '
        Me.btnRipristinaSkin.Caption = "Ripristina Impostazioni Iniziali"
        Me.btnRipristinaSkin.Id = 63
        Me.btnRipristinaSkin.ImageOptions.Image = CType(resources.GetObject("btnRipristinaSkin.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRipristinaSkin.Name = "btnRipristinaSkin"
        '
        'btnTariffarioASL
        '
        Me.btnTariffarioASL.Caption = "Tariffario in Convenzione"
        Me.btnTariffarioASL.Id = 64
        Me.btnTariffarioASL.ImageOptions.Image = CType(resources.GetObject("btnTariffarioASL.ImageOptions.Image"), System.Drawing.Image)
        Me.btnTariffarioASL.Name = "btnTariffarioASL"
        Me.btnTariffarioASL.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnBudgetIntegrativo
        '
        Me.btnBudgetIntegrativo.Caption = "Budget Integrativo"
        Me.btnBudgetIntegrativo.Id = 65
        Me.btnBudgetIntegrativo.ImageOptions.Image = CType(resources.GetObject("btnBudgetIntegrativo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBudgetIntegrativo.Name = "btnBudgetIntegrativo"
        Me.btnBudgetIntegrativo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnCreaFileCACOMM
        '
        Me.btnCreaFileCACOMM.Caption = "Crea File x CaComm"
        Me.btnCreaFileCACOMM.Id = 67
        Me.btnCreaFileCACOMM.ImageOptions.Image = CType(resources.GetObject("btnCreaFileCACOMM.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCreaFileCACOMM.Name = "btnCreaFileCACOMM"
        Me.btnCreaFileCACOMM.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnPortaleCaComm
        '
        Me.btnPortaleCaComm.Caption = "Portale CaComm"
        Me.btnPortaleCaComm.Id = 68
        Me.btnPortaleCaComm.ImageOptions.Image = CType(resources.GetObject("btnPortaleCaComm.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPortaleCaComm.Name = "btnPortaleCaComm"
        '
        'btnProgressiviCaComm
        '
        Me.btnProgressiviCaComm.Caption = "Progressivi File CaComm"
        Me.btnProgressiviCaComm.Id = 69
        Me.btnProgressiviCaComm.ImageOptions.Image = CType(resources.GetObject("btnProgressiviCaComm.ImageOptions.Image"), System.Drawing.Image)
        Me.btnProgressiviCaComm.Name = "btnProgressiviCaComm"
        Me.btnProgressiviCaComm.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnAnagraficaIAR
        '
        Me.btnAnagraficaIAR.Caption = "Responsabili Invio"
        Me.btnAnagraficaIAR.Id = 70
        Me.btnAnagraficaIAR.ImageOptions.Image = CType(resources.GetObject("btnAnagraficaIAR.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnagraficaIAR.Name = "btnAnagraficaIAR"
        Me.btnAnagraficaIAR.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'brnModelloReferto
        '
        Me.brnModelloReferto.Caption = "Gestione Modelli Referto"
        Me.brnModelloReferto.Id = 71
        Me.brnModelloReferto.ImageOptions.Image = CType(resources.GetObject("brnModelloReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.brnModelloReferto.Name = "brnModelloReferto"
        Me.brnModelloReferto.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnNuovoReferto
        '
        Me.btnNuovoReferto.Caption = "Creazione/Modifica Referto"
        Me.btnNuovoReferto.Id = 72
        Me.btnNuovoReferto.ImageOptions.Image = CType(resources.GetObject("btnNuovoReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNuovoReferto.Name = "btnNuovoReferto"
        Me.btnNuovoReferto.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Varia Referto"
        Me.BarButtonItem8.Id = 77
        Me.BarButtonItem8.Name = "BarButtonItem8"
        Me.BarButtonItem8.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnVariaReferto
        '
        Me.btnVariaReferto.Caption = "Varia Referto"
        Me.btnVariaReferto.Id = 78
        Me.btnVariaReferto.ImageOptions.Image = CType(resources.GetObject("btnVariaReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnVariaReferto.Name = "btnVariaReferto"
        Me.btnVariaReferto.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnInviaReferto
        '
        Me.btnInviaReferto.Caption = "Invia Referto"
        Me.btnInviaReferto.Id = 79
        Me.btnInviaReferto.ImageOptions.Image = CType(resources.GetObject("btnInviaReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInviaReferto.Name = "btnInviaReferto"
        Me.btnInviaReferto.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnManutenzioneReferti
        '
        Me.btnManutenzioneReferti.Caption = "Manutenzione Referti"
        Me.btnManutenzioneReferti.Id = 80
        Me.btnManutenzioneReferti.ImageOptions.Image = CType(resources.GetObject("btnManutenzioneReferti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnManutenzioneReferti.Name = "btnManutenzioneReferti"
        Me.btnManutenzioneReferti.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnControlloEsitoInvio
        '
        Me.btnControlloEsitoInvio.Caption = "Controllo esito invio"
        Me.btnControlloEsitoInvio.Id = 81
        Me.btnControlloEsitoInvio.ImageOptions.Image = CType(resources.GetObject("btnControlloEsitoInvio.ImageOptions.Image"), System.Drawing.Image)
        Me.btnControlloEsitoInvio.Name = "btnControlloEsitoInvio"
        Me.btnControlloEsitoInvio.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnImportaReferto
        '
        Me.btnImportaReferto.Caption = "Importa Referto"
        Me.btnImportaReferto.Id = 82
        Me.btnImportaReferto.ImageOptions.Image = CType(resources.GetObject("btnImportaReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImportaReferto.Name = "btnImportaReferto"
        Me.btnImportaReferto.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnRicetteGiornata
        '
        Me.btnRicetteGiornata.Caption = "Erogato Giornaliero"
        Me.btnRicetteGiornata.Id = 83
        Me.btnRicetteGiornata.ImageOptions.Image = CType(resources.GetObject("btnRicetteGiornata.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRicetteGiornata.Name = "btnRicetteGiornata"
        Me.btnRicetteGiornata.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnNotificheCUP
        '
        Me.btnNotificheCUP.Caption = "Notifiche CUP"
        Me.btnNotificheCUP.Id = 84
        Me.btnNotificheCUP.ImageOptions.SvgImage = My.Resources.Resources.icalendarexport
        Me.btnNotificheCUP.Name = "btnNotificheCUP"
        Me.btnNotificheCUP.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnDatiOutOfPocket
        '
        Me.btnDatiOutOfPocket.Caption = "Dato Out Of Pocket"
        Me.btnDatiOutOfPocket.Id = 85
        Me.btnDatiOutOfPocket.ImageOptions.Image = CType(resources.GetObject("btnDatiOutOfPocket.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDatiOutOfPocket.Name = "btnDatiOutOfPocket"
        Me.btnDatiOutOfPocket.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnBudgetAnnuale
        '
        Me.btnBudgetAnnuale.Caption = "Budget Annuali"
        Me.btnBudgetAnnuale.Id = 86
        Me.btnBudgetAnnuale.ImageOptions.Image = CType(resources.GetObject("btnBudgetAnnuale.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBudgetAnnuale.Name = "btnBudgetAnnuale"
        Me.btnBudgetAnnuale.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnPortaleCUP
        '
        Me.btnPortaleCUP.Caption = "Portale CUP"
        Me.btnPortaleCUP.Id = 89
        Me.btnPortaleCUP.ImageOptions.Image = CType(resources.GetObject("btnPortaleCUP.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPortaleCUP.Name = "btnPortaleCUP"
        Me.btnPortaleCUP.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnElencoRicette
        '
        Me.btnElencoRicette.Caption = "Elenco Ricette"
        Me.btnElencoRicette.Id = 90
        Me.btnElencoRicette.ImageOptions.Image = CType(resources.GetObject("btnElencoRicette.ImageOptions.Image"), System.Drawing.Image)
        Me.btnElencoRicette.Name = "btnElencoRicette"
        Me.btnElencoRicette.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnDeleteAutoCUP
        '
        Me.btnDeleteAutoCUP.Caption = "Azzera Automatismo Lavorazione Notifiche"
        Me.btnDeleteAutoCUP.Id = 91
        Me.btnDeleteAutoCUP.ImageOptions.Image = CType(resources.GetObject("btnDeleteAutoCUP.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDeleteAutoCUP.Name = "btnDeleteAutoCUP"
        Me.btnDeleteAutoCUP.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnFirmaRefertoMassiva
        '
        Me.btnFirmaRefertoMassiva.Caption = "Firma Referto Massiva"
        Me.btnFirmaRefertoMassiva.Id = 92
        Me.btnFirmaRefertoMassiva.ImageOptions.Image = CType(resources.GetObject("btnFirmaRefertoMassiva.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFirmaRefertoMassiva.Name = "btnFirmaRefertoMassiva"
        Me.btnFirmaRefertoMassiva.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnExportB2B
        '
        Me.btnExportB2B.Caption = "Export Fatture XML"
        Me.btnExportB2B.Id = 93
        Me.btnExportB2B.ImageOptions.Image = CType(resources.GetObject("btnExportB2B.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExportB2B.Name = "btnExportB2B"
        Me.btnExportB2B.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnModelliCartellaClinica
        '
        Me.btnModelliCartellaClinica.Caption = "Gestione Modelli Cartella Clinica"
        Me.btnModelliCartellaClinica.Id = 94
        Me.btnModelliCartellaClinica.ImageOptions.Image = CType(resources.GetObject("btnModelliCartellaClinica.ImageOptions.Image"), System.Drawing.Image)
        Me.btnModelliCartellaClinica.Name = "btnModelliCartellaClinica"
        Me.btnModelliCartellaClinica.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Impostazioni Firma Grafometrica"
        Me.BarButtonItem2.Id = 95
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.BarButtonItem2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnDescrizioneTerapie
        '
        Me.btnDescrizioneTerapie.Caption = "Descrizione Terapie CC"
        Me.btnDescrizioneTerapie.Id = 96
        Me.btnDescrizioneTerapie.ImageOptions.Image = CType(resources.GetObject("btnDescrizioneTerapie.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDescrizioneTerapie.Name = "btnDescrizioneTerapie"
        Me.btnDescrizioneTerapie.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'RibbonPageCategory1
        '
        Me.RibbonPageCategory1.Name = "RibbonPageCategory1"
        Me.RibbonPageCategory1.Text = "RibbonPageCategory1"
        '
        'ribGestioneConvenzione
        '
        Me.ribGestioneConvenzione.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ribOperazioniGiornaliere, Me.ribOperazioniPrescrizioni, Me.ribOperazioniPeriodiche, Me.ribOperazioniStampe, Me.ribCUP})
        Me.ribGestioneConvenzione.Name = "ribGestioneConvenzione"
        Me.ribGestioneConvenzione.Text = "Gestione Convenzione"
        '
        'ribOperazioniGiornaliere
        '
        Me.ribOperazioniGiornaliere.AllowTextClipping = False
        Me.ribOperazioniGiornaliere.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribOperazioniGiornaliere.ItemLinks.Add(Me.btnRicette)
        Me.ribOperazioniGiornaliere.ItemLinks.Add(Me.btnRicetteRosse)
        Me.ribOperazioniGiornaliere.ItemLinks.Add(Me.btnDocumentiFiscali)
        Me.ribOperazioniGiornaliere.ItemLinks.Add(Me.btnRicetteGiornata)
        Me.ribOperazioniGiornaliere.ItemLinks.Add(Me.btnDatiOutOfPocket)
        Me.ribOperazioniGiornaliere.Name = "ribOperazioniGiornaliere"
        Me.ribOperazioniGiornaliere.Text = "Operazioni Giornaliere"
        '
        'ribOperazioniPrescrizioni
        '
        Me.ribOperazioniPrescrizioni.AllowTextClipping = False
        Me.ribOperazioniPrescrizioni.ItemLinks.Add(Me.btnPrescrizioni)
        Me.ribOperazioniPrescrizioni.Name = "ribOperazioniPrescrizioni"
        Me.ribOperazioniPrescrizioni.Text = "Prescrizioni Mediche"
        '
        'ribOperazioniPeriodiche
        '
        Me.ribOperazioniPeriodiche.AllowTextClipping = False
        Me.ribOperazioniPeriodiche.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnErogatoMensile)
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnImportAccess)
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnCreaFileC)
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnEsportaFileXML)
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnCreaFileCACOMM)
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnCreaFileSpeseXML)
        Me.ribOperazioniPeriodiche.ItemLinks.Add(Me.btnPrelevaRicevuta)
        Me.ribOperazioniPeriodiche.Name = "ribOperazioniPeriodiche"
        Me.ribOperazioniPeriodiche.Text = "Operazioni Periodiche"
        '
        'ribOperazioniStampe
        '
        Me.ribOperazioniStampe.AllowTextClipping = False
        Me.ribOperazioniStampe.ItemLinks.Add(Me.btnElencoRicette)
        Me.ribOperazioniStampe.ItemLinks.Add(Me.btnStampa)
        Me.ribOperazioniStampe.ItemLinks.Add(Me.btnStampaMedico)
        Me.ribOperazioniStampe.ItemLinks.Add(Me.btnListaDocFiscali)
        Me.ribOperazioniStampe.Name = "ribOperazioniStampe"
        Me.ribOperazioniStampe.Text = "Stampe"
        '
        'ribCUP
        '
        Me.ribCUP.ItemLinks.Add(Me.btnNotificheCUP)
        Me.ribCUP.ItemLinks.Add(Me.btnDeleteAutoCUP)
        Me.ribCUP.Name = "ribCUP"
        Me.ribCUP.Text = "CUP"
        '
        'ribGestionePrivata
        '
        Me.ribGestionePrivata.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ribGestionePreventivi, Me.ribGestioneAgenda, Me.ribGestioneClinica, Me.ribGestioneSala, Me.ribFSE})
        Me.ribGestionePrivata.Name = "ribGestionePrivata"
        Me.ribGestionePrivata.Text = "Gestione Privata"
        '
        'ribGestionePreventivi
        '
        Me.ribGestionePreventivi.ItemLinks.Add(Me.btnEmettiPreventivi)
        Me.ribGestionePreventivi.ItemLinks.Add(Me.btnTariffarioPreventivi)
        Me.ribGestionePreventivi.Name = "ribGestionePreventivi"
        Me.ribGestionePreventivi.Text = "Preventivi"
        '
        'ribGestioneAgenda
        '
        Me.ribGestioneAgenda.AllowTextClipping = False
        Me.ribGestioneAgenda.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribGestioneAgenda.ItemLinks.Add(Me.btnAgendaAppuntamenti)
        Me.ribGestioneAgenda.ItemLinks.Add(Me.btnStampaAppMedici)
        Me.ribGestioneAgenda.ItemLinks.Add(Me.btnGiornataLavorativa)
        Me.ribGestioneAgenda.Name = "ribGestioneAgenda"
        Me.ribGestioneAgenda.Text = "Appuntamenti"
        '
        'ribGestioneClinica
        '
        Me.ribGestioneClinica.AllowTextClipping = False
        Me.ribGestioneClinica.ItemLinks.Add(Me.btnCartellaClinica)
        Me.ribGestioneClinica.ItemLinks.Add(Me.btnStampaLavoriEseguiti)
        Me.ribGestioneClinica.ItemLinks.Add(Me.btnModelliCartellaClinica)
        Me.ribGestioneClinica.Name = "ribGestioneClinica"
        Me.ribGestioneClinica.Text = "Situazione Clinica"
        '
        'ribGestioneSala
        '
        Me.ribGestioneSala.AllowTextClipping = False
        Me.ribGestioneSala.ItemLinks.Add(Me.btnAvanzamentoSala)
        Me.ribGestioneSala.Name = "ribGestioneSala"
        Me.ribGestioneSala.Text = "Sala"
        '
        'ribFSE
        '
        Me.ribFSE.AllowTextClipping = False
        Me.ribFSE.ItemLinks.Add(Me.btnAnagraficaIAR)
        Me.ribFSE.ItemLinks.Add(Me.brnModelloReferto)
        Me.ribFSE.ItemLinks.Add(Me.btnNuovoReferto)
        Me.ribFSE.ItemLinks.Add(Me.btnFirmaRefertoMassiva)
        Me.ribFSE.ItemLinks.Add(Me.btnInviaReferto)
        Me.ribFSE.ItemLinks.Add(Me.btnControlloEsitoInvio)
        Me.ribFSE.ItemLinks.Add(Me.btnManutenzioneReferti)
        Me.ribFSE.ItemLinks.Add(Me.btnImportaReferto)
        Me.ribFSE.Name = "ribFSE"
        Me.ribFSE.Text = "Fascicolo Sanitario (FSE)"
        '
        'ribBase
        '
        Me.ribBase.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ribTabelleBase, Me.ribAnagraficheGenerali, Me.ribAnagraficheStruttura, Me.RibbonPageGroup1, Me.ribBasePortali, Me.ribBaseLogin, Me.ribBaseExit})
        Me.ribBase.Name = "ribBase"
        Me.ribBase.Text = "Archivi "
        '
        'ribTabelleBase
        '
        Me.ribTabelleBase.ItemLinks.Add(Me.btnStrutture)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnBudgetAnnuale)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnMediciASL)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnTariffarioASL)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnAngEsenzioni)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnComuni)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnDescrizioneTerapie)
        Me.ribTabelleBase.ItemLinks.Add(Me.btnUtenti)
        Me.ribTabelleBase.Name = "ribTabelleBase"
        Me.ribTabelleBase.Text = "Archivi di Base"
        '
        'ribAnagraficheGenerali
        '
        Me.ribAnagraficheGenerali.AllowTextClipping = False
        Me.ribAnagraficheGenerali.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribAnagraficheGenerali.ItemLinks.Add(Me.btnPazienti)
        Me.ribAnagraficheGenerali.Name = "ribAnagraficheGenerali"
        Me.ribAnagraficheGenerali.Text = "Anagrafiche Generali"
        '
        'ribAnagraficheStruttura
        '
        Me.ribAnagraficheStruttura.ItemLinks.Add(Me.btnMedici)
        Me.ribAnagraficheStruttura.ItemLinks.Add(Me.btnProgressivi)
        Me.ribAnagraficheStruttura.ItemLinks.Add(Me.btnProgressiviCaComm)
        Me.ribAnagraficheStruttura.ItemLinks.Add(Me.btnProgressiviDocumenti)
        Me.ribAnagraficheStruttura.ItemLinks.Add(Me.btnBudgetIntegrativo)
        Me.ribAnagraficheStruttura.Name = "ribAnagraficheStruttura"
        Me.ribAnagraficheStruttura.Text = "Anagrafiche di Struttura"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnExportB2B)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "B2B"
        '
        'ribBasePortali
        '
        Me.ribBasePortali.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribBasePortali.ItemLinks.Add(Me.btnInternet)
        Me.ribBasePortali.ItemLinks.Add(Me.btnPortaleSinfonia)
        Me.ribBasePortali.ItemLinks.Add(Me.btnPortaleCUP)
        Me.ribBasePortali.Name = "ribBasePortali"
        Me.ribBasePortali.Text = "Portali"
        Me.ribBasePortali.Visible = False
        '
        'ribBaseLogin
        '
        Me.ribBaseLogin.AllowTextClipping = False
        Me.ribBaseLogin.ImageOptions.Image = CType(resources.GetObject("ribBaseLogin.ImageOptions.Image"), System.Drawing.Image)
        Me.ribBaseLogin.ItemLinks.Add(Me.btnLogin)
        Me.ribBaseLogin.Name = "ribBaseLogin"
        Me.ribBaseLogin.Text = "Login"
        Me.ribBaseLogin.Visible = False
        '
        'ribBaseExit
        '
        Me.ribBaseExit.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribBaseExit.ItemLinks.Add(Me.BtnEsci)
        Me.ribBaseExit.Name = "ribBaseExit"
        Me.ribBaseExit.Text = "Exit"
        Me.ribBaseExit.Visible = False
        '
        'ribStrumenti
        '
        Me.ribStrumenti.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ribUtility, Me.ribAssistenza, Me.ribSkin})
        Me.ribStrumenti.Name = "ribStrumenti"
        Me.ribStrumenti.Text = "Strumenti"
        '
        'ribUtility
        '
        Me.ribUtility.AllowTextClipping = False
        Me.ribUtility.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ribUtility.ItemLinks.Add(Me.btnConfig)
        Me.ribUtility.ItemLinks.Add(Me.BarButtonItem2)
        Me.ribUtility.ItemLinks.Add(Me.btnUtilityDoc)
        Me.ribUtility.ItemLinks.Add(Me.btnBackup)
        Me.ribUtility.ItemLinks.Add(Me.btnAggiornamento)
        Me.ribUtility.Name = "ribUtility"
        Me.ribUtility.Text = "Utility"
        '
        'ribSkin
        '
        Me.ribSkin.AllowTextClipping = False
        Me.ribSkin.ItemLinks.Add(Me.skinGalleryBarItem)
        Me.ribSkin.ItemLinks.Add(Me.btnSalvaSkin)
        Me.ribSkin.ItemLinks.Add(Me.btnRipristinaSkin)
        Me.ribSkin.Name = "ribSkin"
        Me.ribSkin.Text = "Skins"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsProgressBar, Me.stsMessaggio, Me.stsPrg, Me.ToolStripStatusLabel1, Me.stsAzienda, Me.ToolStripStatusLabel2, Me.stsUtente, Me.ToolStripStatusLabel3, Me.stsServer, Me.ToolStripStatusLabel4, Me.stsAnnoGestione})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 731)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(1490, 26)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "Gestione Integrata Adozioni "
        '
        'stsProgressBar
        '
        Me.stsProgressBar.Name = "stsProgressBar"
        Me.stsProgressBar.Size = New System.Drawing.Size(100, 20)
        '
        'stsMessaggio
        '
        Me.stsMessaggio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stsMessaggio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.stsMessaggio.Name = "stsMessaggio"
        Me.stsMessaggio.Size = New System.Drawing.Size(0, 21)
        '
        'stsPrg
        '
        Me.stsPrg.BackColor = System.Drawing.SystemColors.Control
        Me.stsPrg.Name = "stsPrg"
        Me.stsPrg.Size = New System.Drawing.Size(0, 21)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel1.Image = CType(resources.GetObject("ToolStripStatusLabel1.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(16, 21)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'stsAzienda
        '
        Me.stsAzienda.Name = "stsAzienda"
        Me.stsAzienda.Size = New System.Drawing.Size(0, 21)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel2.Image = CType(resources.GetObject("ToolStripStatusLabel2.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(16, 21)
        '
        'stsUtente
        '
        Me.stsUtente.Name = "stsUtente"
        Me.stsUtente.Size = New System.Drawing.Size(0, 21)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel3.Image = CType(resources.GetObject("ToolStripStatusLabel3.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(16, 21)
        '
        'stsServer
        '
        Me.stsServer.Name = "stsServer"
        Me.stsServer.Size = New System.Drawing.Size(0, 21)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel4.Image = CType(resources.GetObject("ToolStripStatusLabel4.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(16, 21)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        '
        'stsAnnoGestione
        '
        Me.stsAnnoGestione.Name = "stsAnnoGestione"
        Me.stsAnnoGestione.Size = New System.Drawing.Size(0, 21)
        '
        'AgentiNotify
        '
        Me.AgentiNotify.Icon = CType(resources.GetObject("AgentiNotify.Icon"), System.Drawing.Icon)
        Me.AgentiNotify.Text = "Gestione Agenti"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'notificaAggiornamento
        '
        Me.notificaAggiornamento.AllowHotTrack = False
        Me.notificaAggiornamento.AppearanceCaption.BackColor = System.Drawing.Color.Red
        Me.notificaAggiornamento.AppearanceCaption.BorderColor = System.Drawing.Color.Red
        Me.notificaAggiornamento.AppearanceCaption.Options.UseBackColor = True
        Me.notificaAggiornamento.AppearanceCaption.Options.UseBorderColor = True
        Me.notificaAggiornamento.AppearanceText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.notificaAggiornamento.AppearanceText.ForeColor = System.Drawing.Color.Navy
        Me.notificaAggiornamento.AppearanceText.Options.UseFont = True
        Me.notificaAggiornamento.AppearanceText.Options.UseForeColor = True
        Me.notificaAggiornamento.AutoFormDelay = 5000
        alertButton1.Hint = "Download Aggiornamento"
        alertButton1.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        alertButton1.Name = "download"
        Me.notificaAggiornamento.Buttons.Add(alertButton1)
        Me.notificaAggiornamento.ControlBoxPosition = DevExpress.XtraBars.Alerter.AlertFormControlBoxPosition.Right
        Me.notificaAggiornamento.FormShowingEffect = DevExpress.XtraBars.Alerter.AlertFormShowingEffect.MoveVertical
        Me.notificaAggiornamento.ShowPinButton = False
        Me.notificaAggiornamento.ShowToolTips = False
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'ribAssistenza
        '
        Me.ribAssistenza.ItemLinks.Add(Me.btnSupremo)
        Me.ribAssistenza.Name = "ribAssistenza"
        Me.ribAssistenza.Text = "Assistenza"
        '
        'btnSupremo
        '
        Me.btnSupremo.Caption = "Software x Teleassistenza"
        Me.btnSupremo.Id = 97
        Me.btnSupremo.ImageOptions.Image = CType(resources.GetObject("btnSupremo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSupremo.Name = "btnSupremo"
        Me.btnSupremo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'frmInizio
        '
        Me.ActiveGlowColor = System.Drawing.Color.White
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[True]
        Me.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Center
        Me.BackgroundImageStore = CType(resources.GetObject("$this.BackgroundImageStore"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1490, 757)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ribToolbar)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.None
        Me.IconOptions.Icon = CType(resources.GetObject("frmInizio.IconOptions.Icon"), System.Drawing.Icon)
        Me.IconOptions.Image = CType(resources.GetObject("frmInizio.IconOptions.Image"), System.Drawing.Image)
        Me.IsMdiContainer = True
        Me.Name = "frmInizio"
        Me.Ribbon = Me.ribToolbar
        Me.Text = "Assistenza"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ribToolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
