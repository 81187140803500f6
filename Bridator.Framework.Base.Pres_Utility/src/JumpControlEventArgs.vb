''' <summary>Classe di gestione argomenti dell'evento Jump su qualsiasi controllo passibile di jump</summary>
<Serializable()>
Public Class JumpControlEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' FormKey, Conditions, NumRowGrid and ControlName are fixed at construction. Only
    ''' ColumnName and TableName can be changed afterwards.
    ''' </summary>
    Private _strFormKey As String = Nothing
    ''' <summary>
    ''' The conditions travel as a single string, and nothing here parses or checks them.
    ''' </summary>
    Private _strConditions As String = Nothing
    Private _strColumnName As String = Nothing
    Private _intNumRowGrid As Integer = 0
    Private _strControlName As String = Nothing
    Private _strTableName As String = Nothing

    ''' <summary>Costruttore di default</summary>
    ''' <param name="strFormKey">Il FormKey</param>
    ''' <param name="strConditions">Le Conditions</param>
    ''' <param name="strColumnName">Il nome della colonna</param>
    ''' <param name="intNumRowGrid">Il numero della riga del controllo</param>
    ''' <param name="strControlName">Il nome del controllo se è un DependencyLoad</param>
    ''' <param name="strTableName">Il nome della tabella</param>
    Public Sub New(ByVal strFormKey As String, ByVal strConditions As String, ByVal strColumnName As String, _
        ByVal intNumRowGrid As Integer, ByVal strControlName As String, ByVal strTableName As String)
        ' All six values are stored exactly as given, Nothing included.
        _strFormKey = strFormKey
        _strConditions = strConditions
        _strColumnName = strColumnName
        _intNumRowGrid = intNumRowGrid
        _strControlName = strControlName
        _strTableName = strTableName
    End Sub

    ''' <summary>Adatta la FormKey</summary>
    ''' <value>Il valore della FormKey</value>
    ''' <returns>Il valore della FormKey</returns>
    Public ReadOnly Property FormKey() As String
        Get
            Return _strFormKey
        End Get
    End Property

    ''' <summary>Adatta le Conditions</summary>
    ''' <value>Il valore delle Conditions</value>
    ''' <returns>Il valore delle Conditions</returns>
    Public ReadOnly Property Conditions() As String
        Get
            Return _strConditions
        End Get
    End Property

    ''' <summary>Adatta il nome della colonna</summary>
    ''' <value>Il nome della colonna</value>
    ''' <returns>Il nome della colonna</returns>
    Public Property ColumnName() As String
        Get
            Return _strColumnName
        End Get
        Set(ByVal Value As String)
            ' A handler may overwrite the column name. Because the same instance is passed
            ' around, the code that raised the event sees the new value afterwards.
            _strColumnName = Value
        End Set
    End Property

    ''' <summary>Adatta il numero della riga del controllo</summary>
    ''' <value>Il numero della riga del controllo</value>
    ''' <returns>Il numero della riga del controllo</returns>
    Public ReadOnly Property NumRowGrid() As Integer
        Get
            Return _intNumRowGrid
        End Get
    End Property

    ''' <summary>Adatta il nome del controllo DependencyLoad chiamante</summary>
    ''' <value>Il nome del controllo</value>
    ''' <returns>Il nome del controllo</returns>
    Public ReadOnly Property ControlName() As String
        Get
            Return _strControlName
        End Get
    End Property

    ''' <summary>Adatta il nome della tabella</summary>
    ''' <value>Il nome della tabella</value>
    ''' <returns>Il nome della tabella</returns>
    Public Property TableName() As String
        Get
            Return _strTableName
        End Get
        Set(ByVal Value As String)
            ' A handler may overwrite the table name. The raising code sees the change through
            ' the same instance.
            _strTableName = Value
        End Set
    End Property

End Class
