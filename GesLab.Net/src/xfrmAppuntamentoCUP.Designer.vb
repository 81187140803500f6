<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmAppuntamentoCUP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmAppuntamentoCUP))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIdAgenda = New DevExpress.XtraEditors.TextEdit()
        Me.txtNomePaziente = New DevExpress.XtraEditors.TextEdit()
        Me.txtDataNotifica = New DevExpress.XtraEditors.TextEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtsupplyModeId = New DevExpress.XtraEditors.TextEdit()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dettIdProg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dettcodiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dettdescesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dettdataAppuntamento = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dettMedico = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lookup = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.txtbookingCode = New DevExpress.XtraEditors.TextEdit()
        Me.txtemail = New DevExpress.XtraEditors.TextEdit()
        Me.txtphoneNumber = New DevExpress.XtraEditors.TextEdit()
        Me.txtpersonIdentifier = New DevExpress.XtraEditors.TextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpPulsanti = New System.Windows.Forms.GroupBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSalva = New DevExpress.XtraEditors.SimpleButton()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTitolo = New DevExpress.XtraEditors.LabelControl()
        Me.gridAppuntamenti = New DevExpress.XtraGrid.GridControl()
        Me.grdAppuntamenti = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.AppMedico = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AppDataOra = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AppSoggetto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AppDescrizione = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AppLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtIdAgenda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomePaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDataNotifica.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtsupplyModeId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtbookingCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtemail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtphoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtpersonIdentifier.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPulsanti.SuspendLayout()
        CType(Me.gridAppuntamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAppuntamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.txtIdAgenda)
        Me.GroupControl1.Controls.Add(Me.txtNomePaziente)
        Me.GroupControl1.Controls.Add(Me.txtDataNotifica)
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.txtsupplyModeId)
        Me.GroupControl1.Controls.Add(Me.gridVista)
        Me.GroupControl1.Controls.Add(Me.txtbookingCode)
        Me.GroupControl1.Controls.Add(Me.txtemail)
        Me.GroupControl1.Controls.Add(Me.txtphoneNumber)
        Me.GroupControl1.Controls.Add(Me.txtpersonIdentifier)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(6, 50)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(980, 377)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Dati Richiesta CUP"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(628, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 18)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Id Agenda:"
        '
        'txtIdAgenda
        '
        Me.txtIdAgenda.EditValue = ""
        Me.txtIdAgenda.Location = New System.Drawing.Point(715, 26)
        Me.txtIdAgenda.Name = "txtIdAgenda"
        Me.txtIdAgenda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdAgenda.Properties.Appearance.Options.UseFont = True
        Me.txtIdAgenda.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtIdAgenda.Size = New System.Drawing.Size(257, 24)
        Me.txtIdAgenda.TabIndex = 62
        '
        'txtNomePaziente
        '
        Me.txtNomePaziente.EditValue = ""
        Me.txtNomePaziente.Location = New System.Drawing.Point(313, 84)
        Me.txtNomePaziente.Name = "txtNomePaziente"
        Me.txtNomePaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomePaziente.Properties.Appearance.Options.UseFont = True
        Me.txtNomePaziente.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtNomePaziente.Size = New System.Drawing.Size(509, 24)
        Me.txtNomePaziente.TabIndex = 61
        '
        'txtDataNotifica
        '
        Me.txtDataNotifica.EditValue = ""
        Me.txtDataNotifica.Location = New System.Drawing.Point(110, 26)
        Me.txtDataNotifica.Name = "txtDataNotifica"
        Me.txtDataNotifica.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataNotifica.Properties.Appearance.Options.UseFont = True
        Me.txtDataNotifica.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtDataNotifica.Size = New System.Drawing.Size(160, 24)
        Me.txtDataNotifica.TabIndex = 60
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 18)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "Data Notifica:"
        '
        'txtsupplyModeId
        '
        Me.txtsupplyModeId.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtsupplyModeId.EditValue = ""
        Me.txtsupplyModeId.Location = New System.Drawing.Point(172, 341)
        Me.txtsupplyModeId.Name = "txtsupplyModeId"
        Me.txtsupplyModeId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsupplyModeId.Properties.Appearance.Options.UseFont = True
        Me.txtsupplyModeId.Size = New System.Drawing.Size(54, 24)
        Me.txtsupplyModeId.TabIndex = 58
        '
        'gridVista
        '
        Me.gridVista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridVista.Location = New System.Drawing.Point(9, 176)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.lookup})
        Me.gridVista.Size = New System.Drawing.Size(966, 159)
        Me.gridVista.TabIndex = 57
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Appearance.FocusedRow.Options.UseFont = True
        Me.grdVista.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdVista.Appearance.Row.Options.UseFont = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.dettIdProg, Me.dettcodiceesame, Me.dettdescesame, Me.dettdataAppuntamento, Me.dettMedico})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsView.ColumnAutoWidth = False
        Me.grdVista.OptionsView.ShowGroupPanel = False
        '
        'dettIdProg
        '
        Me.dettIdProg.Caption = "GridColumn1"
        Me.dettIdProg.FieldName = "idProg"
        Me.dettIdProg.Name = "dettIdProg"
        '
        'dettcodiceesame
        '
        Me.dettcodiceesame.Caption = "Cod.Esame"
        Me.dettcodiceesame.FieldName = "curCode"
        Me.dettcodiceesame.Name = "dettcodiceesame"
        Me.dettcodiceesame.OptionsColumn.ReadOnly = True
        Me.dettcodiceesame.Visible = True
        Me.dettcodiceesame.VisibleIndex = 0
        Me.dettcodiceesame.Width = 120
        '
        'dettdescesame
        '
        Me.dettdescesame.Caption = "Descrizione Esame"
        Me.dettdescesame.FieldName = "desesa"
        Me.dettdescesame.Name = "dettdescesame"
        Me.dettdescesame.OptionsColumn.ReadOnly = True
        Me.dettdescesame.Visible = True
        Me.dettdescesame.VisibleIndex = 1
        Me.dettdescesame.Width = 300
        '
        'dettdataAppuntamento
        '
        Me.dettdataAppuntamento.Caption = "Data App"
        Me.dettdataAppuntamento.DisplayFormat.FormatString = "{0:dd/MM/yyyy HH:mm}"
        Me.dettdataAppuntamento.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dettdataAppuntamento.FieldName = "scheduledDateTime"
        Me.dettdataAppuntamento.Name = "dettdataAppuntamento"
        Me.dettdataAppuntamento.OptionsColumn.ReadOnly = True
        Me.dettdataAppuntamento.Visible = True
        Me.dettdataAppuntamento.VisibleIndex = 2
        Me.dettdataAppuntamento.Width = 140
        '
        'dettMedico
        '
        Me.dettMedico.Caption = "Medico associato all'esame"
        Me.dettMedico.ColumnEdit = Me.lookup
        Me.dettMedico.FieldName = "IdMedico"
        Me.dettMedico.Name = "dettMedico"
        Me.dettMedico.Visible = True
        Me.dettMedico.VisibleIndex = 3
        Me.dettMedico.Width = 350
        '
        'lookup
        '
        Me.lookup.AutoHeight = False
        Me.lookup.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lookup.DisplayMember = "Nominativo"
        Me.lookup.Name = "lookup"
        Me.lookup.ValueMember = "IdMedico"
        '
        'txtbookingCode
        '
        Me.txtbookingCode.EditValue = ""
        Me.txtbookingCode.Location = New System.Drawing.Point(110, 56)
        Me.txtbookingCode.Name = "txtbookingCode"
        Me.txtbookingCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbookingCode.Properties.Appearance.Options.UseFont = True
        Me.txtbookingCode.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtbookingCode.Size = New System.Drawing.Size(268, 24)
        Me.txtbookingCode.TabIndex = 9
        '
        'txtemail
        '
        Me.txtemail.EditValue = ""
        Me.txtemail.Location = New System.Drawing.Point(110, 142)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemail.Properties.Appearance.Options.UseFont = True
        Me.txtemail.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtemail.Size = New System.Drawing.Size(467, 24)
        Me.txtemail.TabIndex = 8
        '
        'txtphoneNumber
        '
        Me.txtphoneNumber.EditValue = ""
        Me.txtphoneNumber.Location = New System.Drawing.Point(110, 113)
        Me.txtphoneNumber.Name = "txtphoneNumber"
        Me.txtphoneNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphoneNumber.Properties.Appearance.Options.UseFont = True
        Me.txtphoneNumber.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtphoneNumber.Size = New System.Drawing.Size(268, 24)
        Me.txtphoneNumber.TabIndex = 7
        '
        'txtpersonIdentifier
        '
        Me.txtpersonIdentifier.EditValue = ""
        Me.txtpersonIdentifier.Location = New System.Drawing.Point(110, 84)
        Me.txtpersonIdentifier.Name = "txtpersonIdentifier"
        Me.txtpersonIdentifier.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpersonIdentifier.Properties.Appearance.Options.UseFont = True
        Me.txtpersonIdentifier.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txtpersonIdentifier.Size = New System.Drawing.Size(197, 24)
        Me.txtpersonIdentifier.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 344)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Regime di Erogazione:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Tel. Paziente:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Paziente:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Email Paziente:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Prenotazione:"
        '
        'grpPulsanti
        '
        Me.grpPulsanti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPulsanti.Controls.Add(Me.SimpleButton1)
        Me.grpPulsanti.Controls.Add(Me.btnSalva)
        Me.grpPulsanti.Controls.Add(Me.btnChiudi)
        Me.grpPulsanti.Location = New System.Drawing.Point(12, 574)
        Me.grpPulsanti.Name = "grpPulsanti"
        Me.grpPulsanti.Size = New System.Drawing.Size(965, 67)
        Me.grpPulsanti.TabIndex = 194
        Me.grpPulsanti.TabStop = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.SimpleButton1.Location = New System.Drawing.Point(373, 20)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(145, 40)
        Me.SimpleButton1.TabIndex = 40
        Me.SimpleButton1.Text = "Prova Erogazione"
        Me.SimpleButton1.Visible = False
        '
        'btnSalva
        '
        Me.btnSalva.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnSalva.ImageOptions.Image = CType(resources.GetObject("btnSalva.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalva.Location = New System.Drawing.Point(6, 20)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(145, 40)
        Me.btnSalva.TabIndex = 39
        Me.btnSalva.Text = "Salva Appuntamento"
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(812, 15)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(147, 40)
        Me.btnChiudi.TabIndex = 38
        Me.btnChiudi.Text = "Chiudi "
        '
        'lblTitolo
        '
        Me.lblTitolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitolo.Appearance.BackColor = System.Drawing.Color.Silver
        Me.lblTitolo.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitolo.Appearance.Options.UseBackColor = True
        Me.lblTitolo.Appearance.Options.UseFont = True
        Me.lblTitolo.Appearance.Options.UseForeColor = True
        Me.lblTitolo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblTitolo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lblTitolo.Location = New System.Drawing.Point(5, 12)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(980, 23)
        Me.lblTitolo.TabIndex = 59
        Me.lblTitolo.Text = "LabelControl1"
        '
        'gridAppuntamenti
        '
        Me.gridAppuntamenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridAppuntamenti.Location = New System.Drawing.Point(6, 433)
        Me.gridAppuntamenti.MainView = Me.grdAppuntamenti
        Me.gridAppuntamenti.Name = "gridAppuntamenti"
        Me.gridAppuntamenti.Size = New System.Drawing.Size(979, 135)
        Me.gridAppuntamenti.TabIndex = 198
        Me.gridAppuntamenti.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdAppuntamenti})
        '
        'grdAppuntamenti
        '
        Me.grdAppuntamenti.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdAppuntamenti.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAppuntamenti.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdAppuntamenti.Appearance.FocusedRow.Options.UseFont = True
        Me.grdAppuntamenti.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAppuntamenti.Appearance.Row.Options.UseFont = True
        Me.grdAppuntamenti.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.AppMedico, Me.AppDataOra, Me.AppSoggetto, Me.AppDescrizione, Me.AppLocation})
        Me.grdAppuntamenti.GridControl = Me.gridAppuntamenti
        Me.grdAppuntamenti.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdAppuntamenti.Name = "grdAppuntamenti"
        Me.grdAppuntamenti.OptionsBehavior.Editable = False
        Me.grdAppuntamenti.OptionsView.ColumnAutoWidth = False
        Me.grdAppuntamenti.OptionsView.ShowGroupPanel = False
        '
        'AppMedico
        '
        Me.AppMedico.Caption = "Medico"
        Me.AppMedico.FieldName = "MedicoNominativo"
        Me.AppMedico.Name = "AppMedico"
        Me.AppMedico.Visible = True
        Me.AppMedico.VisibleIndex = 0
        Me.AppMedico.Width = 130
        '
        'AppDataOra
        '
        Me.AppDataOra.Caption = "Data Ora App"
        Me.AppDataOra.DisplayFormat.FormatString = "{0:dd/MM/yyyy HH:mm}"
        Me.AppDataOra.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.AppDataOra.FieldName = "StartTime"
        Me.AppDataOra.Name = "AppDataOra"
        Me.AppDataOra.Visible = True
        Me.AppDataOra.VisibleIndex = 1
        Me.AppDataOra.Width = 130
        '
        'AppSoggetto
        '
        Me.AppSoggetto.Caption = "Soggetto"
        Me.AppSoggetto.FieldName = "Soggetto"
        Me.AppSoggetto.Name = "AppSoggetto"
        Me.AppSoggetto.Visible = True
        Me.AppSoggetto.VisibleIndex = 2
        Me.AppSoggetto.Width = 130
        '
        'AppDescrizione
        '
        Me.AppDescrizione.Caption = "Descrizione "
        Me.AppDescrizione.FieldName = "Descrizione"
        Me.AppDescrizione.Name = "AppDescrizione"
        Me.AppDescrizione.Visible = True
        Me.AppDescrizione.VisibleIndex = 3
        Me.AppDescrizione.Width = 400
        '
        'AppLocation
        '
        Me.AppLocation.Caption = "Location"
        Me.AppLocation.FieldName = "Location"
        Me.AppLocation.Name = "AppLocation"
        Me.AppLocation.Visible = True
        Me.AppLocation.VisibleIndex = 4
        Me.AppLocation.Width = 138
        '
        'XfrmAppuntamentoCUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(989, 653)
        Me.Controls.Add(Me.gridAppuntamenti)
        Me.Controls.Add(Me.lblTitolo)
        Me.Controls.Add(Me.grpPulsanti)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "XfrmAppuntamentoCUP"
        Me.Text = "Appuntamento CUP"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtIdAgenda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomePaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDataNotifica.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtsupplyModeId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtbookingCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtemail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtphoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtpersonIdentifier.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPulsanti.ResumeLayout(False)
        CType(Me.gridAppuntamenti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAppuntamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtbookingCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtphoneNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtpersonIdentifier As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsupplyModeId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dettcodiceesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents dettdescesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpPulsanti As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalva As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnChiudi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTitolo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dettdataAppuntamento As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridAppuntamenti As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdAppuntamenti As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtDataNotifica As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AppMedico As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AppSoggetto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AppDescrizione As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AppDataOra As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AppLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtNomePaziente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dettIdProg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents dettMedico As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lookup As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIdAgenda As DevExpress.XtraEditors.TextEdit
End Class
