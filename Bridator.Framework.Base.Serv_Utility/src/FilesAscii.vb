' Checks that a file exists, can be opened and read, is not empty, and that its byte length fits
' whole records of a given length. The first check that fails decides the returned
' TipoErrFileAscii value.
Imports System.io

Public Class FilesAscii

	Public Enum TipoErrFileAscii
		Corretto
		NonEsiste
		AccessoNegato
		FileVuoto
		LunghezzaErrata
	End Enum

	Private Sub New()
	End Sub

	Public Shared Function VerificaFileAscii(ByVal strNomeFile As String, ByVal intLenRecord As Int32) As TipoErrFileAscii
		Dim f As StreamReader
		Dim lngSize As Long
		Dim strUltimoChar As String
		Dim Result As TipoErrFileAscii

		If File.Exists(strNomeFile) Then
			f = Nothing
			lngSize = 0
			strUltimoChar = ""
			Result = TipoErrFileAscii.Corretto
			Try
				f = New StreamReader(strNomeFile, System.Text.Encoding.Default)
				lngSize = f.BaseStream.Length

				If lngSize > 0 Then
					' Positions the stream at its last byte so that ReadToEnd returns only the
					' final character, which is tested below when one byte is left over.
					f.BaseStream.Position = lngSize - 1
					strUltimoChar = f.ReadToEnd
				End If

			Catch
				Result = TipoErrFileAscii.AccessoNegato

			Finally
				If f IsNot Nothing Then
					Try
						f.Close()
					Catch
					End Try
				End If
			End Try

			If Result <> TipoErrFileAscii.Corretto Then
				Return Result
			End If

			If lngSize = 0 Then
				Return TipoErrFileAscii.FileVuoto
			End If
			If intLenRecord = 0 Then
				Return TipoErrFileAscii.Corretto
			End If
			' Each record counts two bytes more than intLenRecord. For example, 10 gives 12, so a
			' 36-byte file passes, and a 37-byte file passes only if its last character has code
			' 26.
			intLenRecord += 2
			Select Case lngSize Mod intLenRecord
				Case 0
					Return TipoErrFileAscii.Corretto
				Case 1
					If Asc(strUltimoChar) = 26 Then
						Return TipoErrFileAscii.Corretto
					End If
			End Select

			Return TipoErrFileAscii.LunghezzaErrata
		Else
			Return TipoErrFileAscii.NonEsiste
		End If
	End Function



End Class
