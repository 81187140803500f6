Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSLicensingV2
    
    ''' <summary>
    ''' A SOAP client for the licensing service. Each operation puts its arguments into an object
    ''' array and passes it to the SoapHttpClientProtocol base, which serializes the request, posts
    ''' it to Url and deserializes the reply. The WebServiceBinding name ties these methods to one
    ''' binding of the service description. DebuggerStepThrough makes the debugger step over this
    ''' class's methods. DesignerCategory("code") keeps designers from opening the class in design
    ''' view. Apart from the operations, the class adds only a rule linking Url and
    ''' UseDefaultCredentials, and an entry point for cancelling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IServiceLicensingV2", [Namespace]:="http://tempuri.org/")>  _
    Public Class ServiceLicensingV2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation, kept so that each Async overload builds it at
        ''' most once.
        ''' </summary>
        Private GetVersioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled with a delegate to OnGetUltimaModificaOperationCompleted the first time
        ''' GetUltimaModificaAsync(userState) runs, and Nothing until then.
        ''' </summary>
        Private GetUltimaModificaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnCreaSubClientePDSOperationCompleted by the three-argument
        ''' CreaSubClientePDSAsync overload on its first call.
        ''' </summary>
        Private CreaSubClientePDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the callback for AbilitaSubClienteB2B calls. The six fields after it do the same
        ''' for the other enable operations.
        ''' </summary>
        Private AbilitaSubClienteB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnAbilitaSubClienteFOLOperationCompleted on the first AbilitaSubClienteFOLAsync
        ''' call.
        ''' </summary>
        Private AbilitaSubClienteFOLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnAbilitaSubClientePAOperationCompleted on the first AbilitaSubClientePAAsync
        ''' call.
        ''' </summary>
        Private AbilitaSubClientePAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnAbilitaSubClienteNSOOperationCompleted when AbilitaSubClienteNSOAsync first
        ''' runs.
        ''' </summary>
        Private AbilitaSubClienteNSOOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnAbilitaSubClienteCSOperationCompleted when AbilitaSubClienteCSAsync first
        ''' runs.
        ''' </summary>
        Private AbilitaSubClienteCSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for AbilitaSubClienteSMO. It is separate from the DisabilitaSubClienteSMO field
        ''' below, so the two SMO calls raise different events.
        ''' </summary>
        Private AbilitaSubClienteSMOOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for AbilitaSubClienteCDI, kept apart from the DisabilitaSubClienteCDI callback
        ''' for the same reason.
        ''' </summary>
        Private AbilitaSubClienteCDIOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The first of three disable-operation callbacks, bound to
        ''' OnDisabilitaSubClienteB2BOperationCompleted on first use.
        ''' </summary>
        Private DisabilitaSubClienteB2BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnDisabilitaSubClienteSMOOperationCompleted by DisabilitaSubClienteSMOAsync.
        ''' </summary>
        Private DisabilitaSubClienteSMOOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound to OnDisabilitaSubClienteCDIOperationCompleted by DisabilitaSubClienteCDIAsync.
        ''' </summary>
        Private DisabilitaSubClienteCDIOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStatiPDSSubClienti, set the first time its Async overload with userState
        ''' runs.
        ''' </summary>
        Private GetStatiPDSSubClientiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetAcquistiMassiviPDSRivenditore, set the first time its Async overload
        ''' with userState runs.
        ''' </summary>
        Private GetAcquistiMassiviPDSRivenditoreOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for CreaClientePDS. It is a separate field from the CreaSubClientePDS one, even
        ''' though both requests have the same shape.
        ''' </summary>
        Private CreaClientePDSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for CreaClienteCFP, the last operation of the class.
        ''' </summary>
        Private CreaClienteCFPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller, or the constructor for a remote endpoint, has decided
        ''' UseDefaultCredentials. While False, leaving a localhost Url for a remote one turns
        ''' default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings. A local endpoint starts with default
        ''' credentials on. Any other endpoint keeps the base default and is treated as already
        ''' decided.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs before anything else here, so the base Url and
            ' UseDefaultCredentials still hold their own defaults when the next assignment runs.
            ' useDefaultCredentialsSetExplicitly is still False at that point, as every Boolean
            ' field starts.
            MyBase.New
            ' This goes through the shadowed property, so the credential rule in bridator setter also
            ' runs on this first value.
            Me.Url = My.MySettings.Default.Bridator_Framework_Base_Serv_B2B_WSLicensingV2_ServiceLicensingV2
            ' Only an absolute address whose host is localhost and whose port is 1024 or more
            ' passes this test. Example: a setting of localhost:8080 takes the first branch. A
            ' plain localhost address on port 80, or any remote host, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter marks the value as explicit, so the next line must come
                ' after it to clear that flag again. If the two lines were swapped, a localhost
                ' default would look like the caller's own choice.
                Me.UseDefaultCredentials = true
                ' Leaving this False lets a later move to a remote Url switch default credentials
                ' off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote Url at startup counts as an explicit choice, so later Url changes never
                ' touch UseDefaultCredentials for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This is Shadows, not Overrides. Code that holds this object through a base-class
        ''' reference sets the base Url directly and skips the credential rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reading goes straight to the base, so this property and the base one always
                ' report the same address. Only assignment behaves differently.
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when three things hold: the old Url is
                ' local, nobody set the flag by hand, and the new Url is not local. Example:
                ' moving from localhost:8080 to a remote host with no explicit setting turns them
                ' off. Moving from localhost:8080 to localhost:9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' The base property is written here because going through Me would run the
                    ' shadowed setter. That setter sets useDefaultCredentialsSetExplicitly to
                    ' True, which would freeze later Url changes as if the caller had chosen.
                    ' Nothing in this setter turns default credentials back on, so moving from a
                    ' remote Url back to localhost:8080 leaves them False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads MyBase.Url before this assignment, so it compares the old
                ' address with value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows, so only assignments made through this class mark the choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Returns whatever the base holds. That includes a value cleared in the Url setter
                ' or one set through a base-class reference, and neither of those changes the
                ' explicit flag.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Assigning False also counts as explicit. After UseDefaultCredentials = False the
                ' flag becomes True, so later Url changes never alter the value again.
                MyBase.UseDefaultCredentials = value
                ' Once this is set, the Url setter never clears default credentials for this
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when GetVersioneAsync completes. Every event below follows the same pattern for
        ''' bridator own operation.
        ''' </summary>
        Public Event GetVersioneCompleted As GetVersioneCompletedEventHandler
        
        ''' <summary>
        ''' Raised, if a handler is attached, when a GetUltimaModifica call started by
        ''' GetUltimaModificaAsync finishes, whether it succeeded or failed.
        ''' </summary>
        Public Event GetUltimaModificaCompleted As GetUltimaModificaCompletedEventHandler
        
        ''' <summary>
        ''' Carries the outcome of CreaSubClientePDSAsync. The synchronous CreaSubClientePDS never
        ''' raises it.
        ''' </summary>
        Public Event CreaSubClientePDSCompleted As CreaSubClientePDSCompletedEventHandler
        
        ''' <summary>
        ''' Each enable operation has its own event, so a handler on AbilitaSubClienteB2BCompleted
        ''' never sees FOL, PA or other replies.
        ''' </summary>
        Public Event AbilitaSubClienteB2BCompleted As AbilitaSubClienteB2BCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnAbilitaSubClienteFOLOperationCompleted with the Results, Error, Cancelled
        ''' and UserState of that call.
        ''' </summary>
        Public Event AbilitaSubClienteFOLCompleted As AbilitaSubClienteFOLCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnAbilitaSubClientePAOperationCompleted, and only when a handler is
        ''' attached.
        ''' </summary>
        Public Event AbilitaSubClientePACompleted As AbilitaSubClientePACompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnAbilitaSubClienteNSOOperationCompleted after an AbilitaSubClienteNSOAsync
        ''' call ends.
        ''' </summary>
        Public Event AbilitaSubClienteNSOCompleted As AbilitaSubClienteNSOCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnAbilitaSubClienteCSOperationCompleted after an AbilitaSubClienteCSAsync
        ''' call ends.
        ''' </summary>
        Public Event AbilitaSubClienteCSCompleted As AbilitaSubClienteCSCompletedEventHandler
        
        ''' <summary>
        ''' Raised for AbilitaSubClienteSMOAsync only. The SMO disable call has its own event below.
        ''' </summary>
        Public Event AbilitaSubClienteSMOCompleted As AbilitaSubClienteSMOCompletedEventHandler
        
        ''' <summary>
        ''' Raised for AbilitaSubClienteCDIAsync only. DisabilitaSubClienteCDICompleted is a
        ''' separate event.
        ''' </summary>
        Public Event AbilitaSubClienteCDICompleted As AbilitaSubClienteCDICompletedEventHandler
        
        ''' <summary>
        ''' The disable events mirror the enable ones. This one follows
        ''' DisabilitaSubClienteB2BAsync.
        ''' </summary>
        Public Event DisabilitaSubClienteB2BCompleted As DisabilitaSubClienteB2BCompletedEventHandler
        
        ''' <summary>
        ''' Follows DisabilitaSubClienteSMOAsync and is raised from its own completion handler.
        ''' </summary>
        Public Event DisabilitaSubClienteSMOCompleted As DisabilitaSubClienteSMOCompletedEventHandler
        
        ''' <summary>
        ''' Follows DisabilitaSubClienteCDIAsync and is raised from its own completion handler.
        ''' </summary>
        Public Event DisabilitaSubClienteCDICompleted As DisabilitaSubClienteCDICompletedEventHandler
        
        ''' <summary>
        ''' Reports a GetStatiPDSSubClientiAsync call. A call cancelled through CancelAsync arrives
        ''' here too, with Cancelled set to True.
        ''' </summary>
        Public Event GetStatiPDSSubClientiCompleted As GetStatiPDSSubClientiCompletedEventHandler
        
        ''' <summary>
        ''' Reports a GetAcquistiMassiviPDSRivenditoreAsync call, including one that ended in an
        ''' error.
        ''' </summary>
        Public Event GetAcquistiMassiviPDSRivenditoreCompleted As GetAcquistiMassiviPDSRivenditoreCompletedEventHandler
        
        ''' <summary>
        ''' Reports a CreaClientePDSAsync call. CreaSubClientePDSAsync reports through a different
        ''' event.
        ''' </summary>
        Public Event CreaClientePDSCompleted As CreaClientePDSCompletedEventHandler
        
        ''' <summary>
        ''' Reports a CreaClienteCFPAsync call.
        ''' </summary>
        Public Event CreaClienteCFPCompleted As CreaClienteCFPCompletedEventHandler
        
        ''' <summary>
        ''' The action URI and the tempuri.org namespaces must match the service contract exactly.
        ''' Wrapped and Literal mean the parameters travel as child elements of one element named
        ''' after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/GetVersione", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersione() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' New Object(-1) {} is an empty argument array, because this operation takes no
            ' parameters. Invoke looks up the message layout by this name, so the string must
            ' match the name of the enclosing method, whose attribute supplies the action and
            ' namespaces. A SOAP fault surfaces as a SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("GetVersione", New Object(-1) {})
            ' The single return value sits at index 0. A nil response element comes back as
            ' Nothing, so callers must check before use.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, so the matching GetVersioneCompleted event reports
        ''' UserState as Nothing.
        ''' </summary>
        Public Overloads Sub GetVersioneAsync()
            Me.GetVersioneAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the same request as GetVersione, built from the same empty argument array. It
        ''' passes the reply to OnGetVersioneOperationCompleted instead of returning it.
        ''' </summary>
        Public Overloads Sub GetVersioneAsync(ByVal userState As Object)
            ' The callback delegate is created once, on first use, and reused by every later call
            ' of this operation.
            If (Me.GetVersioneOperationCompleted Is Nothing) Then
                ' AddressOf on an instance method binds this object, so the stored delegate always
                ' calls back into this same proxy.
                Me.GetVersioneOperationCompleted = AddressOf Me.OnGetVersioneOperationCompleted
            End If
            ' This returns at once. Completion is posted through the SynchronizationContext
            ' captured when the call starts, so in Windows Forms the event runs on the UI thread
            ' if the call began there. Each call that is still pending needs bridator own userState; a
            ' userState already in flight is rejected.
            Me.InvokeAsync("GetVersione", New Object(-1) {}, Me.GetVersioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This is the callback given to InvokeAsync. It expects arg to be the
        ''' InvokeCompletedEventArgs the base supplies when the call ends.
        ''' </summary>
        Private Sub OnGetVersioneOperationCompleted(ByVal arg As Object)
            ' GetVersioneCompletedEvent is the hidden field behind the event. With no handler
            ' attached, the result is dropped silently, including any error.
            If (Not (Me.GetVersioneCompletedEvent) Is Nothing) Then
                ' With Option Strict Off this CType is a run-time conversion, so an argument of
                ' any other type would throw InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. A failed call
                ' therefore arrives as a non-empty Error in the event arguments, not as a thrown
                ' exception.
                RaiseEvent GetVersioneCompleted(Me, New GetVersioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocks the calling thread until the reply arrives. Its action URI differs from
        ''' GetVersione, even though both return the string wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/GetUltimaModifica", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUltimaModifica() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Takes no arguments, like GetVersione, and likewise returns Nothing for a nil reply.
            Dim results() As Object = Me.Invoke("GetUltimaModifica", New Object(-1) {})
            ' With no ByRef parameters, the results array holds just this one element.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' The same shortcut as GetVersioneAsync: userState is Nothing.
        ''' </summary>
        Public Overloads Sub GetUltimaModificaAsync()
            Me.GetUltimaModificaAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own delegate field and event, so a GetUltimaModifica reply is never routed to
        ''' GetVersioneCompleted.
        ''' </summary>
        Public Overloads Sub GetUltimaModificaAsync(ByVal userState As Object)
            If (Me.GetUltimaModificaOperationCompleted Is Nothing) Then
                Me.GetUltimaModificaOperationCompleted = AddressOf Me.OnGetUltimaModificaOperationCompleted
            End If
            ' Renaming the synchronous method without changing this string breaks the call at run
            ' time.
            Me.InvokeAsync("GetUltimaModifica", New Object(-1) {}, Me.GetUltimaModificaOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUltimaModificaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUltimaModificaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new arguments object receives the raw Results array unchanged, so the reply
                ' still sits at index 0.
                RaiseEvent GetUltimaModificaCompleted(Me, New GetUltimaModificaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' From here on, every operation sends a token and a JSON request string under bridator own
        ''' action URI.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/CreaSubClientePDS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaSubClientePDS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' The array must list token and jsonRequest in the same order as the method
            ' parameters. A Nothing argument is sent as an element marked xsi:nil, not left out.
            Dim results() As Object = Me.Invoke("CreaSubClientePDS", New Object() {token, jsonRequest})
            ' As in GetUltimaModifica, index 0 is the only element because the method has no ByRef
            ' parameters.
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        ''' <summary>
        ''' Passes token and jsonRequest through unchanged, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub CreaSubClientePDSAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.CreaSubClientePDSAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreaSubClientePDSAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            ' Same lazily created, shared delegate as in GetVersioneAsync.
            If (Me.CreaSubClientePDSOperationCompleted Is Nothing) Then
                Me.CreaSubClientePDSOperationCompleted = AddressOf Me.OnCreaSubClientePDSOperationCompleted
            End If
            ' token and jsonRequest are sent exactly as given. Nothing here checks that
            ' jsonRequest is JSON or that token is set.
            Me.InvokeAsync("CreaSubClientePDS", New Object() {token, jsonRequest}, Me.CreaSubClientePDSOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreaSubClientePDSOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaSubClientePDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This proxy is passed as sender, so one handler shared by several proxies can
                ' tell them apart.
                RaiseEvent CreaSubClientePDSCompleted(Me, New CreaSubClientePDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends token and jsonRequest under the AbilitaSubClienteB2B action and waits for a
        ''' RispostaWCFOfboolean. A transport failure, such as a refused connection, throws
        ''' WebException instead of returning.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClienteB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' Enable and disable operations reply with a boolean wrapper. Create and read
            ' operations reply with a string wrapper.
            Dim results() As Object = Me.Invoke("AbilitaSubClienteB2B", New Object() {token, jsonRequest})
            ' The cast yields Nothing when the reply element is nil, the same as for the string
            ' operations.
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Shortcut overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteB2BAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteB2BAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub AbilitaSubClienteB2BAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteB2BOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteB2BOperationCompleted = AddressOf Me.OnAbilitaSubClienteB2BOperationCompleted
            End If
            ' The operation is chosen by this name string. Putting another enable name here would
            ' send the request to that operation while still raising
            ' AbilitaSubClienteB2BCompleted.
            Me.InvokeAsync("AbilitaSubClienteB2B", New Object() {token, jsonRequest}, Me.AbilitaSubClienteB2BOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClienteB2BOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClienteB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The boolean-wrapper reply reaches the event still inside the Results array, not
                ' unpacked.
                RaiseEvent AbilitaSubClienteB2BCompleted(Me, New AbilitaSubClienteB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request and reply shape as AbilitaSubClienteB2B. Only the action and the wrapping
        ''' element name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClienteFOL", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteFOL(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("AbilitaSubClienteFOL", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub AbilitaSubClienteFOLAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteFOLAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Wires OnAbilitaSubClienteFOLOperationCompleted on first use, then starts the call under
        ''' the AbilitaSubClienteFOL name.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteFOLAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteFOLOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteFOLOperationCompleted = AddressOf Me.OnAbilitaSubClienteFOLOperationCompleted
            End If
            Me.InvokeAsync("AbilitaSubClienteFOL", New Object() {token, jsonRequest}, Me.AbilitaSubClienteFOLOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClienteFOLOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClienteFOLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are copied as they are, so a handler must check them before
                ' reading the result.
                RaiseEvent AbilitaSubClienteFOLCompleted(Me, New AbilitaSubClienteFOLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A blocking call whose boolean wrapper comes back as the function result, or Nothing for
        ''' a nil reply element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClientePA", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClientePA(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("AbilitaSubClientePA", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub AbilitaSubClientePAAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClientePAAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the delegate on the first call, then lets InvokeAsync post the request under the
        ''' AbilitaSubClientePA name.
        ''' </summary>
        Public Overloads Sub AbilitaSubClientePAAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClientePAOperationCompleted Is Nothing) Then
                Me.AbilitaSubClientePAOperationCompleted = AddressOf Me.OnAbilitaSubClientePAOperationCompleted
            End If
            Me.InvokeAsync("AbilitaSubClientePA", New Object() {token, jsonRequest}, Me.AbilitaSubClientePAOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClientePAOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClientePACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments are built per call, so each PA completion gets its own
                ' instance.
                RaiseEvent AbilitaSubClientePACompleted(Me, New AbilitaSubClientePACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A blocking call with the same two parameters and boolean reply as the other enable
        ''' operations, under the AbilitaSubClienteNSO action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClienteNSO", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteNSO(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("AbilitaSubClienteNSO", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub AbilitaSubClienteNSOAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteNSOAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument order in the array sent below must stay token, then jsonRequest, to match
        ''' the synchronous method's parameters.
        ''' </summary>
        Public Overloads Sub AbilitaSubClienteNSOAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteNSOOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteNSOOperationCompleted = AddressOf Me.OnAbilitaSubClienteNSOOperationCompleted
            End If
            Me.InvokeAsync("AbilitaSubClienteNSO", New Object() {token, jsonRequest}, Me.AbilitaSubClienteNSOOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClienteNSOOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClienteNSOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when AbilitaSubClienteNSOAsync started, like
                ' every completion event of this class.
                RaiseEvent AbilitaSubClienteNSOCompleted(Me, New AbilitaSubClienteNSOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for the AbilitaSubClienteCS action. The token is sent as an ordinary body
        ''' element, not as a SOAP header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClienteCS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteCS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("AbilitaSubClienteCS", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub AbilitaSubClienteCSAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteCSAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub AbilitaSubClienteCSAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteCSOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteCSOperationCompleted = AddressOf Me.OnAbilitaSubClienteCSOperationCompleted
            End If
            ' The name string and the delegate must both belong to CS. A mismatch would route the
            ' reply to the wrong event.
            Me.InvokeAsync("AbilitaSubClienteCS", New Object() {token, jsonRequest}, Me.AbilitaSubClienteCSOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClienteCSOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClienteCSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the object given to AbilitaSubClienteCSAsync, which lets a caller
                ' match replies to requests.
                RaiseEvent AbilitaSubClienteCSCompleted(Me, New AbilitaSubClienteCSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for AbilitaSubClienteSMO. Its counterpart DisabilitaSubClienteSMO takes
        ''' the same inputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClienteSMO", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteSMO(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("AbilitaSubClienteSMO", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub AbilitaSubClienteSMOAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteSMOAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub AbilitaSubClienteSMOAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteSMOOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteSMOOperationCompleted = AddressOf Me.OnAbilitaSubClienteSMOOperationCompleted
            End If
            ' Starts the SMO enable call. A pending call whose userState is reused cannot be
            ' started alongside it.
            Me.InvokeAsync("AbilitaSubClienteSMO", New Object() {token, jsonRequest}, Me.AbilitaSubClienteSMOOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClienteSMOOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClienteSMOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises only AbilitaSubClienteSMOCompleted, never the disable event for SMO.
                RaiseEvent AbilitaSubClienteSMOCompleted(Me, New AbilitaSubClienteSMOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for AbilitaSubClienteCDI, the last of the enable operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/AbilitaSubClienteCDI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaSubClienteCDI(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("AbilitaSubClienteCDI", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub AbilitaSubClienteCDIAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.AbilitaSubClienteCDIAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub AbilitaSubClienteCDIAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.AbilitaSubClienteCDIOperationCompleted Is Nothing) Then
                Me.AbilitaSubClienteCDIOperationCompleted = AddressOf Me.OnAbilitaSubClienteCDIOperationCompleted
            End If
            ' Starts the CDI enable call with the delegate created once for this operation.
            Me.InvokeAsync("AbilitaSubClienteCDI", New Object() {token, jsonRequest}, Me.AbilitaSubClienteCDIOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaSubClienteCDIOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaSubClienteCDICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the CDI enable outcome to subscribers, or drops it if there are none.
                RaiseEvent AbilitaSubClienteCDICompleted(Me, New AbilitaSubClienteCDICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Disable calls have the same request and reply shape as the enable calls; only the action
        ''' differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/DisabilitaSubClienteB2B", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClienteB2B(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            ' The reply is a boolean wrapper, cast the same way as for the enable operations.
            Dim results() As Object = Me.Invoke("DisabilitaSubClienteB2B", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        ''' <summary>
        ''' Shortcut overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub DisabilitaSubClienteB2BAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.DisabilitaSubClienteB2BAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub DisabilitaSubClienteB2BAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.DisabilitaSubClienteB2BOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClienteB2BOperationCompleted = AddressOf Me.OnDisabilitaSubClienteB2BOperationCompleted
            End If
            ' Starts the B2B disable call. Its name string differs from the enable one only in the
            ' prefix, so a typo here silently calls the other operation.
            Me.InvokeAsync("DisabilitaSubClienteB2B", New Object() {token, jsonRequest}, Me.DisabilitaSubClienteB2BOperationCompleted, userState)
        End Sub
        
        Private Sub OnDisabilitaSubClienteB2BOperationCompleted(ByVal arg As Object)
            If (Not (Me.DisabilitaSubClienteB2BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on DisabilitaSubClienteB2BCompleted, not on the enable event with the
                ' same suffix.
                RaiseEvent DisabilitaSubClienteB2BCompleted(Me, New DisabilitaSubClienteB2BCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for DisabilitaSubClienteSMO. A SOAP fault surfaces as an exception here,
        ''' not as a False reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/DisabilitaSubClienteSMO", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClienteSMO(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("DisabilitaSubClienteSMO", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub DisabilitaSubClienteSMOAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.DisabilitaSubClienteSMOAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub DisabilitaSubClienteSMOAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.DisabilitaSubClienteSMOOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClienteSMOOperationCompleted = AddressOf Me.OnDisabilitaSubClienteSMOOperationCompleted
            End If
            ' Starts the SMO disable call under its own name string and delegate.
            Me.InvokeAsync("DisabilitaSubClienteSMO", New Object() {token, jsonRequest}, Me.DisabilitaSubClienteSMOOperationCompleted, userState)
        End Sub
        
        Private Sub OnDisabilitaSubClienteSMOOperationCompleted(ByVal arg As Object)
            If (Not (Me.DisabilitaSubClienteSMOCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisabilitaSubClienteSMOCompleted with the raw results of that call.
                RaiseEvent DisabilitaSubClienteSMOCompleted(Me, New DisabilitaSubClienteSMOCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for DisabilitaSubClienteCDI, the last of the disable operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/DisabilitaSubClienteCDI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaSubClienteCDI(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfboolean
            Dim results() As Object = Me.Invoke("DisabilitaSubClienteCDI", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfboolean)
        End Function
        
        Public Overloads Sub DisabilitaSubClienteCDIAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.DisabilitaSubClienteCDIAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub DisabilitaSubClienteCDIAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.DisabilitaSubClienteCDIOperationCompleted Is Nothing) Then
                Me.DisabilitaSubClienteCDIOperationCompleted = AddressOf Me.OnDisabilitaSubClienteCDIOperationCompleted
            End If
            ' Starts the CDI disable call. The delegate field is created on the first call only.
            Me.InvokeAsync("DisabilitaSubClienteCDI", New Object() {token, jsonRequest}, Me.DisabilitaSubClienteCDIOperationCompleted, userState)
        End Sub
        
        Private Sub OnDisabilitaSubClienteCDIOperationCompleted(ByVal arg As Object)
            If (Not (Me.DisabilitaSubClienteCDICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DisabilitaSubClienteCDICompleted with Results, Error, Cancelled and
                ' UserState unchanged.
                RaiseEvent DisabilitaSubClienteCDICompleted(Me, New DisabilitaSubClienteCDICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as the enable calls, but the reply wraps a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/GetStatiPDSSubClienti", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatiPDSSubClienti(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' A query-style call that sends token and jsonRequest and returns the string wrapper
            ' from index 0.
            Dim results() As Object = Me.Invoke("GetStatiPDSSubClienti", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        Public Overloads Sub GetStatiPDSSubClientiAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.GetStatiPDSSubClientiAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates its delegate once, then starts GetStatiPDSSubClienti without blocking.
        ''' </summary>
        Public Overloads Sub GetStatiPDSSubClientiAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.GetStatiPDSSubClientiOperationCompleted Is Nothing) Then
                Me.GetStatiPDSSubClientiOperationCompleted = AddressOf Me.OnGetStatiPDSSubClientiOperationCompleted
            End If
            Me.InvokeAsync("GetStatiPDSSubClienti", New Object() {token, jsonRequest}, Me.GetStatiPDSSubClientiOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatiPDSSubClientiOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatiPDSSubClientiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetStatiPDSSubClientiCompleted with this proxy as sender.
                RaiseEvent GetStatiPDSSubClientiCompleted(Me, New GetStatiPDSSubClientiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetAcquistiMassiviPDSRivenditore. It returns the string wrapper, or
        ''' Nothing for a nil reply element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/GetAcquistiMassiviPDSRivenditore", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAcquistiMassiviPDSRivenditore(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            Dim results() As Object = Me.Invoke("GetAcquistiMassiviPDSRivenditore", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        Public Overloads Sub GetAcquistiMassiviPDSRivenditoreAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.GetAcquistiMassiviPDSRivenditoreAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetAcquistiMassiviPDSRivenditoreAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.GetAcquistiMassiviPDSRivenditoreOperationCompleted Is Nothing) Then
                Me.GetAcquistiMassiviPDSRivenditoreOperationCompleted = AddressOf Me.OnGetAcquistiMassiviPDSRivenditoreOperationCompleted
            End If
            ' Starts the call under the exact operation name. The string must match the method
            ' name letter for letter.
            Me.InvokeAsync("GetAcquistiMassiviPDSRivenditore", New Object() {token, jsonRequest}, Me.GetAcquistiMassiviPDSRivenditoreOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAcquistiMassiviPDSRivenditoreOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAcquistiMassiviPDSRivenditoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completed event receives the reply still inside the Results array.
                RaiseEvent GetAcquistiMassiviPDSRivenditoreCompleted(Me, New GetAcquistiMassiviPDSRivenditoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape and string reply as CreaSubClientePDS, under a different action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/CreaClientePDS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaClientePDS(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            ' Sends token and jsonRequest under the CreaClientePDS action. Results holds only the
            ' return value.
            Dim results() As Object = Me.Invoke("CreaClientePDS", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        Public Overloads Sub CreaClientePDSAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.CreaClientePDSAsync(token, jsonRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of CreaClientePDS, which routes its reply to CreaClientePDSCompleted.
        ''' </summary>
        Public Overloads Sub CreaClientePDSAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.CreaClientePDSOperationCompleted Is Nothing) Then
                Me.CreaClientePDSOperationCompleted = AddressOf Me.OnCreaClientePDSOperationCompleted
            End If
            Me.InvokeAsync("CreaClientePDS", New Object() {token, jsonRequest}, Me.CreaClientePDSOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreaClientePDSOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaClientePDSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only for CreaClientePDS, never for CreaSubClientePDS, whose request has
                ' the same shape.
                RaiseEvent CreaClientePDSCompleted(Me, New CreaClientePDSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for CreaClienteCFP, with the same two string parameters and string reply
        ''' as CreaClientePDS.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IServiceLicensingV2/CreaClienteCFP", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaClienteCFP(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal token As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonRequest As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> RispostaWCFOfstring
            Dim results() As Object = Me.Invoke("CreaClienteCFP", New Object() {token, jsonRequest})
            Return CType(results(0),RispostaWCFOfstring)
        End Function
        
        Public Overloads Sub CreaClienteCFPAsync(ByVal token As String, ByVal jsonRequest As String)
            Me.CreaClienteCFPAsync(token, jsonRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreaClienteCFPAsync(ByVal token As String, ByVal jsonRequest As String, ByVal userState As Object)
            If (Me.CreaClienteCFPOperationCompleted Is Nothing) Then
                Me.CreaClienteCFPOperationCompleted = AddressOf Me.OnCreaClienteCFPOperationCompleted
            End If
            ' Starts CreaClienteCFP with the delegate created on first use.
            Me.InvokeAsync("CreaClienteCFP", New Object() {token, jsonRequest}, Me.CreaClienteCFPOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreaClienteCFPOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaClienteCFPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CreaClienteCFPCompleted, the last completion event of this class.
                RaiseEvent CreaClienteCFPCompleted(Me, New CreaClienteCFPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base, which cancels the pending call registered under userState. That
        ''' call's Completed event then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Because this is Shadows, a call through a base-class reference reaches the same base
            ' method directly. Passing a userState that matches no pending call does nothing
            ' visible here.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Private, and called only from the constructor and the Url setter. Its result decides
        ''' whether default credentials are turned on at startup or dropped on a Url change.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False here instead of reaching the Uri parse below.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing address counts as not local, so it never turns default credentials on
                ' or off.
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here, and that exception
            ' escapes from the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Local here means the localhost name on a port of 1024 or more, with no check of
                ' the path or scheme.
                Return true
            End If
            ' Any other absolute address, including loopback IP addresses, counts as remote.
            Return false
        End Function
    End Class
    
End Namespace
