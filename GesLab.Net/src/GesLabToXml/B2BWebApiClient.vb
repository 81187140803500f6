' Client for a B2B invoicing web API. Logon posts form-style credentials and stores the returned
' token together with the base URL, and every later call reuses both. Each public method checks
' IsAuthenticated, sends its request object through Post as JSON to a fixed versioned endpoint,
' and reads the reply into a B2BResponse envelope of the expected payload type. Post is the only
' place that speaks HTTP: it adds the bearer header and turns JSON error bodies from failed
' requests into ResponseException. Logon must succeed before any other call, or that call throws.
Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports System.Text
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json

Namespace GesLabToXml
Public Class B2BWebApiClient

    'Token + info WEBAPI
    Public Class Token
        ''' <summary>
        ''' access_token, token_type and expires_in are filled by name from the login reply, and
        ''' expires_in is not read anywhere in this class.
        ''' </summary>
        Property access_token As String
        Property token_type As String
        Property expires_in As String
        ''' <summary>
        ''' Logon overwrites this with the base URL it was given, and every later call posts to that
        ''' URL.
        ''' </summary>
        Property WEBAPI As String
    End Class

    ''' <summary>
    ''' Shared by every call. It is Nothing until Logon runs, and each Logon replaces it, even one
    ''' that fails after the reply has been parsed.
    ''' </summary>
    Private CURRENT_TOKEN As Token = Nothing

    'Check if a Token exist
    Public Function IsAuthenticated() As Boolean
        ' Only the presence of an access token counts here, so expiry is not checked.
        If CURRENT_TOKEN Is Nothing OrElse CURRENT_TOKEN.access_token Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function GetFile(fileIdentifier As FileIdentifier_Type) As B2BResponse(Of Byte())
        Try
            If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")
            Dim ris = Post(CURRENT_TOKEN.WEBAPI, "api/v2/invoicedocument/getFile", fileIdentifier)
            ' The file arrives in Data as a byte array, because Newtonsoft reads a Base64 JSON
            ' string into Byte().
            Return JsonConvert.DeserializeObject(Of B2BResponse(Of Byte()))(ris)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetStatoFattura(fileIdentifier As FileIdentifier_Type) As B2BResponse(Of XmlFileStateResult_Type)
        Try
            If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")
            Dim ris = Post(CURRENT_TOKEN.WEBAPI, "api/v2/invoicedocument/getXmlFileSendingState", fileIdentifier)
            Return JsonConvert.DeserializeObject(Of B2BResponse(Of XmlFileStateResult_Type))(ris)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function MarkInvoiceAsRegistered(file As MarkFileIdentifier_TypeV2()) As B2BResponse(Of Boolean)
        Try
            If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")
            ' The whole array is sent in one request body as a JSON array.
            Dim ris = Post(CURRENT_TOKEN.WEBAPI, "api/v2/invoicedocument/markInvoiceAsRegistered", file)
            Return JsonConvert.DeserializeObject(Of B2BResponse(Of Boolean))(ris)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    'Function for log to Bridator Defence B2B
    Public Function Logon(url As String, userName As String, password As String) As Boolean

        Try
            Dim sbParams As StringBuilder = New StringBuilder()
            ' The login body is form-style text sent as plain text, not JSON. The values are
            ' percent-encoded.
            sbParams.Append("grant_type=password&username=")
            sbParams.Append(Uri.EscapeDataString(userName))
            sbParams.Append("&password=")
            sbParams.Append(Uri.EscapeDataString(password))
            sbParams.Append("&service=B2BTransition")

            ' Because the action is literally login, Post sends this string as text/plain with no
            ' bearer header.
            Dim Ris = Post(url, "login", sbParams.ToString())
            CURRENT_TOKEN = JsonConvert.DeserializeObject(Of Token)(Ris)
            ' The base URL is kept for later calls. It must end with a slash, because Post joins
            ' it to the action with no separator: a base ending in api/ plus login gives
            ' api/login.
            CURRENT_TOKEN.WEBAPI = url

            'Se non è presente un token, sgancio un eccezione
            If CURRENT_TOKEN.access_token Is Nothing Then
                ' With no token, the same reply is read again as an error object and raised.
                ' CURRENT_TOKEN keeps the token-less object, so IsAuthenticated then returns
                ' False.
                Dim Err = JsonConvert.DeserializeObject(Of ResponseAPIErr_Type)(Ris)
                Throw New ResponseException(Err)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Function BookFileName(pt As Person_Type) As B2BResponse(Of String)

        Try

            If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")

            ' This is a v1 endpoint, unlike the v2 document calls, and the reply's Data holds the
            ' returned string.
            Dim Ris = Post(CURRENT_TOKEN.WEBAPI, "api/v1/invoicetransmission/bookFileName", pt)

            Return JsonConvert.DeserializeObject(Of B2BResponse(Of String))(Ris)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Function GetFileRicevuta(fileIdentifier As FileIdentifier_Type) As B2BResponse(Of Byte())
        Try
            If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")
            Dim ris = Post(CURRENT_TOKEN.WEBAPI, "api/v2/invoicedocument/getReceipt", fileIdentifier)
            Return JsonConvert.DeserializeObject(Of B2BResponse(Of Byte()))(ris)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Older list call, using the v2 endpoint with the earlier request and response types, while
    ''' GetList uses v3. Neither list call has a Try, so exceptions from Post reach the caller
    ''' directly.
    ''' </summary>
    Public Function GetList_old(request As ListFilesRequest_Type) As B2BResponse(Of ListFilesResponse_Type)

        If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")
        Dim Ris = Post(CURRENT_TOKEN.WEBAPI, "api/v2/invoicedocument/getList", request)
        Return JsonConvert.DeserializeObject(Of B2BResponse(Of ListFilesResponse_Type))(Ris)

    End Function

    Public Function GetList(request As ListFilesRequest_TypeV3) As B2BResponse(Of ListFilesResponse_TypeV3)

        If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")
        Dim Ris = Post(CURRENT_TOKEN.WEBAPI, "api/v3/invoicedocument/getList", request)
        Return JsonConvert.DeserializeObject(Of B2BResponse(Of ListFilesResponse_TypeV3))(Ris)

    End Function

    'Function to send a file
    Public Function SendFile(si As SendInvoiceFileRequest_Type) As B2BResponse(Of SendInvoiceFileResponse_v1_Type)

        Try

            If Not IsAuthenticated() Then Throw New Exception("Utente non autenticato")

            ' This is a v1 transmission endpoint, like bookFileName.
            Dim Ris = Post(CURRENT_TOKEN.WEBAPI, "api/v1/invoicetransmission/sendFile", si)

            Return JsonConvert.DeserializeObject(Of B2BResponse(Of SendInvoiceFileResponse_v1_Type))(Ris)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Builds the address as url followed by action, writes the body and returns the response text
    ''' only for status 200. Any other status that does not throw gives an empty string.
    ''' </summary>
    Private Function Post(url As String, action As String, aParam As Object) As String

        Dim respostr As String = ""
        Dim resp As HttpWebResponse = Nothing

        Try

            Dim uri = New Uri(New StringBuilder().Append(url).Append(action).ToString())

            Dim req As HttpWebRequest = WebRequest.Create(uri)
            ' A new cookie container is made for each request, so no cookies carry over between
            ' calls and identity rests only on the bearer header.
            req.CookieContainer = New CookieContainer()
            req.Method = "POST"
            Dim input As Byte()

            'recupero valore del JSON serializzato
            If action = "login" Then
                ' Only the login action takes this branch. The string is sent as it is, in the
                ' system default encoding, and Logon has already percent-encoded its values.
                req.ContentType = "text/plain"
                input = System.Text.Encoding.Default.GetBytes(aParam.ToString())
            Else
                ' The bearer header is added whenever a token object exists, even one whose
                ' access_token is Nothing.
                If CURRENT_TOKEN IsNot Nothing Then req.Headers.Add(HttpRequestHeader.Authorization, $"Bearer {CURRENT_TOKEN.access_token}")
                req.Accept = "application/json"
                req.ContentType = "application/json"
                Dim json As String = Newtonsoft.Json.JsonConvert.SerializeObject(aParam)
                input = System.Text.Encoding.UTF8.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(aParam))
            End If
            ' ContentLength must be set before GetRequestStream, because the body length is fixed
            ' once the stream is open.
            req.ContentLength = input.Length

            Using requestStream = req.GetRequestStream()
                requestStream.Write(input, 0, input.Length)
            End Using

            ' GetResponse throws WebException for 4xx and 5xx statuses, and the handler below
            ' turns that into ResponseException when it can.
            resp = req.GetResponse()

            If resp.StatusCode = HttpStatusCode.OK Then

                Dim enc = System.Text.Encoding.Default
                ' ContentEncoding is tried before CharacterSet and the first non-empty name wins.
                ' An unknown name makes GetEncoding throw out of Post, and if both are empty the
                ' system default stays.
                For Each charset As String In {resp.ContentEncoding, resp.CharacterSet}
                    If Not String.IsNullOrEmpty(charset) Then
                        Try
                            enc = System.Text.Encoding.GetEncoding(charset)
                            Exit For
                        Catch ex As Exception
                            Throw ex
                        End Try
                    End If
                Next

                Using respStream = resp.GetResponseStream()
                    Using sr = New StreamReader(respStream, enc)
                        respostr = sr.ReadToEnd()
                    End Using
                End Using

            End If

            Return respostr

        Catch wex As WebException

            'gestione di eccezioni non serializzate correttamente sollevate dall'API B2B ('Not Found')
            Dim errr As ResponseAPIErr_Type = Nothing
            Dim jsonMessage As String = String.Empty
            ' When there is no response at all, for example no connection or a timeout, the
            ' WebException is rethrown unchanged.
            If wex.Response IsNot Nothing Then
                Dim memoryStream As MemoryStream = TryCast(wex.Response.GetResponseStream(), MemoryStream)
                ' ToArray copies the whole buffer regardless of position, so the body is read from
                ' bridator start.
                Using streamClone = New System.IO.MemoryStream(memoryStream.ToArray())
                    Using reader = New System.IO.StreamReader(streamClone)
                        jsonMessage = reader.ReadToEnd()
                    End Using
                End Using
                If jsonMessage Is Nothing OrElse jsonMessage = String.Empty Then
                    ' An empty error body falls back to the status text, such as Not Found.
                    ' IsValidJson rejects that text, so the original WebException is rethrown.
                    jsonMessage = DirectCast(wex.Response, HttpWebResponse).StatusDescription
                End If
                ' The error response is closed here, because resp stays Nothing on this path and
                ' the Finally block never sees it.
                wex.Response.Close()
                If IsValidJson(jsonMessage) Then
                    errr = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ResponseAPIErr_Type)(jsonMessage)
                    Throw New ResponseException(errr)
                End If
            End If
            Throw wex
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes a response that was received, on every exit from the method.
            If resp IsNot Nothing Then resp.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs a cheap bracket test first and parses only if it passes. Not Found fails with no parse,
    ''' while {x} passes the test, fails JToken.Parse and returns False after writing the message to
    ''' the console. AndAlso binds tighter than OrElse, so the test reads as object brackets or
    ''' array brackets.
    ''' </summary>
    Private Function IsValidJson(strInput As String) As Boolean
        strInput = strInput.Trim()
        If (strInput.StartsWith("{") AndAlso strInput.EndsWith("}")) OrElse strInput.StartsWith("[") AndAlso strInput.EndsWith("]") Then
            Try
                Dim obj = Newtonsoft.Json.Linq.JToken.Parse(strInput)
                Return True
            Catch jex As JsonReaderException
                Console.WriteLine(jex.Message)
                Return False
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Return False
            End Try
        Else
            Return False
        End If
    End Function

End Class
End Namespace
