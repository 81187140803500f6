Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
'''   Chiamate alle API di Windows
''' </summary>
Public Class Win32Wrapper

  <DllImport("kernel32.dll", CharSet:=CharSet.Auto)>
  Private Shared Function GetVolumeInformation(ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As StringBuilder, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As UInteger, ByRef lpMaximumComponentLength As UInteger, ByRef lpFileSystemFlags As UInteger, ByVal lpFileSystemNameBuffer As StringBuilder, ByVal nFileSystemNameSize As Integer) As Boolean
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      GetSerialeDisco
  '    DESCRIZIONE :      Numero di serie (esadecimale) del volume dell'unità indicata (es. "C:\").
  '                       Sotto Mono/Linux non esiste un seriale di volume: si usa l'identificativo
  '                       della macchina (/etc/machine-id).
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function GetSerialeDisco(ByVal unita As String) As String
    Dim seriale As UInteger = 0
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      seriale = Convert.ToUInt32(File.ReadAllText("/etc/machine-id").Substring(0, 8), 16)
    Else
      GetVolumeInformation(unita, Nothing, 0, seriale, 0, 0, Nothing, 0)
    End If
    Return seriale.ToString("X8")
  End Function

End Class
