<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmParametri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmParametri))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbVisualizzazione = New System.Windows.Forms.ComboBox()
        Me.numMedicixPagina = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.chkOreLavorative = New DevExpress.XtraEditors.CheckEdit()
        Me.OraFine = New DevExpress.XtraEditors.SpinEdit()
        Me.OraInizio = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSalva = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.DurataAppuntamento = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.chkInputEndTime = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOraFineApp = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOraInizioApp = New DevExpress.XtraEditors.CheckEdit()
        Me.chkVisualizzaMinuti = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.numMedicixPagina.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOreLavorative.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OraFine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OraInizio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.DurataAppuntamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInputEndTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOraFineApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOraInizioApp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkVisualizzaMinuti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.chkVisualizzaMinuti)
        Me.GroupControl1.Controls.Add(Me.cmbVisualizzazione)
        Me.GroupControl1.Controls.Add(Me.numMedicixPagina)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.chkOreLavorative)
        Me.GroupControl1.Controls.Add(Me.OraFine)
        Me.GroupControl1.Controls.Add(Me.OraInizio)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(371, 267)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Calendario"
        '
        'cmbVisualizzazione
        '
        Me.cmbVisualizzazione.FormattingEnabled = True
        Me.cmbVisualizzazione.Items.AddRange(New Object() {"Giornaliera", "Settimanale", "Settimana Lavorativa", "Mese"})
        Me.cmbVisualizzazione.Location = New System.Drawing.Point(13, 122)
        Me.cmbVisualizzazione.Name = "cmbVisualizzazione"
        Me.cmbVisualizzazione.Size = New System.Drawing.Size(342, 27)
        Me.cmbVisualizzazione.TabIndex = 11
        '
        'numMedicixPagina
        '
        Me.numMedicixPagina.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numMedicixPagina.Location = New System.Drawing.Point(141, 166)
        Me.numMedicixPagina.Name = "numMedicixPagina"
        Me.numMedicixPagina.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numMedicixPagina.Properties.Appearance.Options.UseFont = True
        Me.numMedicixPagina.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.numMedicixPagina.Properties.IsFloatValue = False
        Me.numMedicixPagina.Properties.MaskSettings.Set("mask", "N00")
        Me.numMedicixPagina.Properties.MaxLength = 2
        Me.numMedicixPagina.Properties.MaxValue = New Decimal(New Integer() {23, 0, 0, 0})
        Me.numMedicixPagina.Properties.ValidateOnEnterKey = True
        Me.numMedicixPagina.Size = New System.Drawing.Size(65, 26)
        Me.numMedicixPagina.TabIndex = 10
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(11, 169)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(124, 19)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Medici per pagina"
        '
        'chkOreLavorative
        '
        Me.chkOreLavorative.Location = New System.Drawing.Point(13, 31)
        Me.chkOreLavorative.Name = "chkOreLavorative"
        Me.chkOreLavorative.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOreLavorative.Properties.Appearance.Options.UseFont = True
        Me.chkOreLavorative.Properties.Caption = "Visualizza Solo Ore Lavorative"
        Me.chkOreLavorative.Size = New System.Drawing.Size(269, 23)
        Me.chkOreLavorative.TabIndex = 7
        '
        'OraFine
        '
        Me.OraFine.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OraFine.Location = New System.Drawing.Point(290, 60)
        Me.OraFine.Name = "OraFine"
        Me.OraFine.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OraFine.Properties.Appearance.Options.UseFont = True
        Me.OraFine.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OraFine.Properties.IsFloatValue = False
        Me.OraFine.Properties.Mask.EditMask = "N00"
        Me.OraFine.Properties.MaxLength = 2
        Me.OraFine.Properties.MaxValue = New Decimal(New Integer() {23, 0, 0, 0})
        Me.OraFine.Properties.ValidateOnEnterKey = True
        Me.OraFine.Size = New System.Drawing.Size(65, 26)
        Me.OraFine.TabIndex = 4
        '
        'OraInizio
        '
        Me.OraInizio.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OraInizio.Location = New System.Drawing.Point(107, 64)
        Me.OraInizio.Name = "OraInizio"
        Me.OraInizio.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OraInizio.Properties.Appearance.Options.UseFont = True
        Me.OraInizio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OraInizio.Properties.IsFloatValue = False
        Me.OraInizio.Properties.Mask.EditMask = "N00"
        Me.OraInizio.Properties.MaxLength = 2
        Me.OraInizio.Properties.MaxValue = New Decimal(New Integer() {23, 0, 0, 0})
        Me.OraInizio.Properties.ValidateOnEnterKey = True
        Me.OraInizio.Size = New System.Drawing.Size(65, 26)
        Me.OraInizio.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(206, 67)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(78, 19)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Ora di Fine"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(13, 67)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(88, 19)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Ora di Inizio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Tipo di Visualizzazione"
        '
        'btnSalva
        '
        Me.btnSalva.ImageOptions.Image = CType(resources.GetObject("btnSalva.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSalva.Location = New System.Drawing.Point(12, 519)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(159, 56)
        Me.btnSalva.TabIndex = 67
        Me.btnSalva.Text = "Salva"
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.Location = New System.Drawing.Point(224, 519)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(159, 56)
        Me.btnEsci.TabIndex = 68
        Me.btnEsci.Text = "Esci"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.DurataAppuntamento)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.chkInputEndTime)
        Me.GroupControl2.Controls.Add(Me.chkOraFineApp)
        Me.GroupControl2.Controls.Add(Me.chkOraInizioApp)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 285)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(371, 228)
        Me.GroupControl2.TabIndex = 69
        Me.GroupControl2.Text = "Appuntamento"
        '
        'DurataAppuntamento
        '
        Me.DurataAppuntamento.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.DurataAppuntamento.Location = New System.Drawing.Point(230, 161)
        Me.DurataAppuntamento.Name = "DurataAppuntamento"
        Me.DurataAppuntamento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurataAppuntamento.Properties.Appearance.Options.UseFont = True
        Me.DurataAppuntamento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DurataAppuntamento.Properties.IsFloatValue = False
        Me.DurataAppuntamento.Properties.MaskSettings.Set("mask", "N00")
        Me.DurataAppuntamento.Properties.MaxLength = 3
        Me.DurataAppuntamento.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.DurataAppuntamento.Properties.ValidateOnEnterKey = True
        Me.DurataAppuntamento.Size = New System.Drawing.Size(65, 26)
        Me.DurataAppuntamento.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(8, 164)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(216, 19)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Durata Appuntamento - Minuti"
        '
        'chkInputEndTime
        '
        Me.chkInputEndTime.Location = New System.Drawing.Point(5, 115)
        Me.chkInputEndTime.Name = "chkInputEndTime"
        Me.chkInputEndTime.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInputEndTime.Properties.Appearance.Options.UseFont = True
        Me.chkInputEndTime.Properties.Caption = "Input Tempo Fine"
        Me.chkInputEndTime.Size = New System.Drawing.Size(453, 23)
        Me.chkInputEndTime.TabIndex = 4
        '
        'chkOraFineApp
        '
        Me.chkOraFineApp.Location = New System.Drawing.Point(5, 68)
        Me.chkOraFineApp.Name = "chkOraFineApp"
        Me.chkOraFineApp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOraFineApp.Properties.Appearance.Options.UseFont = True
        Me.chkOraFineApp.Properties.Caption = "Visualizzare Ora Fine Appuntamento"
        Me.chkOraFineApp.Size = New System.Drawing.Size(438, 23)
        Me.chkOraFineApp.TabIndex = 3
        '
        'chkOraInizioApp
        '
        Me.chkOraInizioApp.Location = New System.Drawing.Point(5, 39)
        Me.chkOraInizioApp.Name = "chkOraInizioApp"
        Me.chkOraInizioApp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOraInizioApp.Properties.Appearance.Options.UseFont = True
        Me.chkOraInizioApp.Properties.Caption = "Visualizzare Ora Inizio Appuntamento"
        Me.chkOraInizioApp.Size = New System.Drawing.Size(453, 23)
        Me.chkOraInizioApp.TabIndex = 2
        '
        'chkVisualizzaMinuti
        '
        Me.chkVisualizzaMinuti.Location = New System.Drawing.Point(13, 222)
        Me.chkVisualizzaMinuti.Name = "chkVisualizzaMinuti"
        Me.chkVisualizzaMinuti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVisualizzaMinuti.Properties.Appearance.Options.UseFont = True
        Me.chkVisualizzaMinuti.Properties.Caption = "Visualizza Minuti su Scala Tempo"
        Me.chkVisualizzaMinuti.Size = New System.Drawing.Size(269, 23)
        Me.chkVisualizzaMinuti.TabIndex = 13
        '
        'XfrmParametri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 581)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "XfrmParametri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parametri Agenda"
        Me.TopMost = True
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.numMedicixPagina.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOreLavorative.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OraFine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OraInizio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.DurataAppuntamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInputEndTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOraFineApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOraInizioApp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkVisualizzaMinuti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents OraFine As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents OraInizio As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSalva As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkOraFineApp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOraInizioApp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInputEndTime As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DurataAppuntamento As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbVisualizzazione As ComboBox
    Friend WithEvents numMedicixPagina As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkOreLavorative As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkVisualizzaMinuti As DevExpress.XtraEditors.CheckEdit
End Class
