''' <summary>
''' Lettura del registro per la gestione utenti ridotta (come GestRegistry.Read del Serv_Utility,
''' che da qui non si puo' referenziare).
''' </summary>
Friend Class SHRUtility

  Private Sub New()
  End Sub

  Friend Enum _enumRegistryKey
    CurrentUser
    LocalMachine
  End Enum

  ''' <summary>
  ''' Chiave o valore assenti restituiscono String.Empty.
  ''' </summary>
  Friend Shared Function _RegistryRead(ByVal enumKey As _enumRegistryKey, ByVal strSubKey As String, ByVal strValueName As String) As Object
    Dim objRoot As Microsoft.Win32.RegistryKey = If(enumKey = _enumRegistryKey.LocalMachine, Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
    Dim objValore As Object = Nothing
    Using objKey As Microsoft.Win32.RegistryKey = objRoot.OpenSubKey(strSubKey, False)
      If objKey IsNot Nothing Then objValore = objKey.GetValue(strValueName)
    End Using
    If objValore Is Nothing Then Return String.Empty
    Return objValore
  End Function
End Class
