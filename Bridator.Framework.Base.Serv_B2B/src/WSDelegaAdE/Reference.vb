' Declares the XML-serializable shapes of the remote B2B service's replies, plus the
' event-argument types that hand those replies to callers of asynchronous operations. Each reply
' type carries an optional payload, an error text and a success flag, and XmlSerializer maps them
' to and from the SOAP body. An async completion packs the deserialized reply into an object array
' and passes it, along with any exception and the cancel state, to one of the
' completed-event-argument classes. A caller reads Result from those arguments, which throws
' instead of returning when the call failed or was cancelled.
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
    ''' Reply whose payload is a byte array. CreateTelematicCompletedEventArgs returns it, so it is
    ''' the reply to that operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9031"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResponseOfbase64Binary
        
        ''' <summary>
        ''' Holds the raw bytes. XmlSerializer writes them as base64 text, so the bytes 1, 2, 3
        ''' travel as "AQID" and are decoded back to the same three bytes on receipt.
        ''' </summary>
        Private dataField() As Byte
        
        Private errorField As String
        
        Private successField As Boolean
        
        ''' <summary>
        ''' Companion flag for successField. It decides whether the Success element exists in the
        ''' XML at all.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        ''' <summary>
        ''' With IsNullable true, a Nothing array is written as an element marked xsi:nil rather
        ''' than left out. A nil element read back gives Nothing, not an empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Bracketed because Error is a reserved word in Visual Basic. The XML element is still
        ''' named Error.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [Error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Success is a value type, so it cannot show that it was absent. XmlSerializer relies on
        ''' SuccessSpecified for that.
        ''' </summary>
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the XmlSerializer "Specified" convention and is itself never serialized. When
        ''' sending, Success is emitted only if this is True. When receiving, it becomes True only
        ''' if a Success element was present. So a reply with no Success element leaves both values
        ''' False, and callers must check this flag to tell "absent" apart from "false".
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9031"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResposeSubject
        
        ''' <summary>
        ''' Reply used by GetSubjectWSCompletedEventArgs. In place of a generic payload it carries a
        ''' single CodiceFiscale string, with the same Error, Success and SuccessSpecified rules as
        ''' the other reply types.
        ''' </summary>
        Private codiceFiscaleField As String
        
        Private errorField As String
        
        Private successField As Boolean
        
        Private successFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nullable like the other strings, so a missing value comes back as Nothing and is sent as
        ''' a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                Me.codiceFiscaleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [Error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Reply with a string payload. It is shared by the status, logon and both upload completions,
    ''' so any change to its shape affects all four operations at once.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9031"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResponseOfstring
        
        Private dataField As String
        
        Private errorField As String
        
        Private successField As Boolean
        
        Private successFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Data() As String
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [Error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous CreateTelematic call to its completion handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateTelematicCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values unpacked from the SOAP reply. Only element 0, the reply object, is
        ''' read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build these arguments. The base class
        ''' stores the exception, the cancel flag and the caller's state token for
        ''' RaiseExceptionIfNecessary to check later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result is the only way to get the reply. It is checked on every read, so a
        ''' failed call throws each time the property is touched.
        ''' </summary>
        Public ReadOnly Property Result() As B2BResponseOfbase64Binary
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping the stored error if one was recorded. Because
                ' of this, results is never indexed after a failed call, where it may not hold a
                ' reply.
                Me.RaiseExceptionIfNecessary
                ' The cast assumes element 0 is the reply type. If it holds another type, an
                ' InvalidCastException is raised here. If it holds Nothing, Nothing is returned.
                Return CType(Me.results(0),B2BResponseOfbase64Binary)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a GetStatusWS call. Result yields the string-payload reply after
    ''' the same cancel and error check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStatusWSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a GetSubjectWS call. Result yields the subject reply that carries
    ''' CodiceFiscale.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSubjectWSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As B2BResposeSubject
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),B2BResposeSubject)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a Logon call. Result is the string-payload reply, and it throws
    ''' rather than returning when the call failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogonCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for an UploadData call. It shares its reply type with the status and
    ''' logon completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for an UploadDataEx call. It is built and read exactly like
    ''' UploadDataCompletedEventArgs, so the two differ only in which operation raised them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadDataExCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As B2BResponseOfstring
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),B2BResponseOfstring)
            End Get
        End Property
    End Class
End Namespace
