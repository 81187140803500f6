''' <summary>
''' Condizione della clausola WHERE: operatore di apertura (AND/OR con eventuali parentesi),
''' tabella, campo, confronto, valore e testo di chiusura.
''' </summary>
<Serializable()>
Public Class ConditionsItem
  Public Property Operatore As String = ""
  Public Property Tabella As String = ""
  Public Property Campo As String = ""
  Public Property Confronto As String = ""
  Public Property Valore As Object
  Public Property OpChiusura As String = ""
End Class

''' <summary>
''' Elenco ordinato delle condizioni di una ricerca.
''' </summary>
<Serializable()>
Public Class Conditions
  Private _colItems As New List(Of ConditionsItem)

  Public ReadOnly Property Count() As Integer
    Get
      Return _colItems.Count
    End Get
  End Property

  Default Public ReadOnly Property Item(ByVal intIndex As Integer) As ConditionsItem
    Get
      Return _colItems(intIndex)
    End Get
  End Property

  Public Function AddNewCondition(ByVal strOperatore As String, ByVal strTabella As String, ByVal strCampo As String, _
                                  ByVal strConfronto As String, ByVal objValore As Object, _
                                  Optional ByVal strOpChiusura As String = "") As ConditionsItem
    Dim objItem As New ConditionsItem
    objItem.Operatore = strOperatore
    objItem.Tabella = strTabella
    objItem.Campo = strCampo
    objItem.Confronto = strConfronto
    objItem.Valore = objValore
    objItem.OpChiusura = strOpChiusura
    _colItems.Add(objItem)
    Return objItem
  End Function
End Class
