<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmManutenzioneReferti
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
        Dim GridFormatRule4 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression4 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmManutenzioneReferti))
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
        Me.esitoinvio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cancellato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.datareferto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.responsabileinvio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.medicorefertante = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.nomepaziente = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.inviato = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdData = New DevExpress.XtraEditors.RadioGroup()
        Me.btnFiltra = New System.Windows.Forms.Button()
        Me.rdEsito = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPaziente = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.dtEmissioneA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.dtEmissioneDA = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMedicoRefertante = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtResponsabileInvio = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.btnNuovaRicerca = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.rdData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdEsito.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMedicoRefertante.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResponsabileInvio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'esitoinvio
        '
        Me.esitoinvio.Caption = "Esito Invio"
        Me.esitoinvio.FieldName = "EsitoInvio"
        Me.esitoinvio.Name = "esitoinvio"
        Me.esitoinvio.Visible = True
        Me.esitoinvio.VisibleIndex = 4
        Me.esitoinvio.Width = 90
        '
        'cancellato
        '
        Me.cancellato.Caption = "Cancellato"
        Me.cancellato.FieldName = "Cancellato"
        Me.cancellato.Name = "cancellato"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.gridVista)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 188)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(948, 380)
        Me.GroupBox3.TabIndex = 97
        Me.GroupBox3.TabStop = False
        '
        'gridVista
        '
        Me.gridVista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVista.Location = New System.Drawing.Point(3, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(942, 360)
        Me.gridVista.TabIndex = 56
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Id, Me.datareferto, Me.responsabileinvio, Me.medicorefertante, Me.nomepaziente, Me.inviato, Me.esitoinvio, Me.cancellato})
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
        GridFormatRule4.ApplyToRow = True
        GridFormatRule4.Column = Me.cancellato
        GridFormatRule4.ColumnApplyTo = Me.cancellato
        GridFormatRule4.Name = "Format3"
        FormatConditionRuleExpression4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Strikeout)
        FormatConditionRuleExpression4.Appearance.Options.UseFont = True
        FormatConditionRuleExpression4.Expression = "[Cancellato] = 1"
        GridFormatRule4.Rule = FormatConditionRuleExpression4
        Me.grdVista.FormatRules.Add(GridFormatRule1)
        Me.grdVista.FormatRules.Add(GridFormatRule2)
        Me.grdVista.FormatRules.Add(GridFormatRule3)
        Me.grdVista.FormatRules.Add(GridFormatRule4)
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
        Me.datareferto.VisibleIndex = 0
        Me.datareferto.Width = 100
        '
        'responsabileinvio
        '
        Me.responsabileinvio.Caption = "Responsabile Invio"
        Me.responsabileinvio.FieldName = "NomeResponsabileInvio"
        Me.responsabileinvio.Name = "responsabileinvio"
        Me.responsabileinvio.OptionsColumn.ReadOnly = True
        Me.responsabileinvio.Visible = True
        Me.responsabileinvio.VisibleIndex = 1
        Me.responsabileinvio.Width = 200
        '
        'medicorefertante
        '
        Me.medicorefertante.Caption = "Medico Refertante"
        Me.medicorefertante.FieldName = "MedicoRefertante"
        Me.medicorefertante.Name = "medicorefertante"
        Me.medicorefertante.OptionsColumn.ReadOnly = True
        Me.medicorefertante.Visible = True
        Me.medicorefertante.VisibleIndex = 2
        Me.medicorefertante.Width = 230
        '
        'nomepaziente
        '
        Me.nomepaziente.Caption = "Nominativo Paziente"
        Me.nomepaziente.FieldName = "NomePaziente"
        Me.nomepaziente.Name = "nomepaziente"
        Me.nomepaziente.OptionsColumn.ReadOnly = True
        Me.nomepaziente.Visible = True
        Me.nomepaziente.VisibleIndex = 3
        Me.nomepaziente.Width = 280
        '
        'inviato
        '
        Me.inviato.Caption = "Inviato"
        Me.inviato.FieldName = "Inviato"
        Me.inviato.Name = "inviato"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.rdData)
        Me.GroupBox1.Controls.Add(Me.btnFiltra)
        Me.GroupBox1.Controls.Add(Me.rdEsito)
        Me.GroupBox1.Controls.Add(Me.LabelControl7)
        Me.GroupBox1.Controls.Add(Me.txtPaziente)
        Me.GroupBox1.Controls.Add(Me.LabelControl4)
        Me.GroupBox1.Controls.Add(Me.dtEmissioneA)
        Me.GroupBox1.Controls.Add(Me.LabelControl2)
        Me.GroupBox1.Controls.Add(Me.dtEmissioneDA)
        Me.GroupBox1.Controls.Add(Me.LabelControl8)
        Me.GroupBox1.Controls.Add(Me.txtMedicoRefertante)
        Me.GroupBox1.Controls.Add(Me.LabelControl1)
        Me.GroupBox1.Controls.Add(Me.LabelControl3)
        Me.GroupBox1.Controls.Add(Me.txtResponsabileInvio)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(948, 170)
        Me.GroupBox1.TabIndex = 98
        Me.GroupBox1.TabStop = False
        '
        'rdData
        '
        Me.rdData.EditValue = CType(0S, Short)
        Me.rdData.Location = New System.Drawing.Point(410, 14)
        Me.rdData.Name = "rdData"
        Me.rdData.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdData.Properties.Appearance.Options.UseBackColor = True
        Me.rdData.Properties.BorderStyle = CType(1, DevExpress.XtraEditors.Controls.BorderStyles)
        Me.rdData.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Data Referto"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Data Invio"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Data Controllo Esito")})
        Me.rdData.Size = New System.Drawing.Size(358, 24)
        Me.rdData.TabIndex = 107
        '
        'btnFiltra
        '
        Me.btnFiltra.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltra.Image = CType(resources.GetObject("btnFiltra.Image"), System.Drawing.Image)
        Me.btnFiltra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFiltra.Location = New System.Drawing.Point(816, 15)
        Me.btnFiltra.Name = "btnFiltra"
        Me.btnFiltra.Size = New System.Drawing.Size(101, 148)
        Me.btnFiltra.TabIndex = 106
        Me.btnFiltra.Text = "Filtra"
        Me.btnFiltra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFiltra.UseVisualStyleBackColor = True
        '
        'rdEsito
        '
        Me.rdEsito.EditValue = CType(0S, Short)
        Me.rdEsito.Location = New System.Drawing.Point(135, 140)
        Me.rdEsito.Name = "rdEsito"
        Me.rdEsito.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdEsito.Properties.Appearance.Options.UseBackColor = True
        Me.rdEsito.Properties.BorderStyle = CType(1, DevExpress.XtraEditors.Controls.BorderStyles)
        Me.rdEsito.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Tutti"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Solo Accettati"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2S, Short), "Solo Scartati")})
        Me.rdEsito.Size = New System.Drawing.Size(633, 24)
        Me.rdEsito.TabIndex = 105
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(3, 144)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl7.TabIndex = 104
        Me.LabelControl7.Text = "Esito Invio"
        '
        'txtPaziente
        '
        Me.txtPaziente.Location = New System.Drawing.Point(135, 110)
        Me.txtPaziente.Name = "txtPaziente"
        Me.txtPaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaziente.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtPaziente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtPaziente.Properties.ReadOnly = True
        Me.txtPaziente.Size = New System.Drawing.Size(633, 24)
        Me.txtPaziente.TabIndex = 99
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(3, 113)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl4.TabIndex = 98
        Me.LabelControl4.Text = "Paziente"
        '
        'dtEmissioneA
        '
        Me.dtEmissioneA.EditValue = Nothing
        Me.dtEmissioneA.EnterMoveNextControl = True
        Me.dtEmissioneA.Location = New System.Drawing.Point(279, 12)
        Me.dtEmissioneA.Name = "dtEmissioneA"
        Me.dtEmissioneA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneA.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.dtEmissioneA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.dtEmissioneA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.dtEmissioneA.Properties.CalendarView = CType(5, DevExpress.XtraEditors.Repository.CalendarView)
        Me.dtEmissioneA.Properties.MaskSettings.Set("mask", "d")
        Me.dtEmissioneA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtEmissioneA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneA.TabIndex = 97
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(266, 24)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(7, 14)
        Me.LabelControl2.TabIndex = 96
        Me.LabelControl2.Text = "a"
        '
        'dtEmissioneDA
        '
        Me.dtEmissioneDA.EditValue = Nothing
        Me.dtEmissioneDA.EnterMoveNextControl = True
        Me.dtEmissioneDA.Location = New System.Drawing.Point(135, 12)
        Me.dtEmissioneDA.Name = "dtEmissioneDA"
        Me.dtEmissioneDA.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEmissioneDA.Properties.Appearance.Options.UseFont = True
        Me.dtEmissioneDA.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.dtEmissioneDA.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.dtEmissioneDA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.dtEmissioneDA.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.dtEmissioneDA.Properties.CalendarView = CType(5, DevExpress.XtraEditors.Repository.CalendarView)
        Me.dtEmissioneDA.Properties.MaskSettings.Set("mask", "d")
        Me.dtEmissioneDA.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.dtEmissioneDA.Size = New System.Drawing.Size(125, 26)
        Me.dtEmissioneDA.TabIndex = 94
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(3, 21)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl8.TabIndex = 95
        Me.LabelControl8.Text = "Data da"
        '
        'txtMedicoRefertante
        '
        Me.txtMedicoRefertante.Location = New System.Drawing.Point(135, 78)
        Me.txtMedicoRefertante.Name = "txtMedicoRefertante"
        Me.txtMedicoRefertante.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedicoRefertante.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        EditorButtonImageOptions6.Image = CType(resources.GetObject("EditorButtonImageOptions6.Image"), System.Drawing.Image)
        Me.txtMedicoRefertante.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtMedicoRefertante.Properties.ReadOnly = True
        Me.txtMedicoRefertante.Size = New System.Drawing.Size(633, 24)
        Me.txtMedicoRefertante.TabIndex = 93
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(3, 81)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(114, 14)
        Me.LabelControl1.TabIndex = 92
        Me.LabelControl1.Text = "Medico Refertante"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(3, 51)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(115, 14)
        Me.LabelControl3.TabIndex = 91
        Me.LabelControl3.Text = "Responsabile Invio"
        '
        'txtResponsabileInvio
        '
        Me.txtResponsabileInvio.Location = New System.Drawing.Point(135, 45)
        Me.txtResponsabileInvio.Name = "txtResponsabileInvio"
        Me.txtResponsabileInvio.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponsabileInvio.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions7.Image = CType(resources.GetObject("EditorButtonImageOptions7.Image"), System.Drawing.Image)
        EditorButtonImageOptions8.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), System.Drawing.Image)
        Me.txtResponsabileInvio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtResponsabileInvio.Properties.ReadOnly = True
        Me.txtResponsabileInvio.Size = New System.Drawing.Size(633, 24)
        Me.txtResponsabileInvio.TabIndex = 90
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnEsci)
        Me.GroupBox2.Controls.Add(Me.btnNuovaRicerca)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 574)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(948, 46)
        Me.GroupBox2.TabIndex = 99
        Me.GroupBox2.TabStop = False
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEsci.Location = New System.Drawing.Point(850, 14)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(92, 25)
        Me.btnEsci.TabIndex = 102
        Me.btnEsci.Text = "Chiudi"
        Me.btnEsci.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnNuovaRicerca
        '
        Me.btnNuovaRicerca.Image = CType(resources.GetObject("btnNuovaRicerca.Image"), System.Drawing.Image)
        Me.btnNuovaRicerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNuovaRicerca.Location = New System.Drawing.Point(6, 15)
        Me.btnNuovaRicerca.Name = "btnNuovaRicerca"
        Me.btnNuovaRicerca.Size = New System.Drawing.Size(110, 25)
        Me.btnNuovaRicerca.TabIndex = 101
        Me.btnNuovaRicerca.Text = "Nuova Ricerca"
        Me.btnNuovaRicerca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNuovaRicerca.UseVisualStyleBackColor = True
        '
        'XfrmManutenzioneReferti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 632)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.IconOptions.Image = CType(resources.GetObject("XfrmManutenzioneReferti.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmManutenzioneReferti"
        Me.Text = "Manutenzione Referti Inviati"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.rdData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdEsito.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEmissioneDA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMedicoRefertante.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtResponsabileInvio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents datareferto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents medicorefertante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nomepaziente As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMedicoRefertante As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtResponsabileInvio As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtPaziente As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtEmissioneA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtEmissioneDA As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnNuovaRicerca As System.Windows.Forms.Button
    Friend WithEvents responsabileinvio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents inviato As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rdEsito As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnFiltra As System.Windows.Forms.Button
    Friend WithEvents rdData As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents esitoinvio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cancellato As DevExpress.XtraGrid.Columns.GridColumn
End Class
