<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xfrmExportFattureToXML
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xfrmExportFattureToXML))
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridFatture = New DevExpress.XtraGrid.GridControl()
        Me.grdFatture = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdSpesa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TipoDocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dataFattura = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reparto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.numdocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.paziente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.totalefattura = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.pnlFiltro = New DevExpress.XtraEditors.PanelControl()
        Me.txtReparto = New DevExpress.XtraEditors.TextEdit()
        Me.txNumeroA = New DevExpress.XtraEditors.TextEdit()
        Me.txNumeroDa = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnFiltra = New DevExpress.XtraEditors.SimpleButton()
        Me.chkExport = New DevExpress.XtraEditors.CheckEdit()
        Me.dtEmissioneA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.dtEmissioneDA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridFatture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFatture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltro.SuspendLayout()
        CType(Me.txtReparto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txNumeroA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txNumeroDa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.gridFatture)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 89)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1004, 545)
        Me.GroupBox3.TabIndex = 97
        Me.GroupBox3.TabStop = False
        '
        'gridFatture
        '
        Me.gridFatture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridFatture.Location = New System.Drawing.Point(3, 17)
        Me.gridFatture.MainView = Me.grdFatture
        Me.gridFatture.Name = "gridFatture"
        Me.gridFatture.Size = New System.Drawing.Size(998, 525)
        Me.gridFatture.TabIndex = 56
        Me.gridFatture.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdFatture})
        '
        'grdFatture
        '
        Me.grdFatture.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdFatture.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdFatture.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdSpesa, Me.TipoDocumento, Me.dataFattura, Me.reparto, Me.numdocumento, Me.paziente, Me.totalefattura})
        Me.grdFatture.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.grdFatture.GridControl = Me.gridFatture
        Me.grdFatture.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdFatture.Name = "grdFatture"
        Me.grdFatture.OptionsSelection.MultiSelect = True
        Me.grdFatture.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.grdFatture.OptionsView.ColumnAutoWidth = False
        Me.grdFatture.OptionsView.EnableAppearanceEvenRow = True
        Me.grdFatture.OptionsView.EnableAppearanceOddRow = True
        Me.grdFatture.OptionsView.ShowAutoFilterRow = True
        Me.grdFatture.OptionsView.ShowFooter = True
        Me.grdFatture.OptionsView.ShowGroupPanel = False
        '
        'IdSpesa
        '
        Me.IdSpesa.Caption = "IdSpesa"
        Me.IdSpesa.FieldName = "IdSpesa"
        Me.IdSpesa.Name = "IdSpesa"
        Me.IdSpesa.Width = 40
        '
        'TipoDocumento
        '
        Me.TipoDocumento.Caption = "TD"
        Me.TipoDocumento.FieldName = "TipoDocumento"
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Visible = True
        Me.TipoDocumento.VisibleIndex = 1
        Me.TipoDocumento.Width = 100
        '
        'dataFattura
        '
        Me.dataFattura.Caption = "Data Fattura"
        Me.dataFattura.FieldName = "dataEmissione"
        Me.dataFattura.Name = "dataFattura"
        Me.dataFattura.OptionsColumn.ReadOnly = True
        Me.dataFattura.Visible = True
        Me.dataFattura.VisibleIndex = 2
        Me.dataFattura.Width = 100
        '
        'reparto
        '
        Me.reparto.Caption = "Rep."
        Me.reparto.FieldName = "repartoDoc"
        Me.reparto.Name = "reparto"
        Me.reparto.OptionsColumn.ReadOnly = True
        Me.reparto.Visible = True
        Me.reparto.VisibleIndex = 3
        Me.reparto.Width = 60
        '
        'numdocumento
        '
        Me.numdocumento.Caption = "Num.Doc."
        Me.numdocumento.FieldName = "numDocumento"
        Me.numdocumento.Name = "numdocumento"
        Me.numdocumento.Visible = True
        Me.numdocumento.VisibleIndex = 4
        '
        'paziente
        '
        Me.paziente.Caption = "Nominativo Paziente"
        Me.paziente.FieldName = "Nominativo"
        Me.paziente.Name = "paziente"
        Me.paziente.Visible = True
        Me.paziente.VisibleIndex = 5
        Me.paziente.Width = 420
        '
        'totalefattura
        '
        Me.totalefattura.Caption = "Totale "
        Me.totalefattura.FieldName = "TotaleDocumento"
        Me.totalefattura.Name = "totalefattura"
        Me.totalefattura.Visible = True
        Me.totalefattura.VisibleIndex = 6
        Me.totalefattura.Width = 100
        '
        'pnlFiltro
        '
        Me.pnlFiltro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFiltro.Controls.Add(Me.LabelControl4)
        Me.pnlFiltro.Controls.Add(Me.txtReparto)
        Me.pnlFiltro.Controls.Add(Me.txNumeroA)
        Me.pnlFiltro.Controls.Add(Me.txNumeroDa)
        Me.pnlFiltro.Controls.Add(Me.LabelControl3)
        Me.pnlFiltro.Controls.Add(Me.LabelControl2)
        Me.pnlFiltro.Controls.Add(Me.btnFiltra)
        Me.pnlFiltro.Controls.Add(Me.chkExport)
        Me.pnlFiltro.Controls.Add(Me.dtEmissioneA)
        Me.pnlFiltro.Controls.Add(Me.LabelControl1)
        Me.pnlFiltro.Controls.Add(Me.dtEmissioneDA)
        Me.pnlFiltro.Controls.Add(Me.LabelControl8)
        Me.pnlFiltro.Location = New System.Drawing.Point(12, 9)
        Me.pnlFiltro.Name = "pnlFiltro"
        Me.pnlFiltro.Size = New System.Drawing.Size(997, 74)
        Me.pnlFiltro.TabIndex = 98
        '
        'txtReparto
        '
        Me.txtReparto.Location = New System.Drawing.Point(125, 42)
        Me.txtReparto.Name = "txtReparto"
        Me.txtReparto.Size = New System.Drawing.Size(77, 20)
        Me.txtReparto.TabIndex = 89
        '
        'txNumeroA
        '
        Me.txNumeroA.Location = New System.Drawing.Point(410, 42)
        Me.txNumeroA.Name = "txNumeroA"
        Me.txNumeroA.Size = New System.Drawing.Size(101, 20)
        Me.txNumeroA.TabIndex = 88
        '
        'txNumeroDa
        '
        Me.txNumeroDa.Location = New System.Drawing.Point(290, 42)
        Me.txNumeroDa.Name = "txNumeroDa"
        Me.txNumeroDa.Size = New System.Drawing.Size(101, 20)
        Me.txNumeroDa.TabIndex = 87
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(208, 48)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl3.TabIndex = 86
        Me.LabelControl3.Text = "Numero da"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(5, 48)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl2.TabIndex = 85
        Me.LabelControl2.Text = "Reparto"
        '
        'btnFiltra
        '
        Me.btnFiltra.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnFiltra.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFiltra.ImageOptions.Image = CType(resources.GetObject("btnFiltra.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFiltra.Location = New System.Drawing.Point(647, 8)
        Me.btnFiltra.Name = "btnFiltra"
        Me.btnFiltra.Size = New System.Drawing.Size(91, 54)
        Me.btnFiltra.TabIndex = 83
        Me.btnFiltra.Text = "Filtra"
        '
        'chkExport
        '
        Me.chkExport.EditValue = True
        Me.chkExport.Location = New System.Drawing.Point(431, 14)
        Me.chkExport.Name = "chkExport"
        Me.chkExport.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExport.Properties.Appearance.Options.UseFont = True
        Me.chkExport.Properties.Caption = "Escludi già esportate"
        Me.chkExport.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkExport.Size = New System.Drawing.Size(169, 19)
        Me.chkExport.TabIndex = 82
        '
        'dtEmissioneA
        '
        Me.dtEmissioneA.EditValue = Nothing
        Me.dtEmissioneA.EnterMoveNextControl = True
        Me.dtEmissioneA.Location = New System.Drawing.Point(290, 9)
        Me.dtEmissioneA.Name = "dtEmissioneA"
        Me.dtEmissioneA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneA.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.dtEmissioneA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.dtEmissioneA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Calculator)})
        Me.dtEmissioneA.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.dtEmissioneA.Properties.MaskSettings.Set("mask", "d")
        Me.dtEmissioneA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtEmissioneA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneA.TabIndex = 78
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(267, 16)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl1.TabIndex = 77
        Me.LabelControl1.Text = "a"
        '
        'dtEmissioneDA
        '
        Me.dtEmissioneDA.EditValue = Nothing
        Me.dtEmissioneDA.EnterMoveNextControl = True
        Me.dtEmissioneDA.Location = New System.Drawing.Point(125, 9)
        Me.dtEmissioneDA.Name = "dtEmissioneDA"
        Me.dtEmissioneDA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneDA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneDA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneDA.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.dtEmissioneDA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.dtEmissioneDA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Calculator)})
        Me.dtEmissioneDA.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Fluent
        Me.dtEmissioneDA.Properties.MaskSettings.Set("mask", "d")
        Me.dtEmissioneDA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtEmissioneDA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneDA.TabIndex = 75
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(5, 16)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(114, 14)
        Me.LabelControl8.TabIndex = 76
        Me.LabelControl8.Text = "Periodo fatture da"
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.btnChiudi)
        Me.PanelControl1.Controls.Add(Me.btnExport)
        Me.PanelControl1.Location = New System.Drawing.Point(9, 641)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(996, 43)
        Me.PanelControl1.TabIndex = 99
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(900, 8)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(91, 30)
        Me.btnChiudi.TabIndex = 85
        Me.btnChiudi.Text = "Esci"
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnExport.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExport.ImageOptions.Image = CType(resources.GetObject("btnExport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(8, 8)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(91, 30)
        Me.btnExport.TabIndex = 84
        Me.btnExport.Text = "Esporta"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(397, 48)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl4.TabIndex = 90
        Me.LabelControl4.Text = "a"
        '
        'xfrmExportFattureToXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 698)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.pnlFiltro)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "xfrmExportFattureToXML"
        Me.Text = "Crea File Fatture XML B2B"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gridFatture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFatture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltro.ResumeLayout(False)
        Me.pnlFiltro.PerformLayout()
        CType(Me.txtReparto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txNumeroA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txNumeroDa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkExport As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnFiltra As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gridFatture As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdFatture As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdSpesa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TipoDocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents dataFattura As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reparto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents numdocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents paziente As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents totalefattura As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents pnlFiltro As DevExpress.XtraEditors.PanelControl
    Friend WithEvents dtEmissioneA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtEmissioneDA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnChiudi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txNumeroA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txNumeroDa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReparto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
End Class
