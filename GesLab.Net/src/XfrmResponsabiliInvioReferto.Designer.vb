<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmResponsabiliInvioReferto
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmResponsabiliInvioReferto))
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
        Me.grpDati = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCertificato = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRuolo = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodFisc = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblId = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNominativo = New DevExpress.XtraEditors.TextEdit()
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
        CType(Me.grpDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDati.SuspendLayout()
        CType(Me.txtCertificato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRuolo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodFisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNominativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDati
        '
        Me.grpDati.Controls.Add(Me.LabelControl5)
        Me.grpDati.Controls.Add(Me.txtCertificato)
        Me.grpDati.Controls.Add(Me.LabelControl4)
        Me.grpDati.Controls.Add(Me.txtRuolo)
        Me.grpDati.Controls.Add(Me.txtPinCode)
        Me.grpDati.Controls.Add(Me.txtCodFisc)
        Me.grpDati.Controls.Add(Me.LabelControl3)
        Me.grpDati.Controls.Add(Me.LabelControl1)
        Me.grpDati.Controls.Add(Me.lblId)
        Me.grpDati.Controls.Add(Me.LabelControl2)
        Me.grpDati.Controls.Add(Me.txtNominativo)
        Me.grpDati.Location = New System.Drawing.Point(12, 57)
        Me.grpDati.Name = "grpDati"
        Me.grpDati.Size = New System.Drawing.Size(594, 147)
        Me.grpDati.TabIndex = 10
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(6, 115)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl5.TabIndex = 84
        Me.LabelControl5.Text = "Certificato"
        '
        'txtCertificato
        '
        Me.txtCertificato.Location = New System.Drawing.Point(88, 111)
        Me.txtCertificato.Name = "txtCertificato"
        Me.txtCertificato.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificato.Properties.Appearance.Options.UseFont = True
        Me.txtCertificato.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtCertificato.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtCertificato.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCertificato.Properties.ReadOnly = True
        Me.txtCertificato.Size = New System.Drawing.Size(275, 22)
        Me.txtCertificato.TabIndex = 83
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(6, 89)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl4.TabIndex = 79
        Me.LabelControl4.Text = "Ruolo FSE"
        '
        'txtRuolo
        '
        Me.txtRuolo.Location = New System.Drawing.Point(88, 83)
        Me.txtRuolo.Name = "txtRuolo"
        Me.txtRuolo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRuolo.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtRuolo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, False, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtRuolo.Properties.ReadOnly = True
        Me.txtRuolo.Size = New System.Drawing.Size(493, 22)
        Me.txtRuolo.TabIndex = 78
        '
        'txtPinCode
        '
        Me.txtPinCode.EnterMoveNextControl = True
        Me.txtPinCode.Location = New System.Drawing.Point(293, 56)
        Me.txtPinCode.Name = "txtPinCode"
        Me.txtPinCode.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtPinCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPinCode.Properties.MaxLength = 25
        Me.txtPinCode.Properties.ReadOnly = True
        Me.txtPinCode.Size = New System.Drawing.Size(206, 20)
        Me.txtPinCode.TabIndex = 10
        '
        'txtCodFisc
        '
        Me.txtCodFisc.EditValue = ""
        Me.txtCodFisc.EnterMoveNextControl = True
        Me.txtCodFisc.Location = New System.Drawing.Point(88, 57)
        Me.txtCodFisc.Name = "txtCodFisc"
        Me.txtCodFisc.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtCodFisc.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCodFisc.Properties.MaxLength = 16
        Me.txtCodFisc.Properties.ReadOnly = True
        Me.txtCodFisc.Size = New System.Drawing.Size(156, 20)
        Me.txtCodFisc.TabIndex = 9
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(250, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Pincode"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(6, 60)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Codice Fiscale"
        '
        'lblId
        '
        Me.lblId.Appearance.BackColor = System.Drawing.Color.White
        Me.lblId.Appearance.Options.UseBackColor = True
        Me.lblId.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblId.Location = New System.Drawing.Point(517, 55)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(64, 21)
        Me.lblId.TabIndex = 4
        Me.lblId.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(6, 33)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Nominativo"
        '
        'txtNominativo
        '
        Me.txtNominativo.EnterMoveNextControl = True
        Me.txtNominativo.Location = New System.Drawing.Point(88, 29)
        Me.txtNominativo.Name = "txtNominativo"
        Me.txtNominativo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.txtNominativo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtNominativo.Properties.MaxLength = 100
        Me.txtNominativo.Properties.ReadOnly = True
        Me.txtNominativo.Size = New System.Drawing.Size(493, 20)
        Me.txtNominativo.TabIndex = 1
        '
        'tbar
        '
        Me.tbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuovo, Me.ToolStripSeparator1, Me.btnModifica, Me.ToolStripSeparator2, Me.btnSalva, Me.ToolStripSeparator3, Me.btnAnnulla, Me.ToolStripSeparator4, Me.btnElimina, Me.ToolStripSeparator5, Me.btnElenco, Me.ToolStripSeparator6, Me.btnScorriIndietro, Me.btnScorriAvanti, Me.ToolStripSeparator7, Me.btnChiudi, Me.ToolStripSeparator8})
        Me.tbar.Location = New System.Drawing.Point(0, 0)
        Me.tbar.Name = "tbar"
        Me.tbar.Size = New System.Drawing.Size(618, 54)
        Me.tbar.TabIndex = 11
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
        'XfrmResponsabiliInvioReferto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 218)
        Me.Controls.Add(Me.tbar)
        Me.Controls.Add(Me.grpDati)
        Me.IconOptions.Image = CType(resources.GetObject("XfrmResponsabiliInvioReferto.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmResponsabiliInvioReferto"
        Me.Text = "Responsabili Invio"
        CType(Me.grpDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDati.ResumeLayout(False)
        Me.grpDati.PerformLayout()
        CType(Me.txtCertificato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRuolo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodFisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNominativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbar.ResumeLayout(False)
        Me.tbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpDati As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNominativo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCodFisc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbar As Windows.Forms.ToolStrip
    Friend WithEvents btnNuovo As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnModifica As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalva As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAnnulla As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnElimina As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnElenco As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnScorriIndietro As Windows.Forms.ToolStripButton
    Friend WithEvents btnScorriAvanti As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnChiudi As Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As Windows.Forms.ToolStripSeparator
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRuolo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtCertificato As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
End Class
