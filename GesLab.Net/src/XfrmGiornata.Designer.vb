Partial Class XfrmGiornata
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmGiornata))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRule2ColorScale1 As DevExpress.XtraEditors.FormatConditionRule2ColorScale = New DevExpress.XtraEditors.FormatConditionRule2ColorScale()
        Me.grpFiltro = New DevExpress.XtraEditors.GroupControl()
        Me.chkAllMedici = New DevExpress.XtraEditors.CheckEdit()
        Me.btnFiltra = New DevExpress.XtraEditors.SimpleButton()
        Me.dtAppuntamento = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.grpAppuntamenti = New DevExpress.XtraEditors.GroupControl()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpDetaglioAppuntamento = New DevExpress.XtraEditors.GroupControl()
        Me.chkReferto = New DevExpress.XtraEditors.CheckEdit()
        Me.txNumRicetta = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCodiceAccesso = New DevExpress.XtraEditors.TextEdit()
        Me.txtCFPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.txDescrizione = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtContattoTel = New DevExpress.XtraEditors.TextEdit()
        Me.txDataNascita = New DevExpress.XtraEditors.TextEdit()
        Me.txOraFine = New DevExpress.XtraEditors.TextEdit()
        Me.txOraInizio = New DevExpress.XtraEditors.TextEdit()
        Me.txTipoAppuntamento = New DevExpress.XtraEditors.TextEdit()
        Me.txMedico = New DevExpress.XtraEditors.TextEdit()
        Me.txContatto = New DevExpress.XtraEditors.TextEdit()
        Me.lblFlag = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.btnCreaReferto = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCartella = New DevExpress.XtraEditors.SimpleButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpAvanzamento = New DevExpress.XtraEditors.GroupControl()
        Me.lblNumProg1 = New DevExpress.XtraEditors.LabelControl()
        Me.pnlSingola = New DevExpress.XtraEditors.PanelControl()
        Me.lblUnica = New DevExpress.XtraEditors.LabelControl()
        Me.lblUltimoNumUnica = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProgUnica = New DevExpress.XtraEditors.LabelControl()
        Me.btnAvanza6 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAvanza5 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAvanza4 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAvanza3 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAvanza2 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblUltimoNum6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblUltimoNum5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblUltimoNum4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblUltimoNum3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblUltimoNum2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProg6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProg5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProg4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProg3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProg2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStanza6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStanza5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStanza4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStanza3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStanza2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnAvanza1 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblStanza1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblUltimoNum1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.gridDettaglio = New DevExpress.XtraGrid.GridControl()
        Me.grdDettaglio = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.idDettaglio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.descesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Stato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpContabile = New DevExpress.XtraEditors.PanelControl()
        Me.btnStampaEstratto = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSaldo = New DevExpress.XtraEditors.TextEdit()
        CType(Me.grpFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFiltro.SuspendLayout()
        CType(Me.chkAllMedici.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtAppuntamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtAppuntamento.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpAppuntamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAppuntamenti.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDetaglioAppuntamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDetaglioAppuntamento.SuspendLayout()
        CType(Me.chkReferto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txNumRicetta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodiceAccesso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCFPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txDescrizione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContattoTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txDataNascita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txOraFine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txOraInizio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txTipoAppuntamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txContatto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpAvanzamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAvanzamento.SuspendLayout()
        CType(Me.pnlSingola, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSingola.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.gridDettaglio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDettaglio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpContabile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpContabile.SuspendLayout()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpFiltro
        '
        Me.grpFiltro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFiltro.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grpFiltro.Controls.Add(Me.chkAllMedici)
        Me.grpFiltro.Controls.Add(Me.btnFiltra)
        Me.grpFiltro.Controls.Add(Me.dtAppuntamento)
        Me.grpFiltro.Controls.Add(Me.LabelControl8)
        Me.grpFiltro.Location = New System.Drawing.Point(4, 2)
        Me.grpFiltro.Name = "grpFiltro"
        Me.grpFiltro.Size = New System.Drawing.Size(990, 40)
        Me.grpFiltro.TabIndex = 58
        '
        'chkAllMedici
        '
        Me.chkAllMedici.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAllMedici.Location = New System.Drawing.Point(699, 8)
        Me.chkAllMedici.Name = "chkAllMedici"
        Me.chkAllMedici.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllMedici.Properties.Appearance.Options.UseFont = True
        Me.chkAllMedici.Properties.Caption = "Includi gli appuntamenti di tutti i medici"
        Me.chkAllMedici.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.chkAllMedici.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAllMedici.Size = New System.Drawing.Size(284, 22)
        Me.chkAllMedici.TabIndex = 127
        '
        'btnFiltra
        '
        Me.btnFiltra.ImageOptions.Image = CType(resources.GetObject("btnFiltra.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFiltra.Location = New System.Drawing.Point(279, 6)
        Me.btnFiltra.Name = "btnFiltra"
        Me.btnFiltra.Size = New System.Drawing.Size(75, 26)
        Me.btnFiltra.TabIndex = 75
        Me.btnFiltra.Text = "Filtra"
        '
        'dtAppuntamento
        '
        Me.dtAppuntamento.EditValue = Nothing
        Me.dtAppuntamento.EnterMoveNextControl = True
        Me.dtAppuntamento.Location = New System.Drawing.Point(148, 5)
        Me.dtAppuntamento.Name = "dtAppuntamento"
        Me.dtAppuntamento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtAppuntamento.Properties.Appearance.Options.UseFont = True
        Me.dtAppuntamento.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtAppuntamento.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.dtAppuntamento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.dtAppuntamento.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.dtAppuntamento.Properties.CalendarView = CType(5, DevExpress.XtraEditors.Repository.CalendarView)
        Me.dtAppuntamento.Properties.MaskSettings.Set("mask", "d")
        Me.dtAppuntamento.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtAppuntamento.Size = New System.Drawing.Size(125, 26)
        Me.dtAppuntamento.TabIndex = 70
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(3, 8)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(127, 14)
        Me.LabelControl8.TabIndex = 71
        Me.LabelControl8.Text = "Data Appuntamento"
        '
        'grpAppuntamenti
        '
        Me.grpAppuntamenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAppuntamenti.Controls.Add(Me.gridVista)
        Me.grpAppuntamenti.Location = New System.Drawing.Point(3, 45)
        Me.grpAppuntamenti.Name = "grpAppuntamenti"
        Me.grpAppuntamenti.Size = New System.Drawing.Size(659, 455)
        Me.grpAppuntamenti.TabIndex = 59
        Me.grpAppuntamenti.Text = "Appuntamenti"
        '
        'gridVista
        '
        Me.gridVista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVista.Location = New System.Drawing.Point(2, 20)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(655, 433)
        Me.gridVista.TabIndex = 58
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdVista.Appearance.Row.Options.UseFont = True
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Name = "Format0"
        GridFormatRule1.Rule = FormatConditionRule2ColorScale1
        Me.grdVista.FormatRules.Add(GridFormatRule1)
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'grpDetaglioAppuntamento
        '
        Me.grpDetaglioAppuntamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.chkReferto)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txNumRicetta)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl9)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txtCodiceAccesso)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txtCFPaziente)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txDescrizione)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl6)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txtContattoTel)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txDataNascita)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txOraFine)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txOraInizio)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txTipoAppuntamento)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txMedico)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txContatto)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.lblFlag)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl5)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl4)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl3)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl2)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.LabelControl1)
        Me.grpDetaglioAppuntamento.Controls.Add(Me.txPaziente)
        Me.grpDetaglioAppuntamento.Location = New System.Drawing.Point(668, 45)
        Me.grpDetaglioAppuntamento.Name = "grpDetaglioAppuntamento"
        Me.grpDetaglioAppuntamento.Size = New System.Drawing.Size(336, 427)
        Me.grpDetaglioAppuntamento.TabIndex = 60
        Me.grpDetaglioAppuntamento.Text = "Dettaglio Appuntamento"
        '
        'chkReferto
        '
        Me.chkReferto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkReferto.Enabled = False
        Me.chkReferto.Location = New System.Drawing.Point(202, 370)
        Me.chkReferto.Name = "chkReferto"
        Me.chkReferto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReferto.Properties.Appearance.Options.UseFont = True
        Me.chkReferto.Properties.Caption = "Emesso Referto"
        Me.chkReferto.Properties.CheckBoxOptions.Style = CType(4, DevExpress.XtraEditors.Controls.CheckBoxStyle)
        Me.chkReferto.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkReferto.Size = New System.Drawing.Size(132, 22)
        Me.chkReferto.TabIndex = 128
        '
        'txNumRicetta
        '
        Me.txNumRicetta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txNumRicetta.Location = New System.Drawing.Point(4, 372)
        Me.txNumRicetta.Name = "txNumRicetta"
        Me.txNumRicetta.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txNumRicetta.Properties.Appearance.Options.UseBackColor = True
        Me.txNumRicetta.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txNumRicetta.Properties.ReadOnly = True
        Me.txNumRicetta.Size = New System.Drawing.Size(192, 20)
        Me.txNumRicetta.TabIndex = 85
        '
        'LabelControl9
        '
        Me.LabelControl9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl9.Location = New System.Drawing.Point(4, 356)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl9.TabIndex = 84
        Me.LabelControl9.Text = "Num.Ricetta"
        '
        'txtCodiceAccesso
        '
        Me.txtCodiceAccesso.Location = New System.Drawing.Point(148, 101)
        Me.txtCodiceAccesso.Name = "txtCodiceAccesso"
        Me.txtCodiceAccesso.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodiceAccesso.Properties.Appearance.Options.UseBackColor = True
        Me.txtCodiceAccesso.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtCodiceAccesso.Properties.ReadOnly = True
        Me.txtCodiceAccesso.Size = New System.Drawing.Size(183, 20)
        Me.txtCodiceAccesso.TabIndex = 83
        '
        'txtCFPaziente
        '
        Me.txtCFPaziente.Location = New System.Drawing.Point(4, 101)
        Me.txtCFPaziente.Name = "txtCFPaziente"
        Me.txtCFPaziente.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCFPaziente.Properties.Appearance.Options.UseBackColor = True
        Me.txtCFPaziente.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtCFPaziente.Properties.ReadOnly = True
        Me.txtCFPaziente.Size = New System.Drawing.Size(137, 20)
        Me.txtCFPaziente.TabIndex = 80
        '
        'txDescrizione
        '
        Me.txDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txDescrizione.Location = New System.Drawing.Point(4, 202)
        Me.txDescrizione.Name = "txDescrizione"
        Me.txDescrizione.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txDescrizione.Properties.Appearance.Options.UseBackColor = True
        Me.txDescrizione.Properties.ReadOnly = True
        Me.txDescrizione.Size = New System.Drawing.Size(327, 75)
        Me.txDescrizione.TabIndex = 79
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseBackColor = True
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseTextOptions = True
        Me.LabelControl6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl6.ImageOptions.Image = CType(resources.GetObject("LabelControl6.ImageOptions.Image"), System.Drawing.Image)
        Me.LabelControl6.Location = New System.Drawing.Point(4, 125)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(328, 23)
        Me.LabelControl6.TabIndex = 16
        Me.LabelControl6.Text = "Appuntamento"
        '
        'txtContattoTel
        '
        Me.txtContattoTel.Location = New System.Drawing.Point(148, 75)
        Me.txtContattoTel.Name = "txtContattoTel"
        Me.txtContattoTel.Properties.Appearance.BackColor = System.Drawing.Color.LightSkyBlue
        Me.txtContattoTel.Properties.Appearance.Options.UseBackColor = True
        Me.txtContattoTel.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtContattoTel.Properties.ReadOnly = True
        Me.txtContattoTel.Size = New System.Drawing.Size(183, 20)
        Me.txtContattoTel.TabIndex = 15
        '
        'txDataNascita
        '
        Me.txDataNascita.Location = New System.Drawing.Point(4, 75)
        Me.txDataNascita.Name = "txDataNascita"
        Me.txDataNascita.Properties.Appearance.BackColor = System.Drawing.Color.LightSkyBlue
        Me.txDataNascita.Properties.Appearance.Options.UseBackColor = True
        Me.txDataNascita.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txDataNascita.Properties.ReadOnly = True
        Me.txDataNascita.Size = New System.Drawing.Size(137, 20)
        Me.txDataNascita.TabIndex = 14
        '
        'txOraFine
        '
        Me.txOraFine.Location = New System.Drawing.Point(279, 166)
        Me.txOraFine.Name = "txOraFine"
        Me.txOraFine.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txOraFine.Properties.Appearance.Options.UseBackColor = True
        Me.txOraFine.Properties.Appearance.Options.UseTextOptions = True
        Me.txOraFine.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txOraFine.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txOraFine.Properties.ReadOnly = True
        Me.txOraFine.Size = New System.Drawing.Size(54, 20)
        Me.txOraFine.TabIndex = 12
        '
        'txOraInizio
        '
        Me.txOraInizio.Location = New System.Drawing.Point(219, 166)
        Me.txOraInizio.Name = "txOraInizio"
        Me.txOraInizio.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txOraInizio.Properties.Appearance.Options.UseBackColor = True
        Me.txOraInizio.Properties.Appearance.Options.UseTextOptions = True
        Me.txOraInizio.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txOraInizio.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txOraInizio.Properties.ReadOnly = True
        Me.txOraInizio.Size = New System.Drawing.Size(54, 20)
        Me.txOraInizio.TabIndex = 11
        '
        'txTipoAppuntamento
        '
        Me.txTipoAppuntamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txTipoAppuntamento.Location = New System.Drawing.Point(4, 333)
        Me.txTipoAppuntamento.Name = "txTipoAppuntamento"
        Me.txTipoAppuntamento.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txTipoAppuntamento.Properties.Appearance.Options.UseBackColor = True
        Me.txTipoAppuntamento.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txTipoAppuntamento.Properties.ReadOnly = True
        Me.txTipoAppuntamento.Size = New System.Drawing.Size(327, 20)
        Me.txTipoAppuntamento.TabIndex = 10
        '
        'txMedico
        '
        Me.txMedico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txMedico.Location = New System.Drawing.Point(5, 294)
        Me.txMedico.Name = "txMedico"
        Me.txMedico.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txMedico.Properties.Appearance.Options.UseBackColor = True
        Me.txMedico.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txMedico.Properties.ReadOnly = True
        Me.txMedico.Size = New System.Drawing.Size(327, 20)
        Me.txMedico.TabIndex = 8
        '
        'txContatto
        '
        Me.txContatto.Location = New System.Drawing.Point(4, 166)
        Me.txContatto.Name = "txContatto"
        Me.txContatto.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txContatto.Properties.Appearance.Options.UseBackColor = True
        Me.txContatto.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txContatto.Properties.ReadOnly = True
        Me.txContatto.Size = New System.Drawing.Size(209, 20)
        Me.txContatto.TabIndex = 7
        '
        'lblFlag
        '
        Me.lblFlag.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFlag.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFlag.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlag.Appearance.Options.UseBackColor = True
        Me.lblFlag.Appearance.Options.UseFont = True
        Me.lblFlag.Appearance.Options.UseTextOptions = True
        Me.lblFlag.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblFlag.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblFlag.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lblFlag.Location = New System.Drawing.Point(4, 395)
        Me.lblFlag.Name = "lblFlag"
        Me.lblFlag.Size = New System.Drawing.Size(327, 26)
        Me.lblFlag.TabIndex = 6
        Me.lblFlag.Text = "NON Presente"
        '
        'LabelControl5
        '
        Me.LabelControl5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl5.Location = New System.Drawing.Point(5, 279)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl5.TabIndex = 5
        Me.LabelControl5.Text = "Medico"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(5, 187)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl4.TabIndex = 4
        Me.LabelControl4.Text = "Descrizione"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(219, 146)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl3.TabIndex = 3
        Me.LabelControl3.Text = "Orario "
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 147)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Contatto"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl1.ImageOptions.Image = CType(resources.GetObject("LabelControl1.ImageOptions.Image"), System.Drawing.Image)
        Me.LabelControl1.Location = New System.Drawing.Point(5, 23)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(328, 23)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Paziente"
        '
        'txPaziente
        '
        Me.txPaziente.EditValue = ""
        Me.txPaziente.Location = New System.Drawing.Point(4, 49)
        Me.txPaziente.Name = "txPaziente"
        Me.txPaziente.Properties.Appearance.BackColor = System.Drawing.Color.LightSkyBlue
        Me.txPaziente.Properties.Appearance.Options.UseBackColor = True
        Me.txPaziente.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txPaziente.Properties.ReadOnly = True
        Me.txPaziente.Size = New System.Drawing.Size(327, 20)
        Me.txPaziente.TabIndex = 0
        '
        'btnCreaReferto
        '
        Me.btnCreaReferto.ImageOptions.Image = CType(resources.GetObject("btnCreaReferto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCreaReferto.Location = New System.Drawing.Point(9, 32)
        Me.btnCreaReferto.Name = "btnCreaReferto"
        Me.btnCreaReferto.Size = New System.Drawing.Size(171, 24)
        Me.btnCreaReferto.TabIndex = 85
        Me.btnCreaReferto.Text = "Crea Nuovo Referto"
        '
        'btnEsci
        '
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.Location = New System.Drawing.Point(9, 61)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(171, 24)
        Me.btnEsci.TabIndex = 77
        Me.btnEsci.Text = "Chiudi"
        '
        'btnCartella
        '
        Me.btnCartella.ImageOptions.Image = CType(resources.GetObject("btnCartella.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCartella.Location = New System.Drawing.Point(8, 2)
        Me.btnCartella.Name = "btnCartella"
        Me.btnCartella.Size = New System.Drawing.Size(171, 24)
        Me.btnCartella.TabIndex = 76
        Me.btnCartella.Text = "Cartella Paziente"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'grpAvanzamento
        '
        Me.grpAvanzamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAvanzamento.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpAvanzamento.AppearanceCaption.ForeColor = System.Drawing.Color.Navy
        Me.grpAvanzamento.AppearanceCaption.Options.UseFont = True
        Me.grpAvanzamento.AppearanceCaption.Options.UseForeColor = True
        Me.grpAvanzamento.Controls.Add(Me.lblNumProg1)
        Me.grpAvanzamento.Controls.Add(Me.pnlSingola)
        Me.grpAvanzamento.Controls.Add(Me.btnAvanza6)
        Me.grpAvanzamento.Controls.Add(Me.btnAvanza5)
        Me.grpAvanzamento.Controls.Add(Me.btnAvanza4)
        Me.grpAvanzamento.Controls.Add(Me.btnAvanza3)
        Me.grpAvanzamento.Controls.Add(Me.btnAvanza2)
        Me.grpAvanzamento.Controls.Add(Me.lblUltimoNum6)
        Me.grpAvanzamento.Controls.Add(Me.lblUltimoNum5)
        Me.grpAvanzamento.Controls.Add(Me.lblUltimoNum4)
        Me.grpAvanzamento.Controls.Add(Me.lblUltimoNum3)
        Me.grpAvanzamento.Controls.Add(Me.lblUltimoNum2)
        Me.grpAvanzamento.Controls.Add(Me.lblNumProg6)
        Me.grpAvanzamento.Controls.Add(Me.lblNumProg5)
        Me.grpAvanzamento.Controls.Add(Me.lblNumProg4)
        Me.grpAvanzamento.Controls.Add(Me.lblNumProg3)
        Me.grpAvanzamento.Controls.Add(Me.lblNumProg2)
        Me.grpAvanzamento.Controls.Add(Me.lblStanza6)
        Me.grpAvanzamento.Controls.Add(Me.lblStanza5)
        Me.grpAvanzamento.Controls.Add(Me.lblStanza4)
        Me.grpAvanzamento.Controls.Add(Me.lblStanza3)
        Me.grpAvanzamento.Controls.Add(Me.lblStanza2)
        Me.grpAvanzamento.Controls.Add(Me.btnAvanza1)
        Me.grpAvanzamento.Controls.Add(Me.lblStanza1)
        Me.grpAvanzamento.Controls.Add(Me.lblUltimoNum1)
        Me.grpAvanzamento.Location = New System.Drawing.Point(668, 572)
        Me.grpAvanzamento.Name = "grpAvanzamento"
        Me.grpAvanzamento.Size = New System.Drawing.Size(338, 221)
        Me.grpAvanzamento.TabIndex = 61
        Me.grpAvanzamento.Text = "Avanzamento Paziente"
        '
        'lblNumProg1
        '
        Me.lblNumProg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumProg1.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProg1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProg1.Appearance.Options.UseBackColor = True
        Me.lblNumProg1.Appearance.Options.UseFont = True
        Me.lblNumProg1.Appearance.Options.UseTextOptions = True
        Me.lblNumProg1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProg1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProg1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProg1.Location = New System.Drawing.Point(224, 23)
        Me.lblNumProg1.Name = "lblNumProg1"
        Me.lblNumProg1.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProg1.TabIndex = 83
        Me.lblNumProg1.Text = "0"
        '
        'pnlSingola
        '
        Me.pnlSingola.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlSingola.Controls.Add(Me.lblUnica)
        Me.pnlSingola.Controls.Add(Me.lblUltimoNumUnica)
        Me.pnlSingola.Controls.Add(Me.lblNumProgUnica)
        Me.pnlSingola.Location = New System.Drawing.Point(0, 182)
        Me.pnlSingola.Name = "pnlSingola"
        Me.pnlSingola.Size = New System.Drawing.Size(335, 33)
        Me.pnlSingola.TabIndex = 83
        '
        'lblUnica
        '
        Me.lblUnica.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblUnica.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnica.Appearance.Options.UseBackColor = True
        Me.lblUnica.Appearance.Options.UseFont = True
        Me.lblUnica.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUnica.Location = New System.Drawing.Point(5, 5)
        Me.lblUnica.Name = "lblUnica"
        Me.lblUnica.Size = New System.Drawing.Size(216, 23)
        Me.lblUnica.TabIndex = 66
        Me.lblUnica.Text = "Numerazione Unica"
        '
        'lblUltimoNumUnica
        '
        Me.lblUltimoNumUnica.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNumUnica.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNumUnica.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNumUnica.Appearance.Options.UseBackColor = True
        Me.lblUltimoNumUnica.Appearance.Options.UseFont = True
        Me.lblUltimoNumUnica.Appearance.Options.UseForeColor = True
        Me.lblUltimoNumUnica.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNumUnica.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNumUnica.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNumUnica.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNumUnica.Location = New System.Drawing.Point(263, 3)
        Me.lblUltimoNumUnica.Name = "lblUltimoNumUnica"
        Me.lblUltimoNumUnica.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNumUnica.TabIndex = 64
        Me.lblUltimoNumUnica.Text = "0"
        '
        'lblNumProgUnica
        '
        Me.lblNumProgUnica.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProgUnica.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProgUnica.Appearance.Options.UseBackColor = True
        Me.lblNumProgUnica.Appearance.Options.UseFont = True
        Me.lblNumProgUnica.Appearance.Options.UseTextOptions = True
        Me.lblNumProgUnica.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProgUnica.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProgUnica.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProgUnica.Location = New System.Drawing.Point(224, 3)
        Me.lblNumProgUnica.Name = "lblNumProgUnica"
        Me.lblNumProgUnica.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProgUnica.TabIndex = 65
        Me.lblNumProgUnica.Text = "0"
        '
        'btnAvanza6
        '
        Me.btnAvanza6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAvanza6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanza6.Appearance.Options.UseFont = True
        Me.btnAvanza6.ImageOptions.Image = CType(resources.GetObject("btnAvanza6.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanza6.Location = New System.Drawing.Point(312, 153)
        Me.btnAvanza6.Name = "btnAvanza6"
        Me.btnAvanza6.Size = New System.Drawing.Size(23, 23)
        Me.btnAvanza6.TabIndex = 82
        '
        'btnAvanza5
        '
        Me.btnAvanza5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAvanza5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanza5.Appearance.Options.UseFont = True
        Me.btnAvanza5.ImageOptions.Image = CType(resources.GetObject("btnAvanza5.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanza5.Location = New System.Drawing.Point(312, 127)
        Me.btnAvanza5.Name = "btnAvanza5"
        Me.btnAvanza5.Size = New System.Drawing.Size(23, 23)
        Me.btnAvanza5.TabIndex = 81
        '
        'btnAvanza4
        '
        Me.btnAvanza4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAvanza4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanza4.Appearance.Options.UseFont = True
        Me.btnAvanza4.ImageOptions.Image = CType(resources.GetObject("btnAvanza4.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanza4.Location = New System.Drawing.Point(312, 101)
        Me.btnAvanza4.Name = "btnAvanza4"
        Me.btnAvanza4.Size = New System.Drawing.Size(23, 23)
        Me.btnAvanza4.TabIndex = 80
        '
        'btnAvanza3
        '
        Me.btnAvanza3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAvanza3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanza3.Appearance.Options.UseFont = True
        Me.btnAvanza3.ImageOptions.Image = CType(resources.GetObject("btnAvanza3.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanza3.Location = New System.Drawing.Point(312, 75)
        Me.btnAvanza3.Name = "btnAvanza3"
        Me.btnAvanza3.Size = New System.Drawing.Size(23, 23)
        Me.btnAvanza3.TabIndex = 79
        '
        'btnAvanza2
        '
        Me.btnAvanza2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAvanza2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanza2.Appearance.Options.UseFont = True
        Me.btnAvanza2.ImageOptions.Image = CType(resources.GetObject("btnAvanza2.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanza2.Location = New System.Drawing.Point(312, 49)
        Me.btnAvanza2.Name = "btnAvanza2"
        Me.btnAvanza2.Size = New System.Drawing.Size(23, 23)
        Me.btnAvanza2.TabIndex = 78
        '
        'lblUltimoNum6
        '
        Me.lblUltimoNum6.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNum6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNum6.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNum6.Appearance.Options.UseBackColor = True
        Me.lblUltimoNum6.Appearance.Options.UseFont = True
        Me.lblUltimoNum6.Appearance.Options.UseForeColor = True
        Me.lblUltimoNum6.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNum6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNum6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNum6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNum6.Location = New System.Drawing.Point(263, 153)
        Me.lblUltimoNum6.Name = "lblUltimoNum6"
        Me.lblUltimoNum6.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNum6.TabIndex = 77
        Me.lblUltimoNum6.Text = "0"
        '
        'lblUltimoNum5
        '
        Me.lblUltimoNum5.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNum5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNum5.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNum5.Appearance.Options.UseBackColor = True
        Me.lblUltimoNum5.Appearance.Options.UseFont = True
        Me.lblUltimoNum5.Appearance.Options.UseForeColor = True
        Me.lblUltimoNum5.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNum5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNum5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNum5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNum5.Location = New System.Drawing.Point(263, 127)
        Me.lblUltimoNum5.Name = "lblUltimoNum5"
        Me.lblUltimoNum5.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNum5.TabIndex = 76
        Me.lblUltimoNum5.Text = "0"
        '
        'lblUltimoNum4
        '
        Me.lblUltimoNum4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNum4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNum4.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNum4.Appearance.Options.UseBackColor = True
        Me.lblUltimoNum4.Appearance.Options.UseFont = True
        Me.lblUltimoNum4.Appearance.Options.UseForeColor = True
        Me.lblUltimoNum4.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNum4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNum4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNum4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNum4.Location = New System.Drawing.Point(263, 101)
        Me.lblUltimoNum4.Name = "lblUltimoNum4"
        Me.lblUltimoNum4.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNum4.TabIndex = 75
        Me.lblUltimoNum4.Text = "0"
        '
        'lblUltimoNum3
        '
        Me.lblUltimoNum3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNum3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNum3.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNum3.Appearance.Options.UseBackColor = True
        Me.lblUltimoNum3.Appearance.Options.UseFont = True
        Me.lblUltimoNum3.Appearance.Options.UseForeColor = True
        Me.lblUltimoNum3.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNum3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNum3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNum3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNum3.Location = New System.Drawing.Point(263, 75)
        Me.lblUltimoNum3.Name = "lblUltimoNum3"
        Me.lblUltimoNum3.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNum3.TabIndex = 74
        Me.lblUltimoNum3.Text = "0"
        '
        'lblUltimoNum2
        '
        Me.lblUltimoNum2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNum2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNum2.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNum2.Appearance.Options.UseBackColor = True
        Me.lblUltimoNum2.Appearance.Options.UseFont = True
        Me.lblUltimoNum2.Appearance.Options.UseForeColor = True
        Me.lblUltimoNum2.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNum2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNum2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNum2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNum2.Location = New System.Drawing.Point(263, 49)
        Me.lblUltimoNum2.Name = "lblUltimoNum2"
        Me.lblUltimoNum2.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNum2.TabIndex = 73
        Me.lblUltimoNum2.Text = "0"
        '
        'lblNumProg6
        '
        Me.lblNumProg6.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProg6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProg6.Appearance.Options.UseBackColor = True
        Me.lblNumProg6.Appearance.Options.UseFont = True
        Me.lblNumProg6.Appearance.Options.UseTextOptions = True
        Me.lblNumProg6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProg6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProg6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProg6.Location = New System.Drawing.Point(224, 153)
        Me.lblNumProg6.Name = "lblNumProg6"
        Me.lblNumProg6.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProg6.TabIndex = 72
        Me.lblNumProg6.Text = "0"
        '
        'lblNumProg5
        '
        Me.lblNumProg5.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProg5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProg5.Appearance.Options.UseBackColor = True
        Me.lblNumProg5.Appearance.Options.UseFont = True
        Me.lblNumProg5.Appearance.Options.UseTextOptions = True
        Me.lblNumProg5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProg5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProg5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProg5.Location = New System.Drawing.Point(224, 127)
        Me.lblNumProg5.Name = "lblNumProg5"
        Me.lblNumProg5.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProg5.TabIndex = 71
        Me.lblNumProg5.Text = "0"
        '
        'lblNumProg4
        '
        Me.lblNumProg4.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProg4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProg4.Appearance.Options.UseBackColor = True
        Me.lblNumProg4.Appearance.Options.UseFont = True
        Me.lblNumProg4.Appearance.Options.UseTextOptions = True
        Me.lblNumProg4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProg4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProg4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProg4.Location = New System.Drawing.Point(224, 101)
        Me.lblNumProg4.Name = "lblNumProg4"
        Me.lblNumProg4.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProg4.TabIndex = 70
        Me.lblNumProg4.Text = "0"
        '
        'lblNumProg3
        '
        Me.lblNumProg3.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProg3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProg3.Appearance.Options.UseBackColor = True
        Me.lblNumProg3.Appearance.Options.UseFont = True
        Me.lblNumProg3.Appearance.Options.UseTextOptions = True
        Me.lblNumProg3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProg3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProg3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProg3.Location = New System.Drawing.Point(224, 75)
        Me.lblNumProg3.Name = "lblNumProg3"
        Me.lblNumProg3.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProg3.TabIndex = 69
        Me.lblNumProg3.Text = "0"
        '
        'lblNumProg2
        '
        Me.lblNumProg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumProg2.Appearance.BackColor = System.Drawing.Color.Lime
        Me.lblNumProg2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumProg2.Appearance.Options.UseBackColor = True
        Me.lblNumProg2.Appearance.Options.UseFont = True
        Me.lblNumProg2.Appearance.Options.UseTextOptions = True
        Me.lblNumProg2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumProg2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumProg2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumProg2.Location = New System.Drawing.Point(224, 49)
        Me.lblNumProg2.Name = "lblNumProg2"
        Me.lblNumProg2.Size = New System.Drawing.Size(38, 23)
        Me.lblNumProg2.TabIndex = 68
        Me.lblNumProg2.Text = "0"
        '
        'lblStanza6
        '
        Me.lblStanza6.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStanza6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStanza6.Appearance.Options.UseBackColor = True
        Me.lblStanza6.Appearance.Options.UseFont = True
        Me.lblStanza6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStanza6.Location = New System.Drawing.Point(2, 153)
        Me.lblStanza6.Name = "lblStanza6"
        Me.lblStanza6.Size = New System.Drawing.Size(219, 23)
        Me.lblStanza6.TabIndex = 67
        Me.lblStanza6.Text = "Stanza"
        '
        'lblStanza5
        '
        Me.lblStanza5.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStanza5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStanza5.Appearance.Options.UseBackColor = True
        Me.lblStanza5.Appearance.Options.UseFont = True
        Me.lblStanza5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStanza5.Location = New System.Drawing.Point(2, 127)
        Me.lblStanza5.Name = "lblStanza5"
        Me.lblStanza5.Size = New System.Drawing.Size(219, 23)
        Me.lblStanza5.TabIndex = 66
        Me.lblStanza5.Text = "Stanza"
        '
        'lblStanza4
        '
        Me.lblStanza4.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStanza4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStanza4.Appearance.Options.UseBackColor = True
        Me.lblStanza4.Appearance.Options.UseFont = True
        Me.lblStanza4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStanza4.Location = New System.Drawing.Point(2, 101)
        Me.lblStanza4.Name = "lblStanza4"
        Me.lblStanza4.Size = New System.Drawing.Size(219, 23)
        Me.lblStanza4.TabIndex = 65
        Me.lblStanza4.Text = "Stanza"
        '
        'lblStanza3
        '
        Me.lblStanza3.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStanza3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStanza3.Appearance.Options.UseBackColor = True
        Me.lblStanza3.Appearance.Options.UseFont = True
        Me.lblStanza3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStanza3.Location = New System.Drawing.Point(2, 75)
        Me.lblStanza3.Name = "lblStanza3"
        Me.lblStanza3.Size = New System.Drawing.Size(219, 23)
        Me.lblStanza3.TabIndex = 64
        Me.lblStanza3.Text = "Stanza"
        '
        'lblStanza2
        '
        Me.lblStanza2.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStanza2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStanza2.Appearance.Options.UseBackColor = True
        Me.lblStanza2.Appearance.Options.UseFont = True
        Me.lblStanza2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStanza2.Location = New System.Drawing.Point(2, 49)
        Me.lblStanza2.Name = "lblStanza2"
        Me.lblStanza2.Size = New System.Drawing.Size(219, 23)
        Me.lblStanza2.TabIndex = 63
        Me.lblStanza2.Text = "Stanza"
        '
        'btnAvanza1
        '
        Me.btnAvanza1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAvanza1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanza1.Appearance.Options.UseFont = True
        Me.btnAvanza1.ImageOptions.Image = CType(resources.GetObject("btnAvanza1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAvanza1.Location = New System.Drawing.Point(312, 23)
        Me.btnAvanza1.Name = "btnAvanza1"
        Me.btnAvanza1.Size = New System.Drawing.Size(23, 23)
        Me.btnAvanza1.TabIndex = 62
        '
        'lblStanza1
        '
        Me.lblStanza1.Appearance.BackColor = System.Drawing.Color.Yellow
        Me.lblStanza1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStanza1.Appearance.Options.UseBackColor = True
        Me.lblStanza1.Appearance.Options.UseFont = True
        Me.lblStanza1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStanza1.Location = New System.Drawing.Point(2, 23)
        Me.lblStanza1.Name = "lblStanza1"
        Me.lblStanza1.Size = New System.Drawing.Size(219, 23)
        Me.lblStanza1.TabIndex = 59
        Me.lblStanza1.Text = "Stanza"
        '
        'lblUltimoNum1
        '
        Me.lblUltimoNum1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUltimoNum1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoNum1.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUltimoNum1.Appearance.Options.UseBackColor = True
        Me.lblUltimoNum1.Appearance.Options.UseFont = True
        Me.lblUltimoNum1.Appearance.Options.UseForeColor = True
        Me.lblUltimoNum1.Appearance.Options.UseTextOptions = True
        Me.lblUltimoNum1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblUltimoNum1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblUltimoNum1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUltimoNum1.Location = New System.Drawing.Point(263, 23)
        Me.lblUltimoNum1.Name = "lblUltimoNum1"
        Me.lblUltimoNum1.Size = New System.Drawing.Size(38, 23)
        Me.lblUltimoNum1.TabIndex = 61
        Me.lblUltimoNum1.Text = "0"
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.btnCreaReferto)
        Me.PanelControl1.Controls.Add(Me.btnEsci)
        Me.PanelControl1.Controls.Add(Me.btnCartella)
        Me.PanelControl1.Location = New System.Drawing.Point(815, 476)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(189, 90)
        Me.PanelControl1.TabIndex = 62
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.gridDettaglio)
        Me.GroupControl1.Location = New System.Drawing.Point(-1, 506)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(661, 289)
        Me.GroupControl1.TabIndex = 66
        Me.GroupControl1.Text = "Dettaglio Esami"
        '
        'gridDettaglio
        '
        Me.gridDettaglio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridDettaglio.Location = New System.Drawing.Point(2, 20)
        Me.gridDettaglio.MainView = Me.grdDettaglio
        Me.gridDettaglio.Name = "gridDettaglio"
        Me.gridDettaglio.Size = New System.Drawing.Size(657, 267)
        Me.gridDettaglio.TabIndex = 57
        Me.gridDettaglio.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdDettaglio})
        '
        'grdDettaglio
        '
        Me.grdDettaglio.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdDettaglio.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdDettaglio.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDettaglio.Appearance.Row.Options.UseFont = True
        Me.grdDettaglio.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.idDettaglio, Me.codiceesame, Me.descesame, Me.qta, Me.Stato})
        Me.grdDettaglio.GridControl = Me.gridDettaglio
        Me.grdDettaglio.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdDettaglio.Name = "grdDettaglio"
        Me.grdDettaglio.OptionsBehavior.Editable = False
        Me.grdDettaglio.OptionsView.ColumnAutoWidth = False
        Me.grdDettaglio.OptionsView.ShowGroupPanel = False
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
        Me.descesame.Width = 290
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
        Me.Stato.VisibleIndex = 3
        Me.Stato.Width = 160
        '
        'grpContabile
        '
        Me.grpContabile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpContabile.Controls.Add(Me.btnStampaEstratto)
        Me.grpContabile.Controls.Add(Me.LabelControl7)
        Me.grpContabile.Controls.Add(Me.txtSaldo)
        Me.grpContabile.Location = New System.Drawing.Point(668, 476)
        Me.grpContabile.Name = "grpContabile"
        Me.grpContabile.Size = New System.Drawing.Size(141, 90)
        Me.grpContabile.TabIndex = 67
        '
        'btnStampaEstratto
        '
        Me.btnStampaEstratto.ImageOptions.Image = CType(resources.GetObject("btnStampaEstratto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampaEstratto.Location = New System.Drawing.Point(5, 61)
        Me.btnStampaEstratto.Name = "btnStampaEstratto"
        Me.btnStampaEstratto.Size = New System.Drawing.Size(132, 24)
        Me.btnStampaEstratto.TabIndex = 88
        Me.btnStampaEstratto.Text = "Clicca per dettaglio"
        '
        'LabelControl7
        '
        Me.LabelControl7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(7, 11)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl7.TabIndex = 87
        Me.LabelControl7.Text = "Saldo Contabile"
        '
        'txtSaldo
        '
        Me.txtSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSaldo.EditValue = ""
        Me.txtSaldo.Location = New System.Drawing.Point(5, 34)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSaldo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Properties.Appearance.Options.UseBackColor = True
        Me.txtSaldo.Properties.Appearance.Options.UseFont = True
        Me.txtSaldo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSaldo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtSaldo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtSaldo.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtSaldo.Properties.MaskSettings.Set("mask", "n")
        Me.txtSaldo.Properties.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(132, 24)
        Me.txtSaldo.TabIndex = 86
        '
        'XfrmGiornata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 799)
        Me.Controls.Add(Me.grpContabile)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.grpAvanzamento)
        Me.Controls.Add(Me.grpDetaglioAppuntamento)
        Me.Controls.Add(Me.grpAppuntamenti)
        Me.Controls.Add(Me.grpFiltro)
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmGiornata.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "XfrmGiornata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appuntamenti giornata"
        CType(Me.grpFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFiltro.ResumeLayout(False)
        Me.grpFiltro.PerformLayout()
        CType(Me.chkAllMedici.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtAppuntamento.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtAppuntamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpAppuntamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAppuntamenti.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDetaglioAppuntamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDetaglioAppuntamento.ResumeLayout(False)
        Me.grpDetaglioAppuntamento.PerformLayout()
        CType(Me.chkReferto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txNumRicetta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodiceAccesso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCFPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txDescrizione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContattoTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txDataNascita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txOraFine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txOraInizio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txTipoAppuntamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txContatto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpAvanzamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAvanzamento.ResumeLayout(False)
        CType(Me.pnlSingola, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSingola.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.gridDettaglio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDettaglio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpContabile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpContabile.ResumeLayout(False)
        Me.grpContabile.PerformLayout()
        CType(Me.txtSaldo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
