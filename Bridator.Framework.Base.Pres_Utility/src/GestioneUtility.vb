Imports System.IO
Imports System.Threading
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Utility

''' <summary>
''' Gestione varie funzioni.
''' </summary>
Public Class GestioneUtility

    ''' <summary>
    ''' Holds only shared members. The private constructor prevents instances.
    ''' </summary>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' Metodo per capire se la form è sotto Form Designer.
    ''' </summary>
    ''' <returns>boolean</returns>
    Public Shared Function FormDesignMode() As Boolean

        Dim strAppPath As String
        strAppPath = Application.ExecutablePath
        strAppPath = strAppPath.ToLower()

        ' True whenever the host process is devenv.exe, which is the case when the form is
        ' opened in the Visual Studio designer.
        If Application.ExecutablePath.ToLower().IndexOf("devenv.exe") > -1 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Metodo per controllare se il computer ha la giusta risoluzione 800 x 600 minimo.
    ''' </summary>
    ''' <returns>boolean</returns>
    Public Shared Function DesktopSize() As Boolean

        ' Only the primary screen is checked. A screen of 800 by 600 or larger passes.
        If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width < 800 Or _
        System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height < 600 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Metodo per controllare se il computer ha la giusta decina di colori.
    ''' </summary>
    ''' <returns>decimal</returns>
    Public Shared Function DesktopColors() As [Decimal]

        Dim hWndDesktop As IntPtr
        Dim hWndDeviceContext As IntPtr
        Dim nVitColors As [Decimal]

        ' The result is 2 raised to planes times bits per pixel. One plane at 32 bits gives
        ' 4,294,967,296, and at 16 bits gives 65,536.
        hWndDesktop = WinApi.GetDesktopWindow()
        hWndDeviceContext = WinApi.GetWindowDC(hWndDesktop)

        ' GET_INFORMATION_MODE_CONSTANTS = constants of information mode
        ' We have necessary specify :
        ' BITSPIXEL, which returns several bits used for color and PLANES, which returns the number of color planes
        ' Available constants is viewed in file searchable word COLOR_CONSTANT, which you may find in SDK 
        ' LOGPIXELSX and LOGPIXELSY are constants of information mode  with return information about pixels       
        '   
        nVitColors = CDec(Math.Pow(2, WinApi.GetDeviceCaps(hWndDeviceContext, WinApi.PLANES) * WinApi.GetDeviceCaps(hWndDeviceContext, WinApi.BITSPIXEL)))
        ' The device context is released with the window it was taken from, after both reads.
        WinApi.ReleaseDC(hWndDesktop, hWndDeviceContext)

        Return nVitColors

    End Function

    ''' <summary>
    ''' Metodo per controllare se è attiva la cartella "Working mode".
    ''' </summary>
    ''' <returns>boolean</returns>
    Public Shared Function WorkingMode() As Boolean

        ' The check is case-insensitive. A base directory ending in BIN or _ASSEMBLY counts
        ' with or without the trailing backslash.
        If AppDomain.CurrentDomain.BaseDirectory.ToUpper().EndsWith("\BIN") = True OrElse _
           AppDomain.CurrentDomain.BaseDirectory.ToUpper().EndsWith("\BIN\") = True OrElse _
           AppDomain.CurrentDomain.BaseDirectory.ToUpper().EndsWith("\_ASSEMBLY") = True OrElse _
           AppDomain.CurrentDomain.BaseDirectory.ToUpper().EndsWith("\_ASSEMBLY\") = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Metodo per Adeguare la form RegistraMultimediale.
    ''' </summary>
    Public Shared Sub AdeguaFormRegMultimediale(ByVal frmForm As Form)

        ' Height is capped at 662, and the form is centred in a 662-pixel band starting at 65.
        ' Example: height 500 gives Top 65 + 162 \ 2 = 146.
        If frmForm.Height > 662 Then
            frmForm.Top = 65
            frmForm.Height = 662
        Else
            frmForm.Top = 65 + (662 - frmForm.Height) \ 2
        End If

        ' The form is centred in a 1019-pixel band starting at 2. Width 800 gives 2 + 219 \ 2
        ' = 111. Wider forms get a smaller or negative Left.
        frmForm.Left = 2 + (1019 - frmForm.Width) \ 2

    End Sub

    ''' <summary>
    ''' Metodo per richiamare la funzione creata nel WinAPI, per forzare una form sopra tutte le form.
    ''' </summary>
    Public Shared Sub ForceForegroundWindow(ByVal frmForm As Form)

        If frmForm.IsDisposed Then
            Return
        End If

        ' GetWindowThreadProcessId returns the id of the thread that created the window.
        ' Attaching the foreground thread's input to the form's thread lets Activate take
        ' focus from another process.
        Dim idVb6 As Int32 = WinApi.GetWindowThreadProcessId(WinApi.GetForegroundWindow(), 0)
        Dim idNet As Int32 = WinApi.GetWindowThreadProcessId(frmForm.Handle.ToInt32(), 0)

        If idVb6 <> idNet Then
            WinApi.AttachThreadInput(idVb6, idNet, 1)
            frmForm.Activate()
            ' Detaching straight after activation restores separate input queues.
            WinApi.AttachThreadInput(idVb6, idNet, 0)
        Else
            frmForm.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Metodo per richiamare la funzione creata nel WinAPI, per forzare una form sopra tutte le form.
    ''' </summary>
    Public Shared Sub ForceForegroundWindow(ByVal intHvndFormVb6 As Int32, ByVal frmForm As Form)

        If frmForm.IsDisposed Then
            Return
        End If

        Dim idVb6 As Int32 = WinApi.GetWindowThreadProcessId(intHvndFormVb6, 0)
        Dim idNet As Int32 = WinApi.GetWindowThreadProcessId(frmForm.Handle.ToInt32(), 0)

        If idVb6 <> idNet Then
            ' *** Evita un bug nel WINAPI *** 
            WinApi.AttachThreadInput(idVb6, idNet, 0)
            ' Unlike the first overload, the input stays attached after this call returns.
            WinApi.AttachThreadInput(idVb6, idNet, 1)
            frmForm.Activate()
        Else
            frmForm.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Metodo per richiamare la funzione creata nel WinAPI, per forzare una form sopra tutte le form.
    ''' </summary>
    Public Shared Sub ForceForegroundWindow(ByVal intHvndFormVb6 As Int32)

        Dim idVb6 As Int32 = WinApi.GetWindowThreadProcessId(WinApi.GetForegroundWindow(), (0))
        ' This overload only attaches input and activates no window. The queues stay attached.
        Dim idNet As Int32 = WinApi.GetWindowThreadProcessId(intHvndFormVb6, 0)

        If idVb6 <> idNet Then
            ' *** Evita un bug nel WINAPI *** 
            WinApi.AttachThreadInput(idVb6, idNet, 0)
            WinApi.AttachThreadInput(idVb6, idNet, 1)
        End If

    End Sub

    ''' <summary>
    ''' Metodo per forzare in stack topmost la form, mantenendola sempre sopra le altre.
    ''' </summary>
    Public Shared Sub TopMostWindow(ByVal frmForm As Form)

        If frmForm Is Nothing Then
            Return
        End If

        If frmForm.IsDisposed Then
            Return
        End If

        frmForm.TopMost = True

        ' Blocks the calling thread for 100 ms between the two settings. Clearing TopMost
        ' afterwards leaves the form raised without keeping it above other windows.
        Thread.Sleep(100)

        frmForm.TopMost = False

    End Sub

    '''	<summary>
    '''	Metodo per la gestione del worklow della Xprint.
    '''	</summary>
    Public Shared Function IsXPegaso() As Boolean

        Dim bolXPegaso As Boolean = False

        ' A missing value means False. A stored value that is not a Boolean makes DirectCast
        ' throw.
        If AppDomain.CurrentDomain.GetData("XPegaso") IsNot Nothing Then
            bolXPegaso = DirectCast(AppDomain.CurrentDomain.GetData("XPegaso"), Boolean)
        End If

        Return bolXPegaso

    End Function

    ''' <summary>
    ''' Restituisce se deve comparire il pulsante di Assistenza Remota.
    ''' </summary>
    Public Shared Function IsVisibleButtonAssistenzaRemota() As Boolean

        ' This path must match the one launched by EseguiAssistenzaRemota.
        If File.Exists(MainPath.GetPathWithDrive() & "\ComponentiCondivisi\AssistenzaRemota\AssistenzaRemota.exe") = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Esegue Assistenza Remota.
    ''' </summary>
    Public Shared Sub EseguiAssistenzaRemota(ByVal frmForm As Form)

        Dim strAssistenzaRemota As String = MainPath.GetPathWithDrive() & "\ComponentiCondivisi\AssistenzaRemota\AssistenzaRemota.exe"

        If File.Exists(strAssistenzaRemota) = True Then

            ' Eseguendo questa procedura, consente ad avviare il collegamento tra il PC di un nostro operatore e il suo.
            ' La connessione consentirà ad un nostro operatore di vedere ciò che Lei vede sul suo monitor ed eventualmente 
            ' di poter prendere il controllo del mouse e della tastiera in modo da poter interagire in sua vece, pur sempre sotto 
            ' il suo controllo e responsabilità.
            ' In ogni caso la nostra società non si assume alcuna responsabilità sugli effetti diretti o indiretti legati a 
            ' questa attività svolta in remoto.
            If MessageBox.Show("Eseguendo questa procedura, consente ad avviare il collegamento tra il PC di un nostro operatore e il suo." & Chr(13) & Chr(10) & _
                               "La connessione consentirà ad un nostro operatore di vedere ciò che Lei vede sul suo monitor ed eventualmente " & _
                               "di poter prendere il controllo del mouse e della tastiera in modo da poter interagire in sua vece, pur sempre sotto " & _
                               "il suo controllo e responsabilità." & Chr(13) & Chr(10) & _
                               "In ogni caso la nostra società non si assume alcuna responsabilità sugli effetti diretti o indiretti legati a " & _
                               "questa attività svolta in remoto." & Chr(13) & Chr(10) & _
                               "Esegui?", "Assistenza Remota", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Only a Yes answer reaches here. Launching is left to the CreateProcess
                ' constructor, and the instance is not kept.
                Dim objCreateProcess As New CreateProcess(strAssistenzaRemota, frmForm, "", ProcessWindowStyle.Normal, True)
            End If

        Else

            ' Il file <VAR /> non esiste.
            Messaggi.Messaggio(ServMessaggi.FileNotFound, strAssistenzaRemota)

        End If

    End Sub

End Class
