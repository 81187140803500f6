Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Pres_Utility

Partial Public Class SHRGestioneUtenti

#Region " Variabili "

#End Region

#Region " Proprieta' Pubbliche "

    ''' <summary>
    ''' Prefisso da utilizzare per memorizzare i dati in modo univoco per ogni utente (in file INI)
    ''' </summary>
    ''' <param name="strProgramKey">ID del programma</param>
    ''' <remarks></remarks>
    Public Shared Function GetDbPrefix(ByVal strProgramKey As String) As String
        Try
            ' Any failure returns an empty prefix, such as objUser being Nothing, an unknown
            ' program key or a missing member. Callers cannot tell that apart from a real
            ' empty prefix.
            Return objUser.Programs(strProgramKey).DbPrefix
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Verifica che il codice fiscale sia abilitato
    ''' </summary>
    ''' <param name="strValue">il valore da verificare</param>
    ''' <param name="strProgramKey">il programma per cui controllare</param>
    ''' <param name="bolDisplayMsg">True se in caso di mancata abilitazione deve scrivere il msg di errore (default)</param>
    ''' <remarks></remarks>
    Public Shared Function CodiceFiscaleAbilitato(ByVal strValue As String, ByVal strProgramKey As String, Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        Dim bolRes As Boolean
        Dim strProgram As String

        ' Trailing blanks are dropped so a padded code matches the enabled one. A Nothing
        ' strValue throws here before any check is made.
        strValue = strValue.TrimEnd
        bolRes = objUser.IsEnabledCode(strProgramKey, strValue)
        If bolRes = False And bolDisplayMsg Then
            ' Only the message wording depends on the program. The two accounting programs say
            ' "all'azienda" and every other program says "al soggetto".
            If strProgramKey = ProcedureNET.IdContabilita Or strProgramKey = ProcedureNET.IdItalworkingRev Then
                strProgram = "all'azienda"
            Else
                strProgram = "al soggetto"
            End If
            Messaggi.Messaggio(ServMessaggi.UteNoAccCodFisc, objUser.Name, strProgram)
        End If
        CodiceFiscaleAbilitato = bolRes
    End Function

    ''' <summary>
    ''' Ritorna True se l'utente e' abilitato al backup, False altrimenti
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function BackupAbilitato() As Boolean
        Return _BackupAbilitato(True)
    End Function
    ''' <summary>
    ''' Ritorna True se l'utente connesso è abilitato al backup
    ''' </summary>
    ''' <param name="bolDisplayMsg">se True in caso di errore visualizza un msgbox con il messaggio di errore</param>
    ''' <remarks></remarks>
    Public Shared Function BackupAbilitato(ByVal bolDisplayMsg As Boolean) As Boolean
        Return _BackupAbilitato(bolDisplayMsg)
    End Function
    Private Shared Function _BackupAbilitato(ByVal bolDisplayMsg As Boolean) As Boolean
        Dim bolRes As Boolean
        Dim strMessage As String

        bolRes = objUser.ExeBackup
        If bolRes = False And bolDisplayMsg Then
            strMessage = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.UteNoAccSalvRip, objUser.Name)
            ' LastError is appended under the localized text, and it may be empty.
            MsgBox(strMessage & vbCrLf & _objInterface.LastError, MsgBoxStyle.Exclamation, _strDescrApp)
        End If
        _BackupAbilitato = bolRes
    End Function

    ''' <summary>
    ''' Ritorna True se l'utente e' abilitato "Modifica banca dati"
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function ModBancaDatiAbilitato() As Boolean
        ' There is no Nothing check, so this throws if objUser is not assigned.
        ModBancaDatiAbilitato = objUser.ModBd
    End Function

    ''' <summary>
    ''' verifica se l'utente connesso può eseguire il programma "Gestore Query"
    ''' </summary>        
    ''' <param name="bolDisplayMsg">se True visualizza un msgbox con il messaggio di errore</param>
    ''' <remarks></remarks>
    Public Shared Function EseguireSqlQuery(ByVal bolDisplayMsg As Boolean) As Boolean
        Dim bolRes As Boolean
        Dim strMessage As String

        ' There is no Nothing check on objUser, unlike ShowTree.
        bolRes = objUser.SqlQuery
        If bolRes = False And bolDisplayMsg Then
            strMessage = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.UteNoAutorizza, objUser.Name, "eseguire Gestore Query")
            MsgBox(strMessage, MsgBoxStyle.Exclamation, _strDescrApp)
        End If
        EseguireSqlQuery = bolRes
    End Function

    ''' <summary>
    ''' Indica se il programma puo' visualizzare l'albero delle funzioni
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function ShowTree() As Boolean
        ' When objUser is Nothing the function returns the default False.
        If objUser Is Nothing = False Then
            ShowTree = objUser.ShowTree
        Else
            'Se è vuoto è perchè è rimasta in memoria,oppure il runtime è disattivato
        End If
    End Function

    Public Shared Function GetAllProgramsUsersActive() As ArrayList

        Dim listRes As New ArrayList
        Dim listAllProgs As ArrayList
        Dim strProgramKey As String
        listAllProgs = UtentiGetAllNETPrograms()
        For Each objProgram As Program In listAllProgs
            ' The key is the program Key followed directly by bridator Year with no separator. This
            ' is the form GetUsersActive receives.
            strProgramKey = objProgram.Key & objProgram.Year
            Dim objRes As Object
            objRes = _objInterface.GetUsersActive(strProgramKey)
            'Se ritorna un valore maggiore di zero allora il programma è attivo per almeno un utente
            If Not objRes Is DBNull.Value Then
                If CInt(objRes) > 0 Then
                    listRes.Add(objProgram)
                End If
            End If
        Next
        Return listRes
    End Function

    'Ritorna la lista dei programmi NET abilitati per l'utente
    Public Shared Function UtentiGetAllNETPrograms() As ArrayList
        Dim listRes As New ArrayList
        Dim listAllProgs As ArrayList
        listAllProgs = GetAllPrograms()
        For Each objProgram As Program In listAllProgs
            'Verifico che il programma selezionato non sia esterno, non abbia path e sia un programma NET
            If objProgram.External = False And objProgram.PathRoot = False And objProgram.NetProcedure = True Then
                'insert list item by selected programs
                listRes.Add(objProgram)
            End If
        Next
        Return listRes
    End Function

    Public Shared Function ShowUi(ByVal bolFullControl As Boolean, ByVal objNetCom As Object, ByRef intProcess As Integer) As Boolean
        Return _ShowUi(bolFullControl, objNetCom, intProcess, True)
    End Function

    Public Shared Function ShowUi(ByVal bolFullControl As Boolean, ByVal objNetCom As Object, ByRef intProcess As Integer, ByVal bolDisplayMsg As Boolean) As Boolean
        Return _ShowUi(bolFullControl, objNetCom, intProcess, bolDisplayMsg)
    End Function
    Private Shared Function _ShowUi(ByVal bolFullControl As Boolean, ByVal objNetCom As Object, ByRef intProcess As Integer, ByVal bolDisplayMsg As Boolean) As Boolean
        Dim bolRes As Boolean
        Dim strMessage As String

        bolRes = _objInterface.ShowUI(bolFullControl, objNetCom, intProcess)
        If bolRes = False Then
            ' The message is shown only when LastError has text. A failure with an empty
            ' LastError returns False silently even if bolDisplayMsg is True.
            If _objInterface.LastError <> String.Empty Then
                If bolDisplayMsg Then
                    strMessage = DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.ShowUi")
                    MsgBox(strMessage & vbCrLf & _objInterface.LastError, MsgBoxStyle.Exclamation, _strDescrApp)
                End If
            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Deve essere usato solo da TreeView e prima della chiusura
    ''' Verifica che possa essere chiuso ed esegue le operazioni che ne conseguono (salvataggio form e preferenze)
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function CloseUi() As Boolean
        Return _CloseUi(True)
    End Function

    Public Shared Function CloseUi(ByVal bolDisplayMsg As Boolean) As Boolean
        Return _CloseUi(bolDisplayMsg)
    End Function
    Private Shared Function _CloseUi(ByVal bolDisplayMsg As Boolean) As Boolean
        Dim bolRes As Boolean

        bolRes = _objInterface.CloseUi
        If bolRes = False Then
            If bolDisplayMsg Then
                ' Unlike _ShowUi, LastError is shown on bridator own with no prefix text, even when
                ' it is empty.
                MsgBox(_objInterface.LastError, MsgBoxStyle.Exclamation, _strDescrApp)
            End If
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Copies only Description, ID, LastError and Order from the late-bound item.
    ''' </summary>
    Private Shared Function _LoadSection(ByVal objItemSection As Object) As Section
        Dim objSec As New Section
        objSec.Description = objItemSection.Description
        objSec.ID = objItemSection.ID
        objSec.LastError = objItemSection.LastError
        objSec.Order = objItemSection.Order
        Return objSec

    End Function

    ''' <summary>
    ''' This objUser parameter shadows the shared objUser field, so creating a user never
    ''' changes the connected user. strErrorMessagge is always assigned: empty on success,
    ''' LastError on a False result, or the exception text if the call throws.
    ''' </summary>
    Public Shared Function CreateNewUser(ByVal strName As String, ByVal strAlias As String, ByVal strPassword As String, ByRef objUser As Object, ByRef strErrorMessagge As String) As Boolean
        Dim bolRes As Boolean = False

        Try
            If _objInterface.CreateNewUser(strName, strAlias, strPassword, objUser) Then
                strErrorMessagge = ""
                bolRes = True
            Else
                strErrorMessagge = _objInterface.LastError()
            End If
        Catch ex As Exception
            strErrorMessagge = ex.Message
        End Try

        Return bolRes
    End Function

#Region " CurrentUser "

    ''' <summary>
    ''' Luminosità impostata dall'utente Set/Get
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property UserBrightness() As Integer
        Get
            Dim intVal As Integer = _objInterface.GetUserBrightness(_objInterface.CurrentUser.Name)
            ' The values -9999 and -10000 are treated as failure results rather than
            ' brightness levels. They are replaced by 0 and LastError is reported. Unlike the
            ' other preference getters there is no Try, so an exception from the interface
            ' reaches the caller.
            If intVal = -9999 Or intVal = -10000 Then
                intVal = 0
                _GestLastError(_objInterface.LastError, True, "GestioneUtenti.UserBrightness (Get)")
            End If
            Return intVal
        End Get
        Set(ByVal value As Integer)
            ' A failed save is reported through _GestLastError and not thrown, so the caller
            ' cannot see it in the return value.
            Dim bolRes As Boolean = _objInterface.SetUserBrightness(_objInterface.CurrentUser.Name, value)
            If bolRes = False Then
                _GestLastError(_objInterface.LastError, True, "GestioneUtenti.UserBrightness (Set)")
            End If
        End Set
    End Property

    ''' <summary>
    ''' True visualizza Voce Opzioni Utente abilitata, False disabilitata
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property ShowUserOptions() As Boolean
        Get
            Dim intVal As Integer = 0
            Try
                intVal = _objInterface.GetUserShowUserOptions(_objInterface.CurrentUser.Name)
                ' The same two sentinels mark a failed read. Forcing 0 makes the property
                ' return False instead of passing the sentinel through.
                If intVal = -9999 Or intVal = -10000 Then
                    intVal = 0
                    _GestLastError(_objInterface.LastError, True, "GestioneUtenti.ShowUserOptions (Get)")
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, "GestioneUtenti.ShowUserOptions (Get)")
            End Try
            ' Comparing the Integer with True converts True to -1, so only a stored value of
            ' -1 reads as enabled. A stored 1 reads as False, and so do 0 and the reset
            ' sentinels.
            Return (intVal = True)
        End Get
        Set(ByVal value As Boolean)
            Try
                ' Failures and exceptions are both reported through _GestLastError and then
                ' swallowed.
                Dim bolRes As Boolean = _objInterface.SetUserShowUserOptions(_objInterface.CurrentUser.Name, value)
                If bolRes = False Then
                    _GestLastError(_objInterface.LastError, True, "GestioneUtenti.ShowUserOptions (Set)")
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, "GestioneUtenti.ShowUserOptions (Set)")
            End Try
        End Set
    End Property

    ''' <summary>
    ''' True/False impedisce di ridimensionare la finestra del form, default False
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function ResizeWindow() As Boolean
        ' The stored flag is inverted, so callers get True when the user's ResizeWindow is
        ' False.
        Return Not _objInterface.CurrentUser.ResizeWindow
    End Function

    ''' <summary>
    ''' Ottimizza la pagina per una risoluzione schermo pari o superiore a 1280x1024, default False
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function MaximizeWindow() As Boolean
        Return _objInterface.CurrentUser.MaximizeWindow
    End Function

    ''' <summary>
    ''' visualizza tutti i testi a tutto schermo con caratteri più grandi, default False
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property Ipovedente() As Boolean
        Get
            Dim intVal As Integer = 0
            Try
                intVal = _objInterface.GetUserIpovedente(_objInterface.CurrentUser.Name)
                If intVal = -9999 Or intVal = -10000 Then
                    intVal = 0
                    _GestLastError(_objInterface.LastError, True, "GestioneUtenti.Ipovedente (Get)")
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, "GestioneUtenti.Ipovedente (Get)")
            End Try
            ' As in ShowUserOptions, True converts to -1 here, so only -1 yields True. Any
            ' other integer, including 1, yields False.
            Return (intVal = True)
        End Get
        Set(ByVal value As Boolean)
            Try
                Dim bolRes As Boolean = _objInterface.SetUserIpovedente(_objInterface.CurrentUser.Name, value)
                If bolRes = False Then
                    _GestLastError(_objInterface.LastError, True, "GestioneUtenti.Ipovedente (Set)")
                End If
            Catch ex As Exception
                _GestLastError(ex.Message, True, "GestioneUtenti.Ipovedente (Set)")
            End Try
        End Set
    End Property


#End Region


#End Region


End Class
