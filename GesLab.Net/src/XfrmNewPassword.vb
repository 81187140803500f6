' A password-change dialog. Each of the two password fields switches between masked and plain text
' through its first button. The save handler requires a non-empty first entry that equals the
' second before updating the user's row. When the check fails, DialogResult is reset to None so
' the form does not close.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports Media.Base.Framework

Public Class XfrmNewPassword


    Private Sub txtNewPwd_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtNewPwd.ButtonClick

        ' A PasswordChar of vbNullChar means the text is currently shown unmasked. The image index
        ' is set together with the mask, 0 when masked and 1 when plain, so the icon follows the
        ' state.
        If txtNewPwd.Properties.PasswordChar.ToString = vbNullChar Then

            txtNewPwd.Properties.PasswordChar = Convert.ToChar("*")
            CType(txtNewPwd.Properties.Buttons(0).ImageOptions, SimpleButtonImageOptions).ImageIndex = 0
        Else

            txtNewPwd.Properties.PasswordChar = vbNullChar
            CType(txtNewPwd.Properties.Buttons(0).ImageOptions, SimpleButtonImageOptions).ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle for the confirmation field. Its own button and image index are used,
    ''' so each field keeps its own state.
    ''' </summary>
    Private Sub txtNewPwd2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtNewPwd2.ButtonClick

        If txtNewPwd2.Properties.PasswordChar.ToString = vbNullChar Then

            txtNewPwd2.Properties.PasswordChar = Convert.ToChar("*")
            CType(txtNewPwd2.Properties.Buttons(0).ImageOptions, SimpleButtonImageOptions).ImageIndex = 0
        Else

            txtNewPwd2.Properties.PasswordChar = vbNullChar
            CType(txtNewPwd2.Properties.Buttons(0).ImageOptions, SimpleButtonImageOptions).ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Salva la nuova password dell'utente collegato (ripetuta uguale); toglie la scadenza e la
    ''' richiesta di cambio al prossimo accesso. Con password diverse o vuote la finestra resta aperta.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' Two empty fields are also rejected here, and they get the same mismatch message.
        If txtNewPwd.Text = "" OrElse txtNewPwd.Text <> txtNewPwd2.Text Then
            Messaggi.Avviso("Le due password non coincidono.", "Attenzione...")
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If
        ' The typed text is passed as @Password exactly as entered. Clearing the expiry and the
        ' change flag in the same UPDATE changes all three columns in one statement.
        SqlHelper.ExecCommand(GetConnectionString, "Update Utenti Set Password=@Password, DataScadenzaPassword=Null, CambioPasswordProssimoAccesso=0 Where IdUtente=@IdUtente", CommandType.Text,
                              {New SqlParameter("@Password", txtNewPwd.Text), New SqlParameter("@IdUtente", Utente.idUtente)})
    End Sub
End Class
