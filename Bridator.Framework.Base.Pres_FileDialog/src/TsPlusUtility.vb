' Helpers for a remote desktop session. They list client drives redirected under \\TSCLIENT,
' detect a browser-based session mode, and build upload folders from a configured data drive and
' the current user. The data drive and user name are cached in shared fields after the first
' successful read, and every later call reuses them. Creating an instance clears both caches, so
' the next call reads them again. Failures are rethrown as an Exception whose message is the
' method name, with the original as InnerException.
Imports System.Collections.Generic

Imports System.IO
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.Security.AccessControl
Imports System.Xml

Public Class TsPlusUtility


    Private Shared _strDriveDati As String

    Private Shared _strCurrentUser As String
    Public Const strTSCLIENT As String = "\\TSCLIENT"
    Public Const strUPLOAD As String = "upload"

    Public Sub New()

        _strDriveDati = String.Empty
        _strCurrentUser = String.Empty

    End Sub

    ''' <summary>
    ''' Returns Nothing in browser mode, an empty array on Unix, and otherwise the sorted remote
    ''' paths, so callers have to handle all three cases.
    ''' </summary>
    Public Shared Function GetTsPlusRemoteDrives() As String()

        Dim strDriveNames() As String
        Dim key As String
        Dim intDrives As Integer
        Dim objNetwork, objCollection As Object
        Dim objNetworkType As Type

        Try

            If IsHtml5Mode() Then Return Nothing
            ' Sotto Mono non c'e' WScript.Network (ne' le unita' \\TSCLIENT del desktop remoto).
            If Environment.OSVersion.Platform = PlatformID.Unix Then Return New String() {}

            objNetworkType = Type.GetTypeFromProgID("WScript.Network")

            objNetwork = Activator.CreateInstance(objNetworkType)

            ' These are late-bound COM calls through Object. The returned collection mixes local
            ' drive names and remote paths. The prefix test below keeps only paths starting with
            ' \\TSCLIENT, and because it compares in upper case, \\tsclient\c matches too.
            objCollection = objNetwork.EnumNetworkDrives()

            Dim ss As New List(Of String)

            For intDrives = 0 To objCollection.Count - 1

                key = DirectCast(objCollection(intDrives), String)

                If key.ToUpper.StartsWith(strTSCLIENT) Then

                    ss.Add(key)

                End If

            Next

            strDriveNames = ss.ToArray

            ' Sorting makes the order of the result independent of the enumeration order.
            Array.Sort(Of String)(strDriveNames)

            Return strDriveNames

        Catch ex As Exception

            Throw New Exception("GetTsPlusRemoteDrives", ex)

        Finally

            objCollection = Nothing
            objNetwork = Nothing
            objNetworkType = Nothing

        End Try

    End Function

    Public Shared ReadOnly Property IsHtml5Mode As Boolean
        Get
            Try
                ' Any error during the check counts as not being in browser mode.
                Return Directory.Exists("\\tsclient\webfile")
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public Shared Function GetUploadPath() As String

        Try

            Return Path.Combine(GetDriveDati(), TsPlusUtility.strUPLOAD)

        Catch ex As Exception

            Throw New Exception("GetUploadPath", ex)

        End Try

    End Function

    Public Shared Function GetUploadUserPath() As String

        Try

            Return Path.Combine(GetUploadPath, GetCurrentUser)

        Catch ex As Exception

            Throw New Exception("GetUploadUserPath", ex)

        End Try

    End Function

    Public Shared Function GetDriveDati() As String

        Dim objDoc As New System.Xml.XmlDocument

        ' The cached value wins, so the file is read only on the first call or on the first call
        ' after an instance was created.
        If _strDriveDati <> String.Empty Then Return _strDriveDati

        Try

            Dim fileName As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Quatelor")
            fileName = Path.Combine(fileName, "ItalMenuLogon.xml")

            If Not File.Exists(fileName) Then
                Throw New FileNotFoundException("File di configurazione Saas non presente:" & fileName)
            End If

            objDoc = New System.Xml.XmlDocument
            ' With no resolver set, external DTDs and entities referenced by the file are not
            ' fetched.
            objDoc.XmlResolver = Nothing
            objDoc.Load(fileName)
            ' Takes the first logicaldrivedati element anywhere in the document. If there is none,
            ' the resulting NullReferenceException is wrapped like any other failure.
            _strDriveDati = objDoc.SelectSingleNode("//logicaldrivedati").InnerText
            If Not _strDriveDati.EndsWith(Path.DirectorySeparatorChar) Then
                _strDriveDati &= Path.DirectorySeparatorChar
            End If

            Return _strDriveDati

        Catch ex As Exception

            Throw New Exception("GetDriveDati", ex)

        Finally

            objDoc = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Returns the whole USERNAME value, unlike GetCurrentUser, which keeps only one part of it.
    ''' </summary>
    Public Shared Function GetFullCurrentUser() As String

        Return Environment.GetEnvironmentVariable("USERNAME")

    End Function

    Public Shared Function GetCurrentUser() As String

        If _strCurrentUser <> String.Empty Then Return _strCurrentUser


        Try

            ' Takes the second dot-separated part, so abc.def gives def and a.b.c gives b. A name
            ' with no dot throws IndexOutOfRangeException, and the whole USERNAME is used instead.
            _strCurrentUser = Environment.GetEnvironmentVariable("USERNAME").Split(New Char() {"."c})(1)

        Catch ex As Exception

            _strCurrentUser = Environment.GetEnvironmentVariable("USERNAME")

        End Try

        Return _strCurrentUser

    End Function

End Class
