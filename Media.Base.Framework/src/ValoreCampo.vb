''' <summary>
'''   Lettura tipizzata di un campo del database (DBNull o Nothing restituiscono il valore predefinito)
''' </summary>
Public Class ValoreCampo(Of T)

  Public Shared Function Value(ByVal campo As Object, ByVal predefinito As T) As T
    If FunzioniSQL.IsCampoNullo(campo) Then Return predefinito
    Return CType(Convert.ChangeType(campo, GetType(T)), T)
  End Function

End Class
