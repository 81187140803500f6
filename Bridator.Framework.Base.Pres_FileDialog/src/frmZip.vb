Public Class frmZip
    Private _ObjZip As clsGestZip
    Public Sub New(ByRef ObjZip As clsGestZip)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _ObjZip = ObjZip
    End Sub

    ''' <summary>
    ''' Cancel only sets Annulla on the clsGestZip handed in, then closes.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        _ObjZip.Annulla = True
        Me.Close()
    End Sub
End Class
