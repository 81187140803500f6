''' <summary>Classe di gestione argomenti dell'evento di validazione</summary>
<Serializable()>
Public Class ValidateEventArgs
    Inherits CalcoloEventArgs

    ''' <summary>
    ''' Fixed at construction, so handlers can read the validation code but not change it.
    ''' </summary>
    Private _strCodiceValidazione As String
    ''' <summary>
    ''' Starts False. A handler sets it to True to signal cancellation back to the code that
    ''' raised the event.
    ''' </summary>
    Private _bolCancel As Boolean

    ''' <summary>Costruttore parametrico</summary>
    ''' <param name="strNomeTabella">Il nome della tabella</param>
    ''' <param name="strNomeColonna">Il nome della colonna</param>
    ''' <param name="intNumeroRiga">Il numero della riga</param>
    ''' <param name="objValorePrecedente">Il valore precedente</param>
    ''' <param name="objValoreAttuale">Il valore attuale</param>
    ''' <param name="strCodiceValidazione">Il codice della validazione</param>
    Public Sub New(ByVal strNomeTabella As String, ByVal strNomeColonna As String, ByVal intNumeroRiga As Integer, ByVal objValorePrecedente As Object, ByVal objValoreAttuale As Object, ByVal strCodiceValidazione As String)
        ' Table, column, row and both values go to CalcoloEventArgs; only the validation code
        ' is kept in this class.
        MyBase.New(strNomeTabella, strNomeColonna, intNumeroRiga, objValorePrecedente, objValoreAttuale)
        _strCodiceValidazione = strCodiceValidazione
    End Sub

    ''' <summary>Adatta il codice di validazione</summary>
    ''' <value>Il codice di validazione</value>
    ''' <returns>Il codice di validazione</returns>
    Public ReadOnly Property CodiceValidazione() As String
        Get
            Return _strCodiceValidazione
        End Get
    End Property

    ''' <summary>Adatta lo stato di Cancel</summary>
    ''' <value>Lo stato di cancel</value>
    ''' <returns>Lo stato di cancel</returns>
    Public Property Cancel() As Boolean
        Get
            Return _bolCancel
        End Get
        Set(ByVal Value As Boolean)
            _bolCancel = Value
        End Set
    End Property

End Class
