' A Windows form that gets a bearer token from a local OAuth2 token endpoint and then posts a
' booking notification as JSON to a local bookings endpoint, showing the raw reply in a text box.
' Load builds the shared HttpClient and the client credentials. The button handler first fills the
' tok field synchronously through RichiedereToken, then awaits CallApiAsync, which reads
' tok.access_token into the Authorization header. So Load must run before any call, and the token
' must be stored before the booking request is built. GetAccessToken is a separate
' client-credentials flow that returns the token instead of storing it.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text


Public Class formApi
    ''' <summary>
    ''' Created in Load and shared by CallApiAsync and GetAccessToken; headers set on its defaults
    ''' persist across every later request.
    ''' </summary>
    Private _httpClient As HttpClient
    Private _clientId As String
    Private _clientSecret As String
    Private _accessToken As String
    ''' <summary>
    ''' Starts as an empty instance so CallApiAsync can read access_token before any token is
    ''' fetched; RichiedereToken replaces it with the deserialized reply.
    ''' </summary>
    Private tok As New TokenResponse
    ''' <summary>
    ''' Overwritten by each successful CallApiAsync, while the method itself returns the raw text.
    ''' </summary>
    Private risposta As New BookingNotificationMessage
    ''' <summary>
    ''' Field names match the token endpoint's JSON keys, so Json.NET maps them by name with no
    ''' attributes.
    ''' </summary>
    Public Class TokenResponse
        Public access_token As String
        Public token_type As String
        Public expires_in As Long
    End Class
    ''' <summary>
    ''' meta takes any nested JSON object as name/value pairs; the brackets let text be used as a
    ''' property name.
    ''' </summary>
    Public Class BookingNotificationMessage
        Public Property code As String
        Public Property level As String
        Public Property meta As Dictionary(Of String, Object)
        Public Property [text] As String
    End Class
    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RichiedereToken()
        ' The numeric phone literal is too large for Integer, so it is a Long that is converted to
        ' its digits as a String argument.
        tx.Text = Await CallApiAsync("100", "info@laboratorio.example", 3330000000, "10", "12222", "1500A469854613", "2023-04-26", "", "AAAAAA00A00A000A", "", "")
    End Sub

    Private Sub formApi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configura il client HTTP
        _httpClient = New HttpClient()
        ' CallApiAsync posts to an absolute URI, so this base only affects the relative
        ' "oauth/token" in GetAccessToken; with no trailing slash, the last segment OAUTH2TOKEN is
        ' replaced during resolution.
        _httpClient.BaseAddress = New Uri("http://localhost:49753/API/OAUTH2TOKEN")
        _httpClient.DefaultRequestHeaders.Accept.Clear()
        _httpClient.DefaultRequestHeaders.Accept.Add(New Headers.MediaTypeWithQualityHeaderValue("application/json"))

        ' Imposta le credenziali del client
        _clientId = "<CLIENT_ID>"
        _clientSecret = "<CLIENT_SECRET>"
    End Sub
    Private Sub RichiedereToken()
        ' Invia una richiesta per ottenere il token di accesso
        Dim requestGetToken As WebRequest = WebRequest.Create("http://localhost:49753/API/OAUTH2TOKEN?username=utente_demo&password=password")
        requestGetToken.Method = "POST"
        requestGetToken.ContentType = "application/json"

        ' Definizione dei dati della richiesta
        Dim dataString As String = "{""username"":""utente_demo"",""password"":""password""}"
        Dim data As Byte() = Encoding.UTF8.GetBytes(dataString)
        ' Must be set before GetRequestStream, and it counts UTF-8 bytes, not characters.
        requestGetToken.ContentLength = data.Length

        ' Scrittura dei dati della richiesta
        Dim requestStream As Stream = requestGetToken.GetRequestStream()
        requestStream.Write(data, 0, data.Length)
        requestStream.Close()

        ' Ottenimento della risposta
        Dim responseGetToken As WebResponse
        ' For an HTTP error status, the attached response is closed to free the connection, then
        ' the same exception is rethrown; errors without a response propagate untouched.
        Try
            responseGetToken = requestGetToken.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            ex.Response.Close()
            Throw
        End Try

        Try
            ' The request stream variable is reused to hold the response stream.
            requestStream = responseGetToken.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(requestStream)
            Try
                Dim responseToString As String = reader.ReadToEnd()

                ' Deserializza la risposta in oggetti
                tok = JsonConvert.DeserializeObject(Of TokenResponse)(responseToString)
            Finally
                reader.Close()
                requestStream.Close()
            End Try
        Finally
            ' Runs even if reading or deserializing throws, so the response is always released.
            responseGetToken.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The values are concatenated verbatim into the JSON with no escaping, so none may contain
    ''' quotes or backslashes. details always holds exactly one entry. A non-success status throws
    ''' with the reason phrase, while success returns the raw body.
    ''' </summary>
    Public Async Function CallApiAsync(bookingCode As String, email As String, phoneNumber As String, admissionCode As String,
                                       curCode As String, prescriptionNumber As String, scheduledDatetime As String,
                                       externalDiaryId As String, personIdentifier As String, preBookingCode As String,
                                       supplyModeId As String) As Task(Of String)
        ' Esempio di richiesta all'API
        Dim inputJson As String = "{""bookingCode"":""" & bookingCode & """,""contacts"":{""email"":""" & email & """,""phoneNumber"":""" & phoneNumber & """},""details"":[{""admissionCode"":""" & admissionCode & """,""curCode"":""" & curCode & """,""prescriptionNumber"":""" & prescriptionNumber & """,""scheduledDatetime"":""" & scheduledDatetime & """}],""externalDiaryId"":""" & externalDiaryId & """,""personIdentifier"":""" & personIdentifier & """,""preBookingCode"":""" & preBookingCode & """,""supplyModeId"":""" & supplyModeId & """}"
        Dim rispostaHttp As HttpWebResponse = Nothing
        ' Imposta il contenuto della richiesta all'API
        Dim content As HttpContent = New StringContent(inputJson, Encoding.UTF8, "application/json")
        ' Replacing the header drops the charset=utf-8 parameter that StringContent added; the
        ' body stays UTF-8 bytes.
        content.Headers.ContentType = New MediaTypeHeaderValue("application/json")

        ' Aggiungi l'header di autorizzazione
        _httpClient.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", tok.access_token)

        ' Invia la richiesta all'API
        Dim responseMessage As HttpResponseMessage = Await _httpClient.PostAsync("http://localhost:49753/api/bookings/notification", content)

        ' Verifica lo stato della risposta
        If responseMessage.IsSuccessStatusCode Then
            ' Ottieni la risposta come stringa
            Dim responseText As String = Await responseMessage.Content.ReadAsStringAsync()

            ' Deserializza la risposta in oggetti
            risposta = JsonConvert.DeserializeObject(Of BookingNotificationMessage)(responseText)

            ' Ritorna la risposta
            Return responseText
        Else
            ' Gestisci l'errore
            Throw New Exception("Errore chiamata API: " & responseMessage.ReasonPhrase)
        End If
    End Function


    ''' <summary>
    ''' Sends a client-credentials grant with Basic authentication, which is the Base64 of
    ''' id:secret. The reply is parsed with JObject; if access_token is missing, the lookup yields
    ''' Nothing and ToString throws.
    ''' </summary>
    Private Async Function GetAccessToken() As Task(Of String)
        ' Config DevOps
        Dim requestTokenDevOps As New HttpRequestMessage(HttpMethod.Post, "oauth/token")
        Dim base64Credentials As String = Convert.ToBase64String(Encoding.UTF8.GetBytes(_clientId & ":" & _clientSecret))
        requestTokenDevOps.Headers.Authorization = New AuthenticationHeaderValue("Basic", base64Credentials)
        requestTokenDevOps.Content = New FormUrlEncodedContent(New Dictionary(Of String, String) From {
        {"grant_type", "client_credentials"}
    })

        ' Invia la richiesta all'API
        Dim responseMessage As HttpResponseMessage = Await _httpClient.SendAsync(requestTokenDevOps)

        ' Verifica lo stato della risposta DevOps
        If responseMessage.IsSuccessStatusCode Then
            ' Ottieni la risposta come stringa
            Dim responseText As String = Await responseMessage.Content.ReadAsStringAsync()

            ' Deserializza la risposta in oggetti
            Dim response As JObject = JObject.Parse(responseText)

            ' Ottieni il token di accesso
            Return response("access_token").ToString()
        Else
            ' Gestisci l'errore
            Throw New Exception("Errore ottenimento token di accesso: " & responseMessage.ReasonPhrase)
        End If
    End Function

End Class
