' Stand-in for the Windows Script Host COM object "WScript.Shell" (no COM here: CreateObject finds this class by
' its ProgId). Only CreateShortcut(file).TargetPath is written, the member that 005 WshShell.GestLink calls: it
' reads the target path stored in a Windows shortcut (.lnk, Shell Link binary format: LinkInfo local base path
' plus common path suffix).
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("WScript.Shell"), ComVisible(True)>
Public Class Shell

  Public Function CreateShortcut(ByVal strPathLink As String) As Shortcut
    Return New Shortcut(strPathLink)
  End Function

End Class

''' <summary>Collegamento (.lnk) letto dal file.</summary>
Public Class Shortcut

  Private Const _intHAS_ID_LIST As Integer = &H1
  Private Const _intHAS_LINK_INFO As Integer = &H2

  Public ReadOnly Property FullName As String
  Public ReadOnly Property TargetPath As String = ""

  Friend Sub New(ByVal strPathLink As String)
    FullName = strPathLink
    If Not File.Exists(strPathLink) Then Exit Sub
    Dim abyt() As Byte = File.ReadAllBytes(strPathLink)
    If abyt.Length < &H4C OrElse BitConverter.ToInt32(abyt, 0) <> &H4C Then Throw New InvalidDataException("Collegamento non valido: " & strPathLink)
    Dim intFlags As Integer = BitConverter.ToInt32(abyt, &H14)
    Dim intPos As Integer = &H4C
    If (intFlags And _intHAS_ID_LIST) <> 0 Then intPos += 2 + BitConverter.ToUInt16(abyt, intPos)
    If (intFlags And _intHAS_LINK_INFO) = 0 Then Exit Sub
    Dim intLocalBase As Integer = BitConverter.ToInt32(abyt, intPos + 16)
    Dim intSuffix As Integer = BitConverter.ToInt32(abyt, intPos + 24)
    If intLocalBase = 0 Then Exit Sub
    TargetPath = _Stringa(abyt, intPos + intLocalBase) & If(intSuffix = 0, "", _Stringa(abyt, intPos + intSuffix))
  End Sub

  Private Shared Function _Stringa(ByVal abyt() As Byte, ByVal intPos As Integer) As String
    Dim intFine As Integer = Array.IndexOf(abyt, CByte(0), intPos)
    Return Encoding.Default.GetString(abyt, intPos, intFine - intPos)
  End Function

End Class
