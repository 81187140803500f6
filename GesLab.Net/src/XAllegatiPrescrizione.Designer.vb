<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XAllegatiPrescrizione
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XAllegatiPrescrizione))
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
    Me.lbl1Percorso = New DevExpress.XtraEditors.LabelControl()
    Me.btn1Sfoglia = New DevExpress.XtraEditors.SimpleButton()
    Me.btn1Apri = New DevExpress.XtraEditors.SimpleButton()
    Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
    Me.btn1Elimina = New DevExpress.XtraEditors.SimpleButton()
    Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
    Me.txt1Note = New DevExpress.XtraEditors.TextEdit()
    Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
    Me.btn2Elimina = New DevExpress.XtraEditors.SimpleButton()
    Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
    Me.btn2Apri = New DevExpress.XtraEditors.SimpleButton()
    Me.txt2Note = New DevExpress.XtraEditors.TextEdit()
    Me.btn2Sfoglia = New DevExpress.XtraEditors.SimpleButton()
    Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
    Me.lbl2Percorso = New DevExpress.XtraEditors.LabelControl()
    Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
    Me.btn3Elimina = New DevExpress.XtraEditors.SimpleButton()
    Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
    Me.btn3Apri = New DevExpress.XtraEditors.SimpleButton()
    Me.txt3Note = New DevExpress.XtraEditors.TextEdit()
    Me.btn3Sfoglia = New DevExpress.XtraEditors.SimpleButton()
    Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
    Me.lbl3Percorso = New DevExpress.XtraEditors.LabelControl()
    Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
    Me.btnSalva = New DevExpress.XtraEditors.SimpleButton()
    Me.btnAnnulla = New DevExpress.XtraEditors.SimpleButton()
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl1.SuspendLayout()
    CType(Me.txt1Note.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl2.SuspendLayout()
    CType(Me.txt2Note.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl3.SuspendLayout()
    CType(Me.txt3Note.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'LabelControl1
    '
    Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.White
    Me.LabelControl1.Appearance.Options.UseBackColor = True
    Me.LabelControl1.Appearance.Options.UseTextOptions = True
    Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
    Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
    Me.LabelControl1.ImageOptions.Image = CType(resources.GetObject("LabelControl1.ImageOptions.Image"), System.Drawing.Image)
    Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(726, 52)
    Me.LabelControl1.TabIndex = 2
    Me.LabelControl1.Text = resources.GetString("LabelControl1.Text")
    '
    'LabelControl2
    '
    Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl2.Appearance.Options.UseFont = True
    Me.LabelControl2.Location = New System.Drawing.Point(3, 8)
    Me.LabelControl2.Name = "LabelControl2"
    Me.LabelControl2.Size = New System.Drawing.Size(138, 13)
    Me.LabelControl2.TabIndex = 0
    Me.LabelControl2.Text = "Percorso 1° file allegato:"
    '
    'lbl1Percorso
    '
    Me.lbl1Percorso.Appearance.BackColor = System.Drawing.Color.White
    Me.lbl1Percorso.Appearance.Options.UseBackColor = True
    Me.lbl1Percorso.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.lbl1Percorso.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
    Me.lbl1Percorso.Location = New System.Drawing.Point(3, 27)
    Me.lbl1Percorso.Name = "lbl1Percorso"
    Me.lbl1Percorso.Size = New System.Drawing.Size(530, 23)
    Me.lbl1Percorso.TabIndex = 1
    '
    'btn1Sfoglia
    '
    Me.btn1Sfoglia.Location = New System.Drawing.Point(575, 27)
    Me.btn1Sfoglia.Name = "btn1Sfoglia"
    Me.btn1Sfoglia.Size = New System.Drawing.Size(69, 23)
    Me.btn1Sfoglia.TabIndex = 2
    Me.btn1Sfoglia.Text = "Sfoglia"
    '
    'btn1Apri
    '
    Me.btn1Apri.Location = New System.Drawing.Point(648, 27)
    Me.btn1Apri.Name = "btn1Apri"
    Me.btn1Apri.Size = New System.Drawing.Size(69, 23)
    Me.btn1Apri.TabIndex = 3
    Me.btn1Apri.Text = "Apri"
    '
    'PanelControl1
    '
    Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.LightSkyBlue
    Me.PanelControl1.Appearance.BackColor2 = System.Drawing.Color.White
    Me.PanelControl1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
    Me.PanelControl1.Appearance.Options.UseBackColor = True
    Me.PanelControl1.AutoSize = True
    Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.PanelControl1.Controls.Add(Me.btn1Elimina)
    Me.PanelControl1.Controls.Add(Me.LabelControl4)
    Me.PanelControl1.Controls.Add(Me.btn1Apri)
    Me.PanelControl1.Controls.Add(Me.txt1Note)
    Me.PanelControl1.Controls.Add(Me.btn1Sfoglia)
    Me.PanelControl1.Controls.Add(Me.LabelControl2)
    Me.PanelControl1.Controls.Add(Me.lbl1Percorso)
    Me.PanelControl1.Location = New System.Drawing.Point(13, 70)
    Me.PanelControl1.Name = "PanelControl1"
    Me.PanelControl1.Size = New System.Drawing.Size(725, 114)
    Me.PanelControl1.TabIndex = 3
    '
    'btn1Elimina
    '
    Me.btn1Elimina.ImageOptions.Image = CType(resources.GetObject("btn1Elimina.ImageOptions.Image"), System.Drawing.Image)
    Me.btn1Elimina.Location = New System.Drawing.Point(534, 27)
    Me.btn1Elimina.Name = "btn1Elimina"
    Me.btn1Elimina.Size = New System.Drawing.Size(24, 24)
    Me.btn1Elimina.TabIndex = 27
    '
    'LabelControl4
    '
    Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl4.Appearance.Options.UseFont = True
    Me.LabelControl4.Location = New System.Drawing.Point(3, 56)
    Me.LabelControl4.Name = "LabelControl4"
    Me.LabelControl4.Size = New System.Drawing.Size(153, 13)
    Me.LabelControl4.TabIndex = 26
    Me.LabelControl4.Text = "Descrizione 1° file allegato:"
    '
    'txt1Note
    '
    Me.txt1Note.Location = New System.Drawing.Point(3, 75)
    Me.txt1Note.Name = "txt1Note"
    Me.txt1Note.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txt1Note.Properties.Appearance.Options.UseFont = True
    Me.txt1Note.Properties.MaxLength = 250
    Me.txt1Note.Size = New System.Drawing.Size(530, 24)
    Me.txt1Note.TabIndex = 25
    '
    'PanelControl2
    '
    Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.LightSkyBlue
    Me.PanelControl2.Appearance.BackColor2 = System.Drawing.Color.White
    Me.PanelControl2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
    Me.PanelControl2.Appearance.Options.UseBackColor = True
    Me.PanelControl2.AutoSize = True
    Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.PanelControl2.Controls.Add(Me.btn2Elimina)
    Me.PanelControl2.Controls.Add(Me.LabelControl3)
    Me.PanelControl2.Controls.Add(Me.btn2Apri)
    Me.PanelControl2.Controls.Add(Me.txt2Note)
    Me.PanelControl2.Controls.Add(Me.btn2Sfoglia)
    Me.PanelControl2.Controls.Add(Me.LabelControl5)
    Me.PanelControl2.Controls.Add(Me.lbl2Percorso)
    Me.PanelControl2.Location = New System.Drawing.Point(12, 190)
    Me.PanelControl2.Name = "PanelControl2"
    Me.PanelControl2.Size = New System.Drawing.Size(725, 114)
    Me.PanelControl2.TabIndex = 4
    '
    'btn2Elimina
    '
    Me.btn2Elimina.ImageOptions.Image = CType(resources.GetObject("btn2Elimina.ImageOptions.Image"), System.Drawing.Image)
    Me.btn2Elimina.Location = New System.Drawing.Point(534, 27)
    Me.btn2Elimina.Name = "btn2Elimina"
    Me.btn2Elimina.Size = New System.Drawing.Size(24, 24)
    Me.btn2Elimina.TabIndex = 27
    '
    'LabelControl3
    '
    Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl3.Appearance.Options.UseFont = True
    Me.LabelControl3.Location = New System.Drawing.Point(3, 56)
    Me.LabelControl3.Name = "LabelControl3"
    Me.LabelControl3.Size = New System.Drawing.Size(153, 13)
    Me.LabelControl3.TabIndex = 26
    Me.LabelControl3.Text = "Descrizione 2° file allegato:"
    '
    'btn2Apri
    '
    Me.btn2Apri.Location = New System.Drawing.Point(648, 27)
    Me.btn2Apri.Name = "btn2Apri"
    Me.btn2Apri.Size = New System.Drawing.Size(69, 23)
    Me.btn2Apri.TabIndex = 3
    Me.btn2Apri.Text = "Apri"
    '
    'txt2Note
    '
    Me.txt2Note.Location = New System.Drawing.Point(3, 75)
    Me.txt2Note.Name = "txt2Note"
    Me.txt2Note.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txt2Note.Properties.Appearance.Options.UseFont = True
    Me.txt2Note.Properties.MaxLength = 250
    Me.txt2Note.Size = New System.Drawing.Size(530, 24)
    Me.txt2Note.TabIndex = 25
    '
    'btn2Sfoglia
    '
    Me.btn2Sfoglia.Location = New System.Drawing.Point(575, 27)
    Me.btn2Sfoglia.Name = "btn2Sfoglia"
    Me.btn2Sfoglia.Size = New System.Drawing.Size(69, 23)
    Me.btn2Sfoglia.TabIndex = 2
    Me.btn2Sfoglia.Text = "Sfoglia"
    '
    'LabelControl5
    '
    Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl5.Appearance.Options.UseFont = True
    Me.LabelControl5.Location = New System.Drawing.Point(3, 8)
    Me.LabelControl5.Name = "LabelControl5"
    Me.LabelControl5.Size = New System.Drawing.Size(138, 13)
    Me.LabelControl5.TabIndex = 0
    Me.LabelControl5.Text = "Percorso 2° file allegato:"
    '
    'lbl2Percorso
    '
    Me.lbl2Percorso.Appearance.BackColor = System.Drawing.Color.White
    Me.lbl2Percorso.Appearance.Options.UseBackColor = True
    Me.lbl2Percorso.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.lbl2Percorso.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
    Me.lbl2Percorso.Location = New System.Drawing.Point(3, 27)
    Me.lbl2Percorso.Name = "lbl2Percorso"
    Me.lbl2Percorso.Size = New System.Drawing.Size(530, 23)
    Me.lbl2Percorso.TabIndex = 1
    '
    'PanelControl3
    '
    Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.LightSkyBlue
    Me.PanelControl3.Appearance.BackColor2 = System.Drawing.Color.White
    Me.PanelControl3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
    Me.PanelControl3.Appearance.Options.UseBackColor = True
    Me.PanelControl3.AutoSize = True
    Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.PanelControl3.Controls.Add(Me.btn3Elimina)
    Me.PanelControl3.Controls.Add(Me.LabelControl7)
    Me.PanelControl3.Controls.Add(Me.btn3Apri)
    Me.PanelControl3.Controls.Add(Me.txt3Note)
    Me.PanelControl3.Controls.Add(Me.btn3Sfoglia)
    Me.PanelControl3.Controls.Add(Me.LabelControl8)
    Me.PanelControl3.Controls.Add(Me.lbl3Percorso)
    Me.PanelControl3.Location = New System.Drawing.Point(12, 310)
    Me.PanelControl3.Name = "PanelControl3"
    Me.PanelControl3.Size = New System.Drawing.Size(725, 114)
    Me.PanelControl3.TabIndex = 5
    '
    'btn3Elimina
    '
    Me.btn3Elimina.ImageOptions.Image = CType(resources.GetObject("btn3Elimina.ImageOptions.Image"), System.Drawing.Image)
    Me.btn3Elimina.Location = New System.Drawing.Point(534, 27)
    Me.btn3Elimina.Name = "btn3Elimina"
    Me.btn3Elimina.Size = New System.Drawing.Size(24, 24)
    Me.btn3Elimina.TabIndex = 27
    '
    'LabelControl7
    '
    Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl7.Appearance.Options.UseFont = True
    Me.LabelControl7.Location = New System.Drawing.Point(3, 56)
    Me.LabelControl7.Name = "LabelControl7"
    Me.LabelControl7.Size = New System.Drawing.Size(153, 13)
    Me.LabelControl7.TabIndex = 26
    Me.LabelControl7.Text = "Descrizione 3° file allegato:"
    '
    'btn3Apri
    '
    Me.btn3Apri.Location = New System.Drawing.Point(648, 27)
    Me.btn3Apri.Name = "btn3Apri"
    Me.btn3Apri.Size = New System.Drawing.Size(69, 23)
    Me.btn3Apri.TabIndex = 3
    Me.btn3Apri.Text = "Apri"
    '
    'txt3Note
    '
    Me.txt3Note.Location = New System.Drawing.Point(3, 75)
    Me.txt3Note.Name = "txt3Note"
    Me.txt3Note.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txt3Note.Properties.Appearance.Options.UseFont = True
    Me.txt3Note.Properties.MaxLength = 250
    Me.txt3Note.Size = New System.Drawing.Size(530, 24)
    Me.txt3Note.TabIndex = 25
    '
    'btn3Sfoglia
    '
    Me.btn3Sfoglia.Location = New System.Drawing.Point(575, 27)
    Me.btn3Sfoglia.Name = "btn3Sfoglia"
    Me.btn3Sfoglia.Size = New System.Drawing.Size(69, 23)
    Me.btn3Sfoglia.TabIndex = 2
    Me.btn3Sfoglia.Text = "Sfoglia"
    '
    'LabelControl8
    '
    Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl8.Appearance.Options.UseFont = True
    Me.LabelControl8.Location = New System.Drawing.Point(3, 8)
    Me.LabelControl8.Name = "LabelControl8"
    Me.LabelControl8.Size = New System.Drawing.Size(138, 13)
    Me.LabelControl8.TabIndex = 0
    Me.LabelControl8.Text = "Percorso 3° file allegato:"
    '
    'lbl3Percorso
    '
    Me.lbl3Percorso.Appearance.BackColor = System.Drawing.Color.White
    Me.lbl3Percorso.Appearance.Options.UseBackColor = True
    Me.lbl3Percorso.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
    Me.lbl3Percorso.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
    Me.lbl3Percorso.Location = New System.Drawing.Point(3, 27)
    Me.lbl3Percorso.Name = "lbl3Percorso"
    Me.lbl3Percorso.Size = New System.Drawing.Size(530, 23)
    Me.lbl3Percorso.TabIndex = 1
    '
    'OpenFile
    '
    Me.OpenFile.FileName = "OpenFileDialog1"
    '
    'btnSalva
    '
    Me.btnSalva.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnSalva.ImageOptions.Image = CType(resources.GetObject("btnSalva.ImageOptions.Image"), System.Drawing.Image)
    Me.btnSalva.Location = New System.Drawing.Point(610, 447)
    Me.btnSalva.Name = "btnSalva"
    Me.btnSalva.Size = New System.Drawing.Size(128, 38)
    Me.btnSalva.TabIndex = 7
    Me.btnSalva.Text = "Applica e Chiudi"
    '
    'btnAnnulla
    '
    Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnAnnulla.ImageOptions.Image = CType(resources.GetObject("btnAnnulla.ImageOptions.Image"), System.Drawing.Image)
    Me.btnAnnulla.Location = New System.Drawing.Point(461, 447)
    Me.btnAnnulla.Name = "btnAnnulla"
    Me.btnAnnulla.Size = New System.Drawing.Size(123, 38)
    Me.btnAnnulla.TabIndex = 6
    Me.btnAnnulla.Text = "Chiudi"
    '
    'XAllegatiPrescrizione
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnAnnulla
    Me.ClientSize = New System.Drawing.Size(750, 501)
    Me.Controls.Add(Me.btnSalva)
    Me.Controls.Add(Me.btnAnnulla)
    Me.Controls.Add(Me.PanelControl3)
    Me.Controls.Add(Me.PanelControl2)
    Me.Controls.Add(Me.LabelControl1)
    Me.Controls.Add(Me.PanelControl1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.IconOptions.Icon = CType(resources.GetObject("XAllegatiPrescrizione.IconOptions.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "XAllegatiPrescrizione"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Allegati alla Prescrizione"
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl1.ResumeLayout(False)
    Me.PanelControl1.PerformLayout()
    CType(Me.txt1Note.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl2.ResumeLayout(False)
    Me.PanelControl2.PerformLayout()
    CType(Me.txt2Note.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl3.ResumeLayout(False)
    Me.PanelControl3.PerformLayout()
    CType(Me.txt3Note.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents btn1Apri As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents btn1Sfoglia As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lbl1Percorso As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txt1Note As DevExpress.XtraEditors.TextEdit
  Public WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
  Friend WithEvents btn1Elimina As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
  Public WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
  Friend WithEvents btn2Elimina As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents btn2Apri As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents txt2Note As DevExpress.XtraEditors.TextEdit
  Friend WithEvents btn2Sfoglia As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents lbl2Percorso As DevExpress.XtraEditors.LabelControl
  Public WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
  Friend WithEvents btn3Elimina As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents btn3Apri As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents txt3Note As DevExpress.XtraEditors.TextEdit
  Friend WithEvents btn3Sfoglia As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents lbl3Percorso As DevExpress.XtraEditors.LabelControl
  Friend WithEvents btnSalva As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents btnAnnulla As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents OpenFile As OpenFileDialog
End Class
