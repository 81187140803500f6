Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSAbilitazione
    
    ''' <summary>
    ''' SOAP client for the licensing service. Each operation has three members: a blocking method
    ''' that returns the service's response object, an Async pair that starts the call, and a
    ''' Completed event that reports it. The binding name and namespace here, and the action and
    ''' namespaces on each method, must match the service contract. Otherwise requests are not
    ''' recognised or responses are not read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IServiceLicensing", [Namespace]:="http://tempuri.org/")>  _
    Public Class ServiceLicensing
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion callback per operation. Each is created the first time that operation's
        ''' Async method runs and is then reused for every later call.
        ''' </summary>
        Private GetVersioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for GetUltimaModifica completions. It stays Nothing until
        ''' GetUltimaModificaAsync with a userState first runs, and every later call of that
        ''' operation then reuses it.
        ''' </summary>
        Private GetUltimaModificaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for AbilitaClienteB2B. Both Async overloads of that operation end in
        ''' the three-argument one, which is the only place this field is set.
        ''' </summary>
        Private AbilitaClienteB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the _V2 sub-client B2B operation. It is kept separate from the others so
        ''' that a completion is routed only to AbilitaSubClienteB2B_V2Completed.
        ''' </summary>
        Private AbilitaSubClienteB2B_V2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled lazily with the address of OnGetCredenzialiUtenteB2BOperationCompleted. Until the
        ''' first asynchronous call of that operation it stays Nothing.
        ''' </summary>
        Private GetCredenzialiUtenteB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate passed to InvokeAsync for CheckApplicazioneAbilitata. One instance serves every
        ''' pending call of that operation, and the userState is what tells those calls apart.
        ''' </summary>
        Private CheckApplicazioneAbilitataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for CheckClienteAbilitatoB2B, set on first use by the three-argument
        ''' Async overload.
        ''' </summary>
        Private CheckClienteAbilitatoB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Reused delegate for InviaCredenzialiB2B completions. It leads only to
        ''' OnInviaCredenzialiB2BOperationCompleted.
        ''' </summary>
        Private InviaCredenzialiB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lazily created callback for CheckCredenzialiClienteB2B. Assigning it again would only
        ''' replace one delegate with an equivalent one.
        ''' </summary>
        Private CheckCredenzialiClienteB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the FOL _V2 operation. It is distinct from the field for the FOL operation
        ''' without the suffix further down.
        ''' </summary>
        Private AbilitaSubClienteFOL_V2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for CreaUtenteAzienzaB2B, created once per client instance.
        ''' </summary>
        Private CreaUtenteAzienzaB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the token-only CheckAbilitazioneCNDCEC operation.
        ''' </summary>
        Private CheckAbilitazioneCNDCECOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for RecuperaLicenzaDefaultFOL, assigned on the first asynchronous call and kept
        ''' for the lifetime of this client.
        ''' </summary>
        Private RecuperaLicenzaDefaultFOLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for CheckNuovoCliente, shared by every call started through either
        ''' of its Async overloads.
        ''' </summary>
        Private CheckNuovoClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for AbilitaAziendaB2BECommerce completions.
        ''' </summary>
        Private AbilitaAziendaB2BECommerceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for AbilitaStudioB2BCNDCEC completions. It is set in the three-argument Async
        ''' overload before InvokeAsync reads it.
        ''' </summary>
        Private AbilitaStudioB2BCNDCECOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetDettagliNotificaB2B, Nothing until first used.
        ''' </summary>
        Private GetDettagliNotificaB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for InviaMail completions. It leads to InviaMailCompleted only.
        ''' </summary>
        Private InviaMailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the token-only GetClientiAbilitatiACS operation.
        ''' </summary>
        Private GetClientiAbilitatiACSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetInfoUtente, created lazily like the others.
        ''' </summary>
        Private GetInfoUtenteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the operation whose service name already ends in Async. Its wrapper method
        ''' therefore ends in AsyncAsync.
        ''' </summary>
        Private AbilitaSubClientiB2BDaFileAsyncOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the PA enabling operation. The PA disabling operation has its
        ''' own field below.
        ''' </summary>
        Private AbilitaSubClientePAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for DisabilitaSubClientePA, separate from the enabling one so that each outcome
        ''' reaches the matching event.
        ''' </summary>
        Private DisabilitaSubClientePAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for AbilitaSubClienteFOL, the boolean-typed FOL operation.
        ''' </summary>
        Private AbilitaSubClienteFOLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for DisabilitaSubClienteFOL.
        ''' </summary>
        Private DisabilitaSubClienteFOLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetCredenzialiPDS completions.
        ''' </summary>
        Private GetCredenzialiPDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for DisattivaB2BSubCliente, the first of the operations that take jsonRequest.
        ''' </summary>
        Private DisattivaB2BSubClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for RipristinaB2BSubCliente.
        ''' </summary>
        Private RipristinaB2BSubClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for CheckArticoliAbilitati completions, which carry a string-typed response.
        ''' </summary>
        Private CheckArticoliAbilitatiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the NSO enabling operation.
        ''' </summary>
        Private AbilitaSubClienteNSOOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the NSO disabling operation.
        ''' </summary>
        Private DisabilitaSubClienteNSOOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the CS enabling operation.
        ''' </summary>
        Private AbilitaSubClienteCSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the CS disabling operation.
        ''' </summary>
        Private DisabilitaSubClienteCSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStatiPDS, the last operation. Like every field above, it is only read by
        ''' its own Async method.
        ''' </summary>
        Private GetStatiPDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the start URL was not local.
        ''' While it is False, the Url setter may clear default credentials automatically.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds a client bound to the configured endpoint. For a local endpoint the client turns
        ''' on default Windows credentials, but still lets a later change of Url to a remote host
        ''' turn them off again.
        ''' </summary>
        Public Sub New()
            ' Runs the SoapHttpClientProtocol constructor first. The base Url and
            ' UseDefaultCredentials therefore hold their base defaults before the configured
            ' address is assigned below.
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, not straight to the base
            ' property. That means the local-to-remote rule already applies here.
            Me.Url = Global.Bridator.Framework.Base.Serv_B2B.My.MySettings.Default.Bridator_Framework_Base_Serv_B2B_WSAbilitazione_ServiceLicensing
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter, which also sets the
                ' explicit-choice flag to True as a side effect.
                Me.UseDefaultCredentials = true
                ' This must come after the line above. It resets the flag the setter just raised,
                ' so the credentials count as an automatic choice that the Url setter may later
                ' withdraw. If the two lines were swapped, a later move to a remote URL would keep
                ' sending Windows credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local start URL, the credential setting is frozen as it stands. No
                ' later Url change will alter UseDefaultCredentials, only an explicit assignment
                ' will.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that a change of endpoint can also update the automatic credential
        ''' choice. Code that holds this object as SoapHttpClientProtocol or WebClientProtocol
        ''' reaches the base property instead and skips that step, because Shadows only applies
        ''' through this type.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Returns the base value unchanged. Only writes run the credential logic, so
                ' reading Url never touches the flag.
                Return MyBase.Url
            End Get
            Set
                ' Turns off default credentials only when all three hold: the current URL is
                ' local, the caller never chose credentials explicitly, and the new URL is not
                ' local. Moving local to local, remote to remote, or remote to local leaves the
                ' setting unchanged. This check reads MyBase.Url before it is overwritten, so the
                ' order of the two steps matters.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit-choice flag stays False.
                    ' Assigning Me.UseDefaultCredentials here would mark the automatic change as a
                    ' caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Parsing the new value in the check above can throw for a malformed URL. In that
                ' case the URL is not changed.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by a caller is remembered. After that,
        ''' the Url setter never overrides it. As with Url, assignments made through a base-typed
        ''' reference are not tracked.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reports the base value, whether it came from a caller, from the constructor or
                ' from the Url setter's automatic change. The flag that tells these apart is
                ' private.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' An assignment of False also counts as explicit. Once anyone sets this property,
                ' later Url changes leave it alone.
                MyBase.UseDefaultCredentials = value
                ' Set after the base assignment. The constructor clears the flag again straight
                ' after calling this setter, so this step must stay last here.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised only for calls started through the matching Async method.
        ''' Blocking calls return their result directly and raise nothing.
        ''' </summary>
        Public Event GetVersioneCompleted As GetVersioneCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnGetUltimaModificaOperationCompleted, only when a handler is attached at the
        ''' moment the call finishes.
        ''' </summary>
        Public Event GetUltimaModificaCompleted As GetUltimaModificaCompletedEventHandler
        
        ''' <summary>
        ''' Reports each AbilitaClienteB2BAsync call. The sender is this client, and the arguments
        ''' wrap the base class's result array.
        ''' </summary>
        Public Event AbilitaClienteB2BCompleted As AbilitaClienteB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for AbilitaSubClienteB2B_V2Async. Handlers attached after a call
        ''' finishes do not see that call.
        ''' </summary>
        Public Event AbilitaSubClienteB2B_V2Completed As AbilitaSubClienteB2B_V2CompletedEventHandler
        
        ''' <summary>
        ''' Raised once per finished GetCredenzialiUtenteB2BAsync call, including failed and
        ''' cancelled ones.
        ''' </summary>
        Public Event GetCredenzialiUtenteB2BCompleted As GetCredenzialiUtenteB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for CheckApplicazioneAbilitataAsync. The UserState in its arguments is
        ''' the object passed when that call started.
        ''' </summary>
        Public Event CheckApplicazioneAbilitataCompleted As CheckApplicazioneAbilitataCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnCheckClienteAbilitatoB2BOperationCompleted with the outcome of one
        ''' asynchronous call.
        ''' </summary>
        Public Event CheckClienteAbilitatoB2BCompleted As CheckClienteAbilitatoB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for InviaCredenzialiB2BAsync.
        ''' </summary>
        Public Event InviaCredenzialiB2BCompleted As InviaCredenzialiB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for CheckCredenzialiClienteB2BAsync.
        ''' </summary>
        Public Event CheckCredenzialiClienteB2BCompleted As CheckCredenzialiClienteB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for AbilitaSubClienteFOL_V2Async. It is separate from
        ''' AbilitaSubClienteFOLCompleted.
        ''' </summary>
        Public Event AbilitaSubClienteFOL_V2Completed As AbilitaSubClienteFOL_V2CompletedEventHandler
        
        ''' <summary>
        ''' Completion event for CreaUtenteAzienzaB2BAsync.
        ''' </summary>
        Public Event CreaUtenteAzienzaB2BCompleted As CreaUtenteAzienzaB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the token-only CheckAbilitazioneCNDCECAsync.
        ''' </summary>
        Public Event CheckAbilitazioneCNDCECCompleted As CheckAbilitazioneCNDCECCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for RecuperaLicenzaDefaultFOLAsync.
        ''' </summary>
        Public Event RecuperaLicenzaDefaultFOLCompleted As RecuperaLicenzaDefaultFOLCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for CheckNuovoClienteAsync.
        ''' </summary>
        Public Event CheckNuovoClienteCompleted As CheckNuovoClienteCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for AbilitaAziendaB2BECommerceAsync.
        ''' </summary>
        Public Event AbilitaAziendaB2BECommerceCompleted As AbilitaAziendaB2BECommerceCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for AbilitaStudioB2BCNDCECAsync.
        ''' </summary>
        Public Event AbilitaStudioB2BCNDCECCompleted As AbilitaStudioB2BCNDCECCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetDettagliNotificaB2BAsync.
        ''' </summary>
        Public Event GetDettagliNotificaB2BCompleted As GetDettagliNotificaB2BCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for InviaMailAsync.
        ''' </summary>
        Public Event InviaMailCompleted As InviaMailCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetClientiAbilitatiACSAsync.
        ''' </summary>
        Public Event GetClientiAbilitatiACSCompleted As GetClientiAbilitatiACSCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetInfoUtenteAsync.
        ''' </summary>
        Public Event GetInfoUtenteCompleted As GetInfoUtenteCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for AbilitaSubClientiB2BDaFileAsyncAsync. The name carries the service
        ''' operation's own Async suffix followed by Completed.
        ''' </summary>
        Public Event AbilitaSubClientiB2BDaFileAsyncCompleted As AbilitaSubClientiB2BDaFileAsyncCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the PA enabling call.
        ''' </summary>
        Public Event AbilitaSubClientePACompleted As AbilitaSubClientePACompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the PA disabling call.
        ''' </summary>
        Public Event DisabilitaSubClientePACompleted As DisabilitaSubClientePACompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the boolean-typed FOL enabling call.
        ''' </summary>
        Public Event AbilitaSubClienteFOLCompleted As AbilitaSubClienteFOLCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the FOL disabling call.
        ''' </summary>
        Public Event DisabilitaSubClienteFOLCompleted As DisabilitaSubClienteFOLCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetCredenzialiPDSAsync.
        ''' </summary>
        Public Event GetCredenzialiPDSCompleted As GetCredenzialiPDSCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for DisattivaB2BSubClienteAsync.
        ''' </summary>
        Public Event DisattivaB2BSubClienteCompleted As DisattivaB2BSubClienteCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for RipristinaB2BSubClienteAsync.
        ''' </summary>
        Public Event RipristinaB2BSubClienteCompleted As RipristinaB2BSubClienteCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for CheckArticoliAbilitatiAsync.
        ''' </summary>
        Public Event CheckArticoliAbilitatiCompleted As CheckArticoliAbilitatiCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the NSO enabling call.
        ''' </summary>
        Public Event AbilitaSubClienteNSOCompleted As AbilitaSubClienteNSOCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the NSO disabling call.
        ''' </summary>
        Public Event DisabilitaSubClienteNSOCompleted As DisabilitaSubClienteNSOCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the CS enabling call.
        ''' </summary>
        Public Event AbilitaSubClienteCSCompleted As AbilitaSubClienteCSCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the CS disabling call.
        ''' </summary>
        Public Event DisabilitaSubClienteCSCompleted As DisabilitaSubClienteCSCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for GetStatiPDSAsync, the last of the per-operation events.
        ''' </summary>
        Public Event GetStatiPDSCompleted As GetStatiPDSCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action, the literal encoding and the wrapped parameter style fix the wire
        ''' format. The request body is an element named after the operation in the given namespace,
        ''' with one child per parameter, in declaration order. Changing any of these breaks
        ''' compatibility with the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetVersione", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersione() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Invoke finds this method's SOAP metadata by the name given in the string, so the
            ' string must stay equal to the method name. The empty array is there because the
            ' operation takes no parameters. A SOAP fault or a transport error is thrown from here
            ' as an exception.
            Dim results() As Object = Me.Invoke("GetVersione", New Object(-1) {})
            ' The response element is nullable, so the result can be Nothing. Callers must check
            ' for that before reading the response.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Starts the call without a userState. This call cannot then be told apart from other
        ''' pending calls that were also started without one.
        ''' </summary>
        Public Overloads Sub GetVersioneAsync()
            ' Forwards Nothing as the userState, so both overloads share one code path and one
            ' callback field.
            Me.GetVersioneAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives only through GetVersioneCompleted.
        ''' </summary>
        Public Overloads Sub GetVersioneAsync(ByVal userState As Object)
            ' The callback delegate is created once and kept, so repeated calls do not allocate a
            ' new one.
            If (Me.GetVersioneOperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to this instance. Completions therefore always run
                ' against the client that started the call.
                Me.GetVersioneOperationCompleted = AddressOf Me.OnGetVersioneOperationCompleted
            End If
            ' The base class captures the current synchronization context when the call starts.
            ' Starting from a Windows Forms UI thread therefore brings the completion back to that
            ' thread.
            Me.InvokeAsync("GetVersione", New Object(-1) {}, Me.GetVersioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous call ends, whether it succeeded, failed or was cancelled. The
        ''' outcome is carried in the event arguments, not thrown.
        ''' </summary>
        Private Sub OnGetVersioneOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field directly. With no handler attached, the result and
            ' any error are dropped without notice, so a failed call goes unreported.
            If (Not (Me.GetVersioneCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs to these callbacks, so
                ' this cast does not fail in normal use.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. Handlers should
                ' check Error and Cancelled before using the result.
                RaiseEvent GetVersioneCompleted(Me, New GetVersioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetVersione: no parameters, and a nullable string-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetUltimaModifica", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUltimaModifica() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Same call shape as GetVersione. The name string selects this method's SOAP metadata,
            ' and the empty array gives a request element with no children.
            Dim results() As Object = Me.Invoke("GetUltimaModifica", New Object(-1) {})
            ' Element 0 of the returned array holds the deserialized response element. CType
            ' passes Nothing through when the service sent a nil element.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Convenience overload that adds a Nothing userState and delegates to the overload below.
        ''' </summary>
        Public Overloads Sub GetUltimaModificaAsync()
            Me.GetUltimaModificaAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request on the base class's asynchronous path and returns before any response
        ''' is read.
        ''' </summary>
        Public Overloads Sub GetUltimaModificaAsync(ByVal userState As Object)
            ' Lazy creation. A call racing on another thread could at worst assign an equivalent
            ' delegate twice.
            If (Me.GetUltimaModificaOperationCompleted Is Nothing) Then
                Me.GetUltimaModificaOperationCompleted = AddressOf Me.OnGetUltimaModificaOperationCompleted
            End If
            ' The argument array is empty, matching the parameterless blocking method. The
            ' callback field and userState go to the base class unchanged.
            Me.InvokeAsync("GetUltimaModifica", New Object(-1) {}, Me.GetUltimaModificaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called back by the base class with InvokeCompletedEventArgs once the GetUltimaModifica
        ''' request ends.
        ''' </summary>
        Private Sub OnGetUltimaModificaOperationCompleted(ByVal arg As Object)
            ' Reads the compiler-generated backing field of GetUltimaModificaCompleted. It skips
            ' the cast and the allocation of the event arguments when no handler is attached.
            If (Not (Me.GetUltimaModificaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments keep the whole Results array, so the event arguments class reads
                ' the response from element 0 itself.
                RaiseEvent GetUltimaModificaCompleted(Me, New GetUltimaModificaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI is the service contract name plus the operation name. It is sent as the
        ''' SOAPAction header and must match the operation on the service side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaClienteB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaClienteB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' The array order must match the parameter order, token then jsonData. The service
            ' binds values by position in the wrapped request. Both are nullable, so Nothing is
            ' sent as an explicit nil element and not left out.
            Dim results() As Object = Me.Invoke("AbilitaClienteB2B", New Object() {token, jsonData})
            ' Same cast as the other string-typed operations. A SOAP fault never reaches this
            ' line, because Invoke has already thrown.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Same as the overload below, with no userState to identify or cancel this call.
        ''' </summary>
        Public Overloads Sub AbilitaClienteB2BAsync(ByVal token As String, ByVal jsonData As String)
            ' Adds a Nothing userState so the three-argument overload does all the work.
            Me.AbilitaClienteB2BAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The outcome arrives through AbilitaClienteB2BCompleted.
        ''' </summary>
        Public Overloads Sub AbilitaClienteB2BAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' The field is checked on every call but assigned only on the first.
            If (Me.AbilitaClienteB2BOperationCompleted Is Nothing) Then
                ' From here on the field points to OnAbilitaClienteB2BOperationCompleted for every
                ' later AbilitaClienteB2B call.
                Me.AbilitaClienteB2BOperationCompleted = AddressOf Me.OnAbilitaClienteB2BOperationCompleted
            End If
            ' The argument order here must match the blocking method: token first, then jsonData.
            ' The base class serializes them by position into the wrapped request.
            Me.InvokeAsync("AbilitaClienteB2B", New Object() {token, jsonData}, Me.AbilitaClienteB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Only reports the outcome if a handler is attached. Otherwise any error is silently
        ''' dropped.
        ''' </summary>
        Private Sub OnAbilitaClienteB2BOperationCompleted(ByVal arg As Object)
            ' A handler attached only after this test passes misses this completion.
            If (Not (Me.AbilitaClienteB2BCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class handing these callbacks an
                ' InvokeCompletedEventArgs, as with every operation here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied field by field. The client adds no
                ' handling of its own.
                RaiseEvent AbilitaClienteB2BCompleted(Me, New AbilitaClienteB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Separate service operation from AbilitaClienteB2B. It has the same shape, token plus a
        ''' JSON string, and a string-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClienteB2B_V2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteB2B_V2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Sends token and jsonData as two child elements under an AbilitaSubClienteB2B_V2
            ' element in the request namespace.
            Dim results() As Object = Me.Invoke("AbilitaSubClienteB2B_V2", New Object() {token, jsonData})
            ' Returns the deserialized string-typed response object, or Nothing if the element was
            ' nil.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Two-argument form with no userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteB2B_V2Async(ByVal token As String, ByVal jsonData As String)
            Me.AbilitaSubClienteB2B_V2Async(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazy callback setup, then the request starts. Any exception raised while setting up the
        ''' request propagates from this call.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteB2B_V2Async(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteB2B_V2OperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteB2B_V2OperationCompleted = AddressOf Me.OnAbilitaSubClienteB2B_V2OperationCompleted
            End If
            ' Same arguments as the blocking method, in the same order.
            Me.InvokeAsync("AbilitaSubClienteB2B_V2", New Object() {token, jsonData}, Me.AbilitaSubClienteB2B_V2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Routes only AbilitaSubClienteB2B_V2 completions, because only that operation's field
        ''' holds this delegate.
        ''' </summary>
        Private Sub OnAbilitaSubClienteB2B_V2OperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.AbilitaSubClienteB2B_V2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the operation-specific arguments from the generic ones and raises the
                ' event synchronously, on the context the base class posted to.
                RaiseEvent AbilitaSubClienteB2B_V2Completed(Me, New AbilitaSubClienteB2B_V2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a string-typed response. Any structure inside jsonData or the response is
        ''' defined by the service, not by this client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetCredenzialiUtenteB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCredenzialiUtenteB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Both arguments may be Nothing. Each then goes out as an element marked nil and is
            ' not left out.
            Dim results() As Object = Me.Invoke("GetCredenzialiUtenteB2B", New Object() {token, jsonData})
            ' The result is string-typed. How its content is laid out is up to the service.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetCredenzialiUtenteB2BAsync(ByVal token As String, ByVal jsonData As String)
            Me.GetCredenzialiUtenteB2BAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetCredenzialiUtenteB2B without blocking. The outcome arrives through
        ''' GetCredenzialiUtenteB2BCompleted.
        ''' </summary>
        Public Overloads Sub GetCredenzialiUtenteB2BAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' The first asynchronous call creates the delegate, and later ones reuse it.
            If (Me.GetCredenzialiUtenteB2BOperationCompleted Is Nothing) Then
                Me.GetCredenzialiUtenteB2BOperationCompleted = AddressOf Me.OnGetCredenzialiUtenteB2BOperationCompleted
            End If
            ' The operation name string is the same one the blocking method passes to Invoke.
            Me.InvokeAsync("GetCredenzialiUtenteB2B", New Object() {token, jsonData}, Me.GetCredenzialiUtenteB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetCredenzialiUtenteB2B.
        ''' </summary>
        Private Sub OnGetCredenzialiUtenteB2BOperationCompleted(ByVal arg As Object)
            ' Does nothing when nobody has subscribed.
            If (Not (Me.GetCredenzialiUtenteB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base outcome in the operation-specific arguments and raises the event.
                RaiseEvent GetCredenzialiUtenteB2BCompleted(Me, New GetCredenzialiUtenteB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation and the other checks return a boolean-typed response, not a string.
        ''' Callers need to handle the response object being Nothing as well as bridator value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CheckApplicazioneAbilitata", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckApplicazioneAbilitata(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal codiceApplicazione As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' The second element is codiceApplicazione. That name becomes the child element name
            ' in the request.
            Dim results() As Object = Me.Invoke("CheckApplicazioneAbilitata", New Object() {token, codiceApplicazione})
            ' The cast here targets RispostaWCFOfboolean, not the string-typed response.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub CheckApplicazioneAbilitataAsync(ByVal token As String, ByVal codiceApplicazione As String)
            Me.CheckApplicazioneAbilitataAsync(token, codiceApplicazione, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based counterpart of CheckApplicazioneAbilitata.
        ''' </summary>
        Public Overloads Sub CheckApplicazioneAbilitataAsync(ByVal token As String, ByVal codiceApplicazione As String, ByVal userState As Object)
            ' Creates the callback only once per client.
            If (Me.CheckApplicazioneAbilitataOperationCompleted Is Nothing) Then
                Me.CheckApplicazioneAbilitataOperationCompleted = AddressOf Me.OnCheckApplicazioneAbilitataOperationCompleted
            End If
            ' Passes token and codiceApplicazione in declaration order.
            Me.InvokeAsync("CheckApplicazioneAbilitata", New Object() {token, codiceApplicazione}, Me.CheckApplicazioneAbilitataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckApplicazioneAbilitata.
        ''' </summary>
        Private Sub OnCheckApplicazioneAbilitataOperationCompleted(ByVal arg As Object)
            ' Skips building the arguments when no handler is attached.
            If (Not (Me.CheckApplicazioneAbilitataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the Results array, which holds the boolean-typed
                ' response at index 0.
                RaiseEvent CheckApplicazioneAbilitataCompleted(Me, New CheckApplicazioneAbilitataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The second argument is named partitaIVA and is sent under that element name. Renaming
        ''' the parameter changes the wire format.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CheckClienteAbilitatoB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckClienteAbilitatoB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal partitaIVA As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' token then partitaIVA, the same order as the method's parameters.
            Dim results() As Object = Me.Invoke("CheckClienteAbilitatoB2B", New Object() {token, partitaIVA})
            ' A nil response element comes back as Nothing and is not turned into a default
            ' object.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub CheckClienteAbilitatoB2BAsync(ByVal token As String, ByVal partitaIVA As String)
            Me.CheckClienteAbilitatoB2BAsync(token, partitaIVA, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts CheckClienteAbilitatoB2B asynchronously.
        ''' </summary>
        Public Overloads Sub CheckClienteAbilitatoB2BAsync(ByVal token As String, ByVal partitaIVA As String, ByVal userState As Object)
            ' Lazy creation of the callback.
            If (Me.CheckClienteAbilitatoB2BOperationCompleted Is Nothing) Then
                Me.CheckClienteAbilitatoB2BOperationCompleted = AddressOf Me.OnCheckClienteAbilitatoB2BOperationCompleted
            End If
            ' The arguments mirror the blocking call exactly.
            Me.InvokeAsync("CheckClienteAbilitatoB2B", New Object() {token, partitaIVA}, Me.CheckClienteAbilitatoB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckClienteAbilitatoB2B.
        ''' </summary>
        Private Sub OnCheckClienteAbilitatoB2BOperationCompleted(ByVal arg As Object)
            ' Reports nothing if no handler is attached.
            If (Not (Me.CheckClienteAbilitatoB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base outcome unchanged.
                RaiseEvent CheckClienteAbilitatoB2BCompleted(Me, New CheckClienteAbilitatoB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean-typed response. A failure at the service level can come back as a SOAP fault,
        ''' which is thrown, or as a response object, which is returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/InviaCredenzialiB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaCredenzialiB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Invoke blocks the calling thread until the response is read, the request times out
            ' or the transport fails.
            Dim results() As Object = Me.Invoke("InviaCredenzialiB2B", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub InviaCredenzialiB2BAsync(ByVal token As String, ByVal jsonData As String)
            Me.InviaCredenzialiB2BAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of InviaCredenzialiB2B.
        ''' </summary>
        Public Overloads Sub InviaCredenzialiB2BAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' One delegate per client for this operation.
            If (Me.InviaCredenzialiB2BOperationCompleted Is Nothing) Then
                Me.InviaCredenzialiB2BOperationCompleted = AddressOf Me.OnInviaCredenzialiB2BOperationCompleted
            End If
            ' token and jsonData in declaration order.
            Me.InvokeAsync("InviaCredenzialiB2B", New Object() {token, jsonData}, Me.InviaCredenzialiB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for InviaCredenzialiB2B.
        ''' </summary>
        Private Sub OnInviaCredenzialiB2BOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event and no report of any error.
            If (Not (Me.InviaCredenzialiB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises InviaCredenzialiB2BCompleted with the base outcome.
                RaiseEvent InviaCredenzialiB2BCompleted(Me, New InviaCredenzialiB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean-typed check with the token plus jsonData shape. The SOAP attributes follow the
        ''' same pattern as every other operation here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CheckCredenzialiClienteB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckCredenzialiClienteB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' The request element is CheckCredenzialiClienteB2B in the request namespace, with
            ' token and jsonData as children.
            Dim results() As Object = Me.Invoke("CheckCredenzialiClienteB2B", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub CheckCredenzialiClienteB2BAsync(ByVal token As String, ByVal jsonData As String)
            Me.CheckCredenzialiClienteB2BAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of CheckCredenzialiClienteB2B.
        ''' </summary>
        Public Overloads Sub CheckCredenzialiClienteB2BAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.CheckCredenzialiClienteB2BOperationCompleted Is Nothing) Then
                Me.CheckCredenzialiClienteB2BOperationCompleted = AddressOf Me.OnCheckCredenzialiClienteB2BOperationCompleted
            End If
            ' The same argument array as the blocking method.
            Me.InvokeAsync("CheckCredenzialiClienteB2B", New Object() {token, jsonData}, Me.CheckCredenzialiClienteB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckCredenzialiClienteB2B.
        ''' </summary>
        Private Sub OnCheckCredenzialiClienteB2BOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before doing any work.
            If (Not (Me.CheckCredenzialiClienteB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event with the outcome unchanged.
                RaiseEvent CheckCredenzialiClienteB2BCompleted(Me, New CheckCredenzialiClienteB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Distinct operation from AbilitaSubClienteFOL further down. It returns a string-typed
        ''' response, while that one returns a boolean-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClienteFOL_V2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteFOL_V2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' The operation name including _V2 is what selects this method's metadata. Calling
            ' AbilitaSubClienteFOL instead would hit a different service operation.
            Dim results() As Object = Me.Invoke("AbilitaSubClienteFOL_V2", New Object() {token, jsonData})
            ' The string-typed cast matches the _V2 signature.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteFOL_V2Async(ByVal token As String, ByVal jsonData As String)
            Me.AbilitaSubClienteFOL_V2Async(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaSubClienteFOL_V2.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteFOL_V2Async(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' The delegate is stored in the _V2 field only.
            If (Me.AbilitaSubClienteFOL_V2OperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteFOL_V2OperationCompleted = AddressOf Me.OnAbilitaSubClienteFOL_V2OperationCompleted
            End If
            ' Starts the _V2 request. Its completion reaches AbilitaSubClienteFOL_V2Completed, not
            ' AbilitaSubClienteFOLCompleted.
            Me.InvokeAsync("AbilitaSubClienteFOL_V2", New Object() {token, jsonData}, Me.AbilitaSubClienteFOL_V2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaSubClienteFOL_V2.
        ''' </summary>
        Private Sub OnAbilitaSubClienteFOL_V2OperationCompleted(ByVal arg As Object)
            ' Nothing is raised without a handler.
            If (Not (Me.AbilitaSubClienteFOL_V2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the outcome to the _V2 event.
                RaiseEvent AbilitaSubClienteFOL_V2Completed(Me, New AbilitaSubClienteFOL_V2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation name is used exactly as written, in the action URI and in the Invoke
        ''' string. Both must stay identical to what the service exposes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CreaUtenteAzienzaB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaUtenteAzienzaB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' The string "CreaUtenteAzienzaB2B" has to match the method name character for
            ' character, or Invoke cannot find the method's metadata.
            Dim results() As Object = Me.Invoke("CreaUtenteAzienzaB2B", New Object() {token, jsonData})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub CreaUtenteAzienzaB2BAsync(ByVal token As String, ByVal jsonData As String)
            Me.CreaUtenteAzienzaB2BAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of CreaUtenteAzienzaB2B.
        ''' </summary>
        Public Overloads Sub CreaUtenteAzienzaB2BAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.CreaUtenteAzienzaB2BOperationCompleted Is Nothing) Then
                Me.CreaUtenteAzienzaB2BOperationCompleted = AddressOf Me.OnCreaUtenteAzienzaB2BOperationCompleted
            End If
            ' Uses the same operation string as the blocking call.
            Me.InvokeAsync("CreaUtenteAzienzaB2B", New Object() {token, jsonData}, Me.CreaUtenteAzienzaB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CreaUtenteAzienzaB2B.
        ''' </summary>
        Private Sub OnCreaUtenteAzienzaB2BOperationCompleted(ByVal arg As Object)
            ' Skips work when nobody listens.
            If (Not (Me.CreaUtenteAzienzaB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CreaUtenteAzienzaB2BCompleted.
                RaiseEvent CreaUtenteAzienzaB2BCompleted(Me, New CreaUtenteAzienzaB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a token. The argument array therefore has a single element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CheckAbilitazioneCNDCEC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckAbilitazioneCNDCEC(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' A one-element array. Adding a parameter to the method without adding it here would
            ' leave the request out of step with the method.
            Dim results() As Object = Me.Invoke("CheckAbilitazioneCNDCEC", New Object() {token})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Two-argument overload missing; this one adds a Nothing userState to the token.
        ''' </summary>
        Public Overloads Sub CheckAbilitazioneCNDCECAsync(ByVal token As String)
            Me.CheckAbilitazioneCNDCECAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of CheckAbilitazioneCNDCEC with an explicit userState.
        ''' </summary>
        Public Overloads Sub CheckAbilitazioneCNDCECAsync(ByVal token As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.CheckAbilitazioneCNDCECOperationCompleted Is Nothing) Then
                Me.CheckAbilitazioneCNDCECOperationCompleted = AddressOf Me.OnCheckAbilitazioneCNDCECOperationCompleted
            End If
            ' One-element argument array, matching the single parameter of the operation.
            Me.InvokeAsync("CheckAbilitazioneCNDCEC", New Object() {token}, Me.CheckAbilitazioneCNDCECOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckAbilitazioneCNDCEC.
        ''' </summary>
        Private Sub OnCheckAbilitazioneCNDCECOperationCompleted(ByVal arg As Object)
            ' Returns at once when there is no handler.
            If (Not (Me.CheckAbilitazioneCNDCECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CheckAbilitazioneCNDCECCompleted with the base outcome.
                RaiseEvent CheckAbilitazioneCNDCECCompleted(Me, New CheckAbilitazioneCNDCECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Token-only operation with a string-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/RecuperaLicenzaDefaultFOL", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecuperaLicenzaDefaultFOL(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' A single token element in the request, as in CheckAbilitazioneCNDCEC, but the
            ' response type here is string-typed.
            Dim results() As Object = Me.Invoke("RecuperaLicenzaDefaultFOL", New Object() {token})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub RecuperaLicenzaDefaultFOLAsync(ByVal token As String)
            Me.RecuperaLicenzaDefaultFOLAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of RecuperaLicenzaDefaultFOL.
        ''' </summary>
        Public Overloads Sub RecuperaLicenzaDefaultFOLAsync(ByVal token As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.RecuperaLicenzaDefaultFOLOperationCompleted Is Nothing) Then
                Me.RecuperaLicenzaDefaultFOLOperationCompleted = AddressOf Me.OnRecuperaLicenzaDefaultFOLOperationCompleted
            End If
            ' One-element argument array, matching the blocking call.
            Me.InvokeAsync("RecuperaLicenzaDefaultFOL", New Object() {token}, Me.RecuperaLicenzaDefaultFOLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for RecuperaLicenzaDefaultFOL.
        ''' </summary>
        Private Sub OnRecuperaLicenzaDefaultFOLOperationCompleted(ByVal arg As Object)
            ' Skips work with no subscribers.
            If (Not (Me.RecuperaLicenzaDefaultFOLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises RecuperaLicenzaDefaultFOLCompleted.
                RaiseEvent RecuperaLicenzaDefaultFOLCompleted(Me, New RecuperaLicenzaDefaultFOLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean-typed response. Same token and jsonData shape as the enabling calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CheckNuovoCliente", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckNuovoCliente(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' token and jsonData go out as two nillable child elements.
            Dim results() As Object = Me.Invoke("CheckNuovoCliente", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub CheckNuovoClienteAsync(ByVal token As String, ByVal jsonData As String)
            Me.CheckNuovoClienteAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of CheckNuovoCliente.
        ''' </summary>
        Public Overloads Sub CheckNuovoClienteAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.CheckNuovoClienteOperationCompleted Is Nothing) Then
                Me.CheckNuovoClienteOperationCompleted = AddressOf Me.OnCheckNuovoClienteOperationCompleted
            End If
            ' Same argument order as the blocking method.
            Me.InvokeAsync("CheckNuovoCliente", New Object() {token, jsonData}, Me.CheckNuovoClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckNuovoCliente.
        ''' </summary>
        Private Sub OnCheckNuovoClienteOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.CheckNuovoClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CheckNuovoClienteCompleted.
                RaiseEvent CheckNuovoClienteCompleted(Me, New CheckNuovoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-typed enabling operation with the token plus jsonData shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaAziendaB2BECommerce", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaAziendaB2BECommerce(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Blocks until the AbilitaAziendaB2BECommerce response arrives or an exception is
            ' thrown.
            Dim results() As Object = Me.Invoke("AbilitaAziendaB2BECommerce", New Object() {token, jsonData})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaAziendaB2BECommerceAsync(ByVal token As String, ByVal jsonData As String)
            Me.AbilitaAziendaB2BECommerceAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaAziendaB2BECommerce.
        ''' </summary>
        Public Overloads Sub AbilitaAziendaB2BECommerceAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.AbilitaAziendaB2BECommerceOperationCompleted Is Nothing) Then
                Me.AbilitaAziendaB2BECommerceOperationCompleted = AddressOf Me.OnAbilitaAziendaB2BECommerceOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("AbilitaAziendaB2BECommerce", New Object() {token, jsonData}, Me.AbilitaAziendaB2BECommerceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaAziendaB2BECommerce.
        ''' </summary>
        Private Sub OnAbilitaAziendaB2BECommerceOperationCompleted(ByVal arg As Object)
            ' Only runs the rest when a handler is attached.
            If (Not (Me.AbilitaAziendaB2BECommerceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaAziendaB2BECommerceCompleted.
                RaiseEvent AbilitaAziendaB2BECommerceCompleted(Me, New AbilitaAziendaB2BECommerceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-typed enabling operation. Its request differs from AbilitaAziendaB2BECommerce
        ''' only in the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaStudioB2BCNDCEC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaStudioB2BCNDCEC(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' The operation name decides both the SOAP action and the wrapper element.
            Dim results() As Object = Me.Invoke("AbilitaStudioB2BCNDCEC", New Object() {token, jsonData})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaStudioB2BCNDCECAsync(ByVal token As String, ByVal jsonData As String)
            Me.AbilitaStudioB2BCNDCECAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaStudioB2BCNDCEC.
        ''' </summary>
        Public Overloads Sub AbilitaStudioB2BCNDCECAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.AbilitaStudioB2BCNDCECOperationCompleted Is Nothing) Then
                Me.AbilitaStudioB2BCNDCECOperationCompleted = AddressOf Me.OnAbilitaStudioB2BCNDCECOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("AbilitaStudioB2BCNDCEC", New Object() {token, jsonData}, Me.AbilitaStudioB2BCNDCECOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaStudioB2BCNDCEC.
        ''' </summary>
        Private Sub OnAbilitaStudioB2BCNDCECOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.AbilitaStudioB2BCNDCECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaStudioB2BCNDCECCompleted.
                RaiseEvent AbilitaStudioB2BCNDCECCompleted(Me, New AbilitaStudioB2BCNDCECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-typed operation with the token plus jsonData shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetDettagliNotificaB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDettagliNotificaB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Blocking request for GetDettagliNotificaB2B.
            Dim results() As Object = Me.Invoke("GetDettagliNotificaB2B", New Object() {token, jsonData})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetDettagliNotificaB2BAsync(ByVal token As String, ByVal jsonData As String)
            Me.GetDettagliNotificaB2BAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of GetDettagliNotificaB2B.
        ''' </summary>
        Public Overloads Sub GetDettagliNotificaB2BAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.GetDettagliNotificaB2BOperationCompleted Is Nothing) Then
                Me.GetDettagliNotificaB2BOperationCompleted = AddressOf Me.OnGetDettagliNotificaB2BOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("GetDettagliNotificaB2B", New Object() {token, jsonData}, Me.GetDettagliNotificaB2BOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetDettagliNotificaB2B.
        ''' </summary>
        Private Sub OnGetDettagliNotificaB2BOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.GetDettagliNotificaB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetDettagliNotificaB2BCompleted.
                RaiseEvent GetDettagliNotificaB2BCompleted(Me, New GetDettagliNotificaB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean-typed response. A False result and a Nothing response are different outcomes for
        ''' callers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/InviaMail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMail(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' The request carries token and jsonData under an InviaMail element.
            Dim results() As Object = Me.Invoke("InviaMail", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub InviaMailAsync(ByVal token As String, ByVal jsonData As String)
            Me.InviaMailAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of InviaMail.
        ''' </summary>
        Public Overloads Sub InviaMailAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.InviaMailOperationCompleted Is Nothing) Then
                Me.InviaMailOperationCompleted = AddressOf Me.OnInviaMailOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("InviaMail", New Object() {token, jsonData}, Me.InviaMailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for InviaMail.
        ''' </summary>
        Private Sub OnInviaMailOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.InviaMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises InviaMailCompleted.
                RaiseEvent InviaMailCompleted(Me, New InviaMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Token-only operation with a string-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetClientiAbilitatiACS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientiAbilitatiACS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' A single token argument.
            Dim results() As Object = Me.Invoke("GetClientiAbilitatiACS", New Object() {token})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetClientiAbilitatiACSAsync(ByVal token As String)
            Me.GetClientiAbilitatiACSAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of GetClientiAbilitatiACS.
        ''' </summary>
        Public Overloads Sub GetClientiAbilitatiACSAsync(ByVal token As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.GetClientiAbilitatiACSOperationCompleted Is Nothing) Then
                Me.GetClientiAbilitatiACSOperationCompleted = AddressOf Me.OnGetClientiAbilitatiACSOperationCompleted
            End If
            ' One-element argument array.
            Me.InvokeAsync("GetClientiAbilitatiACS", New Object() {token}, Me.GetClientiAbilitatiACSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetClientiAbilitatiACS.
        ''' </summary>
        Private Sub OnGetClientiAbilitatiACSOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.GetClientiAbilitatiACSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetClientiAbilitatiACSCompleted.
                RaiseEvent GetClientiAbilitatiACSCompleted(Me, New GetClientiAbilitatiACSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends partitaIVA under that element name, as CheckClienteAbilitatoB2B does.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetInfoUtente", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInfoUtente(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal partitaIVA As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' token then partitaIVA. The response is string-typed here, while
            ' CheckClienteAbilitatoB2B returns a boolean-typed one.
            Dim results() As Object = Me.Invoke("GetInfoUtente", New Object() {token, partitaIVA})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetInfoUtenteAsync(ByVal token As String, ByVal partitaIVA As String)
            Me.GetInfoUtenteAsync(token, partitaIVA, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of GetInfoUtente.
        ''' </summary>
        Public Overloads Sub GetInfoUtenteAsync(ByVal token As String, ByVal partitaIVA As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.GetInfoUtenteOperationCompleted Is Nothing) Then
                Me.GetInfoUtenteOperationCompleted = AddressOf Me.OnGetInfoUtenteOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("GetInfoUtente", New Object() {token, partitaIVA}, Me.GetInfoUtenteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetInfoUtente.
        ''' </summary>
        Private Sub OnGetInfoUtenteOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.GetInfoUtenteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetInfoUtenteCompleted.
                RaiseEvent GetInfoUtenteCompleted(Me, New GetInfoUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The service operation's own name already ends in "Async". This method is still a
        ''' blocking call that waits for the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClientiB2BDaFileAsync", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClientiB2BDaFileAsync(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' The string must stay "AbilitaSubClientiB2BDaFileAsync", the exact operation name,
            ' not the name of the Async wrapper below.
            Dim results() As Object = Me.Invoke("AbilitaSubClientiB2BDaFileAsync", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' The doubled suffix is the event-based form of the operation whose name already ends in
        ''' Async. It does not block.
        ''' </summary>
        Public Overloads Sub AbilitaSubClientiB2BDaFileAsyncAsync(ByVal token As String, ByVal jsonData As String)
            ' Delegates with a Nothing userState.
            Me.AbilitaSubClientiB2BDaFileAsyncAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion is reported through AbilitaSubClientiB2BDaFileAsyncCompleted.
        ''' </summary>
        Public Overloads Sub AbilitaSubClientiB2BDaFileAsyncAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy setup of the callback field for this operation.
            If (Me.AbilitaSubClientiB2BDaFileAsyncOperationCompleted Is Nothing) Then
                ' Points the field at the handler for the AbilitaSubClientiB2BDaFileAsync
                ' operation.
                Me.AbilitaSubClientiB2BDaFileAsyncOperationCompleted = AddressOf Me.OnAbilitaSubClientiB2BDaFileAsyncOperationCompleted
            End If
            ' The operation string has a single Async suffix, the same as in the blocking call,
            ' even though this wrapper's own name has two.
            Me.InvokeAsync("AbilitaSubClientiB2BDaFileAsync", New Object() {token, jsonData}, Me.AbilitaSubClientiB2BDaFileAsyncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaSubClientiB2BDaFileAsync.
        ''' </summary>
        Private Sub OnAbilitaSubClientiB2BDaFileAsyncOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.AbilitaSubClientiB2BDaFileAsyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaSubClientiB2BDaFileAsyncCompleted.
                RaiseEvent AbilitaSubClientiB2BDaFileAsyncCompleted(Me, New AbilitaSubClientiB2BDaFileAsyncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Enabling and disabling for PA use separate operations. Each returns a boolean-typed
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClientePA", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClientePA(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that enables PA.
            Dim results() As Object = Me.Invoke("AbilitaSubClientePA", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClientePAAsync(ByVal token As String, ByVal jsonData As String)
            Me.AbilitaSubClientePAAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaSubClientePA.
        ''' </summary>
        Public Overloads Sub AbilitaSubClientePAAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.AbilitaSubClientePAOperationCompleted Is Nothing) Then
                Me.AbilitaSubClientePAOperationCompleted = AddressOf Me.OnAbilitaSubClientePAOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("AbilitaSubClientePA", New Object() {token, jsonData}, Me.AbilitaSubClientePAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaSubClientePA.
        ''' </summary>
        Private Sub OnAbilitaSubClientePAOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.AbilitaSubClientePACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaSubClientePACompleted.
                RaiseEvent AbilitaSubClientePACompleted(Me, New AbilitaSubClientePACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Disabling counterpart for PA, with the same shape and a boolean-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/DisabilitaSubClientePA", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClientePA(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that disables PA.
            Dim results() As Object = Me.Invoke("DisabilitaSubClientePA", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClientePAAsync(ByVal token As String, ByVal jsonData As String)
            Me.DisabilitaSubClientePAAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of DisabilitaSubClientePA.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClientePAAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.DisabilitaSubClientePAOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClientePAOperationCompleted = AddressOf Me.OnDisabilitaSubClientePAOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("DisabilitaSubClientePA", New Object() {token, jsonData}, Me.DisabilitaSubClientePAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DisabilitaSubClientePA.
        ''' </summary>
        Private Sub OnDisabilitaSubClientePAOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.DisabilitaSubClientePACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisabilitaSubClientePACompleted.
                RaiseEvent DisabilitaSubClientePACompleted(Me, New DisabilitaSubClientePACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean-typed variant. The _V2 operation above returns a string-typed response instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClienteFOL", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteFOL(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Invokes the FOL operation without the _V2 suffix.
            Dim results() As Object = Me.Invoke("AbilitaSubClienteFOL", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing. The _V2 method would return a
            ' string-typed one.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteFOLAsync(ByVal token As String, ByVal jsonData As String)
            Me.AbilitaSubClienteFOLAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaSubClienteFOL.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteFOLAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.AbilitaSubClienteFOLOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteFOLOperationCompleted = AddressOf Me.OnAbilitaSubClienteFOLOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("AbilitaSubClienteFOL", New Object() {token, jsonData}, Me.AbilitaSubClienteFOLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaSubClienteFOL.
        ''' </summary>
        Private Sub OnAbilitaSubClienteFOLOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.AbilitaSubClienteFOLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaSubClienteFOLCompleted.
                RaiseEvent AbilitaSubClienteFOLCompleted(Me, New AbilitaSubClienteFOLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Disabling counterpart for FOL, with a boolean-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/DisabilitaSubClienteFOL", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClienteFOL(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that disables FOL.
            Dim results() As Object = Me.Invoke("DisabilitaSubClienteFOL", New Object() {token, jsonData})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteFOLAsync(ByVal token As String, ByVal jsonData As String)
            Me.DisabilitaSubClienteFOLAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of DisabilitaSubClienteFOL.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteFOLAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.DisabilitaSubClienteFOLOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClienteFOLOperationCompleted = AddressOf Me.OnDisabilitaSubClienteFOLOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("DisabilitaSubClienteFOL", New Object() {token, jsonData}, Me.DisabilitaSubClienteFOLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DisabilitaSubClienteFOL.
        ''' </summary>
        Private Sub OnDisabilitaSubClienteFOLOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.DisabilitaSubClienteFOLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisabilitaSubClienteFOLCompleted.
                RaiseEvent DisabilitaSubClienteFOLCompleted(Me, New DisabilitaSubClienteFOLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-typed response. Shape is token plus jsonData.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetCredenzialiPDS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCredenzialiPDS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' The last operation here whose second element is named jsonData.
            Dim results() As Object = Me.Invoke("GetCredenzialiPDS", New Object() {token, jsonData})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetCredenzialiPDSAsync(ByVal token As String, ByVal jsonData As String)
            Me.GetCredenzialiPDSAsync(token, jsonData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of GetCredenzialiPDS.
        ''' </summary>
        Public Overloads Sub GetCredenzialiPDSAsync(ByVal token As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.GetCredenzialiPDSOperationCompleted Is Nothing) Then
                Me.GetCredenzialiPDSOperationCompleted = AddressOf Me.OnGetCredenzialiPDSOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("GetCredenzialiPDS", New Object() {token, jsonData}, Me.GetCredenzialiPDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetCredenzialiPDS.
        ''' </summary>
        Private Sub OnGetCredenzialiPDSOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.GetCredenzialiPDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetCredenzialiPDSCompleted.
                RaiseEvent GetCredenzialiPDSCompleted(Me, New GetCredenzialiPDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' From this operation on, the second parameter is named jsonRequest. That name is the
        ''' element name on the wire, so it is not interchangeable with jsonData.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/DisattivaB2BSubCliente", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisattivaB2BSubCliente(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Argument order is token then jsonRequest, matching the declared parameters.
            Dim results() As Object = Me.Invoke("DisattivaB2BSubCliente", New Object() {token, jsonRequest})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState. The second parameter keeps the jsonRequest name in
        ''' the Async overloads too.
        ''' </summary>
        Public Overloads Sub DisattivaB2BSubClienteAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.DisattivaB2BSubClienteAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of DisattivaB2BSubCliente.
        ''' </summary>
        Public Overloads Sub DisattivaB2BSubClienteAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.DisattivaB2BSubClienteOperationCompleted Is Nothing) Then
                Me.DisattivaB2BSubClienteOperationCompleted = AddressOf Me.OnDisattivaB2BSubClienteOperationCompleted
            End If
            ' The positional array sends the value under jsonRequest, the name the metadata takes
            ' from the blocking method.
            Me.InvokeAsync("DisattivaB2BSubCliente", New Object() {token, jsonRequest}, Me.DisattivaB2BSubClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DisattivaB2BSubCliente.
        ''' </summary>
        Private Sub OnDisattivaB2BSubClienteOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.DisattivaB2BSubClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisattivaB2BSubClienteCompleted.
                RaiseEvent DisattivaB2BSubClienteCompleted(Me, New DisattivaB2BSubClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Counterpart of DisattivaB2BSubCliente, with the same argument shape and a boolean-typed
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/RipristinaB2BSubCliente", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RipristinaB2BSubCliente(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request for RipristinaB2BSubCliente, with token and jsonRequest.
            Dim results() As Object = Me.Invoke("RipristinaB2BSubCliente", New Object() {token, jsonRequest})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub RipristinaB2BSubClienteAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.RipristinaB2BSubClienteAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of RipristinaB2BSubCliente.
        ''' </summary>
        Public Overloads Sub RipristinaB2BSubClienteAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.RipristinaB2BSubClienteOperationCompleted Is Nothing) Then
                Me.RipristinaB2BSubClienteOperationCompleted = AddressOf Me.OnRipristinaB2BSubClienteOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("RipristinaB2BSubCliente", New Object() {token, jsonRequest}, Me.RipristinaB2BSubClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for RipristinaB2BSubCliente.
        ''' </summary>
        Private Sub OnRipristinaB2BSubClienteOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.RipristinaB2BSubClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises RipristinaB2BSubClienteCompleted.
                RaiseEvent RipristinaB2BSubClienteCompleted(Me, New RipristinaB2BSubClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Despite the Check prefix, this operation returns a string-typed response, not a boolean
        ''' one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/CheckArticoliAbilitati", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckArticoliAbilitati(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Sends token and jsonRequest, and reads back a string-typed response.
            Dim results() As Object = Me.Invoke("CheckArticoliAbilitati", New Object() {token, jsonRequest})
            ' The cast is to RispostaWCFOfstring. Treating the result as the boolean-typed
            ' response would fail at this conversion.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub CheckArticoliAbilitatiAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.CheckArticoliAbilitatiAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of CheckArticoliAbilitati.
        ''' </summary>
        Public Overloads Sub CheckArticoliAbilitatiAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.CheckArticoliAbilitatiOperationCompleted Is Nothing) Then
                Me.CheckArticoliAbilitatiOperationCompleted = AddressOf Me.OnCheckArticoliAbilitatiOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("CheckArticoliAbilitati", New Object() {token, jsonRequest}, Me.CheckArticoliAbilitatiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckArticoliAbilitati.
        ''' </summary>
        Private Sub OnCheckArticoliAbilitatiOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.CheckArticoliAbilitatiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CheckArticoliAbilitatiCompleted.
                RaiseEvent CheckArticoliAbilitatiCompleted(Me, New CheckArticoliAbilitatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Enabling and disabling for NSO use separate operations. Each takes token and jsonRequest
        ''' and returns a boolean-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClienteNSO", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteNSO(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that enables NSO.
            Dim results() As Object = Me.Invoke("AbilitaSubClienteNSO", New Object() {token, jsonRequest})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteNSOAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteNSOAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaSubClienteNSO.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteNSOAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.AbilitaSubClienteNSOOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteNSOOperationCompleted = AddressOf Me.OnAbilitaSubClienteNSOOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("AbilitaSubClienteNSO", New Object() {token, jsonRequest}, Me.AbilitaSubClienteNSOOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaSubClienteNSO.
        ''' </summary>
        Private Sub OnAbilitaSubClienteNSOOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.AbilitaSubClienteNSOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaSubClienteNSOCompleted.
                RaiseEvent AbilitaSubClienteNSOCompleted(Me, New AbilitaSubClienteNSOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Disabling counterpart for NSO.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/DisabilitaSubClienteNSO", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClienteNSO(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that disables NSO.
            Dim results() As Object = Me.Invoke("DisabilitaSubClienteNSO", New Object() {token, jsonRequest})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteNSOAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.DisabilitaSubClienteNSOAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of DisabilitaSubClienteNSO.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteNSOAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.DisabilitaSubClienteNSOOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClienteNSOOperationCompleted = AddressOf Me.OnDisabilitaSubClienteNSOOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("DisabilitaSubClienteNSO", New Object() {token, jsonRequest}, Me.DisabilitaSubClienteNSOOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DisabilitaSubClienteNSO.
        ''' </summary>
        Private Sub OnDisabilitaSubClienteNSOOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.DisabilitaSubClienteNSOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisabilitaSubClienteNSOCompleted.
                RaiseEvent DisabilitaSubClienteNSOCompleted(Me, New DisabilitaSubClienteNSOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Enabling and disabling for CS use separate operations. Each takes token and jsonRequest
        ''' and returns a boolean-typed response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/AbilitaSubClienteCS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteCS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that enables CS.
            Dim results() As Object = Me.Invoke("AbilitaSubClienteCS", New Object() {token, jsonRequest})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteCSAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteCSAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of AbilitaSubClienteCS.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteCSAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.AbilitaSubClienteCSOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteCSOperationCompleted = AddressOf Me.OnAbilitaSubClienteCSOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("AbilitaSubClienteCS", New Object() {token, jsonRequest}, Me.AbilitaSubClienteCSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AbilitaSubClienteCS.
        ''' </summary>
        Private Sub OnAbilitaSubClienteCSOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.AbilitaSubClienteCSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AbilitaSubClienteCSCompleted.
                RaiseEvent AbilitaSubClienteCSCompleted(Me, New AbilitaSubClienteCSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Disabling counterpart for CS.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/DisabilitaSubClienteCS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClienteCS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Blocking request that disables CS.
            Dim results() As Object = Me.Invoke("DisabilitaSubClienteCS", New Object() {token, jsonRequest})
            ' Boolean-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteCSAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.DisabilitaSubClienteCSAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of DisabilitaSubClienteCS.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteCSAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.DisabilitaSubClienteCSOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClienteCSOperationCompleted = AddressOf Me.OnDisabilitaSubClienteCSOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("DisabilitaSubClienteCS", New Object() {token, jsonRequest}, Me.DisabilitaSubClienteCSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DisabilitaSubClienteCS.
        ''' </summary>
        Private Sub OnDisabilitaSubClienteCSOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.DisabilitaSubClienteCSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisabilitaSubClienteCSCompleted.
                RaiseEvent DisabilitaSubClienteCSCompleted(Me, New DisabilitaSubClienteCSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-typed response. Shape is token plus jsonRequest.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensing/GetStatiPDS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatiPDS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Blocking request for GetStatiPDS.
            Dim results() As Object = Me.Invoke("GetStatiPDS", New Object() {token, jsonRequest})
            ' String-typed response object, or Nothing.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetStatiPDSAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.GetStatiPDSAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of GetStatiPDS.
        ''' </summary>
        Public Overloads Sub GetStatiPDSAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.GetStatiPDSOperationCompleted Is Nothing) Then
                Me.GetStatiPDSOperationCompleted = AddressOf Me.OnGetStatiPDSOperationCompleted
            End If
            ' Arguments in declaration order.
            Me.InvokeAsync("GetStatiPDS", New Object() {token, jsonRequest}, Me.GetStatiPDSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same reporting rule as the other completion callbacks. With no handler attached, the
        ''' outcome is discarded.
        ''' </summary>
        Private Sub OnGetStatiPDSOperationCompleted(ByVal arg As Object)
            ' Only acts when a handler exists.
            If (Not (Me.GetStatiPDSCompletedEvent) Is Nothing) Then
                ' Cast of the base outcome, as in every other callback here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetStatiPDSCompleted.
                RaiseEvent GetStatiPDSCompleted(Me, New GetStatiPDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this same userState object.
        ''' Give each concurrent call bridator own userState so it can be picked out here. Calls started
        ''' through the overloads without a userState pass Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Only forwards to the base implementation. Shadowing adds no logic, so calling
            ' through a base-typed reference behaves the same.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a development server on this machine. The constructor
        ''' and the Url setter use the answer to switch default Windows credentials on or off
        ''' automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL, or the String.Empty instance, returns False before any parsing. This
            ' matters because the constructor and the Url setter can pass a URL that has not been
            ' set yet.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL counts as remote. So when the Url setter is given Nothing while
                ' the current URL is local and the flag is False, it clears the automatic
                ' credentials.
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address. A bad
            ' configured URL therefore fails here, inside the constructor or the Url setter, and
            ' not later at the first call.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port is the scheme's default when the URL has none (80 for http, 443 for https),
            ' so a local host with no port never passes this test. Both conditions must hold. A
            ' high port on another host is not local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other absolute URL reaches here, including an https address on the named host
            ' with no explicit port, which resolves to 443.
            Return false
        End Function
    End Class
    
End Namespace
