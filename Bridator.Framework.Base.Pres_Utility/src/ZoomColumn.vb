''' <summary>Classe di gestione colonne su zoom</summary>
<Serializable()>
Public Class ZoomColumn

    ''' <summary>
    ''' All four values come from the constructor, and this class has no parameterless
    ''' constructor.
    ''' </summary>
    Private _strColumnName As String
    Private _bolVisible As Boolean
    ''' <summary>
    ''' Position is stored as given. Nothing here checks bridator range or whether it is unique among
    ''' columns.
    ''' </summary>
    Private _intPosition As Integer = 0
    Private _bolGroupByRow As Boolean

    ''' <summary>Costruttore parametrico</summary>
    ''' <param name="strColumnName">Il nome della colonna</param>
    ''' <param name="bolVisible">Lo stato visibile della colonna</param>
    ''' <param name="intPosition">La posizione della colonna</param>
    ''' <param name="bolGroupByRow">Lo stato di raggruppamento della colonna</param>
    Public Sub New(ByVal strColumnName As String, ByVal bolVisible As Boolean, ByVal intPosition As Integer, ByVal bolGroupByRow As Boolean)
        ' The column name is stored as given, Nothing or empty included.
        _strColumnName = strColumnName
        _bolVisible = bolVisible
        _intPosition = intPosition
        _bolGroupByRow = bolGroupByRow
    End Sub

    ''' <summary>Adatta il nome della colonna</summary>
    ''' <value>Il nome della colonna</value>
    ''' <returns>Il nome della colonna</returns>
    Public Property ColumnName() As String
        Get
            Return _strColumnName
        End Get
        Set(ByVal Value As String)
            _strColumnName = Value
        End Set
    End Property

    ''' <summary>Adatta lo stato della colonna</summary>
    ''' <value>Lo stato della colonna</value>
    ''' <returns>Lo stato della colonna</returns>
    Public Property Visible() As Boolean
        Get
            Return _bolVisible
        End Get
        Set(ByVal Value As Boolean)
            _bolVisible = Value
        End Set
    End Property

    ''' <summary>Adatta la posizione della colonna</summary>
    ''' <value>La posizione della colonna</value>
    ''' <returns>La posizione della colonna</returns>
    Public Property Position() As Integer
        Get
            Return _intPosition
        End Get
        Set(ByVal Value As Integer)
            _intPosition = Value
        End Set
    End Property

    ''' <summary>Adatta la decisione di ragguppare o meno un FATER in base alla PK della colonna</summary>
    ''' <value>Lo stato di ragguppamento del FATER</value>
    ''' <returns>Lo stato di ragguppamento del FATER</returns>
    Public Property GroupByRow() As Boolean
        Get
            Return _bolGroupByRow
        End Get
        Set(ByVal Value As Boolean)
            _bolGroupByRow = Value
        End Set
    End Property

End Class
