''' <summary>
''' Carries the column name, the bare table name and the value for DataRowBase's Details and ColorId
''' events; for Details the value may have been negated into a Decimal.
''' </summary>
Public Class DetailsEventArgs
    Inherits System.EventArgs

    Private _strColumnName As String, _strTableName As String, _objValue As Object
    Public Sub New(ByVal ColumnName As String, ByVal TableName As String, ByVal Value As Object)
        _strColumnName = ColumnName
        _strTableName = TableName
        _objValue = Value
    End Sub

    Public Property ColumnName() As String
        Get
            Return _strColumnName
        End Get
        Set(ByVal Value As String)
            _strColumnName = Value
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return _strTableName
        End Get
        Set(ByVal Value As String)
            _strTableName = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object because SetField passes the caller's original value, whatever its type.
    ''' </summary>
    Public Property Value() As Object
        Get
            Return _objValue
        End Get
        Set(ByVal Value As Object)
            _objValue = Value
        End Set
    End Property

End Class
