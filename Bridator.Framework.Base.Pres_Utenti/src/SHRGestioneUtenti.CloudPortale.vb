Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Pres_Utility
Imports Bridator.Framework.Base.Serv_VBAInterop

Partial Public Class SHRGestioneUtenti


#Region "Processo"

    ''' <summary>
    ''' Crea uno user cloud
    ''' </summary>
    ''' <param name="strErrorMessage">Messaggio d'errore</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Shared Function CreaUserCloud(ByRef strErrorMessage As String) As Boolean
        Try
            strErrorMessage = ""

            ' On failure the interface's LastError becomes the message. The user info refresh runs
            ' only after a successful creation.
            If _objInterface.CreaUserCloud Then
                Call _AggiornaInfoUtente(True)
                Return True
            Else
                strErrorMessage = _objInterface.LastError
                Return False
            End If
        Catch exApp As Exception
            ' After the catch the function falls through and returns the Boolean default, False.
            strErrorMessage = "Pres_Utenti: " + exApp.Message
        End Try
    End Function

    ''' <summary>
    ''' Autentica utente con le credenziali di password in cache
    ''' </summary>
    ''' <param name="strUserNameCloud">username cloud (dal portale)</param>
    ''' <param name="strPasswordCloud">password cloud (dal portale)</param>
    ''' <param name="bolAggiornaAutoPwd">Se True, aggiorna AutoPwd</param>
    ''' <param name="strErrorMessage">Messaggio d'errore</param>
    ''' <remarks></remarks>
    Public Shared Function AutenticazionePortale(ByVal strUserNameCloud As String, ByVal strPasswordCloud As String, ByVal bolAggiornaAutoPwd As Boolean, ByRef strErrorMessage As String) As Integer

        Dim intRC As Integer

        Try

            strErrorMessage = ""

            intRC = _objInterface.AutenticazionePortale(strUserNameCloud, strPasswordCloud, bolAggiornaAutoPwd)

            ' 0 means error and 1 means OK. -1 means AutoPwd is unavailable and is also returned
            ' when an exception occurs, with the message prefixed "Pres_Utenti: ". Any other code
            ' passes through with an empty message.
            Select Case intRC

                Case 0 'errore
                    strErrorMessage = _objInterface.LastError

                Case 1 'OK
                    ' Cached user info is refreshed only when AutoPwd was requested, mirroring
                    ' CreaUserCloud.
                    If bolAggiornaAutoPwd Then Call _AggiornaInfoUtente(True)

                Case -1 'AutoPwd non disponibile
                    strErrorMessage = _objInterface.LastError

            End Select

            Return intRC

        Catch exApp As Exception
            strErrorMessage = "Pres_Utenti: " + exApp.Message
            Return -1
        End Try


    End Function

    ''' <summary>
    ''' Pulizia credenziali cloud da DB
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub DeleteCloudCredentials()
        _objInterface.PulisciUsrPwdCloud()
    End Sub

    Public Shared Sub ReloadInfoPortale()

        _strIdDominio = _objInterface.IDDominio
        _strPrefissoStudio = _objInterface.PrefissoStudio
        _strIdSoftwareHouse = _objInterface.IdSoftwareHouse


    End Sub

    ''' <summary>
    ''' Scrive su DB la coppia nome utente - password
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub WriteCloudCredentials()
        ' Saves whatever is held in the shared cloud username/password fields for the current
        ' user's ID, not values passed in by the caller.
        _objInterface.AggiornaUsrPwdCloud(_objInterface.CurrentUser.ID, _strUserNameCloud, _strPasswordCloud, True)
    End Sub

    ''' <summary>
    ''' Writes the cached value, so the result depends on the last ReloadInfoPortale call.
    ''' </summary>
    Public Shared Sub WriteIdDominioToDb()
        _objInterface.IdDominio = _strIdDominio
    End Sub

    Public Shared Sub WriteIdDominioToDb(strValue As String)
        _objInterface.IdDominio = strValue
    End Sub

    ''' <summary>
    ''' Like WriteIdDominioToDb, this writes the value cached by ReloadInfoPortale.
    ''' </summary>
    Public Shared Sub WritePrefissoStudioToDb()
        _objInterface.PrefissoStudio = _strPrefissoStudio
    End Sub

    Public Shared Sub WritePrefissoStudioToDb(strValue As String)
        _objInterface.PrefissoStudio = strValue
    End Sub

    ''' <summary>
    ''' ritorna il valore del campo utente
    ''' </summary>
    ''' <param name="sNameField"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetFieldConfigUte(ByVal strProgramKey As String, ByVal sNameField As String) As Object

        Return objUser.Programs(strProgramKey).GetAttribute(sNameField)

    End Function

    ''' <summary>
    ''' scrive il valore nel campo utente
    ''' </summary>
    ''' <param name="sNameField"></param>
    ''' <param name="sValore"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetFieldConfigUte(ByVal strProgramKey As String, ByVal sNameField As String, ByVal sValore As Object)

        Dim bRC As Boolean

        If TypeName(sValore) = "Integer" Then

            bRC = objUser.Programs(strProgramKey).SetAttribute(sNameField, CInt(sValore))

        ElseIf TypeName(sNameField) = "String" Then

            bRC = objUser.Programs(strProgramKey).SetAttribute(sNameField, CStr(sValore))

        End If
    End Sub

    ''' <summary>
    ''' ritorna il valore vero se lo showsetupsheet (flag sulla tabella utenti) è attivo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetShowSetupSheet() As Boolean

        Return objUser.ShowSetupSheet

    End Function

    ''' <summary>
    ''' ritorna il valore vero se showfaq (flag sulla tabella utenti) è attivo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetShowFaq() As Boolean

        ' User info is refreshed before ShowFaq is read. GetShowSetupSheet reads bridator flag without
        ' a refresh.
        Call _AggiornaInfoUtente(False)

        Return (objUser.ShowFaq)

    End Function

    ''' <summary>
    ''' Ritorna un faq
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAllFaq() As Serv_VBAInterop.Collection

        Dim colFaq As Serv_VBAInterop.Collection
        Dim strMsg As String

        ' Starts from an empty collection that objUser.GetAllFaq fills. On failure a message box
        ' is shown and Nothing is returned, so callers must check for Nothing.
        colFaq = _objInterface.GetEmptyCollection

        If Not objUser.GetAllFaq(colFaq) Then

            strMsg = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.GetAllFaq")

            MsgBox(strMsg & vbCrLf & _objInterface.LastError, vbExclamation, _strDescrApp)
            Return Nothing

        End If

        Return colFaq

    End Function

    ''' <summary>
    '''     Inserisce faq id in faqviste di utenti 
    ''' </summary>
    ''' <param name="strFaqID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AddNewFaq(ByVal strFaqID As String) As Boolean

        Dim strMsg As String

        ' On failure the user sees a message box with the interface's LastError, and False is
        ' returned.
        If Not objUser.AddNewFaq(strFaqID) Then

            strMsg = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.AddNewFaq")

            MsgBox(strMsg & vbCrLf & _objInterface.LastError, vbExclamation, _strDescrApp)
            Return False

        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' ritorna vero se l'utente ha l'attributo accesso remoto
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UtenteAccessoRemoto(ByVal strProgramKey As String) As Boolean

        Return objUser.Programs(strProgramKey).GetAttributeEx("accessoremoto")

    End Function

    ''' <summary>
    ''' ritorna vero se l'utente ha l'attributo solalettura
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UtenteSolaLettura(ByVal strProgramKey As String) As Boolean

        Return objUser.Programs(strProgramKey).GetAttributeEx("solalettura")

    End Function

    ''' <summary>
    ''' For the program matching ProcedureNET.IdItalworkingRev (compared case-insensitively), a DBNull
    ''' attribute counts as authorized. For any other program the attribute is converted to Boolean
    ''' directly, so it must hold a value that converts to Boolean.
    ''' </summary>
    Public Shared Function Autorizzazione(ByVal strProgramKey As String, ByVal enumTipoAutorizzazione As TipoAutorizzazione) As Boolean

        Dim chiaviAutorizzazioni As New ChiaviDescrAutorizzazioni

        Dim returnValue As Object

        Dim bolValore As Boolean

        'ritorna il risultato dell'autorizzazione ad un programma specifico
        If strProgramKey.ToUpper = ProcedureNET.IdItalworkingRev.ToUpper Then

            returnValue = Nothing

            returnValue = objUser.Programs(strProgramKey).GetAttributeEx(chiaviAutorizzazioni.GetChiaveAutorizzazione(enumTipoAutorizzazione))

            bolValore = True

            ' DBNull stays True; any other value, including Nothing, goes through CBool.
            If returnValue IsNot DBNull.Value Then bolValore = CBool(returnValue)

            Return bolValore

        Else

            Return objUser.Programs(strProgramKey).GetAttributeEx(chiaviAutorizzazioni.GetChiaveAutorizzazione(enumTipoAutorizzazione))

        End If

    End Function

    ''' <summary>
    ''' Richiesta login su eventuale sito presente
    ''' </summary>
    ''' <param name="strURLId"></param>
    ''' <param name="strTitle"></param>
    ''' <param name="strPropmpt"></param>
    ''' <param name="bolSilent"></param>
    ''' <param name="intHwndForm"></param>
    ''' <param name="bolShowNoLogin"></param>
    ''' <remarks></remarks>
    Public Shared Sub LoginURL(ByVal strURLId As String, ByVal strTitle As String, ByVal intHwndForm As Integer, Optional ByVal strPropmpt As String = "", Optional ByVal bolSilent As Boolean = False, Optional intIdUtente As Integer = 0, Optional ByVal bolShowNoLogin As Boolean = False)
         _LoginURL(strURLId, strTitle, intHwndForm, strPropmpt, bolSilent, intIdUtente, bolShowNoLogin, False)
    End Sub

    Public Shared Sub LoginURLExt(ByVal strURLId As String, ByVal strTitle As String, ByVal intHwndForm As Integer, Optional ByVal strPropmpt As String = "", Optional ByVal bolSilent As Boolean = False, Optional intIdUtente As Integer = 0, Optional ByVal bolShowNoLogin As Boolean = False, Optional ByVal bolNoisy As Boolean = False)
         _LoginURL(strURLId, strTitle, intHwndForm, strPropmpt, bolSilent, intIdUtente, bolShowNoLogin, bolNoisy)
    End Sub

    Private Shared Sub _LoginURL(ByVal strURLId As String, ByVal strTitle As String, ByVal intHwndForm As Integer, Optional ByVal strPropmpt As String = "", Optional ByVal bolSilent As Boolean = False, Optional intIdUtente As Integer = 0, Optional ByVal bolShowNoLogin As Boolean = False, Optional ByVal bolNoisy As Boolean = False)

        Dim intWnd As Integer
        Dim intAns As Integer

        ' An empty prompt is replaced with the default credentials text.
        If strPropmpt = "" Then strPropmpt = "Inserire nome e password per le credenziali al sito Internet"

        ' bolNoisy is forwarded only when True; otherwise the call omits that argument, so
        ' LoginURL always takes the shorter form.
        If bolNoisy Then
            Call _objInterface.LoginURL(strURLId, strTitle, strPropmpt, bolSilent, intHwndForm, intWnd, intIdUtente, bolShowNoLogin, bolNoisy)
        Else
            Call _objInterface.LoginURL(strURLId, strTitle, strPropmpt, bolSilent, intHwndForm, intWnd, intIdUtente, bolShowNoLogin)
        End If
        ' A nonzero handle from the login call is raised to the top; zero means no window was
        ' opened.
        If intWnd <> 0 Then intAns = WinApi.BringWindowToTop(intWnd)

    End Sub

    ''' <summary>
    ''' The outcome, username and password come back through the ByRef arguments. The Boolean result
    ''' is returned unchanged.
    ''' </summary>
    Public Shared Function LoginURLWait(ByRef bolOK As Boolean, ByRef strUserName As String, ByRef strPassword As String) As Boolean

        Return _objInterface.LoginURLWait(bolOK, strUserName, strPassword)

    End Function

    ''' <summary>
    '''     Se l'utente ha il programmino Nascondiaz
    ''' </summary>
    ''' <param name="strProgramKey"></param>
    ''' <returns></returns>
    ''' <remarks>
    '''     ok 21-03-07
    ''' </remarks>
    Public Shared Function UtenteNascondiAziende(ByVal strProgramKey As String) As Boolean

        Return objUser.Programs(strProgramKey).GetAttributeEx("nascondiaz")

    End Function

    ''' <summary>
    ''' Indica se è possibile accedere a servizi cloud
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TuttOKCloudAbilitato() As Boolean
        Return objUser.CloudTOK
    End Function

    ''' <summary>
    ''' Ritorna il numero di utenti attivi
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CountUsersActive() As Integer
        ' This overload counts all active users, admin included.
        Return _CountUsersActive(False)
    End Function

    ''' <summary>
    ''' Ritorna il numero di utenti attivi
    ''' </summary>
    ''' <param name="bolExcludeAdmin"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CountUsersActive(ByVal bolExcludeAdmin As Boolean) As Integer
        Return _CountUsersActive(bolExcludeAdmin)
    End Function

#End Region


End Class
