<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XfrmCalcoloCodFisc
  Inherits DevExpress.XtraEditors.XtraForm

  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.lblCognome = New DevExpress.XtraEditors.LabelControl()
    Me.txtCognome = New DevExpress.XtraEditors.TextEdit()
    Me.lblNome = New DevExpress.XtraEditors.LabelControl()
    Me.txtNome = New DevExpress.XtraEditors.TextEdit()
    Me.lblSesso = New DevExpress.XtraEditors.LabelControl()
    Me.rdgSesso = New DevExpress.XtraEditors.RadioGroup()
    Me.lblDataNascita = New DevExpress.XtraEditors.LabelControl()
    Me.txtDataNascita = New DevExpress.XtraEditors.DateEdit()
    Me.lblComune = New DevExpress.XtraEditors.LabelControl()
    Me.txtComune = New DevExpress.XtraEditors.TextEdit()
    Me.lblPr = New DevExpress.XtraEditors.LabelControl()
    Me.txtPr = New DevExpress.XtraEditors.TextEdit()
    Me.lblCap = New DevExpress.XtraEditors.LabelControl()
    Me.txtCap = New DevExpress.XtraEditors.TextEdit()
    Me.lblCodComune = New DevExpress.XtraEditors.LabelControl()
    Me.txtCodComune = New DevExpress.XtraEditors.TextEdit()
    Me.lblCodFiscale = New DevExpress.XtraEditors.LabelControl()
    Me.txtCodFiscale = New DevExpress.XtraEditors.TextEdit()
    Me.btnCalcola = New DevExpress.XtraEditors.SimpleButton()
    Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
    Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
    Me.SuspendLayout()
    '
    'lblCognome
    '
    Me.lblCognome.Location = New System.Drawing.Point(12, 15)
    Me.lblCognome.Name = "lblCognome"
    Me.lblCognome.Text = "Cognome"
    '
    'txtCognome
    '
    Me.txtCognome.Location = New System.Drawing.Point(120, 12)
    Me.txtCognome.Name = "txtCognome"
    Me.txtCognome.Size = New System.Drawing.Size(200, 22)
    Me.txtCognome.TabIndex = 0
    '
    'lblNome
    '
    Me.lblNome.Location = New System.Drawing.Point(12, 45)
    Me.lblNome.Name = "lblNome"
    Me.lblNome.Text = "Nome"
    '
    'txtNome
    '
    Me.txtNome.Location = New System.Drawing.Point(120, 42)
    Me.txtNome.Name = "txtNome"
    Me.txtNome.Size = New System.Drawing.Size(200, 22)
    Me.txtNome.TabIndex = 1
    '
    'lblSesso
    '
    Me.lblSesso.Location = New System.Drawing.Point(12, 75)
    Me.lblSesso.Name = "lblSesso"
    Me.lblSesso.Text = "Sesso"
    '
    'rdgSesso
    '
    Me.rdgSesso.Location = New System.Drawing.Point(120, 72)
    Me.rdgSesso.Name = "rdgSesso"
    Me.rdgSesso.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("M", "Maschio"), New DevExpress.XtraEditors.Controls.RadioGroupItem("F", "Femmina")})
    Me.rdgSesso.EditValue = "M"
    Me.rdgSesso.Size = New System.Drawing.Size(200, 26)
    Me.rdgSesso.TabIndex = 2
    '
    'lblDataNascita
    '
    Me.lblDataNascita.Location = New System.Drawing.Point(12, 105)
    Me.lblDataNascita.Name = "lblDataNascita"
    Me.lblDataNascita.Text = "Data Nascita"
    '
    'txtDataNascita
    '
    Me.txtDataNascita.Location = New System.Drawing.Point(120, 102)
    Me.txtDataNascita.Name = "txtDataNascita"
    Me.txtDataNascita.EditValue = Nothing
    Me.txtDataNascita.Size = New System.Drawing.Size(110, 22)
    Me.txtDataNascita.TabIndex = 3
    '
    'lblComune
    '
    Me.lblComune.Location = New System.Drawing.Point(12, 135)
    Me.lblComune.Name = "lblComune"
    Me.lblComune.Text = "Comune"
    '
    'txtComune
    '
    Me.txtComune.Location = New System.Drawing.Point(120, 132)
    Me.txtComune.Name = "txtComune"
    Me.txtComune.Size = New System.Drawing.Size(200, 22)
    Me.txtComune.TabIndex = 4
    '
    'lblPr
    '
    Me.lblPr.Location = New System.Drawing.Point(12, 165)
    Me.lblPr.Name = "lblPr"
    Me.lblPr.Text = "Pr"
    '
    'txtPr
    '
    Me.txtPr.Location = New System.Drawing.Point(120, 162)
    Me.txtPr.Name = "txtPr"
    Me.txtPr.Size = New System.Drawing.Size(60, 22)
    Me.txtPr.TabIndex = 5
    '
    'lblCap
    '
    Me.lblCap.Location = New System.Drawing.Point(12, 195)
    Me.lblCap.Name = "lblCap"
    Me.lblCap.Text = "Cap"
    '
    'txtCap
    '
    Me.txtCap.Location = New System.Drawing.Point(120, 192)
    Me.txtCap.Name = "txtCap"
    Me.txtCap.Size = New System.Drawing.Size(60, 22)
    Me.txtCap.TabIndex = 6
    '
    'lblCodComune
    '
    Me.lblCodComune.Location = New System.Drawing.Point(12, 225)
    Me.lblCodComune.Name = "lblCodComune"
    Me.lblCodComune.Text = "Codice Comune"
    '
    'txtCodComune
    '
    Me.txtCodComune.Location = New System.Drawing.Point(120, 222)
    Me.txtCodComune.Name = "txtCodComune"
    Me.txtCodComune.Size = New System.Drawing.Size(60, 22)
    Me.txtCodComune.TabIndex = 7
    '
    'lblCodFiscale
    '
    Me.lblCodFiscale.Location = New System.Drawing.Point(12, 255)
    Me.lblCodFiscale.Name = "lblCodFiscale"
    Me.lblCodFiscale.Text = "Codice Fiscale"
    '
    'txtCodFiscale
    '
    Me.txtCodFiscale.Location = New System.Drawing.Point(120, 252)
    Me.txtCodFiscale.Name = "txtCodFiscale"
    Me.txtCodFiscale.Properties.ReadOnly = True
    Me.txtCodFiscale.Size = New System.Drawing.Size(200, 22)
    Me.txtCodFiscale.TabIndex = 8
    '
    'btnCalcola
    '
    Me.btnCalcola.Location = New System.Drawing.Point(12, 290)
    Me.btnCalcola.Name = "btnCalcola"
    Me.btnCalcola.Size = New System.Drawing.Size(100, 30)
    Me.btnCalcola.TabIndex = 9
    Me.btnCalcola.Text = "Calcola"
    '
    'btnOk
    '
    Me.btnOk.Location = New System.Drawing.Point(122, 290)
    Me.btnOk.Name = "btnOk"
    Me.btnOk.Size = New System.Drawing.Size(100, 30)
    Me.btnOk.TabIndex = 10
    Me.btnOk.Text = "OK"
    '
    'btnEsci
    '
    Me.btnEsci.Location = New System.Drawing.Point(232, 290)
    Me.btnEsci.Name = "btnEsci"
    Me.btnEsci.Size = New System.Drawing.Size(100, 30)
    Me.btnEsci.TabIndex = 11
    Me.btnEsci.Text = "Esci"
    '
    'XfrmCalcoloCodFisc
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(340, 332)
    Me.Controls.Add(Me.lblCognome)
    Me.Controls.Add(Me.txtCognome)
    Me.Controls.Add(Me.lblNome)
    Me.Controls.Add(Me.txtNome)
    Me.Controls.Add(Me.lblSesso)
    Me.Controls.Add(Me.rdgSesso)
    Me.Controls.Add(Me.lblDataNascita)
    Me.Controls.Add(Me.txtDataNascita)
    Me.Controls.Add(Me.lblComune)
    Me.Controls.Add(Me.txtComune)
    Me.Controls.Add(Me.lblPr)
    Me.Controls.Add(Me.txtPr)
    Me.Controls.Add(Me.lblCap)
    Me.Controls.Add(Me.txtCap)
    Me.Controls.Add(Me.lblCodComune)
    Me.Controls.Add(Me.txtCodComune)
    Me.Controls.Add(Me.lblCodFiscale)
    Me.Controls.Add(Me.txtCodFiscale)
    Me.Controls.Add(Me.btnCalcola)
    Me.Controls.Add(Me.btnOk)
    Me.Controls.Add(Me.btnEsci)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "XfrmCalcoloCodFisc"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Calcolo Codice Fiscale"
    Me.ResumeLayout(False)
  End Sub

  Friend WithEvents lblCognome As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCognome As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblNome As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtNome As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblSesso As DevExpress.XtraEditors.LabelControl
  Friend WithEvents rdgSesso As DevExpress.XtraEditors.RadioGroup
  Friend WithEvents lblDataNascita As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtDataNascita As DevExpress.XtraEditors.DateEdit
  Friend WithEvents lblComune As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtComune As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblPr As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtPr As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblCap As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCap As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblCodComune As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCodComune As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblCodFiscale As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCodFiscale As DevExpress.XtraEditors.TextEdit
  Friend WithEvents btnCalcola As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
End Class
