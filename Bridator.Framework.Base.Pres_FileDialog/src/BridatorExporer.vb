' Wraps one modal form built for a given drive and passes ShowDialog and Dispose through to it.
Imports System.Windows.Forms

Public Class BridatorExporer
    Implements IDisposable

    Private _objDlgCustom As frmExplorer

    Public Sub New(ByVal strDrive As String)
        Application.EnableVisualStyles()
        ' VisualStyleState applies to the whole application, so windows opened after this one also
        ' draw without visual styles.
        Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled

        _objDlgCustom = New frmExplorer(strDrive)
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        _objDlgCustom.Dispose()
        _objDlgCustom = Nothing
    End Sub

    Public Function ShowDialog() As System.Windows.Forms.DialogResult


        Return _objDlgCustom.ShowDialog()
    End Function

    Public Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult


        Return _objDlgCustom.ShowDialog(owner)
    End Function
End Class
