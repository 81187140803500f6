Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Reflection
Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports Bridator.Framework.Base.Serv_DefBase

Public Class FOLExportDeadlines
    ''' <summary>
    ''' {0} is the program drive and {1} an optional suffix. Initialize first tries the "_COLLAUDO"
    ''' suffix, giving "...Pres_B2BInterop.exe_COLLAUDO.config", and falls back to the unsuffixed
    ''' name if that file is absent.
    ''' </summary>
    Private Const CONFIG_BASE As String = "{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe{1}.config"
    ''' <summary>
    ''' Token response stored by Initialize. Export reads its token, so Initialize must run first.
    ''' If _objOAuth is still Nothing, Export's token access throws inside its Try and comes back as
    ''' a result carrying the exception message.
    ''' </summary>
    Private _objOAuth As FOLTokenResponse_Type = Nothing
    Private _objSerializeMethodObject As MethodInfo = Nothing
    Private _objDeserializeMethodObject As MethodInfo = Nothing
    Private _strUrl_API_FOLToken As String = String.Empty
    Private _strUrl_API_FOLExportDeadlines As String = String.Empty

    ''' <summary>
    ''' These three values are set through the write-only properties and must be set before
    ''' Initialize. An empty config name makes Initialize choose the default path.
    ''' </summary>
    Private _configFileName As String = String.Empty
    Private _password As String = String.Empty
    Private _username As String = String.Empty

#Region "Properties"
    ''' <summary>
    ''' True only when Initialize obtained a non-empty token; this is the same test Initialize uses
    ''' for its return value.
    ''' </summary>
    Public ReadOnly Property Authorization() As Boolean
        Get
            Return Not _objOAuth Is Nothing AndAlso Not String.IsNullOrEmpty(_objOAuth.token)
        End Get
    End Property

    ''' <summary>
    ''' Returns details either as sent by the token service or as filled in by Initialize with the
    ''' exception message on failure; otherwise it returns an empty string.
    ''' </summary>
    Public ReadOnly Property AuthorizationError() As String
        Get
            Dim result As String = String.Empty
            If Not _objOAuth Is Nothing AndAlso Not String.IsNullOrEmpty(_objOAuth.details) Then result = _objOAuth.details
            Return result
        End Get
    End Property

    Public WriteOnly Property ConfigFileName() As String
        Set(ByVal value As String)
            _configFileName = value
        End Set
    End Property

    Public WriteOnly Property Password() As String
        Set(ByVal value As String)
            _password = value
        End Set
    End Property

    Public WriteOnly Property Username() As String
        Set(ByVal value As String)
            _username = value
        End Set
    End Property
#End Region ' Properties

    ''' <summary>
    ''' Builds a GET URL with the token, partyVat and accountingCycle, plus any complete date range.
    ''' It does not throw: failures come back inside the returned FOLExportDeadlines_Type.
    ''' </summary>
    Public Function Export(ByVal params As FOLExportDeadlinesParameters_Type) As FOLExportDeadlines_Type
        Dim result As FOLExportDeadlines_Type = Nothing
        Dim urlBuilder As StringBuilder = Nothing
        Dim strDocumentDateStart As String
        Dim strDocumentDateEnd As String
        Dim strPaymentDateStart As String
        Dim strPaymentDateEnd As String
        Dim strCollectionDateStart As String
        Dim strCollectionDateEnd As String

        Try
            ' An unset Date (the default value) becomes an empty string, which the range checks
            ' below treat as missing.
            strDocumentDateStart = _GetDateValue(params.documentDateStart)
            strDocumentDateEnd = _GetDateValue(params.documentDateEnd)
            strPaymentDateStart = _GetDateValue(params.paymentDateStart)
            strPaymentDateEnd = _GetDateValue(params.paymentDateEnd)
            strCollectionDateStart = _GetDateValue(params.collectionDateStart)
            strCollectionDateEnd = _GetDateValue(params.collectionDateEnd)

            urlBuilder = New StringBuilder
            urlBuilder.Append(_strUrl_API_FOLExportDeadlines)
            urlBuilder.Append("?token=")
            urlBuilder.Append(_objOAuth.token)
            urlBuilder.Append("&partyVat=")
            ' partyVat and accountingCycle are appended as given, so they must already be valid
            ' inside a query string.
            urlBuilder.Append(params.partyVat)
            urlBuilder.Append("&accountingCycle=")
            urlBuilder.Append(params.accountingCycle)

            ' A range is sent only when both ends are set; if the start is set but the end is not,
            ' neither parameter appears in the URL.
            If (Not String.IsNullOrEmpty(strDocumentDateStart) And Not (String.IsNullOrEmpty(strDocumentDateEnd))) Then
                urlBuilder.Append("&documentDateStart=")
                urlBuilder.Append(strDocumentDateStart)
                urlBuilder.Append("&documentDateEnd=")
                urlBuilder.Append(strDocumentDateEnd)
            End If

            If Not String.IsNullOrEmpty(strPaymentDateStart) And Not (String.IsNullOrEmpty(strPaymentDateEnd)) Then
                urlBuilder.Append("&paymentDateStart=")
                urlBuilder.Append(strPaymentDateStart)
                urlBuilder.Append("&paymentDateEnd=")
                urlBuilder.Append(strPaymentDateEnd)
            End If

            If (Not String.IsNullOrEmpty(strCollectionDateStart) And Not String.IsNullOrEmpty(strCollectionDateEnd)) Then
                urlBuilder.Append("&collectionDateStart=")
                urlBuilder.Append(strCollectionDateStart)
                urlBuilder.Append("&collectionDateEnd=")
                urlBuilder.Append(strCollectionDateEnd)
            End If

            ' Uses _GetRequest's defaults: a GET that accepts JSON.
            Dim strResult As String = _GetRequest(urlBuilder.ToString())
            ' An empty reply does not throw; instead a new result is built whose risultato carries
            ' a message.
            If Not (String.IsNullOrEmpty(strResult)) Then
                result = DirectCast(_Json_Deserialize(New Object() {strResult, GetType(FOLExportDeadlines_Type)}), FOLExportDeadlines_Type)
            Else
                result = New FOLExportDeadlines_Type
                result.risultato = "KO"
                result.risultato = "La chiamata al WS ha restituito stringa vuota"
            End If
        Catch ex As Exception
            ' The result is replaced only if none was built before the exception.
            If result Is Nothing Then
                result = New FOLExportDeadlines_Type
                result.risultato = "KO"
                result.risultato = ex.Message
            End If
        Finally
            urlBuilder = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Resolves the config, enables TLS 1.2, binds the JSON methods and reads both URLs, all
    ''' outside the Try, so errors in those steps reach the caller. It then encrypts the
    ''' credentials, POSTs the token request and stores the reply. It returns True only if a
    ''' non-empty token came back.
    ''' </summary>
    Public Function Initialize() As Boolean
        Dim result As Boolean = False
        Dim sbURL As StringBuilder = Nothing

        If String.IsNullOrEmpty(_configFileName) Then
            Dim strConfigFileName As String = String.Format(CONFIG_BASE, DbConfig.ReadDbSetting.DrivePrg, "_COLLAUDO")
            If Not File.Exists(strConfigFileName) Then strConfigFileName = String.Format(CONFIG_BASE, DbConfig.ReadDbSetting.DrivePrg, String.Empty)
            _configFileName = strConfigFileName
        End If

        'Abilito TLSv1.2
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Dim xdoc As New XmlDocument
        xdoc.Load(_configFileName)
        Dim objAssembly As Assembly = [Assembly].LoadFile(String.Format("{0}\Newtonsoft.Json.dll", Path.GetDirectoryName(_configFileName)))
        Dim objType As Type = objAssembly.GetType("Newtonsoft.Json.JsonConvert")
        _objDeserializeMethodObject = objType.GetMethod("DeserializeObject", New Type() {GetType(String), GetType(Type)})
        _objSerializeMethodObject = objType.GetMethod("SerializeObject", New Type() {GetType(Type)})

        Dim strKey As String = ""
        Dim strBaseXPath As String = "/configuration/appSettings/add[@key='%key%']"

        strKey = "API_FOLToken"
        ' Both keys are required; a missing node raises NullReferenceException, which is not
        ' caught here.
        _strUrl_API_FOLToken = xdoc.DocumentElement.SelectSingleNode(strBaseXPath.Replace("%key%", strKey)).Attributes("value").Value

        strKey = "API_FOLExportDeadlines"
        _strUrl_API_FOLExportDeadlines = xdoc.DocumentElement.SelectSingleNode(strBaseXPath.Replace("%key%", strKey)).Attributes("value").Value

        Try
            ' One cipher object, derived by SHRCrypt from a fixed string, encrypts both username
            ' and password.
            Dim key As System.Security.Cryptography.RijndaelManaged = SHRCrypt.GetRijndaelManaged("YOUR_FOL_CREDENTIALS_KEY")
            Dim encriptedUser As Byte() = SHRCrypt.Encrypt(Encoding.UTF8.GetBytes(_username), key)
            Dim encryptedUserBase64 As String = Convert.ToBase64String(encriptedUser)

            Dim encriptedPassword As Byte() = SHRCrypt.Encrypt(Encoding.UTF8.GetBytes(_password), key)
            Dim encryptedPasswordBase64 As String = Convert.ToBase64String(encriptedPassword)

            sbURL = New StringBuilder
            sbURL.Append(_strUrl_API_FOLToken)
            sbURL.Append("?username=")
            ' Base64 output can contain '+', '/' and '=', so it is escaped before going into the
            ' query string.
            sbURL.Append(Uri.EscapeDataString(encryptedUserBase64))
            sbURL.Append("&password=")
            sbURL.Append(Uri.EscapeDataString(encryptedPasswordBase64))
            sbURL.Append("&service=")
            ' The service parameter is the export URL with every "https" replaced by "http".
            sbURL.Append(_strUrl_API_FOLExportDeadlines.Replace("https", "http"))

            ' Sent as a POST with the login flags, so the request accepts any type and sends an
            ' empty content type. On a WebException, the server's error body replaces the
            ' exception message.
            Dim strResult As String = _GetRequest(sbURL.ToString, True, True)
            If Not String.IsNullOrEmpty(strResult) Then
                _objOAuth = DirectCast(_Json_Deserialize(New Object() {strResult, GetType(FOLTokenResponse_Type)}), FOLTokenResponse_Type)
            End If
        Catch ex As Exception
            ' The inner Try keeps any failure while building the error holder from escaping the
            ' Catch.
            Try
                _objOAuth = New FOLTokenResponse_Type
                _objOAuth.details = ex.Message
            Catch
            End Try
        Finally
            ' Computed in Finally so the return value always matches the Authorization property,
            ' whichever path was taken.
            result = Not _objOAuth Is Nothing AndAlso Not String.IsNullOrEmpty(_objOAuth.token)
            sbURL = Nothing
        End Try
        Return result
    End Function

    Private Function _GetDateValue(ByVal value As Date) As String
        Dim result As String = String.Empty
        ' For a Date, Nothing means the default value, so any other date is formatted as a
        ' four-digit year, two-digit month and two-digit day, separated by dashes.
        If value <> Nothing Then result = value.ToString("yyyy-MM-dd")
        Return result
    End Function

    Private Function _Json_Deserialize(ByVal aobjArgs As Object()) As Object
        Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function

    Private Function _Json_Serialize(ByVal aobjArgs As Object()) As Object
        Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)
    End Function

    ''' <summary>
    ''' No request body is written, even for POST; all data travels in the URL. GetResponse throws
    ''' for error statuses, and any other non-200 success status returns an empty string.
    ''' </summary>
    Private Function _GetRequest(ByVal url As String, Optional isPOST As Boolean = False, Optional isLOGIN As Boolean = False) As String
        Dim result As String = String.Empty
        Dim objResponse As HttpWebResponse = Nothing

        Try
            If String.IsNullOrEmpty(url) Then Throw New Exception("Il parametro passato risulta VUOTO")

            Dim request As HttpWebRequest = Nothing
            request = DirectCast(WebRequest.Create(url), HttpWebRequest)
            ' A new cookie container for each request means no cookies are carried between calls.
            request.CookieContainer = New System.Net.CookieContainer
            request.Method = IIf(isPOST, "POST", "GET").ToString
            request.Accept = IIf(isLOGIN, "*/*", "application/json").ToString
            request.ContentType = IIf(isLOGIN, "", "application/json").ToString

            objResponse = DirectCast(request.GetResponse, HttpWebResponse)
            If objResponse.StatusCode = Net.HttpStatusCode.OK Then
                Dim objEncoding As Encoding = Encoding.Default
                ' Tries ContentEncoding first, then CharacterSet, and keeps the first name that
                ' GetEncoding accepts. For example, "gzip" throws and is skipped, so a
                ' CharacterSet of "utf-8" is then used. If neither name works, Encoding.Default is
                ' used.
                For Each strEnc As String In New String() {objResponse.ContentEncoding, objResponse.CharacterSet}
                    If String.IsNullOrEmpty(strEnc) Then
                        Continue For
                    Else
                        Try
                            objEncoding = Encoding.GetEncoding(strEnc)
                            Exit For
                        Catch ex As Exception
                            objEncoding = Encoding.Default
                        End Try
                    End If
                Next
                Using dataStream As Stream = objResponse.GetResponseStream
                    Using streamReader As StreamReader = New StreamReader(dataStream, objEncoding)
                        result = streamReader.ReadToEnd()
                    End Using
                End Using
            End If
        Catch ex As Net.WebException
            ' WebExceptions are rewritten with the server's error body; other exceptions
            ' propagate. In both cases the Finally block closes the response.
            Throw _WebException(ex, isLOGIN)
        Catch ex As Exception
            Throw ex
        Finally
            If Not objResponse Is Nothing Then objResponse.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Appends the server's error body, if any, to the exception message after a newline and a
    ''' space.
    ''' </summary>
    Private Function _WebException(ByVal ex As Net.WebException) As Exception
        Dim response As String = ex.Message

        If Not ex.Response Is Nothing Then
            Dim details As String = New StreamReader(ex.Response.GetResponseStream, Encoding.UTF8).ReadToEnd
            If Not String.IsNullOrEmpty(details) Then response &= vbNewLine & " " & details
        End If

        Return New Exception(response)
    End Function

    ''' <summary>
    ''' With isLOGIN, a non-empty server body replaces the message entirely; otherwise it is
    ''' appended after a newline and a space. Both the response and the reader are disposed.
    ''' </summary>
    Private Function _WebException(ByVal ex As Net.WebException, ByVal isLOGIN As Boolean) As Exception
        Dim response As String = ex.Message

        If Not ex.Response Is Nothing Then
            Using errResponse As WebResponse = ex.Response
                Using errReader As New StreamReader(errResponse.GetResponseStream, Encoding.UTF8)
                    Dim details As String = errReader.ReadToEnd
                    If Not String.IsNullOrEmpty(details) Then response = IIf(isLOGIN, details, String.Concat(response, vbNewLine, " ", details)).ToString()
                End Using
            End Using
        End If

        Return New Exception(response)
    End Function
End Class
