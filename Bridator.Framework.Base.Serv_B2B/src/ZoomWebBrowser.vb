Imports System.Windows.Forms

''' <summary>
''' Shared helper; the private constructor keeps it from being instantiated.
''' </summary>
Public Class ZoomWebBrowser

#Region "Member Variables"

    ' Cmd enumeration values
    Private Enum Exec As Integer
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum

    ' Param enumeration values
    Private Enum ExecOpt As Integer
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

#End Region

    ' Nascondo il costruttore della classe per evitare che possa essere 
    ' utilizzata in modo errato.
    Private Sub New()

    End Sub

#Region "ApplyZoomFactor"

    ''' <summary>
    ''' The browser's underlying control must already exist, since the call goes through
    ''' ActiveXInstance. The factor is passed through unchanged as the zoom level.
    ''' </summary>
    Public Shared Sub ApplyZoomFactor(ByVal objBrowser As WebBrowser, ByVal intZoomFactor As Integer)

        objBrowser.ActiveXInstance.ExecWB( _
            ZoomWebBrowser.Exec.OLECMDID_OPTICAL_ZOOM, _
            ZoomWebBrowser.ExecOpt.OLECMDEXECOPT_PROMPTUSER, _
            intZoomFactor, _
            System.IntPtr.Zero _
        )

    End Sub

#End Region

End Class
