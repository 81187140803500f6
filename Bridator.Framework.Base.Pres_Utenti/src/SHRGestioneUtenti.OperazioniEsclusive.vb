' Takes and releases exclusive locks through .lck files named from a program key or a file name,
' ends a program for a user, and queries or sets up studio information, all through the shared
' _objInterface object. Each public overload passes its arguments to one private routine, which
' calls the interface and reads its LastError when the call reports failure. Failures go through
' _GestLastError or _GestException, which choose a RisOperazione severity. Unless display is off,
' they also build a text from DbConfig message resources and show it through _GestMessageBox.
' RunOperazioneEsclusiva only checks for an existing .lck file, while StartOperazioneEsclusiva and
' EndOperazioneEsclusiva take and release the lock, so checking and locking are separate calls.
Imports Bridator.Framework.Base.Serv_VBAInterop
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_Messaggi


Partial Public Class SHRGestioneUtenti

    ''' <summary>
    ''' Returns error text: a fixed resource message naming GestioneUtenti.StartProgram when
    ''' bolVbError is True, otherwise the interface's LastError. If reading either one throws, the
    ''' exception message is returned instead, so the caller always gets a string.
    ''' </summary>
    Public Shared Function GetError(ByVal bolVbError As Boolean) As String

        Dim strErrore As String = ""

        Try

            If bolVbError Then
                strErrore = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.StartProgram")
            Else
                strErrore = _objInterface.LastError

            End If

        Catch ex As Exception
            strErrore = ex.Message
        End Try

        Return strErrore

    End Function

    ''' <summary>
    ''' Both EndProgram overloads always show messages on failure, because neither passes
    ''' bolDisplayMsg. The form overload only adds an owner window for the exception path.
    ''' </summary>
    Public Shared Function EndProgram(ByVal strKeyProgram As String, Optional ByVal objUtente As Object = Nothing) As Integer
        Return _EndProgram(strKeyProgram, objUtente)
    End Function

    Public Shared Function EndProgram(ByVal strKeyProgram As String, ByVal frmForm As Form, Optional ByVal objUtente As Object = Nothing) As Integer
        Return _EndProgram(strKeyProgram, objUtente, frmForm)
    End Function

    ''' <summary>
    ''' Returns 1 on success. On failure it returns a RisOperazione value converted to Integer:
    ''' Errore for an ordinary LastError, or ErroreGrave for a COM exception or a disk or network
    ''' error text. Callers must therefore test for 1 rather than for nonzero.
    ''' </summary>
    Private Shared Function _EndProgram(ByVal strKeyProgram As String, Optional ByVal objUtente As Object = Nothing, Optional ByVal frmForm As Form = Nothing, Optional ByVal bolDisplayMsg As Boolean = True) As Integer
        Dim strFunctionName As String = "GestioneUtenti.EndProgram"
        Dim bolFlag As Boolean

        Try

            ' When no user is passed, the shared objUser stands in, so the one-argument overload
            ' ends the program for that user.
            If objUtente Is Nothing Then objUtente = objUser

            bolFlag = _objInterface.EndProgram(objUtente, strKeyProgram)
            If bolFlag = False Then
                ' The LastError is passed without a form, so a message from this path has no owner
                ' window even when frmForm was given.
                Return _GestLastError(_objInterface.LastError, bolDisplayMsg, strFunctionName)
            End If

            Return 1

        Catch ex As Exception
            Return _GestException(ex, frmForm, bolDisplayMsg, strFunctionName)
        End Try
    End Function

    ''' <summary>
    ''' aParam(0) must hold the calling function's name. The COM path passes only that element,
    ''' while the other path passes every element as message parameters.
    ''' </summary>
    Private Shared Function _GestException(ByVal ex As Exception, ByVal frmForm As Form, ByVal bolDisplayMsg As Boolean, ByVal ParamArray aParam() As String) As RisOperazione
        Dim risRet As RisOperazione

        ' A COM exception is reported as ErroreGrave with the resource message ChiudMnuPri; the
        ' original exception text is not shown in that box.
        If TypeOf ex Is System.Runtime.InteropServices.COMException Then
            risRet = _GestCOMException(bolDisplayMsg, aParam(0))
        Else
            _GestMessageBox(frmForm, ex.Message, ServMessaggi.ErrChiamata, bolDisplayMsg, aParam)
            risRet = RisOperazione.Errore
        End If

        ' This runs for every exception, whatever its type and even when bolDisplayMsg is False.
        Dim objGestErr As New GestoreEccezioni()
        objGestErr.VisualizzaEccezione(ex, False)

        Return risRet
    End Function

    ''' <summary>
    ''' Returns ErroreGrave even when no message is shown. The text joins the ErrChiamata message,
    ''' filled with aParam, and the ChiudMnuPri message, filled with ProcedureNET.NameItalmenu,
    ''' separated by a newline.
    ''' </summary>
    Private Shared Function _GestCOMException(ByVal bolDisplayMsg As Boolean, ByVal ParamArray aParam() As String) As RisOperazione

        If bolDisplayMsg Then
            Dim strMess As String = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.ErrChiamata, aParam) & ControlChars.NewLine
            strMess = strMess & DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.ChiudMnuPri, ProcedureNET.NameItalmenu)

            _GestMessageBox(Nothing, strMess, bolDisplayMsg)
        End If

        Return RisOperazione.ErroreGrave

    End Function

    ''' <summary>
    ''' The upper-cased text is compared with the upper-cased literal, so "Errore di disco o rete"
    ''' in any casing takes the same ErroreGrave route as a COM exception. Any other text yields
    ''' Errore.
    ''' </summary>
    Private Shared Function _GestLastError(ByVal strLastError As String, ByVal bolDisplayMsg As Boolean, ByVal ParamArray aParam() As String) As RisOperazione

        If strLastError.ToUpper = "ERRORE DI DISCO O RETE" Then
            Return _GestCOMException(bolDisplayMsg, aParam)
        End If

        _GestMessageBox(Nothing, strLastError, ServMessaggi.ErrChiamata, bolDisplayMsg, aParam)

        Return RisOperazione.Errore

    End Function

    ''' <summary>
    ''' Exits before any message lookup when display is off, so DbConfig is not read at all. The box
    ''' shows the resource text filled with aParam, then a newline, then strMessaggio.
    ''' </summary>
    Private Shared Sub _GestMessageBox(ByVal frmForm As Form, ByVal strMessaggio As String, ByVal strCodiceRisorsa As String, ByVal bolDisplayMsg As Boolean, ByVal ParamArray aParam() As String)

        If bolDisplayMsg = False Then Exit Sub

        Dim strMess As String = DbConfig.ReadDbSetting().TextMessaggioById(strCodiceRisorsa, aParam)
        strMess = strMess & System.Environment.NewLine & strMessaggio

        _GestMessageBox(frmForm, strMess, bolDisplayMsg)

    End Sub

    ''' <summary>
    ''' Uses frmForm as the owner window when it is set. The caption is always the shared
    ''' _strDescrApp.
    ''' </summary>
    Private Shared Sub _GestMessageBox(ByVal frmForm As Form, ByVal strMessaggio As String, Optional ByVal bolDisplayMsg As Boolean = True)
        If bolDisplayMsg Then
            If frmForm IsNot Nothing Then
                MessageBox.Show(frmForm, strMessaggio, _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show(strMessaggio, _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Public Shared Function StartOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal intProgramId As Integer, ByVal strDescrApp As String) As Boolean
        Return _StartOperazioneEsclusiva(strKeyProgram, intProgramId, strDescrApp)
    End Function

    Public Shared Function StartOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal intProgramId As Integer, ByVal strDescrApp As String, ByVal frmForm As Form) As Boolean
        Return _StartOperazioneEsclusiva(strKeyProgram, intProgramId, strDescrApp, frmForm)
    End Function

    Public Shared Function StartOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal intProgramId As Integer, ByVal strDescrApp As String, ByVal frmForm As Form, ByVal bolDisplayMsg As Boolean) As Boolean
        Return _StartOperazioneEsclusiva(strKeyProgram, intProgramId, strDescrApp, frmForm, bolDisplayMsg)
    End Function

    ''' <summary>
    ''' The lock file name is the key plus ".lck". For example, key "CONT" locks "CONT.lck" with
    ''' intProgramId.
    ''' </summary>
    Private Shared Function _StartOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal intProgramId As Integer, ByVal strDescrApp As String, Optional ByVal frmForm As Form = Nothing, Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        'Carico il programma corrente 
        If Not _objInterface.LockProgram(strKeyProgram, intProgramId, (strKeyProgram & ".lck")) Then
            ' A failed lock with a non-empty LastError counts as a call error. A failed lock with
            ' an empty LastError means the lock is already held, which gets the UtentiAttPrg
            ' message filled with strDescrApp. Both cases return False.
            If _objInterface.LastError <> String.Empty Then
                If bolDisplayMsg Then
                    Dim strMess As String = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.LockProgram")
                    If frmForm IsNot Nothing Then
                        MessageBox.Show(frmForm, strMess & System.Environment.NewLine & _objInterface.LastError, _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show(strMess & System.Environment.NewLine & _objInterface.LastError, _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                Return False
            Else
                If bolDisplayMsg Then
                    If frmForm IsNot Nothing Then
                        MessageBox.Show(frmForm, DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.UtentiAttPrg, strDescrApp), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show(DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.UtentiAttPrg, strDescrApp), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Works like _StartOperazioneEsclusiva, but locks strFileName plus ".lck" through
    ''' LockOpExclusive, with no key or program id. It also has no overloads, because its optional
    ''' parameters cover the same cases.
    ''' </summary>
    Public Shared Function StartOperazioneEsclusivaJaltevia(ByVal strFileName As String, ByVal strDescrApp As String, Optional ByVal frmForm As Form = Nothing, Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        'Carico il programma corrente per jaltevia
        If Not _objInterface.LockOpExclusive(strFileName & ".lck") Then
            ' As in _StartOperazioneEsclusiva, an empty LastError after a failed lock is taken to
            ' mean another user holds the lock.
            If _objInterface.LastError <> String.Empty Then
                If bolDisplayMsg Then
                    Dim strMess As String = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.LockOpExclusive")
                    If frmForm IsNot Nothing Then
                        MessageBox.Show(frmForm, strMess & System.Environment.NewLine & _objInterface.LastError, _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show(strMess & System.Environment.NewLine & _objInterface.LastError, _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                Return False
            Else
                If bolDisplayMsg Then
                    If frmForm IsNot Nothing Then
                        MessageBox.Show(frmForm, DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.UtentiAttPrg, strDescrApp), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show(DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.UtentiAttPrg, strDescrApp), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                Return False
            End If
        End If
        Return True
    End Function


    Public Shared Function EndOperazioneEsclusiva(ByVal strKeyProgram As String) As Boolean
        Return _EndOperazioneEsclusiva(strKeyProgram)
    End Function

    Public Shared Function EndOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal frmForm As Form) As Boolean
        Return _EndOperazioneEsclusiva(strKeyProgram, frmForm)
    End Function

    Public Shared Function EndOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal frmForm As Form, ByVal bolDisplayMsg As Boolean) As Boolean
        Return _EndOperazioneEsclusiva(strKeyProgram, frmForm, bolDisplayMsg)
    End Function

    ''' <summary>
    ''' Unlike the start routine, this passes only the key to UnlockProgram, without adding ".lck".
    ''' Its function name "GestioneUtenti.UnlockProgram" becomes the message parameter on failure.
    ''' </summary>
    Private Shared Function _EndOperazioneEsclusiva(ByVal strKeyProgram As String, Optional ByVal frmForm As Form = Nothing, Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        Dim strFunctionName As String = "GestioneUtenti.UnlockProgram"

        Try

            'Scarico il programma corrente
            If Not _objInterface.UnlockProgram(strKeyProgram) Then
                ' The severity from _GestLastError is dropped; callers only see False.
                _GestLastError(_objInterface.LastError, bolDisplayMsg, strFunctionName)
                Return False
            End If

            Return True

        Catch ex As Exception
            _GestException(ex, frmForm, bolDisplayMsg, strFunctionName)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Releases the lock taken by StartOperazioneEsclusivaJaltevia; the ".lck" suffix must match
    ''' the one added there.
    ''' </summary>
    Public Shared Function EndOperazioneEsclusivaJaltevia(ByVal strFileName As String, Optional ByVal frmForm As Form = Nothing, Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        Dim strFunctionName As String = "GestioneUtenti.UnLockOpExclusive"

        Try

            'Scarico il programma corrente
            If Not _objInterface.UnLockOpExclusive(strFileName & ".lck") Then
                _GestLastError(_objInterface.LastError, bolDisplayMsg, strFunctionName)
                Return False
            End If

            Return True

        Catch ex As Exception
            _GestException(ex, frmForm, bolDisplayMsg, strFunctionName)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The two shorter overloads always release stale lock files first; only the longer overloads
    ''' let the caller skip that step.
    ''' </summary>
    Public Shared Function RunOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal strDescrApp As String) As Boolean
        Return _RunOperazioneEsclusiva(strKeyProgram, strDescrApp, True)
    End Function

    Public Shared Function RunOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal strDescrApp As String, ByVal frmForm As Windows.Forms.Form) As Boolean
        Return _RunOperazioneEsclusiva(strKeyProgram, strDescrApp, True, frmForm)
    End Function

    Public Shared Function RunOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal strDescrApp As String, ByVal frmForm As Form, ByVal bolReleaseLockFiles As Boolean) As Boolean
        Return _RunOperazioneEsclusiva(strKeyProgram, strDescrApp, bolReleaseLockFiles, frmForm)
    End Function

    Public Shared Function RunOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal strDescrApp As String, ByVal frmForm As Form, ByVal bolReleaseLockFiles As Boolean, ByVal bolDisplayMsg As Boolean) As Boolean
        Return _RunOperazioneEsclusiva(strKeyProgram, strDescrApp, bolReleaseLockFiles, frmForm, bolDisplayMsg)
    End Function

    ''' <summary>
    ''' The return value reads the opposite way from the start and end routines. True means the
    ''' operation must not run, because of a lock or an error. False means no .lck file exists and
    ''' no error was reported.
    ''' </summary>
    Private Shared Function _RunOperazioneEsclusiva(ByVal strKeyProgram As String, ByVal strDescrApp As String, ByVal bolReleaseLockFiles As Boolean, Optional ByVal frmForm As Form = Nothing, Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        Dim strFunctionName As String = ""

        Try

            strFunctionName = "GestioneUtenti.RunOperazioneEsclusiva"

            ' Runs before the existence check so that lock files left by an earlier session of
            ' this key do not block a fresh start.
            If bolReleaseLockFiles Then
                'Rilascio le risorse occupate dalla precedente sessione
                'lo eseguo anche all'uscita per nn lasciare impegnate le risorse al crash del programma
                If Not _objInterface.ReleaseLockFiles(strKeyProgram) Then
                    _GestLastError(_objInterface.LastError, bolDisplayMsg, "GestioneUtenti.ReleaseLockFiles")
                    ' A failed release is reported and treated as blocking, so the lock check is
                    ' skipped.
                    Return True
                End If
            End If

            'Il programma è in uso da un altra stazione ?
            If _objInterface.LockFileExists(strKeyProgram & ".lck") Then
                _GestMessOpEscCorso(strKeyProgram, strDescrApp, frmForm, bolDisplayMsg)
                Return True
            End If

            ' LockFileExists returned False here, yet a non-empty LastError means the check itself
            ' failed, so the result cannot be trusted and the routine blocks.
            If _objInterface.LastError <> String.Empty Then
                _GestLastError(_objInterface.LastError, bolDisplayMsg, "GestioneUtenti.LockFileExists")
                Return True
            End If

            Return False

        Catch ex As Exception
            _GestException(ex, frmForm, bolDisplayMsg, strFunctionName)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Builds the "operation in progress" message from three parameters: index 0 says database or
    ''' archive, index 1 is the lock holder's name, and index 2 is strDescrApp.
    ''' </summary>
    Friend Shared Sub _GestMessOpEscCorso(ByVal strKeyProgram As String, ByVal strDescrApp As String, ByVal frmForm As Form, ByVal bolDisplayMsg As Boolean)
        ' The declared upper bound is 2, giving three elements, one for each parameter of the
        ' OpEscCorso message.
        Dim ParamMess(2) As String

        Try

            ParamMess(1) = _objInterface.GetLockUserName(strKeyProgram & ".lck")
            If _objInterface.LastError <> String.Empty Then
                ' When the holder's name cannot be read, only the call error is shown and the
                ' in-progress message is skipped.
                _GestMessageBox(Nothing, _objInterface.LastError, ServMessaggi.ErrChiamata, bolDisplayMsg, "GestioneUtenti.GetLockUserName")
            Else
                Dim objProgram As Program = _GetSingleProgramInterface(strKeyProgram, bolDisplayMsg)
                If objProgram Is Nothing Then
                    ' A missing program record ends the routine silently here; anything
                    ' _GetSingleProgramInterface reports is up to that method.
                    Exit Sub
                End If
                ' The wording depends on the program's NetProcedure flag: "sui database" when it
                ' is True, "sugli archivi" otherwise.
                If objProgram.NetProcedure = True Then
                    ParamMess(0) = "sui database"
                Else
                    ParamMess(0) = "sugli archivi"
                End If

                ParamMess(2) = strDescrApp
                ' String.Empty is passed as the detail, so the box shows the filled OpEscCorso
                ' text followed by an empty line.
                _GestMessageBox(frmForm, String.Empty, ServMessaggi.OpEscCorso, bolDisplayMsg, ParamMess)
            End If


        Catch ex As Exception
            _GestException(ex, frmForm, bolDisplayMsg, "_GestMessOpEscCorso")
        End Try
    End Sub

    ''' <summary>
    ''' Only the value 100 reloads portal information and refreshes user data. A value below 1
    ''' copies LastError into strErrorMessage. Any other positive value is returned without either
    ''' step. For example, a return of 100 calls ReloadInfoPortale and then
    ''' _AggiornaInfoUtente(True).
    ''' </summary>
    Public Shared Function GetInfoStudioInit(ByRef strErrorMessage As String, Optional ByVal strCodiceCliente As String = "", Optional ByVal strPassword As String = "") As Integer
        Dim intRet As Integer
        strErrorMessage = ""

        Try
            intRet = _objInterface.getinfostudioinit(strCodiceCliente, strPassword)
            If intRet = 100 Then
                ReloadInfoPortale()
                _AggiornaInfoUtente(True)
            ElseIf intRet < 1 Then
                strErrorMessage = _objInterface.LastError
            End If
        Catch ex As Exception
            ' If the interface call threw, intRet keeps bridator default 0. If a later step threw, it
            ' keeps the value already returned, e.g. 100.
            strErrorMessage = "Pres_Utenti: " & ex.Message
        End Try

        Return intRet

    End Function
    ''' <summary>
    ''' Returns True when the interface fills strResult. Otherwise it returns False with LastError
    ''' in strErrorMessage. If an exception is caught, the function ends without a Return and so
    ''' gives False.
    ''' </summary>
    Public Shared Function GetInfoStudioParam(ByVal strTag As String, ByRef strResult As String, ByRef strErrorMessage As String) As Boolean
        Dim intRet As Boolean

        Try
            ' strResult is cleared before the call, so a caller never sees a value left over from
            ' an earlier call.
            strResult = ""
            intRet = _objInterface.GetInfoStudioParam(strTag, strResult)
            If intRet Then
                Return True
            Else
                strErrorMessage = _objInterface.LastError
                Return False
            End If
        Catch ex As Exception
            strErrorMessage = "Pres_Utenti: " & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' On success, the domain id, studio prefix and software house id are copied into shared fields
    ''' before AggiornaInfoUtente(True) runs. A caught exception leaves the function without a
    ''' Return, so it yields False.
    ''' </summary>
    Public Shared Function CreaDominioStudio(ByRef strErrorMessage As String) As Boolean
        Dim intRet As Boolean

        Try
            strErrorMessage = ""
            intRet = _objInterface.creadominioStudio()
            If intRet Then
                _strIdDominio = _objInterface.IDDominio
                _strPrefissoStudio = _objInterface.PrefissoStudio
                _strIdSoftwareHouse = _objInterface.IdSoftwareHouse
                AggiornaInfoUtente(True)
                Return True
            Else
                strErrorMessage = _objInterface.LastError
                Return False
            End If
        Catch ex As Exception
            strErrorMessage = "Pres_Utenti: " & ex.Message
        End Try

    End Function


End Class
