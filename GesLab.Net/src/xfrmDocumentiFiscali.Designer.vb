Partial Class xfrmDocumentiFiscali
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xfrmDocumentiFiscali))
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
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grpDocumento = New DevExpress.XtraEditors.GroupControl()
        Me.btnCerca = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCercaFatture = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRifData = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRifProg = New DevExpress.XtraEditors.CalcEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRifReparto = New DevExpress.XtraEditors.TextEdit()
        Me.txtData = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtProgressivo = New DevExpress.XtraEditors.CalcEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtReparto = New DevExpress.XtraEditors.TextEdit()
        Me.rdTipoDocumento = New DevExpress.XtraEditors.RadioGroup()
        Me.rdAssegno = New System.Windows.Forms.RadioButton()
        Me.rdBonifico = New System.Windows.Forms.RadioButton()
        Me.rdBancomat = New System.Windows.Forms.RadioButton()
        Me.rdContanti = New System.Windows.Forms.RadioButton()
        Me.grpCliente = New DevExpress.XtraEditors.GroupControl()
        Me.txtIdFattura = New DevExpress.XtraEditors.TextEdit()
        Me.chkDiniegoInvio = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIndirizzo = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodFiscPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.txtPr = New DevExpress.XtraEditors.TextEdit()
        Me.txtLocalita = New DevExpress.XtraEditors.TextEdit()
        Me.txtCap = New DevExpress.XtraEditors.TextEdit()
        Me.txtNominativo = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDescizioneGenerica = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddEsame = New DevExpress.XtraEditors.SimpleButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblPrezzoEsame = New System.Windows.Forms.Label()
        Me.lblDescrizioneEsame = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCodiceEsame = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtQtaEsame = New DevExpress.XtraEditors.SpinEdit()
        Me.grpCorpo = New System.Windows.Forms.GroupBox()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.mnuGriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuEliminaRigo = New System.Windows.Forms.ToolStripMenuItem()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.codiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.descesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Prezzo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpTotali = New DevExpress.XtraEditors.GroupControl()
        Me.chkBollo = New System.Windows.Forms.CheckBox()
        Me.txtBollo = New DevExpress.XtraEditors.CalcEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkNonACarico = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDataPagamento = New DevExpress.XtraEditors.DateEdit()
        Me.txtTotTicket = New DevExpress.XtraEditors.CalcEdit()
        Me.txtTotEsami = New DevExpress.XtraEditors.CalcEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkPagAnticipato = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNote = New DevExpress.XtraEditors.MemoEdit()
        Me.txtTotDocumento = New DevExpress.XtraEditors.CalcEdit()
        Me.btnNuovoDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSalvaDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImportaRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRistampaDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEliminaDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.grpPagamento = New DevExpress.XtraEditors.GroupControl()
        CType(Me.grpDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDocumento.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.txtRifData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRifData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRifProg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRifReparto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProgressivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReparto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdTipoDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCliente.SuspendLayout()
        CType(Me.txtIdFattura.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNominativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtCodiceEsame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQtaEsame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCorpo.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuGriglia.SuspendLayout()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpTotali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTotali.SuspendLayout()
        CType(Me.txtBollo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataPagamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataPagamento.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotTicket.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotEsami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPagamento.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDocumento
        '
        Me.grpDocumento.CaptionImageOptions.Image = CType(resources.GetObject("grpDocumento.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpDocumento.Controls.Add(Me.btnCerca)
        Me.grpDocumento.Controls.Add(Me.Panel1)
        Me.grpDocumento.Controls.Add(Me.txtData)
        Me.grpDocumento.Controls.Add(Me.LabelControl1)
        Me.grpDocumento.Controls.Add(Me.LabelControl18)
        Me.grpDocumento.Controls.Add(Me.txtProgressivo)
        Me.grpDocumento.Controls.Add(Me.LabelControl2)
        Me.grpDocumento.Controls.Add(Me.txtReparto)
        Me.grpDocumento.Controls.Add(Me.rdTipoDocumento)
        Me.grpDocumento.Location = New System.Drawing.Point(12, 4)
        Me.grpDocumento.Name = "grpDocumento"
        Me.grpDocumento.Size = New System.Drawing.Size(331, 169)
        Me.grpDocumento.TabIndex = 0
        Me.grpDocumento.Text = "Dati Documento"
        '
        'btnCerca
        '
        Me.btnCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerca.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnCerca.ImageOptions.Image = CType(resources.GetObject("btnCerca.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCerca.Location = New System.Drawing.Point(290, 25)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(24, 20)
        Me.btnCerca.TabIndex = 77
        Me.btnCerca.ToolTip = "Cerca documento da variare"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.btnCercaFatture)
        Me.Panel1.Controls.Add(Me.LabelControl5)
        Me.Panel1.Controls.Add(Me.txtRifData)
        Me.Panel1.Controls.Add(Me.LabelControl4)
        Me.Panel1.Controls.Add(Me.txtRifProg)
        Me.Panel1.Controls.Add(Me.LabelControl3)
        Me.Panel1.Controls.Add(Me.txtRifReparto)
        Me.Panel1.Location = New System.Drawing.Point(127, 95)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(199, 69)
        Me.Panel1.TabIndex = 71
        '
        'btnCercaFatture
        '
        Me.btnCercaFatture.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCercaFatture.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnCercaFatture.Enabled = False
        Me.btnCercaFatture.ImageOptions.Image = CType(resources.GetObject("btnCercaFatture.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCercaFatture.Location = New System.Drawing.Point(163, 24)
        Me.btnCercaFatture.Name = "btnCercaFatture"
        Me.btnCercaFatture.Size = New System.Drawing.Size(24, 20)
        Me.btnCercaFatture.TabIndex = 14
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(5, 52)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl5.TabIndex = 76
        Me.LabelControl5.Text = "Rif. Data"
        '
        'txtRifData
        '
        Me.txtRifData.EditValue = Nothing
        Me.txtRifData.Enabled = False
        Me.txtRifData.Location = New System.Drawing.Point(77, 46)
        Me.txtRifData.Name = "txtRifData"
        Me.txtRifData.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRifData.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRifData.Properties.Appearance.Options.UseBackColor = True
        Me.txtRifData.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtRifData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtRifData.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtRifData.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.txtRifData.Properties.MaskSettings.Set("mask", "d")
        Me.txtRifData.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtRifData.Size = New System.Drawing.Size(109, 22)
        Me.txtRifData.TabIndex = 75
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(4, 30)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl4.TabIndex = 74
        Me.LabelControl4.Text = "Rif.Progr."
        '
        'txtRifProg
        '
        Me.txtRifProg.Enabled = False
        Me.txtRifProg.Location = New System.Drawing.Point(77, 25)
        Me.txtRifProg.Name = "txtRifProg"
        Me.txtRifProg.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtRifProg.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRifProg.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRifProg.Properties.Mask.EditMask = "d"
        Me.txtRifProg.Properties.MaxLength = 6
        Me.txtRifProg.Size = New System.Drawing.Size(84, 20)
        Me.txtRifProg.TabIndex = 73
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(5, 6)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl3.TabIndex = 72
        Me.LabelControl3.Text = "Rif.Reparto"
        '
        'txtRifReparto
        '
        Me.txtRifReparto.Enabled = False
        Me.txtRifReparto.EnterMoveNextControl = True
        Me.txtRifReparto.Location = New System.Drawing.Point(77, 3)
        Me.txtRifReparto.Name = "txtRifReparto"
        Me.txtRifReparto.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtRifReparto.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtRifReparto.Properties.MaxLength = 4
        Me.txtRifReparto.Size = New System.Drawing.Size(83, 20)
        Me.txtRifReparto.TabIndex = 71
        '
        'txtData
        '
        Me.txtData.EditValue = Nothing
        Me.txtData.Location = New System.Drawing.Point(204, 68)
        Me.txtData.Name = "txtData"
        Me.txtData.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtData.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.Properties.Appearance.Options.UseBackColor = True
        Me.txtData.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtData.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtData.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.txtData.Properties.MaskSettings.Set("mask", "d")
        Me.txtData.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtData.Size = New System.Drawing.Size(109, 22)
        Me.txtData.TabIndex = 66
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(132, 72)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl1.TabIndex = 65
        Me.LabelControl1.Text = "Data"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(131, 49)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl18.TabIndex = 64
        Me.LabelControl18.Text = "Progressivo"
        '
        'txtProgressivo
        '
        Me.txtProgressivo.Location = New System.Drawing.Point(204, 46)
        Me.txtProgressivo.Name = "txtProgressivo"
        Me.txtProgressivo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtProgressivo.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtProgressivo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "Controlla numerazione documenti", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtProgressivo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProgressivo.Properties.MaskSettings.Set("mask", "d")
        Me.txtProgressivo.Properties.MaxLength = 6
        Me.txtProgressivo.Size = New System.Drawing.Size(109, 22)
        Me.txtProgressivo.TabIndex = 63
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(132, 27)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl2.TabIndex = 62
        Me.LabelControl2.Text = "Reparto"
        '
        'txtReparto
        '
        Me.txtReparto.EnterMoveNextControl = True
        Me.txtReparto.Location = New System.Drawing.Point(204, 24)
        Me.txtReparto.Name = "txtReparto"
        Me.txtReparto.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtReparto.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtReparto.Properties.MaxLength = 4
        Me.txtReparto.Size = New System.Drawing.Size(84, 20)
        Me.txtReparto.TabIndex = 61
        '
        'rdTipoDocumento
        '
        Me.rdTipoDocumento.EnterMoveNextControl = True
        Me.rdTipoDocumento.Location = New System.Drawing.Point(6, 24)
        Me.rdTipoDocumento.Name = "rdTipoDocumento"
        Me.rdTipoDocumento.Properties.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.rdTipoDocumento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdTipoDocumento.Properties.Appearance.Options.UseBackColor = True
        Me.rdTipoDocumento.Properties.Appearance.Options.UseFont = True
        Me.rdTipoDocumento.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdTipoDocumento.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Fattura"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Nota Credito")})
        Me.rdTipoDocumento.Size = New System.Drawing.Size(120, 140)
        Me.rdTipoDocumento.TabIndex = 0
        '
        'rdAssegno
        '
        Me.rdAssegno.AutoSize = True
        Me.rdAssegno.Location = New System.Drawing.Point(307, 21)
        Me.rdAssegno.Name = "rdAssegno"
        Me.rdAssegno.Size = New System.Drawing.Size(66, 17)
        Me.rdAssegno.TabIndex = 76
        Me.rdAssegno.Text = "Assegno"
        Me.rdAssegno.UseVisualStyleBackColor = True
        '
        'rdBonifico
        '
        Me.rdBonifico.AutoSize = True
        Me.rdBonifico.Location = New System.Drawing.Point(235, 20)
        Me.rdBonifico.Name = "rdBonifico"
        Me.rdBonifico.Size = New System.Drawing.Size(62, 17)
        Me.rdBonifico.TabIndex = 75
        Me.rdBonifico.Text = "Bonifico"
        Me.rdBonifico.UseVisualStyleBackColor = True
        '
        'rdBancomat
        '
        Me.rdBancomat.AutoSize = True
        Me.rdBancomat.Location = New System.Drawing.Point(98, 21)
        Me.rdBancomat.Name = "rdBancomat"
        Me.rdBancomat.Size = New System.Drawing.Size(125, 17)
        Me.rdBancomat.TabIndex = 74
        Me.rdBancomat.Text = "Bancomat/C. Credito"
        Me.rdBancomat.UseVisualStyleBackColor = True
        '
        'rdContanti
        '
        Me.rdContanti.AutoSize = True
        Me.rdContanti.Checked = True
        Me.rdContanti.Location = New System.Drawing.Point(26, 23)
        Me.rdContanti.Name = "rdContanti"
        Me.rdContanti.Size = New System.Drawing.Size(66, 17)
        Me.rdContanti.TabIndex = 72
        Me.rdContanti.TabStop = True
        Me.rdContanti.Text = "Contanti"
        Me.rdContanti.UseVisualStyleBackColor = True
        '
        'grpCliente
        '
        Me.grpCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCliente.CaptionImageOptions.Image = CType(resources.GetObject("grpCliente.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpCliente.Controls.Add(Me.txtIdFattura)
        Me.grpCliente.Controls.Add(Me.chkDiniegoInvio)
        Me.grpCliente.Controls.Add(Me.Label1)
        Me.grpCliente.Controls.Add(Me.Label2)
        Me.grpCliente.Controls.Add(Me.txtIndirizzo)
        Me.grpCliente.Controls.Add(Me.txtCodFiscPaziente)
        Me.grpCliente.Controls.Add(Me.txtPr)
        Me.grpCliente.Controls.Add(Me.txtLocalita)
        Me.grpCliente.Controls.Add(Me.txtCap)
        Me.grpCliente.Controls.Add(Me.txtNominativo)
        Me.grpCliente.Location = New System.Drawing.Point(350, 4)
        Me.grpCliente.Name = "grpCliente"
        Me.grpCliente.Size = New System.Drawing.Size(622, 169)
        Me.grpCliente.TabIndex = 1
        '
        'txtIdFattura
        '
        Me.txtIdFattura.EnterMoveNextControl = True
        Me.txtIdFattura.Location = New System.Drawing.Point(8, 136)
        Me.txtIdFattura.Name = "txtIdFattura"
        Me.txtIdFattura.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtIdFattura.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtIdFattura.Properties.MaxLength = 4
        Me.txtIdFattura.Size = New System.Drawing.Size(84, 20)
        Me.txtIdFattura.TabIndex = 62
        Me.txtIdFattura.Visible = False
        '
        'chkDiniegoInvio
        '
        Me.chkDiniegoInvio.AutoSize = True
        Me.chkDiniegoInvio.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDiniegoInvio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDiniegoInvio.Location = New System.Drawing.Point(404, 138)
        Me.chkDiniegoInvio.Name = "chkDiniegoInvio"
        Me.chkDiniegoInvio.Size = New System.Drawing.Size(209, 17)
        Me.chkDiniegoInvio.TabIndex = 23
        Me.chkDiniegoInvio.Text = "Nego Consenso Invio Telematico"
        Me.chkDiniegoInvio.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Paziente"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Codice Fiscale"
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.Location = New System.Drawing.Point(85, 54)
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Properties.ReadOnly = True
        Me.txtIndirizzo.Size = New System.Drawing.Size(530, 20)
        Me.txtIndirizzo.TabIndex = 16
        '
        'txtCodFiscPaziente
        '
        Me.txtCodFiscPaziente.EditValue = ""
        Me.txtCodFiscPaziente.Location = New System.Drawing.Point(85, 103)
        Me.txtCodFiscPaziente.Name = "txtCodFiscPaziente"
        Me.txtCodFiscPaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscPaziente.Properties.Appearance.Options.UseFont = True
        Me.txtCodFiscPaziente.Properties.ReadOnly = True
        Me.txtCodFiscPaziente.Size = New System.Drawing.Size(205, 24)
        Me.txtCodFiscPaziente.TabIndex = 20
        '
        'txtPr
        '
        Me.txtPr.Location = New System.Drawing.Point(580, 77)
        Me.txtPr.Name = "txtPr"
        Me.txtPr.Properties.ReadOnly = True
        Me.txtPr.Size = New System.Drawing.Size(35, 20)
        Me.txtPr.TabIndex = 19
        '
        'txtLocalita
        '
        Me.txtLocalita.Location = New System.Drawing.Point(176, 77)
        Me.txtLocalita.Name = "txtLocalita"
        Me.txtLocalita.Properties.ReadOnly = True
        Me.txtLocalita.Size = New System.Drawing.Size(399, 20)
        Me.txtLocalita.TabIndex = 18
        '
        'txtCap
        '
        Me.txtCap.Location = New System.Drawing.Point(85, 77)
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Properties.ReadOnly = True
        Me.txtCap.Size = New System.Drawing.Size(85, 20)
        Me.txtCap.TabIndex = 17
        '
        'txtNominativo
        '
        Me.txtNominativo.Location = New System.Drawing.Point(85, 28)
        Me.txtNominativo.Name = "txtNominativo"
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        Me.txtNominativo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtNominativo.Properties.ReadOnly = True
        Me.txtNominativo.Size = New System.Drawing.Size(530, 22)
        Me.txtNominativo.TabIndex = 15
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnDescizioneGenerica)
        Me.GroupBox1.Controls.Add(Me.btnAddEsame)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lblPrezzoEsame)
        Me.GroupBox1.Controls.Add(Me.lblDescrizioneEsame)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtCodiceEsame)
        Me.GroupBox1.Controls.Add(Me.txtQtaEsame)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 417)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(966, 76)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Esame"
        '
        'btnDescizioneGenerica
        '
        Me.btnDescizioneGenerica.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnDescizioneGenerica.ImageOptions.Image = CType(resources.GetObject("btnDescizioneGenerica.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDescizioneGenerica.Location = New System.Drawing.Point(792, 52)
        Me.btnDescizioneGenerica.Name = "btnDescizioneGenerica"
        Me.btnDescizioneGenerica.Size = New System.Drawing.Size(172, 22)
        Me.btnDescizioneGenerica.TabIndex = 23
        Me.btnDescizioneGenerica.Text = "Add Descrizione Generica"
        '
        'btnAddEsame
        '
        Me.btnAddEsame.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnAddEsame.ImageOptions.Image = CType(resources.GetObject("btnAddEsame.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAddEsame.Location = New System.Drawing.Point(850, 24)
        Me.btnAddEsame.Name = "btnAddEsame"
        Me.btnAddEsame.Size = New System.Drawing.Size(114, 22)
        Me.btnAddEsame.TabIndex = 22
        Me.btnAddEsame.Text = "Add Esame"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(735, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Quantità"
        '
        'lblPrezzoEsame
        '
        Me.lblPrezzoEsame.BackColor = System.Drawing.Color.White
        Me.lblPrezzoEsame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrezzoEsame.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrezzoEsame.Location = New System.Drawing.Point(644, 24)
        Me.lblPrezzoEsame.Name = "lblPrezzoEsame"
        Me.lblPrezzoEsame.Size = New System.Drawing.Size(90, 24)
        Me.lblPrezzoEsame.TabIndex = 2
        Me.lblPrezzoEsame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescrizioneEsame
        '
        Me.lblDescrizioneEsame.BackColor = System.Drawing.Color.White
        Me.lblDescrizioneEsame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescrizioneEsame.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrizioneEsame.Location = New System.Drawing.Point(184, 24)
        Me.lblDescrizioneEsame.Name = "lblDescrizioneEsame"
        Me.lblDescrizioneEsame.Size = New System.Drawing.Size(454, 24)
        Me.lblDescrizioneEsame.TabIndex = 1
        Me.lblDescrizioneEsame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Codice"
        '
        'txtCodiceEsame
        '
        Me.txtCodiceEsame.EditValue = ""
        Me.txtCodiceEsame.Location = New System.Drawing.Point(59, 23)
        Me.txtCodiceEsame.Name = "txtCodiceEsame"
        Me.txtCodiceEsame.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceEsame.Properties.Appearance.Options.UseFont = True
        Me.txtCodiceEsame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodiceEsame.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions6.Image = CType(resources.GetObject("EditorButtonImageOptions6.Image"), System.Drawing.Image)
        Me.txtCodiceEsame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtCodiceEsame.Properties.MaxLength = 10
        Me.txtCodiceEsame.Size = New System.Drawing.Size(119, 24)
        Me.txtCodiceEsame.TabIndex = 0
        '
        'txtQtaEsame
        '
        Me.txtQtaEsame.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtQtaEsame.Location = New System.Drawing.Point(792, 24)
        Me.txtQtaEsame.Name = "txtQtaEsame"
        Me.txtQtaEsame.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtaEsame.Properties.Appearance.Options.UseFont = True
        Me.txtQtaEsame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQtaEsame.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtQtaEsame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtQtaEsame.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtQtaEsame.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtQtaEsame.Properties.MaxLength = 16
        Me.txtQtaEsame.Size = New System.Drawing.Size(52, 24)
        Me.txtQtaEsame.TabIndex = 3
        '
        'grpCorpo
        '
        Me.grpCorpo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCorpo.Controls.Add(Me.gridVista)
        Me.grpCorpo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpCorpo.Location = New System.Drawing.Point(12, 223)
        Me.grpCorpo.Name = "grpCorpo"
        Me.grpCorpo.Size = New System.Drawing.Size(963, 191)
        Me.grpCorpo.TabIndex = 6
        Me.grpCorpo.TabStop = False
        Me.grpCorpo.Text = "Dati Prestazioni"
        '
        'gridVista
        '
        Me.gridVista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridVista.ContextMenuStrip = Me.mnuGriglia
        Me.gridVista.Location = New System.Drawing.Point(3, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(950, 168)
        Me.gridVista.TabIndex = 56
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'mnuGriglia
        '
        Me.mnuGriglia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEliminaRigo})
        Me.mnuGriglia.Name = "mnuErogazione"
        Me.mnuGriglia.Size = New System.Drawing.Size(204, 26)
        '
        'mnuEliminaRigo
        '
        Me.mnuEliminaRigo.Image = CType(resources.GetObject("mnuEliminaRigo.Image"), System.Drawing.Image)
        Me.mnuEliminaRigo.Name = "mnuEliminaRigo"
        Me.mnuEliminaRigo.Size = New System.Drawing.Size(203, 22)
        Me.mnuEliminaRigo.Text = "Elimina Rigo Selezionato"
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.codiceesame, Me.descesame, Me.qta, Me.Prezzo})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowFooter = True
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'codiceesame
        '
        Me.codiceesame.Caption = "Codice"
        Me.codiceesame.FieldName = "codiceesame"
        Me.codiceesame.Name = "codiceesame"
        Me.codiceesame.Visible = True
        Me.codiceesame.VisibleIndex = 0
        Me.codiceesame.Width = 100
        '
        'descesame
        '
        Me.descesame.Caption = "Descrizione"
        Me.descesame.FieldName = "descesame"
        Me.descesame.Name = "descesame"
        Me.descesame.Visible = True
        Me.descesame.VisibleIndex = 1
        Me.descesame.Width = 500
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
        'Prezzo
        '
        Me.Prezzo.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Prezzo.AppearanceCell.Options.UseBackColor = True
        Me.Prezzo.Caption = "Prezzo"
        Me.Prezzo.FieldName = "prezzo"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Width = 120
        '
        'grpTotali
        '
        Me.grpTotali.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTotali.CaptionImageOptions.Image = CType(resources.GetObject("grpTotali.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpTotali.Controls.Add(Me.chkBollo)
        Me.grpTotali.Controls.Add(Me.txtBollo)
        Me.grpTotali.Controls.Add(Me.Label8)
        Me.grpTotali.Controls.Add(Me.chkNonACarico)
        Me.grpTotali.Controls.Add(Me.Label7)
        Me.grpTotali.Controls.Add(Me.txtDataPagamento)
        Me.grpTotali.Controls.Add(Me.txtTotTicket)
        Me.grpTotali.Controls.Add(Me.txtTotEsami)
        Me.grpTotali.Controls.Add(Me.Label6)
        Me.grpTotali.Controls.Add(Me.Label5)
        Me.grpTotali.Controls.Add(Me.chkPagAnticipato)
        Me.grpTotali.Controls.Add(Me.Label4)
        Me.grpTotali.Controls.Add(Me.Label3)
        Me.grpTotali.Controls.Add(Me.txtNote)
        Me.grpTotali.Controls.Add(Me.txtTotDocumento)
        Me.grpTotali.Location = New System.Drawing.Point(12, 499)
        Me.grpTotali.Name = "grpTotali"
        Me.grpTotali.Size = New System.Drawing.Size(963, 141)
        Me.grpTotali.TabIndex = 8
        Me.grpTotali.Text = "Totali Documento"
        '
        'chkBollo
        '
        Me.chkBollo.AutoSize = True
        Me.chkBollo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBollo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBollo.Location = New System.Drawing.Point(810, 88)
        Me.chkBollo.Name = "chkBollo"
        Me.chkBollo.Size = New System.Drawing.Size(15, 14)
        Me.chkBollo.TabIndex = 77
        Me.chkBollo.UseVisualStyleBackColor = True
        '
        'txtBollo
        '
        Me.txtBollo.EditValue = New Decimal(New Integer() {200, 0, 0, 131072})
        Me.txtBollo.Location = New System.Drawing.Point(831, 83)
        Me.txtBollo.Name = "txtBollo"
        Me.txtBollo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBollo.Properties.Appearance.Options.UseFont = True
        Me.txtBollo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBollo.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions7.Image = CType(resources.GetObject("EditorButtonImageOptions7.Image"), System.Drawing.Image)
        Me.txtBollo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtBollo.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtBollo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBollo.Properties.Mask.EditMask = "n2"
        Me.txtBollo.Properties.ReadOnly = True
        Me.txtBollo.Size = New System.Drawing.Size(128, 22)
        Me.txtBollo.TabIndex = 76
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(714, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Bollo"
        '
        'chkNonACarico
        '
        Me.chkNonACarico.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNonACarico.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNonACarico.Location = New System.Drawing.Point(480, 88)
        Me.chkNonACarico.Name = "chkNonACarico"
        Me.chkNonACarico.Size = New System.Drawing.Size(215, 20)
        Me.chkNonACarico.TabIndex = 74
        Me.chkNonACarico.Text = "Non A Carico SSN"
        Me.chkNonACarico.UseVisualStyleBackColor = True
        Me.chkNonACarico.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(478, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 13)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Data Pagamento"
        '
        'txtDataPagamento
        '
        Me.txtDataPagamento.EditValue = Nothing
        Me.txtDataPagamento.Location = New System.Drawing.Point(586, 50)
        Me.txtDataPagamento.Name = "txtDataPagamento"
        Me.txtDataPagamento.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDataPagamento.Properties.Appearance.Options.UseBackColor = True
        EditorButtonImageOptions8.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), System.Drawing.Image)
        Me.txtDataPagamento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtDataPagamento.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtDataPagamento.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.txtDataPagamento.Properties.MaskSettings.Set("mask", "d")
        Me.txtDataPagamento.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtDataPagamento.Size = New System.Drawing.Size(109, 22)
        Me.txtDataPagamento.TabIndex = 72
        '
        'txtTotTicket
        '
        Me.txtTotTicket.Location = New System.Drawing.Point(831, 51)
        Me.txtTotTicket.Name = "txtTotTicket"
        Me.txtTotTicket.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotTicket.Properties.Appearance.Options.UseFont = True
        Me.txtTotTicket.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotTicket.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions9.Image = CType(resources.GetObject("EditorButtonImageOptions9.Image"), System.Drawing.Image)
        Me.txtTotTicket.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtTotTicket.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtTotTicket.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotTicket.Properties.Mask.EditMask = "n2"
        Me.txtTotTicket.Size = New System.Drawing.Size(128, 22)
        Me.txtTotTicket.TabIndex = 71
        '
        'txtTotEsami
        '
        Me.txtTotEsami.Location = New System.Drawing.Point(831, 23)
        Me.txtTotEsami.Name = "txtTotEsami"
        Me.txtTotEsami.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotEsami.Properties.Appearance.Options.UseFont = True
        Me.txtTotEsami.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotEsami.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions10.Image = CType(resources.GetObject("EditorButtonImageOptions10.Image"), System.Drawing.Image)
        Me.txtTotEsami.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtTotEsami.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtTotEsami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotEsami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtTotEsami.Size = New System.Drawing.Size(128, 22)
        Me.txtTotEsami.TabIndex = 70
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(714, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "Totale Ticket"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(714, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Totale Prestazioni"
        '
        'chkPagAnticipato
        '
        Me.chkPagAnticipato.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPagAnticipato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPagAnticipato.Location = New System.Drawing.Point(474, 25)
        Me.chkPagAnticipato.Name = "chkPagAnticipato"
        Me.chkPagAnticipato.Size = New System.Drawing.Size(221, 19)
        Me.chkPagAnticipato.TabIndex = 67
        Me.chkPagAnticipato.Text = "Pagamento Anticipato"
        Me.chkPagAnticipato.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Note"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(714, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Totale Documento"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(44, 25)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(397, 110)
        Me.txtNote.TabIndex = 64
        '
        'txtTotDocumento
        '
        Me.txtTotDocumento.Location = New System.Drawing.Point(831, 111)
        Me.txtTotDocumento.Name = "txtTotDocumento"
        Me.txtTotDocumento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDocumento.Properties.Appearance.Options.UseFont = True
        Me.txtTotDocumento.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotDocumento.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions11.Image = CType(resources.GetObject("EditorButtonImageOptions11.Image"), System.Drawing.Image)
        Me.txtTotDocumento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtTotDocumento.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtTotDocumento.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotDocumento.Properties.Mask.EditMask = "n2"
        Me.txtTotDocumento.Properties.ReadOnly = True
        Me.txtTotDocumento.Size = New System.Drawing.Size(128, 22)
        Me.txtTotDocumento.TabIndex = 10
        '
        'btnNuovoDocumento
        '
        Me.btnNuovoDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNuovoDocumento.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnNuovoDocumento.ImageOptions.Image = CType(resources.GetObject("btnNuovoDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNuovoDocumento.Location = New System.Drawing.Point(12, 659)
        Me.btnNuovoDocumento.Name = "btnNuovoDocumento"
        Me.btnNuovoDocumento.Size = New System.Drawing.Size(139, 40)
        Me.btnNuovoDocumento.TabIndex = 9
        Me.btnNuovoDocumento.Text = "Nuovo Documento"
        '
        'btnSalvaDocumento
        '
        Me.btnSalvaDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSalvaDocumento.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnSalvaDocumento.ImageOptions.Image = CType(resources.GetObject("btnSalvaDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalvaDocumento.Location = New System.Drawing.Point(657, 659)
        Me.btnSalvaDocumento.Name = "btnSalvaDocumento"
        Me.btnSalvaDocumento.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvaDocumento.TabIndex = 10
        Me.btnSalvaDocumento.Text = "Salva Documento"
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(858, 659)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(117, 40)
        Me.btnChiudi.TabIndex = 11
        Me.btnChiudi.Text = "Chiudi"
        '
        'btnImportaRicetta
        '
        Me.btnImportaRicetta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImportaRicetta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnImportaRicetta.ImageOptions.Image = CType(resources.GetObject("btnImportaRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImportaRicetta.Location = New System.Drawing.Point(175, 659)
        Me.btnImportaRicetta.Name = "btnImportaRicetta"
        Me.btnImportaRicetta.Size = New System.Drawing.Size(150, 40)
        Me.btnImportaRicetta.TabIndex = 12
        Me.btnImportaRicetta.Text = "Acquisisci da Ricetta"
        '
        'btnRistampaDocumento
        '
        Me.btnRistampaDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRistampaDocumento.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnRistampaDocumento.ImageOptions.Image = CType(resources.GetObject("btnRistampaDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRistampaDocumento.Location = New System.Drawing.Point(340, 659)
        Me.btnRistampaDocumento.Name = "btnRistampaDocumento"
        Me.btnRistampaDocumento.Size = New System.Drawing.Size(150, 40)
        Me.btnRistampaDocumento.TabIndex = 13
        Me.btnRistampaDocumento.Text = "Ristampa Documento"
        '
        'btnEliminaDocumento
        '
        Me.btnEliminaDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminaDocumento.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnEliminaDocumento.ImageOptions.Image = CType(resources.GetObject("btnEliminaDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEliminaDocumento.Location = New System.Drawing.Point(500, 659)
        Me.btnEliminaDocumento.Name = "btnEliminaDocumento"
        Me.btnEliminaDocumento.Size = New System.Drawing.Size(150, 40)
        Me.btnEliminaDocumento.TabIndex = 14
        Me.btnEliminaDocumento.Text = "Elimina Documento"
        '
        'grpPagamento
        '
        Me.grpPagamento.Controls.Add(Me.rdContanti)
        Me.grpPagamento.Controls.Add(Me.rdAssegno)
        Me.grpPagamento.Controls.Add(Me.rdBancomat)
        Me.grpPagamento.Controls.Add(Me.rdBonifico)
        Me.grpPagamento.Location = New System.Drawing.Point(12, 177)
        Me.grpPagamento.Name = "grpPagamento"
        Me.grpPagamento.Size = New System.Drawing.Size(961, 43)
        Me.grpPagamento.TabIndex = 15
        Me.grpPagamento.Text = "Modalita di pagamento"
        '
        'xfrmDocumentiFiscali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 711)
        Me.Controls.Add(Me.grpPagamento)
        Me.Controls.Add(Me.btnEliminaDocumento)
        Me.Controls.Add(Me.btnRistampaDocumento)
        Me.Controls.Add(Me.btnImportaRicetta)
        Me.Controls.Add(Me.btnNuovoDocumento)
        Me.Controls.Add(Me.btnSalvaDocumento)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.grpTotali)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpCorpo)
        Me.Controls.Add(Me.grpCliente)
        Me.Controls.Add(Me.grpDocumento)
        Me.IconOptions.Icon = CType(resources.GetObject("xfrmDocumentiFiscali.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xfrmDocumentiFiscali"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documenti Fiscali"
        CType(Me.grpDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDocumento.ResumeLayout(False)
        Me.grpDocumento.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtRifData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRifData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRifProg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRifReparto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProgressivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReparto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdTipoDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCliente.ResumeLayout(False)
        Me.grpCliente.PerformLayout()
        CType(Me.txtIdFattura.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNominativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtCodiceEsame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtaEsame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCorpo.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuGriglia.ResumeLayout(False)
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpTotali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTotali.ResumeLayout(False)
        Me.grpTotali.PerformLayout()
        CType(Me.txtBollo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataPagamento.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataPagamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotTicket.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotEsami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPagamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPagamento.ResumeLayout(False)
        Me.grpPagamento.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
