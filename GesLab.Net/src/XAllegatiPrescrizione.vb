' Lets the user attach three files by picking each path with one shared file dialog, opening a
' chosen file, or clearing a slot. Each slot's path lives only in its label's text, so the labels
' are the state that the browse, open and clear handlers share.
Imports System.IO
Imports DevExpress.XtraEditors
Imports Media.Base.Framework

Public Class XAllegatiPrescrizione
  Private Sub btn1Sfoglia_Click(sender As Object, e As EventArgs) Handles btn1Sfoglia.Click
    ' The OpenFile dialog serves all three slots; cancelling it leaves the label's current path
    ' unchanged.
    If OpenFile.ShowDialog(Me) = DialogResult.OK Then
      lbl1Percorso.Text = OpenFile.FileName
    End If
  End Sub

  Private Sub btn2Sfoglia_Click(sender As Object, e As EventArgs) Handles btn2Sfoglia.Click
    If OpenFile.ShowDialog(Me) = DialogResult.OK Then
      lbl2Percorso.Text = OpenFile.FileName
    End If
  End Sub

  Private Sub btn3Sfoglia_Click(sender As Object, e As EventArgs) Handles btn3Sfoglia.Click
    If OpenFile.ShowDialog(Me) = DialogResult.OK Then
      lbl3Percorso.Text = OpenFile.FileName
    End If
  End Sub

  Private Sub btn1Apri_Click(sender As Object, e As EventArgs) Handles btn1Apri.Click
    ' A blank or whitespace-only path does nothing; the warning appears only when a non-blank path
    ' is missing on disk.
    If lbl1Percorso.Text.Trim.Length > 0 Then
      If File.Exists(lbl1Percorso.Text) Then
        ' The untrimmed label text is used, so the existence check and the open act on the same
        ' string.
        StartProcess(lbl1Percorso.Text, "")
      Else
        Messaggi.Avviso("Attenzione!File non presente sul disco.", "Messaggio...")
      End If
    End If
  End Sub

  Private Sub btn2Apri_Click(sender As Object, e As EventArgs) Handles btn2Apri.Click
    If lbl2Percorso.Text.Trim.Length > 0 Then
      If File.Exists(lbl2Percorso.Text) Then
        StartProcess(lbl2Percorso.Text, "")
      Else
        Messaggi.Avviso("Attenzione!File non presente sul disco.", "Messaggio...")
      End If
    End If
  End Sub

  Private Sub btn3Apri_Click(sender As Object, e As EventArgs) Handles btn3Apri.Click
    If lbl3Percorso.Text.Trim.Length > 0 Then
      If File.Exists(lbl3Percorso.Text) Then
        StartProcess(lbl3Percorso.Text, "")
      Else
        Messaggi.Avviso("Attenzione!File non presente sul disco.", "Messaggio...")
      End If
    End If
  End Sub

  Private Sub btn1Elimina_Click(sender As Object, e As EventArgs) Handles btn1Elimina.Click
    ' Clearing only empties the label and leaves the file on disk untouched.
    lbl1Percorso.Text = ""
  End Sub

  Private Sub btn2Elimina_Click(sender As Object, e As EventArgs) Handles btn2Elimina.Click
    lbl2Percorso.Text = ""
  End Sub

  Private Sub btn3Elimina_Click(sender As Object, e As EventArgs) Handles btn3Elimina.Click
    lbl3Percorso.Text = ""
  End Sub
End Class
