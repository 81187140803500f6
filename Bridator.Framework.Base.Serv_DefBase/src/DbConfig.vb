' Builds and holds the database configuration for one application domain: connection strings, SQL
' engine, drive letters, combo definitions, and the message and zoom datasets. The CreateDbConfig
' and CreateDbConfigExt factories locate ServerConfig.Ini, parse it as INI text in memory with
' IniManagerOnStr, and assemble connection strings through ReplaceConnectionParameter. They then
' load each program's persistence assemblies by reflection through _InvokeMethod, passing the new
' instance so those assemblies can fill it. The finished object is published with LoadDbSetting
' and later fetched with ReadDbSetting, both keyed on one AppDomain data slot. Static helpers also
' drive an external logon step and read hosted-mode settings into an InfoSaas.
Option Strict On
Option Explicit On

Imports System.Xml
Imports Bridator.Framework.Base.Serv_Eccezioni

''' <summary>
''' The Serializable attribute matters when an instance stored with SetData in one AppDomain is read
''' from a different domain through ReadDbSetting(AppDomain). Getting data across domains copies the
''' object by serialization, so every field type must be serializable as well.
''' </summary>
<Serializable()>
Public Class DbConfig


	''' <summary>
	''' The value is chosen from the TipoSql key of ServerConfig.Ini. An empty value or "SQLSERVER"
	''' selects SqlServer, "MYSQL" selects MySql and "POSTGRES" selects Postgree, with the text
	''' compared in upper case. PathScript maps these members to the SQL, MYS and PSG folder
	''' suffixes.
	''' </summary>
	Public Enum enSupportedSql As Integer
		SqlServer
		MySql
		Postgree
	End Enum
       ''' <summary>
       ''' Chooses the drive that CustomPath puts in front of a relative path when DbUnico is true.
       ''' Programma uses DrivePrg, Dati uses DriveDati, and Archivi or any other value uses
       ''' DriveArc.
       ''' </summary>
       Public Enum enDriveType As Integer
           Archivi
           Programma
           Dati
       End Enum
	''' <summary>
	''' Name of the AppDomain data slot that LoadDbSetting writes and ReadDbSetting reads; both must
	''' use the same key.
	''' </summary>
	Private Const _strDB_SETTING As String = "DbCfg"
	Private Const _strNOME_DB_UNICO As String = "BNSTUDIO"
	Private Const _strPK_ID_ARC As String = "PK_IdArc"
	''' <summary>
	''' Used as the title of every PresentazioneException raised by message lookup and message
	''' formatting.
	''' </summary>
	Private Const _strMSG_ERROR As String = "Errore nella fase della lettura dei messaggi"
	''' <summary>
	''' Program keys are compared case-sensitively with Program.Key. They pick the main program
	''' whose config supplies Internal and whose archive path leads to ServerConfig.Ini, and they
	''' map to fixed exe config names in _GetNomeConfig.
	''' </summary>
	Private Const _strID_ITALMENU As String = "ITALMENU"
	''' <summary>
	''' Besides marking a candidate main program, this key turns off connection pooling when it is
	''' passed as strKeyProc to either factory.
	''' </summary>
	Private Const _strID_BACKUP As String = "BACKUPEVOL"
       ''' <summary>
       ''' Public name of the AppDomain data slot that holds the plain SQL password. The factories
       ''' write it whenever SQL authentication is used.
       ''' </summary>
       Public Const DB_SQL_PASSWORD As String = "DbSqlPwd"

	'definizione della combo di supporto
	Private _colCombo As Dictionary(Of String, ComboProgram)
	Private _colTableArc As Dictionary(Of String, Boolean)
	Private _bolDbUnico As Boolean = False
	Private _bolInternal As Boolean = False
	''' <summary>
	''' FoundRowMessagio expects table 0 of this dataset to carry a primary key on the message id,
	''' because it looks rows up with Rows.Find.
	''' </summary>
	Private _dsMessaggi As DataSetBase
	Private _dsZoom As DataSetBase
	Private _enTipoSql As enSupportedSql
	Private _strConnectionString As String
	Private _strDatabaseTAB As String
	''' <summary>
	''' The drive fields hold the raw text given to the setters. The getters append a colon, so an
	''' empty field reads back as ":", which _CreateDbConfig treats as "not set yet".
	''' </summary>
	Private _strDriveArc As String
	Private _strDrivePrg As String
       Private _strDriveDati As String
	Private _strIdStudio As String
       Private _objInfoSaas As InfoSaas
       Private _strConnectionStringFisc As String
       Private _bolFiscaliDBSql As Boolean
       Private _strDbSuffixFisc As String
       Private _strPSW As String
       Private _strProgramExtensionVB6 As String = ""

       Public Shared Function ReadDbSetting() As DbConfig
           Return ReadDbSetting(AppDomain.CurrentDomain)
       End Function

       ''' <summary>
       ''' Returns the instance stored in the domain, or a new default one when the slot is empty.
       ''' The default instance is not stored, so changes made to it are lost unless LoadDbSetting
       ''' is called with it. If the slot holds an object of another type, CType throws
       ''' InvalidCastException.
       ''' </summary>
       Public Shared Function ReadDbSetting(objAppDomain As AppDomain) As DbConfig
           Dim objDbSetting As DbConfig = CType(objAppDomain.GetData(_strDB_SETTING), DbConfig)
           If objDbSetting Is Nothing Then
               objDbSetting = New DbConfig
           End If
           Return objDbSetting
       End Function

	''' <summary>
	''' Stores the reference in the current domain and replaces any earlier instance. Storing
	''' Nothing clears the slot, so the next ReadDbSetting returns fresh defaults.
	''' </summary>
	Public Shared Sub LoadDbSetting(ByVal objConfig As DbConfig)
           AppDomain.CurrentDomain.SetData(_strDB_SETTING, objConfig)
	End Sub
       Public Shared Sub LoadDbSetting(ByVal objConfig As DbConfig, objAppDomain As AppDomain)
           objAppDomain.SetData(_strDB_SETTING, objConfig)
       End Sub

	''' <summary>
	''' Every string field starts as empty rather than Nothing, so the drive getters can call
	''' EndsWith and CustomPath can concatenate them safely on a new instance. _strPSW is left unset
	''' until a factory reads the password. The engine defaults to SqlServer and DbUnico to False.
	''' </summary>
	Public Sub New()
           _colCombo = New Dictionary(Of String, ComboProgram)
           _colTableArc = New Dictionary(Of String, Boolean)
           _dsMessaggi = New DataSetBase
           _dsZoom = New DataSetBase
           _enTipoSql = enSupportedSql.SqlServer
           _strConnectionString = ""
           _strConnectionStringFisc = ""
           _bolFiscaliDBSql = False
           _strDbSuffixFisc = ""
           _strDatabaseTAB = ""
           _strDriveArc = ""
           _strDrivePrg = ""
           _strDriveDati = ""
           _strIdStudio = ""
           _objInfoSaas = New InfoSaas
	End Sub

	Public Property Combo() As Dictionary(Of String, ComboProgram)
		Get
			Return _colCombo
		End Get
		Set(ByVal Value As Dictionary(Of String, ComboProgram))
			_colCombo = Value
		End Set
	End Property

	Public Property ConnectionString() As String
		Get
			Return _strConnectionString
		End Get
		Set(ByVal Value As String)
			_strConnectionString = Value
		End Set
	End Property

       Public Property ConnectionStringFisc() As String
           Get
               Return _strConnectionStringFisc
           End Get
           Set(ByVal Value As String)
               _strConnectionStringFisc = Value
           End Set
       End Property
       Public Property FiscaliDBSql() As Boolean
           Get
               Return _bolFiscaliDBSql
           End Get
           Set(value As Boolean)
               _bolFiscaliDBSql = value
           End Set
       End Property
       Public Property DbSuffixFisc() As String
           Get
               Return _strDbSuffixFisc
           End Get
           Set(ByVal Value As String)
               _strDbSuffixFisc = Value
           End Set
       End Property
	Public Property DatabaseTAB() As String
		Get
			Return _strDatabaseTAB
		End Get
		Set(ByVal Value As String)
			_strDatabaseTAB = Value
		End Set
	End Property

	Public Property DbUnico() As Boolean
		Get
			Return _bolDbUnico
		End Get
		Set(ByVal Value As Boolean)
			_bolDbUnico = Value
		End Set
	End Property

	''' <summary>
	''' The getter appends a colon only when one is missing. "C" reads as "C:", "C:" is returned
	''' unchanged and "" reads as ":". Setting Nothing makes the getter throw NullReferenceException
	''' at EndsWith.
	''' </summary>
	Public Property DriveArc() As String
		Get
			If Not _strDriveArc.EndsWith(":") Then
				Return _strDriveArc & ":"
			Else
				Return _strDriveArc
			End If
		End Get
		Set(ByVal Value As String)
               _strDriveArc = Value
		End Set
       End Property

       Public Property DrivePrg() As String
           Get
               If Not _strDrivePrg.EndsWith(":") Then
                   Return _strDrivePrg & ":"
               Else
                   Return _strDrivePrg
               End If
           End Get
           Set(ByVal Value As String)
               _strDrivePrg = Value
           End Set
       End Property

       Public Property DriveDati() As String
           Get
               If Not _strDriveDati.EndsWith(":") Then
                   Return _strDriveDati & ":"
               Else
                   Return _strDriveDati
               End If
           End Get
           Set(ByVal Value As String)
               _strDriveDati = Value
           End Set
       End Property

	Public Property IdStudio() As String
		Get
			Return _strIdStudio
		End Get
		Set(ByVal Value As String)
               _strIdStudio = Value
		End Set
       End Property

       ''' <summary>
       ''' The getter recreates the object when it was set to Nothing, so callers always receive an
       ''' instance.
       ''' </summary>
       Public Property InformazioniSaas() As InfoSaas
           Get
               If _objInfoSaas Is Nothing Then
                   _objInfoSaas = New InfoSaas
               End If
               Return _objInfoSaas
           End Get
           Set(ByVal Value As InfoSaas)
               _objInfoSaas = Value
           End Set
       End Property

       Public Property [Internal]() As Boolean
           Get
               Return _bolInternal
           End Get
           Set(ByVal Value As Boolean)
               _bolInternal = Value
           End Set
       End Property

       ''' <summary>
       ''' Returns the fixed primary-key column name held in _strPK_ID_ARC. No setter exists, so
       ''' every instance reports the same value.
       ''' </summary>
       Public ReadOnly Property PK_IdArc() As String
           Get
               Return _strPK_ID_ARC
           End Get
       End Property


	Public Property Messaggi() As DataSetBase
		Get
			Return _dsMessaggi
		End Get
		Set(ByVal Value As DataSetBase)
               _dsMessaggi = Value
		End Set
	End Property

       ''' <summary>
       ''' Joins a fixed prefix, a hyphen and IdStudio. When IdStudio is still empty, as it is
       ''' outside DbUnico mode, the result ends with the hyphen.
       ''' </summary>
       Public ReadOnly Property NomeDbUnico() As String
           Get
               Return "BNSTUDIO-" & _strIdStudio
           End Get
       End Property

       Public Property TableArc() As Dictionary(Of String, Boolean)
           Get
               Return _colTableArc
           End Get
           Set(ByVal Value As Dictionary(Of String, Boolean))
               _colTableArc = Value
           End Set
       End Property

	Public Property TipoSql() As enSupportedSql
		Get
			Return _enTipoSql
		End Get
		Set(ByVal Value As enSupportedSql)
               _enTipoSql = Value
		End Set
	End Property

	Public Property Zoom() As DataSetBase
		Get
			Return _dsZoom
		End Get
           Set(ByVal value As DataSetBase)
               _dsZoom = value
           End Set
       End Property

       Public Property PSW() As String
           Get
               Return _strPSW
           End Get
           Set(ByVal value As String)
               _strPSW = value
           End Set
       End Property
       Public Property ProgramExtensionVB6() As String
           Get
               Return _strProgramExtensionVB6
           End Get
           Set(ByVal value As String)
               _strProgramExtensionVB6 = value
           End Set
       End Property
	''' <summary>
	''' Builds a path relative to the caller's base folder. DbUnico true with MySql gives
	''' "Database\Script\UNI_MYS\", and DbUnico false with SqlServer gives
	''' "Database\Script\SEP_SQL\". The result always ends with a separator.
	''' </summary>
	Public Function PathScript() As String
		Dim strPath As String = "Database\Script\"

		If _bolDbUnico Then
			strPath &= "UNI_"
		Else
			strPath &= "SEP_"
		End If

		Select Case _enTipoSql
			Case enSupportedSql.MySql
				strPath &= "MYS"
			Case enSupportedSql.Postgree
				strPath &= "PSG"
			Case enSupportedSql.SqlServer
				strPath &= "SQL"
		End Select

		Return strPath & "\"

	End Function

	''' <summary>
	''' Returns the shared parent of the folders that PathScript builds, without the mode or engine
	''' part.
	''' </summary>
	Public Function PathXmlDb() As String
		Return "Database\Script\"
	End Function

	Public Function PathTempUser() As String

		Return IO.Path.GetTempPath
	End Function

	Public Function PathSpecialFolder(ByVal folder As Environment.SpecialFolder) As String
		Return Environment.GetFolderPath(folder)
       End Function

       ''' <summary>
       ''' Passes the application base directory through CustomPath, so the result follows the
       ''' configured drive letters and not the drive the program actually runs from.
       ''' </summary>
       Public Function BaseDirectory(ByVal DriveType As enDriveType) As String
           Return CustomPath(AppDomain.CurrentDomain.BaseDirectory, DriveType)
       End Function
	''' <summary>
	''' Keeps only the part of strPath after its first colon. When there is no colon, it keeps the
	''' part starting at "\EVOL-STD". When neither is found, the path is returned unchanged and no
	''' folder is created. For example, "D:\EVOL-STD\Bin\" is cut to "\EVOL-STD\Bin\", and
	''' "\\srv\share\EVOL-STD\Bin" is cut to "\EVOL-STD\Bin".
	''' </summary>
	Public Function CustomPath(ByVal strPath As String, ByVal DriveType As enDriveType) As String
		Dim intPos As Integer

		intPos = strPath.IndexOf(":")
		If intPos > -1 Then
			strPath = strPath.Substring(intPos + 1)
		Else
			intPos = strPath.IndexOf("\EVOL-STD")
			If intPos > -1 Then
				strPath = strPath.Substring(intPos)
			Else
				Return strPath
			End If
		End If

		' Outside DbUnico mode, DrivePrg is used whatever DriveType is, and no folder is created.
		' With DrivePrg "P" and "\EVOL-STD\Bin\", the result is "P:\EVOL-STD\Bin\".
		If Not _bolDbUnico Then
               Return DrivePrg & strPath
           Else
                   Dim sTmp As String
                   ' In DbUnico mode, the drive depends on DriveType. Dati with DriveDati "E"
                   ' turns "\EVOL-STD\Bin\" into "E:\EVOL-STD\Bin\".
                   If DriveType = enDriveType.Programma Then
                       sTmp = DrivePrg & strPath
                   ElseIf DriveType = enDriveType.Dati Then
                       sTmp = DriveDati & strPath
                   Else
                       sTmp = DriveArc & strPath
                   End If

                   ' Creating the folder is a side effect of resolving the path, and any IO
                   ' exception it raises reaches the caller.
                   If Not System.IO.Directory.Exists(sTmp) Then IO.Directory.CreateDirectory(sTmp)
                   Return sTmp
               End If

	End Function

	''' <summary>
	''' The ByVal copy of the name is upper-cased before the lookup, so callers may pass any case.
	''' Programs are scanned in the dictionary's enumeration order, and the first one whose
	''' ComboFields holds the name wins. Nothing means no program knows the database. A Nothing name
	''' throws at ToUpper.
	''' </summary>
	Public Function GetComboProgram(ByVal strDbName As String) As ComboProgram
           Dim objComboProg As ComboProgram
           strDbName = strDbName.ToUpper
           For Each objComboProg In _colCombo.Values
               If objComboProg.ComboFields.ContainsKey(strDbName) Then
                   Return objComboProg
               End If
           Next
           Return Nothing
       End Function

       ''' <summary>
       ''' Finds the owning program by database name alone and returns an empty dictionary when
       ''' there is none. The database name is passed on in the caller's original case, because
       ''' GetComboProgram upper-cases only its own copy.
       ''' </summary>
       Public Function GetComboItems(ByVal strDbName As String, _
                                       ByVal strTableName As String, _
                                       ByVal strColumnName As String) _
                                       As Dictionary(Of String, String)

           Dim objComboProgram As ComboProgram = GetComboProgram(strDbName)
           If objComboProgram Is Nothing Then
               Return New Dictionary(Of String, String)
           Else
               Return objComboProgram.GetComboItems(strDbName, strTableName, strColumnName)
           End If
       End Function
       ''' <summary>
       ''' Looks up the program by exact namespace key. The dictionary built in New uses the default
       ''' ordinal, case-sensitive comparer. An unknown namespace gives an empty dictionary, never
       ''' Nothing.
       ''' </summary>
       Public Function GetComboItems(ByVal strProgramNs As String, _
                                       ByVal strDbName As String, _
                                       ByVal strTableName As String, _
                                       ByVal strColumnName As String) _
                                       As Dictionary(Of String, String)

           If Not _colCombo.ContainsKey(strProgramNs) Then
               Return New Dictionary(Of String, String)
           Else
               Dim objComboProgram As ComboProgram = _colCombo(strProgramNs)
               Return objComboProgram.GetComboItems(strDbName, strTableName, strColumnName)
           End If
       End Function
	''' <summary>
	''' Returns Nothing for an unknown database, while the namespace overload below returns a new
	''' empty ComboField in the same situation. Callers must handle both outcomes.
	''' </summary>
	Public Function GetComboField(ByVal strDbName As String, _
					   ByVal strTableName As String, _
			   ByVal strColumnName As String) _
			   As ComboField

		Dim objComboProgram As ComboProgram = GetComboProgram(strDbName)
		If objComboProgram Is Nothing Then
			Return Nothing
		Else
			Return objComboProgram.GetComboField(strDbName, strTableName, strColumnName)
		End If
	End Function
       ''' <summary>
       ''' An unknown namespace yields an empty ComboField instance instead of Nothing, unlike the
       ''' overload that looks up by database name.
       ''' </summary>
       Public Function GetComboField(ByVal strProgramNs As String, _
                       ByVal strDbName As String, _
                       ByVal strTableName As String, _
                       ByVal strColumnName As String) _
                       As ComboField
           If Not _colCombo.ContainsKey(strProgramNs) Then
               Return New ComboField
           Else
               Dim objComboProgram As ComboProgram = _colCombo(strProgramNs)
               Return objComboProgram.GetComboField(strDbName, strTableName, strColumnName)
           End If
       End Function

	''' <summary>
	''' Returns all combo fields of one table, or an empty dictionary when no program claims the
	''' database. Callers can enumerate the result without a null check.
	''' </summary>
	Public Function GetComboFieldTable(ByVal strDbName As String, _
					   ByVal strTableName As String) _
					   As Dictionary(Of String, ComboField)

		Dim objComboProgram As ComboProgram = GetComboProgram(strDbName)
		If objComboProgram Is Nothing Then
			Return New Dictionary(Of String, ComboField)
		Else
			Return objComboProgram.GetComboFieldTable(strDbName, strTableName)
		End If
	End Function
       ''' <summary>
       ''' Same as the previous overload, but the program is chosen by namespace key instead of by
       ''' scanning the database names.
       ''' </summary>
       Public Function GetComboFieldTable(ByVal strProgramNs As String, _
                        ByVal strDbName As String, _
                        ByVal strTableName As String) _
                        As Dictionary(Of String, ComboField)

           If Not _colCombo.ContainsKey(strProgramNs) Then
               Return New Dictionary(Of String, ComboField)
           Else
               Dim objComboProgram As ComboProgram = _colCombo(strProgramNs)
               Return objComboProgram.GetComboFieldTable(strDbName, strTableName)
           End If
       End Function

	''' <summary>
	''' Returns "" when the program or the value is unknown, so a missing code and a code with an
	''' empty description look the same. The value must match a dictionary key exactly.
	''' </summary>
	Public Function GetComboDescription(ByVal strDbName As String, _
										ByVal strTableName As String, _
										ByVal strColumnName As String, _
										ByVal strValue As String) _
										As String
		Dim objComboProgram As ComboProgram = GetComboProgram(strDbName)
		Dim colItems As Dictionary(Of String, String)

		If objComboProgram Is Nothing Then
			Return ""
		Else
			' GetComboItems repeats the program search that was just done. The earlier check only
			' decides whether "" is returned before building the item list.
			colItems = GetComboItems(strDbName, strTableName, strColumnName)
			If Not colItems.ContainsKey(strValue) Then
				Return ""
			Else
				Return colItems.Item(strValue)
			End If
		End If
       End Function

       ''' <summary>
       ''' Unlike GetComboDescription, this asks the program for items by table and column only,
       ''' through the two-argument GetComboItems, and does not pass the database name.
       ''' </summary>
       Public Function GetComboDescriptionForReport(ByVal strDbName As String, _
                                           ByVal strTableName As String, _
                                           ByVal strColumnName As String, _
                                           ByVal strValue As String) _
                                           As String

           Dim objComboProgram As ComboProgram = GetComboProgram(strDbName)
           Dim colItems As Dictionary(Of String, String)

           If objComboProgram Is Nothing Then
               Return ""
           Else
               colItems = objComboProgram.GetComboItems(strTableName, strColumnName)
               If Not colItems.ContainsKey(strValue) Then
                   Return ""
               Else
                   Return colItems.Item(strValue)
               End If
           End If
       End Function
       ''' <summary>
       ''' Selects the program by namespace key and then behaves like the database-name overload.
       ''' Both an unknown namespace and an unknown value give "".
       ''' </summary>
       Public Function GetComboDescription(ByVal strProgramNs As String, _
                                           ByVal strDbName As String, _
                                           ByVal strTableName As String, _
                                           ByVal strColumnName As String, _
                                           ByVal strValue As String) _
                                           As String
           If Not _colCombo.ContainsKey(strProgramNs) Then
               Return ""
           Else
               Dim objComboProgram As ComboProgram = _colCombo(strProgramNs)
               Dim colItems As Dictionary(Of String, String)
               colItems = objComboProgram.GetComboItems(strDbName, strTableName, strColumnName)
               If Not colItems.ContainsKey(strValue) Then
                   Return ""
               Else
                   Return colItems.Item(strValue)
               End If
           End If
       End Function

       ''' <summary>
       ''' Looks up a named combo definition instead of a table column. An empty value returns ""
       ''' before any search is made. The definition name is upper-cased before the lookup, but the
       ''' item key is matched exactly as given, and the item's Description is returned.
       ''' </summary>
       Public Function GetComboDescription(ByVal strNomeDatabase As String, _
                                           ByVal strComboDefinition As String, _
                                           ByVal strValue As String) _
                                           As String
           Dim objComboProgram As ComboProgram
           Dim objComboItems As Dictionary(Of String, ComboItem)
           If strValue = "" Then Return ""
           objComboProgram = GetComboProgram(strNomeDatabase)

           If objComboProgram Is Nothing Then
               Return ""
           Else
               strComboDefinition = strComboDefinition.ToUpper
               If Not objComboProgram.Definitions.ContainsKey(strComboDefinition) Then
                   Return ""
               Else
                   objComboItems = objComboProgram.Definitions.Item(strComboDefinition).Items
                   If Not objComboItems.ContainsKey(strValue) Then
                       Return ""
                   Else
                       Return objComboItems.Item(strValue).Description
                   End If
               End If
           End If
       End Function

	''' <summary>
	''' Raises PresentazioneException in three cases: the dataset is missing or has no tables, table
	''' 0 has no rows, or the id is not found. Any exception from Rows.Find, such as the one raised
	''' when table 0 has no primary key, is swallowed and reported as "not found".
	''' </summary>
	Public Overloads Function FoundRowMessagio( _
			ByVal strPK_ID As String) _
			As DataRow

		Dim objRow As DataRow = Nothing

		If Messaggi Is Nothing OrElse Messaggi.Tables.Count = 0 Then
			Throw New PresentazioneException(_strMSG_ERROR, "Il dataset dei messaggi risulta vuoto")
		End If

		If Messaggi.Tables(0).Rows.Count = 0 Then
			Throw New PresentazioneException(_strMSG_ERROR, "Non esite nessun messaggio preimpostato")
		End If

		Try
			' Rows.Find works on the table's primary key. When the key has a type other than
			' String, the id is converted to that type, and a failed conversion also ends up as
			' "not found".
			objRow = Messaggi.Tables(0).Rows.Find(strPK_ID)
		Catch ex As Exception
			'non fare nulla
		End Try

		If objRow Is Nothing Then
			Throw New PresentazioneException(_strMSG_ERROR, String.Format("Id {0} del messaggio non trovato", strPK_ID))

		End If

		Return objRow
	End Function

	''' <summary>
	''' Reads the message text from column S520_Text of the row found, then formats it. An unknown
	''' id throws before any formatting.
	''' </summary>
	Public Function TextMessaggioById(ByVal strIdMessaggio As String, _
		   ByVal ParamArray aParam() As String) As String
		Dim objRow As DataRow = FoundRowMessagio(strIdMessaggio)
		Return TextMessaggio(objRow("S520_Text").ToString, aParam)
	End Function

	''' <summary>
	''' Turns stored message text into display text. "Value [#1][CRLF]  in [#2] of [#3]" with
	''' parameters "x" and "y" is split at [CRLF], each piece loses its leading blanks, and the
	''' pieces are joined with NewLine to give "Value [#1]" + NewLine + "in [#2] of [#3]". The
	''' placeholders [#1] and [#2] then become "x" and "y". The unfilled [#3] is removed, so the
	''' result is "Value x" + NewLine + "in y of ".
	''' </summary>
	Public Shared Function TextMessaggio(ByVal strText As String, ByVal ParamArray aParam() As String) As String
		Try
			Dim astrRows() As String
               Dim lRow As Integer
               Dim lCh As Integer
               Dim strParam As String = ""
			astrRows = Split(strText, "[CRLF]")
			If astrRows.Length > 0 Then
				strText = ""
				For lRow = 0 To UBound(astrRows)
                       strText &= astrRows(lRow).TrimStart()
					If lRow < UBound(astrRows) Then strText &= ControlChars.NewLine
				Next
			End If

			If strText.IndexOf("[#") > -1 Then
                   ' Placeholders are numbered from 1 and replaced in order. When a parameter
                   ' value itself contains a later placeholder such as "[#2]", that text is
                   ' replaced in the next pass too. Parameters beyond those the text uses are
                   ' ignored.
                   For lRow = 0 To aParam.Length - 1
                       strText = strText.Replace("[#" & (lRow + 1).ToString & "]", aParam(lRow))
                   Next
			End If

               ' Visualizzo i parametri non valorizzati per intero

               lRow = strText.IndexOf("[#")
               ' Removes each leftover placeholder, taking the text from "[#" up to the next "]".
               ' If a "[#" has no closing bracket after it, Substring gets a negative length and
               ' throws, and the catch below turns that into a PresentazioneException.
               While Not lRow = -1
                   lCh = strText.IndexOf("]", lRow)
                   strParam = strText.Substring(lRow, lCh - lRow).Trim
                   strText = strText.Replace(strParam & "]", "")
                   lRow = strText.IndexOf("[#")
               End While
               Return strText
		Catch Exc As Exception
			Throw New PresentazioneException(_strMSG_ERROR, "Si è verificato un errore durante la creazione del testo del messaggio", Exc)

		End Try

	End Function

	''' <summary>
	''' All CreateDbConfig overloads delegate to _CreateDbConfig. An omitted main path becomes
	''' String.Empty, an omitted InfoSaas becomes Nothing, and interop mode is off unless the last
	''' overload asks for it.
	''' </summary>
	Public Shared Function CreateDbConfig(ByVal strKeyProc As String, _
										  ByVal dsMsg As DataSetBase, _
										  ByVal bolDisplayMsg As Boolean) _
										As DbConfig

		Return _CreateDbConfig(strKeyProc, String.Empty, dsMsg, bolDisplayMsg, Nothing, False)
	End Function
       Public Shared Function CreateDbConfig(ByVal strKeyProc As String, _
                                             ByVal dsMsg As DataSetBase, _
                                             ByVal bolDisplayMsg As Boolean, _
                                             ByVal objInfoSaas As InfoSaas) _
                                           As DbConfig

           Return _CreateDbConfig(strKeyProc, String.Empty, dsMsg, bolDisplayMsg, objInfoSaas, False)
       End Function
	Public Shared Function CreateDbConfig(ByVal strKeyProc As String, _
										  ByVal strMainPath As String, _
										  ByVal dsMsg As DataSetBase, _
										  ByVal bolDisplayMsg As Boolean) _
										As DbConfig

		Return _CreateDbConfig(strKeyProc, strMainPath, dsMsg, bolDisplayMsg, Nothing, False)

       End Function
       Public Shared Function CreateDbConfig(ByVal strKeyProc As String, _
                                         ByVal strMainPath As String, _
                                         ByVal dsMsg As DataSetBase, _
                                         ByVal bolDisplayMsg As Boolean, _
                                         ByVal objInfoSaas As InfoSaas) _
                                       As DbConfig

           Return _CreateDbConfig(strKeyProc, strMainPath, dsMsg, bolDisplayMsg, objInfoSaas, False)

       End Function

       ''' <summary>
       ''' The only public overload that can turn on interop mode. In that mode, the reading of
       ''' Internal is skipped and only the program whose key equals strKeyProc is processed.
       ''' </summary>
       Public Shared Function CreateDbConfig(ByVal strKeyProc As String, _
                                             ByVal strMainPath As String, _
                                             ByVal dsMsg As DataSetBase, _
                                             ByVal bolDisplayMsg As Boolean, _
                                             ByVal objInfoSaas As InfoSaas, _
                                             ByVal bolInteropDBSql As Boolean) _
                                           As DbConfig


           Return _CreateDbConfig(strKeyProc, strMainPath, dsMsg, bolDisplayMsg, objInfoSaas, bolInteropDBSql)

       End Function

       ''' <summary>
       ''' Runs in this order: find the main program, read Internal from bridator config, let hosted
       ''' mode rewrite ServerConfig.Ini, build the connection strings from that file, then load
       ''' each program's tables, combos, messages and zoom by reflection. A missing
       ''' ServerConfig.Ini throws AccessoRisorseException.
       ''' </summary>
       Private Shared Function _CreateDbConfig(ByVal strKeyProc As String, _
                                               ByVal strMainPath As String, _
                                               ByVal dsMsg As DataSetBase, _
                                               ByVal bolDisplayMsg As Boolean, _
                                               ByVal objInfoSaas As InfoSaas, _
                                               Optional ByVal bolInteropDBSql As Boolean = False) _
                                           As DbConfig

           'imposto algune variabili private utilizzare per ottenere le info di ItalMenu
           Dim objConfig As New DbConfig
           ' The program list comes from GestUteRidotta.GetProcedureNet. Its entries supply keys,
           ' drives and folders for both loops below.
           Dim colPrograms As List(Of GestUteRidotta.Program)
           Dim objProgram As GestUteRidotta.Program

           colPrograms = GestUteRidotta.GetProcedureNet(strMainPath, bolDisplayMsg, objInfoSaas, bolInteropDBSql)

           Dim strMainCfg As String = String.Empty
           Dim strMainPathNoSev As String = String.Empty
           Dim strMainCfgNoSev As String = String.Empty

           ' A program with the _strID_ITALMENU key stops the search at once. A _strID_BACKUP
           ' entry is taken, but the loop goes on, so a later _strID_ITALMENU entry replaces it
           ' and, among several backup entries, the last one wins. When neither key is found, both
           ' paths stay empty.
           For Each objProgram In colPrograms
               If objProgram.Key = _strID_ITALMENU Then
                   strMainCfg = objProgram.PathWithDrive & _GetNomeConfig(_strID_ITALMENU)
                   ' The folder for ServerConfig.Ini is the program's archive drive plus its
                   ' CompletePath, cut by _GetMainPathWithDrive to the root and first folder. For
                   ' example, "D:\EVOL\Prog\" becomes "D:\EVOL\".
                   strMainPathNoSev = _GetMainPathWithDrive(objProgram.ArchiveDrive & objProgram.CompletePath)
                   Exit For
               ElseIf objProgram.Key = _strID_BACKUP Then
                   strMainCfg = objProgram.PathWithDrive & _GetNomeConfig(_strID_BACKUP)
                   strMainPathNoSev = _GetMainPathWithDrive(objProgram.ArchiveDrive & objProgram.CompletePath)
               End If
           Next

           'Configurazione dell'instance per interop DBSql
           If bolInteropDBSql Then
               'Continuo dopo il ciclo
           Else
               ' In interop mode, and whenever no main config file exists, this block is skipped
               ' and Internal keeps its default False.
               If strMainCfg <> String.Empty AndAlso IO.File.Exists(strMainCfg) Then

                   Dim objXmlDocCfg As XmlDocument = New XmlDocument
                   objXmlDocCfg.PreserveWhitespace = False
                   objXmlDocCfg.XmlResolver = Nothing

                   Try
                       ' The main config text is cached in the AppDomain under "FILE_" plus bridator
                       ' path. Later calls in the same domain use the cached XML and do not see
                       ' edits to the file.
                       Dim obj As Object = AppDomain.CurrentDomain.GetData("FILE_" & strMainCfg)

                       If obj Is Nothing Then
                           objXmlDocCfg.Load(strMainCfg)
                           AppDomain.CurrentDomain.SetData("FILE_" & strMainCfg, objXmlDocCfg.OuterXml)
                       Else
                           objXmlDocCfg.LoadXml(obj.ToString)
                       End If

                       Dim strVal As String = String.Empty

                       strVal = _LeggiValoreXml(objXmlDocCfg, _
                                               "Internal", "appSettings")

                       If strVal <> String.Empty Then
                           ' CType to Boolean accepts "True", "False" and numeric text. Any other
                           ' value throws, and the catch below reports it as a read error of the
                           ' config file.
                           objConfig.Internal = CType(strVal, Boolean)
                       End If
                   Catch ex As Exception
                       Throw New AccessoRisorseException( _
                               String.Format("Errore nella lettura del file {0}", strMainCfg), _
                                   ex)
                   Finally
                       objXmlDocCfg = Nothing
                   End Try
               End If
           End If

           If strMainPathNoSev <> String.Empty Then
               ' This path is both the file read below and the file that _CheckServerConfigIni may
               ' rewrite in hosted mode.
               strMainCfgNoSev = IO.Path.Combine(strMainPathNoSev, "ServerConfig" & ".Ini")
           End If

           ' In hosted mode, ServerConfig.Ini is checked and rewritten from the InfoSaas values
           ' before it is read. Moving this call after the read would build the connection from
           ' stale settings. The given InfoSaas also replaces the default instance on the config.
           If Not objInfoSaas Is Nothing AndAlso objInfoSaas.SetupSaas Then
               objConfig.InformazioniSaas = objInfoSaas
               _CheckServerConfigIni(objInfoSaas, strMainPathNoSev)
           End If

           If strMainCfgNoSev <> String.Empty AndAlso IO.File.Exists(strMainCfgNoSev) Then
               Dim bytesFile() As Byte
               Dim strContent As String = String.Empty

               Try
                   bytesFile = My.Computer.FileSystem.ReadAllBytes(strMainCfgNoSev)
                   ' Encoding.Default is the system ANSI code page, the same encoding
                   ' _CheckServerConfigIni uses when it writes the file, so both sides agree on
                   ' non-ASCII text.
                   strContent = System.Text.Encoding.Default.GetString(bytesFile)
               Catch ex As Exception
                   Throw New AccessoRisorseException( _
                   String.Format("Errore nella lettura del file {0}", strMainCfgNoSev), _
                   ex)

               End Try

               Dim strSection As String = String.Empty
               Dim strKey As String = String.Empty
               Dim strValue As String = String.Empty
               Dim strInstanceName As String = String.Empty
               Dim strConnectionString As String = String.Empty
               Dim strConnectionStringFisc As String = String.Empty

               Dim bolDbUnico As Boolean
               Dim bolIntegratedAuth As Boolean

               strSection = "Instance"
               strKey = "Name"
               strValue = String.Empty

               ' Every lookup starts with strValue set to String.Empty, because IniManagerOnStr
               ' leaves the value unchanged when a key is missing.
               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

               ' A missing instance name falls back to a fixed default. The name then serves both
               ' as the INI section for every later key and as the instance part of Data Source.
               strInstanceName = IIf(strValue.Length = 0, "GARLALOR", strValue).ToString

               strSection = strInstanceName
               strKey = "DbUnico"
               strValue = String.Empty
               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

               ' Y, YES and TRUE are accepted in any case. Any other value, including a missing
               ' key, means separate databases.
               bolDbUnico = (strValue.ToUpper = "Y" OrElse strValue.ToUpper = "YES" OrElse strValue.ToUpper = "TRUE")

               objConfig.DbUnico = bolDbUnico

               strKey = "TipoSql"
               strValue = String.Empty
               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

			' The matching template sets TipoSql and provides a connection string with empty Data
			' Source, User ID and Password slots. ReplaceConnectionParameter fills those slots
			' below. Unsupported text throws ApplicationException.
			Select Case strValue.ToUpper
				Case "SQLSERVER", ""
					objConfig.TipoSql = enSupportedSql.SqlServer
                       strConnectionString = "Application Name = BRIDATOR; Connect Timeout = 300; Connection Lifetime = 0; " & _
                           "Connection Reset = true; Current Language = ; Data Source = ; Enlist = true; " & _
                           "Integrated Security = false; Max Pool Size = 100; Min Pool Size = 0; Network Library = dbmssocn; " & _
                           "Packet Size = 8192; Password = ; Persist Security Info = false; Pooling = true; " & _
                           "User ID = ; Workstation ID = the local computer name"
                   Case "MYSQL"
                       objConfig.TipoSql = enSupportedSql.MySql
                       strConnectionString = "Connect Timeout = 15; Connection Lifetime = 0; " & _
                           "Data Source = ; Max Pool Size = 100; Min Pool Size = 0; Password = ; " & _
                           "Character Set = latin1; Pooling = true; Unicode = true; User ID = "
                   Case "POSTGRES"
                       objConfig.TipoSql = enSupportedSql.Postgree
                       strConnectionString = "Connect Timeout = 15; Connection Lifetime = 0; " & _
                           "Data Source = ; Max Pool Size = 100; Min Pool Size = 0; Password = ; " & _
                           "Pooling = true; Unicode = true; User ID = "

				Case Else
					Throw New System.ApplicationException("Il Tipo Sql deve essere uno dei seguenti valori: " + _
														  "SqlServer o MySql o Postgres")
			End Select

               ' The fiscal string is copied here, so it shares type, pooling, authentication and
               ' user with the main one. Bridator Data Source is set only when DbUnico is true;
               ' otherwise it stays empty.
               strConnectionStringFisc = strConnectionString

               'Se il tipo DB è diverso da DB unico allora il tipo Sql non può essere Postgres
               If Not bolDbUnico AndAlso objConfig.TipoSql = enSupportedSql.Postgree Then
                   ' Postgres is allowed only in DbUnico mode. Checking after the Select means an
                   ' unknown engine name fails first, with its own message.
                   Throw New System.ApplicationException("Il TipoSql = Postgres è utilizzabile solo con il DbUnico = True")
               End If

               If strKeyProc = _strID_BACKUP Then
                   ' Nei pc cliente viene incapsulato nella chiave singleton una connessione al database
                   ' il costruttore singleton non viene eseguito più di una volta e di conseguenza il programma va in timeout a causa del pooling.
                   'In questo modo invece si evita che la connessione venga mantenuta
                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "Pooling", "false")
                   strConnectionStringFisc = ReplaceConnectionParameter(strConnectionStringFisc, "Pooling", "false")
               End If


               strKey = "MachineName"
               strValue = String.Empty
               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

               ' The instance name "0" means no named instance. MachineName "SRV" gives Data
               ' Source "SRV", while instance "INST" gives "SRV\INST". A missing MachineName
               ' leaves "\INST", or an empty source for instance "0".
               If strInstanceName = "0" Then
                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "Data Source", strValue)
               Else
                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "Data Source", strValue & "\" & strInstanceName)
               End If

               If bolDbUnico Then
                   'Aggiungo le informazioni sul DB fiscale
                   strKey = "MachineNameFisc"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

                   ' The fiscal server is combined with the same instance name as the main server,
                   ' so both must live under the same instance naming.
                   If strInstanceName = "0" Then
                       strConnectionStringFisc = ReplaceConnectionParameter(strConnectionStringFisc, "Data Source", strValue)
                   Else
                       strConnectionStringFisc = ReplaceConnectionParameter(strConnectionStringFisc, "Data Source", strValue & "\" & strInstanceName)
                   End If

               End If


               ' IntegratedAuth is read only for SQL Server. For the other engines
               ' bolIntegratedAuth stays False, so a SQL user is always set for them.
               If objConfig.TipoSql = enSupportedSql.SqlServer Then
                   strKey = "IntegratedAuth"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

                   bolIntegratedAuth = (strValue.ToUpper = "Y" OrElse strValue.ToUpper = "YES" OrElse strValue.ToUpper = "TRUE")

                   If bolIntegratedAuth Then
                       strConnectionString = ReplaceConnectionParameter(strConnectionString, "Integrated Security", "true")
                       strConnectionStringFisc = ReplaceConnectionParameter(strConnectionStringFisc, "Integrated Security", "true")
                   End If

               End If

               If bolDbUnico Then
                   strKey = "CodiceStudio"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)
                   ' CodiceStudio is stored in the INI through Encryption.WordEncryption. Mode 2
                   ' is applied here before the value becomes IdStudio, which NomeDbUnico then
                   ' uses.
                   objConfig.IdStudio = Encryption.WordEncryption(strValue, 2)

                   strKey = "DbSuffixFisc"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)
                   objConfig.DbSuffixFisc = strValue

               End If

               ' With SQL authentication, the user defaults to "sa" when SqlUser is missing or
               ' empty. The same user is written into both connection strings.
               If Not bolIntegratedAuth Then
                   strKey = "SqlUser"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

                   strValue = IIf(strValue.Length = 0, "sa", strValue).ToString

                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "User ID", strValue)
                   strConnectionStringFisc = ReplaceConnectionParameter(strConnectionStringFisc, "User ID", strValue)

                   strKey = "SqlPwd"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)
                   ' The password stays out of the connection string. Bridator text goes into
                   ' AppDomain data under DB_SQL_PASSWORD, and PSW holds bridator UTF-8 bytes in
                   ' Base64, so "abc" becomes "YWJj".
                   AppDomain.CurrentDomain.SetData(DB_SQL_PASSWORD, strValue)

                   objConfig.PSW = Convert.ToBase64String( _
                     System.Text.Encoding.UTF8.GetBytes(strValue))

               End If

               ' Both strings are assigned only after every replacement is done, so a throw above
               ' leaves the caller with no config at all.
               objConfig.ConnectionString = strConnectionString
               objConfig.ConnectionStringFisc = strConnectionStringFisc
           Else
               ' Also reached when the main program was not found, because the INI path is then
               ' empty.
               Throw New Bridator.Framework.Base.Serv_Eccezioni.AccessoRisorseException( _
                       String.Format("Errore nella lettura del file {0}" & ControlChars.NewLine & _
                                     "Il file è assente. Non è possibile eseguire la configurazione dell'applicazione", _
                                     strMainCfgNoSev))

           End If

           ' The second pass loads per-program metadata into objConfig. For the current program
           ' only, it also loads messages and zoom. Drive letters are taken from the first
           ' eligible program.
           For Each objProgram In colPrograms

               'Nel caso di interop DBSql leggo solo le informazioni
               'del programma corrente che è stato inviato in input
               If bolInteropDBSql AndAlso objProgram.Key <> strKeyProc Then
                   Continue For
               End If
               ' The two prototype keys, compared in upper case, carry no combos and are skipped
               ' entirely. They do not even set drive letters.
               If objProgram.Key.ToUpper = "PROTOTIPO" OrElse objProgram.Key.ToUpper = "PROTOTIPOFISC" Then
                   'nessuna combo presente
               Else
                   'Recupero delle info per i drive definiti
                   If String.IsNullOrEmpty(objConfig.DrivePrg) OrElse objConfig.DrivePrg = ":" Then objConfig.DrivePrg = objProgram.Drive
                   If String.IsNullOrEmpty(objConfig.DriveArc) OrElse objConfig.DriveArc = ":" Then objConfig.DriveArc = objProgram.ArchiveDrive


                   ' In hosted mode the data drive comes from the program's DatiDrive. Otherwise
                   ' it reuses the archive drive.
                   If Not objInfoSaas Is Nothing AndAlso objInfoSaas.SetupSaas Then
                       If String.IsNullOrEmpty(objConfig.DriveDati) OrElse objConfig.DriveDati = ":" Then objConfig.DriveDati = objProgram.DatiDrive
                   Else
                       If String.IsNullOrEmpty(objConfig.DriveDati) OrElse objConfig.DriveDati = ":" Then objConfig.DriveDati = objProgram.ArchiveDrive
                   End If


                   Dim strPathCfg As String
                   strPathCfg = objProgram.PathWithDrive & _GetNomeConfig(objProgram.Key)

                   ' A program without a config file, or with one that fails to parse as XML, is
                   ' skipped without error. Only XmlException is caught here, so IO errors during
                   ' Load reach the caller.
                   If Not IO.File.Exists(strPathCfg) Then
                       'Can't do much
                       Continue For
                   End If

                   Dim bolOk As Boolean = True

                   Dim objXmlDoc As XmlDocument = New XmlDocument
                   objXmlDoc.PreserveWhitespace = False
                   objXmlDoc.XmlResolver = Nothing
                   Try
                       objXmlDoc.Load(strPathCfg)
                   Catch ex As XmlException
                       bolOk = False
                   End Try

                   If Not bolOk Then Continue For

                   Dim strPrefNameSpace As String
                   ' PrefNameSpace is the assembly-name prefix for the program's persistence,
                   ' message and zoom assemblies. Without it the program is skipped.
                   strPrefNameSpace = _LeggiValoreXml(objXmlDoc, "PrefNameSpace", "appSettings")

                   If strPrefNameSpace = String.Empty Then
                       Continue For
                   End If

                   'Avendo il prefisso del namespace di Bridator.Sviluppo.Client.Pres_Client
                   'posso cercare i prefissi di tutte le altre assembly a parte Base.V_Cfg
                   Try
                       Dim strRoot As String
                       Dim obj As Object

                       If bolInteropDBSql Then
                           'SONO ARRIVATO QUI CON LA CLASSE OPENN

                       Else
                           'Carico nel domonio corrente le definizioni dei database e la combo
                           strRoot = strPrefNameSpace & ".Base.Serv_Persistenza"

                           ' Both methods run on a fresh InfoProgram instance taken from the
                           ' program's Serv_Persistenza assembly, and each receives objConfig to
                           ' fill. Tables are loaded before combo definitions.
                           _InvokeMethod( _
                           objProgram.Drive & objProgram.CompletePath & _
                               strRoot & ".dll", _
                               strRoot & ".InfoProgram", "LoadTablesArchivi", _
                               Nothing, _
                               New Object() {objConfig})

                           _InvokeMethod(objProgram.Drive & objProgram.CompletePath & strRoot & _
                                           ".dll", _
                                           strRoot & ".InfoProgram", "LoadComboDefinitions", _
                                           Nothing, _
                                           New Object() {objConfig})
                       End If


                       ' Programs other than strKeyProc contribute only tables and combos. Only
                       ' the current program contributes messages and zoom.
                       If objProgram.Key <> strKeyProc Then
                           'gestisco messaggio e zoom solo per il programma corrente
                           Continue For
                       End If

                       'carico i messaggi
                       strRoot = strPrefNameSpace & ".Base.Serv_Messaggi"

                       'carica tutti i messaggi in programma
                       If Not IO.File.Exists(objProgram.Drive & objProgram.CompletePath & strRoot & ".dll") Then
                           'Carica i messaggi del design
                           _InvokeMethod( _
                             IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Bridator.Framework.Base.Serv_Xml.dll"), _
                             "Bridator.Framework.Base.Serv_Messaggi.LoadMessaggiDesing", _
                             "ReadMessaggi", _
                             Nothing, _
                             New Object() {dsMsg})
                       Else
                           _InvokeMethod(objProgram.Drive & objProgram.CompletePath & strRoot & _
                                                                   ".dll", _
                                                                   strRoot & ".LoadMessaggi", _
                                                                   "ReadMessaggi", _
                                                                   Nothing, _
                                                                   New Object() {dsMsg})
                       End If

                       ' The caller's dsMsg instance itself becomes Messaggi, so the caller and
                       ' the config share one dataset.
                       objConfig.Messaggi = dsMsg

                       If bolInteropDBSql Then
                           'SONO ARRIVATO QUI 
                       Else
                           'cerco di caricare il dll ZoomSet
                           strRoot = strPrefNameSpace & ".Base.Serv_PersistenzaZoom"

                           ' ReadZoom takes no arguments. A Nothing result, which includes the
                           ' case where the assembly could not be loaded, keeps the empty zoom
                           ' dataset made in New.
                           obj = _InvokeMethod( _
                                       objProgram.Drive & objProgram.CompletePath & strRoot & ".dll", _
                                       strRoot & ".LoadZoom", "ReadZoom", Nothing, Nothing)
                           If Not obj Is Nothing Then
                               objConfig.Zoom = CType(obj, Serv_DefBase.DataSetBase)
                           End If
                       End If

                   Catch ex As Exception
                       'non fare niente
                   End Try


                   ' In interop mode the loop ends right after the current program, so later
                   ' programs are never opened.
                   If bolInteropDBSql AndAlso objProgram.Key = strKeyProc Then
                       Exit For
                   End If

               End If

           Next

           Return objConfig


       End Function

       'Crea la configurazione sulla base dei parametric custom
       Public Shared Function CreateDbConfigExt( _
                               ByVal strKeyProc As String, _
                               ByVal strProgramPath As String, _
                               ByVal strArchivePath As String, _
                               ByVal strMachineName As String, _
                               ByVal strDbSuffixFisc As String, _
                               ByVal dsMsg As DataSetBase, _
                               ByVal bolDisplayMsg As Boolean, _
                               ByVal objInfoSaas As InfoSaas, _
                               ByVal bolInteropDBSql As Boolean) _
                           As DbConfig


           Return _CreateDbConfigExt(strKeyProc, _
                                      strProgramPath, _
                                      strArchivePath, _
                                      strMachineName, _
                                      strDbSuffixFisc, _
                                      dsMsg, _
                                      bolDisplayMsg, _
                                      objInfoSaas, _
                                      bolInteropDBSql)

       End Function
       ''' <summary>
       ''' Works like _CreateDbConfig, but the program folder, archive folder, server name and
       ''' fiscal suffix come from the parameters. It does not search for a main program, read
       ''' Internal or build a fiscal connection string, and it sets no drive letters and loads no
       ''' zoom. Its reflective calls run outside any Try, so load failures reach the caller.
       ''' </summary>
       Private Shared Function _CreateDbConfigExt( _
                               ByVal strKeyProc As String, _
                               ByVal strProgramPath As String, _
                               ByVal strArchivePath As String, _
                               ByVal strMachineName As String, _
                               ByVal strDbSuffixFisc As String, _
                               ByVal dsMsg As DataSetBase, _
                               ByVal bolDisplayMsg As Boolean, _
                               ByVal objInfoSaas As InfoSaas, _
                               Optional ByVal bolInteropDBSql As Boolean = False) _
                           As DbConfig

           Dim objConfig As New DbConfig
           Dim colPrograms As List(Of GestUteRidotta.Program)
           Dim objProgram As GestUteRidotta.Program
           ' The program list comes from GestUteRidotta.GetProcedureNetExt, built from the
           ' explicit program and archive paths instead of a main path.
           colPrograms = GestUteRidotta.GetProcedureNetExt(strProgramPath, strArchivePath, bolDisplayMsg, objInfoSaas, bolInteropDBSql)

           Dim strMainPath As String = String.Empty
           Dim strMainCfgNoSev As String = String.Empty
           strMainPath = strArchivePath
           If strMainPath <> String.Empty Then
               ' ServerConfig.Ini is expected directly in the archive folder. Both "A:\Arc\" and
               ' "A:\Arc" give "A:\Arc\ServerConfig.Ini".
               If strMainPath.EndsWith("\") Then
                   strMainCfgNoSev = strMainPath & "ServerConfig" & ".Ini"
               Else
                   strMainCfgNoSev = strMainPath & "\ServerConfig" & ".Ini"
               End If
           End If
           If Not objInfoSaas Is Nothing AndAlso objInfoSaas.SetupSaas Then
               objConfig.InformazioniSaas = objInfoSaas
               ' Here the raw archive path is checked, not a path cut down by
               ' _GetMainPathWithDrive, so the INI is rewritten in the same folder it is read
               ' from.
               _CheckServerConfigIni(objInfoSaas, strMainPath)
           End If
           If strMainCfgNoSev <> String.Empty AndAlso IO.File.Exists(strMainCfgNoSev) Then
               Dim bytesFile() As Byte
               Dim strContent As String = String.Empty

               Try
                   bytesFile = My.Computer.FileSystem.ReadAllBytes(strMainCfgNoSev)
                   strContent = System.Text.Encoding.Default.GetString(bytesFile)
               Catch ex As Exception
                   Throw New AccessoRisorseException( _
                   String.Format("Errore nella lettura del file {0}", strMainCfgNoSev), _
                   ex)

               End Try

               Dim strSection As String = String.Empty
               Dim strKey As String = String.Empty
               Dim strValue As String = String.Empty
               Dim strInstanceName As String = String.Empty
               Dim strConnectionString As String = String.Empty

               Dim bolDbUnico As Boolean
               Dim bolIntegratedAuth As Boolean

               strSection = "Instance"
               strKey = "Name"
               strValue = String.Empty

               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

               strInstanceName = IIf(strValue.Length = 0, "GARLALOR", strValue).ToString

               strSection = strInstanceName
               strKey = "DbUnico"
               strValue = String.Empty
               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

               bolDbUnico = (strValue.ToUpper = "Y" OrElse strValue.ToUpper = "YES" OrElse strValue.ToUpper = "TRUE")

               objConfig.DbUnico = bolDbUnico

               strKey = "TipoSql"
               strValue = String.Empty
               IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

               Select Case strValue.ToUpper
                   Case "SQLSERVER", ""
                       objConfig.TipoSql = enSupportedSql.SqlServer
                       strConnectionString = "Application Name = BRIDATOR; Connect Timeout = 300; Connection Lifetime = 0; " & _
                           "Connection Reset = true; Current Language = ; Data Source = ; Enlist = true; " & _
                           "Integrated Security = false; Max Pool Size = 100; Min Pool Size = 0; Network Library = dbmssocn; " & _
                           "Packet Size = 8192; Password = ; Persist Security Info = false; Pooling = true; " & _
                           "User ID = ; Workstation ID = the local computer name"
                   Case "MYSQL"
                       objConfig.TipoSql = enSupportedSql.MySql
                       strConnectionString = "Connect Timeout = 15; Connection Lifetime = 0; " & _
                           "Data Source = ; Max Pool Size = 100; Min Pool Size = 0; Password = ; " & _
                           "Character Set = latin1; Pooling = true; Unicode = true; User ID = "
                   Case "POSTGRES"
                       objConfig.TipoSql = enSupportedSql.Postgree
                       strConnectionString = "Connect Timeout = 15; Connection Lifetime = 0; " & _
                           "Data Source = ; Max Pool Size = 100; Min Pool Size = 0; Password = ; " & _
                           "Pooling = true; Unicode = true; User ID = "

                   Case Else
                       Throw New System.ApplicationException("Il Tipo Sql deve essere uno dei seguenti valori: " + _
                                                             "SqlServer o MySql o Postgres")
               End Select

               'Se il tipo DB è diverso da DB unico allora il tipo Sql non può essere Postgres
               If Not bolDbUnico AndAlso objConfig.TipoSql = enSupportedSql.Postgree Then
                   Throw New System.ApplicationException("Il TipoSql = Postgres è utilizzabile solo con il DbUnico = True")
               End If

               If strKeyProc = _strID_BACKUP Then
                   ' Nei pc cliente viene incapsulato nella chiave singleton una connessione al database
                   ' il costruttore singleton non viene eseguito più di una volta e di conseguenza il programma va in timeout a causa del pooling.
                   'In questo modo invece si evita che la connessione venga mantenuta
                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "Pooling", "false")
               End If

               'Ora inserisco il nome del server così come sarà disponibile 
               'all'interno del pc client che monterà i drive di rete

               If strInstanceName = "0" Then
                   ' Data Source uses the server name passed by the caller, and any MachineName
                   ' key in the INI is ignored. The "0" instance rule is the same as in
                   ' _CreateDbConfig.
                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "Data Source", strMachineName)
               Else
                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "Data Source", strMachineName & "\" & strInstanceName)
               End If

               If objConfig.TipoSql = enSupportedSql.SqlServer Then
                   strKey = "IntegratedAuth"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

                   bolIntegratedAuth = (strValue.ToUpper = "Y" OrElse strValue.ToUpper = "YES" OrElse strValue.ToUpper = "TRUE")

                   If bolIntegratedAuth Then
                       strConnectionString = ReplaceConnectionParameter(strConnectionString, "Integrated Security", "true")
                   End If
               End If

               If bolDbUnico Then
                   'Aggiungo le informazioni sul DB fiscale

                   strKey = "CodiceStudio"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)
                   objConfig.IdStudio = Encryption.WordEncryption(strValue, 2)
                   ' In DbUnico mode the fiscal suffix comes from the parameter, not from the INI.
                   objConfig.DbSuffixFisc = strDbSuffixFisc

               End If

               If Not bolIntegratedAuth Then
                   strKey = "SqlUser"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)

                   strValue = IIf(strValue.Length = 0, "sa", strValue).ToString

                   strConnectionString = ReplaceConnectionParameter(strConnectionString, "User ID", strValue)

                   strKey = "SqlPwd"
                   strValue = String.Empty
                   IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read)
                   AppDomain.CurrentDomain.SetData(DB_SQL_PASSWORD, strValue)

                   objConfig.PSW = Convert.ToBase64String( _
                     System.Text.Encoding.UTF8.GetBytes(strValue))

               End If

               objConfig.ConnectionString = strConnectionString
           Else
               Throw New Bridator.Framework.Base.Serv_Eccezioni.AccessoRisorseException( _
                       String.Format("Errore nella lettura del file {0}" & ControlChars.NewLine & _
                                     "Il file è assente. Non è possibile eseguire la configurazione dell'applicazione", _
                                     strMainCfgNoSev))

           End If

           For Each objProgram In colPrograms

               If objProgram.Key.ToUpper = "PROTOTIPO" OrElse objProgram.Key.ToUpper = "PROTOTIPOFISC" Then
                   'nessuna combo presente
               Else
                   'Devo leggere dal file l'assembly PrefNameSpace che utilizzo nella definizione dello zoom
                   Dim strPathProg As String = ""
                   Dim strPathCfg As String = ""
                   ' Joins the program root and the program's relative Path, then makes sure the
                   ' result ends with a separator. "P:\Prog\" with Path "\App" gives
                   ' "P:\Prog\App\".
                   If strProgramPath.EndsWith("\") Then
                       strPathProg = strProgramPath.Substring(0, strProgramPath.Length - 1) & objProgram.Path
                   Else
                       strPathProg = strProgramPath & objProgram.Path
                   End If
                   If strPathProg.EndsWith("\") Then

                   Else
                       strPathProg = strPathProg & "\"
                   End If
                   strPathCfg = strPathProg & _GetNomeConfig(objProgram.Key)

                   If Not IO.File.Exists(strPathCfg) Then
                       'Can't do much
                       Continue For
                   End If

                   Dim bolOk As Boolean = True

                   Dim objXmlDoc As XmlDocument = New XmlDocument
                   objXmlDoc.PreserveWhitespace = False
                   objXmlDoc.XmlResolver = Nothing
                   Try
                       objXmlDoc.Load(strPathCfg)
                   Catch ex As XmlException
                       bolOk = False
                   End Try

                   If Not bolOk Then Continue For

                   Dim strPrefNameSpace As String
                   strPrefNameSpace = _LeggiValoreXml(objXmlDoc, "PrefNameSpace", "appSettings")

                   If strPrefNameSpace = String.Empty Then
                       Continue For
                   End If

                   'Avendo il prefisso del namespace di Bridator.Sviluppo.Client.Pres_Client
                   'posso cercare i prefissi di tutte le altre assembly a parte Base.V_Cfg
                   Dim strRoot As String = strPrefNameSpace & ".Base.Serv_Persistenza"

                   ' Not wrapped in Try, unlike _CreateDbConfig. A missing class, a failing
                   ' constructor or a failing method stops the whole creation.
                   _InvokeMethod( _
                       strPathProg & strRoot & ".dll", _
                       strRoot & ".InfoProgram", "LoadTablesArchivi", _
                       Nothing, _
                       New Object() {objConfig})

                   _InvokeMethod(strPathProg & strRoot & _
                                   ".dll", _
                                   strRoot & ".InfoProgram", "LoadComboDefinitions", _
                                   Nothing, _
                                   New Object() {objConfig})

                   If objProgram.Key <> strKeyProc Then
                       'gestisco messaggio e zoom solo per il programma corrente
                       Continue For
                   End If

                   'carico i messaggi
                   strRoot = strPrefNameSpace & ".Base.Serv_Messaggi"

                   'carica tutti i messaggi in programma
                   If Not IO.File.Exists(strPathProg & strRoot & ".dll") Then
                       'Carica i messaggi del design
                       _InvokeMethod( _
                       IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Bridator.Framework.Base.Serv_Xml.dll"), _
                         "Bridator.Framework.Base.Serv_Messaggi.LoadMessaggiDesing", _
                         "ReadMessaggi", _
                         Nothing, _
                         New Object() {dsMsg})
                   Else
                       _InvokeMethod(strPathProg & strRoot & _
                                                       ".dll", _
                                                       strRoot & ".LoadMessaggi", _
                                                       "ReadMessaggi", _
                                                       Nothing, _
                                                       New Object() {dsMsg})
                   End If

                   objConfig.Messaggi = dsMsg

                   ' In interop mode processing stops after the current program. There is no
                   ' filter before it, so earlier programs are still loaded.
                   If bolInteropDBSql AndAlso objProgram.Key = strKeyProc Then
                       Exit For
                   End If
               End If

           Next

           Return objConfig


       End Function

       ''' <summary>
       ''' Loads an assembly, creates an instance of strClassName, using the parameterless
       ''' constructor when aobjClassInstanceParams is Nothing, and calls strMethodName on it with
       ''' aobjMethodParams. It returns whatever that method returns, which is Nothing for a Sub.
       ''' Nothing is also returned when the assembly cannot be loaded either way.
       ''' </summary>
       Private Shared Function _InvokeMethod(ByVal strAssemblyName As String, _
                                             ByVal strClassName As String, _
                                             ByVal strMethodName As String, _
                                             ByVal aobjClassInstanceParams() As Object, _
                                             ByVal aobjMethodParams() As Object) As Object

           Dim objAssembly As System.Reflection.Assembly = Nothing
           Dim objClassType As Type
           Dim objClassInstance As Object

           Try
               'Me la carico in memoria
               Using mstream As IO.Stream = IO.File.OpenRead(strAssemblyName)
                   ' VB array bounds are inclusive, so an upper bound of Length - 1 gives a buffer
                   ' of exactly Length bytes.
                   Dim buffer(CInt(mstream.Length - 1)) As Byte
                   mstream.Read(buffer, 0, CInt(mstream.Length))
                   ' Loading from a byte array does not keep the file open, so the DLL on disk can
                   ' be replaced while the process runs.
                   objAssembly = System.Reflection.Assembly.Load(buffer)
               End Using
           Catch ex As Exception
               'Can't do much

           End Try

           If objAssembly Is Nothing Then
               Try
                   ' The fallback loads by display name. Every ".dll" in the path is removed and
                   ' the text after the last backslash is kept, so "X:\p\A.B.dll" becomes "A.B",
                   ' to which a fixed version, culture and public key token are added.
                   strAssemblyName = strAssemblyName.Replace(".dll", "")
                   strAssemblyName = strAssemblyName.Substring(strAssemblyName.LastIndexOf("\") + 1)
                   objAssembly = System.Reflection.Assembly.Load(strAssemblyName & ", Version=13.0.0.0, Culture=neutral, PublicKeyToken=5b140ec297b2d57b")
               Catch ex As Exception

               End Try

           End If

           If objAssembly Is Nothing Then Return Nothing

           ' GetType is asked to throw, so a loaded assembly without the class raises
           ' TypeLoadException, unlike a missing assembly, which only returns Nothing.
           objClassType = objAssembly.GetType(strClassName, True)

           If aobjClassInstanceParams Is Nothing Then
               objClassInstance = Activator.CreateInstance(objClassType)
           Else
               objClassInstance = Activator.CreateInstance(objClassType, aobjClassInstanceParams)
           End If


           Return objClassType.InvokeMember(strMethodName, _
                                            System.Reflection.BindingFlags.InvokeMethod, _
                                            Nothing, _
                                            objClassInstance, _
                                            aobjMethodParams)
       End Function

       ''' <summary>
       ''' Reads an appSettings-style entry. For example, &lt;add key="Internal" value="true"/&gt;
       ''' under /configuration/appSettings returns "true". The key match in the XPath is
       ''' case-sensitive, while the value attribute's name is matched in any case. A missing entry
       ''' or attribute returns "".
       ''' </summary>
       Private Shared Function _LeggiValoreXml(ByVal objXmlDoc As XmlDocument, _
                                               ByVal strKey As String, _
                                               ByVal strSezione As String) As String


           Dim nodeFound As XmlNode
           Dim attrVal As XmlAttribute

           nodeFound = objXmlDoc.SelectSingleNode( _
                       String.Format("/configuration/{0}/add[@key='{1}']", strSezione, strKey))

           If nodeFound Is Nothing Then
               Return String.Empty
           Else

               'Cerco l'attributo Value
               For Each attrVal In nodeFound.Attributes
                   If attrVal.Name.ToUpper = "VALUE" Then
                       Return attrVal.Value
                   End If

               Next

           End If

           Return String.Empty

       End Function


       ''' <summary>
       ''' Only ITALMENU and BACKUPEVOL have their own exe config names. Every other key uses
       ''' Application.config in bridator program folder.
       ''' </summary>
       Private Shared Function _GetNomeConfig(ByVal strKeyProc As String) As String

           If strKeyProc = _strID_ITALMENU Then
               Return "Bridator.ItalMenu.Base.Pres_ItalMenu.exe.config"
           ElseIf strKeyProc = _strID_BACKUP Then
               Return "Bridator.Strumenti.BackupUnificatoNew.Client.Pres_Client.exe.config"
           Else
               Return "Application.config"
           End If

       End Function


       ''' <summary>
       ''' Decides whether the application may start. Debug or assembly folders skip every check.
       ''' Otherwise OPTIONS.INI in the parent of the base directory is read for the Saas-WLogon
       ''' entry of section OPTIONS, a logon step may be run, and the method then waits for a flag
       ''' file. The result is True only when the step succeeds or the entry says NOLOCK.
       ''' </summary>
       Public Shared Function ExecuteWLogon() As Boolean
           Dim bolOk As Boolean

           'Se viene chiamato dal package di debug non effettuo i controlli
           'La cartella di deploy è nascosta alla visione dell'utente
           'Quella di debug è Bin\..
           If AppDomain.CurrentDomain.BaseDirectory.ToUpper.EndsWith("\BIN\") OrElse _
               AppDomain.CurrentDomain.BaseDirectory.ToUpper.EndsWith("\_ASSEMBLY\") Then
               bolOk = True
               Return bolOk
           End If

           Dim bytesFile() As Byte
           Dim strContent As String = String.Empty
           Dim strWLogonPath As String = String.Empty
           Dim strOptionsFile As String = String.Empty
           Dim bolSilockNow As Boolean = False
           Dim i As Integer = 0
           Dim objProcess As Process
           ' The wait dialog is shown and pumped with DoEvents so it paints before the blocking
           ' work. It is closed either on success or at Uscita.
           Dim objFake As Form = New frmDialogWait
           objFake.Show()
           Application.DoEvents()
           Application.DoEvents()
           Application.DoEvents()

           Try
               strOptionsFile = System.AppDomain.CurrentDomain.BaseDirectory
               ' A base directory "C:\App\Bin\" loses its trailing separator and then its last
               ' folder, which gives "C:\App\OPTIONS.INI".
               If strOptionsFile.EndsWith(System.IO.Path.DirectorySeparatorChar) Then strOptionsFile = strOptionsFile.Substring(0, strOptionsFile.Length - 1)
               strOptionsFile = strOptionsFile.Substring(0, strOptionsFile.LastIndexOf(System.IO.Path.DirectorySeparatorChar))
               strOptionsFile = System.IO.Path.Combine(strOptionsFile, "OPTIONS.INI")

               bytesFile = My.Computer.FileSystem.ReadAllBytes(strOptionsFile)
               strContent = System.Text.Encoding.Default.GetString(bytesFile)
           Catch ex As Exception
               Throw New AccessoRisorseException( _
               String.Format("Errore nella lettura del file {0}", strOptionsFile), _
                   ex)

           End Try

           'Leggo dove è installato WLogon
           IniManagerOnStr(strContent, "OPTIONS", "Saas-WLogon", strWLogonPath)

           ' An empty entry or SILOCK, compared in upper case, means no external program is
           ' started, but the flag file is still awaited. NOLOCK returns True without waiting.
           If strWLogonPath.Length = 0 OrElse _
               strWLogonPath.ToUpper = "SILOCK" Then
               'Default Silock, non usa WLogon
               'Continuo con le procedure locali
               bolSilockNow = True
           ElseIf strWLogonPath.ToUpper = "NOLOCK" Then
               'Non debbo fare nessun controllo
               bolOk = True
               GoTo Uscita
           End If

           ' A configured logon program that does not exist produces a warning. bolOk stays False
           ' and the dialog is closed at Uscita.
           If Not bolSilockNow AndAlso Not IO.File.Exists(strWLogonPath) Then
               MsgBox("Impossibile individuare WLogon nel percorso " & strWLogonPath, MsgBoxStyle.Exclamation)
           Else
               Try
                   Dim strPathFlag As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), "Quatelor")
                   strPathFlag = System.IO.Path.Combine(strPathFlag, "ItalmenuLogon_OK.lck")

                   If Not bolSilockNow Then

                       ' Any old flag file is deleted before the process starts, so only a file
                       ' created by this run counts. In SILOCK mode no file is deleted, so an
                       ' existing flag is accepted at once.
                       If System.IO.File.Exists(strPathFlag) Then System.IO.File.Delete(strPathFlag)

                       objProcess = New Process

                       objProcess.StartInfo.FileName = strWLogonPath
                       objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                       objProcess.Start()

                   End If


                   ' The loop polls once per second for at most 60 rounds, about one minute, and
                   ' pumps messages so the dialog stays responsive.
                   Do
                       i += 1
                       System.Threading.Thread.Sleep(1000)
                       'Blocco l'applicazione e calcolo lo stato della rete
                       Application.DoEvents()
                   Loop Until System.IO.File.Exists(strPathFlag) Or i = 60

                   ' A timeout warns and returns False. A found flag is deleted so the next start
                   ' has to create it again.
                   If i = 60 AndAlso Not System.IO.File.Exists(strPathFlag) Then
                       MsgBox("E' stato superato il tempo di attesa per la configurazione della sessione di lavoro. La procedura sarà terminata. Riprovare più tardi.", _
                                   MsgBoxStyle.Exclamation)
                       GoTo Uscita
                   Else
                       System.IO.File.Delete(strPathFlag)
                   End If


               Catch ex As Exception
                   MsgBox("Impossibile eseguire il processo " & strWLogonPath & vbCrLf & ex.Message, _
                           MsgBoxStyle.Exclamation)
                   GoTo Uscita
               End Try

               ' The dialog is closed and the reference cleared here, so the check at Uscita does
               ' not close it a second time.
               objFake.Close()
               objFake = Nothing
               bolOk = True

           End If

Uscita:
           If objFake IsNot Nothing Then objFake.Close()
           Return bolOk

       End Function


       ''' <summary>
       ''' Reads ItalMenuLogon.xml from a fixed folder under LocalApplicationData and copies each
       ''' child element of the ItalMenuLogonSettings root into an InfoSaas. No exception leaves the
       ''' method. A missing file, a missing root or a bad number sets SetupSaas to False and puts
       ''' the message in MsgErrore.
       ''' </summary>
       Public Shared Function SaasLogon() As InfoSaas
           Dim objInfoSaas As New InfoSaas
           Dim strFile As String
           Dim objDocument As XmlDocument
           Dim objNodes As XmlNodeList

           Try

               strFile = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), "Quatelor")
               strFile = System.IO.Path.Combine(strFile, "ItalMenuLogon.xml")

               If Not System.IO.File.Exists(strFile) Then
                   Throw New System.IO.FileNotFoundException("File di configurazione Saas non presente:" & strFile)
               End If

               objDocument = New XmlDocument
               objDocument.XmlResolver = Nothing
               objDocument.Load(strFile)
               objNodes = objDocument.SelectSingleNode("/ItalMenuLogonSettings").ChildNodes

               If Not objNodes Is Nothing Then

                   ' SetupSaas is set before the elements are parsed. When a later element fails,
                   ' it is reset to False, while the fields already copied keep their values.
                   objInfoSaas.SetupSaas = True

                   For Each objNode As XmlNode In objNodes

                       ' Empty elements are skipped, so a missing value leaves the matching
                       ' InfoSaas field at its default.
                       If objNode.ChildNodes.Count = 0 Then
                           Continue For
                       End If

                       ' Debug.WriteLine is compiled only in builds that define DEBUG.
                       Debug.WriteLine(objNode.Name & " = " & objNode.ChildNodes(0).Value)

                       ' Element names match in any case, and unknown names are ignored. Each
                       ' value is the element's first child node, bridator text.
                       Select Case objNode.Name.ToLower
                           Case "logicaldrivedati"
                               objInfoSaas.LogicalDriveDati = objNode.ChildNodes(0).Value
                           Case "logicaldrivearchive"
                               objInfoSaas.LogicalDriveArchive = objNode.ChildNodes(0).Value
                           Case "logicaldriveprogram"
                               objInfoSaas.LogicalDriveProgram = objNode.ChildNodes(0).Value
                           Case "dbaddress"
                               objInfoSaas.DbAddress = objNode.ChildNodes(0).Value
                           Case "dbuser"
                               objInfoSaas.DbUser = objNode.ChildNodes(0).Value
                           Case "dbpwd"
                               objInfoSaas.DbPwd = objNode.ChildNodes(0).Value
                           Case "user"
                               objInfoSaas.User = objNode.ChildNodes(0).Value
                           Case "pwd"
                               objInfoSaas.Pwd = objNode.ChildNodes(0).Value
                           Case "codicestudio"
                               objInfoSaas.CodiceStudio = objNode.ChildNodes(0).Value
                           Case "maxmemoria"
                               ' CLng and CInt throw on non-numeric text, which makes the whole
                               ' hosted setup count as failed.
                               objInfoSaas.MaxMemoria = CLng(objNode.ChildNodes(0).Value)
                           Case "maxusers"
                               objInfoSaas.MaxUsers = CInt(objNode.ChildNodes(0).Value)
                           Case "trusted"
                               ' Boolean elements accept Y, YES or TRUE in any case. Every other
                               ' value means False.
                               objInfoSaas.Trusted = (objNode.ChildNodes(0).Value.ToUpper = "Y" OrElse _
                                                      objNode.ChildNodes(0).Value.ToUpper = "YES" OrElse _
                                                      objNode.ChildNodes(0).Value.ToUpper = "TRUE")
                           Case "codiceliveupdate"
                               objInfoSaas.CodiceLiveupdate = objNode.ChildNodes(0).Value
                           Case "showpopupnewplugin"
                               objInfoSaas.ShowPopupNewPlugin = (objNode.ChildNodes(0).Value.ToUpper = "Y" OrElse _
                                                      objNode.ChildNodes(0).Value.ToUpper = "YES" OrElse _
                                                      objNode.ChildNodes(0).Value.ToUpper = "TRUE")
                           Case "dbaddressfisc"
                               objInfoSaas.DbAddressFisc = objNode.ChildNodes(0).Value
                           Case "dbsuffixfisc"
                               objInfoSaas.DbSuffixFisc = objNode.ChildNodes(0).Value
                       End Select
                   Next
               End If
           Catch ex As Exception
               objInfoSaas.SetupSaas = False
               objInfoSaas.MsgErrore = ex.Message
           Finally
               objDocument = Nothing
           End Try


           Return objInfoSaas
       End Function

       ''' <summary>
       ''' Replaces or appends one keyword in a connection string. The first occurrence of the
       ''' keyword anywhere in the string is taken, in any case, so it must not appear earlier
       ''' inside another key or value. The text from the keyword up to the next semicolon is
       ''' dropped and "keyword = value;" is put in bridator place. For example, "...Current Language =
       ''' ; Data Source = ; Enlist = true; ..." with Data Source set to "SRV\INST" gives
       ''' "...Current Language = ; Data Source = SRV\INST; Enlist = true; ...".
       ''' </summary>
       Private Shared Function ReplaceConnectionParameter(ByVal strConnectionString As String, _
                                                          ByVal strKeyword As String, _
                                                          ByVal strValue As String) As String

           Dim strUpper As String = strConnectionString.ToUpper
           Dim iPosKey As Integer = strUpper.IndexOf(strKeyword.ToUpper)
           Dim iPosSemiColon As Integer
           Dim strBefore As String = String.Empty
           Dim strAfter As String = String.Empty

           ' A keyword not found in the string is appended. "A=1" with Pooling set to "false"
           ' gives "A=1;Pooling = false;".
           If iPosKey = -1 Then

               strBefore = strConnectionString

           Else

               ' When the keyword has no semicolon after it, as with the final "User ID = " of the
               ' templates, nothing is kept after it and the new pair ends the string with a
               ' semicolon.
               iPosSemiColon = strUpper.IndexOf(";", iPosKey)

               strBefore = strConnectionString.Substring(0, iPosKey)

               'Trovo il blocco precedente. I valori messi per concatenare sono
               'quelli legittimi del blocco

               If iPosSemiColon > -1 Then
                   strAfter = strConnectionString.Substring(iPosSemiColon + 1)
               End If
           End If

           'Trovo l'ultimo carattere significativo
           If Not strBefore.TrimEnd.EndsWith(";") Then
               strBefore &= ";"
           End If

           strConnectionString = strBefore & strKeyword & " = " & strValue & ";" & strAfter

           Return strConnectionString

       End Function
       ''' <summary>
       ''' Rewrites ServerConfig.Ini for hosted mode when the file is missing or any expected value
       ''' differs. Checking stops at the first mismatch. The file is then rewritten completely, so
       ''' any keys not in the fixed list are lost. An empty path does nothing, and a missing folder
       ''' is created.
       ''' </summary>
       Private Shared Sub _CheckServerConfigIni(ByVal objInfoSaas As InfoSaas, _
                                               ByVal strPathArchive As String)
           If strPathArchive.Length = 0 Then Return
           If Not IO.Directory.Exists(strPathArchive) Then IO.Directory.CreateDirectory(strPathArchive)

           Dim strPathFiles As String
           Dim bytesFile() As Byte = Nothing
           Dim strContent As String
           Dim strSection As String
           Dim strKey As String
           Dim strValue As String
           Dim bolConfermataScrittura As Boolean

           strPathFiles = IO.Path.Combine(strPathArchive, "ServerConfig" & ".Ini")

           If IO.File.Exists(strPathFiles) Then
               bytesFile = My.Computer.FileSystem.ReadAllBytes(strPathFiles)
           End If

           If bytesFile Is Nothing Then
               bolConfermataScrittura = True
           Else
               strContent = System.Text.Encoding.Default.GetString(bytesFile)
               strSection = "Instance"
               If Not bolConfermataScrittura Then
                   strKey = "Name"
                   strValue = String.Empty
                   ' The comparisons are exact and case-sensitive. TipoSql must read "MySQL",
                   ' although the readers compare it in upper case.
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                       strValue <> "0" Then
                       bolConfermataScrittura = True
                   End If
               End If

               strSection = "0"
               If Not bolConfermataScrittura Then
                   strKey = "DbUnico"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                       strValue <> "Y" Then
                       bolConfermataScrittura = True
                   End If
               End If
               If Not bolConfermataScrittura Then
                   strKey = "TipoSql"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                       strValue <> "MySQL" Then
                       bolConfermataScrittura = True
                   End If
               End If

               If Not bolConfermataScrittura Then
                   strKey = "MachineName"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                   strValue <> objInfoSaas.DbAddress Then
                       bolConfermataScrittura = True
                   End If
               End If
               If Not bolConfermataScrittura Then
                   strKey = "MachineNameFisc"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                   strValue <> objInfoSaas.DbAddressFisc Then
                       bolConfermataScrittura = True
                   End If
               End If
               If Not bolConfermataScrittura Then
                   strKey = "CodiceStudio"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                   Encryption.WordEncryption(strValue, 2) <> objInfoSaas.CodiceStudio Then
                       bolConfermataScrittura = True
                   End If
               End If

               If Not bolConfermataScrittura Then
                   strKey = "DbSuffixFisc"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                   strValue <> objInfoSaas.DbSuffixFisc Then
                       bolConfermataScrittura = True
                   End If
               End If
               If Not bolConfermataScrittura Then
                   strKey = "SqlUser"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                   strValue <> objInfoSaas.DbUser Then
                       bolConfermataScrittura = True
                   End If
               End If
               If Not bolConfermataScrittura Then
                   strKey = "SqlPwd"
                   strValue = String.Empty
                   If Not IniManagerOnStr(strContent, strSection, strKey, strValue, OpIniManage.Read) OrElse _
                   Encryption.WordEncryption(strValue, 2) <> objInfoSaas.DbPwd Then
                       bolConfermataScrittura = True
                   End If
               End If

           End If

           If bolConfermataScrittura Then
               ' Written in Encoding.Default to match the readers. The first line is a timestamp
               ' comment, and the file always describes a single database on instance "0" using
               ' MySQL.
               Using objFileWriter As New IO.StreamWriter(strPathFiles, False, System.Text.Encoding.Default)
                   objFileWriter.WriteLine("; " & Now.ToString)
                   objFileWriter.WriteLine("")
                   objFileWriter.WriteLine("")
                   objFileWriter.WriteLine("[Instance]")
                   objFileWriter.WriteLine("Name=0")
                   objFileWriter.WriteLine("")
                   objFileWriter.WriteLine("")
                   objFileWriter.WriteLine("[0]")
                   objFileWriter.WriteLine("DbUnico=Y")
                   objFileWriter.WriteLine("TipoSql=MySQL")
                   objFileWriter.WriteLine("MachineName=" & objInfoSaas.DbAddress)
                   objFileWriter.WriteLine("MachineNameFisc=" & objInfoSaas.DbAddressFisc)
                   objFileWriter.WriteLine("CodiceStudio=" & Encryption.WordEncryption(objInfoSaas.CodiceStudio, 1))
                   objFileWriter.WriteLine("DbSuffixFisc=" & objInfoSaas.DbSuffixFisc)
                   objFileWriter.WriteLine("SqlUser=" & objInfoSaas.DbUser)
                   objFileWriter.WriteLine("SqlPwd=" & Encryption.WordEncryption(objInfoSaas.DbPwd, 1))
               End Using
           End If

       End Sub

       ''' <summary>
       ''' Selects whether IniManagerOnStr looks a key up or produces edited INI text.
       ''' </summary>
       Friend Enum OpIniManage As Integer
           Read
           Write
       End Enum


       ''' <summary>
       ''' Works on INI text held in memory and splits it only at CR LF. Text saved with other line
       ''' endings is seen as one line, so lookups fail. Sections and keys match in any case after
       ''' trimming. A value is the trimmed text after the first "=", and the first matching key
       ''' wins. The result is True when the key was found or written, and False otherwise.
       ''' </summary>
       Friend Shared Function IniManagerOnStr( _
           ByVal strIniStr As String, _
           ByVal strSection As String, _
           ByVal strKeyName As String, _
           Optional ByRef strKeyValue As String = "", _
           Optional ByVal intOpMode As OpIniManage = OpIniManage.Read, _
           Optional ByRef strNewIniStr As String = "") As Boolean

           '---------------------------------------------------------------
           ' Funzione      : Manipola una stringa che rappresenta un file
           '                 inifile
           ' Input         : strIniStr stringa del file da manipolare
           '                 strSection nome della sezione
           '                 strKey nome della chiave
           '                 strKeyValue valore della chiave in scrittura
           '                 intOpMode tipo di operazione
           ' Output        : strKeyValue valore della chiave (solo lettura) 
           '                 strNewIniStr nuova stringa del file (solo scrittura)
           ' Return        : True/False ok/ko
           '---------------------------------------------------------------
           Dim strActLine As String
           Dim bolSectionTrovata, bolBypass As Boolean
           Dim intActPos As Integer
           Dim intActPos2 As Integer
           Dim strScratch1 As String = ""
           Dim strTempBefore As String = ""
           Try
               bolSectionTrovata = False
               bolBypass = False
               ' In write mode a read pass first tells whether the key already exists. If neither
               ' the key nor bridator section exists, the section and key are appended at the end. An
               ' empty value then leaves the text unchanged.
               If intOpMode = OpIniManage.Write Then
                   strKeyValue = strKeyValue.Trim()
                   ' The recursive call is a read, so bolBypass becomes True when the key already
                   ' exists in the section.
                   bolBypass = IniManagerOnStr(strIniStr, strSection, strKeyName, strScratch1)
                   If bolBypass = False AndAlso _
                       (vbNewLine & strIniStr & vbNewLine).IndexOf(vbNewLine & "[" & strSection & "]" & vbNewLine) = -1 Then
                       strNewIniStr = strIniStr
                       If strKeyValue <> "" Then
                           If strIniStr.EndsWith(vbNewLine) = False AndAlso strIniStr.Length > 0 Then
                               strNewIniStr = strNewIniStr & vbNewLine
                           End If
                           strNewIniStr = strNewIniStr & "[" & strSection & "]" & vbNewLine & strKeyName & "=" & strKeyValue & _
                                   vbNewLine
                       End If
                       Return True
                   End If
                   strTempBefore = strIniStr
               End If
               Do While strIniStr.Length > 0
                   intActPos = -1
                   Do While intActPos = -1
                       intActPos = strIniStr.IndexOf(vbNewLine)
                       If intActPos = -1 Then
                           ' A final line without CR LF gets one added, in the working copy and in
                           ' the write copy alike, so the line split below always finds an end.
                           strIniStr = strIniStr & vbNewLine
                           strTempBefore = strTempBefore & vbNewLine
                       End If
                   Loop

                   strActLine = strIniStr.Substring(0, intActPos)
                   strActLine = strActLine.Trim()

                   ' Each line ends with two characters. When CR LF closes the text, nothing
                   ' remains and the loop ends.
                   If intActPos + 2 > strIniStr.Length - 1 Then
                       strIniStr = ""
                   Else
                       strIniStr = strIniStr.Substring(intActPos + 2)
                   End If

                   If strActLine.StartsWith("[") AndAlso strActLine.EndsWith("]") Then
                       ' Each header turns section tracking on or off, so keys under a later
                       ' section with the same key name are not matched.
                       bolSectionTrovata = strActLine.ToUpper = ("[" & strSection & "]").ToUpper
                   End If
                   ' In write mode, when the section exists but the key does not, the new pair is
                   ' inserted right after the section header. The prefix up to and including the
                   ' header is rebuilt from the untouched copy.
                   If intOpMode = OpIniManage.Write _
                       And bolBypass = False _
                       And bolSectionTrovata = True Then
                       strNewIniStr = strTempBefore.Substring(0, strTempBefore.Length - strIniStr.Length)
                       If strKeyValue <> "" Then
                           strNewIniStr = strNewIniStr & strKeyName & "=" & strKeyValue & vbNewLine
                       End If
                       strNewIniStr = strNewIniStr & strIniStr
                       Return True
                   End If

                   intActPos2 = strActLine.IndexOf("=")
                   If bolSectionTrovata = True AndAlso intActPos2 > -1 Then
                       If strActLine.Substring(0, intActPos2).Trim().ToUpper = strKeyName.ToUpper Then
                           If intOpMode = OpIniManage.Write Then
                               ' Cuts out the matched line with bridator CRLF and writes the new
                               ' key=value in bridator place. An empty value deletes the line.
                               strNewIniStr = strTempBefore.Substring(0, strTempBefore.Length - strIniStr.Length - strActLine.Length - 2)
                               If strKeyValue <> "" Then
                                   strNewIniStr = strNewIniStr & strKeyName & "=" & strKeyValue & vbNewLine
                               End If
                               strNewIniStr = strNewIniStr & strIniStr
                               Return True
                           End If
                           ' A read leaves strKeyValue unchanged when the key is missing, which is
                           ' why callers reset it before each call. "[0]" followed by "MachineName
                           ' = SRV " read for section "0" and key "machinename" gives "SRV".
                           strKeyValue = strActLine.Substring(intActPos2 + 1).Trim()
                           Return True
                       End If
                   End If
               Loop
           Catch ex As Exception

           End Try
           ' Any exception during parsing is swallowed and reported as False, the same result as a
           ' key that is not found.
           Return False
       End Function

	''' <summary>
	''' Cuts a path down to bridator root plus the first folder, with a trailing separator. An empty
	''' argument falls back to Application.StartupPath.
	''' </summary>
	Private Shared Function _GetMainPathWithDrive(Optional ByVal strPath As String = "") As String

		Dim strTmp As String

		If strPath.Length = 0 Then
			strTmp = Application.StartupPath
		Else
			strTmp = strPath
		End If

		' InStr is 1-based and starts at the fourth character, after "X:\". "D:\EVOL\Prog\x" finds
		' the separator at position 8 and gives "D:\EVOL\". When no separator follows, Left
		' returns "", which callers treat as no path.
		If strTmp.IndexOf(System.IO.Path.VolumeSeparatorChar) > -1 Then
			strTmp = Left(strTmp, InStr(4, strTmp, System.IO.Path.DirectorySeparatorChar))
		Else
			' Without a drive letter, the third separator found from index 3 ends the result.
			' "\\srv\share\dir\sub" finds separators at 5, 11 and 15 and gives "\\srv\share\dir\".
			' When fewer separators are found, the path is returned unchanged.
			Dim intPos As Integer = 3

			'Siamo sicuramente in un server
			'Purtroppo non so in anticipo com'è definito il server remoto
			intPos = strTmp.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos)
			If intPos > -1 Then
				intPos = strTmp.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos + 1)
			End If
			If intPos > -1 Then
				intPos = strTmp.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos + 1)
			End If

			If intPos > -1 Then
				strTmp = strTmp.Substring(0, intPos + 1)
			End If
		End If

		Return strTmp

	End Function

End Class
