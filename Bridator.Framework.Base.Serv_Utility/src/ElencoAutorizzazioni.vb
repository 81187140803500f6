' Answers whether a permission type is active for a list of Autorizzazione entries; the shared
' helper grants everything when no list is given and otherwise asks the list.
Imports System


''' <summary> Insieme di Autorizzazioni. </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class ElencoAutorizzazioni
	''' <summary> Insieme di autorizzazioni. </summary>
	Private _colAutorizzazioni As ArrayList

	''' <summary> Insieme di autorizzazioni. </summary>
	Public Property Autorizzazioni() As ArrayList
		Get
			Return _colAutorizzazioni
		End Get
		Set(ByVal Value As ArrayList)
			_colAutorizzazioni = Value
		End Set
	End Property

	''' <summary> Insieme di autorizzazioni. </summary>
	Public Function Autorizzazione(ByVal enumTipoAutorizzazione As Serv_Utility.TipoAutorizzazione) As Boolean
		Dim objAutorizzazione As Serv_Utility.Autorizzazione
		' Returns the Attivo flag of the first entry with the matching type, so later duplicates
		' are ignored; with no match the function ends without a Return and yields False.
		For Each objAutorizzazione In _colAutorizzazioni
			If objAutorizzazione.TipoAutorizzazione = enumTipoAutorizzazione Then
				Return objAutorizzazione.Attivo
			End If
		Next
	End Function

End Class

Public Class Autorizzazioni

	Public Shared Function Autorizzazione(ByVal objElencoAutorizzazioni As ElencoAutorizzazioni, ByVal enumTipoAutorizzazione As TipoAutorizzazione) As Boolean
		If objElencoAutorizzazioni Is Nothing Then Return True
		Return objElencoAutorizzazioni.Autorizzazione(enumTipoAutorizzazione)
	End Function

End Class
