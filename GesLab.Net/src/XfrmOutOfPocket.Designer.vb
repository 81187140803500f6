<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmOutOfPocket
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmOutOfPocket))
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
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.grpPulsanti = New System.Windows.Forms.GroupBox()
        Me.btnCerca = New DevExpress.XtraEditors.SimpleButton()
        Me.btnElimina = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAzzera = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNuovaRicetta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCodNazionale = New System.Windows.Forms.Label()
        Me.lblBra = New System.Windows.Forms.Label()
        Me.btnAddEsame = New DevExpress.XtraEditors.SimpleButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblPrezzoEsame = New System.Windows.Forms.Label()
        Me.lblDescrizioneEsame = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCodiceEsame = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtQtaEsame = New DevExpress.XtraEditors.SpinEdit()
        Me.grpVisita = New System.Windows.Forms.GroupBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.txtTotEsami = New DevExpress.XtraEditors.CalcEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMedicoEsecutore = New DevExpress.XtraEditors.ButtonEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCodDiagnosiPrincipale = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtDataCompilazione = New DevExpress.XtraEditors.DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.idProg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.descesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpPaziente = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCodIstat = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtCapPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.txtPrPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodFiscPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtIndirizzoPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLocalitaPaziente = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNomePaziente = New DevExpress.XtraEditors.ButtonEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodRegione = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtCodAsl = New DevExpress.XtraEditors.ButtonEdit()
        Me.grpPulsanti.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtCodiceEsame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQtaEsame.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVisita.SuspendLayout()
        CType(Me.txtTotEsami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMedicoEsecutore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodDiagnosiPrincipale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataCompilazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataCompilazione.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaziente.SuspendLayout()
        CType(Me.txtCodIstat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCapPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndirizzoPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocalitaPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomePaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodRegione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodAsl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpPulsanti
        '
        Me.grpPulsanti.BackColor = System.Drawing.Color.Silver
        Me.grpPulsanti.Controls.Add(Me.btnCerca)
        Me.grpPulsanti.Controls.Add(Me.btnElimina)
        Me.grpPulsanti.Controls.Add(Me.btnAzzera)
        Me.grpPulsanti.Controls.Add(Me.btnNuovaRicetta)
        Me.grpPulsanti.Controls.Add(Me.btnChiudi)
        Me.grpPulsanti.Location = New System.Drawing.Point(922, 12)
        Me.grpPulsanti.Name = "grpPulsanti"
        Me.grpPulsanti.Size = New System.Drawing.Size(91, 402)
        Me.grpPulsanti.TabIndex = 1
        Me.grpPulsanti.TabStop = False
        '
        'btnCerca
        '
        Me.btnCerca.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnCerca.ImageOptions.Image = CType(resources.GetObject("btnCerca.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCerca.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnCerca.Location = New System.Drawing.Point(6, 84)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(82, 58)
        Me.btnCerca.TabIndex = 6
        Me.btnCerca.Text = "Cerca"
        '
        'btnElimina
        '
        Me.btnElimina.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnElimina.ImageOptions.Image = CType(resources.GetObject("btnElimina.ImageOptions.Image"), System.Drawing.Image)
        Me.btnElimina.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnElimina.Location = New System.Drawing.Point(6, 212)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(82, 58)
        Me.btnElimina.TabIndex = 5
        Me.btnElimina.Text = "Elimina Visita"
        '
        'btnAzzera
        '
        Me.btnAzzera.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnAzzera.ImageOptions.Image = CType(resources.GetObject("btnAzzera.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAzzera.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAzzera.Location = New System.Drawing.Point(6, 20)
        Me.btnAzzera.Name = "btnAzzera"
        Me.btnAzzera.Size = New System.Drawing.Size(82, 58)
        Me.btnAzzera.TabIndex = 2
        Me.btnAzzera.Text = "Azzera Campi"
        '
        'btnNuovaRicetta
        '
        Me.btnNuovaRicetta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnNuovaRicetta.ImageOptions.Image = CType(resources.GetObject("btnNuovaRicetta.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNuovaRicetta.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnNuovaRicetta.Location = New System.Drawing.Point(6, 148)
        Me.btnNuovaRicetta.Name = "btnNuovaRicetta"
        Me.btnNuovaRicetta.Size = New System.Drawing.Size(82, 58)
        Me.btnNuovaRicetta.TabIndex = 3
        Me.btnNuovaRicetta.Text = "Salva Visita"
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnChiudi.Location = New System.Drawing.Point(6, 336)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(82, 58)
        Me.btnChiudi.TabIndex = 4
        Me.btnChiudi.Text = "Chiudi"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCodNazionale)
        Me.GroupBox1.Controls.Add(Me.lblBra)
        Me.GroupBox1.Controls.Add(Me.btnAddEsame)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lblPrezzoEsame)
        Me.GroupBox1.Controls.Add(Me.lblDescrizioneEsame)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtCodiceEsame)
        Me.GroupBox1.Controls.Add(Me.txtQtaEsame)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 360)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(903, 54)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Esame"
        '
        'lblCodNazionale
        '
        Me.lblCodNazionale.BackColor = System.Drawing.Color.White
        Me.lblCodNazionale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCodNazionale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodNazionale.Location = New System.Drawing.Point(664, 34)
        Me.lblCodNazionale.Name = "lblCodNazionale"
        Me.lblCodNazionale.Size = New System.Drawing.Size(53, 24)
        Me.lblCodNazionale.TabIndex = 24
        Me.lblCodNazionale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCodNazionale.Visible = False
        '
        'lblBra
        '
        Me.lblBra.BackColor = System.Drawing.Color.White
        Me.lblBra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBra.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBra.Location = New System.Drawing.Point(625, 34)
        Me.lblBra.Name = "lblBra"
        Me.lblBra.Size = New System.Drawing.Size(41, 24)
        Me.lblBra.TabIndex = 23
        Me.lblBra.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBra.Visible = False
        '
        'btnAddEsame
        '
        Me.btnAddEsame.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnAddEsame.ImageOptions.Image = CType(resources.GetObject("btnAddEsame.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAddEsame.Location = New System.Drawing.Point(806, 21)
        Me.btnAddEsame.Name = "btnAddEsame"
        Me.btnAddEsame.Size = New System.Drawing.Size(80, 22)
        Me.btnAddEsame.TabIndex = 4
        Me.btnAddEsame.Text = "Add Esame"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(705, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 16)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Qtà"
        '
        'lblPrezzoEsame
        '
        Me.lblPrezzoEsame.BackColor = System.Drawing.Color.White
        Me.lblPrezzoEsame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrezzoEsame.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrezzoEsame.Location = New System.Drawing.Point(622, 20)
        Me.lblPrezzoEsame.Name = "lblPrezzoEsame"
        Me.lblPrezzoEsame.Size = New System.Drawing.Size(79, 24)
        Me.lblPrezzoEsame.TabIndex = 2
        Me.lblPrezzoEsame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescrizioneEsame
        '
        Me.lblDescrizioneEsame.BackColor = System.Drawing.Color.White
        Me.lblDescrizioneEsame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescrizioneEsame.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrizioneEsame.Location = New System.Drawing.Point(187, 20)
        Me.lblDescrizioneEsame.Name = "lblDescrizioneEsame"
        Me.lblDescrizioneEsame.Size = New System.Drawing.Size(432, 24)
        Me.lblDescrizioneEsame.TabIndex = 1
        Me.lblDescrizioneEsame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Codice"
        '
        'txtCodiceEsame
        '
        Me.txtCodiceEsame.EditValue = ""
        Me.txtCodiceEsame.Location = New System.Drawing.Point(59, 19)
        Me.txtCodiceEsame.Name = "txtCodiceEsame"
        Me.txtCodiceEsame.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceEsame.Properties.Appearance.Options.UseFont = True
        Me.txtCodiceEsame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodiceEsame.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtCodiceEsame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCodiceEsame.Properties.MaxLength = 10
        Me.txtCodiceEsame.Size = New System.Drawing.Size(123, 24)
        Me.txtCodiceEsame.TabIndex = 0
        '
        'txtQtaEsame
        '
        Me.txtQtaEsame.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtQtaEsame.Location = New System.Drawing.Point(739, 21)
        Me.txtQtaEsame.Name = "txtQtaEsame"
        Me.txtQtaEsame.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtaEsame.Properties.Appearance.Options.UseFont = True
        Me.txtQtaEsame.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQtaEsame.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtQtaEsame.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtQtaEsame.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtQtaEsame.Properties.MaxLength = 16
        Me.txtQtaEsame.Size = New System.Drawing.Size(61, 24)
        Me.txtQtaEsame.TabIndex = 3
        '
        'grpVisita
        '
        Me.grpVisita.Controls.Add(Me.lblId)
        Me.grpVisita.Controls.Add(Me.txtTotEsami)
        Me.grpVisita.Controls.Add(Me.Label6)
        Me.grpVisita.Controls.Add(Me.txtMedicoEsecutore)
        Me.grpVisita.Controls.Add(Me.Label2)
        Me.grpVisita.Controls.Add(Me.Label21)
        Me.grpVisita.Controls.Add(Me.txtCodDiagnosiPrincipale)
        Me.grpVisita.Controls.Add(Me.txtDataCompilazione)
        Me.grpVisita.Controls.Add(Me.Label5)
        Me.grpVisita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpVisita.Location = New System.Drawing.Point(10, 12)
        Me.grpVisita.Name = "grpVisita"
        Me.grpVisita.Size = New System.Drawing.Size(396, 155)
        Me.grpVisita.TabIndex = 0
        Me.grpVisita.TabStop = False
        Me.grpVisita.Text = "Dati Visita"
        '
        'lblId
        '
        Me.lblId.BackColor = System.Drawing.Color.White
        Me.lblId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblId.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(347, 109)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(41, 24)
        Me.lblId.TabIndex = 70
        Me.lblId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblId.Visible = False
        '
        'txtTotEsami
        '
        Me.txtTotEsami.Location = New System.Drawing.Point(60, 104)
        Me.txtTotEsami.Name = "txtTotEsami"
        Me.txtTotEsami.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotEsami.Properties.Appearance.Options.UseFont = True
        Me.txtTotEsami.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotEsami.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtTotEsami.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtTotEsami.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtTotEsami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotEsami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtTotEsami.Size = New System.Drawing.Size(128, 22)
        Me.txtTotEsami.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(2, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "Totale"
        '
        'txtMedicoEsecutore
        '
        Me.txtMedicoEsecutore.EditValue = ""
        Me.txtMedicoEsecutore.Location = New System.Drawing.Point(60, 76)
        Me.txtMedicoEsecutore.Name = "txtMedicoEsecutore"
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.txtMedicoEsecutore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtMedicoEsecutore.Properties.MaxLength = 5
        Me.txtMedicoEsecutore.Properties.ReadOnly = True
        Me.txtMedicoEsecutore.Size = New System.Drawing.Size(328, 22)
        Me.txtMedicoEsecutore.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Esecutore"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(2, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 13)
        Me.Label21.TabIndex = 65
        Me.Label21.Text = "Diagnosi"
        '
        'txtCodDiagnosiPrincipale
        '
        Me.txtCodDiagnosiPrincipale.EditValue = ""
        Me.txtCodDiagnosiPrincipale.Location = New System.Drawing.Point(59, 48)
        Me.txtCodDiagnosiPrincipale.Name = "txtCodDiagnosiPrincipale"
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtCodDiagnosiPrincipale.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCodDiagnosiPrincipale.Properties.MaxLength = 5
        Me.txtCodDiagnosiPrincipale.Properties.ReadOnly = True
        Me.txtCodDiagnosiPrincipale.Size = New System.Drawing.Size(329, 22)
        Me.txtCodDiagnosiPrincipale.TabIndex = 1
        '
        'txtDataCompilazione
        '
        Me.txtDataCompilazione.EditValue = Nothing
        Me.txtDataCompilazione.Location = New System.Drawing.Point(60, 17)
        Me.txtDataCompilazione.Name = "txtDataCompilazione"
        Me.txtDataCompilazione.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtDataCompilazione.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataCompilazione.Properties.Appearance.Options.UseBackColor = True
        Me.txtDataCompilazione.Properties.Appearance.Options.UseFont = True
        Me.txtDataCompilazione.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDataCompilazione.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), System.Drawing.Image)
        Me.txtDataCompilazione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtDataCompilazione.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtDataCompilazione.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Vista
        Me.txtDataCompilazione.Properties.MaskSettings.Set("mask", "d")
        Me.txtDataCompilazione.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.False
        Me.txtDataCompilazione.Size = New System.Drawing.Size(95, 22)
        Me.txtDataCompilazione.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(2, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Data "
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.gridVista)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 173)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(902, 181)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Elenco Esami"
        '
        'gridVista
        '
        Me.gridVista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridVista.Location = New System.Drawing.Point(8, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(888, 158)
        Me.gridVista.TabIndex = 0
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.idProg, Me.codiceesame, Me.descesame, Me.qta})
        Me.grdVista.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowFooter = True
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'idProg
        '
        Me.idProg.Caption = "idProg"
        Me.idProg.Name = "idProg"
        '
        'codiceesame
        '
        Me.codiceesame.Caption = "Cod.Esame"
        Me.codiceesame.FieldName = "codProdPrest"
        Me.codiceesame.Name = "codiceesame"
        Me.codiceesame.Visible = True
        Me.codiceesame.VisibleIndex = 0
        Me.codiceesame.Width = 100
        '
        'descesame
        '
        Me.descesame.Caption = "Descrizione Esame"
        Me.descesame.FieldName = "descrizioneEsame"
        Me.descesame.Name = "descesame"
        Me.descesame.Visible = True
        Me.descesame.VisibleIndex = 1
        Me.descesame.Width = 500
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
        'grpPaziente
        '
        Me.grpPaziente.Controls.Add(Me.txtCodAsl)
        Me.grpPaziente.Controls.Add(Me.txtCodRegione)
        Me.grpPaziente.Controls.Add(Me.Label8)
        Me.grpPaziente.Controls.Add(Me.Label7)
        Me.grpPaziente.Controls.Add(Me.Label19)
        Me.grpPaziente.Controls.Add(Me.txtCodIstat)
        Me.grpPaziente.Controls.Add(Me.txtCapPaziente)
        Me.grpPaziente.Controls.Add(Me.txtPrPaziente)
        Me.grpPaziente.Controls.Add(Me.Label1)
        Me.grpPaziente.Controls.Add(Me.txtCodFiscPaziente)
        Me.grpPaziente.Controls.Add(Me.Label9)
        Me.grpPaziente.Controls.Add(Me.txtIndirizzoPaziente)
        Me.grpPaziente.Controls.Add(Me.Label3)
        Me.grpPaziente.Controls.Add(Me.Label4)
        Me.grpPaziente.Controls.Add(Me.txtLocalitaPaziente)
        Me.grpPaziente.Controls.Add(Me.txtNomePaziente)
        Me.grpPaziente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpPaziente.Location = New System.Drawing.Point(412, 13)
        Me.grpPaziente.Name = "grpPaziente"
        Me.grpPaziente.Size = New System.Drawing.Size(501, 154)
        Me.grpPaziente.TabIndex = 1
        Me.grpPaziente.TabStop = False
        Me.grpPaziente.Text = "Dati Paziente"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label19.Location = New System.Drawing.Point(8, 132)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 13)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Cod.ISTAT"
        '
        'txtCodIstat
        '
        Me.txtCodIstat.Location = New System.Drawing.Point(90, 128)
        Me.txtCodIstat.Name = "txtCodIstat"
        Me.txtCodIstat.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodIstat.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions8.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), System.Drawing.Image)
        Me.txtCodIstat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCodIstat.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.txtCodIstat.Properties.MaskSettings.Set("mask", "\d+")
        Me.txtCodIstat.Size = New System.Drawing.Size(96, 22)
        Me.txtCodIstat.TabIndex = 18
        '
        'txtCapPaziente
        '
        Me.txtCapPaziente.Location = New System.Drawing.Point(90, 101)
        Me.txtCapPaziente.Name = "txtCapPaziente"
        Me.txtCapPaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCapPaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCapPaziente.Size = New System.Drawing.Size(68, 20)
        Me.txtCapPaziente.TabIndex = 3
        '
        'txtPrPaziente
        '
        Me.txtPrPaziente.Location = New System.Drawing.Point(451, 101)
        Me.txtPrPaziente.Name = "txtPrPaziente"
        Me.txtPrPaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPrPaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPrPaziente.Size = New System.Drawing.Size(44, 20)
        Me.txtPrPaziente.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Codice Fiscale"
        '
        'txtCodFiscPaziente
        '
        Me.txtCodFiscPaziente.EditValue = ""
        Me.txtCodFiscPaziente.EnterMoveNextControl = True
        Me.txtCodFiscPaziente.Location = New System.Drawing.Point(90, 20)
        Me.txtCodFiscPaziente.Name = "txtCodFiscPaziente"
        Me.txtCodFiscPaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscPaziente.Properties.Appearance.Options.UseFont = True
        Me.txtCodFiscPaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodFiscPaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCodFiscPaziente.Properties.MaxLength = 16
        Me.txtCodFiscPaziente.Size = New System.Drawing.Size(404, 24)
        Me.txtCodFiscPaziente.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(6, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Cap/Comune/Pr"
        '
        'txtIndirizzoPaziente
        '
        Me.txtIndirizzoPaziente.Location = New System.Drawing.Point(90, 75)
        Me.txtIndirizzoPaziente.Name = "txtIndirizzoPaziente"
        Me.txtIndirizzoPaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtIndirizzoPaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtIndirizzoPaziente.Size = New System.Drawing.Size(404, 20)
        Me.txtIndirizzoPaziente.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(6, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Indirizzo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(6, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Cognome/Nome"
        '
        'txtLocalitaPaziente
        '
        Me.txtLocalitaPaziente.Location = New System.Drawing.Point(162, 100)
        Me.txtLocalitaPaziente.Name = "txtLocalitaPaziente"
        Me.txtLocalitaPaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLocalitaPaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions9.Image = CType(resources.GetObject("EditorButtonImageOptions9.Image"), System.Drawing.Image)
        Me.txtLocalitaPaziente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtLocalitaPaziente.Size = New System.Drawing.Size(283, 22)
        Me.txtLocalitaPaziente.TabIndex = 4
        '
        'txtNomePaziente
        '
        Me.txtNomePaziente.Location = New System.Drawing.Point(90, 49)
        Me.txtNomePaziente.Name = "txtNomePaziente"
        Me.txtNomePaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNomePaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions10.Image = CType(resources.GetObject("EditorButtonImageOptions10.Image"), System.Drawing.Image)
        Me.txtNomePaziente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtNomePaziente.Size = New System.Drawing.Size(404, 22)
        Me.txtNomePaziente.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(192, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Cod.Regione res."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(374, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Cod.ASL"
        '
        'txtCodRegione
        '
        Me.txtCodRegione.Location = New System.Drawing.Point(289, 128)
        Me.txtCodRegione.Name = "txtCodRegione"
        Me.txtCodRegione.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodRegione.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions7.Image = CType(resources.GetObject("EditorButtonImageOptions7.Image"), System.Drawing.Image)
        Me.txtCodRegione.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCodRegione.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.txtCodRegione.Properties.MaskSettings.Set("mask", "\d+")
        Me.txtCodRegione.Size = New System.Drawing.Size(81, 22)
        Me.txtCodRegione.TabIndex = 22
        '
        'txtCodAsl
        '
        Me.txtCodAsl.Location = New System.Drawing.Point(420, 128)
        Me.txtCodAsl.Name = "txtCodAsl"
        Me.txtCodAsl.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodAsl.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions6.Image = CType(resources.GetObject("EditorButtonImageOptions6.Image"), System.Drawing.Image)
        Me.txtCodAsl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtCodAsl.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.RegExpMaskManager))
        Me.txtCodAsl.Properties.MaskSettings.Set("mask", "\d+")
        Me.txtCodAsl.Size = New System.Drawing.Size(74, 22)
        Me.txtCodAsl.TabIndex = 23
        '
        'XfrmOutOfPocket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 417)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPaziente)
        Me.Controls.Add(Me.grpVisita)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpPulsanti)
        Me.Name = "XfrmOutOfPocket"
        Me.Text = "Dati Out Of Pocket"
        Me.grpPulsanti.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtCodiceEsame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtaEsame.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVisita.ResumeLayout(False)
        Me.grpVisita.PerformLayout()
        CType(Me.txtTotEsami.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMedicoEsecutore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodDiagnosiPrincipale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataCompilazione.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataCompilazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaziente.ResumeLayout(False)
        Me.grpPaziente.PerformLayout()
        CType(Me.txtCodIstat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCapPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndirizzoPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocalitaPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomePaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodRegione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodAsl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPulsanti As System.Windows.Forms.GroupBox
    Friend WithEvents btnElimina As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAzzera As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNuovaRicetta As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnChiudi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCodNazionale As System.Windows.Forms.Label
    Friend WithEvents lblBra As System.Windows.Forms.Label
    Friend WithEvents btnAddEsame As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblPrezzoEsame As System.Windows.Forms.Label
    Friend WithEvents lblDescrizioneEsame As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCodiceEsame As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtQtaEsame As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents grpVisita As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCodDiagnosiPrincipale As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtDataCompilazione As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents idProg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents codiceesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents descesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents qta As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpPaziente As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodFiscPaziente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIndirizzoPaziente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLocalitaPaziente As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNomePaziente As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtMedicoEsecutore As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotEsami As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtCapPaziente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPrPaziente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnCerca As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCodIstat As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtCodAsl As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtCodRegione As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
