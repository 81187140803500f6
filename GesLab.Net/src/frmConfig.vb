Imports Media.Base.Framework
Imports System.IO

''' <summary>
''' Impostazioni di posta di frmEmail: scrive ConfEmail.Ini (NOME=, EMAIL=, SMTP=, USER=, PASSW=) letto da Read_Ini_Email
''' </summary>
Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of Chiavi sets both the row order of the fields and the order of the lines written
    ''' to the file. Each key becomes a label, a textbox named "txt" plus the key, and a "KEY=value"
    ''' line.
    ''' </summary>
    Private ReadOnly Chiavi() As String = {"NOME", "EMAIL", "SMTP", "USER", "PASSW"}
    ''' <summary>
    ''' Maps each key to its textbox. It is filled in the constructor, so Load and Save can look
    ''' fields up by key.
    ''' </summary>
    Private ReadOnly Campi As New Dictionary(Of String, TextBox)
    Private ReadOnly FileIni As String = Application.StartupPath & "\ConfEmail.Ini"

    Public Sub New()
        Me.Text = "Configurazione e-mail"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        ' Height is 40 plus 30 per key; with 5 keys that is 190, which leaves one row below the
        ' last field for the button.
        Me.ClientSize = New Size(380, 40 + Chiavi.Length * 30)
        For i As Integer = 0 To Chiavi.Length - 1
            Me.Controls.Add(New Label With {.Text = Chiavi(i), .Location = New Point(10, 13 + i * 30), .Width = 70})
            ' Row i sits at y = 10 + 30·i, so PASSW (i = 4) is at 130. The label above is placed 3
            ' px lower so its text lines up with the box.
            Campi(Chiavi(i)) = New TextBox With {.Location = New Point(90, 10 + i * 30), .Width = 280, .Name = "txt" & Chiavi(i)}
            Me.Controls.Add(Campi(Chiavi(i)))
        Next
        Campi("PASSW").UseSystemPasswordChar = True
        ' The button's y is 10 + 5·30 = 160, one row below the last field.
        Dim btnSalva As New Button With {.Text = "Salva", .Location = New Point(290, 10 + Chiavi.Length * 30)}
        AddHandler btnSalva.Click, AddressOf btnSalva_Click
        Me.Controls.Add(btnSalva)
        Me.AcceptButton = btnSalva
    End Sub

    Private Sub frmConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not File.Exists(FileIni) Then Exit Sub
        For Each riga As String In File.ReadAllLines(FileIni)
            For Each chiave As String In Chiavi
                ' Only the line is upper-cased, so the key match ignores case while the value
                ' keeps it. Mid from length+2 skips the key and the '='. For example, "Smtp=host"
                ' gives "host". A repeated key keeps its last value, and lines matching no key are
                ' ignored.
                If UCase(riga).StartsWith(chiave & "=") Then Campi(chiave).Text = Mid(riga, chiave.Length + 2)
            Next
        Next
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs)
        Try
            ' Rewrites the whole file in Chiavi order, each value exactly as typed. Any other
            ' lines that were in the file are not kept.
            File.WriteAllLines(FileIni, Chiavi.Select(Function(c) c & "=" & Campi(c).Text))
            Me.Close()
        Catch ex As Exception
            ' On a write error the form stays open, so the values typed are not lost.
            Messaggi.Errore("Errore in fase di scrittura file ConfEmail.Ini" & vbCrLf & ex.Message, "Messaggio...")
        End Try
    End Sub

End Class
