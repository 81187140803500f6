''' <summary>
'''   Messaggi a video dell'applicazione (errore, critico, avviso, informazione, domanda Si/No)
''' </summary>
Public Module Messaggi

  ''' <summary>
  ''' Each helper wraps MessageBox.Show with a fixed OK button and icon, titled "Messaggio..."
  ''' unless given.
  ''' </summary>
  Public Sub Errore(ByVal testo As String, Optional ByVal titolo As String = "Messaggio...")
    MessageBox.Show(testo, titolo, MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub

  ''' <summary>
  ''' Stop has the same value as Error, so Critico and Errore show the same icon.
  ''' </summary>
  Public Sub Critico(ByVal testo As String, Optional ByVal titolo As String = "Messaggio...")
    MessageBox.Show(testo, titolo, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Sub

  Public Sub Avviso(ByVal testo As String, Optional ByVal titolo As String = "Messaggio...")
    MessageBox.Show(testo, titolo, MessageBoxButtons.OK, MessageBoxIcon.Warning)
  End Sub

  Public Sub Info(ByVal testo As String, Optional ByVal titolo As String = "Messaggio...")
    MessageBox.Show(testo, titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  ''' <summary>
  ''' Returns Yes or No; here the title is required.
  ''' </summary>
  Public Function SiNo(ByVal testo As String, ByVal titolo As String, Optional ByVal icona As MessageBoxIcon = MessageBoxIcon.Question) As DialogResult
    Return MessageBox.Show(testo, titolo, MessageBoxButtons.YesNo, icona)
  End Function

End Module
