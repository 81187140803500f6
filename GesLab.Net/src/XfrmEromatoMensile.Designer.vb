<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmEromatoMensile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmEromatoMensile))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrelevaCsv = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAzienda = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbMese = New System.Windows.Forms.ComboBox()
        Me.btnPdfTransazioni = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPdfOperazioni = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCsvOperazioni = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCsvTransazioni = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbAnno = New System.Windows.Forms.ComboBox()
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnEsci.Location = New System.Drawing.Point(492, 194)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(154, 56)
        Me.btnEsci.TabIndex = 71
        Me.btnEsci.Text = "Esci"
        '
        'btnPrelevaCsv
        '
        Me.btnPrelevaCsv.ImageOptions.Image = CType(resources.GetObject("btnPrelevaCsv.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrelevaCsv.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnPrelevaCsv.Location = New System.Drawing.Point(12, 194)
        Me.btnPrelevaCsv.Name = "btnPrelevaCsv"
        Me.btnPrelevaCsv.Size = New System.Drawing.Size(154, 56)
        Me.btnPrelevaCsv.TabIndex = 70
        Me.btnPrelevaCsv.Text = "Preleva Dettaglio Erogato"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 43)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl1.TabIndex = 69
        Me.LabelControl1.Text = "Struttura"
        '
        'txtAzienda
        '
        Me.txtAzienda.Location = New System.Drawing.Point(75, 35)
        Me.txtAzienda.Name = "txtAzienda"
        Me.txtAzienda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAzienda.Properties.Appearance.Options.UseFont = True
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.txtAzienda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtAzienda.Properties.ReadOnly = True
        Me.txtAzienda.Size = New System.Drawing.Size(483, 26)
        Me.txtAzienda.TabIndex = 68
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(174, 72)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(25, 13)
        Me.LabelControl2.TabIndex = 72
        Me.LabelControl2.Text = "Mese"
        '
        'cmbMese
        '
        Me.cmbMese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMese.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbMese.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMese.FormattingEnabled = True
        Me.cmbMese.Items.AddRange(New Object() {"Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"})
        Me.cmbMese.Location = New System.Drawing.Point(205, 67)
        Me.cmbMese.Name = "cmbMese"
        Me.cmbMese.Size = New System.Drawing.Size(221, 24)
        Me.cmbMese.TabIndex = 73
        '
        'btnPdfTransazioni
        '
        Me.btnPdfTransazioni.ImageOptions.Image = CType(resources.GetObject("btnPdfTransazioni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPdfTransazioni.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnPdfTransazioni.Location = New System.Drawing.Point(172, 194)
        Me.btnPdfTransazioni.Name = "btnPdfTransazioni"
        Me.btnPdfTransazioni.Size = New System.Drawing.Size(154, 56)
        Me.btnPdfTransazioni.TabIndex = 74
        Me.btnPdfTransazioni.Text = "Preleva Ricevuta Transazioni"
        '
        'btnPdfOperazioni
        '
        Me.btnPdfOperazioni.ImageOptions.Image = CType(resources.GetObject("btnPdfOperazioni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPdfOperazioni.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnPdfOperazioni.Location = New System.Drawing.Point(332, 194)
        Me.btnPdfOperazioni.Name = "btnPdfOperazioni"
        Me.btnPdfOperazioni.Size = New System.Drawing.Size(154, 56)
        Me.btnPdfOperazioni.TabIndex = 75
        Me.btnPdfOperazioni.Text = "Preleva Ricevuta Operazioni"
        '
        'btnCsvOperazioni
        '
        Me.btnCsvOperazioni.ImageOptions.Image = CType(resources.GetObject("btnCsvOperazioni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCsvOperazioni.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCsvOperazioni.Location = New System.Drawing.Point(172, 132)
        Me.btnCsvOperazioni.Name = "btnCsvOperazioni"
        Me.btnCsvOperazioni.Size = New System.Drawing.Size(154, 56)
        Me.btnCsvOperazioni.TabIndex = 76
        Me.btnCsvOperazioni.Text = "Preleva Dettaglio Operazioni"
        Me.btnCsvOperazioni.Visible = False
        '
        'btnCsvTransazioni
        '
        Me.btnCsvTransazioni.ImageOptions.Image = CType(resources.GetObject("btnCsvTransazioni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCsvTransazioni.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnCsvTransazioni.Location = New System.Drawing.Point(12, 132)
        Me.btnCsvTransazioni.Name = "btnCsvTransazioni"
        Me.btnCsvTransazioni.Size = New System.Drawing.Size(154, 56)
        Me.btnCsvTransazioni.TabIndex = 77
        Me.btnCsvTransazioni.Text = "Preleva Dettaglio Transazioni"
        Me.btnCsvTransazioni.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 72)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(25, 13)
        Me.LabelControl3.TabIndex = 78
        Me.LabelControl3.Text = "Anno"
        '
        'cmbAnno
        '
        Me.cmbAnno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnno.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbAnno.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnno.FormattingEnabled = True
        Me.cmbAnno.Location = New System.Drawing.Point(74, 67)
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(92, 24)
        Me.cmbAnno.TabIndex = 79
        '
        'XfrmEromatoMensile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(657, 265)
        Me.Controls.Add(Me.cmbAnno)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.btnCsvTransazioni)
        Me.Controls.Add(Me.btnCsvOperazioni)
        Me.Controls.Add(Me.btnPdfOperazioni)
        Me.Controls.Add(Me.btnPdfTransazioni)
        Me.Controls.Add(Me.cmbMese)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnPrelevaCsv)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtAzienda)
        Me.IconOptions.Icon = CType(resources.GetObject("XfrmEromatoMensile.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XfrmEromatoMensile"
        Me.Text = "Scarica File Erogato"
        CType(Me.txtAzienda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrelevaCsv As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAzienda As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbMese As ComboBox
    Friend WithEvents btnPdfTransazioni As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPdfOperazioni As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCsvOperazioni As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCsvTransazioni As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbAnno As ComboBox
End Class
