''' <summary>
'''   Gestisce le eccezioni relative alla non esistenza di file
'''   nella cartella specificata
''' </summary>
Public Class EccezioneFileNonTrovato
    Inherits ApplicationException

#Region "Constructor"
  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      Sub New
  '    DESCRIZIONE :      Costruttore
  ' --------------------------------------------------------------------------------------------------------
  Sub New(ByVal messaggio As String)
    MyBase.New(messaggio)
  End Sub
#End Region

End Class
