' Fills the zoom and message datasets of a DbConfig by loading an assembly from the application
' folder by reflection. The assembly name is built from the namespace prefix plus a fixed suffix.
' That same name is also the namespace of the loader type that is created and invoked. When the
' assembly cannot be read, each method returns without assigning its dataset. The message loader
' can instead use a built-in loader when its DLL is absent.
Imports System.Reflection

Imports Bridator.Framework.Base.Serv_DefBase

Public Class GestDbConfig

    Private Sub New()

    End Sub


    ''' <summary>Legge le informazioni di zoom</summary>
    ''' <param name="objDbConfig">La classe con la configurazione del database</param>
    ''' <param name="strApplicationPath">Il percorso dell'applicazione</param>
    ''' <param name="strPrefNameSpace">Il prefisso del namespace</param>
    Public Shared Sub ReadInfoZoom(ByVal objDbConfig As DbConfig, ByVal strApplicationPath As String, ByVal strPrefNameSpace As String)
        Dim objAssembly As Reflection.Assembly
        Dim objType As Type
        Dim objClass As Object
        Dim objDsZoom As Object

        ' Guarantees a separator, e.g. "C:\App" plus "X.Base.Serv_PersistenzaZoom.dll" gives
        ' "C:\App\X.Base.Serv_PersistenzaZoom.dll".
        If Not strApplicationPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then strApplicationPath &= System.IO.Path.DirectorySeparatorChar

        strPrefNameSpace &= ".Base.Serv_PersistenzaZoom"

        objAssembly = Nothing
        Try
            Using objStream As System.IO.Stream = System.IO.File.OpenRead(strApplicationPath & strPrefNameSpace & ".dll")
                Dim buffer As Byte() = New Byte(objStream.Length - 1) {}
                objStream.Read(buffer, 0, objStream.Length)
                ' Loading from bytes leaves the file closed once the Using block ends.
                objAssembly = System.Reflection.Assembly.Load(buffer)
            End Using
        Catch ex As Exception

        End Try

        ' Any read or load exception leaves objAssembly Nothing, so Zoom keeps its previous value.
        If objAssembly Is Nothing Then Exit Sub

        ' With throwOnError True, a missing LoadZoom type raises an exception instead of returning
        ' Nothing.
        objType = objAssembly.GetType(strPrefNameSpace & ".LoadZoom", True)

        objClass = Activator.CreateInstance(objType)

        objDsZoom = objType.InvokeMember("ReadZoom", BindingFlags.InvokeMethod, Nothing, objClass, Nothing)

        ' A null result from ReadZoom is replaced by an empty dsZoom, so Zoom is never left
        ' Nothing past this point.
        If objDsZoom Is Nothing Then
            objDbConfig.Zoom = New Serv_Persistenza.dsZoom

        Else
            objDbConfig.Zoom = CType(objDsZoom, DataSetBase)

        End If

        ' Set on whichever dataset was assigned, empty or loaded.
        objDbConfig.Zoom.SiglaUtente = "Melrotro"

    End Sub

    ''' <summary>Legge le informazioni dei messaggi</summary>
    ''' <param name="objDbConfig">La classe con la configurazione del database</param>
    ''' <param name="strApplicationPath">Il percorso dell'applicazione</param>
    ''' <param name="strPrefNameSpace">Il prefisso del namespace</param>
    Public Shared Sub ReadInfoMessaggi(ByVal objDbConfig As DbConfig, ByVal strApplicationPath As String, ByVal strPrefNameSpace As String)
        Dim objAssembly As Reflection.Assembly
        Dim objType As Type
        Dim objClass As Object

        If Not strApplicationPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then strApplicationPath &= System.IO.Path.DirectorySeparatorChar

        strPrefNameSpace &= ".Base.Serv_Messaggi"

        ' Created first and filled in place by whichever loader runs below.
        Dim objDsMessaggi As New Serv_Persistenza.dsS520Messaggi

        If Not System.IO.File.Exists(strApplicationPath & strPrefNameSpace & ".dll") Then
            Dim objLoadMessaggi As New Serv_Messaggi.LoadMessaggiDesing()
            objLoadMessaggi.ReadMessaggi(objDsMessaggi)
            objDbConfig.Messaggi = objDsMessaggi
        Else

            objAssembly = Nothing
            Try
                Using objStream As System.IO.Stream = System.IO.File.OpenRead(strApplicationPath & strPrefNameSpace & ".dll")
                    Dim buffer As Byte() = New Byte(objStream.Length - 1) {}
                    objStream.Read(buffer, 0, objStream.Length)
                    objAssembly = System.Reflection.Assembly.Load(buffer)
                End Using

            Catch ex As Exception

            End Try

            ' A failed load returns before Messaggi is assigned.
            If objAssembly Is Nothing Then Exit Sub

            objType = objAssembly.GetType(strPrefNameSpace & ".LoadMessaggi", True)

            objClass = Activator.CreateInstance(objType)

            ' The dataset is passed as the only argument and filled by the loader, and any return
            ' value is ignored.
            objType.InvokeMember("ReadMessaggi", BindingFlags.InvokeMethod, Nothing, objClass, New Object() {objDsMessaggi})
            objDbConfig.Messaggi = objDsMessaggi
        End If


    End Sub


End Class
