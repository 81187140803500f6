''' <summary>
''' A ListView for the file dialog that selects one whole row at a time with a fixed column order,
''' and stores a Path and a ResizeListView flag that it does not itself act on.
''' </summary>
Public Class MyDialogListView
    Inherits ListView

    Private _strPath As String
    Private _bolResizeListView As Boolean

    ''' <summary>
    ''' These are only starting values set in the constructor; callers may still change them after
    ''' construction.
    ''' </summary>
    Public Sub New()
        AllowColumnReorder = False
        FullRowSelect = True
        MultiSelect = False
    End Sub

    Public Property Path() As String
        Get
            Return _strPath
        End Get
        Set(ByVal value As String)
            _strPath = value
        End Set
    End Property

    Public Property ResizeListView() As Boolean
        Get
            Return _bolResizeListView
        End Get
        Set(ByVal value As Boolean)
            _bolResizeListView = value
        End Set
    End Property

    Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer
End Class
