Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher

Namespace ClasseBasicAut

    ''' <summary>
    ''' Comportamento dell'endpoint WCF che aggiunge a ogni richiesta l'autenticazione HTTP Basic (utente e password della struttura)
    ''' </summary>
    Public Class BasicAuthenticationBehavior
        Implements IEndpointBehavior, IClientMessageInspector

        ''' <summary>
        ''' Base64 of utente:password encoded as UTF-8, worked out once in the constructor and sent
        ''' unchanged with every request on this endpoint; for example utente "a" and password "b"
        ''' give "a:b", bytes 61 3A 62, and the value "YTpi".
        ''' </summary>
        Private ReadOnly _Credenziali As String

        ''' <summary>
        ''' The two parts are joined with no escaping, so a colon inside utente cannot be told apart
        ''' from the separator; a Nothing argument is joined as an empty string by the &amp;
        ''' operator.
        ''' </summary>
        Public Sub New(ByVal utente As String, ByVal password As String)
            _Credenziali = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(utente & ":" & password))
        End Sub

        Public Sub ApplyClientBehavior(endpoint As ServiceEndpoint, clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
            ' Adds this inspector and then a new SenzaContestoBehavior to the client runtime, so
            ' an endpoint carrying this behavior also gets the context handling without it being
            ' added separately.
            clientRuntime.MessageInspectors.Add(Me)
            clientRuntime.MessageInspectors.Add(New SenzaContestoBehavior)
        End Sub

        ''' <summary>
        ''' An HTTP property already on the message is reused so headers set earlier stay; only when
        ''' none exists is a new one attached. The indexer replaces any earlier Authorization value,
        ''' and Nothing is returned as correlation state because AfterReceiveReply ignores it.
        ''' </summary>
        Public Function BeforeSendRequest(ByRef request As Message, channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
            Dim http As HttpRequestMessageProperty
            If request.Properties.ContainsKey(HttpRequestMessageProperty.Name) Then
                http = CType(request.Properties(HttpRequestMessageProperty.Name), HttpRequestMessageProperty)
            Else
                http = New HttpRequestMessageProperty
                request.Properties.Add(HttpRequestMessageProperty.Name, http)
            End If
            http.Headers(System.Net.HttpRequestHeader.Authorization) = "Basic " & _Credenziali
            Return Nothing
        End Function

        Public Sub AfterReceiveReply(ByRef reply As Message, correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
        End Sub

        Public Sub AddBindingParameters(endpoint As ServiceEndpoint, bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
        End Sub

        Public Sub ApplyDispatchBehavior(endpoint As ServiceEndpoint, endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
        End Sub

        Public Sub Validate(endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
        End Sub

    End Class

End Namespace
