Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Stand-in for SelectFromCollection of System.Security.Cryptography.X509Certificates.X509Certificate2UI, which Mono
''' does not implement (it throws NotImplementedException). It stands in the program's root namespace, so the screens
''' that import System.Security.Cryptography.X509Certificates find it first. It lists the collection's certificates
''' (subject, issuer, expiry) to choose one, or several with MultiSelection, and returns the chosen ones; Annulla
''' returns an empty collection, as the original does.
''' </summary>
Public Class X509Certificate2UI
    Inherits Form

    Friend WithEvents lstCertificati As New ListView
    Friend WithEvents btnOk As New Button
    Friend WithEvents btnAnnulla As New Button

    Public Shared Function SelectFromCollection(certificates As X509Certificate2Collection, title As String, message As String, selectionFlag As X509SelectionFlag) As X509Certificate2Collection
        Dim scelti As New X509Certificate2Collection
        Using frm As New X509Certificate2UI
            frm.Text = If(String.IsNullOrEmpty(title), "Seleziona certificato", title)
            If Not String.IsNullOrEmpty(message) Then frm.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Top})
            frm.lstCertificati.MultiSelect = (selectionFlag = X509SelectionFlag.MultiSelection)
            For Each cert As X509Certificate2 In certificates
                frm.lstCertificati.Items.Add(New ListViewItem({cert.GetNameInfo(X509NameType.SimpleName, False), cert.GetNameInfo(X509NameType.SimpleName, True),
                                                               cert.NotAfter.ToShortDateString}) With {.Tag = cert})
            Next
            If frm.ShowDialog() = DialogResult.OK Then
                For Each voce As ListViewItem In frm.lstCertificati.SelectedItems
                    scelti.Add(CType(voce.Tag, X509Certificate2))
                Next
            End If
        End Using
        Return scelti
    End Function

    Private Sub New()
        Me.Size = New Size(640, 320)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        lstCertificati.View = View.Details
        lstCertificati.FullRowSelect = True
        lstCertificati.HideSelection = False
        lstCertificati.Dock = DockStyle.Fill
        lstCertificati.Columns.Add("Rilasciato a", 220)
        lstCertificati.Columns.Add("Rilasciato da", 220)
        lstCertificati.Columns.Add("Scadenza", 120)
        btnOk.Text = "OK"
        btnOk.DialogResult = DialogResult.OK
        btnAnnulla.Text = "Annulla"
        btnAnnulla.DialogResult = DialogResult.Cancel
        Dim pulsanti As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        pulsanti.Controls.AddRange({btnAnnulla, btnOk})
        Me.Controls.Add(lstCertificati)
        Me.Controls.Add(pulsanti)
        Me.AcceptButton = btnOk
        Me.CancelButton = btnAnnulla
    End Sub

    Private Sub lstCertificati_DoubleClick(sender As Object, e As EventArgs) Handles lstCertificati.DoubleClick
        If lstCertificati.SelectedItems.Count > 0 Then btnOk.PerformClick()
    End Sub
End Class
