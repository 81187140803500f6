<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmUtenti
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
    'Può essere modificata in Progettazione Windows Form.  Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmUtenti))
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
        Me.grpDati = New DevExpress.XtraEditors.GroupControl()
        Me.chkChangePwd = New System.Windows.Forms.CheckBox()
        Me.txtDataScadenza = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMedico = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbTipoUtente = New System.Windows.Forms.ComboBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAzienda = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtUser = New DevExpress.XtraEditors.TextEdit()
        Me.lblId = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.tbar.SuspendLayout()
        CType(Me.grpDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDati.SuspendLayout()
        CType(Me.txtDataScadenza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataScadenza.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbar
        '
        Me.tbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuovo, Me.ToolStripSeparator1, Me.btnModifica, Me.ToolStripSeparator2, Me.btnSalva, Me.ToolStripSeparator3, Me.btnAnnulla, Me.ToolStripSeparator4, Me.btnElimina, Me.ToolStripSeparator5, Me.btnElenco, Me.ToolStripSeparator6, Me.btnScorriIndietro, Me.btnScorriAvanti, Me.ToolStripSeparator7, Me.btnChiudi, Me.ToolStripSeparator8})
        Me.tbar.Location = New System.Drawing.Point(0, 0)
        Me.tbar.Name = "tbar"
        Me.tbar.Size = New System.Drawing.Size(648, 54)
        Me.tbar.TabIndex = 8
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
        'grpDati
        '
        Me.grpDati.Controls.Add(Me.chkChangePwd)
        Me.grpDati.Controls.Add(Me.txtDataScadenza)
        Me.grpDati.Controls.Add(Me.LabelControl5)
        Me.grpDati.Controls.Add(Me.txtMedico)
        Me.grpDati.Controls.Add(Me.LabelControl3)
        Me.grpDati.Controls.Add(Me.LabelControl4)
        Me.grpDati.Controls.Add(Me.cmbTipoUtente)
        Me.grpDati.Controls.Add(Me.LabelControl1)
        Me.grpDati.Controls.Add(Me.txtAzienda)
        Me.grpDati.Controls.Add(Me.LabelControl8)
        Me.grpDati.Controls.Add(Me.txtUser)
        Me.grpDati.Controls.Add(Me.lblId)
        Me.grpDati.Controls.Add(Me.LabelControl2)
        Me.grpDati.Controls.Add(Me.txtPassword)
        Me.grpDati.Location = New System.Drawing.Point(12, 68)
        Me.grpDati.Name = "grpDati"
        Me.grpDati.Size = New System.Drawing.Size(624, 253)
        Me.grpDati.TabIndex = 9
        '
        'chkChangePwd
        '
        Me.chkChangePwd.AutoSize = True
        Me.chkChangePwd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChangePwd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChangePwd.Location = New System.Drawing.Point(386, 46)
        Me.chkChangePwd.Name = "chkChangePwd"
        Me.chkChangePwd.Size = New System.Drawing.Size(228, 17)
        Me.chkChangePwd.TabIndex = 54
        Me.chkChangePwd.Text = "Cambio password prossimo accesso"
        Me.chkChangePwd.UseVisualStyleBackColor = True
        Me.chkChangePwd.Visible = False
        '
        'txtDataScadenza
        '
        Me.txtDataScadenza.EditValue = Nothing
        Me.txtDataScadenza.Location = New System.Drawing.Point(484, 82)
        Me.txtDataScadenza.Name = "txtDataScadenza"
        Me.txtDataScadenza.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtDataScadenza.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataScadenza.Properties.Appearance.Options.UseBackColor = True
        Me.txtDataScadenza.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtDataScadenza.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtDataScadenza.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.txtDataScadenza.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Vista
        Me.txtDataScadenza.Properties.MaskSettings.Set("mask", "d")
        Me.txtDataScadenza.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtDataScadenza.Size = New System.Drawing.Size(130, 26)
        Me.txtDataScadenza.TabIndex = 53
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(346, 90)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(121, 13)
        Me.LabelControl5.TabIndex = 52
        Me.LabelControl5.Text = "Data Scadenza Password"
        '
        'txtMedico
        '
        Me.txtMedico.Location = New System.Drawing.Point(104, 201)
        Me.txtMedico.Name = "txtMedico"
        Me.txtMedico.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedico.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.txtMedico.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtMedico.Properties.ReadOnly = True
        Me.txtMedico.Size = New System.Drawing.Size(510, 26)
        Me.txtMedico.TabIndex = 51
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Options.UseTextOptions = True
        Me.LabelControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(5, 193)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(93, 42)
        Me.LabelControl3.TabIndex = 50
        Me.LabelControl3.Text = "Medico di Struttura Associato"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(5, 128)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl4.TabIndex = 49
        Me.LabelControl4.Text = "Tipo Utente"
        '
        'cmbTipoUtente
        '
        Me.cmbTipoUtente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoUtente.Enabled = False
        Me.cmbTipoUtente.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoUtente.FormattingEnabled = True
        Me.cmbTipoUtente.Items.AddRange(New Object() {"Amministratore", "Utente Generico", "Utente Collegato"})
        Me.cmbTipoUtente.Location = New System.Drawing.Point(104, 123)
        Me.cmbTipoUtente.Name = "cmbTipoUtente"
        Me.cmbTipoUtente.Size = New System.Drawing.Size(290, 27)
        Me.cmbTipoUtente.TabIndex = 2
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(5, 174)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(93, 13)
        Me.LabelControl1.TabIndex = 47
        Me.LabelControl1.Text = "Struttura Associata"
        '
        'txtAzienda
        '
        Me.txtAzienda.Location = New System.Drawing.Point(104, 166)
        Me.txtAzienda.Name = "txtAzienda"
        Me.txtAzienda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAzienda.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        Me.txtAzienda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default]), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.txtAzienda.Properties.ReadOnly = True
        Me.txtAzienda.Size = New System.Drawing.Size(510, 26)
        Me.txtAzienda.TabIndex = 3
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(5, 51)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(63, 13)
        Me.LabelControl8.TabIndex = 45
        Me.LabelControl8.Text = "Nome Utente"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(104, 43)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Properties.Appearance.Options.UseFont = True
        Me.txtUser.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtUser.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUser.Properties.MaxLength = 20
        Me.txtUser.Properties.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(236, 26)
        Me.txtUser.TabIndex = 0
        '
        'lblId
        '
        Me.lblId.Appearance.BackColor = System.Drawing.Color.White
        Me.lblId.Appearance.Options.UseBackColor = True
        Me.lblId.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblId.Location = New System.Drawing.Point(115, 21)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(64, 21)
        Me.lblId.TabIndex = 4
        Me.lblId.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(5, 95)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(104, 82)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Properties.Appearance.Options.UseFont = True
        Me.txtPassword.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtPassword.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPassword.Properties.MaxLength = 20
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Properties.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(236, 26)
        Me.txtPassword.TabIndex = 1
        '
        'XfrmUtenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 338)
        Me.Controls.Add(Me.grpDati)
        Me.Controls.Add(Me.tbar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmUtenti.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmUtenti"
        Me.Text = "Anagrafica Utenti"
        Me.tbar.ResumeLayout(False)
        Me.tbar.PerformLayout()
        CType(Me.grpDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDati.ResumeLayout(False)
        Me.grpDati.PerformLayout()
        CType(Me.txtDataScadenza.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataScadenza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbar As ToolStrip
    Friend WithEvents btnNuovo As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnModifica As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnSalva As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents btnAnnulla As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents btnElimina As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents btnElenco As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents btnScorriIndietro As ToolStripButton
    Friend WithEvents btnScorriAvanti As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents btnChiudi As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents grpDati As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAzienda As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbTipoUtente As ComboBox
    Friend WithEvents txtMedico As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDataScadenza As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkChangePwd As System.Windows.Forms.CheckBox
End Class
