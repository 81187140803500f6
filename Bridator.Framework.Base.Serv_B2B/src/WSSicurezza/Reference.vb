' Exchanges tokens with a remote SOAP security service and wraps each reply in a response envelope
' that carries an error flag, code and message beside the answer. Each blocking call passes its
' arguments to the base Invoke and casts the first result. Each async call creates one reusable
' callback on first use and passes it to InvokeAsync. When the call finishes, a private handler
' wraps the base results in a typed EventArgs and raises the matching Completed event. The
' shadowed Url and UseDefaultCredentials keep one rule: default credentials switched on
' automatically for a localhost endpoint are switched off when the client moves to a non-local
' endpoint, unless the caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSSicurezza
    
    ''' <summary>
    ''' Client for the security service. Each operation has a blocking call and an async pair that
    ''' raises a matching Completed event. All calls made through one instance share bridator Url and
    ''' credential settings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IServiceSicurezza", [Namespace]:="http://tempuri.org/")>  _
    Public Class ServiceSicurezza
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first GetTokenAsync call and reused by every later one, so all pending
        ''' GetToken calls complete through the same handler.
        ''' </summary>
        Private GetTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTokenByIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetB2BTokenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While False, moving Url from a local endpoint to a non-local one turns default
        ''' credentials off. Once True, the Url setter leaves the credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url property below, so the endpoint read
            ' from application settings is subject to the same credential rule as any later
            ' change.
            Me.Url = My.MySettings.Default.Bridator_Framework_Base_Serv_B2B_WSCensimento_ServiceSicurezza
            ' Only a host named localhost on port 1024 or higher counts as local; see
            ' IsLocalFileSystemWebService.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which marks the credentials as explicitly
                ' set; the next line must undo that mark.
                Me.UseDefaultCredentials = true
                ' Clearing the flag after the assignment records the credentials as an automatic
                ' choice, so a later move to a remote host can revert them. If these two lines
                ' were swapped, the flag would end True and the credentials would stay on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a non-local starting URL the flag starts True, so the Url setter never
                ' changes the credentials for this instance, even if it is later pointed at
                ' localhost.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so code that holds this object as the base protocol type
        ''' calls the base Url and bypasses the credential rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, the credentials
                ' were chosen automatically, and the new endpoint is not local. Example: with the
                ' flag False, moving from localhost port 8080 to a remote host turns credentials
                ' off, while moving from localhost port 8080 to localhost port 9000 keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writing the base property directly, not the shadowed one, keeps the flag
                    ' False, so the rule still applies to later Url changes.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads MyBase.Url before this line replaces it, so the order
                ' matters. Because AndAlso stops at the first False, the new value is parsed only
                ' when the first two conditions hold, and an unparsable value then throws before
                ' Url changes.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property counts as the caller's explicit choice and switches
        ''' off the automatic reset in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Only the constructor ever sets the flag back to False, so from here on it stays
                ' True for the life of the object.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by OnGetTokenOperationCompleted once GetTokenAsync finishes; handlers read the
        ''' outcome from GetTokenCompletedEventArgs.
        ''' </summary>
        Public Event GetTokenCompleted As GetTokenCompletedEventHandler
        
        Public Event GetTokenByIdCompleted As GetTokenByIdCompletedEventHandler
        
        Public Event CheckTokenCompleted As CheckTokenCompletedEventHandler
        
        Public Event GetB2BTokenCompleted As GetB2BTokenCompletedEventHandler
        
        ''' <summary>
        ''' With the wrapped literal style, the parameter names below become the child element names
        ''' of the request, so renaming a parameter changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceSicurezza/GetToken", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetToken(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal username As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Invoke finds the method by this name, serializes the array in parameter order and
            ' blocks until the reply arrives. A SOAP fault or transport failure is thrown from
            ' here as an exception.
            Dim results() As Object = Me.Invoke("GetToken", New Object() {username, password})
            ' Element 0 holds the deserialized return value. Because the element is nillable, it
            ' can come back as Nothing, so test it before reading its properties.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers receive Nothing in UserState and cannot tell
        ''' this call apart from other calls made without a state.
        ''' </summary>
        Public Overloads Sub GetTokenAsync(ByVal username As String, ByVal password As String)
            Me.GetTokenAsync(username, password, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the event args and is also the key that CancelAsync
        ''' uses to find this call.
        ''' </summary>
        Public Overloads Sub GetTokenAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            ' The delegate is built once per instance and stored, so repeated async calls reuse it
            ' instead of creating a new callback each time.
            If (Me.GetTokenOperationCompleted Is Nothing) Then
                Me.GetTokenOperationCompleted = AddressOf Me.OnGetTokenOperationCompleted
            End If
            ' Returns at once. The base class runs the request in the background and, when it
            ' ends, calls the stored callback through the synchronization context that was current
            ' when this call began.
            Me.InvokeAsync("GetToken", New Object() {username, password}, Me.GetTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTokenOperationCompleted(ByVal arg As Object)
            ' GetTokenCompletedEvent is the hidden field Visual Basic creates behind the event.
            ' With no handler attached, the outcome is dropped, errors included.
            If (Not (Me.GetTokenCompletedEvent) Is Nothing) Then
                ' The callback argument is the base class's completion record, which holds the
                ' results array, the error, the cancel flag and the user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies those four parts into the typed args, whose Result property casts
                ' results(0) only when a handler reads it.
                RaiseEvent GetTokenCompleted(Me, New GetTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The Specified flags are not sent as elements. When a flag is False the matching id is
        ''' left out of the request, so an id passed with bridator flag False reaches the service as
        ''' absent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceSicurezza/GetTokenById", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTokenById(ByVal idUtente As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal idUtenteSpecified As Boolean, ByVal idDominio As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal idDominioSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Example: GetTokenById(42, True, 7, False) sends an idUtente of 42 and no idDominio
            ' element. The array still holds four values so they line up with the four parameters
            ' by position.
            Dim results() As Object = Me.Invoke("GetTokenById", New Object() {idUtente, idUtenteSpecified, idDominio, idDominioSpecified})
            ' Same cast as GetToken; the nillable result can be Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        Public Overloads Sub GetTokenByIdAsync(ByVal idUtente As Long, ByVal idUtenteSpecified As Boolean, ByVal idDominio As Long, ByVal idDominioSpecified As Boolean)
            Me.GetTokenByIdAsync(idUtente, idUtenteSpecified, idDominio, idDominioSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same four values as GetTokenById, Specified flags included, so an id with its
        ''' flag False is left out on the async path too.
        ''' </summary>
        Public Overloads Sub GetTokenByIdAsync(ByVal idUtente As Long, ByVal idUtenteSpecified As Boolean, ByVal idDominio As Long, ByVal idDominioSpecified As Boolean, ByVal userState As Object)
            If (Me.GetTokenByIdOperationCompleted Is Nothing) Then
                Me.GetTokenByIdOperationCompleted = AddressOf Me.OnGetTokenByIdOperationCompleted
            End If
            Me.InvokeAsync("GetTokenById", New Object() {idUtente, idUtenteSpecified, idDominio, idDominioSpecified}, Me.GetTokenByIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTokenByIdOperationCompleted(ByVal arg As Object)
            ' As with GetToken, a completion without subscribers is discarded.
            If (Not (Me.GetTokenByIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTokenByIdCompleted(Me, New GetTokenByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation here that returns the Boolean envelope; its handlers and event args
        ''' are typed to RispostaWCFOfboolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceSicurezza/CheckToken", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckToken(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' The token parameter is nillable, so Nothing is sent as an explicit nil element
            ' rather than left out of the request.
            Dim results() As Object = Me.Invoke("CheckToken", New Object() {token})
            ' As with the string calls, the envelope itself is Nothing when the service returns
            ' nil.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub CheckTokenAsync(ByVal token As String)
            Me.CheckTokenAsync(token, Nothing)
        End Sub
        
        Public Overloads Sub CheckTokenAsync(ByVal token As String, ByVal userState As Object)
            If (Me.CheckTokenOperationCompleted Is Nothing) Then
                Me.CheckTokenOperationCompleted = AddressOf Me.OnCheckTokenOperationCompleted
            End If
            Me.InvokeAsync("CheckToken", New Object() {token}, Me.CheckTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Its Result property is typed to the Boolean envelope, unlike the other three
                ' completion args.
                RaiseEvent CheckTokenCompleted(Me, New CheckTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as GetToken, but it is sent under bridator own SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceSicurezza/GetB2BToken", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetB2BToken(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal username As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Only the operation name and action differ from GetToken, so the server receives the
            ' same two strings for a different operation.
            Dim results() As Object = Me.Invoke("GetB2BToken", New Object() {username, password})
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        Public Overloads Sub GetB2BTokenAsync(ByVal username As String, ByVal password As String)
            Me.GetB2BTokenAsync(username, password, Nothing)
        End Sub
        
        Public Overloads Sub GetB2BTokenAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.GetB2BTokenOperationCompleted Is Nothing) Then
                Me.GetB2BTokenOperationCompleted = AddressOf Me.OnGetB2BTokenOperationCompleted
            End If
            Me.InvokeAsync("GetB2BToken", New Object() {username, password}, Me.GetB2BTokenOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetB2BTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetB2BTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Same wrapping as for GetToken; only the event and args type differ.
                RaiseEvent GetB2BTokenCompleted(Me, New GetB2BTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with this userState, and bridator Completed event then
        ''' reports Cancelled. The base class rejects a second async call made with the same
        ''' non-Nothing userState while the first is still pending.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base so that callers find it on this type. After cancellation,
            ' reading Result in the handler throws InvalidOperationException, so handlers must
            ' test Cancelled first.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Only the host name is compared, so localhost on port 8080 counts as local, while
        ''' localhost on port 80, or a loopback address written as numbers, does not.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as not local, so the constructor and Url setter can call this
            ' before any endpoint is set.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the System.Uri constructor throw
            ' UriFormatException, which reaches the caller of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port 1024 is the lowest that counts. When no port is written, Uri.Port reports the
            ' scheme default (80 for http), so such a URL is not local. The host match ignores
            ' case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Response envelope for GetToken, GetTokenById and GetB2BToken. XmlSerializer fills it from
    ''' the reply by matching element names to property names in the namespace set on the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WCF_GestioneContratti")>  _
    Public Class RispostaWCFOfstring
        
        ''' <summary>
        ''' Errore and ErroreCodice are value types, so each has a Specified partner that tells
        ''' whether its element was present.
        ''' </summary>
        Private erroreField As Boolean
        
        ''' <summary>
        ''' Set when the Errore element is read; when writing, Errore is emitted only while this is
        ''' True.
        ''' </summary>
        Private erroreFieldSpecified As Boolean
        
        Private erroreCodiceField As Integer
        
        Private erroreCodiceFieldSpecified As Boolean
        
        ''' <summary>
        ''' Strings need no Specified flag, because a missing or nil element leaves Nothing.
        ''' </summary>
        Private erroreMessaggioField As String
        
        ''' <summary>
        ''' Holds the answer as text; it is Nothing when the element is absent or nil.
        ''' </summary>
        Private rispostaField As String
        
        ''' <summary>
        ''' A False here means something only when ErroreSpecified is True; otherwise it is just the
        ''' default.
        ''' </summary>
        Public Property Errore() As Boolean
            Get
                Return Me.erroreField
            End Get
            Set
                Me.erroreField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still uses it, by its
        ''' name, to decide whether Errore is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ErroreSpecified() As Boolean
            Get
                Return Me.erroreFieldSpecified
            End Get
            Set
                Me.erroreFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Zero may be a real code or an absent element; ErroreCodiceSpecified tells them apart.
        ''' </summary>
        Public Property ErroreCodice() As Integer
            Get
                Return Me.erroreCodiceField
            End Get
            Set
                Me.erroreCodiceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ErroreCodiceSpecified() As Boolean
            Get
                Return Me.erroreCodiceFieldSpecified
            End Get
            Set
                Me.erroreCodiceFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable writes Nothing as an explicit nil element instead of leaving the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ErroreMessaggio() As String
            Get
                Return Me.erroreMessaggioField
            End Get
            Set
                Me.erroreMessaggioField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Risposta() As String
            Get
                Return Me.rispostaField
            End Get
            Set
                Me.rispostaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same envelope, but Risposta is a Boolean with bridator own Specified flag, because a value type
    ''' cannot hold Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WCF_GestioneContratti")>  _
    Public Class RispostaWCFOfboolean
        
        Private erroreField As Boolean
        
        Private erroreFieldSpecified As Boolean
        
        Private erroreCodiceField As Integer
        
        Private erroreCodiceFieldSpecified As Boolean
        
        Private erroreMessaggioField As String
        
        Private rispostaField As Boolean
        
        Private rispostaFieldSpecified As Boolean
        
        ''' <summary>
        ''' The error fields work exactly as in RispostaWCFOfstring, Specified flags included.
        ''' </summary>
        Public Property Errore() As Boolean
            Get
                Return Me.erroreField
            End Get
            Set
                Me.erroreField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ErroreSpecified() As Boolean
            Get
                Return Me.erroreFieldSpecified
            End Get
            Set
                Me.erroreFieldSpecified = value
            End Set
        End Property
        
        Public Property ErroreCodice() As Integer
            Get
                Return Me.erroreCodiceField
            End Get
            Set
                Me.erroreCodiceField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ErroreCodiceSpecified() As Boolean
            Get
                Return Me.erroreCodiceFieldSpecified
            End Get
            Set
                Me.erroreCodiceFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nillable like the string envelope's message; an absent or nil element gives Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ErroreMessaggio() As String
            Get
                Return Me.erroreMessaggioField
            End Get
            Set
                Me.erroreMessaggioField = value
            End Set
        End Property
        
        Public Property Risposta() As Boolean
            Get
                Return Me.rispostaField
            End Get
            Set
                Me.rispostaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' False means Risposta was absent and bridator False value is only the default.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RispostaSpecified() As Boolean
            Get
                Return Me.rispostaFieldSpecified
            End Get
            Set
                Me.rispostaFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Handed to GetTokenCompleted handlers. It keeps the base results array and casts its first
    ''' item only when Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The base class's results array; index 0 is the return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so it is built only inside this assembly, here by OnGetTokenOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RispostaWCFOfstring
            Get
                ' Throws InvalidOperationException if the call was cancelled, and a
                ' TargetInvocationException wrapping Error if it failed, so Result returns a value
                ' only for a call that finished normally.
                Me.RaiseExceptionIfNecessary
                ' Even after a normal finish, index 0 can be Nothing when the service returned
                ' nil.
                Return CType(Me.results(0),RispostaWCFOfstring)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetTokenById, with the string envelope as Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTokenByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RispostaWCFOfstring
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RispostaWCFOfstring)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for CheckToken, but Result is the Boolean envelope.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckTokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RispostaWCFOfboolean
            Get
                ' Read Error and Cancelled before Result, because this line throws in either case.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RispostaWCFOfboolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetB2BToken, with the string envelope as Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetB2BTokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RispostaWCFOfstring
            Get
                ' Throws on error or cancellation, as in the other completion args.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RispostaWCFOfstring)
            End Get
        End Property
    End Class
    
End Namespace
