Imports DevExpress.XtraRichEdit

''' <summary>
''' Modifica del testo del referto prima dell'esportazione in PDF (chiamata da XfrmReferto):
''' apre il documento preparato da XfrmReferto; Conferma chiude con OK, Annulla con Cancel.
''' </summary>
Public Class XfrmEditReferto
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents editReferto As RichEditControl
    Friend WithEvents btnConferma As System.Windows.Forms.Button
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button

    ''' <summary>
    ''' The whole layout is built in code. Apart from FileDocumento, the constructor body reads none
    ''' of its parameters.
    ''' </summary>
    Public Sub New(IdReferto As Integer, IdStruttura As Integer, IdMedico As Object, IdPaziente As Integer, DataEmissione As Date, Modalita As Object, Classificazione As Object,
                   TipologiaAttivita As Object, Confidenzialita As Object, Oscuramento As Integer, Nre As String, Diagnosi As String, Referto As String, Conclusioni As String, FileDocumento As String)
        Me.Text = "Modifica Referto"
        Me.Size = New Size(900, 700)
        Me.StartPosition = FormStartPosition.CenterParent
        editReferto = New RichEditControl With {.Dock = DockStyle.Fill}
        Dim pnlPulsanti As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        btnConferma = New Button With {.Text = "Conferma", .DialogResult = DialogResult.OK, .Location = New Point(8, 8), .Width = 100}
        btnAnnulla = New Button With {.Text = "Annulla", .DialogResult = DialogResult.Cancel, .Location = New Point(116, 8), .Width = 100}
        pnlPulsanti.Controls.AddRange({btnConferma, btnAnnulla})
        ' The panel is added after the editor, so it docks first and takes the bottom 40 pixels.
        ' The Fill editor then gets the rest of the form.
        Me.Controls.Add(editReferto)
        Me.Controls.Add(pnlPulsanti)
        Me.AcceptButton = btnConferma
        Me.CancelButton = btnAnnulla
        ' The file is always read as a Word 97-2003 .doc, whatever its extension.
        editReferto.LoadDocument(FileDocumento, DocumentFormat.Doc)
    End Sub

End Class
