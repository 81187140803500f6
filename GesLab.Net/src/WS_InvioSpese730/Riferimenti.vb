' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace WS_InvioSpese730

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/", ConfigurationName:="WS_InvioSpese730.InvioTelematicoSS730pMtom")>  _
    Public Interface InvioTelematicoSS730pMtom

        ''' <summary>
        ''' XmlSerializerFormat makes the Order values on the XmlElement attributes of proprietario
        ''' and ricevutaInvio decide child order, and SupportFaults lets declared SOAP faults be
        ''' read. Action "" sends an empty SOAPAction and ReplyAction "*" accepts a reply with any
        ''' action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function inviaFileMtom(ByVal request As inviaFileMtomRequest) As inviaFileMtomResponse
    End Interface

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/")>  _
    Partial Public Class proprietario

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codiceRegione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceAsl As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceSSA As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property cfProprietario As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/")>  _
    Partial Public Class ricevutaInvio

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codiceEsito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property descrizioneEsito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property idErrore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property dataAccoglienza As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property protocollo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property nomeFileAllegato As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="inviaFileMtom", WrapperNamespace:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/", IsWrapped:=true)>  _
    Partial Public Class inviaFileMtomRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public nomeFileAllegato As String

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=1)>  _
        Public pincodeInvianteCifrato As String

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=2)>  _
        Public datiProprietario As proprietario

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=3)>  _
        Public documento As Byte()

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=4)>  _
        Public opzionale1 As String

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=5)>  _
        Public opzionale2 As String

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=6)>  _
        Public opzionale3 As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="inviaFileMtomResponse", WrapperNamespace:="http://ejb.invioTelematicoSS730p.sanita.finanze.it/", IsWrapped:=true)>  _
    Partial Public Class inviaFileMtomResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="", Order:=0)>  _
        Public [return] As ricevutaInvio
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class InvioTelematicoSS730pMtomClient
        Inherits System.ServiceModel.ClientBase(Of InvioTelematicoSS730pMtom)
        Implements InvioTelematicoSS730pMtom

        ''' <summary>
        ''' Takes the binding from the named endpoint section of the application configuration and
        ''' replaces its address with remoteAddress, so the target can be chosen at run time while
        ''' the binding stays in configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The string address is turned into an EndpointAddress here, so a value that is not a
            ' valid absolute URI fails at construction, before any call is made.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' The request is wrapped in an inviaFileMtom element whose children carry no namespace, in
        ''' Order 0 to 6: file name, encrypted pincode, owner data, document bytes and the three
        ''' optional strings. The document bytes travel as base64 text or as an MTOM attachment
        ''' depending on the encoder of the configured binding. The receipt comes back in the
        ''' response's [return] field; no helper unwraps it, so callers read codiceEsito, protocollo
        ''' and the other receipt fields from there.
        ''' </summary>
        Public Function inviaFileMtom(ByVal request As inviaFileMtomRequest) As inviaFileMtomResponse Implements InvioTelematicoSS730pMtom.inviaFileMtom
            ' ClientBase opens the channel on first use; SOAP faults and transport failures are
            ' raised as exceptions rather than returned, and a client whose channel has faulted
            ' cannot be used for further calls.
            Return MyBase.Channel.inviaFileMtom(request)
        End Function
    End Class

End Namespace
