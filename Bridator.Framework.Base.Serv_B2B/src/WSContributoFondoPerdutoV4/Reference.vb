' Calls a remote SOAP service, sending each operation by name with its arguments through the base
' protocol's Invoke or InvokeAsync and casting the first returned element to that operation's
' response type. Asynchronous calls create a per-operation SendOrPostCallback on first use. That
' callback wraps the InvokeCompletedEventArgs in an operation-specific arguments object and raises
' the matching event only when handlers are attached. The constructor loads the endpoint from
' application settings. The Url and UseDefaultCredentials wrappers share a flag that decides
' whether moving away from a localhost endpoint turns default credentials back off. The response
' class at the end carries data, an error text, and a success flag with its Specified companion.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSContributoFondoPerdutoV4
    
    ''' <summary>
    ''' SOAP client for the grant service. Each operation has a blocking form and an asynchronous
    ''' form that reports through bridator Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BasicHttpBinding_IContributoFondoPerdutoV4", [Namespace]:="http://tempuri.org/")>  _
    Public Class ContributoFondoPerdutoV4
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation, are created on the first asynchronous call and
        ''' reused afterwards.
        ''' </summary>
        Private CreateFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFileWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInstanceWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatusWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UploadDataExOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor's automatic credential choice for a localhost endpoint
        ''' stands; any caller assignment through UseDefaultCredentials, or a non-local starting
        ''' endpoint, makes it True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url setter runs its credential check while this flag
            ' still has its default False.
            Me.Url = Global.Bridator.Framework.Base.Serv_B2B.My.MySettings.Default.Bridator_Framework_Base_Serv_B2B_WSContributoFondoPerdutoV4_ContributoFondoPerdutoV4
            ' A localhost endpoint on port 1024 or above gets default credentials automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Reset needed because the shadowed UseDefaultCredentials setter just set the flag
                ' to True; leaving it would make the choice look explicit.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint marks credentials as settled, so later Url changes leave them
                ' alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving from an automatically credentialed localhost
        ''' endpoint to a non-local one clears default credentials first.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the current endpoint is local, no caller has chosen
                ' credentials, and the new endpoint is not local. For example, changing from
                ' localhost port 8080 to a remote host after the constructor's automatic choice
                ' turns default credentials off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check reads the old address from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property counts as an explicit choice and stops the Url
        ''' setter from changing credentials later.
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
        
        '''<remarks/>
        Public Event CreateFileCompleted As CreateFileCompletedEventHandler
        
        '''<remarks/>
        Public Event GetFileWSCompleted As GetFileWSCompletedEventHandler
        
        '''<remarks/>
        Public Event GetInstanceWSCompleted As GetInstanceWSCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatusWSCompleted As GetStatusWSCompletedEventHandler
        
        '''<remarks/>
        Public Event LogonCompleted As LogonCompletedEventHandler
        
        '''<remarks/>
        Public Event UploadDataCompleted As UploadDataCompletedEventHandler
        
        '''<remarks/>
        Public Event UploadDataExCompleted As UploadDataExCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/CreateFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateFile(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal domainID As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonDatas As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfB2BResposeFile3YG_P4AfR
            ' Arguments go into the wrapped request in declared order; the operation name must
            ' match this method, which carries the SoapDocumentMethod attribute.
            Dim results() As Object = Me.Invoke("CreateFile", New Object() {domainID, jsonDatas})
            ' Element 0 is the return value; the cast yields Nothing when the service returns a
            ' null element.
            Return CType(results(0),B2BResponseOfB2BResposeFile3YG_P4AfR)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateFileAsync(ByVal domainID As String, ByVal jsonDatas As String)
            ' The overload without state passes Nothing as userState.
            Me.CreateFileAsync(domainID, jsonDatas, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateFileAsync(ByVal domainID As String, ByVal jsonDatas As String, ByVal userState As Object)
            ' The delegate is created once and reused for every later CreateFile call on this
            ' instance.
            If (Me.CreateFileOperationCompleted Is Nothing) Then
                Me.CreateFileOperationCompleted = AddressOf Me.OnCreateFileOperationCompleted
            End If
            ' Returns at once; the outcome arrives later through the callback, tagged with
            ' userState.
            Me.InvokeAsync("CreateFile", New Object() {domainID, jsonDatas}, Me.CreateFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateFileOperationCompleted(ByVal arg As Object)
            ' CreateFileCompletedEvent is the event's backing delegate; checking it avoids
            ' building arguments when no handler is attached.
            If (Not (Me.CreateFileCompletedEvent) Is Nothing) Then
                ' The cast throws if the argument is not an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results may be Nothing when Error is set; the arguments object defers reading it
                ' until Result is accessed.
                RaiseEvent CreateFileCompleted(Me, New CreateFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/GetFileWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFileWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResposeFile
            ' The array is empty because GetFileWS takes no parameters.
            Dim results() As Object = Me.Invoke("GetFileWS", New Object(-1) {})
            Return CType(results(0),B2BResposeFile)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFileWSAsync()
            ' Passes Nothing as userState.
            Me.GetFileWSAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFileWSAsync(ByVal userState As Object)
            ' Lazy one-time creation of the GetFileWS callback.
            If (Me.GetFileWSOperationCompleted Is Nothing) Then
                Me.GetFileWSOperationCompleted = AddressOf Me.OnGetFileWSOperationCompleted
            End If
            ' No arguments are sent; completion is reported through the callback registered above.
            Me.InvokeAsync("GetFileWS", New Object(-1) {}, Me.GetFileWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFileWSOperationCompleted(ByVal arg As Object)
            ' Does nothing when no GetFileWSCompleted handler is attached.
            If (Not (Me.GetFileWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results so that Result returns a B2BResposeFile.
                RaiseEvent GetFileWSCompleted(Me, New GetFileWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/GetInstanceWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInstanceWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResposeInstance
            ' The request has no parameters; the reply is cast to B2BResposeInstance.
            Dim results() As Object = Me.Invoke("GetInstanceWS", New Object(-1) {})
            Return CType(results(0),B2BResposeInstance)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetInstanceWSAsync()
            ' Passes Nothing as userState.
            Me.GetInstanceWSAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetInstanceWSAsync(ByVal userState As Object)
            ' Lazy one-time creation of the GetInstanceWS callback.
            If (Me.GetInstanceWSOperationCompleted Is Nothing) Then
                Me.GetInstanceWSOperationCompleted = AddressOf Me.OnGetInstanceWSOperationCompleted
            End If
            ' Starts the call without arguments and returns before the reply arrives.
            Me.InvokeAsync("GetInstanceWS", New Object(-1) {}, Me.GetInstanceWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInstanceWSOperationCompleted(ByVal arg As Object)
            ' Skipped when no GetInstanceWSCompleted handler is attached.
            If (Not (Me.GetInstanceWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results, error, cancel flag and state on to the event's handlers.
                RaiseEvent GetInstanceWSCompleted(Me, New GetInstanceWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/GetStatusWS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatusWS() As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' The request has no parameters; the reply is a B2BResponseOfstring.
            Dim results() As Object = Me.Invoke("GetStatusWS", New Object(-1) {})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStatusWSAsync()
            ' Passes Nothing as userState.
            Me.GetStatusWSAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStatusWSAsync(ByVal userState As Object)
            ' Lazy one-time creation of the GetStatusWS callback.
            If (Me.GetStatusWSOperationCompleted Is Nothing) Then
                Me.GetStatusWSOperationCompleted = AddressOf Me.OnGetStatusWSOperationCompleted
            End If
            ' Starts the status request and returns immediately.
            Me.InvokeAsync("GetStatusWS", New Object(-1) {}, Me.GetStatusWSOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatusWSOperationCompleted(ByVal arg As Object)
            ' Skipped when no GetStatusWSCompleted handler is attached.
            If (Not (Me.GetStatusWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the status through the Result of the wrapped arguments.
                RaiseEvent GetStatusWSCompleted(Me, New GetStatusWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/Logon", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Logon(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal username As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal password As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Username and password are sent as elements of the request body, in this order, and
            ' may be Nothing because both are nullable.
            Dim results() As Object = Me.Invoke("Logon", New Object() {username, password})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LogonAsync(ByVal username As String, ByVal password As String)
            ' Passes Nothing as userState.
            Me.LogonAsync(username, password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogonAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            ' Lazy one-time creation of the Logon callback.
            If (Me.LogonOperationCompleted Is Nothing) Then
                Me.LogonOperationCompleted = AddressOf Me.OnLogonOperationCompleted
            End If
            ' The credentials travel with the asynchronous request; the reply comes back through
            ' LogonCompleted.
            Me.InvokeAsync("Logon", New Object() {username, password}, Me.LogonOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogonOperationCompleted(ByVal arg As Object)
            ' Skipped when no LogonCompleted handler is attached.
            If (Not (Me.LogonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Result of the wrapped arguments carries the service's string response for the
                ' logon.
                RaiseEvent LogonCompleted(Me, New LogonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/UploadData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadData(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal domainID As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Sends the domain ID and JSON payload in this order; both may be Nothing.
            Dim results() As Object = Me.Invoke("UploadData", New Object() {domainID, jsonData})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadDataAsync(ByVal domainID As String, ByVal jsonData As String)
            ' Passes Nothing as userState.
            Me.UploadDataAsync(domainID, jsonData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadDataAsync(ByVal domainID As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy one-time creation of the UploadData callback.
            If (Me.UploadDataOperationCompleted Is Nothing) Then
                Me.UploadDataOperationCompleted = AddressOf Me.OnUploadDataOperationCompleted
            End If
            ' Starts the upload and returns before the reply arrives.
            Me.InvokeAsync("UploadData", New Object() {domainID, jsonData}, Me.UploadDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDataOperationCompleted(ByVal arg As Object)
            ' Skipped when no UploadDataCompleted handler is attached.
            If (Not (Me.UploadDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the outcome on to the UploadDataCompleted handlers.
                RaiseEvent UploadDataCompleted(Me, New UploadDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IContributoFondoPerdutoV4/UploadDataEx", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadDataEx(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonToken As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal jsonData As String) As <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> B2BResponseOfstring
            ' Same shape as UploadData, with a jsonToken in place of the domain ID.
            Dim results() As Object = Me.Invoke("UploadDataEx", New Object() {jsonToken, jsonData})
            Return CType(results(0),B2BResponseOfstring)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadDataExAsync(ByVal jsonToken As String, ByVal jsonData As String)
            ' Passes Nothing as userState.
            Me.UploadDataExAsync(jsonToken, jsonData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadDataExAsync(ByVal jsonToken As String, ByVal jsonData As String, ByVal userState As Object)
            ' Lazy one-time creation of the UploadDataEx callback.
            If (Me.UploadDataExOperationCompleted Is Nothing) Then
                Me.UploadDataExOperationCompleted = AddressOf Me.OnUploadDataExOperationCompleted
            End If
            ' Starts the call with the token and payload and returns immediately.
            Me.InvokeAsync("UploadDataEx", New Object() {jsonToken, jsonData}, Me.UploadDataExOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadDataExOperationCompleted(ByVal arg As Object)
            ' Skipped when no UploadDataExCompleted handler is attached.
            If (Not (Me.UploadDataExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the outcome on to the UploadDataExCompleted handlers.
                RaiseEvent UploadDataExCompleted(Me, New UploadDataExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call started with the same userState. Bridator Completed event
            ' is still raised, with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Only host and port are checked, despite the name: the result is True just for localhost
        ''' on a port of 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string gives False without parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed address,
            ' so a bad setting fails here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 8080 gives True, while localhost on port 80 or any other
            ' host gives False; the host comparison ignores case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE"),  _
     System.SerializableAttribute()>  _
    Public Class B2BResponseOfB2BResposeFile3YG_P4AfR
        
        ''' <summary>
        ''' Payload of a CreateFile response; it may be Nothing because the element is nullable.
        ''' </summary>
        Private dataField As B2BResposeFile
        
        ''' <summary>
        ''' Error text from the service; it may be Nothing because the element is nullable.
        ''' </summary>
        Private errorField As String
        
        Private successField As Boolean
        
        ''' <summary>
        ''' XmlSerializer companion of Success: when it is False during serialization, Success is
        ''' left out, and on deserialization it is set to True when the element was present.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Data() As B2BResposeFile
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [Error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Success() As Boolean
            Get
                ' Read together with SuccessSpecified, because an absent element leaves the
                ' default False.
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SuccessSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                ' Must be set to True alongside Success when building a response to serialize,
                ' otherwise the flag is omitted.
                Me.successFieldSpecified = value
            End Set
        End Property
    End Class
    
End Namespace
