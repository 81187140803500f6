''' <summary> Classe per i valori delle costanti delle procedure .NET </summary>
Public Class ProcedureNET

	''' <summary>
	''' Each ID is exposed through a shared property below, and NomeApplicativo and
	''' NumeroApplicativo compare the caller's string against those properties, so an ID outside
	''' this set gets an empty name and number 0.
	''' </summary>
	Private Const _strANA As String = "ANAGRAFICA"
	Private Const _strCTB As String = "CTB"
	Private Const _strBD As String = "GEN"
	Private Const _strUTE As String = "GUTE"
	Private Const _strITM As String = "ITALMENU"
	Private Const _strPAR As String = "PARCELLA"
	Private Const _strIMM As String = "IMMOBILI"
       Private Const _strBACKUNI As String = "BACKUPEVOL"
       Private Const _strPRMAN As String = "PRMAN"
       Private Const _strAZI As String = "AZI"
       Private Const _strCOMTEL As String = "COMTEL"
       Private Const _strCORTEL As String = "CORTEL"

       ''' <summary>
       ''' Private constructor: every member is shared, so the class is never instantiated from
       ''' outside.
       ''' </summary>
       Private Sub New()
	End Sub

	''' <summary>
	''' This is a display name, not an ID; NomeApplicativo returns it for the ITALMENU ID.
	''' </summary>
	Public Shared ReadOnly Property NameItalmenu() As String
		Get
			Return "Menù Principale"
		End Get
	End Property

	Public Shared ReadOnly Property IdAnagrafica() As String
		Get
			Return _strANA
		End Get
	End Property

	Public Shared ReadOnly Property IdContabilita() As String
		Get
			Return _strCTB
		End Get
	End Property

	Public Shared ReadOnly Property IdBancaDati() As String
		Get
			Return _strBD
		End Get
	End Property

	Public Shared ReadOnly Property IdGestioneUtenti() As String
		Get
			Return _strUTE
		End Get
	End Property

	Public Shared ReadOnly Property IdItalMenu() As String
		Get
			Return _strITM
		End Get
	End Property

	Public Shared ReadOnly Property IdParcellazione() As String
		Get
			Return _strPAR
		End Get
	End Property

	Public Shared ReadOnly Property IdImmobili() As String
		Get
			Return _strIMM
		End Get
       End Property

       Public Shared ReadOnly Property IdItalworkingRev() As String
           Get
               Return _strAZI
           End Get
       End Property

       Public Shared ReadOnly Property IdBackupUnificato() As String
           Get
               Return _strBACKUNI
           End Get
       End Property

       Public Shared ReadOnly Property IdProjectManagement() As String
           Get
               Return _strPRMAN
           End Get
       End Property

       Public Shared ReadOnly Property IdComTelematiche() As String
           Get
               Return _strCOMTEL
           End Get
       End Property

       Public Shared ReadOnly Property IdCorrispettivi() As String
           Get
               Return _strCORTEL
           End Get
       End Property

       ''' <summary>
       ''' Maps an ID to its display name; an ID matching no Case keeps the initial empty string.
       ''' </summary>
       Public Shared Function NomeApplicativo(ByVal strIdApplicativo As String, ByVal strAnno As String) As String
           Dim strReturn As String = ""
           Select Case strIdApplicativo
               Case IdAnagrafica : strReturn = "Anagrafica Unica"
               Case IdContabilita : strReturn = "Contabilità Evolution"
               Case IdBancaDati
                   strReturn = "Banca Dati"
               Case IdGestioneUtenti : strReturn = "Gestione Utenti"
               Case IdItalMenu : strReturn = NameItalmenu
               Case IdParcellazione : strReturn = "studiOK"
               Case IdImmobili : strReturn = "Gestione Immobili"
               Case IdBackupUnificato : strReturn = "Gestore Unificato Salvataggi-Ripristini"
               Case IdProjectManagement : strReturn = "Project Management"
               Case IdItalworkingRev : strReturn = "Italworking Revolution"
               Case IdComTelematiche : strReturn = "Comunicazioni Telematiche"
               Case IdCorrispettivi : strReturn = "Corrispettivi Telematici"
           End Select
           Return strReturn
       End Function

       Public Shared Function NumeroApplicativo(ByVal strIdApplicativo As String) As Integer
           ' Defaults to 0, which is returned for every ID without bridator own number.
           Dim intReturn As Integer
           Select Case strIdApplicativo
               ' Numbers don't follow declaration order: Banca Dati is 3 and Contabilità 4.
               Case IdAnagrafica : intReturn = 2
               Case IdContabilita : intReturn = 4
               Case IdBancaDati : intReturn = 3
               Case IdGestioneUtenti
               Case IdItalMenu
               Case IdParcellazione : intReturn = 5
               Case IdImmobili : intReturn = 6
               ' VB Select Case has no fall-through, so these three bodiless Cases return 0; the 7
               ' below belongs to IdComTelematiche alone.
               Case IdBackupUnificato
               Case IdProjectManagement
               Case IdItalworkingRev
               Case IdComTelematiche : intReturn = 7
               Case IdCorrispettivi : intReturn = 8
           End Select
           Return intReturn
       End Function

       ''' <summary>
       ''' Extracts the version token that follows the word VERSIONE in a logo string, e.g.
       ''' "Contabilità Versione 2.5 build" gives "2.5.0"; Nothing, an empty string or a string
       ''' without the keyword gives an empty string.
       ''' </summary>
       Public Shared Function GetVersioneNet(ByVal strLogoNet As String) As String
           If strLogoNet Is Nothing Then Return ""
           If strLogoNet = "" Then Return ""
           ' Uppercasing makes the keyword search case-insensitive, but it also uppercases any
           ' letters in the returned version.
           strLogoNet = strLogoNet.ToUpper
           Dim strLetteraVersione As String = "Versione".ToUpper
           Dim intPosizione As Integer = strLogoNet.IndexOf(strLetteraVersione)
           If intPosizione = -1 Then Return ""

           Dim strVersione As String = ""
           strVersione = strLogoNet.Substring(intPosizione)
           strVersione = strVersione.Trim
           ' Replace drops every VERSIONE in the remainder, not only the leading one, before
           ' trimming.
           strVersione = strVersione.Replace(strLetteraVersione, String.Empty).Trim

		' Keeps only the text up to the first space, e.g. "2.5 BUILD" becomes "2.5"; with no space
		' the whole remainder is kept.
		intPosizione = strVersione.IndexOf(" ")
		If intPosizione > -1 Then strVersione = strVersione.Substring(0, intPosizione).Trim

		Dim strVect() As String = strVersione.Split(CChar("."))
		' A two-part version gets a third part of 0; one-part versions and those with three or
		' more parts are returned unchanged.
		If strVect.Length = 2 Then strVersione &= ".0"

		Return strVersione
	End Function

End Class
