<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmIncassoPazienti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmIncassoPazienti))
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
        Me.btnSalva = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAnnulla = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdTipoDocumentoRicetta = New System.Windows.Forms.RadioButton()
        Me.rdTipoDocumentoPreventivo = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdContanti = New System.Windows.Forms.RadioButton()
        Me.rdBancomat = New System.Windows.Forms.RadioButton()
        Me.rdBonifico = New System.Windows.Forms.RadioButton()
        Me.rdAssegno = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMedico = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtData = New DevExpress.XtraEditors.DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtImporto = New DevExpress.XtraEditors.CalcEdit()
        Me.txtNote = New DevExpress.XtraEditors.TextEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNumDocumento = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtAnnoDocumento = New DevExpress.XtraEditors.TextEdit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.txtMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImporto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAnnoDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.ImageOptions.Image = CType(resources.GetObject("btnSalva.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalva.Location = New System.Drawing.Point(658, 224)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(128, 38)
        Me.btnSalva.TabIndex = 1
        Me.btnSalva.Text = "Aggiungi e Chiudi"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.ImageOptions.Image = CType(resources.GetObject("btnAnnulla.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnnulla.Location = New System.Drawing.Point(802, 224)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(123, 38)
        Me.btnAnnulla.TabIndex = 0
        Me.btnAnnulla.Text = "Chiudi"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtMedico)
        Me.GroupBox1.Controls.Add(Me.txtData)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtImporto)
        Me.GroupBox1.Controls.Add(Me.txtNote)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtNumDocumento)
        Me.GroupBox1.Controls.Add(Me.txtAnnoDocumento)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(913, 206)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(643, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 16)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Anno Documento"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rdTipoDocumentoRicetta)
        Me.Panel2.Controls.Add(Me.rdTipoDocumentoPreventivo)
        Me.Panel2.Location = New System.Drawing.Point(12, 101)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(239, 37)
        Me.Panel2.TabIndex = 87
        '
        'rdTipoDocumentoRicetta
        '
        Me.rdTipoDocumentoRicetta.AutoSize = True
        Me.rdTipoDocumentoRicetta.ForeColor = System.Drawing.Color.White
        Me.rdTipoDocumentoRicetta.Location = New System.Drawing.Point(3, 9)
        Me.rdTipoDocumentoRicetta.Name = "rdTipoDocumentoRicetta"
        Me.rdTipoDocumentoRicetta.Size = New System.Drawing.Size(73, 20)
        Me.rdTipoDocumentoRicetta.TabIndex = 82
        Me.rdTipoDocumentoRicetta.Text = "Ricetta"
        Me.rdTipoDocumentoRicetta.UseVisualStyleBackColor = True
        '
        'rdTipoDocumentoPreventivo
        '
        Me.rdTipoDocumentoPreventivo.AutoSize = True
        Me.rdTipoDocumentoPreventivo.Checked = True
        Me.rdTipoDocumentoPreventivo.ForeColor = System.Drawing.Color.White
        Me.rdTipoDocumentoPreventivo.Location = New System.Drawing.Point(139, 9)
        Me.rdTipoDocumentoPreventivo.Name = "rdTipoDocumentoPreventivo"
        Me.rdTipoDocumentoPreventivo.Size = New System.Drawing.Size(97, 20)
        Me.rdTipoDocumentoPreventivo.TabIndex = 84
        Me.rdTipoDocumentoPreventivo.TabStop = True
        Me.rdTipoDocumentoPreventivo.Text = "Preventivo"
        Me.rdTipoDocumentoPreventivo.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdContanti)
        Me.Panel1.Controls.Add(Me.rdBancomat)
        Me.Panel1.Controls.Add(Me.rdBonifico)
        Me.Panel1.Controls.Add(Me.rdAssegno)
        Me.Panel1.Location = New System.Drawing.Point(334, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(452, 38)
        Me.Panel1.TabIndex = 86
        '
        'rdContanti
        '
        Me.rdContanti.AutoSize = True
        Me.rdContanti.Checked = True
        Me.rdContanti.ForeColor = System.Drawing.Color.White
        Me.rdContanti.Location = New System.Drawing.Point(7, 10)
        Me.rdContanti.Name = "rdContanti"
        Me.rdContanti.Size = New System.Drawing.Size(81, 20)
        Me.rdContanti.TabIndex = 3
        Me.rdContanti.TabStop = True
        Me.rdContanti.Text = "Contanti"
        Me.rdContanti.UseVisualStyleBackColor = True
        '
        'rdBancomat
        '
        Me.rdBancomat.AutoSize = True
        Me.rdBancomat.ForeColor = System.Drawing.Color.White
        Me.rdBancomat.Location = New System.Drawing.Point(94, 10)
        Me.rdBancomat.Name = "rdBancomat"
        Me.rdBancomat.Size = New System.Drawing.Size(161, 20)
        Me.rdBancomat.TabIndex = 4
        Me.rdBancomat.Text = "Bancomat/C. Credito"
        Me.rdBancomat.UseVisualStyleBackColor = True
        '
        'rdBonifico
        '
        Me.rdBonifico.AutoSize = True
        Me.rdBonifico.ForeColor = System.Drawing.Color.White
        Me.rdBonifico.Location = New System.Drawing.Point(261, 10)
        Me.rdBonifico.Name = "rdBonifico"
        Me.rdBonifico.Size = New System.Drawing.Size(76, 20)
        Me.rdBonifico.TabIndex = 80
        Me.rdBonifico.Text = "Bonifico"
        Me.rdBonifico.UseVisualStyleBackColor = True
        '
        'rdAssegno
        '
        Me.rdAssegno.AutoSize = True
        Me.rdAssegno.ForeColor = System.Drawing.Color.White
        Me.rdAssegno.Location = New System.Drawing.Point(350, 10)
        Me.rdAssegno.Name = "rdAssegno"
        Me.rdAssegno.Size = New System.Drawing.Size(82, 20)
        Me.rdAssegno.TabIndex = 81
        Me.rdAssegno.Text = "Assegno"
        Me.rdAssegno.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(331, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Tipo Pagamento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(9, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Tipo Documento"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(533, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 16)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Num.Documento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(9, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Medico"
        '
        'txtMedico
        '
        Me.txtMedico.Location = New System.Drawing.Point(12, 38)
        Me.txtMedico.Name = "txtMedico"
        Me.txtMedico.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedico.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtMedico.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtMedico.Properties.ReadOnly = True
        Me.txtMedico.Size = New System.Drawing.Size(515, 24)
        Me.txtMedico.TabIndex = 2
        '
        'txtData
        '
        Me.txtData.EditValue = Nothing
        Me.txtData.Location = New System.Drawing.Point(536, 39)
        Me.txtData.Name = "txtData"
        Me.txtData.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtData.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.Properties.Appearance.Options.UseBackColor = True
        Me.txtData.Properties.Appearance.Options.UseFont = True
        Me.txtData.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtData.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions2.Image"), System.Drawing.Image)
        Me.txtData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtData.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtData.Properties.CalendarView = CType(5, DevExpress.XtraEditors.Repository.CalendarView)
        Me.txtData.Properties.MaskSettings.Set("mask", "d")
        Me.txtData.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtData.Size = New System.Drawing.Size(114, 24)
        Me.txtData.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(854, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 16)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Importo"
        '
        'txtImporto
        '
        Me.txtImporto.Location = New System.Drawing.Point(796, 157)
        Me.txtImporto.Name = "txtImporto"
        Me.txtImporto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporto.Properties.Appearance.Options.UseFont = True
        Me.txtImporto.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtImporto.Properties.AppearanceFocused.Options.UseBackColor = True
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        Me.txtImporto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtImporto.Properties.DisplayFormat.FormatString = "{0:n2}"
        Me.txtImporto.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtImporto.Properties.MaskSettings.Set("mask", "n2")
        Me.txtImporto.Size = New System.Drawing.Size(111, 24)
        Me.txtImporto.TabIndex = 4
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(12, 157)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Properties.Appearance.Options.UseFont = True
        Me.txtNote.Properties.MaxLength = 250
        Me.txtNote.Size = New System.Drawing.Size(515, 24)
        Me.txtNote.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Yellow
        Me.Label8.Location = New System.Drawing.Point(9, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 16)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Note Pagamento"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(533, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Data "
        '
        'txtNumDocumento
        '
        Me.txtNumDocumento.Location = New System.Drawing.Point(536, 157)
        Me.txtNumDocumento.Name = "txtNumDocumento"
        Me.txtNumDocumento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumDocumento.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions4.Image"), System.Drawing.Image)
        Me.txtNumDocumento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtNumDocumento.Properties.MaxLength = 250
        Me.txtNumDocumento.Size = New System.Drawing.Size(104, 24)
        Me.txtNumDocumento.TabIndex = 2
        '
        'txtAnnoDocumento
        '
        Me.txtAnnoDocumento.Location = New System.Drawing.Point(646, 157)
        Me.txtAnnoDocumento.Name = "txtAnnoDocumento"
        Me.txtAnnoDocumento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnoDocumento.Properties.Appearance.Options.UseFont = True
        Me.txtAnnoDocumento.Properties.MaxLength = 250
        Me.txtAnnoDocumento.Size = New System.Drawing.Size(102, 24)
        Me.txtAnnoDocumento.TabIndex = 3
        '
        'XfrmIncassoPazienti
        '
        Me.Appearance.BackColor = System.Drawing.Color.Gray
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(937, 273)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.GroupBox1)
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmIncassoPazienti.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmIncassoPazienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Incasso Pazienti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImporto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAnnoDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSalva As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAnnulla As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtImporto As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents txtNote As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtData As DevExpress.XtraEditors.DateEdit
    Friend WithEvents rdBancomat As System.Windows.Forms.RadioButton
    Friend WithEvents rdContanti As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMedico As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents txtNumDocumento As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtAnnoDocumento As DevExpress.XtraEditors.TextEdit
    Friend WithEvents rdAssegno As RadioButton
    Friend WithEvents rdBonifico As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents rdTipoDocumentoPreventivo As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents rdTipoDocumentoRicetta As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label6 As Label
End Class
