Partial Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmCartellaCli))
        Me.Pagata = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Prezzo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdMedicoEsecutore = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbar = New System.Windows.Forms.ToolStrip()
        Me.btnNuovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnModifica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAnnulla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnElimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnElenco = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnScorriIndietro = New System.Windows.Forms.ToolStripButton()
        Me.btnScorriAvanti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnChiudi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabPanel = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grpDettaglioAppuntamento = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDiagnosi = New DevExpress.XtraEditors.MemoEdit()
        Me.txtFrequenzaCardiaca = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl59 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPressioneArteriosa = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl58 = New DevExpress.XtraEditors.LabelControl()
        Me.SeparatorControl3 = New DevExpress.XtraEditors.SeparatorControl()
        Me.txtAnamnesiFamiliare = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl57 = New DevExpress.XtraEditors.LabelControl()
        Me.SeparatorControl2 = New DevExpress.XtraEditors.SeparatorControl()
        Me.lbl = New DevExpress.XtraEditors.LabelControl()
        Me.txtDocumento = New DevExpress.XtraEditors.TextEdit()
        Me.lblIdPaziente = New DevExpress.XtraEditors.LabelControl()
        Me.lblId = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtASL = New DevExpress.XtraEditors.TextEdit()
        Me.txtGruppoSangue = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtIndirizzo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNote = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTelefono = New DevExpress.XtraEditors.TextEdit()
        Me.txtCF = New DevExpress.XtraEditors.TextEdit()
        Me.txtPr = New DevExpress.XtraEditors.TextEdit()
        Me.txtLocalita = New DevExpress.XtraEditors.TextEdit()
        Me.txtCap = New DevExpress.XtraEditors.TextEdit()
        Me.txtDataNascita = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPeso = New DevExpress.XtraEditors.CalcEdit()
        Me.txtAltezza = New DevExpress.XtraEditors.CalcEdit()
        Me.txtPaziente = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtVaccinazioni = New DevExpress.XtraEditors.MemoEdit()
        Me.txtInterventi = New DevExpress.XtraEditors.MemoEdit()
        Me.txtAllergie = New DevExpress.XtraEditors.MemoEdit()
        Me.txtMalattie = New DevExpress.XtraEditors.MemoEdit()
        Me.txtPatologie = New DevExpress.XtraEditors.MemoEdit()
        Me.txtProtesi = New DevExpress.XtraEditors.MemoEdit()
        Me.txtHandicap = New DevExpress.XtraEditors.MemoEdit()
        Me.txtDisfunzioni = New DevExpress.XtraEditors.MemoEdit()
        Me.txtRaccomandazioni = New DevExpress.XtraEditors.MemoEdit()
        Me.txtFarmaci = New DevExpress.XtraEditors.MemoEdit()
        Me.TabPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grpDiagnosi = New DevExpress.XtraEditors.GroupControl()
        Me.txtTerapia5 = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTerapia6 = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTerapia4 = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTerapia3 = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTerapia2 = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTerapia1 = New DevExpress.XtraEditors.MemoEdit()
        Me.lblTerapia6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTerapia5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTerapia4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTerapia3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTerapia2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTerapia1 = New DevExpress.XtraEditors.LabelControl()
        Me.TabPage3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grpStatoDentale = New DevExpress.XtraEditors.GroupControl()
        Me.pic41 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic31 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic32 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic33 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic34 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic35 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic36 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic37 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic38 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic42 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic43 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic44 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic45 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic46 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic48 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic22 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic24 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic25 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic26 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic27 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic28 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic23 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic21 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic11 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic12 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic13 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic14 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic18 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic17 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic16 = New DevExpress.XtraEditors.PictureEdit()
        Me.pic15 = New DevExpress.XtraEditors.PictureEdit()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.txtDente31 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente41 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente32 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente42 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente33 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente43 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente34 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente44 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente35 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente45 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente36 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente46 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente37 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl53 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente47 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente38 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl55 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente48 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl56 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente28 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente18 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente27 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente17 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente26 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente16 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente25 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente15 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente24 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente14 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente23 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente13 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente22 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente12 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente21 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDente11 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.pic47 = New DevExpress.XtraEditors.PictureEdit()
        Me.picGenerale = New DevExpress.XtraEditors.PictureEdit()
        Me.TabPage4 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grpPrestazioni = New DevExpress.XtraEditors.GroupControl()
        Me.mnuGriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAggiungiPrestazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEliminaRigo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuErogaPrestazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNonErogaPrestazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRiportaInErogazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIncasso = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCaricaRicette = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLoadRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnStampaPrestazioni = New DevExpress.XtraEditors.SimpleButton()
        Me.chkPrestazioni = New DevExpress.XtraEditors.CheckEdit()
        Me.btnLoadPreventivi = New DevExpress.XtraEditors.SimpleButton()
        Me.grdPrestazioni = New DevExpress.XtraGrid.GridControl()
        Me.gridPrestazioni = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdProg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TipoDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NumDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AnnoDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CodEsame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescEsame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TotaleRigo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.idMedicoRichiedente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MedicoRichiedente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MedicoEsecutore = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataErogazione = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage5 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grpPagamenti = New DevExpress.XtraEditors.GroupControl()
        Me.mnuGrigliaIncassi = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAggiungiIncasso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEliminaIncasso = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnStampaEstratto = New DevExpress.XtraEditors.SimpleButton()
        Me.grdPagamenti = New DevExpress.XtraGrid.GridControl()
        Me.gridPagamenti = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.incIdProg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.incDataPagamento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.incRifNum = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.incRifData = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.incNotePagamento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.incImporto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.incMedico = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage6 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.grpCartella = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl60 = New DevExpress.XtraEditors.LabelControl()
        Me.btnDeleteDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnWizardDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFirmaDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtPercorso = New DevExpress.XtraEditors.ButtonEdit()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.LabelControl61 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl62 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl63 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl64 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl65 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl66 = New DevExpress.XtraEditors.LabelControl()
        Me.tbar.SuspendLayout()
        CType(Me.tabPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPanel.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grpDettaglioAppuntamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDettaglioAppuntamento.SuspendLayout()
        CType(Me.txtDiagnosi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFrequenzaCardiaca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPressioneArteriosa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAnamnesiFamiliare.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtASL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGruppoSangue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelefono.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataNascita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPeso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAltezza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVaccinazioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInterventi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAllergie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMalattie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPatologie.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProtesi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHandicap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisfunzioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRaccomandazioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFarmaci.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.grpDiagnosi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDiagnosi.SuspendLayout()
        CType(Me.txtTerapia5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerapia6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerapia4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerapia3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerapia2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerapia1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.grpStatoDentale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStatoDentale.SuspendLayout()
        CType(Me.pic41.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic31.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic33.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic34.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic35.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic36.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic37.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic38.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic42.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic43.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic44.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic45.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic46.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic48.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic25.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic26.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic27.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic28.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente31.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente41.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente42.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente33.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente43.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente34.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente44.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente35.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente45.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente36.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente46.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente37.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente47.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente38.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente48.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente28.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente27.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente26.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente25.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDente11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic47.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGenerale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.grpPrestazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPrestazioni.SuspendLayout()
        Me.mnuGriglia.SuspendLayout()
        CType(Me.chkPrestazioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPrestazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPrestazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.grpPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPagamenti.SuspendLayout()
        Me.mnuGrigliaIncassi.SuspendLayout()
        CType(Me.grdPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.grpCartella, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCartella.SuspendLayout()
        CType(Me.txtPercorso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pagata
        '
        Me.Pagata.Caption = "Pagata"
        Me.Pagata.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Pagata.FieldName = "Pagata"
        Me.Pagata.Name = "Pagata"
        '
        'Prezzo
        '
        Me.Prezzo.Caption = "Prezzo"
        Me.Prezzo.DisplayFormat.FormatString = "n2"
        Me.Prezzo.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Prezzo.FieldName = "prezzoprestazione"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Visible = True
        Me.Prezzo.VisibleIndex = 5
        Me.Prezzo.Width = 80
        '
        'IdMedicoEsecutore
        '
        Me.IdMedicoEsecutore.Caption = "IdMedicoEsecutore"
        Me.IdMedicoEsecutore.FieldName = "IdMedicoEsecutore"
        Me.IdMedicoEsecutore.Name = "IdMedicoEsecutore"
        '
        'DescDocumento
        '
        Me.DescDocumento.Caption = "Documento"
        Me.DescDocumento.FieldName = "DescDocumento"
        Me.DescDocumento.Name = "DescDocumento"
        Me.DescDocumento.Visible = True
        Me.DescDocumento.VisibleIndex = 0
        '
        'tbar
        '
        Me.tbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuovo, Me.ToolStripSeparator1, Me.btnModifica, Me.ToolStripSeparator2, Me.btnSalva, Me.ToolStripSeparator3, Me.btnAnnulla, Me.ToolStripSeparator4, Me.btnElimina, Me.ToolStripSeparator5, Me.btnElenco, Me.ToolStripSeparator6, Me.btnScorriIndietro, Me.btnScorriAvanti, Me.ToolStripSeparator7, Me.btnChiudi, Me.ToolStripSeparator8})
        Me.tbar.Location = New System.Drawing.Point(0, 0)
        Me.tbar.Name = "tbar"
        Me.tbar.Size = New System.Drawing.Size(988, 54)
        Me.tbar.TabIndex = 11
        Me.tbar.Text = "ToolStrip1"
        '
        'btnNuovo
        '
        Me.btnNuovo.Image = CType(resources.GetObject("btnNuovo.Image"), System.Drawing.Image)
        Me.btnNuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnNuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Size = New System.Drawing.Size(47, 51)
        Me.btnNuovo.Text = "Nuovo"
        Me.btnNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btnModifica
        '
        Me.btnModifica.Enabled = False
        Me.btnModifica.Image = CType(resources.GetObject("btnModifica.Image"), System.Drawing.Image)
        Me.btnModifica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnModifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModifica.Name = "btnModifica"
        Me.btnModifica.Size = New System.Drawing.Size(58, 51)
        Me.btnModifica.Text = "Modifica"
        Me.btnModifica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btnSalva
        '
        Me.btnSalva.Enabled = False
        Me.btnSalva.Image = CType(resources.GetObject("btnSalva.Image"), System.Drawing.Image)
        Me.btnSalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(38, 51)
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Enabled = False
        Me.btnAnnulla.Image = CType(resources.GetObject("btnAnnulla.Image"), System.Drawing.Image)
        Me.btnAnnulla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnAnnulla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(52, 51)
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'btnElimina
        '
        Me.btnElimina.Image = CType(resources.GetObject("btnElimina.Image"), System.Drawing.Image)
        Me.btnElimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnElimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(50, 51)
        Me.btnElimina.Text = "Elimina"
        Me.btnElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 54)
        '
        'btnElenco
        '
        Me.btnElenco.Image = CType(resources.GetObject("btnElenco.Image"), System.Drawing.Image)
        Me.btnElenco.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnElenco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnElenco.Name = "btnElenco"
        Me.btnElenco.Size = New System.Drawing.Size(46, 51)
        Me.btnElenco.Text = "Elenco"
        Me.btnElenco.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 54)
        '
        'btnScorriIndietro
        '
        Me.btnScorriIndietro.Image = CType(resources.GetObject("btnScorriIndietro.Image"), System.Drawing.Image)
        Me.btnScorriIndietro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnScorriIndietro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnScorriIndietro.Name = "btnScorriIndietro"
        Me.btnScorriIndietro.Size = New System.Drawing.Size(70, 51)
        Me.btnScorriIndietro.Text = "Precedente"
        Me.btnScorriIndietro.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnScorriIndietro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnScorriAvanti
        '
        Me.btnScorriAvanti.Image = CType(resources.GetObject("btnScorriAvanti.Image"), System.Drawing.Image)
        Me.btnScorriAvanti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnScorriAvanti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnScorriAvanti.Name = "btnScorriAvanti"
        Me.btnScorriAvanti.Size = New System.Drawing.Size(68, 51)
        Me.btnScorriAvanti.Text = "Successivo"
        Me.btnScorriAvanti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 54)
        '
        'btnChiudi
        '
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnChiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(46, 51)
        Me.btnChiudi.Text = "Chiudi"
        Me.btnChiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 54)
        '
        'tabPanel
        '
        Me.tabPanel.Controls.Add(Me.TabPage1)
        Me.tabPanel.Controls.Add(Me.TabPage2)
        Me.tabPanel.Controls.Add(Me.TabPage3)
        Me.tabPanel.Controls.Add(Me.TabPage4)
        Me.tabPanel.Controls.Add(Me.TabPage5)
        Me.tabPanel.Controls.Add(Me.TabPage6)
        Me.tabPanel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPanel.Location = New System.Drawing.Point(0, 80)
        Me.tabPanel.Name = "tabPanel"
        Me.tabPanel.PageProperties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tabPanel.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6})
        Me.tabPanel.RegularSize = New System.Drawing.Size(986, 637)
        Me.tabPanel.SelectedPage = Me.TabPage1
        Me.tabPanel.Size = New System.Drawing.Size(986, 637)
        Me.tabPanel.TabIndex = 12
        Me.tabPanel.Text = "TabPane1"
        Me.tabPanel.TransitionType = DevExpress.Utils.Animation.Transitions.SlideFade
        '
        'TabPage1
        '
        Me.TabPage1.Caption = "Anagrafica & Anamnesi"
        Me.TabPage1.Controls.Add(Me.grpDettaglioAppuntamento)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(986, 608)
        '
        'grpDettaglioAppuntamento
        '
        Me.grpDettaglioAppuntamento.Appearance.BackColor = System.Drawing.Color.White
        Me.grpDettaglioAppuntamento.Appearance.Options.UseBackColor = True
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl21)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtDiagnosi)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtFrequenzaCardiaca)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl59)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtPressioneArteriosa)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl58)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.SeparatorControl3)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtAnamnesiFamiliare)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl57)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.SeparatorControl2)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.lbl)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtDocumento)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.lblIdPaziente)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.lblId)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl24)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl23)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl22)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl20)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl19)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl18)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtASL)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtGruppoSangue)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl17)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl16)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl15)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl14)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl13)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl12)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl10)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl9)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl2)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtIndirizzo)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl11)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl8)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl6)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl5)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl4)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl3)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtNote)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtTelefono)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtCF)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtPr)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtLocalita)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtCap)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtDataNascita)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.LabelControl1)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtPeso)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtAltezza)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtPaziente)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtVaccinazioni)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtInterventi)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtAllergie)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtMalattie)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtPatologie)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtProtesi)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtHandicap)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtDisfunzioni)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtRaccomandazioni)
        Me.grpDettaglioAppuntamento.Controls.Add(Me.txtFarmaci)
        Me.grpDettaglioAppuntamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDettaglioAppuntamento.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.grpDettaglioAppuntamento.Location = New System.Drawing.Point(0, 0)
        Me.grpDettaglioAppuntamento.Name = "grpDettaglioAppuntamento"
        Me.grpDettaglioAppuntamento.Size = New System.Drawing.Size(986, 608)
        Me.grpDettaglioAppuntamento.TabIndex = 63
        Me.grpDettaglioAppuntamento.Text = "Anagrafica Paziente"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Location = New System.Drawing.Point(647, 528)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl21.TabIndex = 55
        Me.LabelControl21.Text = "Diagnosi"
        '
        'txtDiagnosi
        '
        Me.txtDiagnosi.EditValue = ""
        Me.txtDiagnosi.Location = New System.Drawing.Point(645, 544)
        Me.txtDiagnosi.Name = "txtDiagnosi"
        Me.txtDiagnosi.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDiagnosi.Properties.Appearance.Options.UseBackColor = True
        Me.txtDiagnosi.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiagnosi.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtDiagnosi.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDiagnosi.Properties.MaxLength = 150
        Me.txtDiagnosi.Properties.ReadOnly = True
        Me.txtDiagnosi.Size = New System.Drawing.Size(329, 46)
        Me.txtDiagnosi.TabIndex = 54
        '
        'txtFrequenzaCardiaca
        '
        Me.txtFrequenzaCardiaca.Location = New System.Drawing.Point(432, 293)
        Me.txtFrequenzaCardiaca.Name = "txtFrequenzaCardiaca"
        Me.txtFrequenzaCardiaca.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFrequenzaCardiaca.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtFrequenzaCardiaca.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtFrequenzaCardiaca.Properties.ReadOnly = True
        Me.txtFrequenzaCardiaca.Size = New System.Drawing.Size(98, 20)
        Me.txtFrequenzaCardiaca.TabIndex = 29
        '
        'LabelControl59
        '
        Me.LabelControl59.Location = New System.Drawing.Point(434, 277)
        Me.LabelControl59.Name = "LabelControl59"
        Me.LabelControl59.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl59.TabIndex = 28
        Me.LabelControl59.Text = "Frequenza Cardiaca"
        '
        'txtPressioneArteriosa
        '
        Me.txtPressioneArteriosa.Location = New System.Drawing.Point(322, 293)
        Me.txtPressioneArteriosa.Name = "txtPressioneArteriosa"
        Me.txtPressioneArteriosa.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPressioneArteriosa.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPressioneArteriosa.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtPressioneArteriosa.Properties.ReadOnly = True
        Me.txtPressioneArteriosa.Size = New System.Drawing.Size(104, 20)
        Me.txtPressioneArteriosa.TabIndex = 27
        '
        'LabelControl58
        '
        Me.LabelControl58.Location = New System.Drawing.Point(324, 277)
        Me.LabelControl58.Name = "LabelControl58"
        Me.LabelControl58.Size = New System.Drawing.Size(93, 13)
        Me.LabelControl58.TabIndex = 26
        Me.LabelControl58.Text = "Pressione Arteriosa"
        '
        'SeparatorControl3
        '
        Me.SeparatorControl3.BackColor = System.Drawing.Color.Transparent
        Me.SeparatorControl3.LineColor = System.Drawing.Color.Silver
        Me.SeparatorControl3.LineThickness = 1
        Me.SeparatorControl3.Location = New System.Drawing.Point(581, 248)
        Me.SeparatorControl3.Name = "SeparatorControl3"
        Me.SeparatorControl3.Size = New System.Drawing.Size(393, 21)
        Me.SeparatorControl3.TabIndex = 19
        '
        'txtAnamnesiFamiliare
        '
        Me.txtAnamnesiFamiliare.EditValue = ""
        Me.txtAnamnesiFamiliare.Location = New System.Drawing.Point(12, 345)
        Me.txtAnamnesiFamiliare.Name = "txtAnamnesiFamiliare"
        Me.txtAnamnesiFamiliare.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtAnamnesiFamiliare.Properties.Appearance.Options.UseBackColor = True
        Me.txtAnamnesiFamiliare.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAnamnesiFamiliare.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtAnamnesiFamiliare.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtAnamnesiFamiliare.Properties.MaxLength = 150
        Me.txtAnamnesiFamiliare.Properties.ReadOnly = True
        Me.txtAnamnesiFamiliare.Size = New System.Drawing.Size(304, 46)
        Me.txtAnamnesiFamiliare.TabIndex = 33
        '
        'LabelControl57
        '
        Me.LabelControl57.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl57.Appearance.Options.UseForeColor = True
        Me.LabelControl57.Location = New System.Drawing.Point(14, 327)
        Me.LabelControl57.Name = "LabelControl57"
        Me.LabelControl57.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl57.TabIndex = 32
        Me.LabelControl57.Text = "Anamnesi Familiare"
        '
        'SeparatorControl2
        '
        Me.SeparatorControl2.BackColor = System.Drawing.Color.Transparent
        Me.SeparatorControl2.LineColor = System.Drawing.Color.Silver
        Me.SeparatorControl2.LineThickness = 1
        Me.SeparatorControl2.Location = New System.Drawing.Point(6, 250)
        Me.SeparatorControl2.Name = "SeparatorControl2"
        Me.SeparatorControl2.Size = New System.Drawing.Size(349, 21)
        Me.SeparatorControl2.TabIndex = 17
        '
        'lbl
        '
        Me.lbl.Location = New System.Drawing.Point(8, 194)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(80, 13)
        Me.lbl.TabIndex = 15
        Me.lbl.Text = "Data Documento"
        '
        'txtDocumento
        '
        Me.txtDocumento.Enabled = False
        Me.txtDocumento.Location = New System.Drawing.Point(8, 212)
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDocumento.Properties.Appearance.Options.UseBackColor = True
        Me.txtDocumento.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDocumento.Properties.ReadOnly = True
        Me.txtDocumento.Size = New System.Drawing.Size(347, 20)
        Me.txtDocumento.TabIndex = 16
        '
        'lblIdPaziente
        '
        Me.lblIdPaziente.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIdPaziente.Appearance.Options.UseBackColor = True
        Me.lblIdPaziente.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblIdPaziente.Location = New System.Drawing.Point(468, 64)
        Me.lblIdPaziente.Name = "lblIdPaziente"
        Me.lblIdPaziente.Size = New System.Drawing.Size(129, 13)
        Me.lblIdPaziente.TabIndex = 3
        Me.lblIdPaziente.Visible = False
        '
        'lblId
        '
        Me.lblId.Appearance.BackColor = System.Drawing.Color.White
        Me.lblId.Appearance.Options.UseBackColor = True
        Me.lblId.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblId.Location = New System.Drawing.Point(614, 64)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(129, 13)
        Me.lblId.TabIndex = 4
        Me.lblId.Visible = False
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(13, 528)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(124, 13)
        Me.LabelControl24.TabIndex = 50
        Me.LabelControl24.Text = "Raccomandazioni mediche"
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(647, 328)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl23.TabIndex = 36
        Me.LabelControl23.Text = "Allergie accertate"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(324, 531)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl22.TabIndex = 52
        Me.LabelControl22.Text = "Farmaci assunti"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(647, 396)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl20.TabIndex = 42
        Me.LabelControl20.Text = "Altre Patologie"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(14, 396)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl19.TabIndex = 38
        Me.LabelControl19.Text = "Malattie infettive"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(327, 328)
        Me.LabelControl18.Name = "LabelControl18"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
