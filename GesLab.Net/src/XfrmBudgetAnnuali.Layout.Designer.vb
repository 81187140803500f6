Partial Class XfrmBudgetAnnuali
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmBudgetAnnuali))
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
        Me.txtNumEsami = New DevExpress.XtraEditors.CalcEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBudgetLordo = New DevExpress.XtraEditors.CalcEdit()
        Me.txtBudgetNetto = New DevExpress.XtraEditors.CalcEdit()
        Me.txtBudgetFRegione = New DevExpress.XtraEditors.CalcEdit()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lblLordo12 = New System.Windows.Forms.Label()
        Me.lblLordo11 = New System.Windows.Forms.Label()
        Me.lblLordo10 = New System.Windows.Forms.Label()
        Me.lblLordo9 = New System.Windows.Forms.Label()
        Me.lblLordo8 = New System.Windows.Forms.Label()
        Me.lblLordo7 = New System.Windows.Forms.Label()
        Me.lblLordo6 = New System.Windows.Forms.Label()
        Me.lblLordo5 = New System.Windows.Forms.Label()
        Me.lblLordo4 = New System.Windows.Forms.Label()
        Me.lblLordo3 = New System.Windows.Forms.Label()
        Me.lblLordo2 = New System.Windows.Forms.Label()
        Me.lblLordo1 = New System.Windows.Forms.Label()
        Me.lblNetto12 = New System.Windows.Forms.Label()
        Me.lblNetto11 = New System.Windows.Forms.Label()
        Me.lblNetto10 = New System.Windows.Forms.Label()
        Me.lblNetto9 = New System.Windows.Forms.Label()
        Me.lblNetto8 = New System.Windows.Forms.Label()
        Me.lblNetto7 = New System.Windows.Forms.Label()
        Me.lblNetto6 = New System.Windows.Forms.Label()
        Me.lblNetto5 = New System.Windows.Forms.Label()
        Me.lblNetto4 = New System.Windows.Forms.Label()
        Me.lblNetto3 = New System.Windows.Forms.Label()
        Me.lblNetto2 = New System.Windows.Forms.Label()
        Me.lblNetto1 = New System.Windows.Forms.Label()
        Me.lblFRegione12 = New System.Windows.Forms.Label()
        Me.lblFRegione11 = New System.Windows.Forms.Label()
        Me.lblFRegione10 = New System.Windows.Forms.Label()
        Me.lblFRegione9 = New System.Windows.Forms.Label()
        Me.lblFRegione8 = New System.Windows.Forms.Label()
        Me.lblFRegione7 = New System.Windows.Forms.Label()
        Me.lblFRegione6 = New System.Windows.Forms.Label()
        Me.lblFRegione5 = New System.Windows.Forms.Label()
        Me.lblFRegione4 = New System.Windows.Forms.Label()
        Me.lblFRegione3 = New System.Windows.Forms.Label()
        Me.lblFRegione2 = New System.Windows.Forms.Label()
        Me.lblFRegione1 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.Label107 = New System.Windows.Forms.Label()
        Me.numAnnoGestione = New System.Windows.Forms.NumericUpDown()
        Me.lblId = New DevExpress.XtraEditors.LabelControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblProgTotFRegione = New System.Windows.Forms.Label()
        Me.lblProgTotNetto = New System.Windows.Forms.Label()
        Me.lblProgTotEsami = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.lblProgFRegione12 = New System.Windows.Forms.Label()
        Me.lblProgFRegione11 = New System.Windows.Forms.Label()
        Me.lblProgFRegione10 = New System.Windows.Forms.Label()
        Me.lblProgFRegione9 = New System.Windows.Forms.Label()
        Me.lblProgFRegione8 = New System.Windows.Forms.Label()
        Me.lblProgFRegione7 = New System.Windows.Forms.Label()
        Me.lblProgFRegione6 = New System.Windows.Forms.Label()
        Me.lblProgFRegione5 = New System.Windows.Forms.Label()
        Me.lblProgFRegione4 = New System.Windows.Forms.Label()
        Me.lblProgFRegione3 = New System.Windows.Forms.Label()
        Me.lblProgFRegione2 = New System.Windows.Forms.Label()
        Me.lblProgFRegione1 = New System.Windows.Forms.Label()
        Me.lblProgNetto12 = New System.Windows.Forms.Label()
        Me.lblProgNetto11 = New System.Windows.Forms.Label()
        Me.lblProgNetto10 = New System.Windows.Forms.Label()
        Me.lblProgNetto9 = New System.Windows.Forms.Label()
        Me.lblProgNetto8 = New System.Windows.Forms.Label()
        Me.lblProgNetto7 = New System.Windows.Forms.Label()
        Me.lblProgNetto6 = New System.Windows.Forms.Label()
        Me.lblProgNetto5 = New System.Windows.Forms.Label()
        Me.lblProgNetto4 = New System.Windows.Forms.Label()
        Me.lblProgNetto3 = New System.Windows.Forms.Label()
        Me.lblProgNetto2 = New System.Windows.Forms.Label()
        Me.lblProgNetto1 = New System.Windows.Forms.Label()
        Me.lblProgEsami12 = New System.Windows.Forms.Label()
        Me.lblProgEsami11 = New System.Windows.Forms.Label()
        Me.lblProgEsami10 = New System.Windows.Forms.Label()
        Me.lblProgEsami9 = New System.Windows.Forms.Label()
        Me.lblProgEsami8 = New System.Windows.Forms.Label()
        Me.lblProgEsami7 = New System.Windows.Forms.Label()
        Me.lblProgEsami6 = New System.Windows.Forms.Label()
        Me.lblProgEsami5 = New System.Windows.Forms.Label()
        Me.lblProgEsami4 = New System.Windows.Forms.Label()
        Me.lblProgEsami3 = New System.Windows.Forms.Label()
        Me.lblProgEsami2 = New System.Windows.Forms.Label()
        Me.lblProgEsami1 = New System.Windows.Forms.Label()
        Me.lblProgTotFRegionePrev = New System.Windows.Forms.Label()
        Me.lblProgTotNettoPrev = New System.Windows.Forms.Label()
        Me.lblProgTotEsamiPrev = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev12 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev11 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev10 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev9 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev8 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev7 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev6 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev5 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev4 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev3 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev2 = New System.Windows.Forms.Label()
        Me.lblProgFRegionePrev1 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev12 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev11 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev10 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev9 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev8 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev7 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev6 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev5 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev4 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev3 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev2 = New System.Windows.Forms.Label()
        Me.lblProgNettoPrev1 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev12 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev11 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev10 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev9 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev8 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev7 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev6 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev5 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev4 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev3 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev2 = New System.Windows.Forms.Label()
        Me.lblProgEsamiPrev1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCostoMedioEsame = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCostoMedio1 = New System.Windows.Forms.Label()
        Me.lblCostoMedio2 = New System.Windows.Forms.Label()
        Me.lblCostoMedio3 = New System.Windows.Forms.Label()
        Me.lblCostoMedio6 = New System.Windows.Forms.Label()
        Me.lblCostoMedio5 = New System.Windows.Forms.Label()
        Me.lblCostoMedio4 = New System.Windows.Forms.Label()
        Me.lblCostoMedio9 = New System.Windows.Forms.Label()
        Me.lblCostoMedio8 = New System.Windows.Forms.Label()
        Me.lblCostoMedio7 = New System.Windows.Forms.Label()
        Me.lblCostoMedio12 = New System.Windows.Forms.Label()
        Me.lblCostoMedio11 = New System.Windows.Forms.Label()
        Me.lblCostoMedio10 = New System.Windows.Forms.Label()
        Me.lblStruttura = New System.Windows.Forms.Label()
        CType(Me.txtNumEsami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBudgetLordo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBudgetNetto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBudgetFRegione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbar.SuspendLayout()
        CType(Me.numAnnoGestione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNumEsami
        '
        Me.txtNumEsami.Location = New System.Drawing.Point(80, 190)
        Me.txtNumEsami.Name = "txtNumEsami"
        Me.txtNumEsami.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumEsami.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtNumEsami.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtNumEsami.Properties.DisplayFormat.FormatString = "{0:n0}"
        Me.txtNumEsami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtNumEsami.Properties.EditFormat.FormatString = "{0:n0}"
        Me.txtNumEsami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtNumEsami.Properties.MaskSettings.Set("mask", "n0")
        Me.txtNumEsami.Properties.ReadOnly = True
        Me.txtNumEsami.Size = New System.Drawing.Size(100, 22)
        Me.txtNumEsami.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(366, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 35
        '
        'txtBudgetLordo
        '
        Me.txtBudgetLordo.Location = New System.Drawing.Point(186, 190)
        Me.txtBudgetLordo.Name = "txtBudgetLordo"
        Me.txtBudgetLordo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBudgetLordo.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtBudgetLordo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtBudgetLordo.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtBudgetLordo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtBudgetLordo.Properties.EditFormat.FormatString = "{0:n2}"
        Me.txtBudgetLordo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtBudgetLordo.Properties.MaskSettings.Set("mask", "n2")
        Me.txtBudgetLordo.Properties.ReadOnly = True
        Me.txtBudgetLordo.Size = New System.Drawing.Size(96, 22)
        Me.txtBudgetLordo.TabIndex = 37
        '
        'txtBudgetNetto
        '
        Me.txtBudgetNetto.Location = New System.Drawing.Point(288, 190)
        Me.txtBudgetNetto.Name = "txtBudgetNetto"
        Me.txtBudgetNetto.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBudgetNetto.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.txtBudgetNetto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtBudgetNetto.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtBudgetNetto.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtBudgetNetto.Properties.EditFormat.FormatString = "{0:n2}"
        Me.txtBudgetNetto.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtBudgetNetto.Properties.MaskSettings.Set("mask", "n2")
        Me.txtBudgetNetto.Properties.ReadOnly = True
        Me.txtBudgetNetto.Size = New System.Drawing.Size(96, 22)
        Me.txtBudgetNetto.TabIndex = 38
        '
        'txtBudgetFRegione
        '
        Me.txtBudgetFRegione.Location = New System.Drawing.Point(390, 190)
        Me.txtBudgetFRegione.Name = "txtBudgetFRegione"
        Me.txtBudgetFRegione.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBudgetFRegione.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtBudgetFRegione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtBudgetFRegione.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtBudgetFRegione.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtBudgetFRegione.Properties.EditFormat.FormatString = "{0:n2}"
        Me.txtBudgetFRegione.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtBudgetFRegione.Properties.MaskSettings.Set("mask", "n2")
        Me.txtBudgetFRegione.Properties.ReadOnly = True
        Me.txtBudgetFRegione.Size = New System.Drawing.Size(80, 22)
        Me.txtBudgetFRegione.TabIndex = 39
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(80, 223)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(100, 22)
        Me.lbl1.TabIndex = 40
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(80, 250)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(100, 22)
        Me.lbl2.TabIndex = 41
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(80, 276)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(100, 22)
        Me.lbl3.TabIndex = 42
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(80, 303)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(100, 22)
        Me.lbl4.TabIndex = 43
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.Location = New System.Drawing.Point(80, 329)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(100, 22)
        Me.lbl5.TabIndex = 44
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.Location = New System.Drawing.Point(80, 356)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(100, 22)
        Me.lbl6.TabIndex = 45
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.Location = New System.Drawing.Point(80, 383)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(100, 22)
        Me.lbl7.TabIndex = 46
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl8
        '
        Me.lbl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl8.Location = New System.Drawing.Point(80, 411)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(100, 22)
        Me.lbl8.TabIndex = 47
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl9
        '
        Me.lbl9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9.Location = New System.Drawing.Point(80, 438)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(100, 22)
        Me.lbl9.TabIndex = 48
        Me.lbl9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl10
        '
        Me.lbl10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl10.Location = New System.Drawing.Point(80, 466)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(100, 22)
        Me.lbl10.TabIndex = 49
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl11
        '
        Me.lbl11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11.Location = New System.Drawing.Point(80, 494)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(100, 22)
        Me.lbl11.TabIndex = 50
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl12
        '
        Me.lbl12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.Location = New System.Drawing.Point(80, 522)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(100, 22)
        Me.lbl12.TabIndex = 51
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo12
        '
        Me.lblLordo12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo12.Location = New System.Drawing.Point(186, 522)
        Me.lblLordo12.Name = "lblLordo12"
        Me.lblLordo12.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo12.TabIndex = 63
        Me.lblLordo12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo11
        '
        Me.lblLordo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo11.Location = New System.Drawing.Point(186, 494)
        Me.lblLordo11.Name = "lblLordo11"
        Me.lblLordo11.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo11.TabIndex = 62
        Me.lblLordo11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo10
        '
        Me.lblLordo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo10.Location = New System.Drawing.Point(186, 466)
        Me.lblLordo10.Name = "lblLordo10"
        Me.lblLordo10.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo10.TabIndex = 61
        Me.lblLordo10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo9
        '
        Me.lblLordo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo9.Location = New System.Drawing.Point(186, 438)
        Me.lblLordo9.Name = "lblLordo9"
        Me.lblLordo9.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo9.TabIndex = 60
        Me.lblLordo9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo8
        '
        Me.lblLordo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo8.Location = New System.Drawing.Point(186, 411)
        Me.lblLordo8.Name = "lblLordo8"
        Me.lblLordo8.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo8.TabIndex = 59
        Me.lblLordo8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo7
        '
        Me.lblLordo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo7.Location = New System.Drawing.Point(186, 383)
        Me.lblLordo7.Name = "lblLordo7"
        Me.lblLordo7.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo7.TabIndex = 58
        Me.lblLordo7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo6
        '
        Me.lblLordo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo6.Location = New System.Drawing.Point(186, 356)
        Me.lblLordo6.Name = "lblLordo6"
        Me.lblLordo6.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo6.TabIndex = 57
        Me.lblLordo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo5
        '
        Me.lblLordo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo5.Location = New System.Drawing.Point(186, 329)
        Me.lblLordo5.Name = "lblLordo5"
        Me.lblLordo5.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo5.TabIndex = 56
        Me.lblLordo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo4
        '
        Me.lblLordo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo4.Location = New System.Drawing.Point(186, 303)
        Me.lblLordo4.Name = "lblLordo4"
        Me.lblLordo4.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo4.TabIndex = 55
        Me.lblLordo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo3
        '
        Me.lblLordo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo3.Location = New System.Drawing.Point(186, 276)
        Me.lblLordo3.Name = "lblLordo3"
        Me.lblLordo3.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo3.TabIndex = 54
        Me.lblLordo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo2
        '
        Me.lblLordo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo2.Location = New System.Drawing.Point(186, 250)
        Me.lblLordo2.Name = "lblLordo2"
        Me.lblLordo2.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo2.TabIndex = 53
        Me.lblLordo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLordo1
        '
        Me.lblLordo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLordo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLordo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLordo1.Location = New System.Drawing.Point(186, 223)
        Me.lblLordo1.Name = "lblLordo1"
        Me.lblLordo1.Size = New System.Drawing.Size(96, 22)
        Me.lblLordo1.TabIndex = 52
        Me.lblLordo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto12
        '
        Me.lblNetto12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto12.Location = New System.Drawing.Point(288, 522)
        Me.lblNetto12.Name = "lblNetto12"
        Me.lblNetto12.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto12.TabIndex = 75
        Me.lblNetto12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto11
        '
        Me.lblNetto11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto11.Location = New System.Drawing.Point(288, 494)
        Me.lblNetto11.Name = "lblNetto11"
        Me.lblNetto11.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto11.TabIndex = 74
        Me.lblNetto11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto10
        '
        Me.lblNetto10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto10.Location = New System.Drawing.Point(288, 466)
        Me.lblNetto10.Name = "lblNetto10"
        Me.lblNetto10.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto10.TabIndex = 73
        Me.lblNetto10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto9
        '
        Me.lblNetto9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto9.Location = New System.Drawing.Point(288, 438)
        Me.lblNetto9.Name = "lblNetto9"
        Me.lblNetto9.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto9.TabIndex = 72
        Me.lblNetto9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto8
        '
        Me.lblNetto8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto8.Location = New System.Drawing.Point(288, 411)
        Me.lblNetto8.Name = "lblNetto8"
        Me.lblNetto8.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto8.TabIndex = 71
        Me.lblNetto8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto7
        '
        Me.lblNetto7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto7.Location = New System.Drawing.Point(288, 383)
        Me.lblNetto7.Name = "lblNetto7"
        Me.lblNetto7.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto7.TabIndex = 70
        Me.lblNetto7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto6
        '
        Me.lblNetto6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto6.Location = New System.Drawing.Point(288, 356)
        Me.lblNetto6.Name = "lblNetto6"
        Me.lblNetto6.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto6.TabIndex = 69
        Me.lblNetto6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto5
        '
        Me.lblNetto5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto5.Location = New System.Drawing.Point(288, 329)
        Me.lblNetto5.Name = "lblNetto5"
        Me.lblNetto5.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto5.TabIndex = 68
        Me.lblNetto5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto4
        '
        Me.lblNetto4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto4.Location = New System.Drawing.Point(288, 303)
        Me.lblNetto4.Name = "lblNetto4"
        Me.lblNetto4.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto4.TabIndex = 67
        Me.lblNetto4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto3
        '
        Me.lblNetto3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto3.Location = New System.Drawing.Point(288, 276)
        Me.lblNetto3.Name = "lblNetto3"
        Me.lblNetto3.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto3.TabIndex = 66
        Me.lblNetto3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto2
        '
        Me.lblNetto2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto2.Location = New System.Drawing.Point(288, 250)
        Me.lblNetto2.Name = "lblNetto2"
        Me.lblNetto2.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto2.TabIndex = 65
        Me.lblNetto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetto1
        '
        Me.lblNetto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNetto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetto1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetto1.Location = New System.Drawing.Point(288, 223)
        Me.lblNetto1.Name = "lblNetto1"
        Me.lblNetto1.Size = New System.Drawing.Size(96, 22)
        Me.lblNetto1.TabIndex = 64
        Me.lblNetto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione12
        '
        Me.lblFRegione12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione12.Location = New System.Drawing.Point(390, 522)
        Me.lblFRegione12.Name = "lblFRegione12"
        Me.lblFRegione12.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione12.TabIndex = 87
        Me.lblFRegione12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione11
        '
        Me.lblFRegione11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione11.Location = New System.Drawing.Point(390, 494)
        Me.lblFRegione11.Name = "lblFRegione11"
        Me.lblFRegione11.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione11.TabIndex = 86
        Me.lblFRegione11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione10
        '
        Me.lblFRegione10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione10.Location = New System.Drawing.Point(390, 466)
        Me.lblFRegione10.Name = "lblFRegione10"
        Me.lblFRegione10.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione10.TabIndex = 85
        Me.lblFRegione10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione9
        '
        Me.lblFRegione9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione9.Location = New System.Drawing.Point(390, 438)
        Me.lblFRegione9.Name = "lblFRegione9"
        Me.lblFRegione9.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione9.TabIndex = 84
        Me.lblFRegione9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione8
        '
        Me.lblFRegione8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione8.Location = New System.Drawing.Point(390, 411)
        Me.lblFRegione8.Name = "lblFRegione8"
        Me.lblFRegione8.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione8.TabIndex = 83
        Me.lblFRegione8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione7
        '
        Me.lblFRegione7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione7.Location = New System.Drawing.Point(390, 383)
        Me.lblFRegione7.Name = "lblFRegione7"
        Me.lblFRegione7.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione7.TabIndex = 82
        Me.lblFRegione7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione6
        '
        Me.lblFRegione6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione6.Location = New System.Drawing.Point(390, 356)
        Me.lblFRegione6.Name = "lblFRegione6"
        Me.lblFRegione6.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione6.TabIndex = 81
        Me.lblFRegione6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione5
        '
        Me.lblFRegione5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione5.Location = New System.Drawing.Point(390, 329)
        Me.lblFRegione5.Name = "lblFRegione5"
        Me.lblFRegione5.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione5.TabIndex = 80
        Me.lblFRegione5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione4
        '
        Me.lblFRegione4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione4.Location = New System.Drawing.Point(390, 303)
        Me.lblFRegione4.Name = "lblFRegione4"
        Me.lblFRegione4.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione4.TabIndex = 79
        Me.lblFRegione4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione3
        '
        Me.lblFRegione3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione3.Location = New System.Drawing.Point(390, 276)
        Me.lblFRegione3.Name = "lblFRegione3"
        Me.lblFRegione3.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione3.TabIndex = 78
        Me.lblFRegione3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione2
        '
        Me.lblFRegione2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione2.Location = New System.Drawing.Point(390, 250)
        Me.lblFRegione2.Name = "lblFRegione2"
        Me.lblFRegione2.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione2.TabIndex = 77
        Me.lblFRegione2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFRegione1
        '
        Me.lblFRegione1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFRegione1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFRegione1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRegione1.Location = New System.Drawing.Point(390, 223)
        Me.lblFRegione1.Name = "lblFRegione1"
        Me.lblFRegione1.Size = New System.Drawing.Size(80, 22)
        Me.lblFRegione1.TabIndex = 76
        Me.lblFRegione1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(4, 223)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 22)
        Me.Label65.TabIndex = 100
        Me.Label65.Text = "Gennaio"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(4, 250)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(70, 22)
        Me.Label66.TabIndex = 101
        Me.Label66.Text = "Febbraio"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label67
        '
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(4, 276)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(70, 22)
        Me.Label67.TabIndex = 102
        Me.Label67.Text = "Marzo"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(4, 303)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(70, 22)
        Me.Label68.TabIndex = 103
        Me.Label68.Text = "Aprile"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(4, 411)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(70, 22)
        Me.Label69.TabIndex = 107
        Me.Label69.Text = "Agosto"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(4, 385)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(70, 22)
        Me.Label70.TabIndex = 106
        Me.Label70.Text = "Luglio"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(4, 356)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(70, 22)
        Me.Label71.TabIndex = 105
        Me.Label71.Text = "Giugno"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(4, 329)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 22)
        Me.Label72.TabIndex = 104
        Me.Label72.Text = "Maggio"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(4, 522)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(70, 22)
        Me.Label73.TabIndex = 111
        Me.Label73.Text = "Dicembre"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(4, 494)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(70, 22)
        Me.Label74.TabIndex = 110
        Me.Label74.Text = "Novembre"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(4, 466)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(70, 22)
        Me.Label75.TabIndex = 109
        Me.Label75.Text = "Ottobre"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(4, 438)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(70, 22)
        Me.Label76.TabIndex = 108
        Me.Label76.Text = "Settembre"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label77.Location = New System.Drawing.Point(80, 157)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(100, 22)
        Me.Label77.TabIndex = 112
        Me.Label77.Text = "Num. Esami"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label78.Location = New System.Drawing.Point(186, 157)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(96, 22)
        Me.Label78.TabIndex = 113
        Me.Label78.Text = "Importo Lordo"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.Location = New System.Drawing.Point(288, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 22)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "Importo Netto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label16.Location = New System.Drawing.Point(390, 157)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 22)
        Me.Label16.TabIndex = 115
        Me.Label16.Text = "F/Regione"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Location = New System.Drawing.Point(80, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(390, 22)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Budget Annuale "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbar
        '
        Me.tbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuovo, Me.ToolStripSeparator1, Me.btnModifica, Me.ToolStripSeparator2, Me.btnSalva, Me.ToolStripSeparator3, Me.btnAnnulla, Me.ToolStripSeparator4, Me.btnElimina, Me.ToolStripSeparator5, Me.btnElenco, Me.ToolStripSeparator6, Me.btnScorriIndietro, Me.btnScorriAvanti, Me.ToolStripSeparator7, Me.btnChiudi, Me.ToolStripSeparator8})
        Me.tbar.Location = New System.Drawing.Point(0, 0)
        Me.tbar.Name = "tbar"
        Me.tbar.Size = New System.Drawing.Size(1050, 54)
        Me.tbar.TabIndex = 150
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
        'Label107
        '
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(4, 77)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(157, 22)
        Me.Label107.TabIndex = 151
        Me.Label107.Text = "Anno di riferimento:"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numAnnoGestione
        '
        Me.numAnnoGestione.Enabled = False
        Me.numAnnoGestione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numAnnoGestione.Location = New System.Drawing.Point(167, 77)
        Me.numAnnoGestione.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.numAnnoGestione.Minimum = New Decimal(New Integer() {2019, 0, 0, 0})
        Me.numAnnoGestione.Name = "numAnnoGestione"
        Me.numAnnoGestione.ReadOnly = True
        Me.numAnnoGestione.Size = New System.Drawing.Size(81, 22)
        Me.numAnnoGestione.TabIndex = 152
        Me.numAnnoGestione.Value = New Decimal(New Integer() {2019, 0, 0, 0})
        '
        'lblId
        '
        Me.lblId.Appearance.BackColor = System.Drawing.Color.White
        Me.lblId.Appearance.Options.UseBackColor = True
        Me.lblId.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblId.Location = New System.Drawing.Point(10, 157)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(64, 21)
        Me.lblId.TabIndex = 153
        Me.lblId.Visible = False
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label4.Location = New System.Drawing.Point(477, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(321, 22)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Totali ricette erogate"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgTotFRegione
        '
        Me.lblProgTotFRegione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotFRegione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotFRegione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotFRegione.Location = New System.Drawing.Point(718, 189)
        Me.lblProgTotFRegione.Name = "lblProgTotFRegione"
        Me.lblProgTotFRegione.Size = New System.Drawing.Size(80, 22)
        Me.lblProgTotFRegione.TabIndex = 228
        Me.lblProgTotFRegione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotNetto
        '
        Me.lblProgTotNetto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotNetto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotNetto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotNetto.Location = New System.Drawing.Point(619, 190)
        Me.lblProgTotNetto.Name = "lblProgTotNetto"
        Me.lblProgTotNetto.Size = New System.Drawing.Size(93, 22)
        Me.lblProgTotNetto.TabIndex = 227
        Me.lblProgTotNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotEsami
        '
        Me.lblProgTotEsami.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotEsami.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotEsami.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotEsami.Location = New System.Drawing.Point(477, 190)
        Me.lblProgTotEsami.Name = "lblProgTotEsami"
        Me.lblProgTotEsami.Size = New System.Drawing.Size(50, 22)
        Me.lblProgTotEsami.TabIndex = 226
        Me.lblProgTotEsami.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label82.Location = New System.Drawing.Point(718, 157)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(80, 22)
        Me.Label82.TabIndex = 225
        Me.Label82.Text = "F/Regione"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label81.Location = New System.Drawing.Point(619, 157)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(93, 22)
        Me.Label81.TabIndex = 224
        Me.Label81.Text = "Importo Netto"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label80.Location = New System.Drawing.Point(477, 157)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(50, 22)
        Me.Label80.TabIndex = 223
        Me.Label80.Text = "N° Es."
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgFRegione12
        '
        Me.lblProgFRegione12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione12.Location = New System.Drawing.Point(718, 521)
        Me.lblProgFRegione12.Name = "lblProgFRegione12"
        Me.lblProgFRegione12.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione12.TabIndex = 222
        Me.lblProgFRegione12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione11
        '
        Me.lblProgFRegione11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione11.Location = New System.Drawing.Point(718, 493)
        Me.lblProgFRegione11.Name = "lblProgFRegione11"
        Me.lblProgFRegione11.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione11.TabIndex = 221
        Me.lblProgFRegione11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione10
        '
        Me.lblProgFRegione10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione10.Location = New System.Drawing.Point(718, 465)
        Me.lblProgFRegione10.Name = "lblProgFRegione10"
        Me.lblProgFRegione10.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione10.TabIndex = 220
        Me.lblProgFRegione10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione9
        '
        Me.lblProgFRegione9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione9.Location = New System.Drawing.Point(718, 437)
        Me.lblProgFRegione9.Name = "lblProgFRegione9"
        Me.lblProgFRegione9.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione9.TabIndex = 219
        Me.lblProgFRegione9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione8
        '
        Me.lblProgFRegione8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione8.Location = New System.Drawing.Point(718, 410)
        Me.lblProgFRegione8.Name = "lblProgFRegione8"
        Me.lblProgFRegione8.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione8.TabIndex = 218
        Me.lblProgFRegione8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione7
        '
        Me.lblProgFRegione7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione7.Location = New System.Drawing.Point(718, 384)
        Me.lblProgFRegione7.Name = "lblProgFRegione7"
        Me.lblProgFRegione7.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione7.TabIndex = 217
        Me.lblProgFRegione7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione6
        '
        Me.lblProgFRegione6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione6.Location = New System.Drawing.Point(718, 356)
        Me.lblProgFRegione6.Name = "lblProgFRegione6"
        Me.lblProgFRegione6.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione6.TabIndex = 216
        Me.lblProgFRegione6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione5
        '
        Me.lblProgFRegione5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione5.Location = New System.Drawing.Point(718, 329)
        Me.lblProgFRegione5.Name = "lblProgFRegione5"
        Me.lblProgFRegione5.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione5.TabIndex = 215
        Me.lblProgFRegione5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione4
        '
        Me.lblProgFRegione4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione4.Location = New System.Drawing.Point(718, 303)
        Me.lblProgFRegione4.Name = "lblProgFRegione4"
        Me.lblProgFRegione4.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione4.TabIndex = 214
        Me.lblProgFRegione4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione3
        '
        Me.lblProgFRegione3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione3.Location = New System.Drawing.Point(718, 276)
        Me.lblProgFRegione3.Name = "lblProgFRegione3"
        Me.lblProgFRegione3.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione3.TabIndex = 213
        Me.lblProgFRegione3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione2
        '
        Me.lblProgFRegione2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione2.Location = New System.Drawing.Point(718, 250)
        Me.lblProgFRegione2.Name = "lblProgFRegione2"
        Me.lblProgFRegione2.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione2.TabIndex = 212
        Me.lblProgFRegione2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegione1
        '
        Me.lblProgFRegione1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegione1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegione1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegione1.Location = New System.Drawing.Point(718, 223)
        Me.lblProgFRegione1.Name = "lblProgFRegione1"
        Me.lblProgFRegione1.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegione1.TabIndex = 211
        Me.lblProgFRegione1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto12
        '
        Me.lblProgNetto12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto12.Location = New System.Drawing.Point(619, 521)
        Me.lblProgNetto12.Name = "lblProgNetto12"
        Me.lblProgNetto12.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto12.TabIndex = 210
        Me.lblProgNetto12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto11
        '
        Me.lblProgNetto11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto11.Location = New System.Drawing.Point(619, 493)
        Me.lblProgNetto11.Name = "lblProgNetto11"
        Me.lblProgNetto11.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto11.TabIndex = 209
        Me.lblProgNetto11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto10
        '
        Me.lblProgNetto10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto10.Location = New System.Drawing.Point(619, 465)
        Me.lblProgNetto10.Name = "lblProgNetto10"
        Me.lblProgNetto10.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto10.TabIndex = 208
        Me.lblProgNetto10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto9
        '
        Me.lblProgNetto9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto9.Location = New System.Drawing.Point(619, 437)
        Me.lblProgNetto9.Name = "lblProgNetto9"
        Me.lblProgNetto9.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto9.TabIndex = 207
        Me.lblProgNetto9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto8
        '
        Me.lblProgNetto8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto8.Location = New System.Drawing.Point(619, 410)
        Me.lblProgNetto8.Name = "lblProgNetto8"
        Me.lblProgNetto8.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto8.TabIndex = 206
        Me.lblProgNetto8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto7
        '
        Me.lblProgNetto7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto7.Location = New System.Drawing.Point(619, 384)
        Me.lblProgNetto7.Name = "lblProgNetto7"
        Me.lblProgNetto7.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto7.TabIndex = 205
        Me.lblProgNetto7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto6
        '
        Me.lblProgNetto6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto6.Location = New System.Drawing.Point(619, 356)
        Me.lblProgNetto6.Name = "lblProgNetto6"
        Me.lblProgNetto6.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto6.TabIndex = 204
        Me.lblProgNetto6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto5
        '
        Me.lblProgNetto5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto5.Location = New System.Drawing.Point(619, 329)
        Me.lblProgNetto5.Name = "lblProgNetto5"
        Me.lblProgNetto5.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto5.TabIndex = 203
        Me.lblProgNetto5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto4
        '
        Me.lblProgNetto4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto4.Location = New System.Drawing.Point(619, 303)
        Me.lblProgNetto4.Name = "lblProgNetto4"
        Me.lblProgNetto4.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto4.TabIndex = 202
        Me.lblProgNetto4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto3
        '
        Me.lblProgNetto3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto3.Location = New System.Drawing.Point(619, 276)
        Me.lblProgNetto3.Name = "lblProgNetto3"
        Me.lblProgNetto3.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto3.TabIndex = 201
        Me.lblProgNetto3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto2
        '
        Me.lblProgNetto2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto2.Location = New System.Drawing.Point(619, 250)
        Me.lblProgNetto2.Name = "lblProgNetto2"
        Me.lblProgNetto2.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto2.TabIndex = 200
        Me.lblProgNetto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNetto1
        '
        Me.lblProgNetto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNetto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNetto1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNetto1.Location = New System.Drawing.Point(619, 223)
        Me.lblProgNetto1.Name = "lblProgNetto1"
        Me.lblProgNetto1.Size = New System.Drawing.Size(93, 22)
        Me.lblProgNetto1.TabIndex = 199
        Me.lblProgNetto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami12
        '
        Me.lblProgEsami12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami12.Location = New System.Drawing.Point(477, 521)
        Me.lblProgEsami12.Name = "lblProgEsami12"
        Me.lblProgEsami12.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami12.TabIndex = 198
        Me.lblProgEsami12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami11
        '
        Me.lblProgEsami11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami11.Location = New System.Drawing.Point(477, 493)
        Me.lblProgEsami11.Name = "lblProgEsami11"
        Me.lblProgEsami11.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami11.TabIndex = 197
        Me.lblProgEsami11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami10
        '
        Me.lblProgEsami10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami10.Location = New System.Drawing.Point(477, 465)
        Me.lblProgEsami10.Name = "lblProgEsami10"
        Me.lblProgEsami10.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami10.TabIndex = 196
        Me.lblProgEsami10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami9
        '
        Me.lblProgEsami9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami9.Location = New System.Drawing.Point(477, 437)
        Me.lblProgEsami9.Name = "lblProgEsami9"
        Me.lblProgEsami9.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami9.TabIndex = 195
        Me.lblProgEsami9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami8
        '
        Me.lblProgEsami8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami8.Location = New System.Drawing.Point(477, 410)
        Me.lblProgEsami8.Name = "lblProgEsami8"
        Me.lblProgEsami8.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami8.TabIndex = 194
        Me.lblProgEsami8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami7
        '
        Me.lblProgEsami7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami7.Location = New System.Drawing.Point(477, 384)
        Me.lblProgEsami7.Name = "lblProgEsami7"
        Me.lblProgEsami7.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami7.TabIndex = 193
        Me.lblProgEsami7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami6
        '
        Me.lblProgEsami6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami6.Location = New System.Drawing.Point(477, 356)
        Me.lblProgEsami6.Name = "lblProgEsami6"
        Me.lblProgEsami6.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami6.TabIndex = 192
        Me.lblProgEsami6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami5
        '
        Me.lblProgEsami5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami5.Location = New System.Drawing.Point(477, 329)
        Me.lblProgEsami5.Name = "lblProgEsami5"
        Me.lblProgEsami5.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami5.TabIndex = 191
        Me.lblProgEsami5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami4
        '
        Me.lblProgEsami4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami4.Location = New System.Drawing.Point(477, 303)
        Me.lblProgEsami4.Name = "lblProgEsami4"
        Me.lblProgEsami4.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami4.TabIndex = 190
        Me.lblProgEsami4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami3
        '
        Me.lblProgEsami3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami3.Location = New System.Drawing.Point(477, 276)
        Me.lblProgEsami3.Name = "lblProgEsami3"
        Me.lblProgEsami3.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami3.TabIndex = 189
        Me.lblProgEsami3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami2
        '
        Me.lblProgEsami2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami2.Location = New System.Drawing.Point(477, 250)
        Me.lblProgEsami2.Name = "lblProgEsami2"
        Me.lblProgEsami2.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami2.TabIndex = 188
        Me.lblProgEsami2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsami1
        '
        Me.lblProgEsami1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsami1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsami1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsami1.Location = New System.Drawing.Point(477, 223)
        Me.lblProgEsami1.Name = "lblProgEsami1"
        Me.lblProgEsami1.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsami1.TabIndex = 187
        Me.lblProgEsami1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotFRegionePrev
        '
        Me.lblProgTotFRegionePrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotFRegionePrev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotFRegionePrev.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotFRegionePrev.Location = New System.Drawing.Point(962, 190)
        Me.lblProgTotFRegionePrev.Name = "lblProgTotFRegionePrev"
        Me.lblProgTotFRegionePrev.Size = New System.Drawing.Size(80, 22)
        Me.lblProgTotFRegionePrev.TabIndex = 270
        Me.lblProgTotFRegionePrev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotNettoPrev
        '
        Me.lblProgTotNettoPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotNettoPrev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotNettoPrev.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotNettoPrev.Location = New System.Drawing.Point(860, 190)
        Me.lblProgTotNettoPrev.Name = "lblProgTotNettoPrev"
        Me.lblProgTotNettoPrev.Size = New System.Drawing.Size(96, 22)
        Me.lblProgTotNettoPrev.TabIndex = 269
        Me.lblProgTotNettoPrev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgTotEsamiPrev
        '
        Me.lblProgTotEsamiPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgTotEsamiPrev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgTotEsamiPrev.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgTotEsamiPrev.Location = New System.Drawing.Point(804, 190)
        Me.lblProgTotEsamiPrev.Name = "lblProgTotEsamiPrev"
        Me.lblProgTotEsamiPrev.Size = New System.Drawing.Size(50, 22)
        Me.lblProgTotEsamiPrev.TabIndex = 268
        Me.lblProgTotEsamiPrev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label79.Location = New System.Drawing.Point(962, 157)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(80, 22)
        Me.Label79.TabIndex = 267
        Me.Label79.Text = "F/Regione"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label108.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label108.Location = New System.Drawing.Point(860, 157)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(96, 22)
        Me.Label108.TabIndex = 266
        Me.Label108.Text = "Importo Netto"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label109.Location = New System.Drawing.Point(804, 157)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(50, 22)
        Me.Label109.TabIndex = 265
        Me.Label109.Text = "N° Es."
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgFRegionePrev12
        '
        Me.lblProgFRegionePrev12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev12.Location = New System.Drawing.Point(962, 521)
        Me.lblProgFRegionePrev12.Name = "lblProgFRegionePrev12"
        Me.lblProgFRegionePrev12.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev12.TabIndex = 264
        Me.lblProgFRegionePrev12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev11
        '
        Me.lblProgFRegionePrev11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev11.Location = New System.Drawing.Point(962, 493)
        Me.lblProgFRegionePrev11.Name = "lblProgFRegionePrev11"
        Me.lblProgFRegionePrev11.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev11.TabIndex = 263
        Me.lblProgFRegionePrev11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev10
        '
        Me.lblProgFRegionePrev10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev10.Location = New System.Drawing.Point(962, 465)
        Me.lblProgFRegionePrev10.Name = "lblProgFRegionePrev10"
        Me.lblProgFRegionePrev10.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev10.TabIndex = 262
        Me.lblProgFRegionePrev10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev9
        '
        Me.lblProgFRegionePrev9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev9.Location = New System.Drawing.Point(962, 437)
        Me.lblProgFRegionePrev9.Name = "lblProgFRegionePrev9"
        Me.lblProgFRegionePrev9.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev9.TabIndex = 261
        Me.lblProgFRegionePrev9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev8
        '
        Me.lblProgFRegionePrev8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev8.Location = New System.Drawing.Point(962, 410)
        Me.lblProgFRegionePrev8.Name = "lblProgFRegionePrev8"
        Me.lblProgFRegionePrev8.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev8.TabIndex = 260
        Me.lblProgFRegionePrev8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev7
        '
        Me.lblProgFRegionePrev7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev7.Location = New System.Drawing.Point(962, 384)
        Me.lblProgFRegionePrev7.Name = "lblProgFRegionePrev7"
        Me.lblProgFRegionePrev7.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev7.TabIndex = 259
        Me.lblProgFRegionePrev7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev6
        '
        Me.lblProgFRegionePrev6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev6.Location = New System.Drawing.Point(962, 356)
        Me.lblProgFRegionePrev6.Name = "lblProgFRegionePrev6"
        Me.lblProgFRegionePrev6.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev6.TabIndex = 258
        Me.lblProgFRegionePrev6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev5
        '
        Me.lblProgFRegionePrev5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev5.Location = New System.Drawing.Point(962, 329)
        Me.lblProgFRegionePrev5.Name = "lblProgFRegionePrev5"
        Me.lblProgFRegionePrev5.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev5.TabIndex = 257
        Me.lblProgFRegionePrev5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev4
        '
        Me.lblProgFRegionePrev4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev4.Location = New System.Drawing.Point(962, 303)
        Me.lblProgFRegionePrev4.Name = "lblProgFRegionePrev4"
        Me.lblProgFRegionePrev4.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev4.TabIndex = 256
        Me.lblProgFRegionePrev4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev3
        '
        Me.lblProgFRegionePrev3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev3.Location = New System.Drawing.Point(962, 276)
        Me.lblProgFRegionePrev3.Name = "lblProgFRegionePrev3"
        Me.lblProgFRegionePrev3.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev3.TabIndex = 255
        Me.lblProgFRegionePrev3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev2
        '
        Me.lblProgFRegionePrev2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev2.Location = New System.Drawing.Point(962, 250)
        Me.lblProgFRegionePrev2.Name = "lblProgFRegionePrev2"
        Me.lblProgFRegionePrev2.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev2.TabIndex = 254
        Me.lblProgFRegionePrev2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgFRegionePrev1
        '
        Me.lblProgFRegionePrev1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgFRegionePrev1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgFRegionePrev1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgFRegionePrev1.Location = New System.Drawing.Point(962, 223)
        Me.lblProgFRegionePrev1.Name = "lblProgFRegionePrev1"
        Me.lblProgFRegionePrev1.Size = New System.Drawing.Size(80, 22)
        Me.lblProgFRegionePrev1.TabIndex = 253
        Me.lblProgFRegionePrev1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev12
        '
        Me.lblProgNettoPrev12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev12.Location = New System.Drawing.Point(860, 521)
        Me.lblProgNettoPrev12.Name = "lblProgNettoPrev12"
        Me.lblProgNettoPrev12.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev12.TabIndex = 252
        Me.lblProgNettoPrev12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev11
        '
        Me.lblProgNettoPrev11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev11.Location = New System.Drawing.Point(860, 493)
        Me.lblProgNettoPrev11.Name = "lblProgNettoPrev11"
        Me.lblProgNettoPrev11.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev11.TabIndex = 251
        Me.lblProgNettoPrev11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev10
        '
        Me.lblProgNettoPrev10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev10.Location = New System.Drawing.Point(860, 465)
        Me.lblProgNettoPrev10.Name = "lblProgNettoPrev10"
        Me.lblProgNettoPrev10.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev10.TabIndex = 250
        Me.lblProgNettoPrev10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev9
        '
        Me.lblProgNettoPrev9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev9.Location = New System.Drawing.Point(860, 437)
        Me.lblProgNettoPrev9.Name = "lblProgNettoPrev9"
        Me.lblProgNettoPrev9.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev9.TabIndex = 249
        Me.lblProgNettoPrev9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev8
        '
        Me.lblProgNettoPrev8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev8.Location = New System.Drawing.Point(860, 410)
        Me.lblProgNettoPrev8.Name = "lblProgNettoPrev8"
        Me.lblProgNettoPrev8.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev8.TabIndex = 248
        Me.lblProgNettoPrev8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev7
        '
        Me.lblProgNettoPrev7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev7.Location = New System.Drawing.Point(860, 384)
        Me.lblProgNettoPrev7.Name = "lblProgNettoPrev7"
        Me.lblProgNettoPrev7.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev7.TabIndex = 247
        Me.lblProgNettoPrev7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev6
        '
        Me.lblProgNettoPrev6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev6.Location = New System.Drawing.Point(860, 356)
        Me.lblProgNettoPrev6.Name = "lblProgNettoPrev6"
        Me.lblProgNettoPrev6.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev6.TabIndex = 246
        Me.lblProgNettoPrev6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev5
        '
        Me.lblProgNettoPrev5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev5.Location = New System.Drawing.Point(860, 329)
        Me.lblProgNettoPrev5.Name = "lblProgNettoPrev5"
        Me.lblProgNettoPrev5.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev5.TabIndex = 245
        Me.lblProgNettoPrev5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev4
        '
        Me.lblProgNettoPrev4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev4.Location = New System.Drawing.Point(860, 303)
        Me.lblProgNettoPrev4.Name = "lblProgNettoPrev4"
        Me.lblProgNettoPrev4.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev4.TabIndex = 244
        Me.lblProgNettoPrev4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev3
        '
        Me.lblProgNettoPrev3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev3.Location = New System.Drawing.Point(860, 276)
        Me.lblProgNettoPrev3.Name = "lblProgNettoPrev3"
        Me.lblProgNettoPrev3.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev3.TabIndex = 243
        Me.lblProgNettoPrev3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev2
        '
        Me.lblProgNettoPrev2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev2.Location = New System.Drawing.Point(860, 250)
        Me.lblProgNettoPrev2.Name = "lblProgNettoPrev2"
        Me.lblProgNettoPrev2.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev2.TabIndex = 242
        Me.lblProgNettoPrev2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgNettoPrev1
        '
        Me.lblProgNettoPrev1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgNettoPrev1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgNettoPrev1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgNettoPrev1.Location = New System.Drawing.Point(860, 223)
        Me.lblProgNettoPrev1.Name = "lblProgNettoPrev1"
        Me.lblProgNettoPrev1.Size = New System.Drawing.Size(96, 22)
        Me.lblProgNettoPrev1.TabIndex = 241
        Me.lblProgNettoPrev1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev12
        '
        Me.lblProgEsamiPrev12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev12.Location = New System.Drawing.Point(804, 521)
        Me.lblProgEsamiPrev12.Name = "lblProgEsamiPrev12"
        Me.lblProgEsamiPrev12.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev12.TabIndex = 240
        Me.lblProgEsamiPrev12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev11
        '
        Me.lblProgEsamiPrev11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev11.Location = New System.Drawing.Point(804, 493)
        Me.lblProgEsamiPrev11.Name = "lblProgEsamiPrev11"
        Me.lblProgEsamiPrev11.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev11.TabIndex = 239
        Me.lblProgEsamiPrev11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev10
        '
        Me.lblProgEsamiPrev10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev10.Location = New System.Drawing.Point(804, 465)
        Me.lblProgEsamiPrev10.Name = "lblProgEsamiPrev10"
        Me.lblProgEsamiPrev10.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev10.TabIndex = 238
        Me.lblProgEsamiPrev10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev9
        '
        Me.lblProgEsamiPrev9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev9.Location = New System.Drawing.Point(804, 437)
        Me.lblProgEsamiPrev9.Name = "lblProgEsamiPrev9"
        Me.lblProgEsamiPrev9.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev9.TabIndex = 237
        Me.lblProgEsamiPrev9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev8
        '
        Me.lblProgEsamiPrev8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev8.Location = New System.Drawing.Point(804, 410)
        Me.lblProgEsamiPrev8.Name = "lblProgEsamiPrev8"
        Me.lblProgEsamiPrev8.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev8.TabIndex = 236
        Me.lblProgEsamiPrev8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev7
        '
        Me.lblProgEsamiPrev7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev7.Location = New System.Drawing.Point(804, 384)
        Me.lblProgEsamiPrev7.Name = "lblProgEsamiPrev7"
        Me.lblProgEsamiPrev7.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev7.TabIndex = 235
        Me.lblProgEsamiPrev7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev6
        '
        Me.lblProgEsamiPrev6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev6.Location = New System.Drawing.Point(804, 356)
        Me.lblProgEsamiPrev6.Name = "lblProgEsamiPrev6"
        Me.lblProgEsamiPrev6.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev6.TabIndex = 234
        Me.lblProgEsamiPrev6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev5
        '
        Me.lblProgEsamiPrev5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev5.Location = New System.Drawing.Point(804, 329)
        Me.lblProgEsamiPrev5.Name = "lblProgEsamiPrev5"
        Me.lblProgEsamiPrev5.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev5.TabIndex = 233
        Me.lblProgEsamiPrev5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev4
        '
        Me.lblProgEsamiPrev4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev4.Location = New System.Drawing.Point(804, 303)
        Me.lblProgEsamiPrev4.Name = "lblProgEsamiPrev4"
        Me.lblProgEsamiPrev4.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev4.TabIndex = 232
        Me.lblProgEsamiPrev4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev3
        '
        Me.lblProgEsamiPrev3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev3.Location = New System.Drawing.Point(804, 276)
        Me.lblProgEsamiPrev3.Name = "lblProgEsamiPrev3"
        Me.lblProgEsamiPrev3.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev3.TabIndex = 231
        Me.lblProgEsamiPrev3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev2
        '
        Me.lblProgEsamiPrev2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev2.Location = New System.Drawing.Point(804, 250)
        Me.lblProgEsamiPrev2.Name = "lblProgEsamiPrev2"
        Me.lblProgEsamiPrev2.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev2.TabIndex = 230
        Me.lblProgEsamiPrev2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgEsamiPrev1
        '
        Me.lblProgEsamiPrev1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProgEsamiPrev1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgEsamiPrev1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgEsamiPrev1.Location = New System.Drawing.Point(804, 223)
        Me.lblProgEsamiPrev1.Name = "lblProgEsamiPrev1"
        Me.lblProgEsamiPrev1.Size = New System.Drawing.Size(50, 22)
        Me.lblProgEsamiPrev1.TabIndex = 229
        Me.lblProgEsamiPrev1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label5.Location = New System.Drawing.Point(804, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(238, 22)
        Me.Label5.TabIndex = 271
        Me.Label5.Text = "Totali ricette prese in carico"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCostoMedioEsame
        '
        Me.lblCostoMedioEsame.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedioEsame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedioEsame.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedioEsame.Location = New System.Drawing.Point(533, 190)
        Me.lblCostoMedioEsame.Name = "lblCostoMedioEsame"
        Me.lblCostoMedioEsame.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedioEsame.TabIndex = 272
        Me.lblCostoMedioEsame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label7.Location = New System.Drawing.Point(533, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 22)
        Me.Label7.TabIndex = 273
        Me.Label7.Text = "C/Medio Pr."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCostoMedio1
        '
        Me.lblCostoMedio1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio1.Location = New System.Drawing.Point(533, 223)
        Me.lblCostoMedio1.Name = "lblCostoMedio1"
        Me.lblCostoMedio1.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio1.TabIndex = 274
        Me.lblCostoMedio1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio2
        '
        Me.lblCostoMedio2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio2.Location = New System.Drawing.Point(533, 250)
        Me.lblCostoMedio2.Name = "lblCostoMedio2"
        Me.lblCostoMedio2.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio2.TabIndex = 275
        Me.lblCostoMedio2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio3
        '
        Me.lblCostoMedio3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio3.Location = New System.Drawing.Point(533, 276)
        Me.lblCostoMedio3.Name = "lblCostoMedio3"
        Me.lblCostoMedio3.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio3.TabIndex = 276
        Me.lblCostoMedio3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio6
        '
        Me.lblCostoMedio6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio6.Location = New System.Drawing.Point(533, 356)
        Me.lblCostoMedio6.Name = "lblCostoMedio6"
        Me.lblCostoMedio6.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio6.TabIndex = 279
        Me.lblCostoMedio6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio5
        '
        Me.lblCostoMedio5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio5.Location = New System.Drawing.Point(533, 330)
        Me.lblCostoMedio5.Name = "lblCostoMedio5"
        Me.lblCostoMedio5.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio5.TabIndex = 278
        Me.lblCostoMedio5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio4
        '
        Me.lblCostoMedio4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio4.Location = New System.Drawing.Point(533, 303)
        Me.lblCostoMedio4.Name = "lblCostoMedio4"
        Me.lblCostoMedio4.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio4.TabIndex = 277
        Me.lblCostoMedio4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio9
        '
        Me.lblCostoMedio9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio9.Location = New System.Drawing.Point(533, 438)
        Me.lblCostoMedio9.Name = "lblCostoMedio9"
        Me.lblCostoMedio9.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio9.TabIndex = 282
        Me.lblCostoMedio9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio8
        '
        Me.lblCostoMedio8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio8.Location = New System.Drawing.Point(533, 412)
        Me.lblCostoMedio8.Name = "lblCostoMedio8"
        Me.lblCostoMedio8.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio8.TabIndex = 281
        Me.lblCostoMedio8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio7
        '
        Me.lblCostoMedio7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio7.Location = New System.Drawing.Point(533, 385)
        Me.lblCostoMedio7.Name = "lblCostoMedio7"
        Me.lblCostoMedio7.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio7.TabIndex = 280
        Me.lblCostoMedio7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio12
        '
        Me.lblCostoMedio12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio12.Location = New System.Drawing.Point(533, 521)
        Me.lblCostoMedio12.Name = "lblCostoMedio12"
        Me.lblCostoMedio12.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio12.TabIndex = 285
        Me.lblCostoMedio12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio11
        '
        Me.lblCostoMedio11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio11.Location = New System.Drawing.Point(533, 493)
        Me.lblCostoMedio11.Name = "lblCostoMedio11"
        Me.lblCostoMedio11.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio11.TabIndex = 284
        Me.lblCostoMedio11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoMedio10
        '
        Me.lblCostoMedio10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCostoMedio10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostoMedio10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoMedio10.Location = New System.Drawing.Point(533, 466)
        Me.lblCostoMedio10.Name = "lblCostoMedio10"
        Me.lblCostoMedio10.Size = New System.Drawing.Size(80, 22)
        Me.lblCostoMedio10.TabIndex = 283
        Me.lblCostoMedio10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStruttura
        '
        Me.lblStruttura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStruttura.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStruttura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblStruttura.Location = New System.Drawing.Point(254, 76)
        Me.lblStruttura.Name = "lblStruttura"
        Me.lblStruttura.Size = New System.Drawing.Size(390, 22)
        Me.lblStruttura.TabIndex = 286
        Me.lblStruttura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XfrmBudgetAnnuali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1050, 556)
        Me.Controls.Add(Me.lblStruttura)
        Me.Controls.Add(Me.lblCostoMedio12)
        Me.Controls.Add(Me.lblCostoMedio11)
        Me.Controls.Add(Me.lblCostoMedio10)
        Me.Controls.Add(Me.lblCostoMedio9)
        Me.Controls.Add(Me.lblCostoMedio8)
        Me.Controls.Add(Me.lblCostoMedio7)
        Me.Controls.Add(Me.lblCostoMedio6)
        Me.Controls.Add(Me.lblCostoMedio5)
        Me.Controls.Add(Me.lblCostoMedio4)
        Me.Controls.Add(Me.lblCostoMedio3)
        Me.Controls.Add(Me.lblCostoMedio2)
        Me.Controls.Add(Me.lblCostoMedio1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblCostoMedioEsame)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblProgTotFRegionePrev)
        Me.Controls.Add(Me.lblProgTotNettoPrev)
        Me.Controls.Add(Me.lblProgTotEsamiPrev)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.Label108)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.lblProgFRegionePrev12)
        Me.Controls.Add(Me.lblProgFRegionePrev11)
        Me.Controls.Add(Me.lblProgFRegionePrev10)
        Me.Controls.Add(Me.lblProgFRegionePrev9)
        Me.Controls.Add(Me.lblProgFRegionePrev8)
        Me.Controls.Add(Me.lblProgFRegionePrev7)
        Me.Controls.Add(Me.lblProgFRegionePrev6)
        Me.Controls.Add(Me.lblProgFRegionePrev5)
        Me.Controls.Add(Me.lblProgFRegionePrev4)
        Me.Controls.Add(Me.lblProgFRegionePrev3)
        Me.Controls.Add(Me.lblProgFRegionePrev2)
        Me.Controls.Add(Me.lblProgFRegionePrev1)
        Me.Controls.Add(Me.lblProgNettoPrev12)
        Me.Controls.Add(Me.lblProgNettoPrev11)
        Me.Controls.Add(Me.lblProgNettoPrev10)
        Me.Controls.Add(Me.lblProgNettoPrev9)
        Me.Controls.Add(Me.lblProgNettoPrev8)
        Me.Controls.Add(Me.lblProgNettoPrev7)
        Me.Controls.Add(Me.lblProgNettoPrev6)
        Me.Controls.Add(Me.lblProgNettoPrev5)
        Me.Controls.Add(Me.lblProgNettoPrev4)
        Me.Controls.Add(Me.lblProgNettoPrev3)
        Me.Controls.Add(Me.lblProgNettoPrev2)
        Me.Controls.Add(Me.lblProgNettoPrev1)
        Me.Controls.Add(Me.lblProgEsamiPrev12)
        Me.Controls.Add(Me.lblProgEsamiPrev11)
        Me.Controls.Add(Me.lblProgEsamiPrev10)
        Me.Controls.Add(Me.lblProgEsamiPrev9)
        Me.Controls.Add(Me.lblProgEsamiPrev8)
        Me.Controls.Add(Me.lblProgEsamiPrev7)
        Me.Controls.Add(Me.lblProgEsamiPrev6)
        Me.Controls.Add(Me.lblProgEsamiPrev5)
        Me.Controls.Add(Me.lblProgEsamiPrev4)
        Me.Controls.Add(Me.lblProgEsamiPrev3)
        Me.Controls.Add(Me.lblProgEsamiPrev2)
        Me.Controls.Add(Me.lblProgEsamiPrev1)
        Me.Controls.Add(Me.lblProgTotFRegione)
        Me.Controls.Add(Me.lblProgTotNetto)
        Me.Controls.Add(Me.lblProgTotEsami)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.lblProgFRegione12)
        Me.Controls.Add(Me.lblProgFRegione11)
        Me.Controls.Add(Me.lblProgFRegione10)
        Me.Controls.Add(Me.lblProgFRegione9)
        Me.Controls.Add(Me.lblProgFRegione8)
        Me.Controls.Add(Me.lblProgFRegione7)
        Me.Controls.Add(Me.lblProgFRegione6)
        Me.Controls.Add(Me.lblProgFRegione5)
        Me.Controls.Add(Me.lblProgFRegione4)
        Me.Controls.Add(Me.lblProgFRegione3)
        Me.Controls.Add(Me.lblProgFRegione2)
        Me.Controls.Add(Me.lblProgFRegione1)
        Me.Controls.Add(Me.lblProgNetto12)
        Me.Controls.Add(Me.lblProgNetto11)
        Me.Controls.Add(Me.lblProgNetto10)
        Me.Controls.Add(Me.lblProgNetto9)
        Me.Controls.Add(Me.lblProgNetto8)
        Me.Controls.Add(Me.lblProgNetto7)
        Me.Controls.Add(Me.lblProgNetto6)
        Me.Controls.Add(Me.lblProgNetto5)
        Me.Controls.Add(Me.lblProgNetto4)
        Me.Controls.Add(Me.lblProgNetto3)
        Me.Controls.Add(Me.lblProgNetto2)
        Me.Controls.Add(Me.lblProgNetto1)
        Me.Controls.Add(Me.lblProgEsami12)
        Me.Controls.Add(Me.lblProgEsami11)
        Me.Controls.Add(Me.lblProgEsami10)
        Me.Controls.Add(Me.lblProgEsami9)
        Me.Controls.Add(Me.lblProgEsami8)
        Me.Controls.Add(Me.lblProgEsami7)
        Me.Controls.Add(Me.lblProgEsami6)
        Me.Controls.Add(Me.lblProgEsami5)
        Me.Controls.Add(Me.lblProgEsami4)
        Me.Controls.Add(Me.lblProgEsami3)
        Me.Controls.Add(Me.lblProgEsami2)
        Me.Controls.Add(Me.lblProgEsami1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblId)
        Me.Controls.Add(Me.numAnnoGestione)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.tbar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.lblFRegione12)
        Me.Controls.Add(Me.lblFRegione11)
        Me.Controls.Add(Me.lblFRegione10)
        Me.Controls.Add(Me.lblFRegione9)
        Me.Controls.Add(Me.lblFRegione8)
        Me.Controls.Add(Me.lblFRegione7)
        Me.Controls.Add(Me.lblFRegione6)
        Me.Controls.Add(Me.lblFRegione5)
        Me.Controls.Add(Me.lblFRegione4)
        Me.Controls.Add(Me.lblFRegione3)
        Me.Controls.Add(Me.lblFRegione2)
        Me.Controls.Add(Me.lblFRegione1)
        Me.Controls.Add(Me.lblNetto12)
        Me.Controls.Add(Me.lblNetto11)
        Me.Controls.Add(Me.lblNetto10)
        Me.Controls.Add(Me.lblNetto9)
        Me.Controls.Add(Me.lblNetto8)
        Me.Controls.Add(Me.lblNetto7)
        Me.Controls.Add(Me.lblNetto6)
        Me.Controls.Add(Me.lblNetto5)
        Me.Controls.Add(Me.lblNetto4)
        Me.Controls.Add(Me.lblNetto3)
        Me.Controls.Add(Me.lblNetto2)
        Me.Controls.Add(Me.lblNetto1)
        Me.Controls.Add(Me.lblLordo12)
        Me.Controls.Add(Me.lblLordo11)
        Me.Controls.Add(Me.lblLordo10)
        Me.Controls.Add(Me.lblLordo9)
        Me.Controls.Add(Me.lblLordo8)
        Me.Controls.Add(Me.lblLordo7)
        Me.Controls.Add(Me.lblLordo6)
        Me.Controls.Add(Me.lblLordo5)
        Me.Controls.Add(Me.lblLordo4)
        Me.Controls.Add(Me.lblLordo3)
        Me.Controls.Add(Me.lblLordo2)
        Me.Controls.Add(Me.lblLordo1)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.txtBudgetFRegione)
        Me.Controls.Add(Me.txtBudgetNetto)
        Me.Controls.Add(Me.txtBudgetLordo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNumEsami)
        Me.Name = "XfrmBudgetAnnuali"
        Me.Text = "Budget Annuale"
        CType(Me.txtNumEsami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBudgetLordo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBudgetNetto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBudgetFRegione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbar.ResumeLayout(False)
        Me.tbar.PerformLayout()
        CType(Me.numAnnoGestione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
