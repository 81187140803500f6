<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmail
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmail))
        Me.SendMessage = New System.Windows.Forms.Button()
        Me.txtMessaggio = New System.Windows.Forms.TextBox()
        Me.txtOggetto = New System.Windows.Forms.TextBox()
        Me.lstAttach = New System.Windows.Forms.ListBox()
        Me.btnAllegatoPiu = New System.Windows.Forms.Button()
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPasswUtente = New System.Windows.Forms.TextBox()
        Me.txtNomeUtente = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEmailMittente = New System.Windows.Forms.TextBox()
        Me.txtNomeMittente = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtEmailDestinatario = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeDestinatario = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnAllegatoMeno = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.prgBar = New System.Windows.Forms.ProgressBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkConferma = New System.Windows.Forms.CheckBox()
        Me.chkConoscenza = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'SendMessage
        '
        Me.SendMessage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.SendMessage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SendMessage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendMessage.Image = CType(resources.GetObject("SendMessage.Image"), System.Drawing.Image)
        Me.SendMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SendMessage.Location = New System.Drawing.Point(377, 551)
        Me.SendMessage.Name = "SendMessage"
        Me.SendMessage.Size = New System.Drawing.Size(92, 58)
        Me.SendMessage.TabIndex = 11
        Me.SendMessage.Text = "Invia"
        Me.SendMessage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SendMessage.UseVisualStyleBackColor = True
        '
        'txtMessaggio
        '
        Me.txtMessaggio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessaggio.Location = New System.Drawing.Point(9, 379)
        Me.txtMessaggio.Multiline = True
        Me.txtMessaggio.Name = "txtMessaggio"
        Me.txtMessaggio.Size = New System.Drawing.Size(982, 93)
        Me.txtMessaggio.TabIndex = 10
        '
        'txtOggetto
        '
        Me.txtOggetto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOggetto.Location = New System.Drawing.Point(12, 330)
        Me.txtOggetto.Name = "txtOggetto"
        Me.txtOggetto.Size = New System.Drawing.Size(979, 20)
        Me.txtOggetto.TabIndex = 9
        '
        'lstAttach
        '
        Me.lstAttach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAttach.FormattingEnabled = True
        Me.lstAttach.Location = New System.Drawing.Point(522, 38)
        Me.lstAttach.Name = "lstAttach"
        Me.lstAttach.Size = New System.Drawing.Size(350, 82)
        Me.lstAttach.TabIndex = 13
        '
        'btnAllegatoPiu
        '
        Me.btnAllegatoPiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAllegatoPiu.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAllegatoPiu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btnAllegatoPiu.Image = CType(resources.GetObject("btnAllegatoPiu.Image"), System.Drawing.Image)
        Me.btnAllegatoPiu.Location = New System.Drawing.Point(878, 39)
        Me.btnAllegatoPiu.Name = "btnAllegatoPiu"
        Me.btnAllegatoPiu.Size = New System.Drawing.Size(45, 40)
        Me.btnAllegatoPiu.TabIndex = 14
        Me.btnAllegatoPiu.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 314)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Oggetto:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(519, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Elenco file Allegati:"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Image = CType(resources.GetObject("CloseButton.Image"), System.Drawing.Image)
        Me.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton.Location = New System.Drawing.Point(600, 551)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(97, 61)
        Me.CloseButton.TabIndex = 12
        Me.CloseButton.Text = "Chiudi"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtPasswUtente)
        Me.GroupBox1.Controls.Add(Me.txtNomeUtente)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtServer)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(409, 139)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Server di Posta"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(189, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Password per autenticazione as server"
        '
        'txtPasswUtente
        '
        Me.txtPasswUtente.Location = New System.Drawing.Point(9, 113)
        Me.txtPasswUtente.Name = "txtPasswUtente"
        Me.txtPasswUtente.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswUtente.ReadOnly = True
        Me.txtPasswUtente.Size = New System.Drawing.Size(397, 20)
        Me.txtPasswUtente.TabIndex = 3
        Me.txtPasswUtente.TabStop = False
        '
        'txtNomeUtente
        '
        Me.txtNomeUtente.Location = New System.Drawing.Point(6, 71)
        Me.txtNomeUtente.Name = "txtNomeUtente"
        Me.txtNomeUtente.ReadOnly = True
        Me.txtNomeUtente.Size = New System.Drawing.Size(397, 20)
        Me.txtNomeUtente.TabIndex = 2
        Me.txtNomeUtente.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(204, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Nome utente per autenticazione as server"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Server Posta in Uscita"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(6, 32)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(397, 20)
        Me.txtServer.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtEmailMittente)
        Me.GroupBox2.Controls.Add(Me.txtNomeMittente)
        Me.GroupBox2.Location = New System.Drawing.Point(428, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(387, 139)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati Mittente"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "E-mail"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Nome"
        '
        'txtEmailMittente
        '
        Me.txtEmailMittente.Location = New System.Drawing.Point(6, 71)
        Me.txtEmailMittente.Name = "txtEmailMittente"
        Me.txtEmailMittente.Size = New System.Drawing.Size(371, 20)
        Me.txtEmailMittente.TabIndex = 5
        '
        'txtNomeMittente
        '
        Me.txtNomeMittente.Location = New System.Drawing.Point(6, 32)
        Me.txtNomeMittente.Name = "txtNomeMittente"
        Me.txtNomeMittente.Size = New System.Drawing.Size(371, 20)
        Me.txtNomeMittente.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtEmailDestinatario)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtNomeDestinatario)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtCC)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.btnAllegatoMeno)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.btnAllegatoPiu)
        Me.GroupBox3.Controls.Add(Me.lstAttach)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 172)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(981, 139)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Destinatario"
        '
        'txtEmailDestinatario
        '
        Me.txtEmailDestinatario.Location = New System.Drawing.Point(69, 63)
        Me.txtEmailDestinatario.Name = "txtEmailDestinatario"
        Me.txtEmailDestinatario.Size = New System.Drawing.Size(387, 20)
        Me.txtEmailDestinatario.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Email:"
        '
        'txtNomeDestinatario
        '
        Me.txtNomeDestinatario.Location = New System.Drawing.Point(67, 31)
        Me.txtNomeDestinatario.Name = "txtNomeDestinatario"
        Me.txtNomeDestinatario.Size = New System.Drawing.Size(389, 20)
        Me.txtNomeDestinatario.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Nome:"
        '
        'txtCC
        '
        Me.txtCC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCC.Location = New System.Drawing.Point(70, 95)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(386, 20)
        Me.txtCC.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Email cc:"
        '
        'btnAllegatoMeno
        '
        Me.btnAllegatoMeno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAllegatoMeno.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAllegatoMeno.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btnAllegatoMeno.Image = CType(resources.GetObject("btnAllegatoMeno.Image"), System.Drawing.Image)
        Me.btnAllegatoMeno.Location = New System.Drawing.Point(878, 85)
        Me.btnAllegatoMeno.Name = "btnAllegatoMeno"
        Me.btnAllegatoMeno.Size = New System.Drawing.Size(45, 40)
        Me.btnAllegatoMeno.TabIndex = 15
        Me.btnAllegatoMeno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAllegatoMeno.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 363)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Messaggio:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConfig})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuConfig
        '
        Me.mnuConfig.Name = "mnuConfig"
        Me.mnuConfig.ShortcutKeyDisplayString = "Ctrl+Shift+C"
        Me.mnuConfig.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuConfig.Size = New System.Drawing.Size(76, 20)
        Me.mnuConfig.Text = "File Config"
        '
        'prgBar
        '
        Me.prgBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgBar.Location = New System.Drawing.Point(12, 519)
        Me.prgBar.Name = "prgBar"
        Me.prgBar.Size = New System.Drawing.Size(993, 23)
        Me.prgBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgBar.TabIndex = 21
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.chkConferma)
        Me.GroupBox4.Controls.Add(Me.chkConoscenza)
        Me.GroupBox4.Location = New System.Drawing.Point(821, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(173, 134)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Opzioni di Invio"
        '
        'chkConferma
        '
        Me.chkConferma.AutoSize = True
        Me.chkConferma.Checked = True
        Me.chkConferma.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConferma.Location = New System.Drawing.Point(8, 66)
        Me.chkConferma.Name = "chkConferma"
        Me.chkConferma.Size = New System.Drawing.Size(148, 17)
        Me.chkConferma.TabIndex = 19
        Me.chkConferma.Text = "Richiedi Conferma Lettura"
        Me.chkConferma.UseVisualStyleBackColor = True
        '
        'chkConoscenza
        '
        Me.chkConoscenza.AutoSize = True
        Me.chkConoscenza.Location = New System.Drawing.Point(8, 31)
        Me.chkConoscenza.Name = "chkConoscenza"
        Me.chkConoscenza.Size = New System.Drawing.Size(157, 17)
        Me.chkConoscenza.TabIndex = 18
        Me.chkConoscenza.Text = "Invio Email per Conoscenza"
        Me.chkConoscenza.UseVisualStyleBackColor = True
        '
        'frmEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(1016, 619)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.prgBar)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOggetto)
        Me.Controls.Add(Me.txtMessaggio)
        Me.Controls.Add(Me.SendMessage)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestore Invio Email  by Elnenix"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SendMessage As System.Windows.Forms.Button
    Friend WithEvents txtMessaggio As System.Windows.Forms.TextBox
    Friend WithEvents txtOggetto As System.Windows.Forms.TextBox
    Friend WithEvents lstAttach As System.Windows.Forms.ListBox
    Friend WithEvents btnAllegatoPiu As System.Windows.Forms.Button
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPasswUtente As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeUtente As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmailMittente As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeMittente As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnAllegatoMeno As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNomeDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEmailDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents prgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkConferma As System.Windows.Forms.CheckBox
    Friend WithEvents chkConoscenza As System.Windows.Forms.CheckBox
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
