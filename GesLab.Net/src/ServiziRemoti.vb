Imports System.ServiceModel

''' <summary>
''' Indirizzi dei servizi remoti (ricetta elettronica, fascicolo sanitario, 730, CUP): la chiave Servizi= di GesLab.Ini
''' (es. Servizi=http://127.0.0.1:8731) prende il posto di protocollo e host di ogni indirizzo https di modPrivato e del sito degli aggiornamenti (HttpDownload);
''' senza la chiave restano gli indirizzi del programma. Un indirizzo http si collega senza TLS.
''' </summary>
Module ServiziRemoti
  Sub ImpostaServizi(ByVal Indirizzo As String)
    For Each campo As Reflection.FieldInfo In GetType(modPrivato).GetFields()
      Dim valore As String = TryCast(campo.GetValue(Nothing), String)
      If valore IsNot Nothing AndAlso valore.StartsWith("http") Then
        campo.SetValue(Nothing, Indirizzo.Trim.TrimEnd("/"c) & New Uri(valore.Trim).PathAndQuery)
      End If
    Next
  End Sub

  Function ModoSicurezza(ByVal Indirizzo As String) As BasicHttpSecurityMode
    Return If(Indirizzo.Trim.StartsWith("http:"), BasicHttpSecurityMode.None, BasicHttpSecurityMode.Transport)
  End Function
End Module
