Imports System
Imports System.IO

''' <summary> 
''' Insieme di funzioni per gestire il path delle applicazioni
''' </summary>
Public Class MainPath

	''' <summary>
	''' Override used only when the startup folder ends in Microsoft Visual Studio\VB98; an
	''' empty string means no override.
	''' </summary>
	Private Shared _strPathMainInteropUpdDb As String = String.Empty

	''' <summary>
	''' Private constructor, so only the shared members are usable.
	''' </summary>
	Private Sub New()
	End Sub

	Public Shared Property PathMainInteropUpdDb() As String
		Get
			Return _strPathMainInteropUpdDb
		End Get
		Set(ByVal Value As String)
			_strPathMainInteropUpdDb = Value
		End Set
	End Property


	''' <summary> 
	''' Determina a partire dal path del programma (da Italmenu l'EXE principale o da VB l'EXE di test), il path di ITALWORKING per la localizzazione dei database
	''' </summary>
	Public Shared Function GetPathWithDrive() As String
		' When started from a folder ending in Microsoft Visual Studio\VB98, the override path
		' replaces the startup folder, if one is set.
		Dim strPathItalWorking As String = System.Windows.Forms.Application.StartupPath

		'Da Visual Studio l'applicazione che viene eseguita è ITALWORKING.VBP
		If _strPathMainInteropUpdDb <> String.Empty AndAlso strPathItalWorking.TrimEnd("\"c).ToUpper().EndsWith("\MICROSOFT VISUAL STUDIO\VB98") Then
			strPathItalWorking = _strPathMainInteropUpdDb
		End If

		'Se è un drive
		If strPathItalWorking.IndexOf(Path.VolumeSeparatorChar) > -1 Then
			' Keeps the drive and the first folder: "C:\ITW\BIN" gives "C:\ITW\". A first-level
			' folder gets its closing separator first, so "C:\ITW" gives "C:\ITW\".
			If Not strPathItalWorking.EndsWith(Path.DirectorySeparatorChar) Then strPathItalWorking &= Path.DirectorySeparatorChar
			strPathItalWorking = Left(strPathItalWorking, InStr(4, strPathItalWorking, Path.DirectorySeparatorChar))
		Else
			Dim intPosDirectorySeparatorChar As Integer = 3
			' UNC path: the search starts after the leading "\\", so the third separator found
			' closes the first folder under the share. "\\SRV\SHARE\ITW\BIN" gives
			' "\\SRV\SHARE\ITW\". With fewer separators the path is returned unchanged.
			intPosDirectorySeparatorChar = strPathItalWorking.IndexOf(Path.DirectorySeparatorChar, intPosDirectorySeparatorChar)
			If intPosDirectorySeparatorChar > -1 Then
				intPosDirectorySeparatorChar = strPathItalWorking.IndexOf(Path.DirectorySeparatorChar, intPosDirectorySeparatorChar + 1)
			End If
			If intPosDirectorySeparatorChar > -1 Then
				intPosDirectorySeparatorChar = strPathItalWorking.IndexOf(Path.DirectorySeparatorChar, intPosDirectorySeparatorChar + 1)
			End If
			If intPosDirectorySeparatorChar > -1 Then
				strPathItalWorking = strPathItalWorking.Substring(0, intPosDirectorySeparatorChar + 1)
			End If
		End If

		Return strPathItalWorking
	End Function

	''' <summary> Restituisce il percorso senza il drive 
	'''   Ad esempio "C:\ITW\" diventa "\ITW\" 
	''' </summary>
	''' <returns>String</returns>
	Public Shared Function GetPathWithoutDrive() As String
		Dim strPathItalWorking As String = System.Windows.Forms.Application.StartupPath

		If _strPathMainInteropUpdDb <> String.Empty AndAlso strPathItalWorking.TrimEnd("\"c).ToUpper().EndsWith("\MICROSOFT VISUAL STUDIO\VB98") Then
			strPathItalWorking = _strPathMainInteropUpdDb
		End If

		If strPathItalWorking.IndexOf(Path.VolumeSeparatorChar) > -1 Then
			If Not strPathItalWorking.EndsWith(Path.DirectorySeparatorChar) Then strPathItalWorking &= Path.DirectorySeparatorChar
			strPathItalWorking = Left(strPathItalWorking, InStr(4, strPathItalWorking, Path.DirectorySeparatorChar))
			' Drops the two-character drive prefix, so "C:\ITW\" gives "\ITW\".
			strPathItalWorking = strPathItalWorking.Substring(2)
		Else
			Dim intPosDirectorySeparatorChar As Integer = 3
			Dim intPosDirectorySeparatorNameChar As Integer = -1
			intPosDirectorySeparatorChar = strPathItalWorking.IndexOf(Path.DirectorySeparatorChar, intPosDirectorySeparatorChar)
			If intPosDirectorySeparatorChar > -1 Then
				' Remembers the separator before the last one found, so server and share can
				' be cut away below. "\\SRV\SHARE\ITW\BIN" gives "\ITW\".
				intPosDirectorySeparatorNameChar = intPosDirectorySeparatorChar
				intPosDirectorySeparatorChar = strPathItalWorking.IndexOf(Path.DirectorySeparatorChar, intPosDirectorySeparatorChar + 1)
			End If
			If intPosDirectorySeparatorChar > -1 Then
				intPosDirectorySeparatorNameChar = intPosDirectorySeparatorChar
				intPosDirectorySeparatorChar = strPathItalWorking.IndexOf(Path.DirectorySeparatorChar, intPosDirectorySeparatorChar + 1)
			End If
			If intPosDirectorySeparatorChar > -1 Then
				strPathItalWorking = strPathItalWorking.Substring(0, intPosDirectorySeparatorChar + 1)
			End If
			If intPosDirectorySeparatorNameChar > -1 Then
				strPathItalWorking = strPathItalWorking.Substring(intPosDirectorySeparatorNameChar)
			End If
		End If

		Return strPathItalWorking
	End Function


	Public Shared Function GetLastPath(ByVal strFullPath As String) As String
		' Under a \bin\ or \_Assembly\ base directory, only the exact-case text "_Assembly" is
		' removed from the input.
		If AppDomain.CurrentDomain.BaseDirectory.ToUpper.EndsWith("\BIN\") Or AppDomain.CurrentDomain.BaseDirectory.ToUpper.EndsWith("\_ASSEMBLY\") Then
			strFullPath = strFullPath.Replace("_Assembly", String.Empty)
		End If
		If strFullPath.EndsWith(Path.DirectorySeparatorChar) Then
			strFullPath = strFullPath.Substring(0, strFullPath.Length - 1)
		End If
		' Returns the last segment after dropping one trailing separator, so "C:\ITW\CTB\"
		' gives "CTB". Input without separators is returned whole.
		If strFullPath.LastIndexOf(Path.DirectorySeparatorChar) >= 0 Then
			strFullPath = strFullPath.Substring(strFullPath.LastIndexOf(Path.DirectorySeparatorChar) + 1)
		End If

		Return strFullPath
	End Function

End Class
