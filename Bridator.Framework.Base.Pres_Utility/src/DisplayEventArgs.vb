''' <summary>Classe base degli argomenti degli eventi su una cella: tabella, colonna e riga</summary>
<Serializable()>
Public Class DisplayEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' The three fields are set only by the constructor and exposed only through read-only
    ''' properties, so the cell an event refers to cannot change after the arguments are created.
    ''' </summary>
    Private _strNomeTabella As String
    Private _strNomeColonna As String
    Private _intNumeroRiga As Integer

    ''' <summary>
    ''' Nothing is checked: a Nothing table or column name, or a negative row number, is stored as
    ''' given and returned unchanged by the properties.
    ''' </summary>
    Public Sub New(ByVal strNomeTabella As String, ByVal strNomeColonna As String, ByVal intNumeroRiga As Integer)
        _strNomeTabella = strNomeTabella
        _strNomeColonna = strNomeColonna
        _intNumeroRiga = intNumeroRiga
    End Sub

    Public ReadOnly Property NomeTabella() As String
        Get
            Return _strNomeTabella
        End Get
    End Property

    Public ReadOnly Property NomeColonna() As String
        Get
            Return _strNomeColonna
        End Get
    End Property

    Public ReadOnly Property NumeroRiga() As Integer
        Get
            Return _intNumeroRiga
        End Get
    End Property

End Class

''' <summary>Argomenti degli eventi di calcolo: la cella con il valore precedente e quello attuale</summary>
<Serializable()>
Public Class CalcoloEventArgs
    Inherits DisplayEventArgs

    ''' <summary>
    ''' Both values are held as Object, so for the Serializable attribute to work at run time each
    ''' value must itself be serializable.
    ''' </summary>
    Private _objValorePrecedente As Object
    Private _objValoreAttuale As Object

    ''' <summary>
    ''' The base constructor stores the cell coordinates first, so NomeTabella, NomeColonna and
    ''' NumeroRiga behave as in DisplayEventArgs; the two values are never compared, and equal
    ''' values are accepted.
    ''' </summary>
    Public Sub New(ByVal strNomeTabella As String, ByVal strNomeColonna As String, ByVal intNumeroRiga As Integer, ByVal objValorePrecedente As Object, ByVal objValoreAttuale As Object)
        MyBase.New(strNomeTabella, strNomeColonna, intNumeroRiga)
        _objValorePrecedente = objValorePrecedente
        _objValoreAttuale = objValoreAttuale
    End Sub

    Public ReadOnly Property ValorePrecedente() As Object
        Get
            Return _objValorePrecedente
        End Get
    End Property

    Public ReadOnly Property ValoreAttuale() As Object
        Get
            Return _objValoreAttuale
        End Get
    End Property

End Class
