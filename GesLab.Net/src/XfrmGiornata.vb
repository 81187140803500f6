' Designer-side half of an XtraForm that declares grid columns, a check editor, a panel with a
' print button, a label and a balance text box, plus form-level numbering and room-text fields;
' its Dispose override frees the designer's component container before the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XfrmGiornata
    Inherits DevExpress.XtraEditors.XtraForm

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents idDettaglio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents codiceesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents descesame As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents qta As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Stato As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkReferto As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpContabile As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnStampaEstratto As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSaldo As DevExpress.XtraEditors.TextEdit

    Dim GiornoAnno As Integer
    ''' <summary>
    ''' Declared without bounds, so this and the other arrays below stay Nothing until code
    ''' elsewhere sizes them.
    ''' </summary>
    Dim Numerazione(,) As Integer
    Dim NumerazionePersonalizzata() As String
    Dim TestoStanze(,) As String
    Dim TipoNumerazione As Integer

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the call when no components were created, and managed components are
        ' released only on an explicit dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
