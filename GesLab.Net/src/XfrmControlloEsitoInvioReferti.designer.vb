<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmControlloEsitoInvioReferti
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
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression2 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule3 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression3 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmControlloEsitoInvioReferti))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.esitoinvio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.datareferto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.responsabileinvio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.medicorefertante = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.nomepaziente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riferimentodocumento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.inviato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.esitocontrollo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.btnEsegui = New System.Windows.Forms.Button()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtResponsabileInvio = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtResponsabileInvio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'esitoinvio
        '
        Me.esitoinvio.Caption = "Esito Invio"
        Me.esitoinvio.FieldName = "EsitoInvio"
        Me.esitoinvio.Name = "esitoinvio"
        Me.esitoinvio.Visible = True
        Me.esitoinvio.VisibleIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.gridVista)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 42)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(955, 394)
        Me.GroupBox3.TabIndex = 98
        Me.GroupBox3.TabStop = False
        '
        'gridVista
        '
        Me.gridVista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVista.Location = New System.Drawing.Point(3, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(949, 374)
        Me.gridVista.TabIndex = 56
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Id, Me.datareferto, Me.responsabileinvio, Me.medicorefertante, Me.nomepaziente, Me.riferimentodocumento, Me.inviato, Me.esitoinvio, Me.esitocontrollo})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.esitoinvio
        GridFormatRule1.ColumnApplyTo = Me.esitoinvio
        GridFormatRule1.Name = "Format0"
        FormatConditionRuleExpression1.Expression = "[EsitoInvio] = 'OK'"
        FormatConditionRuleExpression1.PredefinedName = "Green Bold Text"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Column = Me.esitoinvio
        GridFormatRule2.ColumnApplyTo = Me.esitoinvio
        GridFormatRule2.Name = "Format1"
        FormatConditionRuleExpression2.Expression = "[EsitoInvio] = 'KO'"
        FormatConditionRuleExpression2.PredefinedName = "Red Bold Text"
        GridFormatRule2.Rule = FormatConditionRuleExpression2
        GridFormatRule3.ApplyToRow = True
        GridFormatRule3.Column = Me.esitoinvio
        GridFormatRule3.ColumnApplyTo = Me.esitoinvio
        GridFormatRule3.Name = "Format2"
        FormatConditionRuleExpression3.Expression = "[EsitoInvio] <> 'OK' And [EsitoInvio] <> 'KO'"
        FormatConditionRuleExpression3.PredefinedName = "Italic Text"
        GridFormatRule3.Rule = FormatConditionRuleExpression3
        Me.grdVista.FormatRules.Add(GridFormatRule1)
        Me.grdVista.FormatRules.Add(GridFormatRule2)
        Me.grdVista.FormatRules.Add(GridFormatRule3)
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowAutoFilterRow = True
        Me.grdVista.OptionsView.ShowFooter = True
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'Id
        '
        Me.Id.Caption = "IdReferto"
        Me.Id.FieldName = "idReferto"
        Me.Id.Name = "Id"
        '
        'datareferto
        '
        Me.datareferto.Caption = "Data Referto"
        Me.datareferto.FieldName = "DataReferto"
        Me.datareferto.Name = "datareferto"
        Me.datareferto.OptionsColumn.ReadOnly = True
        Me.datareferto.Visible = True
        Me.datareferto.VisibleIndex = 0
        Me.datareferto.Width = 100
        '
        'responsabileinvio
        '
        Me.responsabileinvio.Caption = "Responsabile Invio"
        Me.responsabileinvio.FieldName = "NomeResponsabileInvio"
        Me.responsabileinvio.Name = "responsabileinvio"
        Me.responsabileinvio.OptionsColumn.ReadOnly = True
        Me.responsabileinvio.Width = 150
        '
        'medicorefertante
        '
        Me.medicorefertante.Caption = "Medico Refertante"
        Me.medicorefertante.FieldName = "MedicoRefertante"
        Me.medicorefertante.Name = "medicorefertante"
        Me.medicorefertante.OptionsColumn.ReadOnly = True
        Me.medicorefertante.Visible = True
        Me.medicorefertante.VisibleIndex = 1
        Me.medicorefertante.Width = 250
        '
        'nomepaziente
        '
        Me.nomepaziente.Caption = "Nominativo Paziente"
        Me.nomepaziente.FieldName = "NomePaziente"
        Me.nomepaziente.Name = "nomepaziente"
        Me.nomepaziente.OptionsColumn.ReadOnly = True
        Me.nomepaziente.Visible = True
        Me.nomepaziente.VisibleIndex = 2
        Me.nomepaziente.Width = 330
        '
        'riferimentodocumento
        '
        Me.riferimentodocumento.Caption = "Rif.Documento"
        Me.riferimentodocumento.FieldName = "RiferimentoDocumento"
        Me.riferimentodocumento.Name = "riferimentodocumento"
        Me.riferimentodocumento.Width = 220
        '
        'inviato
        '
        Me.inviato.Caption = "Inviato"
        Me.inviato.FieldName = "Inviato"
        Me.inviato.Name = "inviato"
        '
        'esitocontrollo
        '
        Me.esitocontrollo.Caption = "Esito KO"
        Me.esitocontrollo.FieldName = "EsitoControllo"
        Me.esitocontrollo.Name = "esitocontrollo"
        Me.esitocontrollo.Visible = True
        Me.esitocontrollo.VisibleIndex = 4
        Me.esitocontrollo.Width = 150
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnEsci)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 442)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(952, 46)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEsci.Location = New System.Drawing.Point(854, 14)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(92, 25)
        Me.btnEsci.TabIndex = 102
        Me.btnEsci.Text = "Chiudi"
        Me.btnEsci.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnEsegui
        '
        Me.btnEsegui.Image = CType(resources.GetObject("btnEsegui.Image"), System.Drawing.Image)
        Me.btnEsegui.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEsegui.Location = New System.Drawing.Point(848, 10)
        Me.btnEsegui.Name = "btnEsegui"
        Me.btnEsegui.Size = New System.Drawing.Size(110, 25)
        Me.btnEsegui.TabIndex = 101
        Me.btnEsegui.Text = "Esegui Controllo"
        Me.btnEsegui.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsegui.UseVisualStyleBackColor = True
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(5, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(115, 14)
        Me.LabelControl3.TabIndex = 102
        Me.LabelControl3.Text = "Responsabile Invio"
        '
        'txtResponsabileInvio
        '
        Me.txtResponsabileInvio.Location = New System.Drawing.Point(126, 12)
        Me.txtResponsabileInvio.Name = "txtResponsabileInvio"
        Me.txtResponsabileInvio.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponsabileInvio.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtResponsabileInvio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtResponsabileInvio.Properties.ReadOnly = True
        Me.txtResponsabileInvio.Size = New System.Drawing.Size(716, 24)
        Me.txtResponsabileInvio.TabIndex = 101
        '
        'XfrmControlloEsitoInvioReferti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(970, 500)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.btnEsegui)
        Me.Controls.Add(Me.txtResponsabileInvio)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.IconOptions.Image = CType(resources.GetObject("XfrmControlloEsitoInvioReferti.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmControlloEsitoInvioReferti"
        Me.Text = "Controllo Esito Invio"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.txtResponsabileInvio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents datareferto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents responsabileinvio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents medicorefertante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nomepaziente As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riferimentodocumento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents inviato As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnEsegui As System.Windows.Forms.Button
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtResponsabileInvio As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents esitoinvio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents esitocontrollo As DevExpress.XtraGrid.Columns.GridColumn
End Class
