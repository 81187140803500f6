''' <summary>
''' Offuscamento reversibile dei valori riservati di ServerConfig.Ini (CodiceStudio, SqlPwd):
''' modalita' 1 codifica, modalita' 2 decodifica. Ogni carattere e' spostato di un passo che
''' dipende dalla posizione e scritto come quattro cifre esadecimali.
''' </summary>
Public Class Encryption

  Private Sub New()
  End Sub

  Public Shared Function WordEncryption(ByVal strWord As String, ByVal intMode As Integer) As String
    Dim sb As New Text.StringBuilder
    If String.IsNullOrEmpty(strWord) Then Return ""
    If intMode = 1 Then
      For i As Integer = 0 To strWord.Length - 1
        sb.Append(((AscW(strWord(i)) + _Passo(i)) And &HFFFF).ToString("X4"))
      Next
    Else
      ' Un testo che non e' nel formato codificato viene restituito com'e'.
      If strWord.Length Mod 4 <> 0 Then Return strWord
      For i As Integer = 0 To strWord.Length \ 4 - 1
        Dim intCod As Integer
        If Not Integer.TryParse(strWord.Substring(i * 4, 4), Globalization.NumberStyles.HexNumber, Nothing, intCod) Then Return strWord
        sb.Append(ChrW((intCod - _Passo(i)) And &HFFFF))
      Next
    End If
    Return sb.ToString
  End Function

  Private Shared Function _Passo(ByVal intPos As Integer) As Integer
    Return 7 + (intPos * 13) Mod 31
  End Function
End Class
