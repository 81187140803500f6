' Data shapes for the replies of the SOAP client: an envelope carrying a file record, the file
' record itself, an envelope carrying a string, and a standalone instance record. The
' XmlSerializer fills them from the response body by matching element names to property names
' within the data-contract namespace set on each type. Each Boolean member is paired with a
' Specified property, so an element missing from the reply can be told apart from a False value.
' Each property only reads or writes its backing field.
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
    ''' Envelope returned by CreateFile: Data carries the file, while Success and Error report the
    ''' outcome. The XmlType namespace must equal the service's data-contract namespace. If it
    ''' differs, the serializer does not recognise the incoming elements and every property keeps
    ''' bridator default.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResponseOfB2BResposeFile3YG_P4AfR
        
        ''' <summary>
        ''' Holds the nested file record. It is Nothing when the reply had a nil or missing Data
        ''' element.
        ''' </summary>
        Private dataField As B2BResposeFile
        
        Private errorField As String
        
        Private successField As Boolean
        
        ''' <summary>
        ''' The serializer sets this to True only when a Success element was present in the reply.
        ''' While it is False, the False in Success is only the Boolean default and not a value the
        ''' service sent.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Data() As B2BResposeFile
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
        
        ''' <summary>
        ''' Read this together with SuccessSpecified. Success = False with SuccessSpecified = False
        ''' means the element was absent, while Success = False with SuccessSpecified = True is an
        ''' explicit False from the service.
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
        ''' XmlIgnore keeps the flag from becoming an element of bridator own. The serializer still finds
        ''' it through bridator name, so renaming either property breaks the pairing.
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
    
    ''' <summary>
    ''' Payload inside the CreateFile envelope, and the direct reply of GetFileWS. It shares the
    ''' envelope's data-contract namespace, so the two declarations must change together.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResposeFile
        
        Private fileOutputField As String
        
        Private nameField As String
        
        Private zipField As Boolean
        
        Private zipFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nothing here decodes or checks FileOutput; callers receive the string exactly as it
        ''' arrived.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FileOutput() As String
            Get
                Return Me.fileOutputField
            End Get
            Set
                Me.fileOutputField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Zip() As Boolean
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the same presence rule as SuccessSpecified. When it is False, Zip holds its
        ''' default and was not sent, and on serialization a False value here leaves Zip out of the
        ''' output.
        ''' </summary>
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
    
    ''' <summary>
    ''' String envelope shared by GetStatusWS, Logon, UploadData and UploadDataEx. Its members
    ''' mirror the file envelope, with Data held as plain text instead of a nested record.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResponseOfstring
        
        Private dataField As String
        
        Private errorField As String
        
        Private successField As Boolean
        
        Private successFieldSpecified As Boolean
        
        ''' <summary>
        ''' A nil element and a missing element both leave Data as Nothing, so Nothing alone does
        ''' not show which of the two the reply contained.
        ''' </summary>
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
    ''' GetInstanceWS returns this record directly rather than inside an envelope, so it has its own
    ''' Error and Success pair next to CodiceFiscale.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.9149"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WSB2BDelegaAdE")>  _
    Public Class B2BResposeInstance
        
        Private codiceFiscaleField As String
        
        Private errorField As String
        
        Private successField As Boolean
        
        Private successFieldSpecified As Boolean
        
        ''' <summary>
        ''' A nil or missing CodiceFiscale element both leave this property as Nothing.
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
        
        ''' <summary>
        ''' This flag belongs to the top-level result, so a GetInstanceWS caller checks it on the
        ''' returned object itself rather than on a wrapper.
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
End Namespace
