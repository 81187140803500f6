Imports System
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Classe Form di Splash Screen
''' </summary>
''' <remarks>
''' Form IMessageFilter per gestione quit message
''' </remarks>
Public Class SplashScreen
    Inherits Form

#Region " Costruttori "
    ''' <summary>
    ''' The designer's default title and loading message stay as they are.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <param name="strTitolo">testo di intestazione</param>
    Public Sub New(ByVal strTitolo As String)
        InitializeComponent()
        ' The loading message keeps bridator designer default.
        lblTitolo.Text = strTitolo
    End Sub

    ''' <param name="strTitolo">testo di intestazione</param>
    ''' <param name="strMessaggio">messaggio del caricamento componenti</param>
    Public Sub New(ByVal strTitolo As String, ByVal strMessaggio As String)
        InitializeComponent()
        lblTitolo.Text = strTitolo
        lblMessaggio.Text = strMessaggio
    End Sub
#End Region

#Region " Gestori Eventi "

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The close entry is removed from the system menu as soon as the form loads.
        _RemoveCloseButton(Me)
    End Sub

#End Region

#Region " Procedure e Funzioni Private "

    Private Sub _RemoveCloseButton(ByVal frmForm As Form)

        Dim MenuHandle As Integer
        Dim itemCount As Integer
        ' Sotto Mono le API del menu di sistema di user32 mancano; la form senza bordo non ha
        ' comunque il pulsante di chiusura.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Exit Sub

        ' The menu handle is taken while the form has a sizable border, then the border goes back
        ' to None as set in the designer.
        frmForm.FormBorderStyle = FormBorderStyle.Sizable
        MenuHandle = WinApi.GetSystemMenu(frmForm.Handle.ToInt32, 0)
        frmForm.FormBorderStyle = FormBorderStyle.None

        'If the handle is ok
        If (Not MenuHandle.Equals(IntPtr.Zero)) Then

            'Get the item count
            itemCount = WinApi.GetMenuItemCount(MenuHandle)

            'if the item count is okay
            If (itemCount > 0) Then

                'Remove the last two menu items (close and seperator)
                'flag &H1400 = MF_BYPOSITION Or MF_REMOVE
                WinApi.RemoveMenu(MenuHandle, itemCount - 1, &H1400)
                ' The last item is removed first, so position itemCount - 2 still points to the
                ' item just before it.
                WinApi.RemoveMenu(MenuHandle, itemCount - 2, &H1400)

                'Redraw the menu bar
                WinApi.DrawMenuBar(frmForm.Handle.ToInt32)

            End If

        End If

    End Sub
#End Region

End Class
