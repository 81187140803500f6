' Defines the XML shapes of a SOAP service's replies and the event arguments that deliver those
' replies when a call runs asynchronously. XmlSerializer fills the three data classes. Each string
' property maps to an element that may be nil, and each Boolean Success or Zip is paired with an
' XmlIgnore Specified flag that records whether its element was present. Each CompletedEventArgs
' class keeps the raw results array passed to its Friend constructor and hands the error, cancel
' flag and user state to AsyncCompletedEventArgs. Reading Result lets the base class throw first
' if the call failed or was cancelled, and only then casts the first array element to the reply
' type.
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
    ''' The XML namespace must match the service's data contract namespace. Otherwise XmlSerializer
    ''' matches no elements and every field keeps bridator default.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResposeFile
        Inherits Object
        
        ''' <summary>
        ''' Holds the FileOutput element text. Because the property has IsNullable, a nil element
        ''' reads back as Nothing, and Nothing is written as an xsi:nil element rather than left
        ''' out.
        ''' </summary>
        Private fileOutputField As String
        
        ''' <summary>
        ''' Name element text, with the same nil handling as FileOutput: Nothing after reading
        ''' either a nil element or a reply without a Name element.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Value of the Zip element. It is False both when the reply says false and when the
        ''' element is absent, and only ZipSpecified tells these apart.
        ''' </summary>
        Private zipField As Boolean
        
        ''' <summary>
        ''' XmlSerializer sets this to True when it reads a Zip element. On writing, it emits Zip
        ''' only when this is True, so code that builds the object by hand must set it along with
        ''' Zip.
        ''' </summary>
        Private zipFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FileOutput() As String
            Get
                Return Me.fileOutputField
            End Get
            Set
                Me.fileOutputField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zip() As Boolean
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ZipSpecified() As Boolean
            Get
                Return Me.zipFieldSpecified
            End Get
            Set
                Me.zipFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResponseOfstring
        Inherits Object
        
        ''' <summary>
        ''' Payload text of the reply. It stays Nothing when the element is nil or missing, because
        ''' XmlSerializer then leaves the field at its default.
        ''' </summary>
        Private dataField As String
        
        ''' <summary>
        ''' Error text. Like Data, it is Nothing when the element is nil or absent.
        ''' </summary>
        Private errorField As String
        
        ''' <summary>
        ''' Filled from the Success element. XmlSerializer writes Success back out only when
        ''' SuccessSpecified is True, the rule it applies to any member with a matching
        ''' Specified-suffixed Boolean.
        ''' </summary>
        Private successField As Boolean
        
        ''' <summary>
        ''' Success = False means nothing on bridator own. A reply without a Success element also leaves
        ''' it False, so check SuccessSpecified first.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Data() As String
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
                Me.successFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResposeInstance
        Inherits Object
        
        ''' <summary>
        ''' Text of the CodiceFiscale element, or Nothing when that element is nil or not in the
        ''' reply.
        ''' </summary>
        Private codiceFiscaleField As String
        
        Private errorField As String
        
        ''' <summary>
        ''' Outcome of the instance lookup. It is False when the element is missing as well as when
        ''' the reply says false.
        ''' </summary>
        Private successField As Boolean
        
        ''' <summary>
        ''' Follows the same Specified convention as in B2BResponseOfstring: it becomes True only
        ''' when a Success element was read, and it decides whether Success is serialized.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                Me.codiceFiscaleField = value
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
                Me.successFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw array from the SOAP invocation, in which element 0 is the operation's return value.
        ''' When the call failed it may hold nothing usable, so Result checks the base state before
        ''' indexing it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly can create these arguments. The
        ''' exception, cancel flag and user state go to AsyncCompletedEventArgs, whose state Result
        ''' relies on.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResponseOfB2BResposeFile3YG_P4AfR
            Get
                ' Throws a TargetInvocationException that wraps Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, before results is read.
                Me.RaiseExceptionIfNecessary
                ' CType turns a Nothing element into Nothing, and an element of any other type
                ' throws InvalidCastException.
                Return CType(Me.results(0),B2BResponseOfB2BResposeFile3YG_P4AfR)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFileWSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same layout as CreateFileCompletedEventArgs: results is kept as given, and the async
        ''' state goes to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResposeFile
            Get
                ' A failed or cancelled GetFileWS call throws here instead of returning a reply.
                Me.RaiseExceptionIfNecessary
                ' The reply is a B2BResposeFile, whose Zip value needs ZipSpecified to tell a
                ' false from a missing element.
                Return CType(Me.results(0),B2BResposeFile)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInstanceWSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResposeInstance
            Get
                ' The same guard applies, so Error and Cancelled must be checked first by a
                ' handler that wants to avoid the exception.
                Me.RaiseExceptionIfNecessary
                ' Returns the B2BResposeInstance read from the reply; the CodiceFiscale inside it
                ' may be Nothing even when no exception was thrown.
                Return CType(Me.results(0),B2BResposeInstance)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatusWSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                ' Throws on a failed or cancelled GetStatusWS call before casting.
                Me.RaiseExceptionIfNecessary
                ' The status arrives as B2BResponseOfstring, so the handler reads Success,
                ' SuccessSpecified, Data and Error from it.
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                ' Throws on a failed or cancelled Logon call before casting.
                Me.RaiseExceptionIfNecessary
                ' Returns the Logon reply as a B2BResponseOfstring.
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                ' Throws on a failed or cancelled UploadData call before casting.
                Me.RaiseExceptionIfNecessary
                ' Returns the UploadData reply as a B2BResponseOfstring.
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadDataExCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                ' Throws on a failed or cancelled UploadDataEx call before casting.
                Me.RaiseExceptionIfNecessary
                ' UploadDataEx uses the same reply type and casting as UploadData.
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
End Namespace
