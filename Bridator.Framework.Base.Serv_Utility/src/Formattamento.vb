''' <summary>
''' Formats a decimal with thousands grouping and exactly intNumDec decimal places; for example, two
''' places give "#,##0.00".
''' </summary>
Public Class Formattamento

	Private Sub New()
	End Sub


	Public Shared Function Importo(ByVal decValue As Decimal, ByVal intNumDec As Integer) As String
		Dim Result As String = ""

		If intNumDec > 0 Then
			Result = "." & New String("0", intNumDec)
		End If

		Return Format(decValue, "#,##0" & Result)
	End Function


End Class
