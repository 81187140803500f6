<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttivazione
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttivazione))
        Me.txtSeriale = New DevExpress.XtraEditors.TextEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodX = New DevExpress.XtraEditors.TextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAttiva = New System.Windows.Forms.Button()
        Me.btnDemo = New System.Windows.Forms.Button()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPiva = New DevExpress.XtraEditors.TextEdit()
        Me.txtAzienda = New DevExpress.XtraEditors.TextEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpModuli = New System.Windows.Forms.GroupBox()
        Me.chkCUP = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCaComm = New DevExpress.XtraEditors.CheckEdit()
        Me.chkFSE = New DevExpress.XtraEditors.CheckEdit()
        Me.btnCreaCodiceProgramma = New System.Windows.Forms.Button()
        Me.chkAttesa = New DevExpress.XtraEditors.CheckEdit()
        Me.chkClinica = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPreventivi = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAppuntamenti = New DevExpress.XtraEditors.CheckEdit()
        Me.chkBase = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.txtSeriale.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodX.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtPiva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModuli.SuspendLayout()
        CType(Me.chkCUP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCaComm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFSE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAttesa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClinica.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPreventivi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAppuntamenti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSeriale
        '
        Me.txtSeriale.Location = New System.Drawing.Point(6, 37)
        Me.txtSeriale.Name = "txtSeriale"
        Me.txtSeriale.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeriale.Properties.Appearance.Options.UseFont = True
        Me.txtSeriale.Properties.ReadOnly = True
        Me.txtSeriale.Size = New System.Drawing.Size(597, 24)
        Me.txtSeriale.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Codice Programma"
        '
        'txtCodX
        '
        Me.txtCodX.Location = New System.Drawing.Point(9, 92)
        Me.txtCodX.Name = "txtCodX"
        Me.txtCodX.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodX.Properties.Appearance.Options.UseFont = True
        Me.txtCodX.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCodX.Size = New System.Drawing.Size(594, 24)
        Me.txtCodX.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Codice Attivazione"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSeriale)
        Me.GroupBox1.Controls.Add(Me.txtCodX)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 210)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(609, 132)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'btnAttiva
        '
        Me.btnAttiva.Image = CType(resources.GetObject("btnAttiva.Image"), System.Drawing.Image)
        Me.btnAttiva.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAttiva.Location = New System.Drawing.Point(83, 361)
        Me.btnAttiva.Name = "btnAttiva"
        Me.btnAttiva.Size = New System.Drawing.Size(114, 60)
        Me.btnAttiva.TabIndex = 20
        Me.btnAttiva.Text = "Attiva"
        Me.btnAttiva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAttiva.UseVisualStyleBackColor = True
        '
        'btnDemo
        '
        Me.btnDemo.Image = CType(resources.GetObject("btnDemo.Image"), System.Drawing.Image)
        Me.btnDemo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDemo.Location = New System.Drawing.Point(254, 361)
        Me.btnDemo.Name = "btnDemo"
        Me.btnDemo.Size = New System.Drawing.Size(114, 60)
        Me.btnDemo.TabIndex = 21
        Me.btnDemo.Text = "Utilizza Demo"
        Me.btnDemo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDemo.UseVisualStyleBackColor = True
        Me.btnDemo.Visible = False
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEsci.Location = New System.Drawing.Point(443, 361)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(112, 60)
        Me.btnEsci.TabIndex = 22
        Me.btnEsci.Text = "Esci"
        Me.btnEsci.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPiva)
        Me.GroupBox2.Controls.Add(Me.txtAzienda)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(609, 100)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intestatario Licenza"
        '
        'txtPiva
        '
        Me.txtPiva.Location = New System.Drawing.Point(86, 61)
        Me.txtPiva.Name = "txtPiva"
        Me.txtPiva.Size = New System.Drawing.Size(160, 20)
        Me.txtPiva.TabIndex = 26
        '
        'txtAzienda
        '
        Me.txtAzienda.Location = New System.Drawing.Point(86, 27)
        Me.txtAzienda.Name = "txtAzienda"
        Me.txtAzienda.Size = New System.Drawing.Size(517, 20)
        Me.txtAzienda.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(3, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Partita Iva"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(3, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Azienda "
        '
        'grpModuli
        '
        Me.grpModuli.Controls.Add(Me.chkCUP)
        Me.grpModuli.Controls.Add(Me.chkCaComm)
        Me.grpModuli.Controls.Add(Me.chkFSE)
        Me.grpModuli.Controls.Add(Me.btnCreaCodiceProgramma)
        Me.grpModuli.Controls.Add(Me.chkAttesa)
        Me.grpModuli.Controls.Add(Me.chkClinica)
        Me.grpModuli.Controls.Add(Me.chkPreventivi)
        Me.grpModuli.Controls.Add(Me.chkAppuntamenti)
        Me.grpModuli.Controls.Add(Me.chkBase)
        Me.grpModuli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpModuli.Location = New System.Drawing.Point(12, 118)
        Me.grpModuli.Name = "grpModuli"
        Me.grpModuli.Size = New System.Drawing.Size(609, 86)
        Me.grpModuli.TabIndex = 24
        Me.grpModuli.TabStop = False
        Me.grpModuli.Text = "Selezionare Moduli"
        '
        'chkCUP
        '
        Me.chkCUP.Location = New System.Drawing.Point(366, 40)
        Me.chkCUP.Name = "chkCUP"
        Me.chkCUP.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkCUP.Properties.Appearance.Options.UseFont = True
        Me.chkCUP.Properties.Caption = "Gestione CUP"
        Me.chkCUP.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCUP.Size = New System.Drawing.Size(117, 20)
        Me.chkCUP.TabIndex = 28
        '
        'chkCaComm
        '
        Me.chkCaComm.Location = New System.Drawing.Point(198, 60)
        Me.chkCaComm.Name = "chkCaComm"
        Me.chkCaComm.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkCaComm.Properties.Appearance.Options.UseFont = True
        Me.chkCaComm.Properties.Caption = "Gestione File CaCom"
        Me.chkCaComm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCaComm.Size = New System.Drawing.Size(158, 20)
        Me.chkCaComm.TabIndex = 27
        '
        'chkFSE
        '
        Me.chkFSE.Location = New System.Drawing.Point(366, 21)
        Me.chkFSE.Name = "chkFSE"
        Me.chkFSE.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkFSE.Properties.Appearance.Options.UseFont = True
        Me.chkFSE.Properties.Caption = "Gestione FSE"
        Me.chkFSE.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFSE.Size = New System.Drawing.Size(117, 20)
        Me.chkFSE.TabIndex = 26
        '
        'btnCreaCodiceProgramma
        '
        Me.btnCreaCodiceProgramma.Image = CType(resources.GetObject("btnCreaCodiceProgramma.Image"), System.Drawing.Image)
        Me.btnCreaCodiceProgramma.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCreaCodiceProgramma.Location = New System.Drawing.Point(489, 19)
        Me.btnCreaCodiceProgramma.Name = "btnCreaCodiceProgramma"
        Me.btnCreaCodiceProgramma.Size = New System.Drawing.Size(114, 60)
        Me.btnCreaCodiceProgramma.TabIndex = 25
        Me.btnCreaCodiceProgramma.Text = "Crea Codice"
        Me.btnCreaCodiceProgramma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCreaCodiceProgramma.UseVisualStyleBackColor = True
        '
        'chkAttesa
        '
        Me.chkAttesa.Location = New System.Drawing.Point(195, 40)
        Me.chkAttesa.Name = "chkAttesa"
        Me.chkAttesa.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkAttesa.Properties.Appearance.Options.UseFont = True
        Me.chkAttesa.Properties.Caption = "Sala Attesa"
        Me.chkAttesa.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAttesa.Size = New System.Drawing.Size(161, 20)
        Me.chkAttesa.TabIndex = 20
        '
        'chkClinica
        '
        Me.chkClinica.Location = New System.Drawing.Point(198, 21)
        Me.chkClinica.Name = "chkClinica"
        Me.chkClinica.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkClinica.Properties.Appearance.Options.UseFont = True
        Me.chkClinica.Properties.Caption = "Gestione Clinica"
        Me.chkClinica.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkClinica.Size = New System.Drawing.Size(158, 20)
        Me.chkClinica.TabIndex = 19
        '
        'chkPreventivi
        '
        Me.chkPreventivi.Location = New System.Drawing.Point(34, 59)
        Me.chkPreventivi.Name = "chkPreventivi"
        Me.chkPreventivi.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkPreventivi.Properties.Appearance.Options.UseFont = True
        Me.chkPreventivi.Properties.Caption = "Gestione Preventivi"
        Me.chkPreventivi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPreventivi.Size = New System.Drawing.Size(158, 20)
        Me.chkPreventivi.TabIndex = 18
        '
        'chkAppuntamenti
        '
        Me.chkAppuntamenti.Location = New System.Drawing.Point(21, 40)
        Me.chkAppuntamenti.Name = "chkAppuntamenti"
        Me.chkAppuntamenti.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkAppuntamenti.Properties.Appearance.Options.UseFont = True
        Me.chkAppuntamenti.Properties.Caption = "Gestione Appuntamenti"
        Me.chkAppuntamenti.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAppuntamenti.Size = New System.Drawing.Size(171, 20)
        Me.chkAppuntamenti.TabIndex = 17
        '
        'chkBase
        '
        Me.chkBase.EditValue = True
        Me.chkBase.Location = New System.Drawing.Point(23, 21)
        Me.chkBase.Name = "chkBase"
        Me.chkBase.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.chkBase.Properties.Appearance.Options.UseFont = True
        Me.chkBase.Properties.Caption = "Base (Obbligatorio)"
        Me.chkBase.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkBase.Size = New System.Drawing.Size(169, 20)
        Me.chkBase.TabIndex = 16
        '
        'frmAttivazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 447)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpModuli)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnDemo)
        Me.Controls.Add(Me.btnAttiva)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAttivazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dati Intestatario Licenza D'Uso Programma Gestione Laboratorio"
        CType(Me.txtSeriale.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodX.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtPiva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModuli.ResumeLayout(False)
        CType(Me.chkCUP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCaComm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFSE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAttesa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClinica.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPreventivi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAppuntamenti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSeriale As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCodX As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAttiva As System.Windows.Forms.Button
    Friend WithEvents btnDemo As System.Windows.Forms.Button
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPiva As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAzienda As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpModuli As System.Windows.Forms.GroupBox
    Friend WithEvents chkPreventivi As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAppuntamenti As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkBase As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAttesa As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkClinica As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnCreaCodiceProgramma As System.Windows.Forms.Button
    Friend WithEvents chkFSE As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCaComm As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCUP As DevExpress.XtraEditors.CheckEdit
End Class
