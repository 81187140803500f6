' Reacts to a click on txtProgressivo's editor button by calling CTRL_NumerazioneDocumenti with
' txtReparto's text.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Partial Public Class xfrmDocumentiFiscali
    Inherits XtraForm


    Private Sub txtProgressivo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtProgressivo.ButtonClick

        ' The text goes through unchecked, so an empty txtReparto still reaches the call.
        CTRL_NumerazioneDocumenti(txtReparto.Text)

    End Sub

End Class
