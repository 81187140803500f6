Imports System.Windows.Forms
Imports System.Xml
Imports System.Reflection
Imports System.Net
Imports System.IO
Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports Bridator.Framework.Base.Serv_DefBase

Public Class DelegaAdE

    ''' <summary>
    ''' Both MethodInfo fields are filled by _Initialize from the JsonConvert type loaded by
    ''' reflection. _Json_Serialize and _Json_Deserialize only forward to them, so GetToken and
    ''' UploadData depend on the constructor having completed.
    ''' </summary>
    Private _objSerializeMethodObject As MethodInfo = Nothing
    Private _objDeserializeMethodObject As MethodInfo = Nothing

    ''' <summary>
    ''' Service URL and timeout in milliseconds, both read from the config file. A timeout of 0
    ''' leaves the proxy's own default in place, because the calls only set Timeout when the value
    ''' is positive.
    ''' </summary>
    Private _strUrl_DelegaAdE As String = ""
    Private _intTimeoutService As Integer = 0

    ''' <summary>
    ''' Builds the config path from the DrivePrg setting plus a fixed subfolder, then runs the same
    ''' initialization as the other constructor.
    ''' </summary>
    Public Sub New() 'Usa la stringa di connessione del registry
        _Initialize(String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config", DbConfig.ReadDbSetting.DrivePrg))
    End Sub

    Public Sub New(ByVal strConfigFileName As String)
        _Initialize(strConfigFileName)
    End Sub

    ''' <summary>
    ''' Setting SecurityProtocol on ServicePointManager is process-wide, so it affects every later
    ''' connection in the process, not just this class. Any failure here (missing file, missing DLL,
    ''' missing URL key) throws out of the constructor.
    ''' </summary>
    Private Sub _Initialize(ByVal strConfigFileName As String)

        'Abilito TLSv1.2
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Dim xdoc As New XmlDocument
        xdoc.Load(strConfigFileName)
        ' The JSON library is loaded from the folder that holds the config file, so
        ' Newtonsoft.Json.dll must sit next to that file or LoadFile throws.
        Dim objAssembly As Assembly = [Assembly].LoadFile(String.Format("{0}\Newtonsoft.Json.dll", IO.Path.GetDirectoryName(strConfigFileName)))
        Dim objType As Type = objAssembly.GetType("Newtonsoft.Json.JsonConvert")

        _objDeserializeMethodObject = objType.GetMethod("DeserializeObject", New Type() {GetType(String), GetType(Type)})
        _objSerializeMethodObject = objType.GetMethod("SerializeObject", New Type() {GetType(Type)})

        ' WS_UrlD is required: if the node is missing, SelectSingleNode returns Nothing and
        ' reading Attributes throws.
        _strUrl_DelegaAdE = xdoc.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WS_UrlD']").Attributes("value").Value

        ' WSTimeout is optional and given in seconds; for example "30" becomes 30000 ms, while a
        ' missing or non-numeric value leaves the timeout at 0.
        Dim xnode As XmlNode = xdoc.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WSTimeout']")
        If Not (xnode Is Nothing) Then
            Dim strValue As String = xnode.Attributes("value").Value
            _intTimeoutService = 1000 * CInt(IIf(Not (IsNumeric(strValue)), 0, strValue))
        End If
    End Sub

    ''' <summary>
    ''' Calls Logon on a new proxy for each call. On success the returned Data is JSON and is
    ''' deserialized as a String, which unwraps a quoted token. On failure the service's error text
    ''' is copied into Error. If the proxy returns Nothing, ret is returned exactly as constructed.
    ''' </summary>
    Public Function GetToken(ByVal strUsername As String, ByVal strPassword As String) As ResponseAPI_Type(Of String)
        Dim client As WSDelegaAdE.DelegaAdE
        Dim ret As New ResponseAPI_Type(Of String)

        Try
            client = New WSDelegaAdE.DelegaAdE()

            client.Url = _strUrl_DelegaAdE
            If _intTimeoutService > 0 Then client.Timeout = _intTimeoutService

            Dim GenericOutput As WSDelegaAdE.B2BResponseOfstring = Nothing
            GenericOutput = client.Logon(strUsername, strPassword)

            If Not GenericOutput Is Nothing Then
                Select Case GenericOutput.Success
                    Case True
                        ret.success = True
                        ret.Data = CStr(_Json_Deserialize(New Object() {GenericOutput.Data, GetType(String)}))
                    Case Else
                        ret.success = False
                        ret.Error = New ResponseAPIErr_Type
                        ret.Error.error_description = GenericOutput.Error
                End Select
            End If
        Catch ex As Exception
            ' Exceptions reach the caller, but the Finally block still disposes the proxy first.
            Throw ex
        Finally
            If Not (client Is Nothing) Then
                client.Dispose()
                client = Nothing
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Packs username and token (normally from GetToken) into WSAuthToken_Type. That object and the
    ''' intermediary object are each serialized to JSON and sent as two separate string arguments. A
    ''' successful reply is JSON for a list of per-subject results.
    ''' </summary>
    Public Function UploadData(ByVal strUsername As String, ByVal strToken As String, ByVal objIntermediario As WSIntermediario_Type) As ResponseAPI_Type(Of List(Of WSB2BResposeSubject_Type))
        Dim client As WSDelegaAdE.DelegaAdE
        Dim ret As New ResponseAPI_Type(Of List(Of WSB2BResposeSubject_Type))

        Try
            client = New WSDelegaAdE.DelegaAdE()

            client.Url = _strUrl_DelegaAdE
            If _intTimeoutService > 0 Then client.Timeout = _intTimeoutService

            Dim strCredenzialiJson As String = ""
            Dim strDatiJson As String = ""

            Dim objCredenziali As WSAuthToken_Type = Nothing
            Dim GenericOutput As WSDelegaAdE.B2BResponseOfstring = Nothing

            objCredenziali = New WSAuthToken_Type
            objCredenziali.Username = strUsername
            objCredenziali.Token = strToken

            ' The reflective Invoke returns Object, so ToString yields the JSON text.
            strCredenzialiJson = _Json_Serialize(New Object() {objCredenziali}).ToString()
            strDatiJson = _Json_Serialize(New Object() {objIntermediario}).ToString()

            GenericOutput = client.UploadDataEx(strCredenzialiJson, strDatiJson)

            If Not GenericOutput Is Nothing Then
                Select Case GenericOutput.Success
                    Case True
                        ret.success = True
                        ' The second array element tells DeserializeObject which type to build;
                        ' DirectCast then checks the result against the same list type.
                        ret.Data = DirectCast(_Json_Deserialize(New Object() {GenericOutput.Data, GetType(List(Of WSB2BResposeSubject_Type))}), List(Of WSB2BResposeSubject_Type))
                    Case Else
                        ret.success = False
                        ret.Error = New ResponseAPIErr_Type
                        ret.Error.error_description = GenericOutput.Error
                End Select
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If Not (client Is Nothing) Then
                client.Dispose()
                client = Nothing
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Invoke receives Nothing as its target because the JsonConvert methods are static. The array
    ''' elements must match the parameter types given to GetMethod in _Initialize.
    ''' </summary>
    Private Function _Json_Deserialize(ByVal aobjArgs As Object()) As Object
        Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function

    Private Function _Json_Serialize(ByVal aobjArgs As Object()) As Object
        Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function


End Class
