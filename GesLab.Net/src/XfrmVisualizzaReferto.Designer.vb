<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmVisualizzaReferto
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmVisualizzaReferto))
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnEliminaRecord = New System.Windows.Forms.Button()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.PdfBarController1 = New DevExpress.XtraPdfViewer.Bars.PdfBarController(Me.components)
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.Tab = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblNRE = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.lblCancellato = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataCancellazione = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.lblOscuramento = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.lblMotivoScarto = New DevExpress.XtraEditors.LabelControl()
        Me.lblEsitoInvio = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataControllo = New DevExpress.XtraEditors.LabelControl()
        Me.lblLivelloConfidenzialita = New DevExpress.XtraEditors.LabelControl()
        Me.lblTipologiaAttivita = New DevExpress.XtraEditors.LabelControl()
        Me.lblClassificazionePratica = New DevExpress.XtraEditors.LabelControl()
        Me.lblModalitaOrganizzativa = New DevExpress.XtraEditors.LabelControl()
        Me.lblRifDocumento = New DevExpress.XtraEditors.LabelControl()
        Me.lblRespInvio = New DevExpress.XtraEditors.LabelControl()
        Me.lblPaziente = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataInvio = New DevExpress.XtraEditors.LabelControl()
        Me.lblMedicoRefertante = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataReferto = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TabPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtControlli = New DevExpress.XtraEditors.MemoEdit()
        Me.txtSuggerimenti = New DevExpress.XtraEditors.MemoEdit()
        Me.txtConclusioni = New DevExpress.XtraEditors.MemoEdit()
        Me.txtReferto = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.lbl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescDiagnosi = New DevExpress.XtraEditors.MemoEdit()
        Me.lblOraFirma = New DevExpress.XtraEditors.LabelControl()
        Me.lblAutoreFirma = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataFirma = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PdfBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.txtControlli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSuggerimenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConclusioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReferto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescDiagnosi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl2
        '
        Me.GroupControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupControl2.Controls.Add(Me.PdfViewer)
        Me.GroupControl2.Location = New System.Drawing.Point(540, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(412, 522)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Referto"
        '
        'PdfViewer
        '
        Me.PdfViewer.AcceptsTab = False
        Me.PdfViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfViewer.Location = New System.Drawing.Point(2, 20)
        Me.PdfViewer.Name = "PdfViewer"
        Me.PdfViewer.Size = New System.Drawing.Size(408, 500)
        Me.PdfViewer.TabIndex = 1
        Me.PdfViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.FitToWidth
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnEliminaRecord)
        Me.GroupBox2.Controls.Add(Me.btnPDF)
        Me.GroupBox2.Controls.Add(Me.btnStampa)
        Me.GroupBox2.Controls.Add(Me.btnElimina)
        Me.GroupBox2.Controls.Add(Me.btnEsci)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 640)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(938, 46)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        '
        'btnEliminaRecord
        '
        Me.btnEliminaRecord.Image = CType(resources.GetObject("btnEliminaRecord.Image"), System.Drawing.Image)
        Me.btnEliminaRecord.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminaRecord.Location = New System.Drawing.Point(206, 15)
        Me.btnEliminaRecord.Name = "btnEliminaRecord"
        Me.btnEliminaRecord.Size = New System.Drawing.Size(167, 25)
        Me.btnEliminaRecord.TabIndex = 106
        Me.btnEliminaRecord.Text = "Elimina Referto Dall'Archivio"
        Me.btnEliminaRecord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminaRecord.UseVisualStyleBackColor = True
        '
        'btnPDF
        '
        Me.btnPDF.Image = CType(resources.GetObject("btnPDF.Image"), System.Drawing.Image)
        Me.btnPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPDF.Location = New System.Drawing.Point(555, 15)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(119, 25)
        Me.btnPDF.TabIndex = 105
        Me.btnPDF.Text = "Crea File PDF"
        Me.btnPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPDF.UseVisualStyleBackColor = True
        '
        'btnStampa
        '
        Me.btnStampa.Image = CType(resources.GetObject("btnStampa.Image"), System.Drawing.Image)
        Me.btnStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStampa.Location = New System.Drawing.Point(430, 15)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(119, 25)
        Me.btnStampa.TabIndex = 104
        Me.btnStampa.Text = "Stampa Referto"
        Me.btnStampa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStampa.UseVisualStyleBackColor = True
        '
        'btnElimina
        '
        Me.btnElimina.Image = CType(resources.GetObject("btnElimina.Image"), System.Drawing.Image)
        Me.btnElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnElimina.Location = New System.Drawing.Point(6, 15)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(194, 25)
        Me.btnElimina.TabIndex = 103
        Me.btnElimina.Text = "Elimina Referto Dalla Piattaforma"
        Me.btnElimina.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnElimina.UseVisualStyleBackColor = True
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEsci.Location = New System.Drawing.Point(840, 15)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(92, 25)
        Me.btnEsci.TabIndex = 102
        Me.btnEsci.Text = "Chiudi"
        Me.btnEsci.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'PdfBarController1
        '
        Me.PdfBarController1.Control = Me.PdfViewer
        '
        'FolderBrowser
        '
        Me.FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'Tab
        '
        Me.Tab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab.Controls.Add(Me.TabPage1)
        Me.Tab.Controls.Add(Me.TabPage2)
        Me.Tab.Location = New System.Drawing.Point(13, 13)
        Me.Tab.Name = "Tab"
        Me.Tab.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabPage1, Me.TabPage2})
        Me.Tab.RegularSize = New System.Drawing.Size(521, 621)
        Me.Tab.SelectedPage = Me.TabPage1
        Me.Tab.Size = New System.Drawing.Size(521, 621)
        Me.Tab.TabIndex = 101
        Me.Tab.Text = "Informazioni"
        '
        'TabPage1
        '
        Me.TabPage1.Caption = "Informazioni"
        Me.TabPage1.Controls.Add(Me.GroupControl1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(521, 592)
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.lblNRE)
        Me.GroupControl1.Controls.Add(Me.LabelControl17)
        Me.GroupControl1.Controls.Add(Me.lblCancellato)
        Me.GroupControl1.Controls.Add(Me.lblDataCancellazione)
        Me.GroupControl1.Controls.Add(Me.LabelControl16)
        Me.GroupControl1.Controls.Add(Me.LabelControl15)
        Me.GroupControl1.Controls.Add(Me.lblOscuramento)
        Me.GroupControl1.Controls.Add(Me.LabelControl14)
        Me.GroupControl1.Controls.Add(Me.lblMotivoScarto)
        Me.GroupControl1.Controls.Add(Me.lblEsitoInvio)
        Me.GroupControl1.Controls.Add(Me.lblDataControllo)
        Me.GroupControl1.Controls.Add(Me.lblLivelloConfidenzialita)
        Me.GroupControl1.Controls.Add(Me.lblTipologiaAttivita)
        Me.GroupControl1.Controls.Add(Me.lblClassificazionePratica)
        Me.GroupControl1.Controls.Add(Me.lblModalitaOrganizzativa)
        Me.GroupControl1.Controls.Add(Me.lblRifDocumento)
        Me.GroupControl1.Controls.Add(Me.lblRespInvio)
        Me.GroupControl1.Controls.Add(Me.lblPaziente)
        Me.GroupControl1.Controls.Add(Me.lblDataInvio)
        Me.GroupControl1.Controls.Add(Me.lblMedicoRefertante)
        Me.GroupControl1.Controls.Add(Me.lblDataReferto)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Location = New System.Drawing.Point(5, 3)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(513, 586)
        Me.GroupControl1.TabIndex = 1
        '
        'lblNRE
        '
        Me.lblNRE.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblNRE.Appearance.Options.UseBackColor = True
        Me.lblNRE.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblNRE.Location = New System.Drawing.Point(11, 139)
        Me.lblNRE.Name = "lblNRE"
        Me.lblNRE.Size = New System.Drawing.Size(484, 23)
        Me.lblNRE.TabIndex = 33
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(11, 125)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl17.TabIndex = 32
        Me.LabelControl17.Text = "Numero Ricetta"
        '
        'lblCancellato
        '
        Me.lblCancellato.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblCancellato.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancellato.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblCancellato.Appearance.Options.UseBackColor = True
        Me.lblCancellato.Appearance.Options.UseFont = True
        Me.lblCancellato.Appearance.Options.UseForeColor = True
        Me.lblCancellato.Appearance.Options.UseTextOptions = True
        Me.lblCancellato.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblCancellato.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblCancellato.Location = New System.Drawing.Point(11, 543)
        Me.lblCancellato.Name = "lblCancellato"
        Me.lblCancellato.Size = New System.Drawing.Size(125, 23)
        Me.lblCancellato.TabIndex = 31
        '
        'lblDataCancellazione
        '
        Me.lblDataCancellazione.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDataCancellazione.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataCancellazione.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblDataCancellazione.Appearance.Options.UseBackColor = True
        Me.lblDataCancellazione.Appearance.Options.UseFont = True
        Me.lblDataCancellazione.Appearance.Options.UseForeColor = True
        Me.lblDataCancellazione.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblDataCancellazione.Location = New System.Drawing.Point(142, 543)
        Me.lblDataCancellazione.Name = "lblDataCancellazione"
        Me.lblDataCancellazione.Size = New System.Drawing.Size(156, 23)
        Me.lblDataCancellazione.TabIndex = 30
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(144, 524)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(113, 13)
        Me.LabelControl16.TabIndex = 29
        Me.LabelControl16.Text = "Data/Ora Cancellazione"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(11, 524)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl15.TabIndex = 28
        Me.LabelControl15.Text = "Cancellato"
        '
        'lblOscuramento
        '
        Me.lblOscuramento.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblOscuramento.Appearance.Options.UseBackColor = True
        Me.lblOscuramento.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblOscuramento.Location = New System.Drawing.Point(122, 441)
        Me.lblOscuramento.Name = "lblOscuramento"
        Me.lblOscuramento.Size = New System.Drawing.Size(373, 23)
        Me.lblOscuramento.TabIndex = 27
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(122, 422)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl14.TabIndex = 26
        Me.LabelControl14.Text = "Oscuramento"
        '
        'lblMotivoScarto
        '
        Me.lblMotivoScarto.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblMotivoScarto.Appearance.Options.UseBackColor = True
        Me.lblMotivoScarto.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblMotivoScarto.Location = New System.Drawing.Point(249, 492)
        Me.lblMotivoScarto.Name = "lblMotivoScarto"
        Me.lblMotivoScarto.Size = New System.Drawing.Size(246, 23)
        Me.lblMotivoScarto.TabIndex = 25
        '
        'lblEsitoInvio
        '
        Me.lblEsitoInvio.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblEsitoInvio.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEsitoInvio.Appearance.Options.UseBackColor = True
        Me.lblEsitoInvio.Appearance.Options.UseFont = True
        Me.lblEsitoInvio.Appearance.Options.UseTextOptions = True
        Me.lblEsitoInvio.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblEsitoInvio.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblEsitoInvio.Location = New System.Drawing.Point(142, 493)
        Me.lblEsitoInvio.Name = "lblEsitoInvio"
        Me.lblEsitoInvio.Size = New System.Drawing.Size(101, 23)
        Me.lblEsitoInvio.TabIndex = 24
        '
        'lblDataControllo
        '
        Me.lblDataControllo.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDataControllo.Appearance.Options.UseBackColor = True
        Me.lblDataControllo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblDataControllo.Location = New System.Drawing.Point(11, 493)
        Me.lblDataControllo.Name = "lblDataControllo"
        Me.lblDataControllo.Size = New System.Drawing.Size(125, 23)
        Me.lblDataControllo.TabIndex = 23
        '
        'lblLivelloConfidenzialita
        '
        Me.lblLivelloConfidenzialita.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblLivelloConfidenzialita.Appearance.Options.UseBackColor = True
        Me.lblLivelloConfidenzialita.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLivelloConfidenzialita.Location = New System.Drawing.Point(11, 441)
        Me.lblLivelloConfidenzialita.Name = "lblLivelloConfidenzialita"
        Me.lblLivelloConfidenzialita.Size = New System.Drawing.Size(105, 23)
        Me.lblLivelloConfidenzialita.TabIndex = 22
        '
        'lblTipologiaAttivita
        '
        Me.lblTipologiaAttivita.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTipologiaAttivita.Appearance.Options.UseBackColor = True
        Me.lblTipologiaAttivita.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblTipologiaAttivita.Location = New System.Drawing.Point(11, 389)
        Me.lblTipologiaAttivita.Name = "lblTipologiaAttivita"
        Me.lblTipologiaAttivita.Size = New System.Drawing.Size(484, 23)
        Me.lblTipologiaAttivita.TabIndex = 21
        '
        'lblClassificazionePratica
        '
        Me.lblClassificazionePratica.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblClassificazionePratica.Appearance.Options.UseBackColor = True
        Me.lblClassificazionePratica.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblClassificazionePratica.Location = New System.Drawing.Point(11, 340)
        Me.lblClassificazionePratica.Name = "lblClassificazionePratica"
        Me.lblClassificazionePratica.Size = New System.Drawing.Size(484, 23)
        Me.lblClassificazionePratica.TabIndex = 20
        '
        'lblModalitaOrganizzativa
        '
        Me.lblModalitaOrganizzativa.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblModalitaOrganizzativa.Appearance.Options.UseBackColor = True
        Me.lblModalitaOrganizzativa.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblModalitaOrganizzativa.Location = New System.Drawing.Point(11, 290)
        Me.lblModalitaOrganizzativa.Name = "lblModalitaOrganizzativa"
        Me.lblModalitaOrganizzativa.Size = New System.Drawing.Size(484, 23)
        Me.lblModalitaOrganizzativa.TabIndex = 19
        '
        'lblRifDocumento
        '
        Me.lblRifDocumento.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblRifDocumento.Appearance.Options.UseBackColor = True
        Me.lblRifDocumento.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblRifDocumento.Location = New System.Drawing.Point(142, 240)
        Me.lblRifDocumento.Name = "lblRifDocumento"
        Me.lblRifDocumento.Size = New System.Drawing.Size(353, 23)
        Me.lblRifDocumento.TabIndex = 18
        '
        'lblRespInvio
        '
        Me.lblRespInvio.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblRespInvio.Appearance.Options.UseBackColor = True
        Me.lblRespInvio.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblRespInvio.Location = New System.Drawing.Point(11, 189)
        Me.lblRespInvio.Name = "lblRespInvio"
        Me.lblRespInvio.Size = New System.Drawing.Size(484, 23)
        Me.lblRespInvio.TabIndex = 17
        '
        'lblPaziente
        '
        Me.lblPaziente.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPaziente.Appearance.Options.UseBackColor = True
        Me.lblPaziente.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblPaziente.Location = New System.Drawing.Point(11, 94)
        Me.lblPaziente.Name = "lblPaziente"
        Me.lblPaziente.Size = New System.Drawing.Size(484, 23)
        Me.lblPaziente.TabIndex = 16
        '
        'lblDataInvio
        '
        Me.lblDataInvio.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDataInvio.Appearance.Options.UseBackColor = True
        Me.lblDataInvio.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblDataInvio.Location = New System.Drawing.Point(11, 240)
        Me.lblDataInvio.Name = "lblDataInvio"
        Me.lblDataInvio.Size = New System.Drawing.Size(125, 23)
        Me.lblDataInvio.TabIndex = 15
        '
        'lblMedicoRefertante
        '
        Me.lblMedicoRefertante.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblMedicoRefertante.Appearance.Options.UseBackColor = True
        Me.lblMedicoRefertante.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblMedicoRefertante.Location = New System.Drawing.Point(142, 42)
        Me.lblMedicoRefertante.Name = "lblMedicoRefertante"
        Me.lblMedicoRefertante.Size = New System.Drawing.Size(353, 23)
        Me.lblMedicoRefertante.TabIndex = 14
        '
        'lblDataReferto
        '
        Me.lblDataReferto.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDataReferto.Appearance.Options.UseBackColor = True
        Me.lblDataReferto.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblDataReferto.Location = New System.Drawing.Point(11, 42)
        Me.lblDataReferto.Name = "lblDataReferto"
        Me.lblDataReferto.Size = New System.Drawing.Size(125, 23)
        Me.lblDataReferto.TabIndex = 13
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(249, 473)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl13.TabIndex = 12
        Me.LabelControl13.Text = "Motivo Scarto"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(144, 473)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl12.TabIndex = 11
        Me.LabelControl12.Text = "Esito Invio"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(11, 422)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(102, 13)
        Me.LabelControl11.TabIndex = 10
        Me.LabelControl11.Text = "Livello Confidenzialita"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(11, 372)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(189, 13)
        Me.LabelControl10.TabIndex = 9
        Me.LabelControl10.Text = "Tipologia di attività clinica/organizzativa"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(11, 321)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(204, 13)
        Me.LabelControl9.TabIndex = 8
        Me.LabelControl9.Text = "Classificazione pratica clinica o specialistica"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(11, 271)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(109, 13)
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = "Modalita Organizzativa"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(144, 221)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = "Rif. Documento"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(11, 170)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl6.TabIndex = 5
        Me.LabelControl6.Text = "Responsabile Invio"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(11, 75)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "Paziente"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(144, 23)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Medico Refertante"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(11, 473)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(117, 13)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Data/Ora Controllo Esito"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 221)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Data/Ora Invio"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(11, 23)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(85, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Data/Ora Referto"
        '
        'TabPage2
        '
        Me.TabPage2.Caption = "Dettaglio Referto"
        Me.TabPage2.Controls.Add(Me.txtControlli)
        Me.TabPage2.Controls.Add(Me.txtSuggerimenti)
        Me.TabPage2.Controls.Add(Me.txtConclusioni)
        Me.TabPage2.Controls.Add(Me.txtReferto)
        Me.TabPage2.Controls.Add(Me.LabelControl22)
        Me.TabPage2.Controls.Add(Me.LabelControl21)
        Me.TabPage2.Controls.Add(Me.LabelControl20)
        Me.TabPage2.Controls.Add(Me.LabelControl19)
        Me.TabPage2.Controls.Add(Me.lbl1)
        Me.TabPage2.Controls.Add(Me.txtDescDiagnosi)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(521, 592)
        '
        'txtControlli
        '
        Me.txtControlli.EditValue = ""
        Me.txtControlli.Location = New System.Drawing.Point(5, 503)
        Me.txtControlli.Name = "txtControlli"
        Me.txtControlli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtControlli.Properties.Appearance.Options.UseFont = True
        Me.txtControlli.Properties.ReadOnly = True
        Me.txtControlli.Size = New System.Drawing.Size(513, 77)
        Me.txtControlli.TabIndex = 10
        '
        'txtSuggerimenti
        '
        Me.txtSuggerimenti.EditValue = ""
        Me.txtSuggerimenti.Location = New System.Drawing.Point(5, 401)
        Me.txtSuggerimenti.Name = "txtSuggerimenti"
        Me.txtSuggerimenti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuggerimenti.Properties.Appearance.Options.UseFont = True
        Me.txtSuggerimenti.Properties.ReadOnly = True
        Me.txtSuggerimenti.Size = New System.Drawing.Size(513, 77)
        Me.txtSuggerimenti.TabIndex = 9
        '
        'txtConclusioni
        '
        Me.txtConclusioni.EditValue = ""
        Me.txtConclusioni.Location = New System.Drawing.Point(5, 271)
        Me.txtConclusioni.Name = "txtConclusioni"
        Me.txtConclusioni.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConclusioni.Properties.Appearance.Options.UseFont = True
        Me.txtConclusioni.Properties.ReadOnly = True
        Me.txtConclusioni.Size = New System.Drawing.Size(513, 105)
        Me.txtConclusioni.TabIndex = 8
        '
        'txtReferto
        '
        Me.txtReferto.EditValue = ""
        Me.txtReferto.Location = New System.Drawing.Point(3, 115)
        Me.txtReferto.Name = "txtReferto"
        Me.txtReferto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferto.Properties.Appearance.Options.UseFont = True
        Me.txtReferto.Properties.ReadOnly = True
        Me.txtReferto.Size = New System.Drawing.Size(515, 131)
        Me.txtReferto.TabIndex = 7
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(6, 484)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl22.TabIndex = 6
        Me.LabelControl22.Text = "Controlli"
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(6, 382)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl21.TabIndex = 5
        Me.LabelControl21.Text = "Suggerimenti"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(6, 252)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl20.TabIndex = 4
        Me.LabelControl20.Text = "Conclusioni"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(5, 96)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl19.TabIndex = 3
        Me.LabelControl19.Text = "Referto"
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(5, 7)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(40, 13)
        Me.lbl1.TabIndex = 2
        Me.lbl1.Text = "Diagnosi"
        '
        'txtDescDiagnosi
        '
        Me.txtDescDiagnosi.EditValue = ""
        Me.txtDescDiagnosi.Location = New System.Drawing.Point(5, 26)
        Me.txtDescDiagnosi.Name = "txtDescDiagnosi"
        Me.txtDescDiagnosi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescDiagnosi.Properties.Appearance.Options.UseFont = True
        Me.txtDescDiagnosi.Properties.ReadOnly = True
        Me.txtDescDiagnosi.Size = New System.Drawing.Size(513, 64)
        Me.txtDescDiagnosi.TabIndex = 1
        '
        'lblOraFirma
        '
        Me.lblOraFirma.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblOraFirma.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOraFirma.Appearance.ForeColor = System.Drawing.Color.Green
        Me.lblOraFirma.Appearance.Options.UseBackColor = True
        Me.lblOraFirma.Appearance.Options.UseFont = True
        Me.lblOraFirma.Appearance.Options.UseForeColor = True
        Me.lblOraFirma.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblOraFirma.Location = New System.Drawing.Point(42, 71)
        Me.lblOraFirma.Name = "lblOraFirma"
        Me.lblOraFirma.Size = New System.Drawing.Size(118, 20)
        Me.lblOraFirma.TabIndex = 37
        '
        'lblAutoreFirma
        '
        Me.lblAutoreFirma.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblAutoreFirma.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoreFirma.Appearance.ForeColor = System.Drawing.Color.Green
        Me.lblAutoreFirma.Appearance.Options.UseBackColor = True
        Me.lblAutoreFirma.Appearance.Options.UseFont = True
        Me.lblAutoreFirma.Appearance.Options.UseForeColor = True
        Me.lblAutoreFirma.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblAutoreFirma.Location = New System.Drawing.Point(42, 24)
        Me.lblAutoreFirma.Name = "lblAutoreFirma"
        Me.lblAutoreFirma.Size = New System.Drawing.Size(360, 20)
        Me.lblAutoreFirma.TabIndex = 36
        '
        'lblDataFirma
        '
        Me.lblDataFirma.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDataFirma.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataFirma.Appearance.ForeColor = System.Drawing.Color.Green
        Me.lblDataFirma.Appearance.Options.UseBackColor = True
        Me.lblDataFirma.Appearance.Options.UseFont = True
        Me.lblDataFirma.Appearance.Options.UseForeColor = True
        Me.lblDataFirma.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblDataFirma.Location = New System.Drawing.Point(42, 48)
        Me.lblDataFirma.Name = "lblDataFirma"
        Me.lblDataFirma.Size = New System.Drawing.Size(193, 20)
        Me.lblDataFirma.TabIndex = 35
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(5, 54)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(23, 13)
        Me.LabelControl23.TabIndex = 38
        Me.LabelControl23.Text = "Data"
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(5, 77)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl24.TabIndex = 39
        Me.LabelControl24.Text = "Ora"
        '
        'GroupControl3
        '
        Me.GroupControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl3.Controls.Add(Me.LabelControl25)
        Me.GroupControl3.Controls.Add(Me.LabelControl24)
        Me.GroupControl3.Controls.Add(Me.lblAutoreFirma)
        Me.GroupControl3.Controls.Add(Me.lblOraFirma)
        Me.GroupControl3.Controls.Add(Me.LabelControl23)
        Me.GroupControl3.Controls.Add(Me.lblDataFirma)
        Me.GroupControl3.Location = New System.Drawing.Point(540, 538)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(411, 95)
        Me.GroupControl3.TabIndex = 102
        Me.GroupControl3.Text = "Dati Firma"
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(5, 30)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl25.TabIndex = 40
        Me.LabelControl25.Text = "Medico"
        '
        'XfrmVisualizzaReferto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 698)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.IconOptions.Image = CType(resources.GetObject("XfrmVisualizzaReferto.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmVisualizzaReferto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizza Dati Referto"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PdfBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.txtControlli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSuggerimenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConclusioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReferto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescDiagnosi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents PdfViewer As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents PdfBarController1 As DevExpress.XtraPdfViewer.Bars.PdfBarController
    Friend WithEvents btnElimina As Button
    Friend WithEvents btnPDF As Button
    Friend WithEvents btnStampa As Button
    Friend WithEvents FolderBrowser As FolderBrowserDialog
    Friend WithEvents btnEliminaRecord As Button
    Friend WithEvents Tab As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabPage1 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblNRE As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCancellato As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataCancellazione As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOscuramento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotivoScarto As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEsitoInvio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataControllo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLivelloConfidenzialita As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTipologiaAttivita As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblClassificazionePratica As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblModalitaOrganizzativa As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRifDocumento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRespInvio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPaziente As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataInvio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMedicoRefertante As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataReferto As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabPage2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents txtControlli As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtSuggerimenti As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtConclusioni As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtReferto As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescDiagnosi As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lblAutoreFirma As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataFirma As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOraFirma As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
End Class
