Imports Bridator.Framework.Base.Serv_VBAInterop

Partial Public Class SHRGestioneUtenti

    ''' <summary>
    ''' Rilegge dal componente l'utente corrente (objUser) e ne copia i dati in User e nelle
    ''' credenziali cloud. False se non c'e' un utente collegato o la lettura fallisce.
    ''' </summary>
    Public Shared Function AggiornaInfoUtente(Optional ByVal bolDisplayMsg As Boolean = True) As Boolean
        ' The display flag defaults to True, so the login methods that call AggiornaInfoUtente()
        ' without arguments always show errors from the refresh.
        Return _AggiornaInfoUtente(bolDisplayMsg)
    End Function

    Private Shared Function _AggiornaInfoUtente(ByVal bolDisplayMsg As Boolean) As Boolean
        Try
            ' objUser is the shared field that _UnlockOperationInternal compares with a lock
            ' file's UserID and that _AccediComeAltroUtente reads after this call, so it is
            ' replaced on every refresh.
            objUser = _objInterface.CurrentUser
            If objUser Is Nothing Then
                ' The component's own LastError text is passed on together with the display flag,
                ' so a missing current user is reported with the component's reason.
                _GestLastError(_objInterface.LastError, bolDisplayMsg, "GestioneUtenti.CurrentUser")
                Return False
            End If
            ' A new User replaces the old one instead of being updated, so a reference taken
            ' earlier through the User property keeps the previous user's data.
            _objMappUser = New User
            _objMappUser.Administrator = objUser.Administrator
            _objMappUser.Alias = objUser.Alias
            _objMappUser.ID = objUser.ID
            _objMappUser.Name = objUser.Name
            _objMappUser.Number = objUser.Number
            _objMappUser.Password = objUser.Password
            _objMappUser.Description = objUser.Description
            _objMappUser.UserNameCloud = objUser.UsernameCloud
            _objMappUser.PasswordCloud = objUser.PasswordCloud
            _objMappUser.Email = objUser.Email
            ' No DBNull check is made here, unlike GetAllUsers. A value that cannot be cast to
            ' Collection raises an exception, which the Catch below turns into False.
            _objMappUser.Programs = CType(objUser.Programs, Collection)
            ' The cloud credentials are also kept in the shared fields returned by the
            ' UserNameCloud and PasswordCloud getters.
            _strUserNameCloud = _objMappUser.UserNameCloud
            _strPasswordCloud = _objMappUser.PasswordCloud
            ' L'elenco dei programmi dell'utente viene riletto alla prossima GetProg.
            _colPrograms = Nothing
            Return True
        Catch ex As Exception
            ' Fields assigned before the failure, such as objUser, keep their new values when this
            ' path returns False.
            _GestException(ex, Nothing, bolDisplayMsg, "GestioneUtenti.CurrentUser")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tutti i programmi installati.
    ''' </summary>
    Public Shared Function GetAllPrograms() As ArrayList
        ' There is no Try here, so an exception from the component or from _LoadProgram reaches
        ' the caller.
        Return _ToPrograms(_objInterface.GetAllPrograms)
    End Function

    Private Shared Function _GetYearPrograms(ByVal strAnno As String, ByVal bolCaricaProcFisse As Boolean, _
                                             ByVal bolCaricaOld As Boolean, ByVal bolDisplayMsg As Boolean) As ArrayList
        Try
            ' On failure a message is shown according to the flag, and an empty list is returned
            ' rather than Nothing.
            Return _ToPrograms(_objInterface.GetYearPrograms(strAnno, bolCaricaProcFisse, bolCaricaOld))
        Catch ex As Exception
            _GestException(ex, Nothing, bolDisplayMsg, "GestioneUtenti.GetYearPrograms")
            Return New ArrayList
        End Try
    End Function

    ''' <summary>
    ''' Il programma con la chiave indicata (chiave e anno), o Nothing se il componente non lo
    ''' conosce.
    ''' </summary>
    Private Shared Function _GetSingleProgramInterface(ByVal strKeyProgram As String, ByVal bolDisplayMsg As Boolean) As Program
        ' The key is checked before Item is used. A missing collection or key therefore produces a
        ' message and Nothing instead of an exception.
        Dim objPrograms As Collection = CType(_objInterface.GetAllPrograms, Collection)
        If objPrograms Is Nothing OrElse Not _IsKeyInCollection(objPrograms, strKeyProgram) Then
            _GestMessageBox(Nothing, strKeyProgram, Serv_Messaggi.ServMessaggi.ErrChiamata, bolDisplayMsg, "GestioneUtenti.GetAllPrograms")
            Return Nothing
        End If
        Return _LoadProgram(objPrograms.Item(strKeyProgram))
    End Function

    Private Shared Function _ToPrograms(ByVal objPrograms As Object) As ArrayList
        Dim colRet As New ArrayList
        ' Nothing and DBNull both give an empty list. For example, DBNull from the component
        ' yields a list with a count of 0, never Nothing.
        If objPrograms Is Nothing OrElse objPrograms Is Convert.DBNull Then Return colRet
        For Each objItem As Object In CType(objPrograms, IEnumerable)
            colRet.Add(_LoadProgram(objItem))
        Next
        Return colRet
    End Function

    Private Shared Function _LoadProgram(ByVal objItem As Object) As Program
        ' A new Program is filled one property at a time through late binding. A property missing
        ' on objItem raises an exception at run time, which _GetYearPrograms catches but
        ' GetAllPrograms and _GetSingleProgramInterface do not.
        Dim objProgram As New Program
        objProgram.ArchiveDrive = objItem.ArchiveDrive
        objProgram.CatLenght = objItem.CatLenght
        objProgram.CompletePath = objItem.CompletePath
        objProgram.CreateAppDomain = objItem.CreateAppDomain
        objProgram.DbPrefix = objItem.DbPrefix
        objProgram.Drive = objItem.Drive
        objProgram.External = objItem.External
        objProgram.FamilyID = objItem.FamilyID
        objProgram.FileName = objItem.FileName
        objProgram.ID = objItem.ID
        objProgram.Icon16x16 = objItem.Icon16x16
        objProgram.Icon24x24 = objItem.Icon24x24
        objProgram.Key = objItem.Key
        objProgram.LastError = objItem.LastError
        objProgram.LongRel = objItem.LongRel
        objProgram.Name = objItem.Name
        objProgram.NetProcedure = objItem.NetProcedure
        objProgram.Old = objItem.Old
        objProgram.Order = objItem.Order
        objProgram.Parameters = objItem.Parameters
        objProgram.Path = objItem.Path
        objProgram.PathRoot = objItem.PathRoot
        objProgram.PermEnabled = objItem.PermEnabled
        objProgram.Rel = objItem.Rel
        objProgram.SectionID = objItem.SectionID
        objProgram.Show = objItem.Show
        objProgram.SystemDb = objItem.SystemDb
        objProgram.Title = objItem.Title
        objProgram.XmlFile = objItem.XmlFile
        objProgram.Year = objItem.Year
        Return objProgram
    End Function

End Class
