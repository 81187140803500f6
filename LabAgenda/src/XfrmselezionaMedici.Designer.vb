<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmselezionaMedici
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmselezionaMedici))
        Me.lstMedici = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.btnEsci = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSelezionaTutto = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDeselezionaTutto = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.lstMedici, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstMedici
        '
        Me.lstMedici.CheckOnClick = True
        Me.lstMedici.Location = New System.Drawing.Point(12, 41)
        Me.lstMedici.Name = "lstMedici"
        Me.lstMedici.Size = New System.Drawing.Size(577, 389)
        Me.lstMedici.TabIndex = 0
        '
        'btnEsci
        '
        Me.btnEsci.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Appearance.Options.UseFont = True
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.ImageOptions.Image = CType(resources.GetObject("btnEsci.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEsci.Location = New System.Drawing.Point(345, 446)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(159, 41)
        Me.btnEsci.TabIndex = 70
        Me.btnEsci.Text = "Esci"
        '
        'btnOk
        '
        Me.btnOk.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Appearance.Options.UseFont = True
        Me.btnOk.ImageOptions.Image = CType(resources.GetObject("btnOk.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(101, 446)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(159, 41)
        Me.btnOk.TabIndex = 69
        Me.btnOk.Text = "Ok"
        '
        'btnSelezionaTutto
        '
        Me.btnSelezionaTutto.ImageOptions.Image = CType(resources.GetObject("btnSelezionaTutto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSelezionaTutto.Location = New System.Drawing.Point(12, 12)
        Me.btnSelezionaTutto.Name = "btnSelezionaTutto"
        Me.btnSelezionaTutto.Size = New System.Drawing.Size(25, 23)
        Me.btnSelezionaTutto.TabIndex = 71
        Me.btnSelezionaTutto.Text = "SimpleButton1"
        '
        'btnDeselezionaTutto
        '
        Me.btnDeselezionaTutto.ImageOptions.Image = CType(resources.GetObject("btnDeselezionaTutto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDeselezionaTutto.Location = New System.Drawing.Point(43, 12)
        Me.btnDeselezionaTutto.Name = "btnDeselezionaTutto"
        Me.btnDeselezionaTutto.Size = New System.Drawing.Size(25, 23)
        Me.btnDeselezionaTutto.TabIndex = 72
        Me.btnDeselezionaTutto.Text = "Deseleziona"
        '
        'XfrmselezionaMedici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 514)
        Me.Controls.Add(Me.btnDeselezionaTutto)
        Me.Controls.Add(Me.btnSelezionaTutto)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lstMedici)
        Me.Name = "XfrmselezionaMedici"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona Medici"
        Me.TopMost = True
        CType(Me.lstMedici, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstMedici As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents btnEsci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSelezionaTutto As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDeselezionaTutto As DevExpress.XtraEditors.SimpleButton
End Class
