<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XfrmViewPdf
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XfrmViewPdf))
        Me.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.SuspendLayout()
        '
        'PdfViewer
        '
        Me.PdfViewer.Location = New System.Drawing.Point(274, 109)
        Me.PdfViewer.Name = "PdfViewer"
        Me.PdfViewer.Size = New System.Drawing.Size(260, 347)
        Me.PdfViewer.TabIndex = 0
        Me.PdfViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.PageLevel
        '
        'XfrmViewPdf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(849, 843)
        Me.Controls.Add(Me.PdfViewer)
        Me.IconOptions.Image = CType(resources.GetObject("XfrmViewPdf.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "XfrmViewPdf"
        Me.Text = "Visualizzatore PDF"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PdfViewer As DevExpress.XtraPdfViewer.PdfViewer
End Class
