' Client proxy for a SOAP service reached over HTTP. Each operation has two call paths. A blocking
' method passes its arguments to Invoke as a wrapped, literal document request and casts the first
' returned object to the reply type. A pair of Async overloads starts the same request through
' InvokeAsync instead. Completion arrives in a private callback, which is cached in a
' SendOrPostCallback field on first use and raises the matching public Completed event with typed
' event args. The endpoint is read from application settings at construction, and the Url and
' UseDefaultCredentials properties share one flag so that default credentials turned on for a
' local endpoint are turned off again when the URL moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSComunicazioneAmbientiSanificazione
    
    ''' <summary>
    ''' The binding name and namespace here, together with the SOAP action and namespaces on each
    ''' method, decide the request elements and SOAPAction header, so they must stay in step with
    ''' the service's contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IComunicazioneAmbientiSanificazione", [Namespace]:="http://tempuri.org/")>  _
    Public Class ComunicazioneAmbientiSanificazione
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one completion callback. It is created on the first Async call of
        ''' that operation and reused afterwards, so later calls do not allocate a new delegate.
        ''' </summary>
        Private CreateFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFileWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInstanceWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDataExOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once a caller, or the constructor for a non-local URL, has fixed the
        ''' credential choice. While it is False, the Url setter may turn default credentials off
        ''' when the endpoint leaves a local address.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter, so its credential check runs
            ' on the settings value before the flag below has been given a value.
            Me.Url = My.MySettings.Default.Bridator_Framework_Base_Serv_B2B_WSComunicazioneAmbientiSanificazione_ComunicazioneAmbientiSanificazione
            ' Example: host localhost on port 8080 counts as local, so default credentials are
            ' turned on and the flag stays False. Host localhost on port 80, or any other host,
            ' leaves the credentials unchanged and marks the choice as explicit.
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
                ' Credentials are turned off only when the URL moves from a local endpoint to a
                ' non-local one and no caller has set UseDefaultCredentials. A move from
                ' localhost:8080 to a remote host turns them off. A move from remote to remote, or
                ' any change after a caller set the property, leaves them alone.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the explicit flag stays False. The
                    ' setter never turns credentials back on when the URL later returns to a local
                    ' address; only the constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment by a caller marks the choice as explicit, even one that repeats the
        ''' current value, and from then on the Url setter no longer changes it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the completion path of the matching Async call. Handlers receive the outcome
        ''' through the typed event args rather than through a return value.
        ''' </summary>
        Public Event CreateFileCompleted As CreateFileCompletedEventHandler
        
        Public Event GetFileWSCompleted As GetFileWSCompletedEventHandler
        
        Public Event GetInstanceWSCompleted As GetInstanceWSCompletedEventHandler
        
        Public Event GetStatusWSCompleted As GetStatusWSCompletedEventHandler
        
        Public Event LogonCompleted As LogonCompletedEventHandler
        
        Public Event UploadDataCompleted As UploadDataCompletedEventHandler
        
        Public Event UploadDataExCompleted As UploadDataExCompletedEventHandler
        
        ''' <summary>
        ''' With wrapped, literal style, domainID and jsonDatas are sent as child elements of a
        ''' single CreateFile element. Because of IsNullable, an argument of Nothing is written as a
        ''' nil element rather than left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/CreateFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateFile(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal domainID As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonDatas As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfB2BResposeFile3YG_P4AfR
            ' Invoke blocks until the reply arrives and raises a SoapException on a SOAP fault.
            ' results(0) holds the unwrapped return value.
            Dim results() As Object = Me.Invoke("CreateFile", New Object() {domainID, jsonDatas})
            Return CType(results(0),B2BResponseOfB2BResposeFile3YG_P4AfR)
        End Function
        
        Public Overloads Sub CreateFileAsync(ByVal domainID As String, ByVal jsonDatas As String)
            Me.CreateFileAsync(domainID, jsonDatas, Nothing)
        End Sub
        
        Public Overloads Sub CreateFileAsync(ByVal domainID As String, ByVal jsonDatas As String, ByVal userState As Object)
            ' The delegate is created once on demand and then reused; every Async method below
            ' follows the same pattern.
            If (Me.CreateFileOperationCompleted Is Nothing) Then
                Me.CreateFileOperationCompleted = AddressOf Me.OnCreateFileOperationCompleted
            End If
            ' Returns at once. The userState object comes back in the event args and is the key
            ' CancelAsync uses to find this call.
            Me.InvokeAsync("CreateFile", New Object() {domainID, jsonDatas}, Me.CreateFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateFileOperationCompleted(ByVal arg As Object)
            ' CreateFileCompletedEvent is the hidden backing field of the event. When nobody has
            ' subscribed, no event args are built and the result of the call is dropped.
            If (Not (Me.CreateFileCompletedEvent) Is Nothing) Then
                ' The base class hands this callback an InvokeCompletedEventArgs, whose Results
                ' array has the same shape as the array Invoke returns.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateFileCompleted(Me, New CreateFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/GetFileWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFileWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResposeFile
            ' New Object(-1) {} is a zero-length array because its upper bound is -1, so the
            ' request element carries no parameters.
            Dim results() As Object = Me.Invoke("GetFileWS", New Object(-1) {})
            Return CType(results(0),B2BResposeFile)
        End Function
        
        Public Overloads Sub GetFileWSAsync()
            Me.GetFileWSAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetFileWSAsync(ByVal userState As Object)
            If (Me.GetFileWSOperationCompleted Is Nothing) Then
                Me.GetFileWSOperationCompleted = AddressOf Me.OnGetFileWSOperationCompleted
            End If
            Me.InvokeAsync("GetFileWS", New Object(-1) {}, Me.GetFileWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFileWSOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFileWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFileWSCompleted(Me, New GetFileWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/GetInstanceWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInstanceWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResposeInstance
            ' The reply is the instance record itself, not a B2BResponse envelope, and it carries
            ' its own Success and Error fields.
            Dim results() As Object = Me.Invoke("GetInstanceWS", New Object(-1) {})
            Return CType(results(0),B2BResposeInstance)
        End Function
        
        Public Overloads Sub GetInstanceWSAsync()
            Me.GetInstanceWSAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetInstanceWSAsync(ByVal userState As Object)
            If (Me.GetInstanceWSOperationCompleted Is Nothing) Then
                Me.GetInstanceWSOperationCompleted = AddressOf Me.OnGetInstanceWSOperationCompleted
            End If
            Me.InvokeAsync("GetInstanceWS", New Object(-1) {}, Me.GetInstanceWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInstanceWSOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInstanceWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInstanceWSCompleted(Me, New GetInstanceWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/GetStatusWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' The reply uses the string envelope, the same type returned by Logon, UploadData and
            ' UploadDataEx.
            Dim results() As Object = Me.Invoke("GetStatusWS", New Object(-1) {})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        Public Overloads Sub GetStatusWSAsync()
            Me.GetStatusWSAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetStatusWSAsync(ByVal userState As Object)
            If (Me.GetStatusWSOperationCompleted Is Nothing) Then
                Me.GetStatusWSOperationCompleted = AddressOf Me.OnGetStatusWSOperationCompleted
            End If
            Me.InvokeAsync("GetStatusWS", New Object(-1) {}, Me.GetStatusWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusWSOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatusWSCompleted(Me, New GetStatusWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/Logon", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Logon(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal username As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' The two credentials are sent as ordinary body elements. The reply's Data string is
            ' the payload, and Success and Error in the same envelope report the outcome.
            Dim results() As Object = Me.Invoke("Logon", New Object() {username, password})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        Public Overloads Sub LogonAsync(ByVal username As String, ByVal password As String)
            Me.LogonAsync(username, password, Nothing)
        End Sub
        
        Public Overloads Sub LogonAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.LogonOperationCompleted Is Nothing) Then
                Me.LogonOperationCompleted = AddressOf Me.OnLogonOperationCompleted
            End If
            Me.InvokeAsync("Logon", New Object() {username, password}, Me.LogonOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogonOperationCompleted(ByVal arg As Object)
            If (Not (Me.LogonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogonCompleted(Me, New LogonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/UploadData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadData(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal domainID As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            Dim results() As Object = Me.Invoke("UploadData", New Object() {domainID, jsonData})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        Public Overloads Sub UploadDataAsync(ByVal domainID As String, ByVal jsonData As String)
            Me.UploadDataAsync(domainID, jsonData, Nothing)
        End Sub
        
        Public Overloads Sub UploadDataAsync(ByVal domainID As String, ByVal jsonData As String, ByVal userState As Object)
            If (Me.UploadDataOperationCompleted Is Nothing) Then
                Me.UploadDataOperationCompleted = AddressOf Me.OnUploadDataOperationCompleted
            End If
            Me.InvokeAsync("UploadData", New Object() {domainID, jsonData}, Me.UploadDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadDataCompleted(Me, New UploadDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IComunicazioneAmbientiSanificazione/UploadDataEx", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDataEx(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonToken As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Same envelope and element layout as UploadData, except that jsonToken takes the
            ' place of domainID as the first element.
            Dim results() As Object = Me.Invoke("UploadDataEx", New Object() {jsonToken, jsonData})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        Public Overloads Sub UploadDataExAsync(ByVal jsonToken As String, ByVal jsonData As String)
            Me.UploadDataExAsync(jsonToken, jsonData, Nothing)
        End Sub
        
        Public Overloads Sub UploadDataExAsync(ByVal jsonToken As String, ByVal jsonData As String, ByVal userState As Object)
            If (Me.UploadDataExOperationCompleted Is Nothing) Then
                Me.UploadDataExOperationCompleted = AddressOf Me.OnUploadDataExOperationCompleted
            End If
            Me.InvokeAsync("UploadDataEx", New Object() {jsonToken, jsonData}, Me.UploadDataExOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDataExOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadDataExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadDataExCompleted(Me, New UploadDataExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending Async call started with the same
        ''' userState object. The matching Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An endpoint counts as local only when its host is localhost, in any letter case, on a
        ''' port of 1024 or more. Nothing or an empty string returns False, and a string that is not
        ''' an absolute URI makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 1024 is local and port 1023 is not. A URL without a port
            ' takes its scheme's default, 80 for http or 443 for https, so it is not local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds the raw results array of a finished CreateFile call next to the error, cancel flag and
    ''' userState kept by the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as the completion callback, can
        ''' create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result rethrows through RaiseExceptionIfNecessary when the call failed or was
        ''' cancelled, so a handler should check Error and Cancelled before touching it.
        ''' </summary>
        Public ReadOnly Property Result() As B2BResponseOfB2BResposeFile3YG_P4AfR
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),B2BResponseOfB2BResposeFile3YG_P4AfR)
            End Get
        End Property
    End Class
End Namespace
