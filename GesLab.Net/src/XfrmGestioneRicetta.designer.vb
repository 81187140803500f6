Partial Class XfrmGestioneRicetta
	Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmGestioneRicetta))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Me.Prezzo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpPulsanti = New System.Windows.Forms.GroupBox()
        Me.btnStampaPromemoria = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBudget = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRicevuta = New DevExpress.XtraEditors.DropDownButton()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.mnuRicevutaAutomatica = New DevExpress.XtraBars.BarSubItem()
        Me.mnuRicevutaManuale = New DevExpress.XtraBars.BarSubItem()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnSalvaRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEliminaRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAzzera = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNuovaRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCercaRicette = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAnnullaErogato = New DevExpress.XtraEditors.SimpleButton()
        Me.btnInviaParzialeErogato = New DevExpress.XtraEditors.SimpleButton()
        Me.btnInviaTotaleErogato = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRilascioRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grpRicetta = New System.Windows.Forms.GroupBox()
        Me.cmbTipoErogazione = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDiagnosi = New DevExpress.XtraEditors.TextEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCodDiagnosiPrincipale = New DevExpress.XtraEditors.ButtonEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCodEsenzioneNaz = New DevExpress.XtraEditors.TextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkNonACarico = New System.Windows.Forms.CheckBox()
        Me.txtASL = New DevExpress.XtraEditors.TextEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFranchigia = New DevExpress.XtraEditors.CalcEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtQuotaFissa = New DevExpress.XtraEditors.CalcEdit()
        Me.txtPrescrizioneFruita = New DevExpress.XtraEditors.TextEdit()
        Me.cmbprocesso = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCodEsenzione = New DevExpress.XtraEditors.TextEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDatacompilazione = New DevExpress.XtraEditors.TextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDataSpedizione = New DevExpress.XtraEditors.DateEdit()
        Me.txtClassePriorita = New DevExpress.XtraEditors.TextEdit()
        Me.lblTipoRicetta = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtTotErogato = New DevExpress.XtraEditors.TextEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlCheck = New System.Windows.Forms.Panel()
        Me.lblErogazione = New System.Windows.Forms.Label()
        Me.lblPresaInCarico = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkEmessoReferto = New System.Windows.Forms.CheckBox()
        Me.chkEmessaFattura = New System.Windows.Forms.CheckBox()
        Me.chkFileXML = New System.Windows.Forms.CheckBox()
        Me.chkFileC = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotTicket = New DevExpress.XtraEditors.TextEdit()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.mnuErogazione = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuErogaDettaglio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuErogaOggi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuErogaTuttoOggi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNonErogareZero = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChiudiNonErogato = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.idDettaglio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.descesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpMedico = New System.Windows.Forms.GroupBox()
        Me.btnCercaMedicoASL = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCodMedASL = New DevExpress.XtraEditors.TextEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodFiscMedico = New DevExpress.XtraEditors.TextEdit()
        Me.txtNominativoMedico = New DevExpress.XtraEditors.TextEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpPaziente = New System.Windows.Forms.GroupBox()
        Me.txtDocumento = New DevExpress.XtraEditors.TextEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIndirizzo = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodFiscPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.txtPr = New DevExpress.XtraEditors.TextEdit()
        Me.txtLocalita = New DevExpress.XtraEditors.TextEdit()
        Me.txtCap = New DevExpress.XtraEditors.TextEdit()
        Me.txtNominativoPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodIstat = New DevExpress.XtraEditors.ButtonEdit()
        Me.grpRicerca = New System.Windows.Forms.GroupBox()
        Me.txtNumRicetta = New DevExpress.XtraEditors.TextEdit()
        Me.txtPrecodiceRicetta = New DevExpress.XtraEditors.TextEdit()
        Me.grpPulsantiWeb = New System.Windows.Forms.GroupBox()
        Me.btnErogaCUP = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAnnullaRilascia = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbMedici = New System.Windows.Forms.ComboBox()
        Me.lblNomeStruttura = New System.Windows.Forms.Label()
        Me.grpPulsanti.SuspendLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRicetta.SuspendLayout()
        CType(Me.txtDiagnosi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodDiagnosiPrincipale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodEsenzioneNaz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtASL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFranchigia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQuotaFissa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrescrizioneFruita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodEsenzione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDatacompilazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataSpedizione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataSpedizione.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClassePriorita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtTotErogato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheck.SuspendLayout()
        CType(Me.txtTotTicket.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuErogazione.SuspendLayout()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMedico.SuspendLayout()
        CType(Me.txtCodMedASL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodFiscMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNominativoMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaziente.SuspendLayout()
        CType(Me.txtDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNominativoPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodIstat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRicerca.SuspendLayout()
        CType(Me.txtNumRicetta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrecodiceRicetta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPulsantiWeb.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Prezzo
        '
        Me.Prezzo.Caption = "Prezzo"
        Me.Prezzo.FieldName = "prezzo"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Visible = True
        Me.Prezzo.VisibleIndex = 3
        '
        'grpPulsanti
        '
        Me.grpPulsanti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPulsanti.Controls.Add(Me.btnStampaPromemoria)
        Me.grpPulsanti.Controls.Add(Me.btnBudget)
        Me.grpPulsanti.Controls.Add(Me.btnRicevuta)
        Me.grpPulsanti.Controls.Add(Me.btnSalvaRicetta)
        Me.grpPulsanti.Controls.Add(Me.btnEliminaRicetta)
        Me.grpPulsanti.Controls.Add(Me.btnAzzera)
        Me.grpPulsanti.Controls.Add(Me.btnNuovaRicetta)
        Me.grpPulsanti.Controls.Add(Me.btnChiudi)
        Me.grpPulsanti.Controls.Add(Me.btnCercaRicette)
        Me.grpPulsanti.Location = New System.Drawing.Point(846, 29)
        Me.grpPulsanti.Name = "grpPulsanti"
        Me.grpPulsanti.Size = New System.Drawing.Size(163, 325)
        Me.grpPulsanti.TabIndex = 18
        Me.grpPulsanti.TabStop = False
        '
        'btnStampaPromemoria
        '
        Me.btnStampaPromemoria.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnStampaPromemoria.ImageOptions.Image = CType(resources.GetObject("btnStampaPromemoria.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampaPromemoria.Location = New System.Drawing.Point(7, 87)
        Me.btnStampaPromemoria.Name = "btnStampaPromemoria"
        Me.btnStampaPromemoria.Size = New System.Drawing.Size(149, 30)
        Me.btnStampaPromemoria.TabIndex = 9
        Me.btnStampaPromemoria.Text = "Stampa Promemoria"
        '
        'btnBudget
        '
        Me.btnBudget.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnBudget.ImageOptions.Image = CType(resources.GetObject("btnBudget.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBudget.Location = New System.Drawing.Point(6, 53)
        Me.btnBudget.Name = "btnBudget"
        Me.btnBudget.Size = New System.Drawing.Size(149, 30)
        Me.btnBudget.TabIndex = 8
        Me.btnBudget.Text = "Visualizza Budget"
        '
        'btnRicevuta
        '
        Me.btnRicevuta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnRicevuta.DropDownControl = Me.PopupMenu1
        Me.btnRicevuta.Enabled = False
        Me.btnRicevuta.ImageOptions.Image = CType(resources.GetObject("btnRicevuta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRicevuta.Location = New System.Drawing.Point(6, 252)
        Me.btnRicevuta.Name = "btnRicevuta"
        Me.btnRicevuta.Size = New System.Drawing.Size(149, 30)
        Me.btnRicevuta.TabIndex = 7
        Me.btnRicevuta.Text = "Emetti Ricevuta"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuRicevutaAutomatica, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRicevutaManuale)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'mnuRicevutaAutomatica
        '
        Me.mnuRicevutaAutomatica.Caption = "Emissione Ricevuta con Dettaglio Esami"
        Me.mnuRicevutaAutomatica.Id = 0
        Me.mnuRicevutaAutomatica.ImageOptions.Image = CType(resources.GetObject("mnuRicevutaAutomatica.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuRicevutaAutomatica.ImageOptions.LargeImage = CType(resources.GetObject("mnuRicevutaAutomatica.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuRicevutaAutomatica.Name = "mnuRicevutaAutomatica"
        '
        'mnuRicevutaManuale
        '
        Me.mnuRicevutaManuale.Caption = "Emissione Ricevuta con Descrizione Generica"
        Me.mnuRicevutaManuale.Id = 1
        Me.mnuRicevutaManuale.ImageOptions.Image = CType(resources.GetObject("mnuRicevutaManuale.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuRicevutaManuale.ImageOptions.LargeImage = CType(resources.GetObject("mnuRicevutaManuale.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuRicevutaManuale.Name = "mnuRicevutaManuale"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuRicevutaAutomatica, Me.mnuRicevutaManuale})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1013, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 698)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1013, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 698)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1013, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 698)
        '
        'btnSalvaRicetta
        '
        Me.btnSalvaRicetta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnSalvaRicetta.ImageOptions.Image = CType(resources.GetObject("btnSalvaRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalvaRicetta.Location = New System.Drawing.Point(6, 219)
        Me.btnSalvaRicetta.Name = "btnSalvaRicetta"
        Me.btnSalvaRicetta.Size = New System.Drawing.Size(149, 30)
        Me.btnSalvaRicetta.TabIndex = 4
        Me.btnSalvaRicetta.Text = "Salva"
        '
        'btnEliminaRicetta
        '
        Me.btnEliminaRicetta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnEliminaRicetta.Enabled = False
        Me.btnEliminaRicetta.ImageOptions.Image = CType(resources.GetObject("btnEliminaRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEliminaRicetta.Location = New System.Drawing.Point(6, 120)
        Me.btnEliminaRicetta.Name = "btnEliminaRicetta"
        Me.btnEliminaRicetta.Size = New System.Drawing.Size(149, 30)
        Me.btnEliminaRicetta.TabIndex = 1
        Me.btnEliminaRicetta.Text = "Elimina Ricetta"
        '
        'btnAzzera
        '
        Me.btnAzzera.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnAzzera.ImageOptions.Image = CType(resources.GetObject("btnAzzera.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAzzera.Location = New System.Drawing.Point(6, 153)
        Me.btnAzzera.Name = "btnAzzera"
        Me.btnAzzera.Size = New System.Drawing.Size(149, 30)
        Me.btnAzzera.TabIndex = 2
        Me.btnAzzera.Text = "Azzera Campi"
        '
        'btnNuovaRicetta
        '
        Me.btnNuovaRicetta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnNuovaRicetta.ImageOptions.Image = CType(resources.GetObject("btnNuovaRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNuovaRicetta.Location = New System.Drawing.Point(6, 186)
        Me.btnNuovaRicetta.Name = "btnNuovaRicetta"
        Me.btnNuovaRicetta.Size = New System.Drawing.Size(149, 30)
        Me.btnNuovaRicetta.TabIndex = 3
        Me.btnNuovaRicetta.Text = "Nuova Ricetta"
        '
        'btnChiudi
        '
        Me.btnChiudi.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(6, 289)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(149, 30)
        Me.btnChiudi.TabIndex = 5
        Me.btnChiudi.Text = "Chiudi"
        '
        'btnCercaRicette
        '
        Me.btnCercaRicette.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnCercaRicette.ImageOptions.Image = CType(resources.GetObject("btnCercaRicette.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCercaRicette.Location = New System.Drawing.Point(6, 20)
        Me.btnCercaRicette.Name = "btnCercaRicette"
        Me.btnCercaRicette.Size = New System.Drawing.Size(149, 30)
        Me.btnCercaRicette.TabIndex = 0
        Me.btnCercaRicette.Text = " Elenco Ricette"
        '
        'btnAnnullaErogato
        '
        Me.btnAnnullaErogato.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAnnullaErogato.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAnnullaErogato.Appearance.Options.UseFont = True
        Me.btnAnnullaErogato.Appearance.Options.UseForeColor = True
        Me.btnAnnullaErogato.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnAnnullaErogato.Enabled = False
        Me.btnAnnullaErogato.ImageOptions.Image = CType(resources.GetObject("btnAnnullaErogato.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnnullaErogato.Location = New System.Drawing.Point(6, 156)
        Me.btnAnnullaErogato.Name = "btnAnnullaErogato"
        Me.btnAnnullaErogato.Size = New System.Drawing.Size(149, 45)
        Me.btnAnnullaErogato.TabIndex = 3
        Me.btnAnnullaErogato.Text = "Annulla Erogato"
        '
        'btnInviaParzialeErogato
        '
        Me.btnInviaParzialeErogato.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnInviaParzialeErogato.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnInviaParzialeErogato.Appearance.Options.UseFont = True
        Me.btnInviaParzialeErogato.Appearance.Options.UseForeColor = True
        Me.btnInviaParzialeErogato.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnInviaParzialeErogato.Enabled = False
        Me.btnInviaParzialeErogato.ImageOptions.Image = CType(resources.GetObject("btnInviaParzialeErogato.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInviaParzialeErogato.Location = New System.Drawing.Point(6, 109)
        Me.btnInviaParzialeErogato.Name = "btnInviaParzialeErogato"
        Me.btnInviaParzialeErogato.Size = New System.Drawing.Size(149, 45)
        Me.btnInviaParzialeErogato.TabIndex = 2
        Me.btnInviaParzialeErogato.Text = "Invia Parziale Erog."
        '
        'btnInviaTotaleErogato
        '
        Me.btnInviaTotaleErogato.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnInviaTotaleErogato.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnInviaTotaleErogato.Appearance.Options.UseFont = True
        Me.btnInviaTotaleErogato.Appearance.Options.UseForeColor = True
        Me.btnInviaTotaleErogato.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnInviaTotaleErogato.Enabled = False
        Me.btnInviaTotaleErogato.ImageOptions.Image = CType(resources.GetObject("btnInviaTotaleErogato.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInviaTotaleErogato.Location = New System.Drawing.Point(6, 62)
        Me.btnInviaTotaleErogato.Name = "btnInviaTotaleErogato"
        Me.btnInviaTotaleErogato.Size = New System.Drawing.Size(149, 45)
        Me.btnInviaTotaleErogato.TabIndex = 1
        Me.btnInviaTotaleErogato.Text = "Invia Erogato"
        '
        'btnRilascioRicetta
        '
        Me.btnRilascioRicetta.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnRilascioRicetta.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRilascioRicetta.Appearance.Options.UseFont = True
        Me.btnRilascioRicetta.Appearance.Options.UseForeColor = True
        Me.btnRilascioRicetta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnRilascioRicetta.Enabled = False
        Me.btnRilascioRicetta.ImageOptions.Image = CType(resources.GetObject("btnRilascioRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRilascioRicetta.Location = New System.Drawing.Point(6, 15)
        Me.btnRilascioRicetta.Name = "btnRilascioRicetta"
        Me.btnRilascioRicetta.Size = New System.Drawing.Size(149, 45)
        Me.btnRilascioRicetta.TabIndex = 0
        Me.btnRilascioRicetta.Text = "Rilascio Ricetta"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(201, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Franchigia"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 73)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Quota Fissa"
        '
        'grpRicetta
        '
        Me.grpRicetta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRicetta.Controls.Add(Me.cmbTipoErogazione)
        Me.grpRicetta.Controls.Add(Me.Label22)
        Me.grpRicetta.Controls.Add(Me.txtDiagnosi)
        Me.grpRicetta.Controls.Add(Me.Label21)
        Me.grpRicetta.Controls.Add(Me.txtCodDiagnosiPrincipale)
        Me.grpRicetta.Controls.Add(Me.Label17)
        Me.grpRicetta.Controls.Add(Me.txtCodEsenzioneNaz)
        Me.grpRicetta.Controls.Add(Me.Label9)
        Me.grpRicetta.Controls.Add(Me.chkNonACarico)
        Me.grpRicetta.Controls.Add(Me.txtASL)
        Me.grpRicetta.Controls.Add(Me.Label8)
        Me.grpRicetta.Controls.Add(Me.txtFranchigia)
        Me.grpRicetta.Controls.Add(Me.Label16)
        Me.grpRicetta.Controls.Add(Me.Label14)
        Me.grpRicetta.Controls.Add(Me.txtQuotaFissa)
        Me.grpRicetta.Controls.Add(Me.Label15)
        Me.grpRicetta.Controls.Add(Me.txtPrescrizioneFruita)
        Me.grpRicetta.Controls.Add(Me.cmbprocesso)
        Me.grpRicetta.Controls.Add(Me.Label13)
        Me.grpRicetta.Controls.Add(Me.txtCodEsenzione)
        Me.grpRicetta.Controls.Add(Me.Label11)
        Me.grpRicetta.Controls.Add(Me.Label10)
        Me.grpRicetta.Controls.Add(Me.txtDatacompilazione)
        Me.grpRicetta.Controls.Add(Me.Label5)
        Me.grpRicetta.Controls.Add(Me.txtDataSpedizione)
        Me.grpRicetta.Controls.Add(Me.txtClassePriorita)
        Me.grpRicetta.Location = New System.Drawing.Point(9, 186)
        Me.grpRicetta.Name = "grpRicetta"
        Me.grpRicetta.Size = New System.Drawing.Size(831, 125)
        Me.grpRicetta.TabIndex = 17
        Me.grpRicetta.TabStop = False
        Me.grpRicetta.Text = "Dati Ricetta"
        '
        'cmbTipoErogazione
        '
        Me.cmbTipoErogazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoErogazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoErogazione.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbTipoErogazione.FormattingEnabled = True
        Me.cmbTipoErogazione.Items.AddRange(New Object() {"-- Nessuna Scelta", "A=Accesso Diretto", "P=Pronto Soccorso", "D=Ric.Specialistica Diretta"})
        Me.cmbTipoErogazione.Location = New System.Drawing.Point(107, 97)
        Me.cmbTipoErogazione.Name = "cmbTipoErogazione"
        Me.cmbTipoErogazione.Size = New System.Drawing.Size(242, 21)
        Me.cmbTipoErogazione.TabIndex = 69
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(87, 13)
        Me.Label22.TabIndex = 68
        Me.Label22.Text = "Tipo Prescrizione"
        '
        'txtDiagnosi
        '
        Me.txtDiagnosi.Location = New System.Drawing.Point(560, 71)
        Me.txtDiagnosi.Name = "txtDiagnosi"
        Me.txtDiagnosi.Properties.ReadOnly = True
        Me.txtDiagnosi.Size = New System.Drawing.Size(262, 20)
        Me.txtDiagnosi.TabIndex = 65
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(355, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(121, 13)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "Cod. Diagnosi Principale"
        '
        'txtCodDiagnosiPrincipale
        '
        Me.txtCodDiagnosiPrincipale.EditValue = ""
        Me.txtCodDiagnosiPrincipale.Location = New System.Drawing.Point(482, 70)
        Me.txtCodDiagnosiPrincipale.Name = "txtCodDiagnosiPrincipale"
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtCodDiagnosiPrincipale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtCodDiagnosiPrincipale.Properties.MaxLength = 5
        Me.txtCodDiagnosiPrincipale.Properties.ReadOnly = True
        Me.txtCodDiagnosiPrincipale.Size = New System.Drawing.Size(72, 22)
        Me.txtCodDiagnosiPrincipale.TabIndex = 64
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(671, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(86, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Classe di priorità"
        '
        'txtCodEsenzioneNaz
        '
        Me.txtCodEsenzioneNaz.Location = New System.Drawing.Point(310, 44)
        Me.txtCodEsenzioneNaz.Name = "txtCodEsenzioneNaz"
        Me.txtCodEsenzioneNaz.Properties.MaxLength = 10
        Me.txtCodEsenzioneNaz.Properties.ReadOnly = True
        Me.txtCodEsenzioneNaz.Size = New System.Drawing.Size(86, 20)
        Me.txtCodEsenzioneNaz.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(165, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Codice Esenzione Nazionale"
        '
        'chkNonACarico
        '
        Me.chkNonACarico.AutoSize = True
        Me.chkNonACarico.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNonACarico.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNonACarico.Location = New System.Drawing.Point(590, 13)
        Me.chkNonACarico.Name = "chkNonACarico"
        Me.chkNonACarico.Size = New System.Drawing.Size(230, 17)
        Me.chkNonACarico.TabIndex = 2
        Me.chkNonACarico.Text = "Ricetta erogata non a carico del SSN"
        Me.chkNonACarico.UseVisualStyleBackColor = True
        '
        'txtASL
        '
        Me.txtASL.Location = New System.Drawing.Point(466, 44)
        Me.txtASL.Name = "txtASL"
        Me.txtASL.Properties.ReadOnly = True
        Me.txtASL.Size = New System.Drawing.Size(41, 20)
        Me.txtASL.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(406, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Codice ASL"
        '
        'txtFranchigia
        '
        Me.txtFranchigia.Location = New System.Drawing.Point(261, 70)
        Me.txtFranchigia.Name = "txtFranchigia"
        Me.txtFranchigia.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFranchigia.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtFranchigia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtFranchigia.Properties.DisplayFormat.FormatString = "{0:c2}"
        Me.txtFranchigia.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtFranchigia.Properties.EditFormat.FormatString = "{0:c2}"
        Me.txtFranchigia.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtFranchigia.Properties.MaskSettings.Set("mask", "c2")
        Me.txtFranchigia.Size = New System.Drawing.Size(88, 22)
        Me.txtFranchigia.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(517, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Prescrizione Fruita"
        '
        'txtQuotaFissa
        '
        Me.txtQuotaFissa.Location = New System.Drawing.Point(107, 70)
        Me.txtQuotaFissa.Name = "txtQuotaFissa"
        Me.txtQuotaFissa.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQuotaFissa.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.txtQuotaFissa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtQuotaFissa.Properties.DisplayFormat.FormatString = "{0:c2}"
        Me.txtQuotaFissa.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtQuotaFissa.Properties.EditFormat.FormatString = "{0:c2}"
        Me.txtQuotaFissa.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtQuotaFissa.Properties.Mask.EditMask = "c2"
        Me.txtQuotaFissa.Size = New System.Drawing.Size(88, 22)
        Me.txtQuotaFissa.TabIndex = 8
        '
        'txtPrescrizioneFruita
        '
        Me.txtPrescrizioneFruita.Location = New System.Drawing.Point(612, 44)
        Me.txtPrescrizioneFruita.Name = "txtPrescrizioneFruita"
        Me.txtPrescrizioneFruita.Properties.ReadOnly = True
        Me.txtPrescrizioneFruita.Size = New System.Drawing.Size(53, 20)
        Me.txtPrescrizioneFruita.TabIndex = 6
        '
        'cmbprocesso
        '
        Me.cmbprocesso.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbprocesso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprocesso.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbprocesso.FormattingEnabled = True
        Me.cmbprocesso.Location = New System.Drawing.Point(431, 97)
        Me.cmbprocesso.Name = "cmbprocesso"
        Me.cmbprocesso.Size = New System.Drawing.Size(391, 21)
        Me.cmbprocesso.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(355, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Stato Ricetta"
        '
        'txtCodEsenzione
        '
        Me.txtCodEsenzione.Location = New System.Drawing.Point(106, 44)
        Me.txtCodEsenzione.Name = "txtCodEsenzione"
        Me.txtCodEsenzione.Properties.ReadOnly = True
        Me.txtCodEsenzione.Size = New System.Drawing.Size(53, 20)
        Me.txtCodEsenzione.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(278, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Data Fine Erogazione"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Codice Esenzione"
        '
        'txtDatacompilazione
        '
        Me.txtDatacompilazione.Location = New System.Drawing.Point(106, 14)
        Me.txtDatacompilazione.Name = "txtDatacompilazione"
        Me.txtDatacompilazione.Properties.ReadOnly = True
        Me.txtDatacompilazione.Size = New System.Drawing.Size(160, 20)
        Me.txtDatacompilazione.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Data Compilazione"
        '
        'txtDataSpedizione
        '
        Me.txtDataSpedizione.EditValue = Nothing
        Me.txtDataSpedizione.Location = New System.Drawing.Point(393, 12)
        Me.txtDataSpedizione.Name = "txtDataSpedizione"
        Me.txtDataSpedizione.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDataSpedizione.Properties.Appearance.Options.UseBackColor = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtDataSpedizione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtDataSpedizione.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDataSpedizione.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.txtDataSpedizione.Properties.MaskSettings.Set("mask", "d")
        Me.txtDataSpedizione.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtDataSpedizione.Size = New System.Drawing.Size(109, 22)
        Me.txtDataSpedizione.TabIndex = 1
        '
        'txtClassePriorita
        '
        Me.txtClassePriorita.Location = New System.Drawing.Point(763, 44)
        Me.txtClassePriorita.Name = "txtClassePriorita"
        Me.txtClassePriorita.Properties.ReadOnly = True
        Me.txtClassePriorita.Size = New System.Drawing.Size(58, 20)
        Me.txtClassePriorita.TabIndex = 7
        Me.txtClassePriorita.ToolTip = "U=Urgente" & vbCrLf & "B=Breve Attesa" & vbCrLf & "D=Differita" & vbCrLf & "P=Programmabile"
        '
        'lblTipoRicetta
        '
        Me.lblTipoRicetta.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoRicetta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTipoRicetta.Location = New System.Drawing.Point(792, 9)
        Me.lblTipoRicetta.Name = "lblTipoRicetta"
        Me.lblTipoRicetta.Size = New System.Drawing.Size(29, 31)
        Me.lblTipoRicetta.TabIndex = 67
        Me.lblTipoRicetta.Text = "E"
        Me.lblTipoRicetta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtTotErogato)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.pnlCheck)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtTotTicket)
        Me.GroupBox3.Controls.Add(Me.gridVista)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 358)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(830, 334)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dati Prescrizione"
        '
        'txtTotErogato
        '
        Me.txtTotErogato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotErogato.Location = New System.Drawing.Point(621, 299)
        Me.txtTotErogato.Name = "txtTotErogato"
        Me.txtTotErogato.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTotErogato.Properties.Appearance.Options.UseFont = True
        Me.txtTotErogato.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotErogato.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTotErogato.Properties.ReadOnly = True
        Me.txtTotErogato.Size = New System.Drawing.Size(101, 20)
        Me.txtTotErogato.TabIndex = 61
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Location = New System.Drawing.Point(621, 274)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 22)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Totale Erogato"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCheck
        '
        Me.pnlCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlCheck.Controls.Add(Me.lblErogazione)
        Me.pnlCheck.Controls.Add(Me.lblPresaInCarico)
        Me.pnlCheck.Controls.Add(Me.Label24)
        Me.pnlCheck.Controls.Add(Me.Label23)
        Me.pnlCheck.Controls.Add(Me.chkEmessoReferto)
        Me.pnlCheck.Controls.Add(Me.chkEmessaFattura)
        Me.pnlCheck.Controls.Add(Me.chkFileXML)
        Me.pnlCheck.Controls.Add(Me.chkFileC)
        Me.pnlCheck.Enabled = False
        Me.pnlCheck.Location = New System.Drawing.Point(6, 270)
        Me.pnlCheck.Name = "pnlCheck"
        Me.pnlCheck.Size = New System.Drawing.Size(610, 57)
        Me.pnlCheck.TabIndex = 59
        '
        'lblErogazione
        '
        Me.lblErogazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErogazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblErogazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErogazione.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblErogazione.Location = New System.Drawing.Point(430, 29)
        Me.lblErogazione.Name = "lblErogazione"
        Me.lblErogazione.Size = New System.Drawing.Size(175, 20)
        Me.lblErogazione.TabIndex = 65
        Me.lblErogazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPresaInCarico
        '
        Me.lblPresaInCarico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPresaInCarico.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPresaInCarico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPresaInCarico.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPresaInCarico.Location = New System.Drawing.Point(231, 29)
        Me.lblPresaInCarico.Name = "lblPresaInCarico"
        Me.lblPresaInCarico.Size = New System.Drawing.Size(193, 20)
        Me.lblPresaInCarico.TabIndex = 64
        Me.lblPresaInCarico.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Location = New System.Drawing.Point(430, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(175, 22)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Erogazione"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Location = New System.Drawing.Point(231, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(193, 22)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Presa in Carico"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkEmessoReferto
        '
        Me.chkEmessoReferto.AutoSize = True
        Me.chkEmessoReferto.Location = New System.Drawing.Point(129, 26)
        Me.chkEmessoReferto.Name = "chkEmessoReferto"
        Me.chkEmessoReferto.Size = New System.Drawing.Size(102, 17)
        Me.chkEmessoReferto.TabIndex = 3
        Me.chkEmessoReferto.Text = "Emesso Referto"
        Me.chkEmessoReferto.UseVisualStyleBackColor = True
        '
        'chkEmessaFattura
        '
        Me.chkEmessaFattura.AutoSize = True
        Me.chkEmessaFattura.Location = New System.Drawing.Point(130, 4)
        Me.chkEmessaFattura.Name = "chkEmessaFattura"
        Me.chkEmessaFattura.Size = New System.Drawing.Size(101, 17)
        Me.chkEmessaFattura.TabIndex = 2
        Me.chkEmessaFattura.Text = "Emessa Fattura"
        Me.chkEmessaFattura.UseVisualStyleBackColor = True
        '
        'chkFileXML
        '
        Me.chkFileXML.AutoSize = True
        Me.chkFileXML.Location = New System.Drawing.Point(4, 26)
        Me.chkFileXML.Name = "chkFileXML"
        Me.chkFileXML.Size = New System.Drawing.Size(101, 17)
        Me.chkFileXML.TabIndex = 1
        Me.chkFileXML.Text = "Inviato File XML"
        Me.chkFileXML.UseVisualStyleBackColor = True
        '
        'chkFileC
        '
        Me.chkFileC.AutoSize = True
        Me.chkFileC.Location = New System.Drawing.Point(4, 4)
        Me.chkFileC.Name = "chkFileC"
        Me.chkFileC.Size = New System.Drawing.Size(120, 17)
        Me.chkFileC.TabIndex = 0
        Me.chkFileC.Text = "Inviato File Sinfonia"
        Me.chkFileC.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(725, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "Totale Ricetta"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotTicket
        '
        Me.txtTotTicket.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotTicket.Location = New System.Drawing.Point(725, 299)
        Me.txtTotTicket.Name = "txtTotTicket"
        Me.txtTotTicket.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTotTicket.Properties.Appearance.Options.UseFont = True
        Me.txtTotTicket.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotTicket.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtTotTicket.Properties.ReadOnly = True
        Me.txtTotTicket.Size = New System.Drawing.Size(100, 20)
        Me.txtTotTicket.TabIndex = 57
        '
        'gridVista
        '
        Me.gridVista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridVista.ContextMenuStrip = Me.mnuErogazione
        Me.gridVista.Location = New System.Drawing.Point(3, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(823, 252)
        Me.gridVista.TabIndex = 56
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'mnuErogazione
        '
        Me.mnuErogazione.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuErogaDettaglio, Me.mnuErogaOggi, Me.mnuErogaTuttoOggi, Me.ToolStripSeparator1, Me.mnuNonErogareZero, Me.ToolStripSeparator2, Me.mnuChiudiNonErogato})
        Me.mnuErogazione.Name = "mnuErogazione"
        Me.mnuErogazione.Size = New System.Drawing.Size(275, 126)
        '
        'mnuErogaDettaglio
        '
        Me.mnuErogaDettaglio.Name = "mnuErogaDettaglio"
        Me.mnuErogaDettaglio.Size = New System.Drawing.Size(274, 22)
        Me.mnuErogaDettaglio.Text = "Eroga con Dettaglio Dati"
        '
        'mnuErogaOggi
        '
        Me.mnuErogaOggi.Name = "mnuErogaOggi"
        Me.mnuErogaOggi.Size = New System.Drawing.Size(274, 22)
        Me.mnuErogaOggi.Text = "Eroga Singola Riga in Data Selezionata"
        '
        'mnuErogaTuttoOggi
        '
        Me.mnuErogaTuttoOggi.Name = "mnuErogaTuttoOggi"
        Me.mnuErogaTuttoOggi.Size = New System.Drawing.Size(274, 22)
        Me.mnuErogaTuttoOggi.Text = "Eroga Tutto in Data Selezionata"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(271, 6)
        '
        'mnuNonErogareZero
        '
        Me.mnuNonErogareZero.Name = "mnuNonErogareZero"
        Me.mnuNonErogareZero.Size = New System.Drawing.Size(274, 22)
        Me.mnuNonErogareZero.Text = "Imposta a non Erogato le Tariffe a 0"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(271, 6)
        '
        'mnuChiudiNonErogato
        '
        Me.mnuChiudiNonErogato.Name = "mnuChiudiNonErogato"
        Me.mnuChiudiNonErogato.Size = New System.Drawing.Size(274, 22)
        Me.mnuChiudiNonErogato.Text = "Chiudi Ricetta come non Erogato"
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.idDettaglio, Me.codiceesame, Me.descesame, Me.qta, Me.Prezzo, Me.Stato})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.Prezzo
        GridFormatRule1.ColumnApplyTo = Me.Prezzo
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleExpression1.Appearance.ForeColor = System.Drawing.Color.Red
        FormatConditionRuleExpression1.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression1.Expression = "[prezzo] = 0"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        Me.grdVista.FormatRules.Add(GridFormatRule1)
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'idDettaglio
        '
        Me.idDettaglio.Caption = "idProg"
        Me.idDettaglio.FieldName = "idDettaglio"
        Me.idDettaglio.Name = "idDettaglio"
        '
        'codiceesame
        '
        Me.codiceesame.Caption = "Cod.Esame"
        Me.codiceesame.FieldName = "codiceesame"
        Me.codiceesame.Name = "codiceesame"
        Me.codiceesame.Visible = True
        Me.codiceesame.VisibleIndex = 0
        Me.codiceesame.Width = 100
        '
        'descesame
        '
        Me.descesame.Caption = "Descrizione Esame"
        Me.descesame.FieldName = "descesame"
        Me.descesame.Name = "descesame"
        Me.descesame.Visible = True
        Me.descesame.VisibleIndex = 1
        Me.descesame.Width = 400
        '
        'qta
        '
        Me.qta.Caption = "Qta"
        Me.qta.FieldName = "qtaErogata"
        Me.qta.Name = "qta"
        Me.qta.Visible = True
        Me.qta.VisibleIndex = 2
        Me.qta.Width = 60
        '
        'Stato
        '
        Me.Stato.Caption = "Stato Prescrizione"
        Me.Stato.FieldName = "statoDesc"
        Me.Stato.Name = "Stato"
        Me.Stato.Visible = True
        Me.Stato.VisibleIndex = 4
        Me.Stato.Width = 130
        '
        'grpMedico
        '
        Me.grpMedico.Controls.Add(Me.btnCercaMedicoASL)
        Me.grpMedico.Controls.Add(Me.txtCodMedASL)
        Me.grpMedico.Controls.Add(Me.Label12)
        Me.grpMedico.Controls.Add(Me.Label7)
        Me.grpMedico.Controls.Add(Me.txtCodFiscMedico)
        Me.grpMedico.Controls.Add(Me.txtNominativoMedico)
        Me.grpMedico.Controls.Add(Me.Label6)
        Me.grpMedico.Location = New System.Drawing.Point(8, 79)
        Me.grpMedico.Name = "grpMedico"
        Me.grpMedico.Size = New System.Drawing.Size(296, 103)
        Me.grpMedico.TabIndex = 15
        Me.grpMedico.TabStop = False
        Me.grpMedico.Text = "Dati Medico"
        '
        'btnCercaMedicoASL
        '
        Me.btnCercaMedicoASL.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnCercaMedicoASL.ImageOptions.Image = CType(resources.GetObject("btnCercaMedicoASL.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCercaMedicoASL.Location = New System.Drawing.Point(191, 70)
        Me.btnCercaMedicoASL.Name = "btnCercaMedicoASL"
        Me.btnCercaMedicoASL.Size = New System.Drawing.Size(97, 20)
        Me.btnCercaMedicoASL.TabIndex = 3
        Me.btnCercaMedicoASL.Text = "Medici"
        '
        'txtCodMedASL
        '
        Me.txtCodMedASL.Location = New System.Drawing.Point(90, 70)
        Me.txtCodMedASL.Name = "txtCodMedASL"
        Me.txtCodMedASL.Properties.Mask.EditMask = "\d+"
        Me.txtCodMedASL.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtCodMedASL.Properties.MaxLength = 7
        Me.txtCodMedASL.Properties.ReadOnly = True
        Me.txtCodMedASL.Size = New System.Drawing.Size(95, 20)
        Me.txtCodMedASL.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Codice ASL"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Codice Fiscale"
        '
        'txtCodFiscMedico
        '
        Me.txtCodFiscMedico.Location = New System.Drawing.Point(90, 42)
        Me.txtCodFiscMedico.Name = "txtCodFiscMedico"
        Me.txtCodFiscMedico.Properties.ReadOnly = True
        Me.txtCodFiscMedico.Size = New System.Drawing.Size(200, 20)
        Me.txtCodFiscMedico.TabIndex = 1
        '
        'txtNominativoMedico
        '
        Me.txtNominativoMedico.Location = New System.Drawing.Point(90, 13)
        Me.txtNominativoMedico.Name = "txtNominativoMedico"
        Me.txtNominativoMedico.Properties.ReadOnly = True
        Me.txtNominativoMedico.Size = New System.Drawing.Size(202, 20)
        Me.txtNominativoMedico.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Cognome/Nome"
        '
        'grpPaziente
        '
        Me.grpPaziente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPaziente.Controls.Add(Me.txtDocumento)
        Me.grpPaziente.Controls.Add(Me.Label18)
        Me.grpPaziente.Controls.Add(Me.Label19)
        Me.grpPaziente.Controls.Add(Me.Label2)
        Me.grpPaziente.Controls.Add(Me.txtIndirizzo)
        Me.grpPaziente.Controls.Add(Me.txtCodFiscPaziente)
        Me.grpPaziente.Controls.Add(Me.txtPr)
        Me.grpPaziente.Controls.Add(Me.txtLocalita)
        Me.grpPaziente.Controls.Add(Me.txtCap)
        Me.grpPaziente.Controls.Add(Me.txtNominativoPaziente)
        Me.grpPaziente.Controls.Add(Me.Label3)
        Me.grpPaziente.Controls.Add(Me.Label4)
        Me.grpPaziente.Controls.Add(Me.txtCodIstat)
        Me.grpPaziente.Location = New System.Drawing.Point(308, 29)
        Me.grpPaziente.Name = "grpPaziente"
        Me.grpPaziente.Size = New System.Drawing.Size(531, 154)
        Me.grpPaziente.TabIndex = 14
        Me.grpPaziente.TabStop = False
        Me.grpPaziente.Text = "Dati Paziente"
        '
        'txtDocumento
        '
        Me.txtDocumento.EditValue = ""
        Me.txtDocumento.Location = New System.Drawing.Point(95, 122)
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocumento.Properties.Appearance.Options.UseFont = True
        Me.txtDocumento.Properties.MaxLength = 30
        Me.txtDocumento.Size = New System.Drawing.Size(341, 24)
        Me.txtDocumento.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Documento"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label19.Location = New System.Drawing.Point(306, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Cod.ISTAT"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Codice Fiscale"
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.Location = New System.Drawing.Point(95, 46)
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Properties.ReadOnly = True
        Me.txtIndirizzo.Size = New System.Drawing.Size(427, 20)
        Me.txtIndirizzo.TabIndex = 1
        '
        'txtCodFiscPaziente
        '
        Me.txtCodFiscPaziente.EditValue = ""
        Me.txtCodFiscPaziente.Location = New System.Drawing.Point(95, 93)
        Me.txtCodFiscPaziente.Name = "txtCodFiscPaziente"
        Me.txtCodFiscPaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscPaziente.Properties.Appearance.Options.UseFont = True
        Me.txtCodFiscPaziente.Properties.ReadOnly = True
        Me.txtCodFiscPaziente.Size = New System.Drawing.Size(205, 24)
        Me.txtCodFiscPaziente.TabIndex = 5
        '
        'txtPr
        '
        Me.txtPr.Location = New System.Drawing.Point(487, 69)
        Me.txtPr.Name = "txtPr"
        Me.txtPr.Properties.ReadOnly = True
        Me.txtPr.Size = New System.Drawing.Size(35, 20)
        Me.txtPr.TabIndex = 4
        '
        'txtLocalita
        '
        Me.txtLocalita.Location = New System.Drawing.Point(162, 69)
        Me.txtLocalita.Name = "txtLocalita"
        Me.txtLocalita.Properties.ReadOnly = True
        Me.txtLocalita.Size = New System.Drawing.Size(319, 20)
        Me.txtLocalita.TabIndex = 3
        '
        'txtCap
        '
        Me.txtCap.Location = New System.Drawing.Point(95, 69)
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Properties.ReadOnly = True
        Me.txtCap.Size = New System.Drawing.Size(61, 20)
        Me.txtCap.TabIndex = 2
        '
        'txtNominativoPaziente
        '
        Me.txtNominativoPaziente.Location = New System.Drawing.Point(95, 20)
        Me.txtNominativoPaziente.Name = "txtNominativoPaziente"
        Me.txtNominativoPaziente.Properties.ReadOnly = True
        Me.txtNominativoPaziente.Size = New System.Drawing.Size(427, 20)
        Me.txtNominativoPaziente.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Indirizzo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Cognome/Nome"
        '
        'txtCodIstat
        '
        Me.txtCodIstat.Location = New System.Drawing.Point(371, 95)
        Me.txtCodIstat.Name = "txtCodIstat"
        Me.txtCodIstat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodIstat.Properties.Appearance.Options.UseFont = True
        Me.txtCodIstat.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodIstat.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCodIstat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.txtCodIstat.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.txtCodIstat.Properties.MaskSettings.Set("mask", "\d+")
        Me.txtCodIstat.Size = New System.Drawing.Size(151, 24)
        Me.txtCodIstat.TabIndex = 16
        '
        'grpRicerca
        '
        Me.grpRicerca.Controls.Add(Me.txtNumRicetta)
        Me.grpRicerca.Controls.Add(Me.txtPrecodiceRicetta)
        Me.grpRicerca.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRicerca.Location = New System.Drawing.Point(9, 28)
        Me.grpRicerca.Name = "grpRicerca"
        Me.grpRicerca.Size = New System.Drawing.Size(296, 51)
        Me.grpRicerca.TabIndex = 13
        Me.grpRicerca.TabStop = False
        Me.grpRicerca.Text = "Numero Elettronico Ricetta"
        '
        'txtNumRicetta
        '
        Me.txtNumRicetta.EditValue = ""
        Me.txtNumRicetta.EnterMoveNextControl = True
        Me.txtNumRicetta.Location = New System.Drawing.Point(96, 21)
        Me.txtNumRicetta.Name = "txtNumRicetta"
        Me.txtNumRicetta.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumRicetta.Properties.Appearance.Options.UseFont = True
        Me.txtNumRicetta.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumRicetta.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtNumRicetta.Size = New System.Drawing.Size(158, 24)
        Me.txtNumRicetta.TabIndex = 0
        '
        'txtPrecodiceRicetta
        '
        Me.txtPrecodiceRicetta.EditValue = "1500A"
        Me.txtPrecodiceRicetta.EnterMoveNextControl = True
        Me.txtPrecodiceRicetta.Location = New System.Drawing.Point(11, 21)
        Me.txtPrecodiceRicetta.Name = "txtPrecodiceRicetta"
        Me.txtPrecodiceRicetta.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecodiceRicetta.Properties.Appearance.Options.UseFont = True
        Me.txtPrecodiceRicetta.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPrecodiceRicetta.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPrecodiceRicetta.Size = New System.Drawing.Size(76, 24)
        Me.txtPrecodiceRicetta.TabIndex = 1
        '
        'grpPulsantiWeb
        '
        Me.grpPulsantiWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPulsantiWeb.Controls.Add(Me.btnErogaCUP)
        Me.grpPulsantiWeb.Controls.Add(Me.btnAnnullaRilascia)
        Me.grpPulsantiWeb.Controls.Add(Me.btnRilascioRicetta)
        Me.grpPulsantiWeb.Controls.Add(Me.btnInviaTotaleErogato)
        Me.grpPulsantiWeb.Controls.Add(Me.btnInviaParzialeErogato)
        Me.grpPulsantiWeb.Controls.Add(Me.btnAnnullaErogato)
        Me.grpPulsantiWeb.Location = New System.Drawing.Point(846, 358)
        Me.grpPulsantiWeb.Name = "grpPulsantiWeb"
        Me.grpPulsantiWeb.Size = New System.Drawing.Size(163, 334)
        Me.grpPulsantiWeb.TabIndex = 19
        Me.grpPulsantiWeb.TabStop = False
        '
        'btnErogaCUP
        '
        Me.btnErogaCUP.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErogaCUP.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnErogaCUP.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnErogaCUP.Appearance.Options.UseBackColor = True
        Me.btnErogaCUP.Appearance.Options.UseFont = True
        Me.btnErogaCUP.Appearance.Options.UseForeColor = True
        Me.btnErogaCUP.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnErogaCUP.Enabled = False
        Me.btnErogaCUP.ImageOptions.Image = CType(resources.GetObject("btnErogaCUP.ImageOptions.Image"), System.Drawing.Image)
        Me.btnErogaCUP.Location = New System.Drawing.Point(6, 292)
        Me.btnErogaCUP.Name = "btnErogaCUP"
        Me.btnErogaCUP.Size = New System.Drawing.Size(149, 34)
        Me.btnErogaCUP.TabIndex = 5
        Me.btnErogaCUP.Text = "FORZA Erogato CUP"
        Me.btnErogaCUP.ToolTip = "Utilizzare il pulsante solo per forzare l'erogazione al CUP della ricetta."
        '
        'btnAnnullaRilascia
        '
        Me.btnAnnullaRilascia.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnAnnullaRilascia.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAnnullaRilascia.Appearance.Options.UseFont = True
        Me.btnAnnullaRilascia.Appearance.Options.UseForeColor = True
        Me.btnAnnullaRilascia.Appearance.Options.UseTextOptions = True
        Me.btnAnnullaRilascia.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btnAnnullaRilascia.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnAnnullaRilascia.Enabled = False
        Me.btnAnnullaRilascia.ImageOptions.Image = CType(resources.GetObject("btnAnnullaRilascia.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnnullaRilascia.Location = New System.Drawing.Point(6, 204)
        Me.btnAnnullaRilascia.Name = "btnAnnullaRilascia"
        Me.btnAnnullaRilascia.Size = New System.Drawing.Size(149, 45)
        Me.btnAnnullaRilascia.TabIndex = 4
        Me.btnAnnullaRilascia.Text = "Annulla Erogato && Rilascia Ricetta"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbMedici)
        Me.GroupBox1.Controls.Add(Me.lblTipoRicetta)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 311)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(831, 43)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Medico che ha eseguito l'esame"
        '
        'cmbMedici
        '
        Me.cmbMedici.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMedici.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMedici.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbMedici.FormattingEnabled = True
        Me.cmbMedici.Location = New System.Drawing.Point(6, 16)
        Me.cmbMedici.Name = "cmbMedici"
        Me.cmbMedici.Size = New System.Drawing.Size(549, 21)
        Me.cmbMedici.TabIndex = 0
        '
        'lblNomeStruttura
        '
        Me.lblNomeStruttura.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeStruttura.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNomeStruttura.Location = New System.Drawing.Point(7, 0)
        Me.lblNomeStruttura.Name = "lblNomeStruttura"
        Me.lblNomeStruttura.Size = New System.Drawing.Size(1002, 23)
        Me.lblNomeStruttura.TabIndex = 25
        Me.lblNomeStruttura.Text = "HIPPOCRATES"
        Me.lblNomeStruttura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'XfrmGestioneRicetta
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 698)
        Me.Controls.Add(Me.lblNomeStruttura)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPulsantiWeb)
        Me.Controls.Add(Me.grpPulsanti)
        Me.Controls.Add(Me.grpRicetta)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpMedico)
        Me.Controls.Add(Me.grpPaziente)
        Me.Controls.Add(Me.grpRicerca)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmGestioneRicetta.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "XfrmGestioneRicetta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Ricetta"
        Me.grpPulsanti.ResumeLayout(False)
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRicetta.ResumeLayout(False)
        Me.grpRicetta.PerformLayout()
        CType(Me.txtDiagnosi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodDiagnosiPrincipale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodEsenzioneNaz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtASL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFranchigia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQuotaFissa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrescrizioneFruita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodEsenzione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDatacompilazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataSpedizione.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataSpedizione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClassePriorita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.txtTotErogato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCheck.ResumeLayout(False)
        Me.pnlCheck.PerformLayout()
        CType(Me.txtTotTicket.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuErogazione.ResumeLayout(False)
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMedico.ResumeLayout(False)
        Me.grpMedico.PerformLayout()
        CType(Me.txtCodMedASL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodFiscMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNominativoMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaziente.ResumeLayout(False)
        Me.grpPaziente.PerformLayout()
        CType(Me.txtDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNominativoPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodIstat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRicerca.ResumeLayout(False)
        CType(Me.txtNumRicetta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrecodiceRicetta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPulsantiWeb.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
