''' <summary>
'''   Gestisce le eccezioni in cui viene passato
'''   un parametro non valido ovvero con valore null
'''   o vuoto
''' </summary>
Public Class EccezioneParametroNonValido
    Inherits ApplicationException

#Region "Dichiarazioni Private"

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      Sub New
  '    DESCRIZIONE :      Costruttore
  ' --------------------------------------------------------------------------------------------------------
  Sub New(ByVal messaggio As String)
    MyBase.New(messaggio)
  End Sub
#End Region

End Class
