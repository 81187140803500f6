''' <summary>
''' A TreeView whose node FullPath values are file system paths joined with the platform's directory
''' separator, and which on Windows hides its horizontal scroll bar whenever its non-client area is
''' recalculated.
''' </summary>
Public Class MyDialogTreeView
    Inherits TreeView
    Private Const WM_NCCALCSIZE As Integer = &H83
    ''' <summary>
    ''' SB_HORZ selects the horizontal bar as ShowScrollBar's wBar, and a bShow of 0 hides it.
    ''' </summary>
    Private Const SB_HORZ As Integer = &H0
    Private Const SB_VERT As Integer = &H1
    Private Const SB_CTL As Integer = &H2
    Private Const SB_BOTH As Integer = &H3

    Public Sub New()
        ' FullPath dei nodi come percorso del file system (\ in Windows, / sotto Mono su Linux).
        Me.PathSeparator = IO.Path.DirectorySeparatorChar
    End Sub
    Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, _
                                             ByVal pszSubAppName As String, _
                                             ByVal pszSubIdList As String) As Integer
    Private Declare Ansi Function ShowScrollBar Lib "user32.dll" (ByVal hWnd As IntPtr, _
                                                  ByVal wBar As Integer, _
                                                  ByVal bShow As Integer) As Integer
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            ' WM_NCCALCSIZE arrives each time the frame is recomputed, for example on resize, so
            ' the bar is hidden again every time.
            Case WM_NCCALCSIZE
                ' Sotto Mono ShowScrollBar di user32 manca: la barra orizzontale resta.
                If Environment.OSVersion.Platform <> PlatformID.Unix Then ShowScrollBar(Me.Handle, SB_HORZ, 0)
        End Select
        MyBase.WndProc(m)
    End Sub

End Class
