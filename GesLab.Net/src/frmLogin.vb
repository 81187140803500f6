''' <summary>
''' Accesso alla procedura: utente e password della tabella Utenti (verificati da frmInizio).
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typing stops at 20 characters, for the user name here and for the password below.
    ''' </summary>
    Friend WithEvents txtUtente As New TextBox With {.Location = New Point(100, 15), .Width = 180, .MaxLength = 20}
    ''' <summary>
    ''' UseSystemPasswordChar hides the typed characters behind the system mask.
    ''' </summary>
    Friend WithEvents txtPassword As New TextBox With {.Location = New Point(100, 45), .Width = 180, .MaxLength = 20, .UseSystemPasswordChar = True}
    ''' <summary>
    ''' Setting DialogResult makes a click close the modal dialog and return OK to the caller of
    ''' ShowDialog.
    ''' </summary>
    Friend WithEvents btnOk As New Button With {.Text = "Accedi", .DialogResult = DialogResult.OK, .Location = New Point(100, 80)}
    ''' <summary>
    ''' Returns Cancel the same way.
    ''' </summary>
    Friend WithEvents btnAnnulla As New Button With {.Text = "Esci", .DialogResult = DialogResult.Cancel, .Location = New Point(205, 80)}

    ''' <summary>
    ''' The controls are created in the field declarations, so the constructor only sizes the fixed
    ''' dialog and places them in it.
    ''' </summary>
    Public Sub New()
        Me.Text = "GesLab.Net - Accesso"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 120)
        Me.Controls.AddRange({New Label With {.Text = "Utente", .Location = New Point(15, 18)}, txtUtente,
                              New Label With {.Text = "Password", .Location = New Point(15, 48)}, txtPassword, btnOk, btnAnnulla})
        ' Enter triggers Accedi and Esc triggers Esci.
        Me.AcceptButton = btnOk
        Me.CancelButton = btnAnnulla
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' If the user name already holds text when the form appears, the cursor starts in the
        ' password box.
        If txtUtente.Text <> "" Then txtPassword.Focus()
    End Sub

End Class
