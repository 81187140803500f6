Imports Media.Base.Framework

''' <summary>
''' Calcolo del codice fiscale da cognome, nome, sesso, data e codice del comune di nascita. Con OK il
''' chiamante legge il codice e i dati anagrafici dai campi della finestra.
''' </summary>
Public Class XfrmCalcoloCodFisc

  Private Const Mesi As String = "ABCDEHLMPRST"
  Private Const LettereVocali As String = "AEIOU"

  Private Sub btnCalcola_Click(sender As Object, e As EventArgs) Handles btnCalcola.Click
    If txtCognome.Text.Trim = "" Or txtNome.Text.Trim = "" Or txtDataNascita.DateTime.Year < 1900 Or txtCodComune.Text.Trim.Length <> 4 Then
      Messaggi.Critico("Attenzione!" & vbCrLf & "Inserire cognome, nome, data di nascita e codice del comune (4 caratteri)", "Attenzione!")
      Exit Sub
    End If
    txtCodFiscale.Text = CalcolaCodice()
  End Sub

  Private Function CalcolaCodice() As String
    Dim giorno As Integer = txtDataNascita.DateTime.Day + If(rdgSesso.SelectedIndex = 1, 40, 0)
    Dim codice As String = ParteNome(txtCognome.Text, False) & ParteNome(txtNome.Text, True) &
      txtDataNascita.DateTime.ToString("yy") & Mesi(txtDataNascita.DateTime.Month - 1) & giorno.ToString("00") &
      txtCodComune.Text.Trim.ToUpper
    ' il carattere di controllo è l'unica lettera che rende valido il codice
    Dim cf As New CodiceFiscale
    For Each c As Char In "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
      If cf.Check(codice & c) Then Return codice & c
    Next
    Return codice
  End Function

  ' tre lettere: consonanti, poi vocali, poi X; per il nome con più di tre consonanti la 1a, 3a e 4a
  Private Shared Function ParteNome(ByVal testo As String, ByVal nome As Boolean) As String
    Dim consonanti As String = ""
    Dim vocali As String = ""
    For Each c As Char In testo.ToUpper
      If LettereVocali.Contains(c) Then
        vocali &= c
      ElseIf c >= "A"c And c <= "Z"c Then
        consonanti &= c
      End If
    Next
    If nome And consonanti.Length > 3 Then consonanti = consonanti(0) & consonanti.Substring(2, 2)
    Return (consonanti & vocali & "XXX").Substring(0, 3)
  End Function

  Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
    If txtCodFiscale.Text = "" Then btnCalcola.PerformClick()
    If txtCodFiscale.Text = "" Then Exit Sub
    Me.DialogResult = DialogResult.OK
    Me.Close()
  End Sub

  Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

End Class
