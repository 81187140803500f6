' Stand-in for the COM server "GestioneUtenti.Interface" (a VB6 user and program registry that is not part of the
' code base). There is no COM here: CreateObject("GestioneUtenti.Interface") finds this class by its ProgId.
' Only the members that the framework (007 GestUteRidotta, 010 SHRGestioneUtenti) and 001 call are written.
' The registry is kept in <path given to Initialize>\UTENTI\GestioneUtenti.mdb, which here holds the tables of
' the registry as DataSet XML (Parametri, Utenti, Impostazioni, Programmi, Sezioni, Abilitazioni, Attributi,
' Codici, Faq, Sessioni); lock files go to <path>\UTENTI\Lock. A new registry has the user ADMIN with no password.
' The administration window (ShowUI) and the portal pages (LoginURL) are not rebuilt.
Imports System.Runtime.InteropServices
Imports Bridator.Framework.Base.Serv_VBAInterop

<ProgId("GestioneUtenti.Interface"), ComVisible(True)>
Public Class [Interface]

  Friend _ds As DataSet
  Private _strFile As String = ""
  Private _strRoot As String = ""
  Private _strLastError As String = ""
  Private _objCurrentUser As UserObj
  Private _strDatiDrive As String = ""

  Private Const _strTABELLE As String = _
    "Parametri:Nome,Valore|" & _
    "Utenti:ID#,Number#,Name,Alias,Password,Description,Email,Administrator?,UsernameCloud,PasswordCloud,ExeBackup?,ModBd?,SqlQuery?,ShowTree?,CloudTOK?|" & _
    "Impostazioni:UtenteID#,Nome,Valore|" & _
    "Programmi:ID#,Key,Year,Name,Title,Path,CompletePath,Drive,ArchiveDrive,DatiDrive,DbPrefix,FileName,NetProcedure?,CreateAppDomain?,SystemDb,XmlFile,SectionID#,Order#,External?,PathRoot?,Old?,Show?,FamilyID#,Icon16x16,Icon24x24,Parameters,CatLenght#,LongRel,Rel,PermEnabled?,KeyDrive|" & _
    "Sezioni:ID#,Description,Order#|" & _
    "Abilitazioni:UtenteID#,ProgKey,Enabled?|" & _
    "Attributi:UtenteID#,ProgKey,Nome,Valore|" & _
    "Codici:UtenteID#,ProgKey,Tipo,Codice|" & _
    "Faq:UtenteID#,FaqID|" & _
    "Sessioni:UtenteID#,ProgKey,Processo"

#Region "Registro"

  Friend Shared Function NormPath(ByVal strPath As String) As String
    If strPath Is Nothing Then Return ""
    If Path.DirectorySeparatorChar = "/"c Then Return strPath.Replace("\"c, "/"c)
    Return strPath
  End Function

  ''' <summary>Dataset vuoto con le tabelle del registro.</summary>
  Public Shared Function NuovoRegistro() As DataSet
    Dim ds As New DataSet("GestioneUtenti")
    For Each strTab As String In _strTABELLE.Split("|"c)
      Dim dt As DataTable = ds.Tables.Add(strTab.Split(":"c)(0))
      For Each strCol As String In strTab.Split(":"c)(1).Split(","c)
        If strCol.EndsWith("#") Then
          dt.Columns.Add(strCol.TrimEnd("#"c), GetType(Integer)).DefaultValue = 0
        ElseIf strCol.EndsWith("?") Then
          dt.Columns.Add(strCol.TrimEnd("?"c), GetType(Boolean)).DefaultValue = False
        Else
          dt.Columns.Add(strCol, GetType(String)).DefaultValue = ""
        End If
      Next
    Next
    Return ds
  End Function

  Friend Sub Save()
    _ds.WriteXml(_strFile)
  End Sub

  Friend Function Param(ByVal strNome As String) As String
    Dim dr() As DataRow = _ds.Tables("Parametri").Select("Nome = '" & strNome.Replace("'", "''") & "'")
    Return If(dr.Length = 0, "", CStr(dr(0)("Valore")))
  End Function

  Friend Sub SetParam(ByVal strNome As String, ByVal strValore As String)
    Dim dr() As DataRow = _ds.Tables("Parametri").Select("Nome = '" & strNome.Replace("'", "''") & "'")
    If dr.Length = 0 Then
      _ds.Tables("Parametri").Rows.Add(strNome, If(strValore, ""))
    Else
      dr(0)("Valore") = If(strValore, "")
    End If
    Save()
  End Sub

  Friend Function Righe(ByVal strTabella As String, ByVal strFiltro As String) As DataRow()
    Return _ds.Tables(strTabella).Select(strFiltro)
  End Function

  Friend Shared Function Q(ByVal strValore As String) As String
    Return "'" & If(strValore, "").Replace("'", "''") & "'"
  End Function

  Private Function _UserRow(ByVal strName As String) As DataRow
    Dim dr() As DataRow = Righe("Utenti", "Name = " & Q(strName))
    If dr.Length = 0 Then Return Nothing
    Return dr(0)
  End Function

  Private Function _ProgKey(ByVal dr As DataRow) As String
    Return CStr(dr("Key")) & CStr(dr("Year"))
  End Function

  Private Function _Programmi(ByVal colRows As IEnumerable(Of DataRow), ByVal objUser As UserObj) As Collection
    Dim col As New Collection
    For Each dr As DataRow In colRows
      col.Add(New ProgramObj(Me, dr, objUser), _ProgKey(dr))
    Next
    Return col
  End Function

  Friend Function UserPrograms(ByVal objUser As UserObj) As Collection
    Return _Programmi(_ds.Tables("Programmi").Rows.Cast(Of DataRow), objUser)
  End Function

  Private Function _LockPath(ByVal strFile As String) As String
    Dim strDir As String = Path.Combine(_strRoot, "UTENTI", "Lock")
    Directory.CreateDirectory(strDir)
    Return Path.Combine(strDir, NormPath(strFile))
  End Function

  Private Function _LockValue(ByVal strFile As String, ByVal strKey As String) As String
    For Each strLine As String In File.ReadAllLines(strFile)
      If strLine.StartsWith(strKey & "=") Then Return strLine.Substring(strKey.Length + 1)
    Next
    Return ""
  End Function

  Private Function _WriteLock(ByVal strFile As String) As Boolean
    Dim strPath As String = _LockPath(strFile)
    If File.Exists(strPath) AndAlso _LockValue(strPath, "UserID") <> CStr(_objCurrentUser.ID) Then Return False
    File.WriteAllLines(strPath, New String() {"[Lock]", "UserID=" & _objCurrentUser.ID, "UserName=" & _objCurrentUser.Name, "ProcessId=" & Process.GetCurrentProcess.Id})
    Return True
  End Function

  Private Function _NoUser() As Boolean
    If _objCurrentUser IsNot Nothing Then Return False
    _strLastError = "Nessun utente collegato"
    Return True
  End Function

#End Region

#Region "Inizializzazione e accesso"

  Public ReadOnly Property LastError() As String
    Get
      Return _strLastError
    End Get
  End Property

  Public Function Initialize(ByVal strPath As String, ByVal strKey As String) As Boolean
    _strLastError = ""
    Try
      _strRoot = NormPath(strPath)
      Directory.CreateDirectory(Path.Combine(_strRoot, "UTENTI"))
      _strFile = Path.Combine(_strRoot, "UTENTI", "GestioneUtenti.mdb")
      _ds = NuovoRegistro()
      If File.Exists(_strFile) Then
        _ds.ReadXml(_strFile, XmlReadMode.IgnoreSchema)
      Else
        _ds.Tables("Utenti").Rows.Add(1, 1, "ADMIN", "ADMIN", "", "Amministratore", "", True, "", "", True, True, True, True, False)
        Save()
      End If
      Return True
    Catch ex As Exception
      _strLastError = ex.Message
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Senza nome utente chiede nome e password; l'accesso riesce se la password e' quella
  ''' registrata per l'utente.
  ''' </summary>
  Public Function Login(Optional ByVal objTitle As Object = Nothing, Optional ByVal objLogo As Object = Nothing, _
                        Optional ByVal objUserName As Object = Nothing, Optional ByVal objPassword As Object = Nothing) As Boolean
    Dim strTitle As String = If(TypeOf objTitle Is String, CStr(objTitle), "Gestione Utenti")
    Dim strUser As String = If(TypeOf objUserName Is String, CStr(objUserName), Interaction.InputBox("Nome utente", strTitle))
    Dim strPwd As String = If(TypeOf objPassword Is String, CStr(objPassword), If(TypeOf objUserName Is String, "", Interaction.InputBox("Password", strTitle)))
    Dim dr As DataRow = _UserRow(strUser)
    If dr Is Nothing OrElse CStr(dr("Password")) <> strPwd Then
      _strLastError = "Nome utente o password non validi"
      Return False
    End If
    _objCurrentUser = New UserObj(Me, dr)
    _strLastError = ""
    Return True
  End Function

  Public ReadOnly Property CurrentUser() As UserObj
    Get
      Return _objCurrentUser
    End Get
  End Property

  Public Function NewUserTemp(ByVal intIdProgram As Integer) As String
    Dim dtUte As DataTable = _ds.Tables("Utenti")
    Dim intId As Integer = If(dtUte.Rows.Count = 0, 1, CInt(dtUte.Compute("MAX(ID)", "")) + 1)
    Dim strName As String = "Temp#" & intId
    dtUte.Rows.Add(intId, intId, strName, strName, strName, "Utente temporaneo", "", False, "", "", False, False, False, False, False)
    For Each drProg As DataRow In Righe("Programmi", "ID = " & intIdProgram)
      _ds.Tables("Abilitazioni").Rows.Add(intId, _ProgKey(drProg), True)
    Next
    Save()
    Return strName
  End Function

  Public Function CreateNewUser(ByVal strName As String, ByVal strAlias As String, ByVal strPassword As String, ByRef objUser As Object) As Boolean
    If _UserRow(strName) IsNot Nothing Then
      _strLastError = "L'utente " & strName & " esiste gia'"
      Return False
    End If
    Dim dtUte As DataTable = _ds.Tables("Utenti")
    Dim intId As Integer = If(dtUte.Rows.Count = 0, 1, CInt(dtUte.Compute("MAX(ID)", "")) + 1)
    Dim dr As DataRow = dtUte.Rows.Add(intId, intId, strName, strAlias, strPassword, "", "", False, "", "", False, False, False, False, False)
    Save()
    objUser = New UserObj(Me, dr)
    _strLastError = ""
    Return True
  End Function

  Public Function GetUserByNumber(ByVal lngNumber As Long) As UserObj
    Dim dr() As DataRow = Righe("Utenti", "Number = " & lngNumber)
    If dr.Length = 0 Then Return Nothing
    Return New UserObj(Me, dr(0))
  End Function

  Public Function GetAllUsers() As Collection
    Dim col As New Collection
    For Each dr As DataRow In _ds.Tables("Utenti").Rows
      col.Add(New UserObj(Me, dr), CStr(dr("Name")))
    Next
    Return col
  End Function

  Public ReadOnly Property UserList() As Collection
    Get
      Dim col As New Collection
      For Each dr As DataRow In _ds.Tables("Utenti").Rows
        col.Add(CStr(dr("Name")))
      Next
      Return col
    End Get
  End Property

  Public Function UserActive(ByVal strName As String, ByRef strStatus As String) As Integer
    Dim dr As DataRow = _UserRow(strName)
    If dr IsNot Nothing AndAlso Righe("Sessioni", "UtenteID = " & CInt(dr("ID"))).Length > 0 Then
      strStatus = "Attivo"
      Return 1
    End If
    strStatus = "Non attivo"
    Return 0
  End Function

  Public Function GetEmptyCollection() As Collection
    Return New Collection
  End Function

  ''' <summary>La finestra di amministrazione degli utenti non e' disponibile in questa sostituzione.</summary>
  Public Function ShowUI(ByVal bolFullControl As Boolean, ByVal objNetCom As Object, ByRef intProcess As Integer) As Boolean
    _strLastError = "Finestra di amministrazione della Gestione Utenti non disponibile"
    Return False
  End Function

  Public Function CloseUi() As Boolean
    Return True
  End Function

#End Region

#Region "Studio e portale"

  Public Property IDDominio() As String
    Get
      Return Param("IDDominio")
    End Get
    Set(ByVal value As String)
      SetParam("IDDominio", value)
    End Set
  End Property

  Public Property PrefissoStudio() As String
    Get
      Return Param("PrefissoStudio")
    End Get
    Set(ByVal value As String)
      SetParam("PrefissoStudio", value)
    End Set
  End Property

  Public ReadOnly Property IdSoftwareHouse() As String
    Get
      Return Param("IdSoftwareHouse")
    End Get
  End Property

  Public ReadOnly Property InfoCodiceCliente() As String
    Get
      Return Param("CodiceCliente")
    End Get
  End Property

  Public Function InfoKey(ByVal strKey As String) As String
    Return Param("InfoKey." & strKey)
  End Function

  Public Function GetSettingsKeys(ByRef strKey As String) As String
    Return Param("Settings." & strKey)
  End Function

  Public Function GetConfigInterfacciaWS(ByVal strNode As String) As String
    Return Param("InterfacciaWS." & strNode)
  End Function

  Public Property DataSincro() As String
    Get
      Return Param("DataSincro")
    End Get
    Set(ByVal value As String)
      SetParam("DataSincro", value)
    End Set
  End Property

  Public Property DatiDrive() As String
    Get
      Return _strDatiDrive
    End Get
    Set(ByVal value As String)
      _strDatiDrive = value
    End Set
  End Property

  Public Sub RecuperaCredenzialiPerContratti(ByRef strCodice As String, ByRef strPassword As String)
    strCodice = Param("ContrattiCodice")
    strPassword = Param("ContrattiPassword")
  End Sub

  Public Sub RecuperaDatiUpdateIni(ByRef strIdStudio As String, ByRef strPassword As String)
    strIdStudio = Param("UpdateIdStudio")
    strPassword = Param("UpdatePassword")
  End Sub

  ''' <summary>100: dati dello studio presenti (il codice cliente passato viene registrato); 0: errore.</summary>
  Public Function GetInfoStudioInit(ByVal strCodiceCliente As String, ByVal strPassword As String) As Integer
    If strCodiceCliente <> "" Then SetParam("CodiceCliente", strCodiceCliente)
    If Param("CodiceCliente") = "" Then
      _strLastError = "Codice cliente non impostato"
      Return 0
    End If
    Return 100
  End Function

  Public Function GetInfoStudioParam(ByVal strTag As String, ByRef strResult As String) As Boolean
    strResult = Param(strTag)
    If strResult = "" Then
      _strLastError = "Parametro " & strTag & " non presente"
      Return False
    End If
    Return True
  End Function

  ''' <summary>Crea l'identificativo di dominio dello studio se manca.</summary>
  Public Function CreaDominioStudio() As Boolean
    If Param("CodiceCliente") = "" Then
      _strLastError = "Codice cliente non impostato"
      Return False
    End If
    If IDDominio = "" Then IDDominio = Guid.NewGuid.ToString
    If PrefissoStudio = "" Then PrefissoStudio = Param("CodiceCliente")
    Return True
  End Function

  ''' <summary>Assegna all'utente corrente le credenziali cloud (nome@dominio e una password generata).</summary>
  Public Function CreaUserCloud() As Boolean
    If _NoUser() Then Return False
    If IDDominio = "" Then
      _strLastError = "Dominio dello studio non creato"
      Return False
    End If
    AggiornaUsrPwdCloud(_objCurrentUser.ID, _objCurrentUser.Name.ToLower & "@" & IDDominio, Guid.NewGuid.ToString("N").Substring(0, 12), True)
    Return True
  End Function

  ''' <summary>1: credenziali uguali a quelle registrate per l'utente corrente; 0: errore.</summary>
  Public Function AutenticazionePortale(ByVal strUser As String, ByVal strPassword As String, ByVal bolAggiornaAutoPwd As Boolean) As Integer
    If _NoUser() Then Return 0
    If strUser = "" OrElse strUser <> _objCurrentUser.UsernameCloud OrElse strPassword <> _objCurrentUser.PasswordCloud Then
      _strLastError = "Credenziali del portale non valide"
      Return 0
    End If
    Return 1
  End Function

  Public Sub PulisciUsrPwdCloud()
    If _objCurrentUser IsNot Nothing Then AggiornaUsrPwdCloud(_objCurrentUser.ID, "", "", True)
  End Sub

  Public Sub AggiornaUsrPwdCloud(ByVal intIdUtente As Integer, ByVal strUser As String, ByVal strPassword As String, ByVal bolSalva As Boolean)
    For Each dr As DataRow In Righe("Utenti", "ID = " & intIdUtente)
      dr("UsernameCloud") = strUser
      dr("PasswordCloud") = strPassword
    Next
    If bolSalva Then Save()
  End Sub

  ''' <summary>Le pagine del portale non sono disponibili: nessuna finestra viene aperta.</summary>
  Public Sub LoginURL(ByVal strURLId As String, ByVal strTitle As String, ByVal strPrompt As String, ByVal bolSilent As Boolean, _
                      ByVal intHwndForm As Integer, ByRef intWnd As Integer, ByVal intIdUtente As Integer, ByVal bolShowNoLogin As Boolean, _
                      Optional ByVal bolNoisy As Boolean = False)
    intWnd = 0
  End Sub

  ''' <summary>Restituisce le credenziali cloud dell'utente corrente.</summary>
  Public Function LoginURLWait(ByRef bolOK As Boolean, ByRef strUserName As String, ByRef strPassword As String) As Boolean
    If _NoUser() Then Return False
    strUserName = _objCurrentUser.UsernameCloud
    strPassword = _objCurrentUser.PasswordCloud
    bolOK = strUserName <> ""
    Return True
  End Function

#End Region

#Region "Programmi"

  Public Function GetAllPrograms() As Collection
    Return _Programmi(_ds.Tables("Programmi").Rows.Cast(Of DataRow), _objCurrentUser)
  End Function

  ''' <summary>
  ''' I programmi dell'anno (tutti con anno vuoto); bolCaricaProcFisse aggiunge quelli senza anno,
  ''' bolCaricaOld quelli dismessi.
  ''' </summary>
  Public Function GetYearPrograms(ByVal strAnno As String, ByVal bolCaricaProcFisse As Boolean, ByVal bolCaricaOld As Boolean) As Collection
    Return _Programmi(_ds.Tables("Programmi").Rows.Cast(Of DataRow).Where( _
      Function(dr) (bolCaricaOld OrElse Not CBool(dr("Old"))) AndAlso _
                   ((CStr(dr("Year")) = "" AndAlso bolCaricaProcFisse) OrElse (CStr(dr("Year")) <> "" AndAlso (strAnno = "" OrElse CStr(dr("Year")) = strAnno)))), _objCurrentUser)
  End Function

  Public Function GetProgramITALMENU() As Collection
    Return _Programmi(Righe("Programmi", "Key = 'ITALMENU'"), _objCurrentUser)
  End Function

  Public Function GetUserPrograms(ByVal lngNumber As Long) As Collection
    Dim objUser As UserObj = GetUserByNumber(lngNumber)
    If objUser Is Nothing Then Return New Collection
    Return UserPrograms(objUser)
  End Function

  ''' <summary>Programma non registrato: non abilitato e non esterno.</summary>
  Public Function GetUnknownProgram(ByVal strKey As String) As ProgramObj
    Dim dr As DataRow = _ds.Tables("Programmi").NewRow
    dr("Key") = strKey
    dr("Name") = strKey
    Return New ProgramObj(Me, dr, Nothing)
  End Function

  Public Function GetDistinctYears() As Collection
    Dim col As New Collection
    For Each strYear As String In _ds.Tables("Programmi").Rows.Cast(Of DataRow).Select(Function(dr) CStr(dr("Year"))).Where(Function(y) y <> "").Distinct.OrderBy(Function(y) y)
      col.Add(strYear)
    Next
    Return col
  End Function

  Public Function GetAllSections() As Collection
    Dim col As New Collection
    For Each dr As DataRow In _ds.Tables("Sezioni").Select("", "Order")
      col.Add(New SectionObj With {.ID = CInt(dr("ID")), .Description = CStr(dr("Description")), .Order = CInt(dr("Order"))})
    Next
    Return col
  End Function

  ''' <summary>I programmi sono quelli del registro: non c'e' altro da allineare.</summary>
  Public Function AllineaProgrammi() As Boolean
    Return True
  End Function

  Public Function GetKeyDrive(ByVal strKey As String) As Object
    For Each dr As DataRow In _ds.Tables("Programmi").Rows
      If _ProgKey(dr) = strKey OrElse CStr(dr("Key")) = strKey Then Return CStr(dr("KeyDrive"))
    Next
    _strLastError = "Programma " & strKey & " non registrato"
    Return Nothing
  End Function

  Public Sub SetKeyDrive(ByVal strKey As String, ByVal strDrive As String)
    For Each dr As DataRow In _ds.Tables("Programmi").Rows
      If _ProgKey(dr) = strKey OrElse CStr(dr("Key")) = strKey Then dr("KeyDrive") = strDrive
    Next
    Save()
  End Sub

#End Region

#Region "Sessioni e blocchi"

  Private Function _UsersActive(ByVal strKey As String, ByVal bolEscludiCorrente As Boolean) As Integer
    Return Righe("Sessioni", "ProgKey = " & Q(strKey)).Select(Function(dr) CInt(dr("UtenteID"))) _
           .Where(Function(id) Not (bolEscludiCorrente AndAlso _objCurrentUser IsNot Nothing AndAlso id = _objCurrentUser.ID)).Distinct.Count
  End Function

  Public Function GetUsersActive(ByVal strKey As String) As Object
    Return _UsersActive(strKey, False)
  End Function

  ''' <summary>Utenti attivi sul programma escluso quello corrente.</summary>
  Public Function GetUsersActiveNoAbil(ByVal strKey As String) As Object
    Return _UsersActive(strKey, True)
  End Function

  Public Function StartProgram(ByVal objUser As Object, ByVal strKey As String, ByVal intHandle As Integer, ByRef bolVbError As Boolean, ByVal bolIsNetProgram As Boolean) As Boolean
    bolVbError = False
    If objUser Is Nothing Then
      _strLastError = "Nessun utente collegato"
      Return False
    End If
    If Not CBool(CType(objUser, UserObj).Programs.Item(strKey).Enabled) Then
      _strLastError = "L'utente " & CType(objUser, UserObj).Name & " non e' abilitato al programma " & strKey
      Return False
    End If
    _ds.Tables("Sessioni").Rows.Add(CType(objUser, UserObj).ID, strKey, CStr(Process.GetCurrentProcess.Id))
    Save()
    Return True
  End Function

  Public Function EndProgram(ByVal objUser As Object, ByVal strKey As String) As Boolean
    For Each dr As DataRow In Righe("Sessioni", "UtenteID = " & CType(objUser, UserObj).ID & " AND ProgKey = " & Q(strKey))
      dr.Delete()
    Next
    Save()
    Return True
  End Function

  Public Function PulisciLockDB() As Boolean
    _ds.Tables("Sessioni").Clear()
    Save()
    Return True
  End Function

  ''' <summary>False con LastError vuoto se un altro utente ha gia' il blocco.</summary>
  Public Function LockOperation(ByVal strFile As String) As Boolean
    _strLastError = ""
    If _NoUser() Then Return False
    Return _WriteLock(strFile)
  End Function

  Public Function GetLockUserName(ByVal strFile As String) As String
    _strLastError = ""
    Dim strPath As String = _LockPath(strFile)
    If Not File.Exists(strPath) Then Return ""
    Return _LockValue(strPath, "UserName")
  End Function

  Public Function UnLockOperation(ByVal strFile As String, ByVal intUserID As Integer, ByVal strUserName As String) As Boolean
    Dim strPath As String = _LockPath(strFile)
    If File.Exists(strPath) Then
      If _LockValue(strPath, "UserID") <> CStr(intUserID) Then
        _strLastError = "Il blocco " & strFile & " appartiene all'utente " & _LockValue(strPath, "UserName")
        Return False
      End If
      File.Delete(strPath)
    End If
    Return True
  End Function

  Public Function GetLockusers(ByVal strPartialFileName As String, ByVal bolSkipMeStesso As Boolean) As Collection
    Dim col As New Collection
    For Each strPath As String In Directory.GetFiles(Path.GetDirectoryName(_LockPath("x")))
      If Path.GetFileName(strPath).IndexOf(strPartialFileName, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
      If bolSkipMeStesso AndAlso _objCurrentUser IsNot Nothing AndAlso _LockValue(strPath, "UserID") = CStr(_objCurrentUser.ID) Then Continue For
      col.Add(_LockValue(strPath, "UserName"))
    Next
    Return col
  End Function

  ''' <summary>Blocco esclusivo del programma: False (LastError vuoto) se altri utenti lo usano.</summary>
  Public Function LockProgram(ByVal strKey As String, ByVal intProgramId As Integer, ByVal strFile As String) As Boolean
    _strLastError = ""
    If _NoUser() Then Return False
    If _UsersActive(strKey, True) > 0 Then Return False
    Return _WriteLock(strFile)
  End Function

  Public Function UnlockProgram(ByVal strKey As String) As Boolean
    Dim strPath As String = _LockPath(strKey & ".lck")
    If File.Exists(strPath) Then File.Delete(strPath)
    Return True
  End Function

  Public Function LockOpExclusive(ByVal strFile As String) As Boolean
    _strLastError = ""
    If File.Exists(_LockPath(strFile)) Then Return False
    File.WriteAllLines(_LockPath(strFile), New String() {"[Lock]", "UserID=" & If(_objCurrentUser Is Nothing, 0, _objCurrentUser.ID), _
                                                         "UserName=" & If(_objCurrentUser Is Nothing, Environment.UserName, _objCurrentUser.Name)})
    Return True
  End Function

  Public Function UnLockOpExclusive(ByVal strFile As String) As Boolean
    If File.Exists(_LockPath(strFile)) Then File.Delete(_LockPath(strFile))
    Return True
  End Function

  Public Function LockOpExclusiveFileExists(ByVal strFile As String) As Boolean
    Return File.Exists(_LockPath(strFile))
  End Function

  Public Function LockFileExists(ByVal strFile As String) As Boolean
    _strLastError = ""
    Return File.Exists(_LockPath(strFile))
  End Function

  ''' <summary>Toglie i blocchi dell'utente corrente sui file del programma.</summary>
  Public Function ReleaseLockFiles(ByVal strKey As String) As Boolean
    If _NoUser() Then Return False
    For Each strPath As String In Directory.GetFiles(Path.GetDirectoryName(_LockPath("x")), strKey & "*")
      If _LockValue(strPath, "UserID") = CStr(_objCurrentUser.ID) Then File.Delete(strPath)
    Next
    Return True
  End Function

#End Region

#Region "Impostazioni dell'utente"

  ' Valori come in VB6: -1 vero, 0 falso; -9999 utente sconosciuto.
  Private Function _GetSetting(ByVal strUser As String, ByVal strNome As String) As Integer
    Dim dr As DataRow = _UserRow(strUser)
    If dr Is Nothing Then
      _strLastError = "Utente " & strUser & " non trovato"
      Return -9999
    End If
    Dim drSet() As DataRow = Righe("Impostazioni", "UtenteID = " & CInt(dr("ID")) & " AND Nome = " & Q(strNome))
    Return If(drSet.Length = 0, 0, CInt(drSet(0)("Valore")))
  End Function

  Private Function _SetSetting(ByVal strUser As String, ByVal strNome As String, ByVal intValore As Integer) As Boolean
    Dim dr As DataRow = _UserRow(strUser)
    If dr Is Nothing Then
      _strLastError = "Utente " & strUser & " non trovato"
      Return False
    End If
    Dim drSet() As DataRow = Righe("Impostazioni", "UtenteID = " & CInt(dr("ID")) & " AND Nome = " & Q(strNome))
    If drSet.Length = 0 Then
      _ds.Tables("Impostazioni").Rows.Add(CInt(dr("ID")), strNome, CStr(intValore))
    Else
      drSet(0)("Valore") = CStr(intValore)
    End If
    Save()
    Return True
  End Function

  Friend Function Setting(ByVal strUser As String, ByVal strNome As String) As Boolean
    Return _GetSetting(strUser, strNome) = -1
  End Function

  Public Function GetUserBrightness(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "Brightness")
  End Function
  Public Function SetUserBrightness(ByVal strUser As String, ByVal intValue As Integer) As Boolean
    Return _SetSetting(strUser, "Brightness", intValue)
  End Function
  Public Function GetUserShowUserOptions(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "ShowUserOptions")
  End Function
  Public Function SetUserShowUserOptions(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "ShowUserOptions", CInt(bolValue))
  End Function
  Public Function GetUserIpovedente(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "Ipovedente")
  End Function
  Public Function SetUserIpovedente(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "Ipovedente", CInt(bolValue))
  End Function
  Public Function GetUserHideTileAccess(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "HideTileAccess")
  End Function
  Public Function SetUserHideTileAccess(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "HideTileAccess", CInt(bolValue))
  End Function
  Public Function GetUserShowSetupSheet(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "ShowSetupSheet")
  End Function
  Public Function SetUserShowSetupSheet(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "ShowSetupSheet", CInt(bolValue))
  End Function
  Public Function GetUserShowFAQ(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "ShowFAQ")
  End Function
  Public Function SetUserShowFAQ(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "ShowFAQ", CInt(bolValue))
  End Function
  Public Function GetUserResizeWindow(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "ResizeWindow")
  End Function
  Public Function SetUserResizeWindow(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "ResizeWindow", CInt(bolValue))
  End Function
  Public Function GetUserMaximizeWindow(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "MaximizeWindow")
  End Function
  Public Function SetUserMaximizeWindow(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "MaximizeWindow", CInt(bolValue))
  End Function
  Public Function GetUserResizeGrid(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "ResizeGrid")
  End Function
  Public Function SetUserResizeGrid(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "ResizeGrid", CInt(bolValue))
  End Function
  Public Function GetUserReverseMouseButton(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "ReverseMouseButton")
  End Function
  Public Function SetUserReverseMouseButton(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "ReverseMouseButton", CInt(bolValue))
  End Function
  Public Function GetUserHideExploresResources(ByVal strUser As String) As Integer
    Return _GetSetting(strUser, "HideExploresResources")
  End Function
  Public Function SetUserHideExploresResources(ByVal strUser As String, ByVal bolValue As Boolean) As Boolean
    Return _SetSetting(strUser, "HideExploresResources", CInt(bolValue))
  End Function

#End Region

End Class

''' <summary>Sezione dei programmi.</summary>
Public Class SectionObj
  Public Property ID As Integer
  Public Property Description As String = ""
  Public Property LastError As String = ""
  Public Property Order As Integer
End Class
