' Shared helpers for rounding Decimal values, clamping negatives to zero, reading operating system
' details and removing characters from file names. Every rounding routine follows one pattern:
' take the absolute value, scale it by ten to the number of decimals, truncate or add an offset,
' then restore the sign and scale back. Rounding therefore works on magnitude, symmetric around
' zero. RetInfoSistema fills an InfoSistema from a WMI query plus Environment.OSVersion.
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.Management

Public Class FunzioniCalcoli

    ''' <summary>
    ''' The private constructor stops instantiation, so callers use the shared members directly.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function PosVal(ByVal decValore As Decimal) As Decimal

        ' Negative inputs become 0; zero and positive values pass through unchanged.
        If decValore < 0 Then
            decValore = 0
        End If

        Return decValore

    End Function

    'Funzioni di arrotondamento
    Public Shared Function RndEuro(ByVal decValore As Decimal, ByVal shrNumeroDecimali As Short) As Decimal
        Dim decNum As Decimal
        Dim decApp As Decimal
        Dim decPot As Decimal

        ' A count of zero or less gives decPot = 1, meaning rounding to a whole number.
        If shrNumeroDecimali > 0 Then
            decPot = 10 ^ shrNumeroDecimali
        Else
            decPot = 1
            ' With no decimals the value is rounded to two decimals first, then to an integer
            ' below, so 2.495 becomes 2.50 and then 3.
            decNum = System.Math.Abs(decValore)
            decApp = (decNum * 100) + 0.5@
            decValore = (System.Math.Sign(decValore) * Int(decApp)) / 100
        End If

        decNum = System.Math.Abs(decValore)
        ' Adding 0.5 before truncating rounds half away from zero: -1.235 with 2 decimals gives
        ' 123.5 + 0.5 = 124, so -1.24.
        decApp = (decNum * decPot) + 0.5@
        decValore = (System.Math.Sign(decValore) * Int(decApp)) / decPot

        Return decValore
    End Function

    Public Shared Function RndEuroInf(ByVal decValore As Decimal, ByVal shrNumeroDecimali As Short) As Decimal
        Dim decNum As Decimal
        Dim decPot As Decimal

        If shrNumeroDecimali > 0 Then
            decPot = 10 ^ shrNumeroDecimali
        Else
            decPot = 1
        End If

        decNum = System.Math.Abs(decValore) * decPot

        ' Fix drops the scaled fraction, so the result moves toward zero: -1.239 with 2 decimals
        ' gives -1.23.
        decNum = Fix(decNum)

        decValore = System.Math.Sign(decValore) * decNum / decPot

        Return decValore
    End Function

    Public Shared Function RndEuroSup(ByVal decValore As Decimal, ByVal shrNumeroDecimali As Short) As Decimal
        Dim decNum As Decimal
        Dim decApp As Decimal
        Dim decPot As Decimal

        If shrNumeroDecimali > 0 Then
            decPot = 10 ^ shrNumeroDecimali
        Else
            decPot = 1
        End If

        decNum = System.Math.Abs(decValore)
        decApp = decNum * decPot
        ' Any leftover fraction pushes the magnitude up one unit, so 1.231 with 2 decimals gives
        ' 124 and then 1.24; exact values stay unchanged.
        If decApp > Fix(decApp) Then
            decApp = decApp + 1
        End If

        decValore = (System.Math.Sign(decValore) * Int(decApp)) / decPot

        Return decValore
    End Function

    Public Shared Function RndPerc(ByVal decValore As Decimal, ByVal shrNumeroDecimali As Short) As Decimal
        Dim decNum As Decimal
        Dim decApp As Decimal
        Dim decPot As Decimal

        If shrNumeroDecimali > 0 Then
            decPot = 10 ^ shrNumeroDecimali
        Else
            decPot = 1
        End If

        decNum = System.Math.Abs(decValore)
        ' Same half-away-from-zero rounding as RndEuro, without the extra two-decimal pass when
        ' the count is zero or less.
        decApp = (decNum * decPot) + 0.5@
        decValore = (System.Math.Sign(decValore) * Int(decApp)) / decPot

        Return decValore
    End Function

    Public Shared Function CharSep() As String
        Return "~"
    End Function

    Public Shared Function RndD1(ByVal decValore As Decimal) As Decimal
        Dim decApp As Decimal

        ' Adding 0.499 means only a fraction of at least .501 rounds up: 2.5 gives 2, while 2.501
        ' gives 3.
        decApp = System.Math.Abs(decValore) + 0.499@
        decValore = System.Math.Sign(decValore) * Int(decApp)

        Return decValore
    End Function

    'Funzione che arrotonda a valore successivo
    Public Shared Function RndSup(ByVal decValore As Decimal) As Decimal
        Dim decApp As Decimal

        decApp = System.Math.Abs(decValore)
        ' Whole numbers stay unchanged; otherwise the magnitude rises to the next integer, so -2.1
        ' gives -3.
        If decApp > Fix(decApp) Then
            decValore = System.Math.Sign(decValore) * (Fix(decApp) + 1)
        End If

        Return decValore
    End Function

    'Funzione di arrotondamento al migliaio
    Public Shared Function Rnd1000(ByVal decValore As Decimal) As Decimal
        Dim decApp As Decimal
        Dim decNum As Decimal

        decApp = System.Math.Abs(decValore / 1000)

        ' Uses the same 0.499 threshold in thousands: 2500 gives 2000 and 2501 gives 3000.
        decNum = decApp + 0.499@

        decValore = (System.Math.Sign(decValore) * Int(decNum)) * 1000

        Return decValore
    End Function

    Public Shared Function RetInfoSistema() As InfoSistema
        Dim InfoS As New InfoSistema()
        Dim ComputerManagementScope As New ManagementScope("\\localhost\root\cimv2")
        Dim ComputerManagementQuery As ObjectQuery
        Dim ComputerManagementResults As ManagementObjectSearcher
        Dim ComputerManagementCollection As ManagementObjectCollection
        Dim objItem As System.Management.ManagementObject = Nothing

        ' With Resume Next, any failing step is skipped. If the WMI query fails, the fields keep
        ' the defaults from InfoSistema.
        On Error Resume Next

        If ComputerManagementScope Is Nothing Then
            Return Nothing
        End If

        ComputerManagementQuery = New ObjectQuery("SELECT * FROM Win32_OperatingSystem")
        ComputerManagementResults = New ManagementObjectSearcher(ComputerManagementScope, ComputerManagementQuery)
        ComputerManagementCollection = ComputerManagementResults.Get()

        Dim intVer, intMin As Integer

        ' When there are several results, the last one's values win. Val turns non-numeric text
        ' into 0.
        For Each objItem In ComputerManagementCollection
            InfoS.SPMajor = CInt(Val(objItem("ServicePackMajorVersion").ToString()))
            InfoS.SPMinor = CInt(Val(objItem("ServicePackMinorVersion").ToString()))
            InfoS.WinDir = objItem("WindowsDirectory").ToString()
        Next

        intVer = Environment.OSVersion.Version.Major
        intMin = Environment.OSVersion.Version.Minor
        ' Only versions 5.0, 5.1, 5.2 and 6.0 are mapped. Any other version leaves OS at
        ' EnumOSType.Altro.
        If intVer = 5 And intMin = 0 Then
            'Windows 2000
            InfoS.OS = EnumOSType.Windows2000
        ElseIf intVer = 5 And intMin = 1 Then
            InfoS.OS = EnumOSType.WindowsXP
        ElseIf intVer = 5 And intMin = 2 Then
            'Windows 2003 Server
            InfoS.OS = EnumOSType.WindowsServer2003
        ElseIf intVer = 6 And intMin = 0 Then
            'Windows Vista
            InfoS.OS = EnumOSType.WindowsVista
        End If

        ' If the query returned nothing, objItem is Nothing and this call raises an error, which
        ' Resume Next skips.
        objItem.Dispose()
        objItem = Nothing
        ComputerManagementCollection.Dispose()
        ComputerManagementCollection = Nothing
        ComputerManagementResults.Dispose()
        ComputerManagementResults = Nothing

        On Error GoTo 0
        Return InfoS
    End Function


    Public Shared Function FilterSpecialCharForFileName(ByVal strFileName As String) As String

        ' Characters are stripped only when the DbUnico setting is true. Null, empty or unfiltered
        ' names are returned exactly as given.
        If String.IsNullOrEmpty(strFileName) OrElse Not DbConfig.ReadDbSetting().DbUnico Then
            Return strFileName
        End If

        ' Removes each of the nine characters * \ : < > ? / | and the double quote wherever it
        ' appears.
        strFileName = strFileName.Replace("*", "")
        strFileName = strFileName.Replace("\", "")
        strFileName = strFileName.Replace(":", "")
        strFileName = strFileName.Replace("<", "")
        strFileName = strFileName.Replace(">", "")
        strFileName = strFileName.Replace("?", "")
        strFileName = strFileName.Replace("/", "")
        strFileName = strFileName.Replace("|", "")
        strFileName = strFileName.Replace("""", "")

        Return strFileName

    End Function


End Class

''' <summary>
''' Fields start at Altro, zero and an empty string, and keep those values for anything
''' RetInfoSistema cannot read.
''' </summary>
Public Class InfoSistema
    Public OS As EnumOSType = EnumOSType.Altro
    Public SPMajor As Integer = 0
    Public SPMinor As Integer = 0
    Public WinDir As String = ""
End Class
