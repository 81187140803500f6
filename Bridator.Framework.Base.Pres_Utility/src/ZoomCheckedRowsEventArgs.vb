Imports System.Data

''' <summary>Classe di gestione argomenti dell'evento di Checked su di una riga del dataview gestito con la Spread.  
''' </summary>
<Serializable()>
Public Class ZoomCheckedRowsEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Starts False. A handler sets it to True to ask for the check change to be undone.
    ''' </summary>
    Private _bolCancel As Boolean
    ''' <summary>
    ''' The row is shared with the caller, so writes made through drwCheckedRow land directly in
    ''' bridator table.
    ''' </summary>
    Private _drwCheckedRow As DataRow
    Private _objValorePrecedente, _objValoreAttuale As Object

    Public Sub New(ByVal drwCheckedRow As DataRow, ByVal objValorePrecedente As Object, ByVal objValoreAttuale As Object)
        _drwCheckedRow = drwCheckedRow
        ' The previous value is read-only. Handlers can change only ValoreAttuale and Cancel.
        _objValorePrecedente = objValorePrecedente
        _objValoreAttuale = objValoreAttuale
    End Sub


    ''' <summary>
    ''' Riga checkata
    ''' </summary>    
    ''' <remarks>
    ''' Riga checkata
    ''' </remarks>
    Public ReadOnly Property drwCheckedRow() As DataRow
        Get
            Return _drwCheckedRow
        End Get
    End Property

    ''' <summary>
    ''' Valore precedente del campo checked
    ''' </summary>    
    ''' <remarks>
    ''' Valore precedente del campo checked
    ''' </remarks>
    Public ReadOnly Property ValorePrecedente() As Object
        Get
            Return _objValorePrecedente
        End Get
    End Property

    ''' <summary>
    ''' Valore attuale del campo checked
    ''' </summary>    
    ''' <remarks>
    ''' Valore attuale del campo checked
    ''' </remarks>
    Public Property ValoreAttuale() As Object
        Get
            Return _objValoreAttuale
        End Get
        Set(ByVal Value As Object)
            ' A handler may replace the new value here, and the raising code reads back
            ' whatever is left.
            _objValoreAttuale = Value
        End Set
    End Property

    ''' <summary>
    ''' Implementa la possiblità di annullare l'operazione di checked.
    ''' </summary>    
    ''' <remarks>
    ''' Implementa la possiblità di annullare l'operazione di checked.
    ''' </remarks>
    Public Property Cancel() As Boolean
        Get
            Return _bolCancel
        End Get
        Set(ByVal Value As Boolean)
            _bolCancel = Value
        End Set
    End Property
End Class
