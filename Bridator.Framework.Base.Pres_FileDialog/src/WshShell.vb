Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Wrapper class for the Windows Script Host (WshShell) runtime component.
''' </summary>
Friend Class WshShell
    Implements IDisposable

#Region "Variabili private"

    Private _objShell As Object
    Private _bolDisposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

#End Region

#Region "Costruttori"
    ''' <summary>
    ''' Initializes a new instance of the WshShell class.
    ''' </summary>
    Friend Sub New()

        ' Late-bound COM object; every call on it is resolved at run time.
        _objShell = CreateObject("WScript.Shell", "")

    End Sub

#End Region

#Region "Metodi Pubblici"

    ''' <summary>
    ''' Gets the real file name of the input link.
    ''' </summary>
    Friend Function GestLink(ByVal strFileName As String, ByVal bolDereferenceLinks As Boolean) As String

        Dim strTargetPath As String = String.Empty

        ' Only existing .lnk files, in any letter case, are resolved, and only when
        ' dereferencing is requested. Anything else is returned unchanged.
        If bolDereferenceLinks AndAlso Path.GetExtension(strFileName).ToUpper = ".LNK" AndAlso File.Exists(strFileName) Then

            Try

                strTargetPath = _objShell.CreateShortcut(strFileName).TargetPath

            Catch ex As Exception

                ' If the shell cannot read the shortcut, the link path itself is returned.
                strTargetPath = strFileName

            End Try

            Return strTargetPath

        Else

            Return strFileName

        End If

    End Function

#End Region

#Region "Interfaccia IDisposable"

    ' Test per rilevare chiamate ridondanti
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        If Not _bolDisposedValue Then

            If disposing Then

            End If

            ' The COM object is released whether or not disposing is True, and the flag
            ' ensures this happens only once. The .NET class with the same ProgId has nothing to release.
            If Marshal.IsComObject(_objShell) Then Marshal.ReleaseComObject(_objShell)

        End If

        _bolDisposedValue = True

    End Sub

#Region " IDisposable Support "
    ' Questo codice è aggiunto da Visual Basic per implementare correttamente il modello disposable.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose

        ' NON inserire codice di pulitura in questo metodo. Inseriscilo nel metodo Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub
#End Region

#End Region

End Class
