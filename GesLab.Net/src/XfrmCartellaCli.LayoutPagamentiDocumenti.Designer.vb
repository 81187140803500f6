Partial Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
        'Può essere modificata in Progettazione Windows Form.  
        'Non modificarla mediante l'editor del codice.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmCartellaCli))
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue1 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleValue2 As DevExpress.XtraEditors.FormatConditionRuleValue = New DevExpress.XtraEditors.FormatConditionRuleValue()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'GridFormatRule1
        '
        GridFormatRule1.Column = Me.Pagata
        GridFormatRule1.ColumnApplyTo = Me.Prezzo
        GridFormatRule1.Name = "Format0"
        '
        'FormatConditionRuleValue1
        '
        FormatConditionRuleValue1.Appearance.BackColor = System.Drawing.Color.LightGreen
        FormatConditionRuleValue1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        FormatConditionRuleValue1.Appearance.ForeColor = System.Drawing.Color.Red
        FormatConditionRuleValue1.Appearance.Options.UseBackColor = True
        FormatConditionRuleValue1.Appearance.Options.UseFont = True
        FormatConditionRuleValue1.Appearance.Options.UseForeColor = True
        FormatConditionRuleValue1.Condition = DevExpress.XtraEditors.FormatCondition.Expression
        FormatConditionRuleValue1.Expression = "[Pagata]<>0"
        GridFormatRule1.Rule = FormatConditionRuleValue1
        '
        'GridFormatRule2
        '
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.ColumnApplyTo = Me.IdMedicoEsecutore
        GridFormatRule2.Name = "Format1"
        '
        'FormatConditionRuleValue2
        '
        FormatConditionRuleValue2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        FormatConditionRuleValue2.Appearance.Options.UseFont = True
        FormatConditionRuleValue2.Condition = DevExpress.XtraEditors.FormatCondition.Expression
        FormatConditionRuleValue2.Expression = "[IdMedicoEsecutore] <> 0"
        GridFormatRule2.Rule = FormatConditionRuleValue2
        Me.gridPrestazioni.FormatRules.Add(GridFormatRule1)
        Me.gridPrestazioni.FormatRules.Add(GridFormatRule2)
        Me.gridPrestazioni.GridControl = Me.grdPrestazioni
        Me.gridPrestazioni.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.gridPrestazioni.Name = "gridPrestazioni"
        Me.gridPrestazioni.OptionsBehavior.Editable = False
        Me.gridPrestazioni.OptionsView.ColumnAutoWidth = False
        Me.gridPrestazioni.OptionsView.ShowFooter = True
        Me.gridPrestazioni.OptionsView.ShowGroupPanel = False
        '
        'IdProg
        '
        Me.IdProg.Caption = "idProg"
        Me.IdProg.Name = "IdProg"
        '
        'TipoDocumento
        '
        Me.TipoDocumento.Caption = "TipoDocumento"
        Me.TipoDocumento.FieldName = "TipoDocumento"
        Me.TipoDocumento.Name = "TipoDocumento"
        '
        'NumDocumento
        '
        Me.NumDocumento.Caption = "N.Doc."
        Me.NumDocumento.FieldName = "NumDocumento"
        Me.NumDocumento.Name = "NumDocumento"
        Me.NumDocumento.Visible = True
        Me.NumDocumento.VisibleIndex = 1
        '
        'AnnoDocumento
        '
        Me.AnnoDocumento.Caption = "Anno"
        Me.AnnoDocumento.FieldName = "AnnoDocumento"
        Me.AnnoDocumento.Name = "AnnoDocumento"
        Me.AnnoDocumento.Visible = True
        Me.AnnoDocumento.VisibleIndex = 2
        Me.AnnoDocumento.Width = 60
        '
        'CodEsame
        '
        Me.CodEsame.Caption = "Cod.Esame"
        Me.CodEsame.FieldName = "codPrestazione"
        Me.CodEsame.Name = "CodEsame"
        Me.CodEsame.Width = 100
        '
        'DescEsame
        '
        Me.DescEsame.Caption = "Descrizione Esame"
        Me.DescEsame.FieldName = "descPrestazione"
        Me.DescEsame.Name = "DescEsame"
        Me.DescEsame.Visible = True
        Me.DescEsame.VisibleIndex = 3
        Me.DescEsame.Width = 300
        '
        'Qta
        '
        Me.Qta.Caption = "Qta"
        Me.Qta.FieldName = "qtaErogata"
        Me.Qta.Name = "Qta"
        Me.Qta.Visible = True
        Me.Qta.VisibleIndex = 4
        Me.Qta.Width = 40
        '
        'TotaleRigo
        '
        Me.TotaleRigo.Caption = "Totale"
        Me.TotaleRigo.DisplayFormat.FormatString = "{0:n2}"
        Me.TotaleRigo.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TotaleRigo.FieldName = "TotaleRigo"
        Me.TotaleRigo.Name = "TotaleRigo"
        Me.TotaleRigo.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TotaleRigo", "{0:n2}")})
        Me.TotaleRigo.Visible = True
        Me.TotaleRigo.VisibleIndex = 6
        Me.TotaleRigo.Width = 80
        '
        'idMedicoRichiedente
        '
        Me.idMedicoRichiedente.Caption = "IdMedico Richiedente"
        Me.idMedicoRichiedente.FieldName = "IdMedicoRichiedente"
        Me.idMedicoRichiedente.Name = "idMedicoRichiedente"
        '
        'MedicoRichiedente
        '
        Me.MedicoRichiedente.Caption = "Medico Richiedente"
        Me.MedicoRichiedente.FieldName = "MedicoRichiedente"
        Me.MedicoRichiedente.Name = "MedicoRichiedente"
        Me.MedicoRichiedente.Visible = True
        Me.MedicoRichiedente.VisibleIndex = 7
        Me.MedicoRichiedente.Width = 180
        '
        'MedicoEsecutore
        '
        Me.MedicoEsecutore.Caption = "Medico Esecutore"
        Me.MedicoEsecutore.FieldName = "MedicoEsecutore"
        Me.MedicoEsecutore.Name = "MedicoEsecutore"
        Me.MedicoEsecutore.Visible = True
        Me.MedicoEsecutore.VisibleIndex = 8
        Me.MedicoEsecutore.Width = 160
        '
        'DataErogazione
        '
        Me.DataErogazione.Caption = "Data Erogata"
        Me.DataErogazione.FieldName = "dataErog"
        Me.DataErogazione.Name = "DataErogazione"
        Me.DataErogazione.Visible = True
        Me.DataErogazione.VisibleIndex = 9
        Me.DataErogazione.Width = 100
        '
        'TabPage5
        '
        Me.TabPage5.Caption = "Pagamenti"
        Me.TabPage5.Controls.Add(Me.grpPagamenti)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(986, 608)
        '
        'grpPagamenti
        '
        Me.grpPagamenti.ContextMenuStrip = Me.mnuGrigliaIncassi
        Me.grpPagamenti.Controls.Add(Me.btnStampaEstratto)
        Me.grpPagamenti.Controls.Add(Me.grdPagamenti)
        Me.grpPagamenti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPagamenti.Location = New System.Drawing.Point(0, 0)
        Me.grpPagamenti.Name = "grpPagamenti"
        Me.grpPagamenti.Size = New System.Drawing.Size(986, 608)
        Me.grpPagamenti.TabIndex = 2
        Me.grpPagamenti.Text = "Elenco Documenti Paziente"
        '
        'mnuGrigliaIncassi
        '
        Me.mnuGrigliaIncassi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGrigliaIncassi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAggiungiIncasso, Me.ToolStripSeparator12, Me.mnuEliminaIncasso})
        Me.mnuGrigliaIncassi.Name = "mnuErogazione"
        Me.mnuGrigliaIncassi.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuGrigliaIncassi.Size = New System.Drawing.Size(222, 54)
        '
        'mnuAggiungiIncasso
        '
        Me.mnuAggiungiIncasso.Enabled = False
        Me.mnuAggiungiIncasso.Image = CType(resources.GetObject("mnuAggiungiIncasso.Image"), System.Drawing.Image)
        Me.mnuAggiungiIncasso.Name = "mnuAggiungiIncasso"
        Me.mnuAggiungiIncasso.Size = New System.Drawing.Size(221, 22)
        Me.mnuAggiungiIncasso.Text = "Aggiungi incasso"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(218, 6)
        '
        'mnuEliminaIncasso
        '
        Me.mnuEliminaIncasso.Enabled = False
        Me.mnuEliminaIncasso.Image = CType(resources.GetObject("mnuEliminaIncasso.Image"), System.Drawing.Image)
        Me.mnuEliminaIncasso.Name = "mnuEliminaIncasso"
        Me.mnuEliminaIncasso.Size = New System.Drawing.Size(221, 22)
        Me.mnuEliminaIncasso.Text = "Elimina incasso selezionato"
        '
        'btnStampaEstratto
        '
        Me.btnStampaEstratto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStampaEstratto.Enabled = False
        Me.btnStampaEstratto.ImageOptions.Image = CType(resources.GetObject("btnStampaEstratto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnStampaEstratto.Location = New System.Drawing.Point(5, 580)
        Me.btnStampaEstratto.Name = "btnStampaEstratto"
        Me.btnStampaEstratto.Size = New System.Drawing.Size(190, 23)
        Me.btnStampaEstratto.TabIndex = 62
        Me.btnStampaEstratto.Text = "Stampa Estratto"
        '
        'grdPagamenti
        '
        Me.grdPagamenti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPagamenti.Location = New System.Drawing.Point(6, 23)
        Me.grdPagamenti.MainView = Me.gridPagamenti
        Me.grdPagamenti.Name = "grdPagamenti"
        Me.grdPagamenti.Size = New System.Drawing.Size(972, 551)
        Me.grdPagamenti.TabIndex = 58
        Me.grdPagamenti.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridPagamenti})
        '
        'gridPagamenti
        '
        Me.gridPagamenti.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gridPagamenti.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gridPagamenti.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.incIdProg, Me.incDataPagamento, Me.incRifNum, Me.incRifData, Me.incNotePagamento, Me.incImporto, Me.incMedico})
        Me.gridPagamenti.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition2})
        Me.gridPagamenti.GridControl = Me.grdPagamenti
        Me.gridPagamenti.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.gridPagamenti.Name = "gridPagamenti"
        Me.gridPagamenti.OptionsBehavior.Editable = False
        Me.gridPagamenti.OptionsView.ColumnAutoWidth = False
        Me.gridPagamenti.OptionsView.ShowFooter = True
        Me.gridPagamenti.OptionsView.ShowGroupPanel = False
        '
        'incIdProg
        '
        Me.incIdProg.Caption = "idProg"
        Me.incIdProg.Name = "incIdProg"
        '
        'incDataPagamento
        '
        Me.incDataPagamento.Caption = "Data Pagamento"
        Me.incDataPagamento.FieldName = "datapagamento"
        Me.incDataPagamento.Name = "incDataPagamento"
        Me.incDataPagamento.Visible = True
        Me.incDataPagamento.VisibleIndex = 0
        Me.incDataPagamento.Width = 120
        '
        'incRifNum
        '
        Me.incRifNum.Caption = "Rif.Num"
        Me.incRifNum.FieldName = "NumRifPreventivo"
        Me.incRifNum.Name = "incRifNum"
        Me.incRifNum.Visible = True
        Me.incRifNum.VisibleIndex = 2
        '
        'incRifData
        '
        Me.incRifData.Caption = "Rif.Anno"
        Me.incRifData.FieldName = "AnnoRifPreventivo"
        Me.incRifData.Name = "incRifData"
        Me.incRifData.Visible = True
        Me.incRifData.VisibleIndex = 3
        '
        'incNotePagamento
        '
        Me.incNotePagamento.Caption = "Nota Pagamento"
        Me.incNotePagamento.FieldName = "notapagamento"
        Me.incNotePagamento.Name = "incNotePagamento"
        Me.incNotePagamento.Visible = True
        Me.incNotePagamento.VisibleIndex = 1
        Me.incNotePagamento.Width = 350
        '
        'incImporto
        '
        Me.incImporto.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.incImporto.AppearanceCell.Options.UseBackColor = True
        Me.incImporto.Caption = "Importo"
        Me.incImporto.FieldName = "importo"
        Me.incImporto.Name = "incImporto"
        Me.incImporto.Visible = True
        Me.incImporto.VisibleIndex = 4
        Me.incImporto.Width = 120
        '
        'incMedico
        '
        Me.incMedico.Caption = "Medico"
        Me.incMedico.FieldName = "Medico"
        Me.incMedico.Name = "incMedico"
        Me.incMedico.Visible = True
        Me.incMedico.VisibleIndex = 5
        Me.incMedico.Width = 200
        '
        'TabPage6
        '
        Me.TabPage6.Caption = "Documentazione"
        Me.TabPage6.Controls.Add(Me.grpCartella)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(986, 608)
        '
        'grpCartella
        '
        Me.grpCartella.Controls.Add(Me.LabelControl60)
        Me.grpCartella.Controls.Add(Me.btnDeleteDocumento)
        Me.grpCartella.Controls.Add(Me.btnWizardDocumento)
        Me.grpCartella.Controls.Add(Me.btnFirmaDocumento)
        Me.grpCartella.Controls.Add(Me.btnAddDocumento)
        Me.grpCartella.Controls.Add(Me.ListView1)
        Me.grpCartella.Controls.Add(Me.txtPercorso)
        Me.grpCartella.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCartella.Location = New System.Drawing.Point(0, 0)
        Me.grpCartella.Name = "grpCartella"
        Me.grpCartella.Size = New System.Drawing.Size(986, 608)
        Me.grpCartella.TabIndex = 1
        Me.grpCartella.Text = "Elenco Documenti Paziente"
        '
        'LabelControl60
        '
        Me.LabelControl60.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl60.Name = "LabelControl60"
        Me.LabelControl60.Size = New System.Drawing.Size(132, 13)
        Me.LabelControl60.TabIndex = 65
        Me.LabelControl60.Text = "Percorso documenti cliente:"
        '
        'btnDeleteDocumento
        '
        Me.btnDeleteDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteDocumento.ImageOptions.Image = CType(resources.GetObject("btnDeleteDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDeleteDocumento.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnDeleteDocumento.Location = New System.Drawing.Point(900, 125)
        Me.btnDeleteDocumento.Name = "btnDeleteDocumento"
        Me.btnDeleteDocumento.Size = New System.Drawing.Size(79, 57)
        Me.btnDeleteDocumento.TabIndex = 64
        Me.btnDeleteDocumento.ToolTip = "Elimina documento selezionato"
        '
        'btnWizardDocumento
        '
        Me.btnWizardDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWizardDocumento.ImageOptions.Image = CType(resources.GetObject("btnWizardDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnWizardDocumento.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.BottomCenter
        Me.btnWizardDocumento.Location = New System.Drawing.Point(900, 350)
        Me.btnWizardDocumento.Name = "btnWizardDocumento"
        Me.btnWizardDocumento.Size = New System.Drawing.Size(79, 57)
        Me.btnWizardDocumento.TabIndex = 63
        Me.btnWizardDocumento.ToolTip = "Crea nuovo documento"
        '
        'btnFirmaDocumento
        '
        Me.btnFirmaDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFirmaDocumento.ImageOptions.Image = CType(resources.GetObject("btnFirmaDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFirmaDocumento.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnFirmaDocumento.Location = New System.Drawing.Point(902, 238)
        Me.btnFirmaDocumento.Name = "btnFirmaDocumento"
        Me.btnFirmaDocumento.Size = New System.Drawing.Size(79, 57)
        Me.btnFirmaDocumento.TabIndex = 53
        Me.btnFirmaDocumento.ToolTip = "Firma Documento"
        '
        'btnAddDocumento
        '
        Me.btnAddDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddDocumento.ImageOptions.Image = CType(resources.GetObject("btnAddDocumento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAddDocumento.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnAddDocumento.Location = New System.Drawing.Point(900, 62)
        Me.btnAddDocumento.Name = "btnAddDocumento"
        Me.btnAddDocumento.Size = New System.Drawing.Size(79, 57)
        Me.btnAddDocumento.TabIndex = 52
        Me.btnAddDocumento.ToolTip = "Carica nuovo documento"
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(5, 62)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(891, 534)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TabIndex = 51
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Icona_cartella.png")
        Me.ImageList1.Images.SetKeyName(1, "icona_pdf.png")
        Me.ImageList1.Images.SetKeyName(2, "icona_foto.png")
        Me.ImageList1.Images.SetKeyName(3, "icona_txt.png")
        Me.ImageList1.Images.SetKeyName(4, "icona_word.png")
        Me.ImageList1.Images.SetKeyName(5, "icona_xls.png")
        Me.ImageList1.Images.SetKeyName(6, "icona_zip.png")
        Me.ImageList1.Images.SetKeyName(7, "icona_file.png")
        '
        'txtPercorso
        '
        Me.txtPercorso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPercorso.Location = New System.Drawing.Point(143, 31)
        Me.txtPercorso.Name = "txtPercorso"
        Me.txtPercorso.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPercorso.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPercorso.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtPercorso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtPercorso.Properties.ReadOnly = True
        Me.txtPercorso.Size = New System.Drawing.Size(749, 22)
        Me.txtPercorso.TabIndex = 50
        '
        'FolderBrowser
        '
        Me.FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'LabelControl61
        '
        Me.LabelControl61.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl61.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl61.Appearance.Options.UseFont = True
        Me.LabelControl61.Appearance.Options.UseForeColor = True
        Me.LabelControl61.Location = New System.Drawing.Point(465, 33)
        Me.LabelControl61.Name = "LabelControl61"
        Me.LabelControl61.Size = New System.Drawing.Size(17, 16)
        Me.LabelControl61.TabIndex = 48
        Me.LabelControl61.Text = "(1)"
        '
        'LabelControl62
        '
        Me.LabelControl62.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl62.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl62.Appearance.Options.UseFont = True
        Me.LabelControl62.Appearance.Options.UseForeColor = True
        Me.LabelControl62.Location = New System.Drawing.Point(950, 33)
        Me.LabelControl62.Name = "LabelControl62"
        Me.LabelControl62.Size = New System.Drawing.Size(17, 16)
        Me.LabelControl62.TabIndex = 49
        Me.LabelControl62.Text = "(2)"
        '
        'LabelControl63
        '
        Me.LabelControl63.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl63.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl63.Appearance.Options.UseFont = True
        Me.LabelControl63.Appearance.Options.UseForeColor = True
        Me.LabelControl63.Location = New System.Drawing.Point(465, 226)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(17, 16)
        Me.LabelControl63.TabIndex = 50
        Me.LabelControl63.Text = "(3)"
        '
        'LabelControl64
        '
        Me.LabelControl64.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl64.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl64.Appearance.Options.UseFont = True
        Me.LabelControl64.Appearance.Options.UseForeColor = True
        Me.LabelControl64.Location = New System.Drawing.Point(950, 229)
        Me.LabelControl64.Name = "LabelControl64"
        Me.LabelControl64.Size = New System.Drawing.Size(17, 16)
        Me.LabelControl64.TabIndex = 51
        Me.LabelControl64.Text = "(4)"
        '
        'LabelControl65
        '
        Me.LabelControl65.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl65.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl65.Appearance.Options.UseFont = True
        Me.LabelControl65.Appearance.Options.UseForeColor = True
        Me.LabelControl65.Location = New System.Drawing.Point(465, 434)
        Me.LabelControl65.Name = "LabelControl65"
        Me.LabelControl65.Size = New System.Drawing.Size(17, 16)
        Me.LabelControl65.TabIndex = 52
        Me.LabelControl65.Text = "(5)"
        '
        'LabelControl66
        '
        Me.LabelControl66.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl66.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl66.Appearance.Options.UseFont = True
        Me.LabelControl66.Appearance.Options.UseForeColor = True
        Me.LabelControl66.Location = New System.Drawing.Point(950, 434)
        Me.LabelControl66.Name = "LabelControl66"
        Me.LabelControl66.Size = New System.Drawing.Size(17, 16)
        Me.LabelControl66.TabIndex = 53
        Me.LabelControl66.Text = "(6)"
        '
        'XfrmCartellaCli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(988, 724)
        Me.Controls.Add(Me.tabPanel)
        Me.Controls.Add(Me.tbar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = CType(resources.GetObject("XfrmCartellaCli.IconOptions.Image"), System.Drawing.Image)
        Me.MaximizeBox = False
        Me.Name = "XfrmCartellaCli"
        Me.Text = "Gestione Cartella Clinica"
        Me.tbar.ResumeLayout(False)
        Me.tbar.PerformLayout()
        CType(Me.tabPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPanel.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.grpDettaglioAppuntamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDettaglioAppuntamento.ResumeLayout(False)
        Me.grpDettaglioAppuntamento.PerformLayout()
        CType(Me.txtDiagnosi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFrequenzaCardiaca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPressioneArteriosa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAnamnesiFamiliare.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtASL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGruppoSangue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelefono.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataNascita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPeso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAltezza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVaccinazioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInterventi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAllergie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMalattie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPatologie.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProtesi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHandicap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisfunzioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRaccomandazioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFarmaci.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grpDiagnosi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDiagnosi.ResumeLayout(False)
        Me.grpDiagnosi.PerformLayout()
        CType(Me.txtTerapia5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerapia6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerapia4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerapia3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerapia2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerapia1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.grpStatoDentale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStatoDentale.ResumeLayout(False)
        Me.grpStatoDentale.PerformLayout()
        CType(Me.pic41.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic31.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic33.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic34.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic35.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic36.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic37.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic38.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic42.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic43.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic44.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic45.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic46.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic48.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic25.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic26.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic27.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic28.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente31.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente41.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente42.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente33.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente43.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente34.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente44.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente35.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente45.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente36.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente46.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente37.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente47.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente38.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente48.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente28.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente27.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente26.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente25.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDente11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic47.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGenerale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.grpPrestazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPrestazioni.ResumeLayout(False)
        Me.mnuGriglia.ResumeLayout(False)
        CType(Me.chkPrestazioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPrestazioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPrestazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.grpPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPagamenti.ResumeLayout(False)
        Me.mnuGrigliaIncassi.ResumeLayout(False)
        CType(Me.grdPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.grpCartella, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCartella.ResumeLayout(False)
        Me.grpCartella.PerformLayout()
        CType(Me.txtPercorso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
