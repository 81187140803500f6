Namespace Global.Bridator.Framework.Base.Serv_VBAInterop

  ''' <summary>
  ''' Collezione del componente Gestione Utenti, con la semantica della Collection di VBA:
  ''' indice da 1, chiave facoltativa senza distinzione tra maiuscole e minuscole, For Each.
  ''' </summary>
  <Serializable(), Reflection.DefaultMember("Item")>
  Public Class Collection
    Implements IEnumerable

    Private ReadOnly _colItems As New List(Of Object)
    Private ReadOnly _colKeys As New List(Of String)

    Public ReadOnly Property Count() As Integer
      Get
        Return _colItems.Count
      End Get
    End Property

    Public Sub Add(ByVal objItem As Object, Optional ByVal strKey As String = Nothing)
      If strKey IsNot Nothing AndAlso _IndexOf(strKey) > -1 Then Throw New ArgumentException("Chiave gia' presente nella collezione: " & strKey)
      _colItems.Add(objItem)
      _colKeys.Add(strKey)
    End Sub

    ''' <summary>
    ''' Un numero e' la posizione (da 1), un testo e' la chiave. Una chiave assente genera
    ''' ArgumentException, come in VBA. E' un metodo, come nella libreria di tipi di VBA, ed e' il
    ''' membro predefinito: col(chiave) equivale a col.Item(chiave).
    ''' </summary>
    Public Function Item(ByVal objIndex As Object) As Object
      If TypeOf objIndex Is String Then
        Dim intPos As Integer = _IndexOf(CStr(objIndex))
        If intPos = -1 Then Throw New ArgumentException("Chiave non presente nella collezione: " & CStr(objIndex))
        Return _colItems(intPos)
      End If
      Return _colItems(CInt(objIndex) - 1)
    End Function

    Public Sub Remove(ByVal objIndex As Object)
      Dim intPos As Integer = If(TypeOf objIndex Is String, _IndexOf(CStr(objIndex)), CInt(objIndex) - 1)
      If intPos = -1 Then Throw New ArgumentException("Chiave non presente nella collezione: " & CStr(objIndex))
      _colItems.RemoveAt(intPos)
      _colKeys.RemoveAt(intPos)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
      Return _colItems.GetEnumerator
    End Function

    Private Function _IndexOf(ByVal strKey As String) As Integer
      Return _colKeys.FindIndex(Function(k) k IsNot Nothing AndAlso String.Equals(k, strKey, StringComparison.OrdinalIgnoreCase))
    End Function

  End Class

End Namespace
