''' <summary>Classe di gestione layout zoom</summary>
<Serializable()>
Public Class Layout

    ''' <summary>
    ''' The New and Modify buttons start enabled. The delete toolbar button, both multi-select
    ''' modes and the search-grid lock start off.
    ''' </summary>
    Private _bolIsButtonNewActive As Boolean = True
    Private _bolIsButtonModifyActive As Boolean = True
    Private _bolAddToolBarButtonDelete As Boolean = False
    Private _bolIsMultipleSelect As Boolean = False
    ''' <summary>
    ''' The title starts as an empty string, not Nothing.
    ''' </summary>
    Private _strTitle As String = ""
    Private _colZoomListButtons As ZoomListButtons
    Private _colZoomListColumns As ZoomListColumns
    Private _bolIsMultipleSelectCheck As Boolean = False
    Private _bolDisableGridForSearch As Boolean = False

    ''' <summary>Costruttore semplice</summary>
    Public Sub New()
        ' Both collections exist from construction, so buttons and columns can be added at
        ' once. If a caller sets either one to Nothing, Add through that property raises
        ' NullReferenceException.
        _colZoomListButtons = New ZoomListButtons
        _colZoomListColumns = New ZoomListColumns
    End Sub

    ''' <summary>Adatta lo stato del pulsante di inserimento riga</summary>
    ''' <value>Lo stato del pulsante di inserimento riga</value>
    ''' <returns>Lo stato del pulsante di inserimento riga</returns>
    Public Property IsButtonNewActive() As Boolean
        Get
            Return _bolIsButtonNewActive
        End Get
        Set(ByVal Value As Boolean)
            _bolIsButtonNewActive = Value
        End Set
    End Property

    ''' <summary>Adatta lo stato del pulsante di modifica riga</summary>
    ''' <value>Lo stato del pulsante di modifica riga</value>
    ''' <returns>Lo stato del pulsante di modifica riga</returns>
    Public Property IsButtonModifyActive() As Boolean
        Get
            Return _bolIsButtonModifyActive
        End Get
        Set(ByVal Value As Boolean)
            _bolIsButtonModifyActive = Value
        End Set
    End Property

    ''' <summary>Adatta lo stato della Toolbar - bottone "delete"</summary>
    ''' <value>Lo stato della Toolbar - bottone "delete"</value>
    ''' <returns>Lo stato della Toolbar - bottone "delete"</returns>
    Public Property AddToolBarButtonDelete() As Boolean
        Get
            Return _bolAddToolBarButtonDelete
        End Get
        Set(ByVal Value As Boolean)
            _bolAddToolBarButtonDelete = Value
        End Set
    End Property

    ''' <summary>Adatta lo stato del multiselect</summary>
    ''' <value>Lo stato del multiselect</value>
    ''' <returns>Lo stato del multiselect</returns>
    Public Property IsMultipleSelect() As Boolean
        Get
            ' This flag and IsMultipleSelectCheck are independent, and nothing here keeps them
            ' consistent.
            Return _bolIsMultipleSelect
        End Get
        Set(ByVal Value As Boolean)
            _bolIsMultipleSelect = Value
        End Set
    End Property

    ''' <summary>Adatta lo stato del multiselect con check</summary>
    ''' <value>Lo stato del multiselect con la check</value>
    ''' <returns>Lo stato del multiselect con la check</returns>       
    Public Property IsMultipleSelectCheck() As Boolean
        Get
            Return _bolIsMultipleSelectCheck
        End Get
        Set(ByVal value As Boolean)
            _bolIsMultipleSelectCheck = value
        End Set
    End Property

    ''' <summary>Adatta il titolo dello zoom</summary>
    ''' <value>Il titolo dello zoom</value>
    ''' <returns>Il titolo dello zoom</returns>
    Public Property Title() As String
        Get
            Return _strTitle
        End Get
        Set(ByVal Value As String)
            _strTitle = Value
        End Set
    End Property

    ''' <summary>Ottiene o imposta i pulsanti nella toolbar dello zoom</summary>
    ''' <value>I pulsanti zoom</value>
    ''' <returns>I pulsanti zoom</returns>
    Public Property ZoomListButtons() As ZoomListButtons
        Get
            ' Returns the live collection, so adding to it changes this layout directly.
            Return _colZoomListButtons
        End Get
        Set(ByVal value As ZoomListButtons)
            _colZoomListButtons = value
        End Set
    End Property

    ''' <summary>Ottiene o imposta le colonne e la loro visualizzazione sullo zoom</summary>
    ''' <value>Le colonne di zoom</value>
    ''' <returns>Le colonne su zoom</returns>
    Public Property ZoomListColumns() As ZoomListColumns
        Get
            ' Returns the live collection, so adding to it changes this layout directly.
            Return _colZoomListColumns
        End Get
        Set(ByVal Value As ZoomListColumns)
            _colZoomListColumns = Value
        End Set
    End Property

    ''' <summary>Adatta se disabilitare o meno la grid per la ricerca</summary>
    ''' <value>Si per disabilitare la grid per la ricerca</value>
    ''' <returns>Si se la grid per la ricerca è disabilitata</returns>       
    Public Property DisableGridForSearch() As Boolean
        Get
            ' Starts False.
            Return _bolDisableGridForSearch
        End Get
        Set(ByVal value As Boolean)
            _bolDisableGridForSearch = value
        End Set
    End Property

End Class
