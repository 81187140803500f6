' Calls a SOAP service over HTTP with one public operation per method, sending wrapped
' document-literal requests in the namespaces given by each SoapDocumentMethod attribute. Each
' operation has a blocking function that calls Invoke and casts the first result. It also has a
' pair of Async overloads that create one SendOrPostCallback on first use, start InvokeAsync, and
' later route completion through a private handler that wraps InvokeCompletedEventArgs in a typed
' args object and raises the matching event. Handlers must be attached before an Async call
' starts, because a completion with no subscriber is dropped. The constructor takes its endpoint
' from application settings. The shadowed Url and UseDefaultCredentials properties share a flag,
' so default credentials switched on for a localhost endpoint on port 1024 or above are switched
' off again when Url moves elsewhere, unless the caller set credentials.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSDelegaAdE
    
    ''' <summary>
    ''' SOAP client for the BasicHttpBinding_IDelegaAdE endpoint. One instance can run several
    ''' asynchronous calls at once, as long as each has bridator own userState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IDelegaAdE", [Namespace]:="http://tempuri.org/")>  _
    Public Class DelegaAdE
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation. Each stays Nothing until its first Async call,
        ''' then is created once and reused for every later call of that operation.
        ''' </summary>
        Private CreateTelematicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSubjectWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDataExOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on default credentials for a local
        ''' endpoint. Any assignment through the shadowed UseDefaultCredentials sets it to True,
        ''' which stops the Url setter from changing credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter. Its credential reset only acts
            ' when the previous base Url was a local endpoint.
            Me.Url = My.MySettings.Default.Bridator_Framework_Base_Serv_B2B_WSDelegaAdE_DelegaAdE
            ' For example, a settings URL with host localhost and port 8080 gives True, which
            ' turns on default credentials while leaving the flag False. With port 80, or any
            ' other host, the flag is set True and credentials stay at the base default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL was local, the credentials were not
                ' set explicitly, and the new URL is not local. Moving from localhost on port 8080
                ' to a remote host therefore turns default credentials off. A value that
                ' System.Uri cannot parse throws UriFormatException here, before it is stored, but
                ' only when the first two conditions were met.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the flag stays False. A later move back to a local
                    ' URL does not turn credentials on again, because only the constructor does
                    ' that.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, marks the credentials as explicit
                ' from then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event CreateTelematicCompleted As CreateTelematicCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatusWSCompleted As GetStatusWSCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSubjectWSCompleted As GetSubjectWSCompletedEventHandler
        
        '''<remarks/>
        Public Event LogonCompleted As LogonCompletedEventHandler
        
        '''<remarks/>
        Public Event UploadDataCompleted As UploadDataCompletedEventHandler
        
        '''<remarks/>
        Public Event UploadDataExCompleted As UploadDataExCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IDelegaAdE/CreateTelematic", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTelematic(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal domainID As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfbase64Binary
            ' Invoke serializes the arguments into the wrapped request in array order, which must
            ' match the method's parameter order. A SOAP fault or HTTP error throws instead of
            ' returning.
            Dim results() As Object = Me.Invoke("CreateTelematic", New Object() {domainID, jsonData})
            Return CType(results(0),B2BResponseOfbase64Binary)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateTelematicAsync(ByVal domainID As String, ByVal jsonData As String)
            ' Passes Nothing as userState.
            Me.CreateTelematicAsync(domainID, jsonData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateTelematicAsync(ByVal domainID As String, ByVal jsonData As String, ByVal userState As Object)
            ' The delegate is created only on the first call, so repeated Async calls share one
            ' callback instance.
            If (Me.CreateTelematicOperationCompleted Is Nothing) Then
                Me.CreateTelematicOperationCompleted = AddressOf Me.OnCreateTelematicOperationCompleted
            End If
            ' Returns at once. The result comes back only through the CreateTelematicCompleted
            ' event, raised via the callback.
            Me.InvokeAsync("CreateTelematic", New Object() {domainID, jsonData}, Me.CreateTelematicOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTelematicOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion, including any error it carries, is
            ' discarded without notice.
            If (Not (Me.CreateTelematicCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised through the SendOrPostCallback that InvokeAsync posts on the
                ' synchronization context captured when the call started. In a UI application this
                ' is the UI thread.
                RaiseEvent CreateTelematicCompleted(Me, New CreateTelematicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IDelegaAdE/GetStatusWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' A zero-length argument array, because GetStatusWS takes no parameters. The reply is
            ' still the first element of the results.
            Dim results() As Object = Me.Invoke("GetStatusWS", New Object(-1) {})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStatusWSAsync()
            Me.GetStatusWSAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStatusWSAsync(ByVal userState As Object)
            If (Me.GetStatusWSOperationCompleted Is Nothing) Then
                Me.GetStatusWSOperationCompleted = AddressOf Me.OnGetStatusWSOperationCompleted
            End If
            ' Same lazy callback and InvokeAsync path as CreateTelematicAsync, with an empty
            ' argument array.
            Me.InvokeAsync("GetStatusWS", New Object(-1) {}, Me.GetStatusWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusWSOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds GetStatusWSCompletedEventArgs from the invoke results. Its Result
                ' property throws if the call failed or was cancelled.
                RaiseEvent GetStatusWSCompleted(Me, New GetStatusWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IDelegaAdE/GetSubjectWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubjectWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResposeSubject
            ' Parameterless like GetStatusWS, but the reply is cast to B2BResposeSubject.
            Dim results() As Object = Me.Invoke("GetSubjectWS", New Object(-1) {})
            Return CType(results(0),B2BResposeSubject)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSubjectWSAsync()
            Me.GetSubjectWSAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSubjectWSAsync(ByVal userState As Object)
            If (Me.GetSubjectWSOperationCompleted Is Nothing) Then
                Me.GetSubjectWSOperationCompleted = AddressOf Me.OnGetSubjectWSOperationCompleted
            End If
            ' Starts GetSubjectWS asynchronously. Only a GetSubjectWSCompleted handler sees the
            ' outcome.
            Me.InvokeAsync("GetSubjectWS", New Object(-1) {}, Me.GetSubjectWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSubjectWSOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSubjectWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSubjectWSCompleted(Me, New GetSubjectWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IDelegaAdE/Logon", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Logon(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal username As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Sends username and password as elements of the request body, in that order. The
            ' element names come from the parameter names, so renaming the parameters changes what
            ' the service receives.
            Dim results() As Object = Me.Invoke("Logon", New Object() {username, password})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LogonAsync(ByVal username As String, ByVal password As String)
            Me.LogonAsync(username, password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogonAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.LogonOperationCompleted Is Nothing) Then
                Me.LogonOperationCompleted = AddressOf Me.OnLogonOperationCompleted
            End If
            ' The userState passed here comes back unchanged in LogonCompletedEventArgs.UserState,
            ' which lets a handler tell overlapping Logon calls apart.
            Me.InvokeAsync("Logon", New Object() {username, password}, Me.LogonOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogonOperationCompleted(ByVal arg As Object)
            If (Not (Me.LogonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogonCompleted(Me, New LogonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IDelegaAdE/UploadData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadData(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal domainID As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Same argument layout as CreateTelematic, with domainID first and jsonData second,
            ' but the reply is a B2BResponseOfstring.
            Dim results() As Object = Me.Invoke("UploadData", New Object() {domainID, jsonData})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadDataAsync(ByVal domainID As String, ByVal jsonData As String)
            Me.UploadDataAsync(domainID, jsonData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadDataAsync(ByVal domainID As String, ByVal jsonData As String, ByVal userState As Object)
            If (Me.UploadDataOperationCompleted Is Nothing) Then
                Me.UploadDataOperationCompleted = AddressOf Me.OnUploadDataOperationCompleted
            End If
            ' Starts UploadData asynchronously, with the same argument order as the blocking
            ' version.
            Me.InvokeAsync("UploadData", New Object() {domainID, jsonData}, Me.UploadDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadDataCompleted(Me, New UploadDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IDelegaAdE/UploadDataEx", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDataEx(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonToken As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Takes jsonToken in place of domainID as the first element. Otherwise it follows the
            ' same request and reply path as UploadData.
            Dim results() As Object = Me.Invoke("UploadDataEx", New Object() {jsonToken, jsonData})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadDataExAsync(ByVal jsonToken As String, ByVal jsonData As String)
            Me.UploadDataExAsync(jsonToken, jsonData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadDataExAsync(ByVal jsonToken As String, ByVal jsonData As String, ByVal userState As Object)
            If (Me.UploadDataExOperationCompleted Is Nothing) Then
                Me.UploadDataExOperationCompleted = AddressOf Me.OnUploadDataExOperationCompleted
            End If
            ' Starts UploadDataEx asynchronously. Only the UploadDataExCompleted event delivers
            ' its reply or error.
            Me.InvokeAsync("UploadDataEx", New Object() {jsonToken, jsonData}, Me.UploadDataExOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDataExOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadDataExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised like the other completion events. A handler should check Error and
                ' Cancelled before reading Result.
                RaiseEvent UploadDataExCompleted(Me, New UploadDataExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call started with this same userState. Bridator completion event
            ' then reports Cancelled, and reading Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local, which drives the default-credentials logic
        ''' in the constructor and the Url setter. A Nothing URL returns False without parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Requires an absolute URL; a relative or malformed one throws UriFormatException.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
