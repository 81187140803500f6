''' <summary>
'''   Gestisce le eccezioni relative alla specifica di
'''   un percorso vuoto o null.
''' </summary>
Public Class EccezionePercorsoVuoto
  Inherits ApplicationException

#Region "Costruttore"
  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      Sub New
  '    DESCRIZIONE :      Costruttore
  ' --------------------------------------------------------------------------------------------------------   
  Sub New(ByVal messaggio As String)
    MyBase.New(messaggio)
  End Sub
#End Region

End Class
