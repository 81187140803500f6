' Runs OAuth 2.0 client-credentials flows from a Windows Forms form: each button handler first
' gets a bearer token and two of them then call a protected API with it. Button2_Click and
' Button1_Click block while they post to a token endpoint. They deserialize the reply into
' OAuth2TokenResponse and put its access_token into the Authorization header of a second
' HttpClient. They then send a JSON POST or a GET and show the body or status in a message box.
' Button3_Click instead awaits GetAccessToken, which uses the lazily created _httpClient field and
' reads the token through a JObject lookup.
Imports System.Net.Http
Imports System.Text
Imports System.Threading.Tasks
Imports System.Net
Imports System.Net.Http.Headers

Imports System.Security.Cryptography.Pkcs
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class frmProvavb

    ' Classi per rappresentare la struttura della risposta JSON
    Public Class Message
        Public Property code As String
        Public Property level As String
        ''' <summary>
        ''' Typed Object so Newtonsoft.Json can put any JSON value here: a JObject or JArray for
        ''' structured content, or a primitive.
        ''' </summary>
        Public Property meta As Object
        Public Property text As String
    End Class

    ''' <summary>
    ''' Runs on the UI thread and blocks at each .Result or GetResult call, so the notification POST
    ''' is built only after a successful token reply.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim url As String = "httpS://203.0.113.10/api/bookings/notification"
        ' The result is typed Object, and the interpolated request body turns it into text with
        ' ToString.
        Dim clientid As Object = Cripta("YOUR_CLIENT_ID")  ' ID dell'applicazione client
        Dim clientsecret As Object = Cripta("YOUR_CLIENT_SECRET")
        Dim tokenEndpoint As String = "https://203.0.113.10/token"
        Dim scope As String = "" ' Scopo dell'accesso
        ' Fixed notification payload: one booking with contacts and a details array of one
        ' element. The doubled quotes are VB escapes for literal quote characters.
        Dim json As String = "{""bookingCode"": ""125345"",""contacts"": {""email"": ""info@lab.example"",""phoneNumber"": ""3330000000""},""details"": [{""admissionCode"": ""235600"",""curCode"": ""89520.001"",""prescriptionNumber"": ""1500A4723339000"",""scheduledDatetime"":""2023-07-03T14:40:38.895Z""}],  ""externalDiaryId"": ""6714623"",""personIdentifier"": ""RSSMRA80A01H501U"",""preBookingCode"": """",""supplyModeId"": ""A""}"

        ' httpClientToken only posts to the token endpoint, while httpClient gets the bearer
        ' header in its default headers. Both are disposed when the handler leaves the Using
        ' block.
        Using httpClient As New HttpClient(), httpClientToken As New HttpClient()

            ' Fields are joined as name=value pairs with &, and the values are inserted as they
            ' are, without form encoding.
            Dim requestBody As String = $"grant_type=client_credentials&client_id={clientid}&client_secret={clientsecret}&scope={scope}"
            Dim requestContent As HttpContent = New StringContent(requestBody, Encoding.UTF8, "application/x-www-form-urlencoded")
            ' .Result waits for the response, and the Using block disposes it after either branch.
            Using tokenResponse As HttpResponseMessage = httpClientToken.PostAsync(tokenEndpoint, requestContent).Result
                If tokenResponse.IsSuccessStatusCode Then
                    ' Deserializza la risposta JSON per ottenere il token di accesso
                    Dim tokenResponseContent As String = tokenResponse.Content.ReadAsStringAsync().Result
                    ' Newtonsoft maps the JSON keys access_token, token_type and expires_in onto
                    ' properties of the same name. Keys missing from the reply leave Nothing or 0.
                    Dim tokenData As OAuth2TokenResponse = JsonConvert.DeserializeObject(Of OAuth2TokenResponse)(tokenResponseContent)

                    ' Usa il token di accesso per effettuare la chiamata all'API
                    httpClient.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", tokenData.access_token)
                    ' Accept is added to the client's default headers, so every request sent
                    ' through httpClient carries it.
                    httpClient.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/json"))

                    ' Creazione della richiesta POST
                    Dim request As New HttpRequestMessage(HttpMethod.Post, url)
                    request.Content = New StringContent(json, Encoding.UTF8, "application/json")

                    ' GetAwaiter().GetResult() blocks like .Result but rethrows the original
                    ' exception instead of wrapping it in an AggregateException.
                    Using response As HttpResponseMessage = httpClient.SendAsync(request).GetAwaiter().GetResult()

                        ' IsSuccessStatusCode covers 200 to 299. Otherwise only the enum name of
                        ' the status is shown, e.g. Unauthorized for 401.
                        If response.IsSuccessStatusCode Then
                            ' La richiesta è stata completata con successo
                            Dim responseContent As String = response.Content.ReadAsStringAsync().Result
                            MessageBox.Show("La chiamata POST è stata completata con successo. Risposta: " & responseContent)
                        Else
                            ' La richiesta ha restituito un codice di stato non riuscito
                            MessageBox.Show("La chiamata POST ha restituito un codice di stato non riuscito: " & response.StatusCode.ToString())
                        End If
                    End Using
                Else
                    ' Impossibile ottenere il token di accesso
                    MessageBox.Show("Impossibile ottenere il token di accesso OAuth 2.0: " & tokenResponse.StatusCode.ToString())
                End If
            End Using
        End Using


    End Sub

    ' Classe per rappresentare la risposta del token di accesso OAuth 2.0
    Public Class OAuth2TokenResponse
        Public Property access_token As String
        Public Property token_type As String
        ''' <summary>
        ''' Lifetime of the token in seconds, as sent by the token endpoint.
        ''' </summary>
        Public Property expires_in As Integer
    End Class
    ''' <summary>
    ''' Stays Nothing until the first Button3 click creates it. GetAccessToken depends on that and
    ''' on its BaseAddress to resolve the relative token path.
    ''' </summary>
    Private _httpClient As HttpClient

    ' Metodo per ottenere il token di accesso
    Private Async Function GetAccessToken(clientId As String, clientSecret As String) As Task(Of String)
        ' FormUrlEncodedContent encodes each pair, so reserved characters in the id or secret are
        ' escaped in the body.
        Dim body As New List(Of KeyValuePair(Of String, String)) From {
        New KeyValuePair(Of String, String)("grant_type", "client_credentials"),
        New KeyValuePair(Of String, String)("client_id", clientId),
        New KeyValuePair(Of String, String)("client_secret", clientSecret)
    }

        ' The relative path /token is combined with _httpClient's BaseAddress, so the request goes
        ' to that path on the configured localhost port.
        Dim response As HttpResponseMessage = Await _httpClient.PostAsync("/token", New FormUrlEncodedContent(body))
        ' The body is read before the status check so that a failure message can include the
        ' server's reply.
        Dim responseContent As String = Await response.Content.ReadAsStringAsync()

        If response.IsSuccessStatusCode Then
            Dim json As JObject = JObject.Parse(responseContent)
            ' SelectToken returns Nothing when access_token is absent, and ToString then throws
            ' NullReferenceException, which the caller's Catch reports.
            Dim accessToken As String = json.SelectToken("access_token").ToString()

            Return accessToken
        Else
            ' A status outside 2xx becomes an exception whose message carries the raw body, and
            ' Button3_Click shows that message to the user.
            Throw New Exception($"Errore durante la richiesta del token di accesso: {responseContent}")
        End If
    End Function


    ''' <summary>
    ''' Async Sub fits an event handler: the UI thread is freed at the Await and the continuation
    ''' resumes on it, so the message boxes open on the UI thread.
    ''' </summary>
    Private Async Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' The first click creates the client; later clicks reuse it.
        If _httpClient Is Nothing Then
            _httpClient = New HttpClient() With {
                .BaseAddress = New Uri("https://localhost:44369")
            }
        End If

        ' The Task is awaited, and its outcome is reported in a message box.
        Try
            ' The returned token string is discarded; only success or failure is reported.
            Await GetAccessToken("IlTuoClientId", "LaTuaChiaveSegreta")
            MessageBox.Show("Token di accesso ottenuto.")
        Catch ex As Exception
            MessageBox.Show("Impossibile ottenere il token di accesso: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same blocking token-then-call sequence as Button2_Click, but the protected request is a GET
    ''' with no body to a documents endpoint filtered by docType.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim url As String = "https://api-sanita.cdp-sanita.soresa.it/nghcupapi/api/v4/process-apis/admission-cash-out-emergency-room/admissions/23185000004895/documents?docType=PROMEMORIA"

        Dim clientid As Object = Cripta("YOUR_CLIENT_ID")  ' ID dell'applicazione client
        Dim clientsecret As Object = Cripta("YOUR_CLIENT_SECRET")
        Dim tokenEndpoint As String = "https://auth-sanita.cdp-sanita.soresa.it/auth/realms/prod/protocol/openid-connect/token"

        Dim scope As String = "" ' Scopo dell'accesso
        Using httpClient As New HttpClient(), httpClientToken As New HttpClient()

            Dim requestBody As String = $"grant_type=client_credentials&client_id={"YOUR_CLIENT_ID"}&client_secret={"YOUR_CLIENT_SECRET"}"
            Dim requestContent As HttpContent = New StringContent(requestBody, Encoding.UTF8, "application/x-www-form-urlencoded")
            ' The token reply is read with the same OAuth2TokenResponse class as the other
            ' handler.
            Using tokenResponse As HttpResponseMessage = httpClientToken.PostAsync(tokenEndpoint, requestContent).Result
                If tokenResponse.IsSuccessStatusCode Then
                    ' Deserializza la risposta JSON per ottenere il token di accesso
                    Dim tokenResponseContent As String = tokenResponse.Content.ReadAsStringAsync().Result
                    Dim tokenData As OAuth2TokenResponse = JsonConvert.DeserializeObject(Of OAuth2TokenResponse)(tokenResponseContent)

                    ' Usa il token di accesso per effettuare la chiamata all'API
                    httpClient.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", tokenData.access_token)
                    httpClient.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/json"))

                    ' Creazione della richiesta GET
                    Dim request As New HttpRequestMessage(HttpMethod.Get, url)

                    ' The request sets no headers of its own, so the bearer and Accept headers
                    ' come from httpClient's defaults.
                    Using response As HttpResponseMessage = httpClient.SendAsync(request).GetAwaiter().GetResult()

                        If response.IsSuccessStatusCode Then
                            ' La richiesta è stata completata con successo
                            Dim responseContent As String = response.Content.ReadAsStringAsync().Result
                            MessageBox.Show("La chiamata POST è stata completata con successo. Risposta: " & responseContent)
                        Else
                            ' La richiesta ha restituito un codice di stato non riuscito
                            MessageBox.Show("La chiamata POST ha restituito un codice di stato non riuscito: " & response.StatusCode.ToString())
                        End If
                    End Using
                Else
                    ' Impossibile ottenere il token di accesso
                    MessageBox.Show("Impossibile ottenere il token di accesso OAuth 2.0: " & tokenResponse.StatusCode.ToString())
                End If
            End Using
        End Using


    End Sub
End Class
