Imports System.Windows.Forms

#Region "Enumeratori Comuni"

''' <summary>
''' Inserimento is 0, so it is also the value an uninitialized StateForm variable holds.
''' </summary>
Public Enum StateForm
    Inserimento = 0
    Modifica = 1
    Visualizzazione = 2
    RicercaInserimento = 3
    RicercaModifica = 4
End Enum

Public Enum EnumOSType
    Altro = 0
    Windows2000 = 1
    WindowsXP = 2
    WindowsServer2003 = 3
    WindowsVista = 4
End Enum
''' <summary>
''' NoAutorizzazione and Indeterminata lie far above the 0 to 6 run of the other members, so a range
''' test over 0 to 6 leaves them out.
''' </summary>
Public Enum TipoAutorizzazione
    GestireTabelle = 0
    GestireStampe = 1
    Elaborare = 2
    GestireUtility = 3
    Visualizzare = 4
    Modificare = 5
    Cancellare = 6
    NoAutorizzazione = 9999
    Indeterminata = 10000
End Enum

#End Region

#Region " DLLDeclare "

Module mdlDeclareApi

    ''' <summary>
    ''' ANSI entry points: the caller passes a preallocated string as lpReturnedString with its
    ''' length in nSize, and the Integer result is the count of characters copied into it.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The structure is passed ByRef so the OS fills it, and the API requires dwLength to hold the
    ''' structure size before the call.
    ''' </summary>
    Declare Function GlobalMemoryStatusEx Lib "Kernel32.dll" (ByRef lpBuffer As MEMORYSTATUSEX) As Int32

    ' Define the return structure for GlobalMemoryStatusEx.
    Structure MEMORYSTATUSEX
        ''' <summary>
        ''' Field order and widths follow the native MEMORYSTATUSEX layout, so reordering or
        ''' retyping a field breaks the marshaled result.
        ''' </summary>
        Dim dwLength As Int32
        Dim dwMemoryLoad As Int32
        Dim ullTotalPhys As UInt64
        Dim ullAvailPhys As UInt64
        Dim ullTotalPageFile As UInt64
        Dim ullAvailPageFile As UInt64
        Dim ullTotalVirtual As UInt64
        Dim ullAvailVirtual As UInt64
        Dim ullAvailExtendedVirtual As UInt64
    End Structure
End Module

#End Region
