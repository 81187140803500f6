' Reads the list of installed programs from a late-bound COM object and turns selected entries
' into Program objects inside a ResponseAPI_Type. UtentiGetAllPrograms first calls
' _UtentiInizialize, which checks the drive, creates the COM object, checks that the database file
' exists under the EVOL-STD folder and calls Initialize. Each return after that point releases the
' object through _UtentiDispose. Failures are reported through success and Error rather than
' thrown, with messages built by _LeggiRisorsa from resource strings that hold '#' placeholders.
' _GetProgram copies each kept item into a Program, one field at a time.
Imports Bridator.Framework.Base.Pres_Utenti
Imports Bridator.Framework.Base.Serv_Utility
Imports RALNELIA.B2B.Library.InvoicingBaseTypes

''' <summary>
''' Has only shared members, and the private constructor stops it from being instantiated.
''' </summary>
Friend Class SHRUtenti

	Private Sub New()
	End Sub

	''' <summary>
	''' Returns success with the filtered list, or success False with an error description; members
	''' of the COM items are looked up by late binding at run time.
	''' </summary>
	Friend Shared Function UtentiGetAllPrograms(ByVal strDriveProc As String) As InvoicingBaseTypes.ResponseAPI_Type(Of List(Of Program))

		Dim objItem As Object = Nothing
		Dim oRet As New InvoicingBaseTypes.ResponseAPI_Type(Of List(Of Program))
		Dim oResult As ResponseAPI_Type(Of Boolean)

		' Starts as success; each failure branch below overwrites it and returns early.
		oRet.success = True

		Dim objUtentiInterface As Object = Nothing
		' objUtentiInterface is filled ByRef and may already hold a live object when a later check
		' fails, such as a missing database file, so it is disposed on failure too.
		oResult = _UtentiInizialize(objUtentiInterface, strDriveProc)

		If Not oResult.success Then

			_UtentiDispose(objUtentiInterface)

			oRet.success = oResult.success
			oRet.Error = oResult.Error

			Return oRet

		End If

		Dim objProcedureList As Object
		Try

			'chiamata a GestioneUtenti.Interface x get programs
			objProcedureList = objUtentiInterface.GetAllPrograms()

		Catch ex As Exception

			oRet.success = False
			oRet.Error = New ResponseAPIErr_Type()

			' The ErrChiamata resource text receives the member name and the exception message as
			' its '#' values.
			oRet.Error.error_description = _LeggiRisorsa("ErrChiamata", "GestioneUtenti.Interface.GetAllPrograms", ex.Message)

			_UtentiDispose(objUtentiInterface)
			Return oRet

		End Try

		' A Nothing result without an exception still counts as a failure, and the object's
		' LastError supplies the detail.
		If objProcedureList Is Nothing Then

			oRet.success = False
			oRet.Error = New ResponseAPIErr_Type()

			oRet.Error.error_description = _LeggiRisorsa("ErrChiamata", "GestioneUtenti.Interface.GetAllPrograms", objUtentiInterface.LastError)

			_UtentiDispose(objUtentiInterface)
			Return oRet

		End If

		oRet.Data = New List(Of Program)

		For Each objItem In objProcedureList
			' Keeps items that are neither external nor path-root, plus any item whose Key is
			' GUTE; the inner test then keeps only the two ProcedureNET keys, so a GUTE item is
			' added only if one of them equals it.
			If (objItem.External = False And objItem.PathRoot = False) OrElse objItem.Key = "GUTE" Then
				If objItem.Key = ProcedureNET.IdItalMenu OrElse objItem.Key = ProcedureNET.IdAnagrafica Then

					oRet.Data.Add(_GetProgram(objItem))

				End If
			End If

		Next

		' Keeps the COM list reachable until the loop is done, before the interface is released.
		GC.KeepAlive(objProcedureList)
		_UtentiDispose(objUtentiInterface)
		Return oRet

	End Function

	''' <summary>
	''' Accepts Nothing, so failure paths can call it even if CreateObject never ran.
	''' </summary>
	Private Shared Sub _UtentiDispose(ByVal objUtentiInterface As Object)

		' The stand-in class with the same ProgId is no COM object: there is nothing to release.
		If objUtentiInterface Is Nothing OrElse Not System.Runtime.InteropServices.Marshal.IsComObject(objUtentiInterface) Then Exit Sub
		System.Runtime.InteropServices.Marshal.ReleaseComObject(objUtentiInterface)
		objUtentiInterface = Nothing

	End Sub

	''' <summary>
	''' Runs its checks in order: drive given, object created, database file present, Initialize
	''' true. The first one that fails returns success False.
	''' </summary>
	Private Shared Function _UtentiInizialize(ByRef objUtentiInterface As Object, ByVal strDrive As String) As InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

		Dim oRet As New InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)
		oRet.success = True

		If String.IsNullOrEmpty(strDrive) Then

			oRet.success = False
			oRet.Error = New ResponseAPIErr_Type()
			oRet.Error.error_description = "Non è stato indicato il drive in cui sono state installate le procedure garlalor"

			Return oRet

		End If

		Dim strArgs As String = ""

		Try

			' Late-bound creation by ProgId, which throws when the class cannot be created.
			objUtentiInterface = CreateObject("GestioneUtenti.Interface")

		Catch ex As Exception

			oRet.success = False
			oRet.Error = New ResponseAPIErr_Type()

			oRet.Error.error_description = _LeggiRisorsa("ErrCreateObject", "GestioneUtenti.Interface", ex.Message)

			Return oRet

		End Try

		' The drive loses its closing separator: D: or D:\ give D:\EVOL-STD\ and
		' D:\EVOL-STD\UTENTI\GestioneUtenti.mdb, the root / gives \EVOL-STD\.
		Dim strAppPath As String = String.Format("{0}\EVOL-STD\", strDrive.TrimEnd("\"c, "/"c))
		Dim strGestioneUtenti As String = String.Format("{0}UTENTI\GestioneUtenti.mdb", strAppPath)

		' Runs after the object has been created, so on this failure the caller still holds an
		' object that it must release.
		If Not System.IO.File.Exists(strGestioneUtenti) Then

			oRet.success = False
			oRet.Error = New ResponseAPIErr_Type()
			oRet.Error.error_description = String.Format("Attenzione, '{0}' non è un percorso di GestioneUtenti valido", strGestioneUtenti)

			Return oRet

		End If

		Dim param As Object() = New Object() {strAppPath, "YOUR_ACCESS_CODE"}

		Dim Retc As Object = objUtentiInterface.Initialize(strAppPath, "YOUR_ACCESS_CODE")

		' A false result from Initialize takes the object's LastError as its detail.
		If Not Retc Then

			oRet.success = False
			oRet.Error = New ResponseAPIErr_Type()

			oRet.Error.error_description = _LeggiRisorsa("ErrChiamata", "GestioneUtenti.Interface.Initialize", objUtentiInterface.LastError)

			Return oRet

		End If

		Return oRet

	End Function

	Private Shared Function _GetProgram(ByVal objItem As Object) As Program

		Dim oProcedure As New Program

		' GUTE items get the fixed path \Utenti instead of their own; IIf evaluates both branches,
		' so objItem.Path is read either way.
		oProcedure.Path = IIf(objItem.Key = "GUTE", "\Utenti", objItem.Path).ToString
		oProcedure.CatLenght = objItem.CatLenght
		oProcedure.CompletePath = objItem.CompletePath
		oProcedure.CreateAppDomain = objItem.CreateAppDomain
		oProcedure.Drive = objItem.Drive
		oProcedure.External = objItem.External
		oProcedure.ID = objItem.ID
		oProcedure.ArchiveDrive = objItem.ArchiveDrive
		oProcedure.DbPrefix = objItem.DbPrefix
		oProcedure.FamilyID = objItem.FamilyID
		oProcedure.FileName = objItem.FileName
		oProcedure.Icon16x16 = objItem.Icon16x16
		oProcedure.Icon24x24 = objItem.Icon24x24
		oProcedure.Key = objItem.Key
		oProcedure.LastError = objItem.LastError
		oProcedure.Name = objItem.Name
		oProcedure.NetProcedure = objItem.NetProcedure
		oProcedure.Old = objItem.Old
		oProcedure.Order = objItem.Order
		oProcedure.Parameters = objItem.Parameters
		oProcedure.PathRoot = objItem.PathRoot
		oProcedure.SectionID = objItem.SectionID
		oProcedure.Show = objItem.Show
		oProcedure.SystemDb = objItem.SystemDb
		oProcedure.Title = objItem.Title
		oProcedure.XmlFile = objItem.XmlFile
		oProcedure.Year = objItem.Year
		oProcedure.LongRel = objItem.LongRel
		oProcedure.Rel = objItem.Rel
		oProcedure.PermEnabled = objItem.PermEnabled

		Return oProcedure

	End Function

	''' <summary>
	''' Ritorna la stringa corrispondente al codice risorsa passato come parametro
	''' </summary>
	''' <param name="strCodiceRisorsa">Codice della risorsa desiderata</param>
	''' <param name="aParam">Parametri da passare alla risorsa se la risorsa contiene dei '#'</param>
	''' <returns>Stringa contenuta nel file delle risorse</returns>
	Friend Shared Function _LeggiRisorsa(ByVal strCodiceRisorsa As String, ByVal ParamArray aParam() As String) As String

		Dim rm As Resources.ResourceManager = Nothing
		Dim strDescrizione As String = ""
		Dim strNomeFileRef As String = ""

		'recupera il nome del file di risorse
		Try
			' The resource base name is the assembly name plus .Resources, so an assembly named X
			' looks up X.Resources.
			strNomeFileRef = String.Concat(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, ".Resources")
			rm = New System.Resources.ResourceManager(strNomeFileRef, System.Reflection.Assembly.GetExecutingAssembly())
		Catch ex As Exception
			Throw New Exception("File " & strNomeFileRef & " non trovato", ex)
		End Try

		'recupera la stringa di risorsa
		strDescrizione = rm.GetString(strCodiceRisorsa)

		' A missing or empty string throws instead of returning, so an error branch that calls
		' this can raise an exception.
		If String.IsNullOrEmpty(strDescrizione) Then
			Throw New Exception("Codice Risorsa " & strCodiceRisorsa & " non trovato")
		End If

		' The text is split on '#' and the pieces are interleaved with the parameters: 'Errore in
		' # : #' with ('A','B') splits into 'Errore in ', ' : ' and '', which rebuilds as 'Errore
		' in A : B'.
		If strDescrizione.IndexOf("#") > -1 Then

			Dim i As Integer = 0
			Dim vTmp() As String = Split(strDescrizione, "#")

			strDescrizione = ""
			For i = 0 To UBound(aParam)
				strDescrizione = String.Format("{0}{1}{2}", strDescrizione, vTmp(i), aParam(i))
			Next

			' After the loop, i is one past the last parameter, so this appends the piece that
			' follows it; with no parameters i stays 0 and only the text before the first '#' is
			' kept.
			strDescrizione = String.Format("{0}{1}", strDescrizione, vTmp(i))

		End If

		rm.ReleaseAllResources()

		Return strDescrizione

	End Function

	''' <summary>
	''' Restituisce la descrizione di Assembly
	''' </summary>
	Friend Shared Function _GetDescription() As String

		Dim strDescrizione As String = ""
		' Reads this assembly's AssemblyDescriptionAttribute; the function returns an empty string
		' when the attribute is absent.
		Dim version As System.Reflection.AssemblyDescriptionAttribute = Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly, GetType(System.Reflection.AssemblyDescriptionAttribute))

		If version IsNot Nothing Then
			strDescrizione = version.Description
		End If

		Return strDescrizione

	End Function

End Class
