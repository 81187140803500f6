<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmUtilityDoc
    Inherits DevExpress.XtraEditors.XtraForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmUtilityDoc))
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
    Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
    Me.gridVista = New DevExpress.XtraGrid.GridControl()
    Me.mnuGriglia = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.mnuEliminaRigo = New System.Windows.Forms.ToolStripMenuItem()
    Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.TipDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.DataEmissione = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.RepartoDoc = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.numDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.Nominativo = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.CFPaziente = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.TotaleFattura = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.Trasferito = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.IdSpesa = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
    Me.btnFiltra = New System.Windows.Forms.Button()
    Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
    Me.rdTipoRicetta = New DevExpress.XtraEditors.RadioGroup()
    Me.dtEmissioneA = New DevExpress.XtraEditors.DateEdit()
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
    Me.dtEmissioneDA = New DevExpress.XtraEditors.DateEdit()
    Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
    Me.rdTipoDocumenti = New DevExpress.XtraEditors.RadioGroup()
    Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
    Me.btnEsci = New System.Windows.Forms.Button()
    CType(Me.GroupControl1 , System.ComponentModel.ISupportInitialize).BeginInit
    Me.GroupControl1.SuspendLayout
    CType(Me.gridVista , System.ComponentModel.ISupportInitialize).BeginInit
    Me.mnuGriglia.SuspendLayout
    CType(Me.grdVista , System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.PanelControl1 , System.ComponentModel.ISupportInitialize).BeginInit
    Me.PanelControl1.SuspendLayout
    CType(Me.rdTipoRicetta.Properties , System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.dtEmissioneA.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.dtEmissioneA.Properties,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.dtEmissioneDA.Properties,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.rdTipoDocumenti.Properties , System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.PanelControl2 , System.ComponentModel.ISupportInitialize).BeginInit
    Me.PanelControl2.SuspendLayout
    Me.SuspendLayout
    '
    'GroupControl1
    '
    Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right,System.Windows.Forms.AnchorStyles)
    Me.GroupControl1.Controls.Add(Me.gridVista)
    Me.GroupControl1.Location = New System.Drawing.Point(12, 140)
    Me.GroupControl1.Name = "GroupControl1"
    Me.GroupControl1.Size = New System.Drawing.Size(966, 452)
    Me.GroupControl1.TabIndex = 57
    Me.GroupControl1.Text = "Elenco Documenti Fiscali"
    '
    'gridVista
    '
    Me.gridVista.ContextMenuStrip = Me.mnuGriglia
    Me.gridVista.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gridVista.Location = New System.Drawing.Point(2, 20)
    Me.gridVista.MainView = Me.grdVista
    Me.gridVista.Name = "gridVista"
    Me.gridVista.Size = New System.Drawing.Size(962, 430)
    Me.gridVista.TabIndex = 57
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
    Me.mnuEliminaRigo.Image = CType(resources.GetObject("mnuEliminaRigo.Image"),System.Drawing.Image)
    Me.mnuEliminaRigo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.mnuEliminaRigo.Name = "mnuEliminaRigo"
    Me.mnuEliminaRigo.Size = New System.Drawing.Size(203, 22)
    Me.mnuEliminaRigo.Text = "Elimina Rigo Selezionato"
    Me.mnuEliminaRigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'grdVista
    '
    Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
    Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = true
    Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.TipDocumento, Me.DataEmissione, Me.RepartoDoc, Me.numDocumento, Me.Nominativo, Me.CFPaziente, Me.TotaleFattura, Me.Trasferito, Me.IdSpesa})
    Me.grdVista.GridControl = Me.gridVista
    Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
    Me.grdVista.Name = "grdVista"
    Me.grdVista.OptionsBehavior.Editable = false
    Me.grdVista.OptionsView.ShowAutoFilterRow = true
    '
    'TipDocumento
    '
    Me.TipDocumento.Caption = "TD"
    Me.TipDocumento.FieldName = "TipoDocumento"
    Me.TipDocumento.Name = "TipDocumento"
    Me.TipDocumento.Visible = true
    Me.TipDocumento.VisibleIndex = 0
    Me.TipDocumento.Width = 50
    '
    'DataEmissione
    '
    Me.DataEmissione.Caption = "Data Emissione"
    Me.DataEmissione.FieldName = "dataEmissione"
    Me.DataEmissione.Name = "DataEmissione"
    Me.DataEmissione.Visible = true
    Me.DataEmissione.VisibleIndex = 1
    Me.DataEmissione.Width = 120
    '
    'RepartoDoc
    '
    Me.RepartoDoc.Caption = "Rep."
    Me.RepartoDoc.FieldName = "repartoDoc"
    Me.RepartoDoc.Name = "RepartoDoc"
    Me.RepartoDoc.Visible = true
    Me.RepartoDoc.VisibleIndex = 2
    Me.RepartoDoc.Width = 80
    '
    'numDocumento
    '
    Me.numDocumento.Caption = "N° Doc."
    Me.numDocumento.FieldName = "numDocumento"
    Me.numDocumento.Name = "numDocumento"
    Me.numDocumento.Visible = true
    Me.numDocumento.VisibleIndex = 3
    Me.numDocumento.Width = 100
    '
    'Nominativo
    '
    Me.Nominativo.Caption = "Nominativo"
    Me.Nominativo.FieldName = "Nominativo"
    Me.Nominativo.Name = "Nominativo"
    Me.Nominativo.Visible = true
    Me.Nominativo.VisibleIndex = 4
    Me.Nominativo.Width = 308
    '
    'CFPaziente
    '
    Me.CFPaziente.Caption = "CF Paziente"
    Me.CFPaziente.FieldName = "cfPaziente"
    Me.CFPaziente.Name = "CFPaziente"
    Me.CFPaziente.Visible = true
    Me.CFPaziente.VisibleIndex = 5
    Me.CFPaziente.Width = 155
    '
    'TotaleFattura
    '
    Me.TotaleFattura.Caption = "Tot.Fattura"
    Me.TotaleFattura.FieldName = "TotFattura"
    Me.TotaleFattura.Name = "TotaleFattura"
    Me.TotaleFattura.Visible = true
    Me.TotaleFattura.VisibleIndex = 6
    '
    'Trasferito
    '
    Me.Trasferito.Caption = "Trasferito"
    Me.Trasferito.FieldName = "Trasferito"
    Me.Trasferito.Name = "Trasferito"
    Me.Trasferito.Visible = true
    Me.Trasferito.VisibleIndex = 7
    '
    'IdSpesa
    '
    Me.IdSpesa.Caption = "IdSpesa"
    Me.IdSpesa.FieldName = "idSpesa"
    Me.IdSpesa.Name = "IdSpesa"
    Me.IdSpesa.Width = 131
    '
    'PanelControl1
    '
    Me.PanelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PanelControl1.Controls.Add(Me.btnFiltra)
    Me.PanelControl1.Controls.Add(Me.LabelControl2)
    Me.PanelControl1.Controls.Add(Me.LabelControl3)
    Me.PanelControl1.Controls.Add(Me.rdTipoRicetta)
    Me.PanelControl1.Controls.Add(Me.dtEmissioneA)
    Me.PanelControl1.Controls.Add(Me.LabelControl1)
    Me.PanelControl1.Controls.Add(Me.dtEmissioneDA)
    Me.PanelControl1.Controls.Add(Me.LabelControl8)
    Me.PanelControl1.Controls.Add(Me.rdTipoDocumenti)
    Me.PanelControl1.Location = New System.Drawing.Point(12, 12)
    Me.PanelControl1.Name = "PanelControl1"
    Me.PanelControl1.Size = New System.Drawing.Size(966, 122)
    Me.PanelControl1.TabIndex = 58
    '
    'btnFiltra
    '
    Me.btnFiltra.Image = CType(resources.GetObject("btnFiltra.Image"),System.Drawing.Image)
    Me.btnFiltra.Location = New System.Drawing.Point(771, 36)
    Me.btnFiltra.Name = "btnFiltra"
    Me.btnFiltra.Size = New System.Drawing.Size(92, 56)
    Me.btnFiltra.TabIndex = 77
    Me.btnFiltra.UseVisualStyleBackColor = true
    '
    'LabelControl2
    '
    Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.LabelControl2.Appearance.Options.UseFont = true
    Me.LabelControl2.Location = New System.Drawing.Point(15, 88)
    Me.LabelControl2.Name = "LabelControl2"
    Me.LabelControl2.Size = New System.Drawing.Size(71, 14)
    Me.LabelControl2.TabIndex = 76
    Me.LabelControl2.Text = "Invio Spese"
    '
    'LabelControl3
    '
    Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.LabelControl3.Appearance.Options.UseFont = true
    Me.LabelControl3.Location = New System.Drawing.Point(15, 22)
    Me.LabelControl3.Name = "LabelControl3"
    Me.LabelControl3.Size = New System.Drawing.Size(96, 14)
    Me.LabelControl3.TabIndex = 75
    Me.LabelControl3.Text = "Tipo Documenti"
    '
    'rdTipoRicetta
    '
    Me.rdTipoRicetta.Location = New System.Drawing.Point(132, 82)
    Me.rdTipoRicetta.Name = "rdTipoRicetta"
    Me.rdTipoRicetta.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.rdTipoRicetta.Properties.Appearance.Options.UseBackColor = true
    Me.rdTipoRicetta.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
    Me.rdTipoRicetta.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Tutti"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Solo Documenti Trasferiti"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Solo Documenti da Trasferire")})
    Me.rdTipoRicetta.Size = New System.Drawing.Size(488, 30)
    Me.rdTipoRicetta.TabIndex = 74
    '
    'dtEmissioneA
    '
    Me.dtEmissioneA.EditValue = Nothing
    Me.dtEmissioneA.EnterMoveNextControl = true
    Me.dtEmissioneA.Location = New System.Drawing.Point(276, 50)
    Me.dtEmissioneA.Name = "dtEmissioneA"
    Me.dtEmissioneA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.dtEmissioneA.Properties.Appearance.Options.UseFont = true
    Me.dtEmissioneA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
    Me.dtEmissioneA.Properties.AppearanceFocused.Options.UseBackColor = true
    Me.dtEmissioneA.Properties.BeepOnError = false
    EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"),System.Drawing.Image)
    Me.dtEmissioneA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, true, true, false, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
    Me.dtEmissioneA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.dtEmissioneA.Properties.CalendarView = CType(5, DevExpress.XtraEditors.Repository.CalendarView)
    Me.dtEmissioneA.Properties.MaskSettings.Set("mask", "d")
    Me.dtEmissioneA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
    Me.dtEmissioneA.Size = New System.Drawing.Size(125, 26)
    Me.dtEmissioneA.TabIndex = 65
    '
    'LabelControl1
    '
    Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.LabelControl1.Appearance.Options.UseFont = true
    Me.LabelControl1.Location = New System.Drawing.Point(263, 57)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(7, 14)
    Me.LabelControl1.TabIndex = 64
    Me.LabelControl1.Text = "a"
    '
    'dtEmissioneDA
    '
    Me.dtEmissioneDA.EditValue = Nothing
    Me.dtEmissioneDA.EnterMoveNextControl = true
    Me.dtEmissioneDA.Location = New System.Drawing.Point(132, 50)
    Me.dtEmissioneDA.Name = "dtEmissioneDA"
    Me.dtEmissioneDA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.dtEmissioneDA.Properties.Appearance.Options.UseFont = true
    Me.dtEmissioneDA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
    Me.dtEmissioneDA.Properties.AppearanceFocused.Options.UseBackColor = true
    Me.dtEmissioneDA.Properties.BeepOnError = false
    EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"),System.Drawing.Image)
    Me.dtEmissioneDA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, true, true, false, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
    Me.dtEmissioneDA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.dtEmissioneDA.Properties.CalendarView = CType(5, DevExpress.XtraEditors.Repository.CalendarView)
    Me.dtEmissioneDA.Properties.MaskSettings.Set("mask", "d")
    Me.dtEmissioneDA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
    Me.dtEmissioneDA.Size = New System.Drawing.Size(125, 26)
    Me.dtEmissioneDA.TabIndex = 62
    '
    'LabelControl8
    '
    Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.LabelControl8.Appearance.Options.UseFont = true
    Me.LabelControl8.Location = New System.Drawing.Point(15, 57)
    Me.LabelControl8.Name = "LabelControl8"
    Me.LabelControl8.Size = New System.Drawing.Size(111, 14)
    Me.LabelControl8.TabIndex = 63
    Me.LabelControl8.Text = "Data Emissione da"
    '
    'rdTipoDocumenti
    '
    Me.rdTipoDocumenti.Location = New System.Drawing.Point(132, 14)
    Me.rdTipoDocumenti.Name = "rdTipoDocumenti"
    Me.rdTipoDocumenti.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.rdTipoDocumenti.Properties.Appearance.Options.UseBackColor = true
    Me.rdTipoDocumenti.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
    Me.rdTipoDocumenti.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Tutti i Documenti"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Solo Fatture"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Solo Nota Credito")})
    Me.rdTipoDocumenti.Size = New System.Drawing.Size(488, 30)
    Me.rdTipoDocumenti.TabIndex = 61
    '
    'PanelControl2
    '
    Me.PanelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
    Me.PanelControl2.Controls.Add(Me.btnEsci)
    Me.PanelControl2.Location = New System.Drawing.Point(12, 598)
    Me.PanelControl2.Name = "PanelControl2"
    Me.PanelControl2.Size = New System.Drawing.Size(966, 45)
    Me.PanelControl2.TabIndex = 59
    '
    'btnEsci
    '
    Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"),System.Drawing.Image)
    Me.btnEsci.Location = New System.Drawing.Point(874, 3)
    Me.btnEsci.Name = "btnEsci"
    Me.btnEsci.Size = New System.Drawing.Size(87, 40)
    Me.btnEsci.TabIndex = 78
    Me.btnEsci.UseVisualStyleBackColor = true
    '
    'XfrmUtilityDoc
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnEsci
    Me.ClientSize = New System.Drawing.Size(990, 651)
    Me.Controls.Add(Me.PanelControl2)
    Me.Controls.Add(Me.PanelControl1)
    Me.Controls.Add(Me.GroupControl1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.IconOptions.Icon = CType(resources.GetObject("XfrmUtilityDoc.IconOptions.Icon"),System.Drawing.Icon)
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "XfrmUtilityDoc"
    Me.Text = "Utility Documenti Fiscali"
    CType(Me.GroupControl1 , System.ComponentModel.ISupportInitialize).EndInit
    Me.GroupControl1.ResumeLayout(false)
    CType(Me.gridVista , System.ComponentModel.ISupportInitialize).EndInit
    Me.mnuGriglia.ResumeLayout(false)
    CType(Me.grdVista , System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.PanelControl1 , System.ComponentModel.ISupportInitialize).EndInit
    Me.PanelControl1.ResumeLayout(false)
    Me.PanelControl1.PerformLayout
    CType(Me.rdTipoRicetta.Properties , System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.dtEmissioneA.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.dtEmissioneA.Properties,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.dtEmissioneDA.Properties,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.rdTipoDocumenti.Properties , System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.PanelControl2 , System.ComponentModel.ISupportInitialize).EndInit
    Me.PanelControl2.ResumeLayout(false)
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents rdTipoDocumenti As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents dtEmissioneA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtEmissioneDA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rdTipoRicetta As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents btnFiltra As Button
    Friend WithEvents btnEsci As Button
    Friend WithEvents TipDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DataEmissione As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepartoDoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents numDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Nominativo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CFPaziente As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdSpesa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotaleFattura As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Trasferito As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents mnuGriglia As ContextMenuStrip
    Friend WithEvents mnuEliminaRigo As ToolStripMenuItem
End Class
