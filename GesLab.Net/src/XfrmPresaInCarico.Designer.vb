<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmPresaInCarico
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmPresaInCarico))
        Me.grpRicerca = New System.Windows.Forms.GroupBox()
        Me.txtNumRicetta = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodFiscPaziente = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPrecodiceRicetta = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdPresaIncarico = New DevExpress.XtraEditors.SimpleButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpPaziente = New System.Windows.Forms.GroupBox()
        Me.txtIndirizzo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPr = New DevExpress.XtraEditors.TextEdit()
        Me.txtLocalita = New DevExpress.XtraEditors.TextEdit()
        Me.txtCap = New DevExpress.XtraEditors.TextEdit()
        Me.txtNome = New DevExpress.XtraEditors.TextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpMedico = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodFiscMedico = New DevExpress.XtraEditors.TextEdit()
        Me.txtCognomeMedico = New DevExpress.XtraEditors.TextEdit()
        Me.txtNomeMedico = New DevExpress.XtraEditors.TextEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gridVista = New DevExpress.XtraGrid.GridControl()
        Me.grdVista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.idProg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codiceesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.descesame = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.qta = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Prezzo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpRicetta = New System.Windows.Forms.GroupBox()
        Me.txtCodEsenzioneNaz = New DevExpress.XtraEditors.TextEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtASL = New DevExpress.XtraEditors.TextEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDiagnosi = New System.Windows.Forms.TextBox()
        Me.cmbprocesso = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCodEsenzione = New DevExpress.XtraEditors.TextEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDatacompilazione = New DevExpress.XtraEditors.TextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdRilascioPresaInCarico = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNuovaRicerca = New DevExpress.XtraEditors.SimpleButton()
        Me.btnChiudi = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPresaIncaricoNoSSN = New DevExpress.XtraEditors.SimpleButton()
        Me.grpRicerca.SuspendLayout()
        CType(Me.txtNumRicetta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrecodiceRicetta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPaziente.SuspendLayout()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMedico.SuspendLayout()
        CType(Me.txtCodFiscMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCognomeMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomeMedico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRicetta.SuspendLayout()
        CType(Me.txtCodEsenzioneNaz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtASL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodEsenzione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDatacompilazione.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpRicerca
        '
        Me.grpRicerca.Controls.Add(Me.txtNumRicetta)
        Me.grpRicerca.Controls.Add(Me.txtCodFiscPaziente)
        Me.grpRicerca.Controls.Add(Me.Label2)
        Me.grpRicerca.Controls.Add(Me.txtPrecodiceRicetta)
        Me.grpRicerca.Controls.Add(Me.Label1)
        Me.grpRicerca.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRicerca.Location = New System.Drawing.Point(13, 13)
        Me.grpRicerca.Name = "grpRicerca"
        Me.grpRicerca.Size = New System.Drawing.Size(857, 50)
        Me.grpRicerca.TabIndex = 0
        Me.grpRicerca.TabStop = False
        Me.grpRicerca.Text = "Dati Ricerca Ricetta"
        '
        'txtNumRicetta
        '
        Me.txtNumRicetta.EditValue = ""
        Me.txtNumRicetta.EnterMoveNextControl = True
        Me.txtNumRicetta.Location = New System.Drawing.Point(175, 21)
        Me.txtNumRicetta.Name = "txtNumRicetta"
        Me.txtNumRicetta.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumRicetta.Properties.Appearance.Options.UseFont = True
        Me.txtNumRicetta.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumRicetta.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtNumRicetta.Properties.MaxLength = 15
        Me.txtNumRicetta.Size = New System.Drawing.Size(159, 24)
        Me.txtNumRicetta.TabIndex = 0
        '
        'txtCodFiscPaziente
        '
        Me.txtCodFiscPaziente.EditValue = ""
        Me.txtCodFiscPaziente.EnterMoveNextControl = True
        Me.txtCodFiscPaziente.Location = New System.Drawing.Point(445, 19)
        Me.txtCodFiscPaziente.Name = "txtCodFiscPaziente"
        Me.txtCodFiscPaziente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscPaziente.Properties.Appearance.Options.UseFont = True
        Me.txtCodFiscPaziente.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodFiscPaziente.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtCodFiscPaziente.Properties.MaxLength = 16
        Me.txtCodFiscPaziente.Size = New System.Drawing.Size(207, 24)
        Me.txtCodFiscPaziente.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(350, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Codice Fiscale"
        '
        'txtPrecodiceRicetta
        '
        Me.txtPrecodiceRicetta.EditValue = "1500A"
        Me.txtPrecodiceRicetta.EnterMoveNextControl = True
        Me.txtPrecodiceRicetta.Location = New System.Drawing.Point(93, 21)
        Me.txtPrecodiceRicetta.Name = "txtPrecodiceRicetta"
        Me.txtPrecodiceRicetta.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecodiceRicetta.Properties.Appearance.Options.UseFont = True
        Me.txtPrecodiceRicetta.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPrecodiceRicetta.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.txtPrecodiceRicetta.Properties.MaxLength = 5
        Me.txtPrecodiceRicetta.Size = New System.Drawing.Size(76, 24)
        Me.txtPrecodiceRicetta.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(55, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "NRE"
        '
        'cmdPresaIncarico
        '
        Me.cmdPresaIncarico.ImageOptions.Image = CType(resources.GetObject("cmdPresaIncarico.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPresaIncarico.Location = New System.Drawing.Point(186, 186)
        Me.cmdPresaIncarico.Name = "cmdPresaIncarico"
        Me.cmdPresaIncarico.Size = New System.Drawing.Size(150, 56)
        Me.cmdPresaIncarico.TabIndex = 4
        Me.cmdPresaIncarico.Text = "Prendi In Carico"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Cognome/Nome"
        '
        'grpPaziente
        '
        Me.grpPaziente.Controls.Add(Me.txtIndirizzo)
        Me.grpPaziente.Controls.Add(Me.txtPr)
        Me.grpPaziente.Controls.Add(Me.txtLocalita)
        Me.grpPaziente.Controls.Add(Me.txtCap)
        Me.grpPaziente.Controls.Add(Me.txtNome)
        Me.grpPaziente.Controls.Add(Me.Label3)
        Me.grpPaziente.Controls.Add(Me.Label4)
        Me.grpPaziente.Location = New System.Drawing.Point(76, 69)
        Me.grpPaziente.Name = "grpPaziente"
        Me.grpPaziente.Size = New System.Drawing.Size(61, 102)
        Me.grpPaziente.TabIndex = 5
        Me.grpPaziente.TabStop = False
        Me.grpPaziente.Text = "Dati Paziente"
        Me.grpPaziente.Visible = False
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.Location = New System.Drawing.Point(95, 46)
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Size = New System.Drawing.Size(349, 20)
        Me.txtIndirizzo.TabIndex = 13
        '
        'txtPr
        '
        Me.txtPr.Location = New System.Drawing.Point(564, 69)
        Me.txtPr.Name = "txtPr"
        Me.txtPr.Size = New System.Drawing.Size(35, 20)
        Me.txtPr.TabIndex = 12
        '
        'txtLocalita
        '
        Me.txtLocalita.Location = New System.Drawing.Point(162, 69)
        Me.txtLocalita.Name = "txtLocalita"
        Me.txtLocalita.Size = New System.Drawing.Size(396, 20)
        Me.txtLocalita.TabIndex = 11
        '
        'txtCap
        '
        Me.txtCap.Location = New System.Drawing.Point(95, 69)
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Size = New System.Drawing.Size(61, 20)
        Me.txtCap.TabIndex = 10
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(95, 20)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(349, 20)
        Me.txtNome.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Indirizzo"
        '
        'grpMedico
        '
        Me.grpMedico.Controls.Add(Me.Label7)
        Me.grpMedico.Controls.Add(Me.txtCodFiscMedico)
        Me.grpMedico.Controls.Add(Me.txtCognomeMedico)
        Me.grpMedico.Controls.Add(Me.txtNomeMedico)
        Me.grpMedico.Controls.Add(Me.Label6)
        Me.grpMedico.Location = New System.Drawing.Point(14, 68)
        Me.grpMedico.Name = "grpMedico"
        Me.grpMedico.Size = New System.Drawing.Size(56, 94)
        Me.grpMedico.TabIndex = 6
        Me.grpMedico.TabStop = False
        Me.grpMedico.Text = "Dati Medico"
        Me.grpMedico.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Codice Fiscale"
        '
        'txtCodFiscMedico
        '
        Me.txtCodFiscMedico.Location = New System.Drawing.Point(95, 74)
        Me.txtCodFiscMedico.Name = "txtCodFiscMedico"
        Me.txtCodFiscMedico.Size = New System.Drawing.Size(134, 20)
        Me.txtCodFiscMedico.TabIndex = 12
        '
        'txtCognomeMedico
        '
        Me.txtCognomeMedico.Location = New System.Drawing.Point(95, 24)
        Me.txtCognomeMedico.Name = "txtCognomeMedico"
        Me.txtCognomeMedico.Size = New System.Drawing.Size(349, 20)
        Me.txtCognomeMedico.TabIndex = 11
        '
        'txtNomeMedico
        '
        Me.txtNomeMedico.Location = New System.Drawing.Point(95, 50)
        Me.txtNomeMedico.Name = "txtNomeMedico"
        Me.txtNomeMedico.Size = New System.Drawing.Size(349, 20)
        Me.txtNomeMedico.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Cognome/Nome"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.gridVista)
        Me.GroupBox3.Location = New System.Drawing.Point(190, 69)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(680, 93)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dati Prescrizione"
        Me.GroupBox3.Visible = False
        '
        'gridVista
        '
        Me.gridVista.Location = New System.Drawing.Point(3, 17)
        Me.gridVista.MainView = Me.grdVista
        Me.gridVista.Name = "gridVista"
        Me.gridVista.Size = New System.Drawing.Size(671, 94)
        Me.gridVista.TabIndex = 56
        Me.gridVista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdVista})
        '
        'grdVista
        '
        Me.grdVista.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVista.Appearance.FocusedRow.Options.UseBackColor = True
        Me.grdVista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.idProg, Me.codiceesame, Me.descesame, Me.qta, Me.Prezzo})
        Me.grdVista.GridControl = Me.gridVista
        Me.grdVista.GroupPanelText = "Trascinare colonna per eseguire raggruppamento"
        Me.grdVista.Name = "grdVista"
        Me.grdVista.OptionsBehavior.Editable = False
        Me.grdVista.OptionsView.ColumnAutoWidth = False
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
        Me.codiceesame.FieldName = "codiceesame"
        Me.codiceesame.Name = "codiceesame"
        Me.codiceesame.Visible = True
        Me.codiceesame.VisibleIndex = 0
        Me.codiceesame.Width = 100
        '
        'descesame
        '
        Me.descesame.Caption = "Descrizione Esame"
        Me.descesame.FieldName = "descrizioneesame"
        Me.descesame.Name = "descesame"
        Me.descesame.Visible = True
        Me.descesame.VisibleIndex = 1
        Me.descesame.Width = 400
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
        'Prezzo
        '
        Me.Prezzo.Caption = "Prezzo"
        Me.Prezzo.FieldName = "Prezzo"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Visible = True
        Me.Prezzo.VisibleIndex = 3
        '
        'grpRicetta
        '
        Me.grpRicetta.Controls.Add(Me.txtCodEsenzioneNaz)
        Me.grpRicetta.Controls.Add(Me.Label8)
        Me.grpRicetta.Controls.Add(Me.txtASL)
        Me.grpRicetta.Controls.Add(Me.Label11)
        Me.grpRicetta.Controls.Add(Me.txtDiagnosi)
        Me.grpRicetta.Controls.Add(Me.cmbprocesso)
        Me.grpRicetta.Controls.Add(Me.Label13)
        Me.grpRicetta.Controls.Add(Me.Label12)
        Me.grpRicetta.Controls.Add(Me.txtCodEsenzione)
        Me.grpRicetta.Controls.Add(Me.Label10)
        Me.grpRicetta.Controls.Add(Me.txtDatacompilazione)
        Me.grpRicetta.Controls.Add(Me.Label5)
        Me.grpRicetta.Location = New System.Drawing.Point(143, 69)
        Me.grpRicetta.Name = "grpRicetta"
        Me.grpRicetta.Size = New System.Drawing.Size(39, 113)
        Me.grpRicetta.TabIndex = 9
        Me.grpRicetta.TabStop = False
        Me.grpRicetta.Text = "Dati Ricetta"
        Me.grpRicetta.Visible = False
        '
        'txtCodEsenzioneNaz
        '
        Me.txtCodEsenzioneNaz.Location = New System.Drawing.Point(606, 14)
        Me.txtCodEsenzioneNaz.Name = "txtCodEsenzioneNaz"
        Me.txtCodEsenzioneNaz.Size = New System.Drawing.Size(53, 20)
        Me.txtCodEsenzioneNaz.TabIndex = 34
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(485, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Codice Esenzione Naz."
        '
        'txtASL
        '
        Me.txtASL.Location = New System.Drawing.Point(870, 14)
        Me.txtASL.Name = "txtASL"
        Me.txtASL.Size = New System.Drawing.Size(53, 20)
        Me.txtASL.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(804, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Codice ASL"
        '
        'txtDiagnosi
        '
        Me.txtDiagnosi.Location = New System.Drawing.Point(149, 38)
        Me.txtDiagnosi.Multiline = True
        Me.txtDiagnosi.Name = "txtDiagnosi"
        Me.txtDiagnosi.Size = New System.Drawing.Size(929, 35)
        Me.txtDiagnosi.TabIndex = 30
        '
        'cmbprocesso
        '
        Me.cmbprocesso.FormattingEnabled = True
        Me.cmbprocesso.Location = New System.Drawing.Point(149, 79)
        Me.cmbprocesso.Name = "cmbprocesso"
        Me.cmbprocesso.Size = New System.Drawing.Size(440, 21)
        Me.cmbprocesso.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Stato Ricetta"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Descrizione Diagnosi"
        '
        'txtCodEsenzione
        '
        Me.txtCodEsenzione.Location = New System.Drawing.Point(415, 13)
        Me.txtCodEsenzione.Name = "txtCodEsenzione"
        Me.txtCodEsenzione.Size = New System.Drawing.Size(53, 20)
        Me.txtCodEsenzione.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(302, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Codice Esenzione"
        '
        'txtDatacompilazione
        '
        Me.txtDatacompilazione.Location = New System.Drawing.Point(149, 14)
        Me.txtDatacompilazione.Name = "txtDatacompilazione"
        Me.txtDatacompilazione.Size = New System.Drawing.Size(137, 20)
        Me.txtDatacompilazione.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Data Compilazione"
        '
        'cmdRilascioPresaInCarico
        '
        Me.cmdRilascioPresaInCarico.Enabled = False
        Me.cmdRilascioPresaInCarico.ImageOptions.Image = CType(resources.GetObject("cmdRilascioPresaInCarico.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRilascioPresaInCarico.Location = New System.Drawing.Point(516, 189)
        Me.cmdRilascioPresaInCarico.Name = "cmdRilascioPresaInCarico"
        Me.cmdRilascioPresaInCarico.Size = New System.Drawing.Size(175, 56)
        Me.cmdRilascioPresaInCarico.TabIndex = 10
        Me.cmdRilascioPresaInCarico.Text = "Rilascio Presa in Carico"
        Me.cmdRilascioPresaInCarico.Visible = False
        '
        'btnNuovaRicerca
        '
        Me.btnNuovaRicerca.ImageOptions.Image = CType(resources.GetObject("btnNuovaRicerca.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNuovaRicerca.Location = New System.Drawing.Point(14, 186)
        Me.btnNuovaRicerca.Name = "btnNuovaRicerca"
        Me.btnNuovaRicerca.Size = New System.Drawing.Size(150, 56)
        Me.btnNuovaRicerca.TabIndex = 11
        Me.btnNuovaRicerca.Text = "Azzera Dati  Ricerca"
        '
        'btnChiudi
        '
        Me.btnChiudi.ImageOptions.Image = CType(resources.GetObject("btnChiudi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(720, 186)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(150, 56)
        Me.btnChiudi.TabIndex = 13
        Me.btnChiudi.Text = "Chiudi"
        '
        'cmdPresaIncaricoNoSSN
        '
        Me.cmdPresaIncaricoNoSSN.Appearance.Options.UseTextOptions = True
        Me.cmdPresaIncaricoNoSSN.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdPresaIncaricoNoSSN.ImageOptions.Image = CType(resources.GetObject("cmdPresaIncaricoNoSSN.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPresaIncaricoNoSSN.Location = New System.Drawing.Point(360, 186)
        Me.cmdPresaIncaricoNoSSN.Name = "cmdPresaIncaricoNoSSN"
        Me.cmdPresaIncaricoNoSSN.Size = New System.Drawing.Size(150, 56)
        Me.cmdPresaIncaricoNoSSN.TabIndex = 15
        Me.cmdPresaIncaricoNoSSN.Text = "Preleva Non A Carico SSN"
        Me.cmdPresaIncaricoNoSSN.Visible = False
        '
        'XfrmPresaInCarico
        '
        Me.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 257)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdPresaIncaricoNoSSN)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.btnNuovaRicerca)
        Me.Controls.Add(Me.grpRicetta)
        Me.Controls.Add(Me.cmdRilascioPresaInCarico)
        Me.Controls.Add(Me.cmdPresaIncarico)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpMedico)
        Me.Controls.Add(Me.grpPaziente)
        Me.Controls.Add(Me.grpRicerca)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "XfrmPresaInCarico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ricetta Elettronica"
        Me.grpRicerca.ResumeLayout(False)
        Me.grpRicerca.PerformLayout()
        CType(Me.txtNumRicetta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodFiscPaziente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrecodiceRicetta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPaziente.ResumeLayout(False)
        Me.grpPaziente.PerformLayout()
        CType(Me.txtIndirizzo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocalita.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMedico.ResumeLayout(False)
        Me.grpMedico.PerformLayout()
        CType(Me.txtCodFiscMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCognomeMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomeMedico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.gridVista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRicetta.ResumeLayout(False)
        Me.grpRicetta.PerformLayout()
        CType(Me.txtCodEsenzioneNaz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtASL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodEsenzione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDatacompilazione.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpRicerca As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPresaIncarico As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtCodFiscPaziente As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrecodiceRicetta As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpPaziente As System.Windows.Forms.GroupBox
    Friend WithEvents txtNome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpMedico As System.Windows.Forms.GroupBox
    Friend WithEvents txtCognomeMedico As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNomeMedico As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCodFiscMedico As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtIndirizzo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLocalita As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCap As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpRicetta As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCodEsenzione As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDatacompilazione As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbprocesso As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdRilascioPresaInCarico As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridVista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdVista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents idProg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents codiceesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents descesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents qta As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtNumRicetta As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Prezzo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnNuovaRicerca As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDiagnosi As System.Windows.Forms.TextBox
    Friend WithEvents btnChiudi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtASL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdPresaIncaricoNoSSN As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtCodEsenzioneNaz As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
