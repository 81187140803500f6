<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmIniFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmIniFile))
        Me.txtNomeServer = New DevExpress.XtraEditors.TextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNomeUser = New DevExpress.XtraEditors.TextEdit()
        Me.txtPercorsoReport = New DevExpress.XtraEditors.TextEdit()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPercorsoBackup = New DevExpress.XtraEditors.TextEdit()
        Me.btnFolderBackup = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPercorsoExport = New DevExpress.XtraEditors.TextEdit()
        Me.btnFolderExport = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numStanza = New DevExpress.XtraEditors.SpinEdit()
        Me.btnFolderCartella = New System.Windows.Forms.Button()
        Me.txtPercorsoCartella = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.txtNomeServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomeUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercorsoReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercorsoBackup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercorsoExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStanza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPercorsoCartella.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNomeServer
        '
        Me.txtNomeServer.EnterMoveNextControl = True
        Me.txtNomeServer.Location = New System.Drawing.Point(139, 21)
        Me.txtNomeServer.Name = "txtNomeServer"
        Me.txtNomeServer.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtNomeServer.Properties.MaxLength = 50
        Me.txtNomeServer.Size = New System.Drawing.Size(388, 20)
        Me.txtNomeServer.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Percorso Report"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Nome User SQL"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Nome Server SQL"
        '
        'txtNomeUser
        '
        Me.txtNomeUser.EnterMoveNextControl = True
        Me.txtNomeUser.Location = New System.Drawing.Point(139, 54)
        Me.txtNomeUser.Name = "txtNomeUser"
        Me.txtNomeUser.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtNomeUser.Properties.MaxLength = 50
        Me.txtNomeUser.Size = New System.Drawing.Size(388, 20)
        Me.txtNomeUser.TabIndex = 21
        '
        'txtPercorsoReport
        '
        Me.txtPercorsoReport.EnterMoveNextControl = True
        Me.txtPercorsoReport.Location = New System.Drawing.Point(139, 85)
        Me.txtPercorsoReport.Name = "txtPercorsoReport"
        Me.txtPercorsoReport.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtPercorsoReport.Properties.MaxLength = 100
        Me.txtPercorsoReport.Size = New System.Drawing.Size(388, 20)
        Me.txtPercorsoReport.TabIndex = 23
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.Location = New System.Drawing.Point(394, 274)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(78, 49)
        Me.btnEsci.TabIndex = 25
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(140, 274)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 49)
        Me.btnOK.TabIndex = 24
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'FolderBrowser
        '
        Me.FolderBrowser.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'btnFolder
        '
        Me.btnFolder.Image = CType(resources.GetObject("btnFolder.Image"), System.Drawing.Image)
        Me.btnFolder.Location = New System.Drawing.Point(532, 82)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(24, 24)
        Me.btnFolder.TabIndex = 26
        Me.btnFolder.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Percorso Backup"
        '
        'txtPercorsoBackup
        '
        Me.txtPercorsoBackup.EnterMoveNextControl = True
        Me.txtPercorsoBackup.Location = New System.Drawing.Point(139, 117)
        Me.txtPercorsoBackup.Name = "txtPercorsoBackup"
        Me.txtPercorsoBackup.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtPercorsoBackup.Properties.MaxLength = 100
        Me.txtPercorsoBackup.Size = New System.Drawing.Size(388, 20)
        Me.txtPercorsoBackup.TabIndex = 30
        '
        'btnFolderBackup
        '
        Me.btnFolderBackup.Image = CType(resources.GetObject("btnFolderBackup.Image"), System.Drawing.Image)
        Me.btnFolderBackup.Location = New System.Drawing.Point(532, 114)
        Me.btnFolderBackup.Name = "btnFolderBackup"
        Me.btnFolderBackup.Size = New System.Drawing.Size(24, 24)
        Me.btnFolderBackup.TabIndex = 31
        Me.btnFolderBackup.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Percorso  Export "
        '
        'txtPercorsoExport
        '
        Me.txtPercorsoExport.EnterMoveNextControl = True
        Me.txtPercorsoExport.Location = New System.Drawing.Point(139, 154)
        Me.txtPercorsoExport.Name = "txtPercorsoExport"
        Me.txtPercorsoExport.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtPercorsoExport.Properties.MaxLength = 100
        Me.txtPercorsoExport.Size = New System.Drawing.Size(388, 20)
        Me.txtPercorsoExport.TabIndex = 39
        '
        'btnFolderExport
        '
        Me.btnFolderExport.Image = CType(resources.GetObject("btnFolderExport.Image"), System.Drawing.Image)
        Me.btnFolderExport.Location = New System.Drawing.Point(533, 150)
        Me.btnFolderExport.Name = "btnFolderExport"
        Me.btnFolderExport.Size = New System.Drawing.Size(24, 24)
        Me.btnFolderExport.TabIndex = 40
        Me.btnFolderExport.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Stanza"
        '
        'numStanza
        '
        Me.numStanza.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numStanza.Location = New System.Drawing.Point(139, 228)
        Me.numStanza.Name = "numStanza"
        Me.numStanza.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numStanza.Properties.Appearance.Options.UseFont = True
        Me.numStanza.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.numStanza.Properties.MaxLength = 2
        Me.numStanza.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numStanza.Size = New System.Drawing.Size(52, 26)
        Me.numStanza.TabIndex = 43
        '
        'btnFolderCartella
        '
        Me.btnFolderCartella.Image = CType(resources.GetObject("btnFolderCartella.Image"), System.Drawing.Image)
        Me.btnFolderCartella.Location = New System.Drawing.Point(533, 185)
        Me.btnFolderCartella.Name = "btnFolderCartella"
        Me.btnFolderCartella.Size = New System.Drawing.Size(24, 24)
        Me.btnFolderCartella.TabIndex = 46
        Me.btnFolderCartella.UseVisualStyleBackColor = True
        '
        'txtPercorsoCartella
        '
        Me.txtPercorsoCartella.EnterMoveNextControl = True
        Me.txtPercorsoCartella.Location = New System.Drawing.Point(139, 189)
        Me.txtPercorsoCartella.Name = "txtPercorsoCartella"
        Me.txtPercorsoCartella.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.txtPercorsoCartella.Properties.MaxLength = 100
        Me.txtPercorsoCartella.Size = New System.Drawing.Size(388, 20)
        Me.txtPercorsoCartella.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 191)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Percorso  Doc. Cartella"
        '
        'XfrmIniFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(581, 331)
        Me.Controls.Add(Me.btnFolderCartella)
        Me.Controls.Add(Me.txtPercorsoCartella)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.numStanza)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnFolderExport)
        Me.Controls.Add(Me.txtPercorsoExport)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnFolderBackup)
        Me.Controls.Add(Me.txtPercorsoBackup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnFolder)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtPercorsoReport)
        Me.Controls.Add(Me.txtNomeUser)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNomeServer)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Glow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmIniFile.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmIniFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Configurazione "
        CType(Me.txtNomeServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomeUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercorsoReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercorsoBackup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercorsoExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStanza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPercorsoCartella.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNomeServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNomeUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPercorsoReport As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnEsci As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents FolderBrowser As FolderBrowserDialog
    Friend WithEvents btnFolder As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents txtPercorsoBackup As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnFolderBackup As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents txtPercorsoExport As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnFolderExport As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents numStanza As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnFolderCartella As Button
    Friend WithEvents txtPercorsoCartella As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label4 As Label
End Class
