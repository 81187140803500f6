' Wraps a late-bound user-management component in shared members. The component is created and
' initialized against an archive path built from a drive read from drvArc.ini. Login then copies
' domain, studio, software-house, contract and cloud credentials from the component into shared
' fields. Users, sections and years are read back and copied into .NET objects or ArrayLists.
' Every member works through the one shared interface object, so an initialization call must
' succeed before any other member is used.
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_VBAInterop
Imports Bridator.Framework.Base.Pres_Utility
Imports Bridator.Framework.Base.Serv_Messaggi

Partial Public Class SHRGestioneUtenti

#Region " Private Variables "
    ''' <summary>
    ''' Holds the component created by CreateObject. All calls on it are late-bound, so member names
    ''' are resolved only at run time. Each initialization call replaces it.
    ''' </summary>
    Private Shared _objInterface As Object
    ''' <summary>
    ''' Local mirror of the logged-in user. The cloud credential setters write into it so that it
    ''' stays in step with the component's current user.
    ''' </summary>
    Private Shared _objMappUser As New User
    Private Shared _colLocks As New Hashtable
    Public Shared objUser As Object
    ''' <summary>
    ''' Set by AccessoUtente and reused by _AccediComeAltroUtente as the title for the interactive
    ''' login. AccessoUtente should therefore run before switching users.
    ''' </summary>
    Private Shared _strDescrApp As String
    Private Shared _strIdDominio As String
    Private Shared _strPrefissoStudio As String
    Private Shared _strIdSoftwareHouse As String
    Private Shared _strLiveUpdateCode As String
    Private Shared _strLiveUpdatePwd As String
    Private Shared _strANNO_CORR As String
    Private Shared _strANNO_PREC As String
    Private Shared _strKeyCurrentProgram As String
    Private Shared _bolArchivioLavoro As Boolean
    Private Shared _objCurrentProgram As Object
    Private Shared _colPrograms As Collection
    Private Shared _strUserNameCloud As String
    Private Shared _strPasswordCloud As String
    Private Shared _intNumUtente As Integer
    ''' <summary>
    ''' Looked up in the folder given by MainPath.GetPathWithDrive. Its Drive/ArchiviUNC entry
    ''' supplies the drive prefix for the users archive.
    ''' </summary>
    Friend Const _strDRVARCINI As String = "drvArc.ini"
#End Region

#Region " Shared Properties"

    Shared Property User() As User
        Get
            Return _objMappUser
        End Get
        Set(ByVal Value As User)
            _objMappUser = Value
        End Set
    End Property

    Shared Property IDDominio() As String
        Get
            Return _strIdDominio
        End Get
        Set(ByVal Value As String)
            _strIdDominio = Value
        End Set
    End Property

    Shared Property PrefissoStudio() As String
        Get
            Return _strPrefissoStudio
        End Get
        Set(ByVal Value As String)
            _strPrefissoStudio = Value
        End Set
    End Property

    Shared Property IDSoftwareHouse() As String
        Get
            Return _strIdSoftwareHouse
        End Get
        Set(ByVal Value As String)
            _strIdSoftwareHouse = Value
        End Set
    End Property

    ''' <summary>
    ''' Each read fetches every user from the component again and copies each field into a new User.
    ''' Callers get detached objects, and editing them does not change the component.
    ''' </summary>
    Shared ReadOnly Property GetAllUsers() As ArrayList
        Get
            Dim objTempColUsers As Collection
            Dim objUsers As New ArrayList
            Dim objTempUser As Object
            Dim objTempPrograms As Object

            objTempColUsers = _objInterface.GetAllUsers

            For Each objTempUser In objTempColUsers
                Dim objUser As New User

                objUser.Administrator = objTempUser.Administrator
                objUser.Alias = objTempUser.Alias
                objUser.ID = objTempUser.ID
                objUser.Name = objTempUser.Name
                objUser.Number = objTempUser.Number
                objUser.Password = objTempUser.Password
                objUser.Description = objTempUser.Description
                objUser.UserNameCloud = objTempUser.UsernameCloud
                objUser.PasswordCloud = objTempUser.PasswordCloud
                objUser.Email = objTempUser.Email

                objTempPrograms = objTempUser.Programs
                ' The component may report a missing program list either as Nothing or as DBNull.
                ' Both become Nothing, so CType never sees DBNull.
                If objTempPrograms Is Nothing OrElse objTempPrograms Is Convert.DBNull Then
                    objUser.Programs = Nothing
                Else
                    objUser.Programs = CType(objTempPrograms, Collection)
                End If

                objUsers.Add(objUser)
            Next

            ' Keeps the component's collection reachable until the loop has finished enumerating
            ' it.
            GC.KeepAlive(objTempColUsers)

            Return objUsers

        End Get
    End Property

    Shared Property UtentiInterface() As Object
        Get
            Return _objInterface
        End Get
        Set(ByVal Value As Object)
            _objInterface = Value
        End Set
    End Property
    Shared Property LiveUpdateCode() As String
        Get
            Return _strLiveUpdateCode
        End Get
        Set(ByVal Value As String)
            _strLiveUpdateCode = Value
        End Set
    End Property

    Shared Property LiveUpdatePwd() As String
        Get
            Return _strLiveUpdatePwd
        End Get
        Set(ByVal Value As String)
            _strLiveUpdatePwd = Value
        End Set
    End Property

    Shared Property UserNameCloud() As String
        Get
            Return _strUserNameCloud
        End Get
        Set(ByVal Value As String)
            ' Writes the value to three places: the cached field, the mapped User, and the
            ' component's CurrentUser. CurrentUser is dereferenced, so a login must already have
            ' happened.
            _strUserNameCloud = Value
            _objMappUser.UserNameCloud = Value
            _objInterface.CurrentUser.UsernameCloud = Value
        End Set
    End Property

    Shared Property PasswordCloud() As String
        Get
            Return _strPasswordCloud
        End Get
        Set(ByVal Value As String)
            ' Same three-way update as UserNameCloud, so the cached password, the mapped User and
            ' the component never disagree after a set.
            _strPasswordCloud = Value
            _objMappUser.PasswordCloud = Value
            _objInterface.CurrentUser.PasswordCloud = Value
        End Set
    End Property
#End Region

#Region " Public Methods "
    Public Shared Function InizializzazioneGestUte() As Boolean
        Return _InizializzazioneGestUte(True)
    End Function

    Public Shared Function InizializzazioneGestUte(ByVal bolDisplayMsg As Boolean) As Boolean
        Return _InizializzazioneGestUte(bolDisplayMsg)
    End Function

    ''' <summary>
    ''' Because this overload takes a String, passing a drive such as "X:" selects it over the
    ''' Boolean one. It always shows messages and skips the drvArc.ini lookup.
    ''' </summary>
    Public Shared Function InizializzazioneGestUte(ByVal strDriveUtenti As String) As Boolean
        Return _InizializzazioneGestUte(True, strDriveUtenti)
    End Function

    ''' <summary>
    ''' Creates the component, resolves the archive drive, builds the archive path and calls
    ''' Initialize. Any failure returns False, after a message box only when bolDisplayMsg is True.
    ''' strAltroPathUtenti replaces the standard path after the drive.
    ''' </summary>
    Private Shared Function _InizializzazioneGestUte(ByVal bolDisplayMsg As Boolean, Optional ByVal strDriveUtenti As String = "", Optional ByVal strAltroPathUtenti As String = "") As Boolean
        Dim strPathArchivio As String
        Dim strDrive As String
        Dim strMessaggio As String

        Try
            _objInterface = CreateObject("GestioneUtenti.Interface")
        Catch ex As Exception
            If bolDisplayMsg Then
                strMessaggio = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.ErrChiamata, "Creazione oggetto GestioneUtenti.Interface")
                MsgBox(strMessaggio & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            End If
            Return False
        End Try

        ' An explicit drive wins over drvArc.ini. The file is read only when no drive is passed.
        If strDriveUtenti.Length > 0 Then
            strDrive = strDriveUtenti
        Else
            strDrive = _GetDriveArchivi(bolDisplayMsg)
        End If
        ' An empty drive means drvArc.ini was missing. _GetDriveArchivi has already shown bridator own
        ' message when allowed.
        If strDrive = String.Empty Then
            Return False
        End If

        ' Example: drive "X:" and a path without drive of "\Prog\" give "X:\Prog\". A non-empty
        ' strAltroPathUtenti is appended to the drive in its place.
        If strAltroPathUtenti = String.Empty Then
            strPathArchivio = strDrive & MainPath.GetPathWithoutDrive
        Else
            strPathArchivio = strDrive & strAltroPathUtenti
        End If

        ' On failure the component's LastError is appended to the message text from the message
        ' table.
        If Not _objInterface.Initialize(strPathArchivio, "<USERS_COMPONENT_KEY>") Then
            If bolDisplayMsg Then
                strMessaggio = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.Initialize")
                MsgBox(strMessaggio & vbNewLine & _objInterface.LastError, MsgBoxStyle.Exclamation)
            End If
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Follows the same steps as _InizializzazioneGestUte but always uses drvArc.ini. An empty
    ''' string means success. Any other result is the error text, which is returned even when no
    ''' message box is shown.
    ''' </summary>
    Public Shared Function InizializzazioneGestUteErrString(ByVal bolDisplayMsg As Boolean) As String
        Dim strPathArchivio As String
        Dim strDrive As String
        Dim strMsgErr As String

        Try
            _objInterface = CreateObject("GestioneUtenti.Interface")
        Catch ex As Exception
            strMsgErr = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.ErrChiamata, "Creazione oggetto GestioneUtenti.Interface")

            If bolDisplayMsg Then MsgBox(strMsgErr & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            Return strMsgErr & " " & ex.Message
        End Try

        strDrive = _GetDriveArchivi(bolDisplayMsg)
        If strDrive = String.Empty Then
            ' This text is a fixed literal rather than one looked up from the message table,
            ' unlike the other errors here.
            Return "Impossibile determinare il drive archivi"
        End If


        strPathArchivio = strDrive & MainPath.GetPathWithoutDrive
        If Not _objInterface.Initialize(strPathArchivio, "<USERS_COMPONENT_KEY>") Then
            strMsgErr = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.ErrChiamata, "GestioneUtenti.Initialize")
            If bolDisplayMsg Then MsgBox(strMsgErr & vbNewLine & _objInterface.LastError, MsgBoxStyle.Exclamation)
            Return strMsgErr & " " & _objInterface.LastError
        End If


        Return ""
    End Function
    ''' <summary>
    ''' An empty user name opens the component's own login dialog, titled with strDescrApp and
    ''' showing logo.bmp from the startup folder. Otherwise it logs in silently with the given
    ''' credentials. On success the shared fields are filled and AggiornaInfoUtente decides the
    ''' result.
    ''' </summary>
    Public Shared Function AccessoUtente( _
     ByVal strUserName As String, _
     ByVal strPassword As String, _
     ByVal strDescrApp As String) As Boolean

        _strDescrApp = strDescrApp
        If strUserName = "" Then
            If Not _objInterface.Login(_strDescrApp, Application.StartupPath & "\logo.bmp") Then
                Return False
            End If
        Else
            ' Reflection.Missing.Value leaves the first two optional parameters of the late-bound
            ' Login at their defaults, so only the user name and password are passed.
            If Not _objInterface.Login(Reflection.Missing.Value, _
                Reflection.Missing.Value, strUserName, strPassword) Then
                Return False
            End If
        End If

        _strIdDominio = _objInterface.IDDominio
        _strPrefissoStudio = _objInterface.PrefissoStudio
        _strIdSoftwareHouse = _objInterface.IdSoftwareHouse
        ' Clears both fields before the ByRef call, so a component that fills nothing leaves them
        ' empty instead of holding values from an earlier login.
        _strLiveUpdateCode = String.Empty
        _strLiveUpdatePwd = String.Empty
        _objInterface.RecuperaCredenzialiPerContratti(_strLiveUpdateCode, _strLiveUpdatePwd)

        ' Caches the cloud credentials of the user who just logged in. The cloud setters later
        ' keep these fields in sync when values change.
        _strUserNameCloud = _objInterface.CurrentUser.UsernameCloud
        _strPasswordCloud = _objInterface.CurrentUser.PasswordCloud

        Return AggiornaInfoUtente()

    End Function
    Public Shared Function GetNewUserTemp(ByVal intIdProgram As Integer) As String
        Return _objInterface.NewUserTemp(intIdProgram)

    End Function
    Public Shared Function AccediComeAltroUtente(ByVal strUserName As String) As Boolean
        Return _AccediComeAltroUtente(strUserName, True)
    End Function
    Public Shared Function AccediComeAltroUtente(ByVal strUserName As String, _
        ByVal bolDisplayMsg As Boolean) As Boolean

        Return _AccediComeAltroUtente(strUserName, bolDisplayMsg)
    End Function
    ''' <summary>
    ''' Always shows the interactive login dialog, using the description stored by AccessoUtente. It
    ''' returns True only when the login and AggiornaInfoUtente both succeed and the resulting
    ''' user's name differs from strUserName.
    ''' </summary>
    Private Shared Function _AccediComeAltroUtente(ByVal strUserName As String, _
        ByVal bolDisplayMsg As Boolean) As Boolean

        If _objInterface.Login(_strDescrApp, Application.StartupPath & "\logo.bmp") Then
            ' Lets pending window messages be processed after the login dialog closes, before user
            ' info is refreshed.
            Application.DoEvents()
            If AggiornaInfoUtente() Then
                ' The comparison ignores case, so "rossi" and "ROSSI" match. On a match the result
                ' is False, with an ImpAccUtente message when allowed.
                If strUserName.ToUpper = objUser.Name.ToUpper Then
                    ' The program's display name is taken from the component when it is available.
                    ' Otherwise ProcedureNET.NameItalmenu is used.
                    Dim objProgramItalMenu As Program = _GetSingleProgramInterface(ProcedureNET.IdItalMenu, bolDisplayMsg)
                    Dim strNameItalMenu As String = ProcedureNET.NameItalmenu
                    If Not objProgramItalMenu Is Nothing Then
                        strNameItalMenu = objProgramItalMenu.Name
                    End If

                    If bolDisplayMsg Then _
                        Messaggi.Messaggio(ServMessaggi.ImpAccUtente, objUser.Name, strNameItalMenu)
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        End If

        Return False
    End Function

    Public Shared Function GetDriveArchivi() As String
        Return _GetDriveArchivi(True)
    End Function

    Public Shared Function GetDriveArchivi(ByVal bolDisplayMsg As Boolean) As String
        Return _GetDriveArchivi(bolDisplayMsg)
    End Function

    ''' <summary>
    ''' Returns whatever the ini lookup yields for Drive/ArchiviUNC. If the file is missing it
    ''' returns String.Empty. Callers treat an empty result as failure in both cases.
    ''' </summary>
    Private Shared Function _GetDriveArchivi(ByVal bolDisplayMsg As Boolean) As String
        Dim strPathUtenti As String
        Dim strMessaggio As String

        strPathUtenti = MainPath.GetPathWithDrive & _strDRVARCINI

        If IO.File.Exists(strPathUtenti) Then
            Return GestFileIni.GetFileINI("Drive", "ArchiviUNC", strPathUtenti, 100)
        Else
            If bolDisplayMsg Then
                strMessaggio = DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.DrvArcNotExists, _strDRVARCINI)
                MsgBox(strMessaggio, MsgBoxStyle.Critical)
            End If
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Forwards to the component. The results come back only through the ByRef arguments.
    ''' </summary>
    Public Shared Sub RecuperaDatiUpdateIni(ByRef strIdStudio As String, ByRef strPasswordStudio As String)
        _objInterface.RecuperaDatiUpdateIni(strIdStudio, strPasswordStudio)
    End Sub

    Public Shared Sub RecuperaCredenzialiPerContratti(ByRef strIdStudio As String, ByRef strPasswordStudio As String)
        _objInterface.RecuperaCredenzialiPerContratti(strIdStudio, strPasswordStudio)
    End Sub
    ''' <summary>
    ''' Copies the component's distinct years into an ArrayList. Both a missing collection and an
    ''' empty one return Nothing, never an empty list, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function GetDistinctYear() As ArrayList

        Dim colTempYear As Object
        Dim objStrYear As Object
        Dim colYear As ArrayList

        colTempYear = _objInterface.GetDistinctYears
        If colTempYear Is Nothing Then
            Return Nothing
        End If
        If colTempYear.Count > 0 Then
            colYear = New ArrayList
            For Each objStrYear In colTempYear
                colYear.Add(objStrYear)
            Next
            Return colYear
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Builds a Section for each component section, copying description, ID, LastError and order.
    ''' As with years, no sections gives Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function GetAllSections() As ArrayList

        Dim colTempSection As Object
        Dim objTempSection As Object
        Dim objSection As Section
        Dim colSection As ArrayList

        colTempSection = _objInterface.GetAllSections
        If colTempSection Is Nothing Then
            Return Nothing
        End If
        If colTempSection.Count > 0 Then
            colSection = New ArrayList
            For Each objTempSection In colTempSection
                objSection = New Section
                objSection.Description = objTempSection.Description
                objSection.ID = objTempSection.ID
                objSection.LastError = objTempSection.LastError
                objSection.Order = objTempSection.Order
                colSection.Add(objSection)
            Next
            GC.KeepAlive(colTempSection)
            Return colSection
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Delegates to _GetYearPrograms with message display turned on. GetYearProgramsNoMsg is the
    ''' silent counterpart and takes the same parameters.
    ''' </summary>
    Public Shared Function GetYearPrograms(ByVal strAnno As String, _
    ByVal bolCaricaProcFisse As Boolean, _
    Optional ByVal bolCaricaOld As Boolean = False) As ArrayList

        Return _GetYearPrograms(strAnno, bolCaricaProcFisse, bolCaricaOld, True)
    End Function
    Public Shared Function GetYearProgramsNoMsg(ByVal strAnno As String, _
                                                ByVal bolCaricaProcFisse As Boolean, _
                                                Optional ByVal bolCaricaOld As Boolean = False) As ArrayList

        Return _GetYearPrograms(strAnno, bolCaricaProcFisse, bolCaricaOld, False)
    End Function


#End Region

End Class
