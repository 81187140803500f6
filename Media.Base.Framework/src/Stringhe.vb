''' <summary>
'''   Funzioni di utilità sulle stringhe
''' </summary>
Public Class Stringhe

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      DuplicaCarattere
  '    DESCRIZIONE :      Restituisce una stringa composta dal carattere ripetuto "volte" volte
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function DuplicaCarattere(ByVal volte As Short, ByVal carattere As Char) As String
    If (volte <= 0) Then Return String.Empty
    Return New String(carattere, volte)
  End Function

End Class
