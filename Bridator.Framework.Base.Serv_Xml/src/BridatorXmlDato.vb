''' <summary>
''' One name/value pair read from a node. Nome is qualified as parent.child, for example
''' "add.value".
''' </summary>
Public Class BridatorXmlDato
    Private _strNome As String
    Private _strValore As String
    Private _bolAttributo As Boolean

    Public Sub New(ByVal strNome As String, ByVal strValore As String, Optional ByVal bolAttributo As Boolean = False)
        Me.Nome = strNome
        Me.Valore = strValore
        Me.Attributo = bolAttributo
    End Sub

#Region "Proprietà"
    ''' <summary>
    ''' Nome del tag o dell' attributo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Nome() As String
        Get
            Return _strNome
        End Get
        Set(ByVal Value As String)
            _strNome = Value
        End Set
    End Property

    ''' <summary>
    ''' Valore del tag o dell' attributo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Valore() As String
        Get
            Return _strValore
        End Get
        Set(ByVal Value As String)
            _strValore = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifica se l' elemento è un attributo o un tag
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Attributo() As Boolean
        Get
            Return _bolAttributo
        End Get
        Set(ByVal Value As Boolean)
            _bolAttributo = Value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Keeps entries in insertion order, which is document order from the traversal. Entries with
''' the same name are all kept.
''' </summary>
Public Class BridatorXmlElencoDati
    Private _colXmlDati As New ArrayList

    ''' <summary>
    ''' Returns the new entry so the caller can still change it.
    ''' </summary>
    Public Function Add(ByVal strNome As String, ByVal strValore As String, Optional ByVal bolAttributo As Boolean = False) As BridatorXmlDato
        Dim objXmlDato As New BridatorXmlDato(strNome, strValore, bolAttributo)

        _colXmlDati.Add(objXmlDato)

        Return objXmlDato
    End Function

    ''' <summary>
    ''' A public GetEnumerator lets For Each walk the list without implementing IEnumerable.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator
        Return _colXmlDati.GetEnumerator()
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return _colXmlDati.Count
        End Get
    End Property

    ''' <summary>
    ''' impostazione della collection per il passaggio fra testate
    ''' </summary>
    ''' <remarks></remarks>
    Default Public ReadOnly Property Item(ByVal intIndice As Integer) As BridatorXmlDato
        Get
            ' An index outside 0 to Count-1 throws from ArrayList.
            Return DirectCast(_colXmlDati(intIndice), BridatorXmlDato)
        End Get
    End Property

End Class
