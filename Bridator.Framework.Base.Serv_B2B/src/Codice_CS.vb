' Wraps two remote services for a B2B program: a sanitization-communication SOAP client (logon,
' then data upload) and a bulk import HTTP API that receives a file as multipart form data. Each
' class reads its endpoint from an XML .config file at construction and finds Newtonsoft.Json's
' JsonConvert by reflection from a DLL in the same folder as that file. Payloads are JSON strings
' built and parsed through those reflected methods. The config must load, and both reflected
' methods must resolve, before any service call.
Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Web
Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports System.Security.Cryptography

''' <summary>
''' GetToken must be called first; the token it returns is passed to UploadData together with the
''' user name.
''' </summary>
Public Class ComunicazioneAmbientiSanificazione
    ''' <summary>
    ''' These are resolved once in _Initialize and invoked as static methods, which is why Invoke
    ''' gets Nothing as its target.
    ''' </summary>
    Private _objSerializeMethodObject As MethodInfo = Nothing
    Private _objDeserializeMethodObject As MethodInfo = Nothing

    Private _strUrl_ComunicazioneAmbientiSanificazione As String = ""

    ''' <summary>
    ''' Timeout in milliseconds; 0 means the web service proxy keeps its own default timeout.
    ''' </summary>
    Private _intTimeoutService As Integer = 0

    ''' <summary>
    ''' With no argument, the config path is built under the program drive that Serv_DefBase
    ''' reports.
    ''' </summary>
    Public Sub New()
        _Initialize(String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg))
    End Sub

    Public Sub New(strConfigFileName As String)
        _Initialize(strConfigFileName)
    End Sub
    Private Sub _Initialize(strConfigFileName As String)
        ' ServicePointManager is process-wide, so this forces TLS 1.2 for every later connection
        ' in the process, not only this client's.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim objXmlConfig As New Xml.XmlDocument
        objXmlConfig.Load(strConfigFileName)
        ' The JSON library is loaded from the config file's folder rather than referenced, so
        ' Newtonsoft.Json.dll has to sit next to the config file.
        Dim objAssembly As [Assembly] = [Assembly].LoadFile(String.Format("{0}\Newtonsoft.Json.dll", System.IO.Path.GetDirectoryName(strConfigFileName)))
        Dim objType = objAssembly.GetType("Newtonsoft.Json.JsonConvert")

        _objDeserializeMethodObject = objType.GetMethod("DeserializeObject", {GetType(String), GetType(Type)})
        _objSerializeMethodObject = objType.GetMethod("SerializeObject", {GetType(Type)})

        '===========================================================================================================================
        'LEGGO LA CONFIGURAZIONE XML DI PARAMETRI GENERALI
        '===========================================================================================================================
        _strUrl_ComunicazioneAmbientiSanificazione = objXmlConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WS_UrlCS']").Attributes.ItemOf("value").Value
        ' WSTimeout is optional, while WS_UrlCS is read without a check, so a missing URL key
        ' fails with an exception during construction.
        Dim objTimeOutService As Xml.XmlNode
        objTimeOutService = objXmlConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WSTimeout']")
        If objTimeOutService IsNot Nothing Then
            Dim strTimeOut As String = objTimeOutService.Attributes.ItemOf("value").Value
            ' The setting is in seconds: "30" gives 30000 ms. A non-numeric value becomes 0, and
            ' the timeout is then left unset.
            _intTimeoutService = 1000 * CInt(IIf(Not (IsNumeric(strTimeOut)), 0, strTimeOut))
        End If
    End Sub
    ''' <summary>
    ''' Logs on with the credentials. On success, Data is the service's string payload decoded from
    ''' JSON. On failure, the service error text goes into Error.
    ''' </summary>
    Public Function GetToken(strUsername As String, strPassword As String) As ResponseAPI_Type(Of String)
        Dim objResult As New ResponseAPI_Type(Of String)

        Using objService As New WSComunicazioneAmbientiSanificazione.ComunicazioneAmbientiSanificazione
            objService.Url = _strUrl_ComunicazioneAmbientiSanificazione
            If _intTimeoutService > 0 Then
                objService.Timeout = _intTimeoutService
            End If
            Try
                Dim objRisultato As WSComunicazioneAmbientiSanificazione.B2BResponseOfstring = Nothing
                objRisultato = objService.Logon(strUsername, strPassword)
                ' If the service returns Nothing, objResult comes back with none of its fields
                ' assigned here.
                If objRisultato IsNot Nothing Then
                    Select Case objRisultato.Success
                        Case True
                            objResult.success = True
                            ' The service returns the value as JSON text, so it is deserialized as
                            ' a String to strip the JSON quoting.
                            objResult.Data = CStr(_Json_Deserialize({objRisultato.Data, GetType(String)}))
                        Case Else
                            objResult.success = False
                            objResult.Error = New ResponseAPIErr_Type()
                            objResult.Error.error_description = objRisultato.Error
                    End Select
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Using

        Return objResult
    End Function

    ''' <summary>
    ''' Sends the intermediary data along with a JSON authentication token made of the user name and
    ''' the token from GetToken. On success the reply is parsed into a list of per-subject results.
    ''' </summary>
    Public Function UploadData(strUsername As String, strToken As String, objIntermediario As ContributoSanificazione.WSIntermediario) As ResponseAPI_Type(Of List(Of WSB2BResposeSubject_Type))
        Dim objResult As New ResponseAPI_Type(Of List(Of WSB2BResposeSubject_Type))

        Using objService As New WSComunicazioneAmbientiSanificazione.ComunicazioneAmbientiSanificazione()
            objService.Url = _strUrl_ComunicazioneAmbientiSanificazione
            If _intTimeoutService > 0 Then
                objService.Timeout = _intTimeoutService
            End If
            Try

                Dim strAuthToken As String = ""
                Dim strData As String = ""

                Dim objRisultato As WSComunicazioneAmbientiSanificazione.B2BResponseOfstring = Nothing

                Dim objWSAuthToken As WSAuthToken_Type = Nothing
                objWSAuthToken = New WSAuthToken_Type()
                objWSAuthToken.Username = strUsername
                objWSAuthToken.Token = strToken
                ' The credentials travel as one JSON object string, not as separate SOAP
                ' parameters.
                strAuthToken = _Json_Serialize({objWSAuthToken}).ToString()

                strData = _Json_Serialize({objIntermediario}).ToString()

                objRisultato = objService.UploadDataEx(strAuthToken, strData)
                If objRisultato IsNot Nothing Then
                    Select Case objRisultato.Success
                        Case True
                            objResult.success = True
                            objResult.Data = DirectCast(_Json_Deserialize({objRisultato.Data, GetType(List(Of WSB2BResposeSubject_Type))}), List(Of WSB2BResposeSubject_Type))
                        Case Else
                            objResult.success = False
                            objResult.Error = New ResponseAPIErr_Type()
                            objResult.Error.error_description = objRisultato.Error
                    End Select
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Using

        Return objResult
    End Function


    ''' <summary>
    ''' aobjArgs must match the resolved overload: the JSON text first, then the target Type.
    ''' </summary>
    Private Function _Json_Deserialize(aobjArgs() As Object) As Object
        Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function

    Private Function _Json_Serialize(aobjArgs() As Object) As Object
        Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function
End Class

''' <summary>
''' Bulk import client. Credentials are encrypted and passed in the query string, and the file goes
''' up as a single multipart part named "file".
''' </summary>
Public Class BulkImport
    Private _objSerializeMethodObject As MethodInfo = Nothing
    Private _objDeserializeMethodObject As MethodInfo = Nothing

    Private _strUrl_API_BulkImport As String = ""

    ''' <summary>
    ''' A _COLLAUDO config in the same folder wins when it exists; otherwise the regular config is
    ''' used.
    ''' </summary>
    Public Sub New()
        Dim strConfigFileName As String = String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe_COLLAUDO.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg)
        If Not System.IO.File.Exists(strConfigFileName) Then
            strConfigFileName = String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg)
        End If
        _Initialize(strConfigFileName)
    End Sub
    Public Sub New(strConfigFileName As String)
        _Initialize(strConfigFileName)
    End Sub
    Private Sub _Initialize(strConfigFileName As String)
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim objXmlConfig As New Xml.XmlDocument
        objXmlConfig.Load(strConfigFileName)
        Dim objAssembly As [Assembly] = [Assembly].LoadFile(String.Format("{0}\Newtonsoft.Json.dll", System.IO.Path.GetDirectoryName(strConfigFileName)))
        Dim objType = objAssembly.GetType("Newtonsoft.Json.JsonConvert")

        _objDeserializeMethodObject = objType.GetMethod("DeserializeObject", {GetType(String), GetType(Type)})
        _objSerializeMethodObject = objType.GetMethod("SerializeObject", {GetType(Type)})

        '===========================================================================================================================
        'LEGGO LA CONFIGURAZIONE XML DI PARAMETRI GENERALI
        '===========================================================================================================================
        _strUrl_API_BulkImport = objXmlConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='API_BulkImport']").Attributes.ItemOf("value").Value
    End Sub

    Public Function Import(strUserName As String, strPassword As String, objImport As BulkImport_Type) As BulkImportResponse_Type

        Dim objResult As New BulkImportResponse_Type

        ' The same Rijndael object encrypts both the user name and the password, so both values
        ' share one key setup.
        Dim objRijndaelManaged As RijndaelManaged = SHRCrypt.GetRijndaelManaged("<BULK_IMPORT_ENCRYPTION_KEY>")

        Dim byt() As Byte = SHRCrypt.Encrypt(System.Text.Encoding.UTF8.GetBytes(strUserName), objRijndaelManaged)
        ' The encrypted bytes are Base64-encoded so that they can travel as text in the URL.
        Dim strUp As String = Convert.ToBase64String(byt)

        byt = SHRCrypt.Encrypt(System.Text.Encoding.UTF8.GetBytes(strPassword), objRijndaelManaged)
        Dim strUq As String = Convert.ToBase64String(byt)

        Try
            ' Base64 can contain '+', '/' and '=', so both credentials are escaped. checkVat is
            ' lowercased so that the query carries "true" or "false" rather than "True" or
            ' "False".
            Dim strUrl As String = _strUrl_API_BulkImport & "?" &
                                    "consultantVat=" & objImport.consultantVat & "&" &
                                    "dataType=" & objImport.dataType.ToString() & "&" &
                                    "checkVat=" & objImport.checkVat.ToString().ToLower() & "&" &
                                    "username=" & System.Uri.EscapeDataString(strUp) & "&" &
                                    "password=" & System.Uri.EscapeDataString(strUq)
            objResult = _UploadMultipart(objImport.file, "application/octet-stream", strUrl)
        Catch ex As Exception
            Throw ex
        End Try

        Return objResult
    End Function

    ''' <summary>
    ''' Builds the multipart body by hand and posts it. A non-null reply is parsed from UTF-8 JSON
    ''' into BulkImportResponse_Type.
    ''' </summary>
    Private Function _UploadMultipart(abytFile() As Byte, strContentType As String, strUrl As String) As BulkImportResponse_Type
        Dim objResult As New BulkImportResponse_Type

        Dim objClient As New Net.WebClient()
        Try
            Dim byt() As Byte
            ' Using the tick count makes the boundary differ between calls, which lowers the
            ' chance of it appearing inside the file content.
            Dim strBoundary As String = "------------------------=_Part_" & DateTime.Now.Ticks.ToString()
            Dim strEOL As String = System.Environment.NewLine()

            ' Requests go through the system default proxy.
            objClient.Proxy = Net.WebRequest.DefaultWebProxy()
            objClient.Headers.Add("Content-Type", "multipart/form-data; boundary=" & strBoundary)

            Dim objData() As Byte
            Dim objSB As System.Text.StringBuilder = New System.Text.StringBuilder
            ' Body layout: an opening boundary, the part headers, a blank line, then the file
            ' content, and finally a closing boundary that ends in "--" to mark the last part.
            objSB.Append("--" & strBoundary & strEOL)
            objSB.Append("Content-Type: " & strContentType & strEOL)
            objSB.Append("Content-Disposition: form-data; name=""file""; filename=""import.csv""" & strEOL)
            objSB.Append(strEOL)
            objSB.Append(objClient.Encoding.GetString(abytFile) & strEOL)
            objSB.Append("--" & strBoundary & "--" & strEOL)

            ' Both the file text and the body are converted through the WebClient's own Encoding,
            ' so the bytes sent depend on that setting.
            objData = objClient.Encoding.GetBytes(objSB.ToString)

            byt = objClient.UploadData(strUrl, "POST", objData)

            If byt IsNot Nothing Then
                Dim strBuffer As String = System.Text.Encoding.UTF8.GetString(byt)
                objResult = DirectCast(_Json_Deserialize({strBuffer, GetType(BulkImportResponse_Type)}), BulkImportResponse_Type)
            End If
        Catch ex As Net.WebException
            ' HTTP errors are rethrown as a plain Exception whose message includes the server's
            ' response body.
            Throw _EndByWebException(ex)
        Catch ex As Exception
            Throw ex
        Finally
            ' The client is disposed on every path, including when an exception is thrown.
            objClient.Dispose()
            objClient = Nothing
        End Try

        Return objResult
    End Function

    ''' <summary>
    ''' Builds the message from the exception text. When the server sent a response, its body is
    ''' appended on a new line; for example, a 400 reply with body "bad vat" yields the original
    ''' message, a newline, and " bad vat".
    ''' </summary>
    Private Function _EndByWebException(objEx As Net.WebException) As Exception

        Dim strError As String = objEx.Message
        If objEx.Response IsNot Nothing Then
            Dim strRes As String = ""
            Using objReader As New IO.StreamReader(objEx.Response.GetResponseStream, System.Text.Encoding.UTF8)
                strRes = objReader.ReadToEnd()
            End Using
            ' Closing the response releases the underlying connection once its body has been read.
            objEx.Response.Close()
            If Not String.IsNullOrEmpty(strRes) Then
                strError &= vbNewLine & " " & strRes
            End If
        End If

        Return New Exception(strError)
    End Function

    Private Function _Json_Deserialize(aobjArgs() As Object) As Object
        Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function

    Private Function _Json_Serialize(aobjArgs() As Object) As Object
        Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function
End Class

''' <summary>
''' Plain holder for a user and password pair, with public fields and no behaviour of its own.
''' </summary>
Friend Class Token
    Public user As String
    Public pass As String
End Class
