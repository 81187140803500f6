Imports System


''' <summary> Autorizzazione </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
   Public Class Autorizzazione
	''' <summary> Autorizzazione </summary>
	Private _bolAttivo As Boolean

	''' <summary> Tipo di autorizzazione </summary>
	Private _enumTipoAutorizzazione As Serv_Utility.TipoAutorizzazione

	''' <summary> Nuova autorizzazione </summary>
	Public Sub New(ByVal enumTipoPrivilegio As Serv_Utility.TipoAutorizzazione, ByVal bolAttivo As Boolean)
		' Type and state are set only here, and no member changes them afterwards. Because the
		' class is Serializable, the private field names are part of the formatter's
		' serialized form, so renaming them stops earlier data from being read back.
		_enumTipoAutorizzazione = enumTipoPrivilegio
		_bolAttivo = bolAttivo
	End Sub

	''' <summary> Tipo di autorizzazione </summary>
	Public ReadOnly Property TipoAutorizzazione() As Serv_Utility.TipoAutorizzazione
		Get
			Return _enumTipoAutorizzazione
		End Get
	End Property

	''' <summary> Autorizzazione </summary>
	Public ReadOnly Property Attivo() As Boolean
		Get
			Return _bolAttivo
		End Get
	End Property

End Class

''' <summary> Chiavi e descrizioni delle autorizzazioni </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class ChiaviDescrAutorizzazioni

	''' <summary> Chiave dell'autorizzazione Gestire Tabelle </summary>
	Public Const strGESTIRE_TABELLE As String = "gestiretabelle"
	''' <summary> Chiave dell'autorizzazione Gestire Stampe e Telematica </summary>
	Public Const strGESTIRE_STAMPE As String = "gestirestampe"
	''' <summary> Chiave dell'autorizzazione Elaborare </summary>
	Public Const strELABORARE As String = "elaborare"
	''' <summary> Chiave dell'autorizzazione Gestire Utility </summary>
	Public Const strGESTIRE_UTILITY As String = "gestireutility"
	''' <summary> Chiave dell'autorizzazione Visualizzare </summary>
	Public Const strVISUALIZZARE As String = "visualizzare"
	''' <summary> Chiave dell'autorizzazione Modificare </summary>
	Public Const strMODIFICARE As String = "modificare"
	''' <summary> Chiave dell'autorizzazione Cancellare </summary>
	Public Const strCANCELLARE As String = "cancellare"

	''' <summary> Descrizione dell'autorizzazione Gestire Tabelle </summary>
	Public Const strDESCR_GESTIRE_TABELLE As String = "Gestire Tabelle della procedura"
	''' <summary> Descrizione dell'autorizzazione Gestire Stampe e Telematica </summary>
	Public Const strDESCR_GESTIRE_STAMPE As String = "Gestire stampe e telematica"
	''' <summary> Descrizione dell'autorizzazione Elaborare </summary>
	Public Const strDESCR_ELABORARE As String = "Elaborare"
	''' <summary> Descrizione dell'autorizzazione Gestire Utility </summary>
	Public Const strDESCR_GESTIRE_UTILITY As String = "Gestire utility di manutenzione"
	''' <summary> Descrizione dell'autorizzazione Visualizzare </summary>
	Public Const strDESCR_VISUALIZZARE As String = "Visualizzare"
	''' <summary> Descrizione dell'autorizzazione Modificare </summary>
	Public Const strDESCR_MODIFICARE As String = "Modificare"
	''' <summary> Descrizione dell'autorizzazione Cancellare </summary>
	Public Const strDESCR_CANCELLARE As String = "Cancellare"

	''' <summary>
	''' A TipoAutorizzazione value without a Case returns Nothing. A new enum member needs a
	''' Case here and in GetDescrAutorizzazione.
	''' </summary>
	Public Function GetChiaveAutorizzazione(ByVal enumTipoPrivilegio As TipoAutorizzazione) As String
		Dim strReturn As String = Nothing
		Select Case enumTipoPrivilegio
			' Keys are lowercase words without spaces and are kept separate from the display
			' descriptions.
			Case TipoAutorizzazione.GestireTabelle : strReturn = strGESTIRE_TABELLE
			Case TipoAutorizzazione.GestireStampe : strReturn = strGESTIRE_STAMPE
			Case TipoAutorizzazione.Elaborare : strReturn = strELABORARE
			Case TipoAutorizzazione.GestireUtility : strReturn = strGESTIRE_UTILITY
			Case TipoAutorizzazione.Visualizzare : strReturn = strVISUALIZZARE
			Case TipoAutorizzazione.Modificare : strReturn = strMODIFICARE
			Case TipoAutorizzazione.Cancellare : strReturn = strCANCELLARE
		End Select
		Return strReturn
	End Function

	''' <summary>
	''' Mirrors the cases of GetChiaveAutorizzazione, so each type has both a key and a text.
	''' Unmatched values return Nothing.
	''' </summary>
	Public Function GetDescrAutorizzazione(ByVal enumTipoPrivilegio As TipoAutorizzazione) As String
		Dim strReturn As String = Nothing
		Select Case enumTipoPrivilegio
			Case TipoAutorizzazione.GestireTabelle : strReturn = strDESCR_GESTIRE_TABELLE
			Case TipoAutorizzazione.GestireStampe : strReturn = strDESCR_GESTIRE_STAMPE
			Case TipoAutorizzazione.Elaborare : strReturn = strDESCR_ELABORARE
			Case TipoAutorizzazione.GestireUtility : strReturn = strDESCR_GESTIRE_UTILITY
			Case TipoAutorizzazione.Visualizzare : strReturn = strDESCR_VISUALIZZARE
			Case TipoAutorizzazione.Modificare : strReturn = strDESCR_MODIFICARE
			Case TipoAutorizzazione.Cancellare : strReturn = strDESCR_CANCELLARE
		End Select
		Return strReturn
	End Function

End Class
