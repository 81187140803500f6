''' <summary>
''' Voce di una definizione combo: valore e descrizione.
''' </summary>
<Serializable()>
Public Class ComboItem
  Public Property Value As String = ""
  Public Property Description As String = ""
End Class

''' <summary>
''' Definizione combo (elenco dei valori ammessi) per nome.
''' </summary>
<Serializable()>
Public Class ComboDefinition
  Public Property Name As String = ""
  Public Property Items As New Dictionary(Of String, ComboItem)
End Class

''' <summary>
''' Colonna di tabella legata ad una definizione combo.
''' </summary>
<Serializable()>
Public Class ComboField
  Public Property Definition As String = ""
  Public Property BlankValue As Boolean = False
  Public Property DefaultValue As String = ""
End Class

''' <summary>
''' Combo di un programma, caricate dal suo InfoProgram.LoadComboDefinitions: le definizioni per
''' nome (maiuscolo) e le colonne combo per database, tabella e colonna (senza distinzione tra
''' maiuscole e minuscole).
''' </summary>
<Serializable()>
Public Class ComboProgram
  Public Property Definitions As New Dictionary(Of String, ComboDefinition)(StringComparer.OrdinalIgnoreCase)
  Public Property ComboFields As New Dictionary(Of String, Dictionary(Of String, Dictionary(Of String, ComboField)))(StringComparer.OrdinalIgnoreCase)

  Public Function GetComboFieldTable(ByVal strDbName As String, ByVal strTableName As String) As Dictionary(Of String, ComboField)
    If ComboFields.ContainsKey(strDbName) AndAlso ComboFields(strDbName).ContainsKey(strTableName) Then
      Return ComboFields(strDbName)(strTableName)
    End If
    Return New Dictionary(Of String, ComboField)
  End Function

  Public Function GetComboField(ByVal strDbName As String, ByVal strTableName As String, ByVal strColumnName As String) As ComboField
    Dim colFields As Dictionary(Of String, ComboField) = GetComboFieldTable(strDbName, strTableName)
    If colFields.ContainsKey(strColumnName) Then Return colFields(strColumnName)
    Return Nothing
  End Function

  Public Function GetComboItems(ByVal strDbName As String, ByVal strTableName As String, ByVal strColumnName As String) As Dictionary(Of String, String)
    Return _GetItems(GetComboField(strDbName, strTableName, strColumnName))
  End Function

  ''' <summary>
  ''' Come sopra, cercando la tabella in ogni database del programma (il primo che la contiene).
  ''' </summary>
  Public Function GetComboItems(ByVal strTableName As String, ByVal strColumnName As String) As Dictionary(Of String, String)
    For Each strDbName As String In ComboFields.Keys
      Dim objField As ComboField = GetComboField(strDbName, strTableName, strColumnName)
      If objField IsNot Nothing Then Return _GetItems(objField)
    Next
    Return New Dictionary(Of String, String)
  End Function

  Private Function _GetItems(ByVal objField As ComboField) As Dictionary(Of String, String)
    Dim colRet As New Dictionary(Of String, String)
    If objField Is Nothing OrElse Not Definitions.ContainsKey(objField.Definition) Then Return colRet
    For Each objItem As KeyValuePair(Of String, ComboItem) In Definitions(objField.Definition).Items
      colRet.Add(objItem.Key, objItem.Value.Description)
    Next
    Return colRet
  End Function
End Class
