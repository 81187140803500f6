' Part of the GestioneUtenti.Interface stand-in (see Interface.vb): a user and a program of the registry.
Imports Bridator.Framework.Base.Serv_VBAInterop

''' <summary>Utente del registro; le modifiche vengono salvate subito.</summary>
Public Class UserObj
  Private ReadOnly _objInt As [Interface]
  Private ReadOnly _dr As DataRow

  Friend Sub New(ByVal objInt As [Interface], ByVal dr As DataRow)
    _objInt = objInt
    _dr = dr
  End Sub

  Private Property _Campo(ByVal strNome As String) As Object
    Get
      Return _dr(strNome)
    End Get
    Set(ByVal value As Object)
      _dr(strNome) = value
      _objInt.Save()
    End Set
  End Property

  Public ReadOnly Property ID() As Integer
    Get
      Return CInt(_dr("ID"))
    End Get
  End Property
  Public ReadOnly Property Number() As Integer
    Get
      Return CInt(_dr("Number"))
    End Get
  End Property
  Public ReadOnly Property Name() As String
    Get
      Return CStr(_dr("Name"))
    End Get
  End Property
  Public ReadOnly Property [Alias]() As String
    Get
      Return CStr(_dr("Alias"))
    End Get
  End Property
  Public ReadOnly Property Password() As String
    Get
      Return CStr(_dr("Password"))
    End Get
  End Property
  Public ReadOnly Property Description() As String
    Get
      Return CStr(_dr("Description"))
    End Get
  End Property
  Public ReadOnly Property Email() As String
    Get
      Return CStr(_dr("Email"))
    End Get
  End Property
  Public ReadOnly Property Administrator() As Boolean
    Get
      Return CBool(_dr("Administrator"))
    End Get
  End Property
  Public Property UsernameCloud() As String
    Get
      Return CStr(_dr("UsernameCloud"))
    End Get
    Set(ByVal value As String)
      _Campo("UsernameCloud") = value
    End Set
  End Property
  ''' <summary>Come UsernameCloud.</summary>
  Public Property NameCloud() As String
    Get
      Return UsernameCloud
    End Get
    Set(ByVal value As String)
      UsernameCloud = value
    End Set
  End Property
  Public Property PasswordCloud() As String
    Get
      Return CStr(_dr("PasswordCloud"))
    End Get
    Set(ByVal value As String)
      _Campo("PasswordCloud") = value
    End Set
  End Property
  Public ReadOnly Property ExeBackup() As Boolean
    Get
      Return CBool(_dr("ExeBackup")) OrElse Administrator
    End Get
  End Property
  Public ReadOnly Property ModBd() As Boolean
    Get
      Return CBool(_dr("ModBd")) OrElse Administrator
    End Get
  End Property
  Public ReadOnly Property SqlQuery() As Boolean
    Get
      Return CBool(_dr("SqlQuery")) OrElse Administrator
    End Get
  End Property
  Public ReadOnly Property ShowTree() As Boolean
    Get
      Return CBool(_dr("ShowTree"))
    End Get
  End Property
  Public ReadOnly Property CloudTOK() As Boolean
    Get
      Return CBool(_dr("CloudTOK"))
    End Get
  End Property
  Public ReadOnly Property ResizeWindow() As Boolean
    Get
      Return _objInt.Setting(Name, "ResizeWindow")
    End Get
  End Property
  Public ReadOnly Property MaximizeWindow() As Boolean
    Get
      Return _objInt.Setting(Name, "MaximizeWindow")
    End Get
  End Property
  Public ReadOnly Property ShowSetupSheet() As Boolean
    Get
      Return _objInt.Setting(Name, "ShowSetupSheet")
    End Get
  End Property
  Public ReadOnly Property ShowFaq() As Boolean
    Get
      Return _objInt.Setting(Name, "ShowFAQ")
    End Get
  End Property

  ''' <summary>Tutti i programmi del registro, con abilitazioni e attributi di questo utente.</summary>
  Public ReadOnly Property Programs() As Collection
    Get
      Return _objInt.UserPrograms(Me)
    End Get
  End Property

  ''' <summary>
  ''' Un codice (codice fiscale o archivio) e' ammesso se l'utente e' amministratore, se per il
  ''' programma non c'e' alcuna restrizione del tipo, o se e' tra quelli registrati.
  ''' </summary>
  Private Function _IsEnabled(ByVal strTipo As String, ByVal strProgKey As String, ByVal strCodice As String) As Boolean
    If Administrator Then Return True
    Dim dr() As DataRow = _objInt.Righe("Codici", "UtenteID = " & ID & " AND ProgKey = " & [Interface].Q(strProgKey) & " AND Tipo = " & [Interface].Q(strTipo))
    Return dr.Length = 0 OrElse dr.Any(Function(r) String.Equals(CStr(r("Codice")), strCodice, StringComparison.OrdinalIgnoreCase))
  End Function

  Public Function IsEnabledCode(ByVal strProgKey As String, ByVal strCodice As String) As Boolean
    Return _IsEnabled("CF", strProgKey, strCodice)
  End Function

  Public Function IsEnabledCatalogue(ByVal strProgKey As String, ByVal strCodice As String) As Boolean
    Return _IsEnabled("CAT", strProgKey, strCodice)
  End Function

  Public Function GetAllFaq(ByVal colFaq As Collection) As Boolean
    For Each dr As DataRow In _objInt.Righe("Faq", "UtenteID = " & ID)
      colFaq.Add(CStr(dr("FaqID")))
    Next
    Return True
  End Function

  Public Function AddNewFaq(ByVal strFaqID As String) As Boolean
    If _objInt.Righe("Faq", "UtenteID = " & ID & " AND FaqID = " & [Interface].Q(strFaqID)).Length = 0 Then
      _objInt._ds.Tables("Faq").Rows.Add(ID, strFaqID)
      _objInt.Save()
    End If
    Return True
  End Function

  Public Overrides Function ToString() As String
    Return Name
  End Function
End Class

''' <summary>
''' Programma del registro; con un utente ne riporta l'abilitazione (Enabled) e gli attributi.
''' </summary>
Public Class ProgramObj
  Private ReadOnly _objInt As [Interface]
  Private ReadOnly _dr As DataRow
  Private ReadOnly _objUser As UserObj

  Friend Sub New(ByVal objInt As [Interface], ByVal dr As DataRow, ByVal objUser As UserObj)
    _objInt = objInt
    _dr = dr
    _objUser = objUser
  End Sub

  Private ReadOnly Property _S(ByVal strNome As String) As String
    Get
      Return CStr(_dr(strNome))
    End Get
  End Property

  Public ReadOnly Property ID() As Integer
    Get
      Return CInt(_dr("ID"))
    End Get
  End Property
  Public ReadOnly Property Key() As String
    Get
      Return _S("Key")
    End Get
  End Property
  Public ReadOnly Property Year() As String
    Get
      Return _S("Year")
    End Get
  End Property
  Public ReadOnly Property Name() As String
    Get
      Return _S("Name")
    End Get
  End Property
  Public ReadOnly Property Title() As String
    Get
      Return _S("Title")
    End Get
  End Property
  Public ReadOnly Property Path() As String
    Get
      Return _S("Path")
    End Get
  End Property
  Public ReadOnly Property CompletePath() As String
    Get
      Return _S("CompletePath")
    End Get
  End Property
  Public ReadOnly Property Drive() As String
    Get
      Return _S("Drive")
    End Get
  End Property
  Public ReadOnly Property ArchiveDrive() As String
    Get
      Return _S("ArchiveDrive")
    End Get
  End Property
  ''' <summary>L'unita' dati impostata sull'interfaccia (DatiDrive) vale per tutti i programmi.</summary>
  Public ReadOnly Property DatiDrive() As String
    Get
      Return If(_objInt.DatiDrive <> "", _objInt.DatiDrive, _S("DatiDrive"))
    End Get
  End Property
  Public ReadOnly Property DbPrefix() As String
    Get
      Return _S("DbPrefix")
    End Get
  End Property
  Public ReadOnly Property FileName() As String
    Get
      Return _S("FileName")
    End Get
  End Property
  Public ReadOnly Property SystemDb() As String
    Get
      Return _S("SystemDb")
    End Get
  End Property
  Public ReadOnly Property XmlFile() As String
    Get
      Return _S("XmlFile")
    End Get
  End Property
  Public ReadOnly Property Icon16x16() As String
    Get
      Return _S("Icon16x16")
    End Get
  End Property
  Public ReadOnly Property Icon24x24() As String
    Get
      Return _S("Icon24x24")
    End Get
  End Property
  Public ReadOnly Property Parameters() As String
    Get
      Return _S("Parameters")
    End Get
  End Property
  Public ReadOnly Property LongRel() As String
    Get
      Return _S("LongRel")
    End Get
  End Property
  Public ReadOnly Property Rel() As String
    Get
      Return _S("Rel")
    End Get
  End Property
  Public ReadOnly Property LastError() As String
    Get
      Return ""
    End Get
  End Property
  Public ReadOnly Property NetProcedure() As Boolean
    Get
      Return CBool(_dr("NetProcedure"))
    End Get
  End Property
  Public ReadOnly Property CreateAppDomain() As Boolean
    Get
      Return CBool(_dr("CreateAppDomain"))
    End Get
  End Property
  Public ReadOnly Property External() As Boolean
    Get
      Return CBool(_dr("External"))
    End Get
  End Property
  Public ReadOnly Property PathRoot() As Boolean
    Get
      Return CBool(_dr("PathRoot"))
    End Get
  End Property
  Public ReadOnly Property Old() As Boolean
    Get
      Return CBool(_dr("Old"))
    End Get
  End Property
  Public ReadOnly Property Show() As Boolean
    Get
      Return CBool(_dr("Show"))
    End Get
  End Property
  Public ReadOnly Property PermEnabled() As Boolean
    Get
      Return CBool(_dr("PermEnabled"))
    End Get
  End Property
  Public ReadOnly Property SectionID() As Integer
    Get
      Return CInt(_dr("SectionID"))
    End Get
  End Property
  Public ReadOnly Property Order() As Integer
    Get
      Return CInt(_dr("Order"))
    End Get
  End Property
  Public ReadOnly Property FamilyID() As Integer
    Get
      Return CInt(_dr("FamilyID"))
    End Get
  End Property
  Public ReadOnly Property CatLenght() As Integer
    Get
      Return CInt(_dr("CatLenght"))
    End Get
  End Property

  Private ReadOnly Property _ProgKey() As String
    Get
      Return Key & Year
    End Get
  End Property

  ''' <summary>Abilitato per l'utente: sempre per l'amministratore, altrimenti secondo Abilitazioni.</summary>
  Public ReadOnly Property Enabled() As Boolean
    Get
      If _objUser Is Nothing Then Return False
      If _objUser.Administrator Then Return True
      Return _objInt.Righe("Abilitazioni", "UtenteID = " & _objUser.ID & " AND ProgKey = " & [Interface].Q(_ProgKey) & " AND Enabled = True").Length > 0
    End Get
  End Property

  Private Function _Attributo(ByVal strNome As String) As DataRow
    If _objUser Is Nothing Then Return Nothing
    Dim dr() As DataRow = _objInt.Righe("Attributi", "UtenteID = " & _objUser.ID & " AND ProgKey = " & [Interface].Q(_ProgKey) & " AND Nome = " & [Interface].Q(strNome))
    Return If(dr.Length = 0, Nothing, dr(0))
  End Function

  ''' <summary>Attributo dell'utente per il programma ("" se non impostato).</summary>
  Public Function GetAttribute(ByVal strNome As String) As Object
    Dim dr As DataRow = _Attributo(strNome)
    Return If(dr Is Nothing, "", dr("Valore"))
  End Function

  Public Function SetAttribute(ByVal strNome As String, ByVal objValore As Object) As Boolean
    If _objUser Is Nothing Then Return False
    Dim dr As DataRow = _Attributo(strNome)
    If dr Is Nothing Then
      _objInt._ds.Tables("Attributi").Rows.Add(_objUser.ID, _ProgKey, strNome, CStr(objValore))
    Else
      dr("Valore") = CStr(objValore)
    End If
    _objInt.Save()
    Return True
  End Function

  ''' <summary>
  ''' Autorizzazione (attributo booleano); non impostata vale quanto l'essere amministratore.
  ''' </summary>
  Public Function GetAttributeEx(ByVal strNome As String) As Boolean
    Dim dr As DataRow = _Attributo(strNome)
    If dr Is Nothing Then Return _objUser IsNot Nothing AndAlso _objUser.Administrator
    Dim strValore As String = CStr(dr("Valore"))
    Return strValore = "-1" OrElse strValore = "1" OrElse String.Equals(strValore, "True", StringComparison.OrdinalIgnoreCase)
  End Function
End Class
