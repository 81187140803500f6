' Wraps a shared user-management interface object (_objInterface) for user settings, per-program
' drives, active-user counts, customer and key info, and file locks. Each public overload pair
' forwards to a private underscore worker, with the flag-less form defaulting bolDisplayMsg to
' True. Failures become sentinel results: String.Empty, -1, 0 or False. They are reported through
' _GestLastError, through _GestException, or through a MsgBox that joins the localized ErrChiamata
' text with the interface's LastError. StartProgram passes bolVbError by reference, and ShowError
' takes a flag of that kind and reads LastError at the moment it displays.
Imports VB = Microsoft.VisualBasic
Imports System.Collections
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Bridator.Framework.Base.Serv_DefBase
Partial Public Class SHRGestioneUtenti

    ''' <summary>
    ''' Recupera l'informazione se l'access è presente nella lista degli access al gestionale in tile
    ''' </summary>
    ''' <returns>Valore di lista degli access al gestionale </returns>
    Public Shared Property UserHideTileAccess() As Boolean
        Get
            ' Starts at 0 so that every failure path ends in False, because only -1 maps to True
            ' below.
            Dim intResult As Integer = 0
            Try
                intResult = _objInterface.GetUserHideTileAccess(_objInterface.CurrentUser.Name)
                ' The code treats -9999 and -10000 as failure codes. They are reset to 0, so the
                ' getter returns False, and the interface's LastError is reported. For example,
                ' -10000 becomes 0, which returns False.
                If intResult = -9999 Or intResult = -10000 Then
                    intResult = 0
                    _GestLastError(_objInterface.LastError(), True, "GestioneUtenti.UserHideTileAccess (Get)")
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, "GestioneUtenti.UserHideTileAccess (Get)")
            End Try
            ' Only exactly -1 yields True; 0, 1 or any other value yields False.
            Return (intResult = -1)
        End Get
        Set(ByVal value As Boolean)
            Try
                Dim blnResult As Boolean
                ' A False result is reported through LastError. Exceptions are caught too, so the
                ' setter never throws to the caller.
                blnResult = _objInterface.SetUserHideTileAccess(_objInterface.CurrentUser.Name, value)
                If blnResult = False Then
                    _GestLastError(_objInterface.LastError(), True, "GestioneUtenti.UserHideTileAccess (Set)")
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, "GestioneUtenti.UserHideTileAccess (Set)")
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Defaults to showing messages; every public overload pair here follows this pattern of
    ''' forwarding to the private worker.
    ''' </summary>
    Public Shared Function GetKeyDrive(ByVal strKeyProgram As String) As String
        Return _GetKeyDrive(strKeyProgram, True)
    End Function

    Public Shared Function GetKeyDrive(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As String
        Return _GetKeyDrive(strKeyProgram, bolDisplayMsg)
    End Function

    Private Shared Function _GetKeyDrive(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As String
        Dim strThisFunc As String = "GestioneUtenti.GetKeyDrive"
        Try
            ' Nothing and DBNull both count as no result. The caller gets String.Empty whether the
            ' interface returned nothing or an exception was caught, so the two cases can't be
            ' told apart by the return value.
            Dim objResult As Object = _objInterface.GetKeyDrive(strKeyProgram)
            If objResult Is Nothing OrElse objResult Is Convert.DBNull Then
                If bolDisplayMsg Then MsgBox(DbConfig.ReadDbSetting.TextMessaggioById(Serv_Messaggi.ServMessaggi.ErrChiamata, strThisFunc) & vbCrLf & _objInterface.LastError(), MsgBoxStyle.Exclamation, _strDescrApp)
                Return String.Empty
            Else
                Return objResult.ToString()
            End If
        Catch ex As Exception
            _GestException(ex, Nothing, bolDisplayMsg, strThisFunc)
            Return String.Empty
        End Try
    End Function


    Public Shared Function GetArchiveDrive(ByVal strKeyProgram As String) As String
        Return _GetArchiveDrive(strKeyProgram, True)
    End Function

    Public Shared Function GetArchiveDrive(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As String
        Return _GetArchiveDrive(strKeyProgram, bolDisplayMsg)
    End Function

    Private Shared Function _GetArchiveDrive(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As String
        ' Messages and exception reports label this method "GetKeyArchiveDrive", not
        ' "GetArchiveDrive".
        Dim strThisFunc As String = "GestioneUtenti.GetKeyArchiveDrive"
        Try
            ' The drive is read from the current user's program entry for this key instead of
            ' being requested from the interface. Any exception raised by that lookup is caught
            ' below and returns String.Empty.
            Dim objResult As Object = _objInterface.CurrentUser.Programs(strKeyProgram).ArchiveDrive
            If objResult Is Nothing OrElse objResult Is Convert.DBNull Then
                If bolDisplayMsg Then MsgBox(DbConfig.ReadDbSetting.TextMessaggioById(Serv_Messaggi.ServMessaggi.ErrChiamata, strThisFunc) & vbCrLf & _objInterface.LastError(), MsgBoxStyle.Exclamation, _strDescrApp)
                Return String.Empty
            Else
                Return objResult.ToString()
            End If
        Catch ex As Exception
            _GestException(ex, Nothing, bolDisplayMsg, strThisFunc)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Unlike the getters, there is no Try block, so any exception from the interface reaches the
    ''' caller.
    ''' </summary>
    Public Shared Sub SetKeyDrive(ByVal strKeyProgram As String, ByVal strDrive As String)
        _objInterface.SetKeyDrive(strKeyProgram, strDrive)
    End Sub

    Public Shared Function GetUsersActive(ByVal strKeyProgram As String) As Integer
        Return _GetUsersActive(strKeyProgram, True)
    End Function

    Public Shared Function GetUsersActive(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As Integer
        Return _GetUsersActive(strKeyProgram, bolDisplayMsg)
    End Function

    Private Shared Function _GetUsersActive(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As Integer
        Dim strThisFunc As String = "GestioneUtenti.GetUsersActive"
        Try
            ' -1 marks failure, so a count of 0 remains a valid result. CInt converts numeric
            ' values (3L becomes 3); a value that can't be converted throws and lands in the
            ' Catch, which returns -1.
            Dim objResult As Object = _objInterface.GetUsersActive(strKeyProgram)
            If objResult Is Nothing OrElse objResult Is Convert.DBNull Then
                _GestLastError(_objInterface.LastError(), bolDisplayMsg, strThisFunc)
                Return -1
            Else
                Return CInt(objResult)
            End If
        Catch ex As Exception
            _GestException(ex, Nothing, bolDisplayMsg, strThisFunc)
            Return -1
        End Try
    End Function

    Public Shared Function GetUsersActiveNoAbil(ByVal strKeyProgram As String) As Integer
        Return _GetUsersActiveNoAbil(strKeyProgram, True)
    End Function

    Public Shared Function GetUsersActiveNoAbil(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As Integer
        Return _GetUsersActiveNoAbil(strKeyProgram, bolDisplayMsg)
    End Function

    Private Shared Function _GetUsersActiveNoAbil(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As Integer
        Dim strThisFunc As String = "GestioneUtenti.GetUsersActiveNoAbil"
        Try
            ' Same contract as _GetUsersActive: -1 on Nothing, DBNull or an exception, otherwise
            ' the converted count.
            Dim objResult As Object = _objInterface.GetUsersActiveNoAbil(strKeyProgram)
            If objResult Is Nothing OrElse objResult Is Convert.DBNull Then
                _GestLastError(_objInterface.LastError(), bolDisplayMsg, strThisFunc)
                Return -1
            Else
                Return CInt(objResult)
            End If
        Catch ex As Exception
            _GestException(ex, Nothing, bolDisplayMsg, strThisFunc)
            Return -1
        End Try
    End Function

    Public Shared Function GetInfoCodiceCliente() As String
        Dim strThisFunc As String = "GestioneUtenti.GetInfoCodiceCliente"

        Try
            ' Errors are always displayed here, since the flag is fixed to True, and "" is
            ' returned.
            Return _objInterface.InfoCodiceCliente
        Catch ex As Exception
            _GestException(ex, Nothing, True, strThisFunc)
        End Try
        Return ""
    End Function

    Public Shared Function GetInfoKey(ByVal sKey As String) As String
        Dim strThisFunc As String = "GestioneUtenti.GetInfoKey"

        Try
            ' The key is passed through unchanged; an exception is displayed and String.Empty
            ' returned.
            Return _objInterface.InfoKey(sKey)
        Catch ex As Exception
            _GestException(ex, Nothing, True, strThisFunc)
        End Try
        Return String.Empty
    End Function

    Public Shared Function PulisciLockDB() As Boolean
        Dim strThisFunc As String = "GestioneUtenti.PulisciLockDB"

        Try
            ' False covers both a False from the interface and a caught exception.
            Return _objInterface.PulisciLockDB
        Catch ex As Exception
            _GestException(ex, Nothing, True, strThisFunc)
        End Try
        Return False
    End Function

    Public Shared Function LockOperation(ByVal strFileName As String) As Short
        Return _LockOperation(strFileName, True)
    End Function

    Public Shared Function LockOperation(ByVal strFileName As String, ByVal bolDisplayMsg As Boolean) As Short
        Return _LockOperation(strFileName, bolDisplayMsg)
    End Function

    Private Shared Function _LockOperation(ByVal strFileName As String, ByVal bolDisplayMsg As Boolean) As Short
        ' The result has three states. 1 means the lock was obtained. -1 means it was refused with
        ' a non-empty LastError, and the message is shown only if requested. 0 means it was
        ' refused with an empty LastError, and no message is shown. There is no Try block, so
        ' exceptions propagate.
        If Not _objInterface.LockOperation(strFileName) Then
            If _objInterface.LastError() <> String.Empty Then
                If bolDisplayMsg Then MsgBox(DbConfig.ReadDbSetting.TextMessaggioById(Serv_Messaggi.ServMessaggi.ErrChiamata, "GestioneUtenti.LockOperation") & vbCrLf & _objInterface.LastError(), MsgBoxStyle.Exclamation, _strDescrApp)
                Return -1
            Else
                Return 0
            End If
        Else
            Return 1
        End If
    End Function

    Public Shared Function GetLockUserName(ByVal strFileName As String) As String
        Return _GetLockUserName(strFileName, True)
    End Function

    Public Shared Function GetLockUserName(ByVal strFileName As String, ByVal bolDisplayMsg As Boolean) As String
        Return _GetLockUserName(strFileName, bolDisplayMsg)
    End Function

    Private Shared Function _GetLockUserName(ByVal strFileName As String, ByVal bolDisplayMsg As Boolean) As String
        ' An empty name returns String.Empty without calling the interface. The message shows
        ' whatever LastError currently holds. A non-empty name is passed straight through, with no
        ' exception handling.
        If strFileName <> String.Empty Then
            Return _objInterface.GetLockUserName(strFileName)
        Else
            If bolDisplayMsg Then MsgBox(DbConfig.ReadDbSetting.TextMessaggioById(Serv_Messaggi.ServMessaggi.ErrChiamata, "GestioneUtenti.GetLockUserName") & vbCrLf & _objInterface.LastError(), MsgBoxStyle.Exclamation, _strDescrApp)
            Return String.Empty
        End If
    End Function

    Public Shared Sub UnlockOperation(ByVal strFileName As String, ByVal intUserID As Integer, ByVal strUserName As String)
        _UnlockOperation(strFileName, intUserID, strUserName, True)
    End Sub

    Public Shared Sub UnlockOperation(ByVal strFileName As String, ByVal intUserID As Integer, ByVal strUserName As String, ByVal bolDisplayMsg As Boolean)
        _UnlockOperation(strFileName, intUserID, strUserName, bolDisplayMsg)
    End Sub

    Private Shared Sub _UnlockOperation(ByVal strFileName As String, ByVal intUserID As Integer, ByVal strUserName As String, ByVal bolDisplayMsg As Boolean)
        ' Failure is signalled only by the optional message; with bolDisplayMsg False the caller
        ' gets no indication.
        If Not _objInterface.UnLockOperation(strFileName, intUserID, strUserName) Then
            If bolDisplayMsg Then MsgBox(DbConfig.ReadDbSetting.TextMessaggioById(Serv_Messaggi.ServMessaggi.ErrChiamata, "GestioneUtenti.UnlockOperation") & vbCrLf & _objInterface.LastError(), MsgBoxStyle.Exclamation, _strDescrApp)
        End If
    End Sub

    Public Shared Function GetLockUsers(ByVal strPartialFileName As String, ByVal bolSkipMeStesso As Boolean) As ArrayList
        Dim arlResult As New ArrayList()
        ' The result is late bound: Count and the enumeration are resolved at run time. A Nothing
        ' result gives an empty list, so the method never returns Nothing.
        Dim objActiveUsers As Object = _objInterface.GetLockusers(strPartialFileName, bolSkipMeStesso)
        If Not objActiveUsers Is Nothing Then
            If objActiveUsers.Count > 0 Then
                For Each objUser As Object In objActiveUsers
                    ' Each entry is stored as its ToString text, so the list holds strings
                    ' whatever the interface returns.
                    arlResult.Add(objUser.ToString())
                Next
            End If
        End If
        Return arlResult
    End Function

    Public Shared Function StartProgram(ByVal strKeyProgram As String, ByVal intHandle As Integer, ByRef bolVbError As Boolean) As Boolean
        Return _StartProgram(strKeyProgram, intHandle, bolVbError, True)
    End Function

    Public Shared Function StartProgram(ByVal strKeyProgram As String, ByVal intHandle As Integer, ByRef bolVbError As Boolean, ByVal bolDisplayMsg As Boolean) As Boolean
        Return _StartProgram(strKeyProgram, intHandle, bolVbError, bolDisplayMsg)
    End Function

    Private Shared Function _StartProgram(ByVal strKeyProgram As String, ByVal intHandle As Integer, ByRef bolVbError As Boolean, ByVal bolDisplayMsg As Boolean) As Boolean
        ' Lookup failures are reported inside _GetSingleProgramInterface with the same flag.
        ' Returning False here skips the interface call, leaving bolVbError as the caller passed
        ' it.
        Dim objProgram As Program = _GetSingleProgramInterface(strKeyProgram, bolDisplayMsg)
        If objProgram Is Nothing Then Return False
        ' True only when NetProcedure is False and XmlFile is non-empty. For example, NetProcedure
        ' False with XmlFile "a.xml" gives True, while NetProcedure True gives False whatever
        ' XmlFile holds.
        Dim bolIsNetProgram As Boolean = ((Not objProgram.NetProcedure) AndAlso (objProgram.XmlFile <> String.Empty))
        Return _objInterface.StartProgram(objUser, strKeyProgram, intHandle, bolVbError, bolIsNetProgram)
    End Function

    Public Shared Sub ShowError(ByVal bolVbError As Boolean, ByVal frmForm As Form)
        'Mostra errore con la vecchia gestione vb6
        Try
            ' When the flag is set, the localized ErrChiamata text for
            ' "GestioneUtenti.StartProgram" is put before LastError; otherwise LastError is shown
            ' alone.
            If bolVbError Then
                Dim strErrore As String = DbConfig.ReadDbSetting.TextMessaggioById(Serv_Messaggi.ServMessaggi.ErrChiamata, "GestioneUtenti.StartProgram")
                ' A non-null form becomes the message box owner; otherwise the box is shown
                ' without one.
                If frmForm IsNot Nothing Then
                    MessageBox.Show(frmForm, strErrore & vbCrLf & _objInterface.LastError(), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show(strErrore & vbCrLf & _objInterface.LastError(), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                If frmForm IsNot Nothing Then
                    MessageBox.Show(frmForm, _objInterface.LastError(), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show(_objInterface.LastError(), _strDescrApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                End If
            End If
        Catch ex As Exception
            ' Any exception raised while showing the message is handled here, so ShowError never
            ' throws to bridator caller.
            Dim objGestEcc As New Serv_Eccezioni.GestoreEccezioni()
            objGestEcc.VisualizzaEccezione(ex, False)
        End Try
    End Sub

End Class
