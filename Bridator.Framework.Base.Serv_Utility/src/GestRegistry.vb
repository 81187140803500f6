''' <summary>
''' Reads and writes Windows registry values under one of the seven standard root hives picked
''' through the enum. Read and Write both map the enum member to the matching
''' Microsoft.Win32.Registry root and go through the private Open helper. Open opens the subkey
''' read-only for a read, and writable for a write, creating a missing subkey only when writing.
''' Read closes the key after fetching the value and turns a missing key or value into an empty
''' string. Write closes the key in a Finally block after SetValue. Every member is Shared and the
''' constructor is private, so callers outside the class cannot create instances.
''' </summary>
Public Class GestRegistry

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each member maps to the Registry field of the same name in Read and Write; an enum value
    ''' outside these members leaves no key open, so Read then returns an empty string.
    ''' </summary>
    Enum enumRegistryKey
        ClassesRoot
        CurrentConfig
        CurrentUser
        DynData
        LocalMachine
        PerformanceData
        Users

    End Enum

    ''' <summary>
    ''' Returns the value as GetValue gives it, for example an Integer for a DWORD or a String for a
    ''' string value, or String.Empty when the subkey or the value is absent, so callers cannot tell
    ''' a missing value from a stored empty string.
    ''' </summary>
    Public Shared Function Read(ByVal enumKey As enumRegistryKey, ByVal strSubKey As String, _
                    ByVal strValueName As String) As Object
        ' 1) Apro il registry
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Nothing
        Dim objValore As Object = Nothing
        If enumKey = enumRegistryKey.ClassesRoot Then
            objRegistryKey = Open(Microsoft.Win32.Registry.ClassesRoot, strSubKey, False)
        ElseIf enumKey = enumRegistryKey.CurrentConfig Then
            objRegistryKey = Open(Microsoft.Win32.Registry.CurrentConfig, strSubKey, False)
        ElseIf enumKey = enumRegistryKey.CurrentUser Then
            objRegistryKey = Open(Microsoft.Win32.Registry.CurrentUser, strSubKey, False)
        ElseIf enumKey = enumRegistryKey.DynData Then
            objRegistryKey = Open(Microsoft.Win32.Registry.DynData, strSubKey, False)
        ElseIf enumKey = enumRegistryKey.LocalMachine Then
            objRegistryKey = Open(Microsoft.Win32.Registry.LocalMachine, strSubKey, False)
        ElseIf enumKey = enumRegistryKey.PerformanceData Then
            objRegistryKey = Open(Microsoft.Win32.Registry.PerformanceData, strSubKey, False)
        ElseIf enumKey = enumRegistryKey.Users Then
            objRegistryKey = Open(Microsoft.Win32.Registry.Users, strSubKey, False)
        End If
        ' OpenSubKey gives Nothing for a missing subkey, and in that case objValore stays Nothing.
        If objRegistryKey Is Nothing Then
            ' Error
        Else
            objValore = objRegistryKey.GetValue(strValueName)
            objRegistryKey.Close()
        End If
        If objValore Is Nothing Then
            Return String.Empty
        Else
            Return objValore
        End If
    End Function

    ''' <summary>
    ''' The caller owns the returned handle and must close it; with bolWrite False a missing subkey
    ''' comes back as Nothing.
    ''' </summary>
    Private Shared Function Open(ByVal objRegistryKey As Microsoft.Win32.RegistryKey, ByVal strSubKey As String, _
        Optional ByVal bolWrite As Boolean = False) As Microsoft.Win32.RegistryKey
        Dim objRegistryKeyWork As Microsoft.Win32.RegistryKey

        objRegistryKeyWork = objRegistryKey.OpenSubKey(strSubKey, bolWrite)
        ' The condition is false only when writing to a subkey that was not found; every other
        ' case returns the OpenSubKey result directly.
        If Not (bolWrite AndAlso objRegistryKeyWork Is Nothing) Then
            Return objRegistryKeyWork
        End If
        ' CreateSubKey also creates any missing intermediate keys in the path.
        Dim objRegistryKeyCreated As Microsoft.Win32.RegistryKey = objRegistryKey.CreateSubKey(strSubKey)
        ' The created handle is closed so that only the reopened writable handle is returned to
        ' the caller.
        If objRegistryKeyCreated IsNot Nothing Then objRegistryKeyCreated.Close()
        Return objRegistryKey.OpenSubKey(strSubKey, bolWrite)
    End Function

    Public Shared Sub Write(ByVal enumKey As enumRegistryKey, ByVal strSubKey As String, _
                    ByVal strValueName As String, ByVal objValue As Object, ByVal objValueKind As Microsoft.Win32.RegistryValueKind)
        ' 1) Apro il registry
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Nothing
        If enumKey = enumRegistryKey.ClassesRoot Then
            objRegistryKey = Open(Microsoft.Win32.Registry.ClassesRoot, strSubKey, True)
        ElseIf enumKey = enumRegistryKey.CurrentConfig Then
            objRegistryKey = Open(Microsoft.Win32.Registry.CurrentConfig, strSubKey, True)
        ElseIf enumKey = enumRegistryKey.CurrentUser Then
            objRegistryKey = Open(Microsoft.Win32.Registry.CurrentUser, strSubKey, True)
        ElseIf enumKey = enumRegistryKey.DynData Then
            objRegistryKey = Open(Microsoft.Win32.Registry.DynData, strSubKey, True)
        ElseIf enumKey = enumRegistryKey.LocalMachine Then
            objRegistryKey = Open(Microsoft.Win32.Registry.LocalMachine, strSubKey, True)
        ElseIf enumKey = enumRegistryKey.PerformanceData Then
            objRegistryKey = Open(Microsoft.Win32.Registry.PerformanceData, strSubKey, True)
        ElseIf enumKey = enumRegistryKey.Users Then
            objRegistryKey = Open(Microsoft.Win32.Registry.Users, strSubKey, True)
        End If

        ' The Finally closes the handle even when SetValue throws, for example when objValue does
        ' not match objValueKind.
        Try
            objRegistryKey.SetValue(strValueName, objValue, objValueKind)
        Finally
            objRegistryKey.Close()
        End Try
    End Sub

End Class
