''' <summary>
'''   Controlli sulla valorizzazione delle stringhe
''' </summary>
Public Class ControlloValorizzazioneStringa

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      IsNullOrTrimEmpty
  '    DESCRIZIONE :      True se la stringa è Nothing, vuota o composta da soli spazi
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function IsNullOrTrimEmpty(ByVal valore As String) As Boolean
    Return (valore Is Nothing OrElse valore.Trim.Length = 0)
  End Function

End Class
