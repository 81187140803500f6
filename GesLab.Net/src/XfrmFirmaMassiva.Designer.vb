<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmFirmaMassiva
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmFirmaMassiva))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.datareferto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.paziente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codicefiscale = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.diagnosi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMedicoRefertante = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnFirma = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFiltra = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStruttura = New DevExpress.XtraEditors.LabelControl()
        Me.rdFiltro = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMedicoRefertante.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdFiltro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridVista
        '
        Me.gridVista.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridVista.Location = New System.Drawing.Point(12, 111)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(871, 494)
        Me.gridVista.TabIndex = 90
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Id, Me.datareferto, Me.paziente, Me.codicefiscale, Me.diagnosi})
        Me.grdVista.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsSelection.MultiSelect = True
        Me.grdVista.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.EnableAppearanceEvenRow = True
        Me.grdVista.OptionsView.EnableAppearanceOddRow = True
        Me.grdVista.OptionsView.ShowAutoFilterRow = True
        Me.grdVista.OptionsView.ShowFooter = True
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'Id
        '
        Me.Id.Caption = "IdReferto"
        Me.Id.FieldName = "IdReferto"
        Me.Id.Name = "Id"
        '
        'datareferto
        '
        Me.datareferto.Caption = "Data Referto"
        Me.datareferto.FieldName = "DataReferto"
        Me.datareferto.Name = "datareferto"
        Me.datareferto.OptionsColumn.ReadOnly = True
        Me.datareferto.Visible = True
        Me.datareferto.VisibleIndex = 1
        Me.datareferto.Width = 100
        '
        'paziente
        '
        Me.paziente.Caption = "Nominativo Paziente"
        Me.paziente.FieldName = "Nominativo"
        Me.paziente.Name = "paziente"
        Me.paziente.Visible = True
        Me.paziente.VisibleIndex = 2
        Me.paziente.Width = 270
        '
        'codicefiscale
        '
        Me.codicefiscale.Caption = "Codice Fiscale"
        Me.codicefiscale.FieldName = "CFPaziente"
        Me.codicefiscale.Name = "codicefiscale"
        Me.codicefiscale.Visible = True
        Me.codicefiscale.VisibleIndex = 3
        Me.codicefiscale.Width = 120
        '
        'diagnosi
        '
        Me.diagnosi.Caption = "diagnosi"
        Me.diagnosi.FieldName = "Diagnosi"
        Me.diagnosi.Name = "diagnosi"
        Me.diagnosi.Visible = True
        Me.diagnosi.VisibleIndex = 4
        Me.diagnosi.Width = 250
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(9, 54)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(116, 14)
        Me.LabelControl3.TabIndex = 92
        Me.LabelControl3.Text = "Responsabile Firma"
        '
        'txtMedicoRefertante
        '
        Me.txtMedicoRefertante.Location = New System.Drawing.Point(130, 51)
        Me.txtMedicoRefertante.Name = "txtMedicoRefertante"
        Me.txtMedicoRefertante.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedicoRefertante.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtMedicoRefertante.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtMedicoRefertante.Properties.ReadOnly = True
        Me.txtMedicoRefertante.Size = New System.Drawing.Size(751, 24)
        Me.txtMedicoRefertante.TabIndex = 91
        '
        'btnFirma
        '
        Me.btnFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFirma.ImageOptions.Image = CType(resources.GetObject("btnFirma.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFirma.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnFirma.Location = New System.Drawing.Point(887, 474)
        Me.btnFirma.Name = "btnFirma"
        Me.btnFirma.Size = New System.Drawing.Size(91, 56)
        Me.btnFirma.TabIndex = 100
        Me.btnFirma.Text = "Firma"
        '
        'btnFiltra
        '
        Me.btnFiltra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltra.ImageOptions.Image = CType(resources.GetObject("btnFiltra.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFiltra.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnFiltra.Location = New System.Drawing.Point(887, 16)
        Me.btnFiltra.Name = "btnFiltra"
        Me.btnFiltra.Size = New System.Drawing.Size(91, 59)
        Me.btnFiltra.TabIndex = 99
        Me.btnFiltra.Text = "Filtra"
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnEsci.Location = New System.Drawing.Point(887, 547)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(91, 56)
        Me.btnEsci.TabIndex = 98
        Me.btnEsci.Text = "Esci"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(10, 21)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl1.TabIndex = 101
        Me.LabelControl1.Text = "Struttura"
        '
        'lblStruttura
        '
        Me.lblStruttura.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStruttura.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStruttura.Appearance.Options.UseBackColor = True
        Me.lblStruttura.Appearance.Options.UseFont = True
        Me.lblStruttura.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStruttura.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lblStruttura.Location = New System.Drawing.Point(130, 16)
        Me.lblStruttura.Name = "lblStruttura"
        Me.lblStruttura.Size = New System.Drawing.Size(751, 24)
        Me.lblStruttura.TabIndex = 102
        '
        'rdFiltro
        '
        Me.rdFiltro.EditValue = CType(0S, Short)
        Me.rdFiltro.Location = New System.Drawing.Point(130, 81)
        Me.rdFiltro.Name = "rdFiltro"
        Me.rdFiltro.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdFiltro.Properties.Appearance.Options.UseBackColor = True
        Me.rdFiltro.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.rdFiltro.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Non inviati"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Scartati per firma non presente")})
        Me.rdFiltro.Size = New System.Drawing.Size(751, 24)
        Me.rdFiltro.TabIndex = 106
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(8, 85)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(31, 14)
        Me.LabelControl2.TabIndex = 107
        Me.LabelControl2.Text = "Filtro"
        '
        'XfrmFirmaMassiva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 617)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.rdFiltro)
        Me.Controls.Add(Me.lblStruttura)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.btnFirma)
        Me.Controls.Add(Me.btnFiltra)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.gridVista)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.txtMedicoRefertante)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Image = CType(resources.GetObject("XfrmFirmaMassiva.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmFirmaMassiva"
        Me.Text = "Firma Massiva"
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMedicoRefertante.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdFiltro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents datareferto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents paziente As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtMedicoRefertante As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnFirma As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFiltra As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents codicefiscale As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents diagnosi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStruttura As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rdFiltro As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
End Class
