Public Class SHRUtility

	'*****************************************************
	'Scrive un messaggio su un file di log
	'Param: strMessage = messaggio da scrivere
	'*****************************************************
	Friend Shared Sub WriteFileLog(ByVal strMessage As String)

		Dim sw As System.IO.StreamWriter = Nothing

		' Errors are ignored so a failed log write never reaches the caller.
		On Error Resume Next

		' Appends to a file in the process's current directory.
		sw = New System.IO.StreamWriter("B2BInterop_LogDebug.txt", True, System.Text.Encoding.Default)
		With sw
			.WriteLine(Now.ToString & " " & strMessage)
			.Flush()
		End With
		sw.Close()

		On Error GoTo 0

	End Sub

End Class
