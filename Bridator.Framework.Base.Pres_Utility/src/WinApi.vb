' Declares Win32 functions from user32, gdi32, kernel32, shell32, winspool, hhctrl and other
' libraries, together with the message, style and flag constants and the structures those calls
' take, so other code can call them directly. The module holds no state. Apart from SetOwner,
' which wraps SetWindowLong, every member is a constant, a structure, a delegate or an external
' function. Window handles appear both as IntPtr and as Integer, so a caller picks the declaration
' whose parameter type matches the handle it holds. Several calls only work in fixed sequences: a
' DC is obtained and then released, and a printer is opened, a document and page are started, data
' is written, and each is ended in reverse order before the printer is closed.
Imports System.Runtime.InteropServices

Public Module WinApi

    ''' <summary>
    ''' Both scroll messages carry one of the SB_ codes below in the low word of wParam.
    ''' </summary>
    Public Const WM_HSCROLL As Short = &H114S
    Public Const WM_VSCROLL As Short = &H115S
    Public Const SB_LINEUP As Short = &H0S
    Public Const SB_LINEDOWN As Short = &H1S
    Public Const SB_PAGEUP As Short = &H2S
    Public Const SB_PAGEDOWN As Short = &H3S
    ''' <summary>
    ''' The horizontal codes reuse the vertical numbers, so SB_LINEUP and SB_LINELEFT are both 0;
    ''' only the message that carries them tells them apart.
    ''' </summary>
    Public Const SB_LINELEFT As Short = &H0S
    Public Const SB_LINERIGHT As Short = &H1S
    Public Const SB_PAGELEFT As Short = &H2S
    Public Const SB_PAGERIGHT As Short = &H3S
    ''' <summary>
    ''' Arrives after a run of scroll codes once the user lets go of the scroll bar, so costly
    ''' redraw work can wait for this code.
    ''' </summary>
    Public Const SB_ENDSCROLL As Short = &H8S
    ''' <summary>
    ''' The line count comes back as the SendMessage return value and only means something for a
    ''' multiline edit. EM_EMPTYUNDOBUFFER clears the undo history, so a later undo cannot bring
    ''' back the earlier text.
    ''' </summary>
    Public Const EM_GETLINECOUNT As Integer = &HBA
    Public Const WM_CLEAR As Integer = &H303
    Public Const EM_EMPTYUNDOBUFFER As Integer = &HCD
    ''' <summary>
    ''' WM_PAINT covers the client area and WM_NCPAINT covers the border and caption, so custom
    ''' border drawing belongs in the WM_NCPAINT handler.
    ''' </summary>
    Public Const WM_PAINT As Integer = &HF
    Public Const WM_NCPAINT As Integer = &H85
    Public Const WM_COMMAND As Integer = &H111
    ''' <summary>
    ''' Message numbers from this value upward are free for a window class's private messages.
    ''' </summary>
    Public Const WM_USER As Integer = &H400
    ''' <summary>
    ''' Reflected messages are offset from WM_USER, so &amp;H400 + &amp;H1C00 gives &amp;H2000. A
    ''' notification message number plus this offset gives bridator reflected number.
    ''' </summary>
    Public Const WM_REFLECT As Integer = WM_USER + &H1C00
    ''' <summary>
    ''' The literal &amp;HFFFFFFFF typed as Integer wraps to -1. SetBkColor and SetTextColor return
    ''' this value on failure, so their results are compared with -1.
    ''' </summary>
    Public Const CLR_INVALID As Integer = &HFFFFFFFF

    ''' <summary>
    ''' The fields hold edges, not a size, and must stay in this order because the structure is
    ''' marshaled field by field. A 100 by 20 area at the origin is Left 0, Top 0, Right 100, Bottom
    ''' 20.
    ''' </summary>
    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    'Draw text
    Public Const DT_LEFT As Short = &H0S
    ''' <summary>
    ''' Format bits are combined with Or. DT_LEFT is 0, so left alignment applies whenever neither
    ''' DT_CENTER nor DT_RIGHT is set, and DT_CENTER Or DT_WORDBREAK gives &amp;H11.
    ''' </summary>
    Public Const DT_CENTER As Short = &H1S
    Public Const DT_RIGHT As Short = &H2S
    Public Const DT_WORDBREAK As Short = &H10S
    Public Const DT_EDITCONTROL As Short = &H2000S
    ''' <summary>
    ''' Turns off the ampersand mnemonic, so "A&amp;B" is drawn with the ampersand instead of
    ''' underlining B.
    ''' </summary>
    Public Const DT_NOPREFIX As Short = &H800S
    ''' <summary>
    ''' With DT_WORDBREAK, a first call with this bit measures wrapped text for the given width by
    ''' moving Bottom. A second call without the bit then draws into the measured rectangle.
    ''' </summary>
    Public Const DT_CALCRECT As Short = &H400S

    ''' <summary>
    ''' The "A" alias marshals the string as ANSI. An nCount of -1 means the string is measured up
    ''' to bridator terminator. With DT_CALCRECT, nothing is drawn and lpRect is adjusted and returned
    ''' ByRef.
    ''' </summary>
    Public Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As IntPtr, ByVal lpStr As String, ByVal nCount As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef lpRect As RECT, ByVal wFormat As Integer) As Integer
     
    'Font
    Public Declare Function SelectObject Lib "gdi32" (ByVal hdc As IntPtr, ByVal hObject As IntPtr) As IntPtr
    ''' <summary>
    ''' SelectObject returns the object it replaced, which is selected back before a created font or
    ''' brush goes to DeleteObject, because an object still selected into a DC is not freed.
    ''' </summary>
    Public Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Integer

    'Colors
    Public Declare Function SetBkColor Lib "gdi32" (ByVal hdc As IntPtr, ByVal crColor As Integer) As Integer
    ''' <summary>
    ''' Colours are COLORREF values laid out as &amp;H00BBGGRR, so pure red is &amp;HFF and pure
    ''' blue is &amp;HFF0000. Both setters return the previous colour, which can be passed back to
    ''' restore the DC.
    ''' </summary>
    Public Declare Function SetTextColor Lib "gdi32" (ByVal hdc As IntPtr, ByVal crColor As Integer) As Integer

    ''' <summary>
    ''' The brush is a GDI handle owned by the caller and is freed with DeleteObject once FillRect
    ''' or FrameRect no longer need it.
    ''' </summary>
    Public Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As IntPtr
    Public Declare Function FillRect Lib "user32" (ByVal hdc As IntPtr, <MarshalAs(UnmanagedType.Struct)> ByRef lpRect As RECT, ByVal hBrush As IntPtr) As Integer
    ''' <summary>
    ''' FrameRect draws a one-unit border with the brush, while FillRect paints the interior.
    ''' FillRect excludes the right and bottom edges, so Right 100 fills columns 0 to 99.
    ''' </summary>
    Public Declare Function FrameRect Lib "user32" (ByVal hdc As IntPtr, <MarshalAs(UnmanagedType.Struct)> ByRef lpRect As RECT, ByVal hBrush As IntPtr) As Integer
    ' Scroll Button appearance
    Public Const DFC_SCROLL As Short = &H3S
    ''' <summary>
    ''' DrawFrameControl takes DFC_SCROLL as un1 and an Or of these state bits as un2. DFCS_SCROLLUP
    ''' is 0, so an up arrow is drawn when no direction bit is set, and DFCS_SCROLLDOWN Or
    ''' DFCS_PUSHED gives &amp;H201 for a pressed down arrow.
    ''' </summary>
    Public Const DFCS_FLAT As Short = &H4000S
    Public Const DFCS_INACTIVE As Short = &H100S
    Public Const DFCS_PUSHED As Short = &H200S
    Public Const DFCS_SCROLLDOWN As Short = &H1S
    Public Const DFCS_SCROLLUP As Short = &H0

    Declare Function DrawFrameControl Lib "user32" (ByVal hDC As IntPtr, <MarshalAs(UnmanagedType.Struct)> ByRef lpRect As RECT, ByVal un1 As Integer, ByVal un2 As Integer) As Integer
    Declare Function DestroyIcon Lib "user32" (ByVal hIcon As Integer) As Integer

    ''' <summary>
    ''' Style bits are combined with Or. For example, WS_CHILD Or WS_VISIBLE Or ES_MULTILINE Or
    ''' ES_READONLY gives &amp;H50000804 for a visible, read-only, multiline child edit.
    ''' </summary>
    Public Const ES_READONLY As Integer = &H800
    Public Const ES_MULTILINE As Integer = &H4
    Public Const WS_VISIBLE As Integer = &H10000000
    Public Const WS_CHILD As Integer = &H40000000
    ''' <summary>
    ''' WM_SETFONT takes the font handle in wParam and a nonzero lParam to redraw at once.
    ''' WM_GETFONT returns 0 while the system font is in use. The control does not own the font, so
    ''' the font must outlive the control and be deleted by whoever created it.
    ''' </summary>
    Public Const WM_SETFONT As Integer = &H30
    Public Const WM_GETFONT As Integer = &H31
    ''' <summary>
    ''' The icon handle goes in wParam, and the icon that was shown before is returned.
    ''' </summary>
    Public Const STM_SETICON As Integer = &H170
    ''' <summary>
    ''' Negative indexes select fields of the window record for GetWindowLong and SetWindowLong; -12
    ''' reads a child window's control identifier.
    ''' </summary>
    Public Const GWL_ID As Integer = (-12)

    ''' <summary>
    ''' Passing 0 releases the lock. Only one window can be locked at a time, so each lock needs a
    ''' matching unlock.
    ''' </summary>
    Declare Function LockWindowUpdate Lib "USER32" (ByVal hwndLock As Integer) As Integer
    ''' <summary>
    ''' Copies an nWidth by nHeight block from the source DC at (xSrc, ySrc) to the destination at
    ''' (x, y). With SRCCOPY as dwRop, the source pixels replace the destination pixels.
    ''' </summary>
    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Long
    ''' <summary>
    ''' The DC covers the whole window, including its non-client area, and each one is handed back
    ''' through ReleaseDC with the same window handle. GetDesktopWindow's handle gives a DC for the
    ''' whole screen.
    ''' </summary>
    Public Declare Function GetWindowDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    Public Declare Function ReleaseDC Lib "user32" (ByVal hWnd As IntPtr, ByVal hDc As IntPtr) As IntPtr
    Public Const SRCCOPY As Integer = &HCC0020
    Public Declare Function GetDesktopWindow Lib "user32" () As IntPtr
    ''' <summary>
    ''' With PLANES and BITSPIXEL as nIndex, colour depth is the product of the two results; for
    ''' example, 1 plane times 32 bits gives 32-bit colour.
    ''' </summary>
    Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' Under MM_TEXT, one logical unit is one device pixel and y grows downward.
    ''' </summary>
    Public Declare Function SetMapMode Lib "gdi32" (ByVal hdc As IntPtr, ByVal nMapMode As Integer) As Integer

    Public Const PLANES As Integer = 14
    Public Const BITSPIXEL As Integer = 12

    ''' <summary>
    ''' The field order follows the native text-metrics record and must not change, since the
    ''' structure is marshaled sequentially. tmHeight equals tmAscent plus tmDescent, and adding
    ''' tmExternalLeading gives the usual line spacing.
    ''' </summary>
    Public Structure TEXTMETRIC            ' tm
        Dim tmHeight As Integer ' tm.tmHeight
        Dim tmAscent As Integer ' tm.tmAscent
        Dim tmDescent As Integer
        Dim tmInternalLeading As Integer
        Dim tmExternalLeading As Integer
        Dim tmAveCharWidth As Integer
        Dim tmMaxCharWidth As Integer
        Dim tmWeight As Integer
        Dim tmOverhang As Integer
        Dim tmDigitizedAspectX As Integer
        Dim tmDigitizedAspectY As Integer
        Dim tmFirstChar As Char
        Dim tmLastChar As Char
        Dim tmDefaultChar As Char
        Dim tmBreakChar As Char
        Dim tmItalic As Byte
        Dim tmUnderlined As Byte
        Dim tmStruckOut As Byte
        Dim tmPitchAndFamily As Byte
        Dim tmCharSet As Byte
    End Structure

    ''' <summary>
    ''' Reports on the font currently selected into hdc, so the wanted font is selected with
    ''' SelectObject first. The result is False on failure.
    ''' </summary>
    Public Declare Function GetTextMetrics Lib "gdi32" Alias "GetTextMetricsA" (ByVal hdc As IntPtr, ByRef lpMetrics As TEXTMETRIC) As Boolean

    ' ------------------------------------
    ' Temporary
    ' ------------------------------------

    ' API declarations
    Public Declare Function GetDiskFreeSpace Lib "kernel32" Alias "GetDiskFreeSpaceA" (ByVal lpRootPathName As String, ByRef lpSectorsPerCluster As Integer, ByRef lpBytesPerSector As Integer, ByRef lpNumberOfFreeClusters As Integer, ByRef lpTotalNumberOfClusters As Integer) As Integer
    ''' <summary>
    ''' The volume is named by its root, such as "C:\"; passing Nothing as the label removes the
    ''' label.
    ''' </summary>
    Public Declare Function SetVolumeLabel Lib "kernel32" Alias "SetVolumeLabelA" (ByVal lpRootPathName As String, ByVal lpVolumeName As String) As Integer
    ''' <summary>
    ''' With 0 this returns the topmost top-level window. GetNextWindow with GW_HWNDNEXT then walks
    ''' down the z-order until it returns 0.
    ''' </summary>
    Public Declare Function GetTopWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Declare Function IsWindowVisible Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Declare Function GetNextWindow Lib "user32" Alias "GetWindow" (ByVal hwnd As Integer, ByVal wFlag As Integer) As Integer
    Public Declare Function ShowWindowAsync Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' The caller passes a pre-sized string, for example Space(256) with cch 256. The result is the
    ''' number of characters copied, so only that many leading characters are valid.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    ''' <summary>
    ''' Uses the same buffer pattern as GetWindowText: nMaxCount is the buffer length, and the
    ''' return value is the number of characters written.
    ''' </summary>
    Public Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    ''' <summary>
    ''' The returned count includes the terminating null, so a one-character separator such as a
    ''' comma returns 2, and only the first count minus one characters are kept.
    ''' </summary>
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Public Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    ''' <summary>
    ''' SendMessage waits until the target window has handled the message and returns its result,
    ''' whereas PostMessage queues the message and returns at once.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function SendMessageCallback Lib "user32" Alias "SendMessageCallbackA" (ByVal hwnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer, ByVal lpResultCallBack As Integer, ByVal dwData As Integer) As Integer
    Public Declare Function GetParent Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Declare Function FindExecutable Lib "shell32" Alias "FindExecutableA" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal sResult As String) As Integer

    ''' <summary>
    ''' Sending WM_SYSCOMMAND with SC_CLOSE in wParam closes a window the same way as the Close item
    ''' on its system menu.
    ''' </summary>
    Public Const WM_SYSCOMMAND = &H112
    Public Const SC_CLOSE = &HF060

    ' Constants for FindExecutable
    Public Const MAX_PATH As Integer = 260
    ''' <summary>
    ''' ShowWindowAsync with SW_RESTORE returns a minimized or maximized window to normal. Being
    ''' asynchronous, it does not wait for a window on another thread to respond.
    ''' </summary>
    Public Const SW_RESTORE As Short = 9S
    Public Const ERROR_FILE_NO_ASSOCIATION = 31
    Public Const ERROR_FILE_NOT_FOUND = 2
    Public Const ERROR_PATH_NOT_FOUND = 3
    ''' <summary>
    ''' FindExecutable returns a value above 32 on success, so 32 is the threshold rather than a
    ''' result; a return of 31 means no program is associated with the file.
    ''' </summary>
    Public Const ERROR_FILE_SUCCESS = 32
    Public Const ERROR_BAD_FORMAT = 11

    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' The callback returns True to continue and False to stop, and the lParam given to EnumWindows
    ''' or EnumChildWindows reaches each call unchanged.
    ''' </summary>
    Public Delegate Function EnumWindowsProc(ByVal childHandle As IntPtr, ByVal lParam As Integer) As Boolean
    Public Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As Integer) As Integer
    Public Declare Function EnumChildWindows Lib "user32" (ByVal hWndParent As Integer, ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' (GetWindowLong(h, GWL_STYLE) And WS_DISABLED) &lt;&gt; 0 tests whether a window is disabled,
    ''' while GWL_EXSTYLE reads extended bits such as WS_EX_APPWINDOW.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "User32" Alias "GetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    Public Const GWL_STYLE As Integer = (-16)
    Public Const WS_DISABLED As Integer = &H8000000
    Public Const GWL_EXSTYLE As Integer = (-20)
    ''' <summary>
    ''' This shares bridator value with WS_THICKFRAME, but it is read from GWL_EXSTYLE while
    ''' WS_THICKFRAME is read from GWL_STYLE.
    ''' </summary>
    Public Const WS_EX_APPWINDOW As Integer = &H40000
    Public Const WS_THICKFRAME As Integer = &H40000

    Public Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByVal lpdwProcessId As Integer) As Integer
    ''' <summary>
    ''' A nonzero fAttach joins the input state of the two threads, and 0 detaches them, so each
    ''' attach is undone by a second call.
    ''' </summary>
    Public Declare Function AttachThreadInput Lib "user32" (ByVal idAttach As Integer, ByVal idAttachTo As Integer, ByVal fAttach As Integer) As Integer
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    Public Declare Function MessageBoxApi Lib "user32" Alias "MessageBoxA" (ByVal hwnd As Integer, ByVal lpText As String, ByVal lpCaption As String, ByVal wType As Integer) As Integer

    ''' <summary>
    ''' Uses the same entry point as GetNextWindow. GW_OWNER as wCmd returns the owner window, and
    ''' GW_HWNDNEXT returns the next window down the z-order.
    ''' </summary>
    Public Declare Function GetWindow Lib "user32" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    Public Declare Function BTRCALL Lib "WBTRV32.DLL" (ByVal shrOperation As Short, ByVal strPosBlk As String, ByVal strDatabuf As String, ByRef intDataLen As Integer, ByVal strKeyP As String, ByVal shrKeyLen As Short, ByVal shrCkeynum As Short) As Short
    Public Const GW_OWNER As Integer = 4
    Public Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' A window that answers 0 asks the system not to end the session yet; a nonzero answer allows
    ''' it.
    ''' </summary>
    Public Const WM_QUERYENDSESSION As Integer = &H11
    ''' <summary>
    ''' With MF_BYPOSITION, RemoveMenu reads intPosition as a zero-based index, so the last item of
    ''' a seven-item menu is position 6.
    ''' </summary>
    Public Const MF_BYPOSITION As Integer = &H400
    Public Const MF_REMOVE As Integer = &H1000
    Public Const WM_KEYDOWN As Integer = &H100
    Public Const WINDOWSFORM_CLASSNAME As String = "ThunderRT6"

    ''' <summary>
    ''' uiFlags 0 counts GDI objects and 1 counts USER objects for the given process handle.
    ''' </summary>
    Public Declare Function GetGuiResources Lib "user32" (ByVal hProcess As IntPtr, ByVal uiFlags As Integer) As Integer
    ''' <summary>
    ''' A nonzero result means success, after which showCmd holds the window state, for example
    ''' SW_SHOWMINIMIZED (2) for a minimized window.
    ''' </summary>
    Public Declare Function GetWindowPlacement Lib "user32" (ByVal hwnd As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef lpwndpl As WINDOWPLACEMENT) As Integer

    Public Structure APIPOINT
        Dim x As Integer
        Dim y As Integer
    End Structure
    ''' <summary>
    ''' Length must hold the structure's size in bytes, taken from Marshal.SizeOf, before
    ''' GetWindowPlacement is called.
    ''' </summary>
    Public Structure WINDOWPLACEMENT
        Dim Length As Integer
        Dim flags As Integer
        Dim showCmd As Integer
        Dim ptMinPosition As Point
        Dim ptMaxPosition As Point
        Dim rcNormalPosition As Rectangle
    End Structure
    Public Const GW_HWNDNEXT As Short = 2S
    Public Const SW_NORMAL As Short = 1S
    Public Const MM_TEXT As Integer = 1
    Public Const SW_SHOWMINIMIZED As Integer = 2

    'Html Help
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)> _
    Public Function HtmlHelp(ByVal hwndCaller As HandleRef, <MarshalAs(UnmanagedType.LPTStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As String) As Integer
    End Function
    ''' <summary>
    ''' Every HtmlHelp declaration binds to the same entry point. The compiler chooses among them by
    ''' the type of dwData (String, ByRef HH_FTS_QUERY or Integer) and by whether the handle is a
    ''' HandleRef or an Integer, and the empty bodies are replaced by the native call.
    ''' </summary>
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)> _
    Public Function HtmlHelp(ByVal hwndCaller As HandleRef, <MarshalAs(UnmanagedType.LPTStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As HH_FTS_QUERY) As Integer
    End Function
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)> _
    Public Function HtmlHelp(ByVal hwndCaller As HandleRef, <MarshalAs(UnmanagedType.LPTStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    End Function

    ''' <summary>
    ''' cbStruct holds the structure's size from Marshal.SizeOf. The strings here are marshaled as
    ''' ANSI pointers, unlike those in HH_FTS_QUERY.
    ''' </summary>
    Public Structure HH_AKLINK
        Public cbStruct As Integer
        <MarshalAs(UnmanagedType.Bool)> Public fReserved As Boolean
        <MarshalAs(UnmanagedType.LPStr)> Public pszKeywords As String
        <MarshalAs(UnmanagedType.LPStr)> Public pszUrl As String
        <MarshalAs(UnmanagedType.LPStr)> Public pszMsgText As String
        <MarshalAs(UnmanagedType.LPStr)> Public pszMsgTitle As String
        <MarshalAs(UnmanagedType.LPStr)> Public pszWindow As String
        <MarshalAs(UnmanagedType.Bool)> Public fIndexOnFail As Boolean
    End Structure

    ''' <summary>
    ''' fUniCodeStrings tells the help control which string form it receives; both strings here are
    ''' marshaled as wide strings, matching a True setting.
    ''' </summary>
    Public Structure HH_FTS_QUERY
        Public cbStruct As Integer
        <MarshalAs(UnmanagedType.Bool)> Public fUniCodeStrings As Boolean
        <MarshalAs(UnmanagedType.LPWStr)> Public pszSearchQuery As String
        Public iProximity As Integer
        <MarshalAs(UnmanagedType.Bool)> Public fStemmedSearch As Boolean
        <MarshalAs(UnmanagedType.Bool)> Public fTitleOnly As Boolean
        <MarshalAs(UnmanagedType.Bool)> Public fExecute As Boolean
        <MarshalAs(UnmanagedType.LPWStr)> Public pszWindow As String
    End Structure

    ''' <summary>
    ''' idString is UInteger, which is outside the Common Language Specification, so the field is
    ''' marked CLSCompliant(False). The two colour fields are COLORREF values.
    ''' </summary>
    Public Structure HH_POPUP
        Public cbStruct As Integer
        Public hinst As Integer
        <CLSCompliant(False)> Public idString As UInteger
        <MarshalAs(UnmanagedType.LPWStr)> Public pszText As String
        Public pt As Point
        Public clrForeground As Integer
        Public clrBackground As Integer
        Public rcMargins As RECT
        <MarshalAs(UnmanagedType.LPWStr)> Public pszFont As String
    End Structure

    Public Const MAX_LINKID_TEXT As Integer = 48
    Public Const MAX_LINK_TEXT As Integer = 512

    ''' <summary>
    ''' Used as level 1 document information for StartDocPrinter. A pDataType of "RAW" passes bytes
    ''' to the printer unchanged, and a pOutputFile of Nothing sends output to the printer instead
    ''' of a file.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure DOCINFOW
        <MarshalAs(UnmanagedType.LPWStr)> _
      Public pDocName As String
        <MarshalAs(UnmanagedType.LPWStr)> _
      Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPWStr)> _
      Public pDataType As String
    End Structure
    ''' <summary>
    ''' dwOSVersionInfoSize is set to Marshal.SizeOf of this structure before GetVersionEx is
    ''' called. szCSDVersion is stored inline as 128 characters, and VBFixedString affects only VB
    ''' file input and output.
    ''' </summary>
    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        <VBFixedString(128)> <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Public szCSDVersion As String
    End Structure
    ''' <summary>
    ''' A nonzero result means the handle currently names a window; a handle can be reused after its
    ''' window is destroyed.
    ''' </summary>
    Public Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Const GWL_HWNDPARENT As Integer = (-8)   '  The owner a window
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    ''' <summary>
    ''' Changes the owner of HwndtoUse and returns what SetWindowLong returns, the previous value of
    ''' the field, so 0 can mean either no earlier owner or failure.
    ''' </summary>
    Public Function SetOwner(ByVal HwndtoUse As Integer, ByVal HwndofOwner As Integer) As Integer
        SetOwner = SetWindowLong(HwndtoUse, GWL_HWNDPARENT, HwndofOwner)
    End Function
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)> _
    Public Function HtmlHelp(ByVal intHwnd As Integer, <MarshalAs(UnmanagedType.LPTStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As String) As Integer
    End Function
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)> _
    Public Function HtmlHelp(ByVal intHwnd As Integer, <MarshalAs(UnmanagedType.LPTStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByRef dwData As HH_FTS_QUERY) As Integer
    End Function
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)> _
    Public Function HtmlHelp(ByVal intHwnd As Integer, <MarshalAs(UnmanagedType.LPTStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    End Function
    ''' <summary>
    ''' The high-order bit is the sign bit of the Short, so a negative result means the key is down,
    ''' and the low bit reports the toggle state of keys such as Caps Lock.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal vIRTkEY As Keys) As Short
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Long, ByVal LCType As Long, ByVal lpLCData As String, ByVal cchData As Long) As Long
    Public Const LOCALE_SMONDECIMALSEP As Short = &H16S   '  Monetary decimal separator
    Public Const LOCALE_SMONTHOUSANDSEP As Short = &H17S  '  Monetary thousand separator
    Public Const LOCALE_SDATE As Short = &H1DS    '  Date separator (may be multibyte)
    Public Const LOCALE_SSHORTDATE As Short = &H1FS   '  Short date format
    Public Const LOCALE_SDECIMAL As Short = &HES  '  Decimal separator
    Public Const LOCALE_STHOUSAND As Short = &HFS '  Thousands separator
    Public Const LOCALE_STIME As Short = &H1ES    '  Time separator (may be multibyte)

    ''' <summary>
    ''' The default ANSI charset resolves the entry point to GetDriveTypeA. The pointer must
    ''' therefore reference an ANSI root path such as "C:\" with bridator trailing backslash, e.g. from
    ''' Marshal.StringToHGlobalAnsi, and be freed after the call. The result is one of the DRIVE_
    ''' values below.
    ''' </summary>
    <DllImport("KERNEL32.DLL", EntryPoint:="GetDriveType")> _
    Public Function GetDriveType(ByVal lpString As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' A result of 1 means the path is not a valid root, which separates a bad argument from a
    ''' drive type that cannot be determined (0).
    ''' </summary>
    Public Const DRIVE_UNKNOWN As Integer = 0
    Public Const DRIVE_NO_ROOT_DIR As Integer = 1
    Public Const DRIVE_REMOVABLE As Integer = 2
    Public Const DRIVE_FIXED As Integer = 3
    Public Const DRIVE_REMOTE As Integer = 4
    Public Const DRIVE_CDROM As Integer = 5
    Public Const DRIVE_RAMDISK As Integer = 6

    ''' <summary>
    ''' An intRevert of 0 returns a copy of the system menu that can be changed. After RemoveMenu,
    ''' DrawMenuBar is needed for the change to appear.
    ''' </summary>
    Public Declare Function GetSystemMenu Lib "user32" (ByVal intHwnd As Integer, ByVal intRevert As Integer) As Integer
    Public Declare Function GetMenuItemCount Lib "user32" (ByVal intMenu As Integer) As Integer
    Public Declare Function DrawMenuBar Lib "user32" (ByVal intHwnd As Integer) As Integer
    Public Declare Function RemoveMenu Lib "user32" (ByVal intMenu As Integer, ByVal intPosition As Integer, ByVal intFlags As Integer) As Integer

    Public Const WM_CLOSE = &H10
    ''' <summary>
    ''' pd is normally IntPtr.Zero for default settings, and the handle returned in hPrinter must
    ''' reach ClosePrinter. Because SetLastError is set, Marshal.GetLastWin32Error gives the cause
    ''' after any of these calls returns False.
    ''' </summary>
    <DllImport("winspool.Drv", EntryPoint:="OpenPrinterW", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function OpenPrinter(ByVal src As String, ByRef hPrinter As IntPtr, ByVal pd As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="ClosePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' The calls run in this order: StartDocPrinter (level 1 with DOCINFOW), StartPagePrinter, one
    ''' or more WritePrinter calls, EndPagePrinter, and EndDocPrinter, all before ClosePrinter.
    ''' </summary>
    <DllImport("winspool.Drv", EntryPoint:="StartDocPrinterW", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Integer, ByRef pDI As DOCINFOW) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="EndDocPrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="StartPagePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="EndPagePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' pBytes points to unmanaged memory, for example from Marshal.AllocCoTaskMem filled with
    ''' Marshal.Copy and freed afterwards. dwWritten receives the number of bytes taken, which may
    ''' be less than dwCount.
    ''' </summary>
    <DllImport("winspool.Drv", EntryPoint:="WritePrinter", SetLastError:=True, CharSet:=CharSet.Unicode, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Function WritePrinter(ByVal hPrinter As IntPtr, ByVal pBytes As IntPtr, ByVal dwCount As Integer, ByRef dwWritten As Integer) As Boolean
    End Function
    ''' <summary>
    ''' The ANSI form fills the structure passed ByRef, so its size field must already be set when
    ''' the call is made.
    ''' </summary>
    Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer

End Module
