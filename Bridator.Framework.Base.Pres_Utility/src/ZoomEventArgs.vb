Imports Bridator.Framework.Base.Serv_DefBase
''' <summary>Classe di gestione argomenti dell'evento di zoom</summary>
<Serializable()>
Public Class ZoomEventArgs
    Inherits DisplayEventArgs

#Region "Variabili private"
    ''' <summary>
    ''' ValidateValue and AbilitaPers start True, and ChangeTable and FiltersIntelligentLike
    ''' start as empty strings. Every other field starts as Nothing, False or 0.
    ''' </summary>
    Private _objValoreAttuale As Object = Nothing
    Private _strIdProcedura As String = Nothing
    Private _strIdZoom As String = Nothing
    Private _strSubCodice As String = Nothing
    Private _astrSuffissiNomeDatabases As String() = Nothing
    Private _objWhereConditions As Conditions = Nothing
    Private _dsDatasetBase As DataSetBase = Nothing
    Private _bolIsSilentMode As Boolean = False
    Private _colFilters As Hashtable = Nothing
    Private _strKeyButtonPressed As String = Nothing
    Private _intNumeroSort As Integer = 0
    ''' <summary>
    ''' The constructor creates Layout, ZoomBandGroups and WhereConditions, so none of them is
    ''' Nothing on a new instance.
    ''' </summary>
    Private _objLayout As Layout
    Private _bolValidateValue As Boolean = True
    Private _strKeyForm As String = Nothing
    Private _bolRefreshZoomOnGestForm As Boolean = False
    Private _bolForzaRefreshDisplay As Boolean = False
    Private _strColActiveInSearch As String = Nothing
    Private _colSelections As Hashtable = Nothing
    Private _bolAbilitaPers As Boolean = True
    Private _strChangeTable As String = ""
    Private _objSelectedRow As Object = Nothing
    Private _objFiltersIntelligent As ArrayList = Nothing
    Private _strFiltersIntelligentLike As String = ""
    Private _objZoomBandGroups As ZoomBandGroups
    Private _colSortFiscali As List(Of String) = Nothing
    Private _colMultiSelectFiscali As List(Of Integer) = Nothing
#End Region

#Region "Costruttori"

    ''' <summary>Costruttore parametrico</summary>
    ''' <param name="strNomeTabella">Il nome della tabella</param>
    ''' <param name="strNomeColonna">Il nome della colonna</param>
    ''' <param name="intNumeroRiga">Il numero della riga</param>
    ''' <param name="objValoreAttuale">Il valore attuale</param>
    Public Sub New(ByVal strNomeTabella As String, ByVal strNomeColonna As String, ByVal intNumeroRiga As Integer, ByVal objValoreAttuale As Object)
        ' Table, column and row go to DisplayEventArgs. Unlike ValidateEventArgs, no previous
        ' value is kept.
        MyBase.New(strNomeTabella, strNomeColonna, intNumeroRiga)
        _objValoreAttuale = objValoreAttuale
        _objLayout = New Layout
        _objZoomBandGroups = New ZoomBandGroups
        _objWhereConditions = New Conditions
    End Sub

#End Region

    ''' <summary>
    ''' Clears the lookup setup so the instance can be reused. Layout and ZoomBandGroups get
    ''' fresh empty objects, but WhereConditions becomes Nothing rather than a new Conditions,
    ''' so code reading it after a reset must check for Nothing.
    ''' </summary>
    Public Sub ResetDefault()
        ' Left untouched by the reset: ValoreAttuale, KeyButtonPressed, KeyForm, NumeroSort,
        ' ValidateValue, both refresh flags, AbilitaPers, ChangeTable, SelectedRow and both
        ' intelligent-search filters.
        _strIdProcedura = Nothing
        _strIdZoom = Nothing
        _strSubCodice = Nothing
        _astrSuffissiNomeDatabases = Nothing
        _objWhereConditions = Nothing
        _dsDatasetBase = Nothing
        _bolIsSilentMode = False
        _colFilters = Nothing
        _colSortFiscali = Nothing
        _colMultiSelectFiscali = Nothing
        _objLayout = New Layout
        _objZoomBandGroups = New ZoomBandGroups
        _strColActiveInSearch = Nothing
        _colSelections = Nothing
    End Sub

#Region "Proprietà"
    ''' <summary>Adatta il dataset in formato XML da processare</summary>
    ''' <value>Il dataset in formato XML</value>
    ''' <returns>Il dataset in formato XML</returns>
    Public Property DataSetBase() As DataSetBase
        Get
            Return _dsDatasetBase
        End Get
        Set(ByVal Value As DataSetBase)
            _dsDatasetBase = Value
        End Set
    End Property

    ''' <summary>Riferimento ai filters che contiene il dato da filtrare</summary>
    ''' <value>I filtri sullo zoom</value>
    ''' <returns>I filtri sullo zoom</returns>
    Public Property Filters() As Hashtable
        Get
            Return _colFilters
        End Get
        Set(ByVal Value As Hashtable)
            _colFilters = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set, and ResetDefault sets it back to Nothing.
    ''' </summary>
    Public Property SortFiscali() As List(Of String)
        Get
            Return _colSortFiscali
        End Get
        Set(ByVal value As List(Of String))
            _colSortFiscali = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set, and ResetDefault sets it back to Nothing.
    ''' </summary>
    Public Property MultiSelectFiscali() As List(Of Integer)
        Get
            Return _colMultiSelectFiscali
        End Get
        Set(ByVal value As List(Of Integer))
            _colMultiSelectFiscali = value
        End Set
    End Property

    ''' <summary>Adatta l'ide della procedura da processare</summary>
    ''' <value>L'id della procedura</value>
    ''' <returns>L'id della procedura</returns>
    Public Property IdProcedura() As String
        Get
            Return _strIdProcedura
        End Get
        Set(ByVal Value As String)
            _strIdProcedura = Value
        End Set
    End Property

    ''' <summary>Adatta l'id dello zoom da processare</summary>
    ''' <value>L'id dello zoom</value>
    ''' <returns>L'id dello zoom</returns>
    Public Property IdZoom() As String
        Get
            Return _strIdZoom
        End Get
        Set(ByVal Value As String)
            _strIdZoom = Value
        End Set
    End Property

    ''' <summary>Adatta lo stato della silent mode</summary>
    ''' <value>Lo stato della silent mode</value>
    ''' <returns>Lo stato della silent mode</returns>
    Public Property IsSilentMode() As Boolean
        Get
            Return _bolIsSilentMode
        End Get
        Set(ByVal Value As Boolean)
            _bolIsSilentMode = Value
        End Set
    End Property

    ''' <summary>Adatta il subcodice della tabella</summary>
    ''' <value>Il subcodice della tabella</value>
    ''' <returns>Il subcodice della tabella</returns>
    Public Property SubCodice() As String
        Get
            Return _strSubCodice
        End Get
        Set(ByVal Value As String)
            _strSubCodice = Value
        End Set
    End Property

    ''' <summary>Adatta i suffissi facoltativi dei nomi dei database</summary>
    ''' <value>I suffissi facoltativi</value>
    ''' <returns>I suffissi facoltativi</returns>
    Public Property SuffissiNomeDatabases() As String()
        Get
            Return _astrSuffissiNomeDatabases
        End Get
        Set(ByVal Value As String())
            _astrSuffissiNomeDatabases = Value
        End Set
    End Property

    ''' <summary>Adatta le condizioni facoltative</summary>
    ''' <value>Le condizioni facoltative</value>
    ''' <returns>Le condizioni facoltative</returns>
    Public Property WhereConditions() As Conditions
        Get
            Return _objWhereConditions
        End Get
        Set(ByVal Value As Conditions)
            _objWhereConditions = Value
        End Set
    End Property

    ''' <summary>Chiave dello YesNoListelement per spedire la ricerca dei filtri al dataset</summary>
    ''' <value>La chiave del YesNoListelement</value>
    ''' <returns>La chiave del YesNoListelement</returns>
    Public Property KeyButtonPressed() As String
        Get
            Return _strKeyButtonPressed
        End Get
        Set(ByVal Value As String)
            _strKeyButtonPressed = Value
        End Set
    End Property


    ''' <summary>
    ''' Nothing until set, and kept across ResetDefault.
    ''' </summary>
    Public Property KeyForm() As String
        Get
            Return _strKeyForm
        End Get
        Set(ByVal Value As String)
            _strKeyForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Recupera il numero di tipo sort associato allo zoom, questo valore permette di capire se nell'Xml Scheme bisogna 
    ''' andare a cercare l'ordinamento relativo al Summary o a quello relativo al Details. 
    ''' Per default è 0 in quanto il PresInterface va per tabella e non per zoom.
    ''' </summary>
    ''' <value>Il numero di tipo sort</value>
    ''' <returns>Il numero di tipo sort</returns>               
    ''' <remarks>Sarà una variabile valorizzata a runtime dal Bus</remarks>
    Public Property NumeroSort() As Int32
        Get

            Return _intNumeroSort


        End Get
        Set(ByVal Value As Int32)
            _intNumeroSort = Value
        End Set
    End Property

    ''' <summary>Adatta il layout</summary>
    ''' <value>Il layout</value>
    ''' <returns>Il layout</returns>
    Public Property Layout() As Layout
        Get
            Return _objLayout
        End Get
        Set(ByVal Value As Layout)
            _objLayout = Value
        End Set
    End Property

    ''' <summary>Adatta il valore che decide se validare o meno il valore preso da zoom</summary>
    ''' <value>Il booleano che decide se validare o meno il valore preso da zoom</value>
    ''' <returns>Il booleano che decide se validare o meno il valore preso da zoom</returns>
    Public Property ValidateValue() As Boolean
        Get
            Return _bolValidateValue
        End Get
        Set(ByVal Value As Boolean)
            _bolValidateValue = Value
        End Set
    End Property

    ''' <summary>Adatta il Valore Attuale inserito dall'utente</summary>
    ''' <value>Il valore attuale inserito dall'utente</value>
    ''' <returns>Il valore attuale inserito dall'utente</returns>
    Public Property ValoreAttuale() As Object
        Get
            Return _objValoreAttuale
        End Get
        Set(ByVal Value As Object)
            _objValoreAttuale = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts False and is kept across ResetDefault.
    ''' </summary>
    Public Property RefreshZoomOnGestForm() As Boolean
        Get
            Return _bolRefreshZoomOnGestForm
        End Get
        Set(ByVal Value As Boolean)
            _bolRefreshZoomOnGestForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts False and is kept across ResetDefault.
    ''' </summary>
    Public Property ForzaRefreshDisplay() As Boolean
        Get
            Return _bolForzaRefreshDisplay
        End Get
        Set(ByVal Value As Boolean)
            _bolForzaRefreshDisplay = Value
        End Set
    End Property

    Public Property ColActiveInSearch() As String
        Get
            Return _strColActiveInSearch
        End Get
        Set(ByVal Value As String)
            _strColActiveInSearch = Value
        End Set
    End Property

    ''' <summary>
    ''' An untyped Hashtable that is Nothing until set. ResetDefault clears it.
    ''' </summary>
    Public Property Selections() As Hashtable
        Get
            Return _colSelections
        End Get
        Set(ByVal Value As Hashtable)
            _colSelections = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts True and is kept across ResetDefault.
    ''' </summary>
    Public Property AbilitaPers() As Boolean
        Get
            Return _bolAbilitaPers
        End Get
        Set(ByVal value As Boolean)
            _bolAbilitaPers = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string, not Nothing.
    ''' </summary>
    Public Property ChangeTable() As String
        Get
            Return _strChangeTable
        End Get
        Set(ByVal value As String)
            _strChangeTable = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as Object, so readers must cast to whatever the raising code stored.
    ''' </summary>
    Public Property SelectedRow() As Object
        Get
            Return _objSelectedRow
        End Get
        Set(ByVal value As Object)
            _objSelectedRow = value
        End Set
    End Property

#Region "Ricerca Intelligente"

    ''' <summary>
    ''' An untyped ArrayList that is Nothing until set. ResetDefault does not clear it.
    ''' </summary>
    Public Property FiltersIntelligent() As ArrayList
        Get
            Return _objFiltersIntelligent
        End Get
        Set(ByVal value As ArrayList)
            _objFiltersIntelligent = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string, not Nothing, and is kept across ResetDefault.
    ''' </summary>
    Public Property FiltersIntelligentLike() As String
        Get
            Return _strFiltersIntelligentLike
        End Get
        Set(ByVal value As String)
            _strFiltersIntelligentLike = value
        End Set
    End Property

#End Region


    ''' <summary>Classe di raggruppamento colonne per Band</summary>
    ''' <value>La classe di raggruppamento colonne per band</value>
    ''' <returns>La classe di raggruppamento colonne per band</returns>
    Public Property ZoomBandGroups() As ZoomBandGroups
        Get
            Return _objZoomBandGroups
        End Get
        Set(ByVal value As ZoomBandGroups)
            _objZoomBandGroups = value
        End Set
    End Property

#End Region

End Class
