<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackup))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCerca = New System.Windows.Forms.Button()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.lbl = New System.Windows.Forms.Label()
        Me.openFile = New System.Windows.Forms.OpenFileDialog()
        Me.rdOperazioneB = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdOperazioneR = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOk.Location = New System.Drawing.Point(168, 155)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(139, 59)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Esegui"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.Image = CType(resources.GetObject("btnEsci.Image"), System.Drawing.Image)
        Me.btnEsci.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEsci.Location = New System.Drawing.Point(395, 155)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(139, 59)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci"
        Me.btnEsci.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCerca)
        Me.GroupBox1.Controls.Add(Me.lblPercorso)
        Me.GroupBox1.Controls.Add(Me.lbl)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(652, 81)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'btnCerca
        '
        Me.btnCerca.Image = CType(resources.GetObject("btnCerca.Image"), System.Drawing.Image)
        Me.btnCerca.Location = New System.Drawing.Point(622, 14)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(24, 24)
        Me.btnCerca.TabIndex = 4
        Me.btnCerca.UseVisualStyleBackColor = True
        Me.btnCerca.Visible = False
        '
        'lblPercorso
        '
        Me.lblPercorso.BackColor = System.Drawing.Color.Silver
        Me.lblPercorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercorso.Location = New System.Drawing.Point(134, 15)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(482, 53)
        Me.lblPercorso.TabIndex = 1
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(7, 20)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(120, 13)
        Me.lbl.TabIndex = 0
        Me.lbl.Text = "Cartella di Destinazione "
        '
        'openFile
        '
        '
        'rdOperazioneB
        '
        Me.rdOperazioneB.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdOperazioneB.Checked = True
        Me.rdOperazioneB.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdOperazioneB.Location = New System.Drawing.Point(191, 14)
        Me.rdOperazioneB.Name = "rdOperazioneB"
        Me.rdOperazioneB.Size = New System.Drawing.Size(79, 24)
        Me.rdOperazioneB.TabIndex = 5
        Me.rdOperazioneB.TabStop = True
        Me.rdOperazioneB.Text = "Backup"
        Me.rdOperazioneB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Operazione da effettuare"
        '
        'rdOperazioneR
        '
        Me.rdOperazioneR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdOperazioneR.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdOperazioneR.Location = New System.Drawing.Point(288, 14)
        Me.rdOperazioneR.Name = "rdOperazioneR"
        Me.rdOperazioneR.Size = New System.Drawing.Size(85, 24)
        Me.rdOperazioneR.TabIndex = 7
        Me.rdOperazioneR.Text = "Ripristino"
        Me.rdOperazioneR.UseVisualStyleBackColor = True
        '
        'frmBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(682, 226)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.rdOperazioneR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.rdOperazioneB)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackup"
        Me.Text = "Backup/Ripristino Copia di Sicurezza"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents btnCerca As System.Windows.Forms.Button
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rdOperazioneB As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdOperazioneR As System.Windows.Forms.RadioButton

End Class
