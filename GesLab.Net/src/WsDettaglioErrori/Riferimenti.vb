' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace WsDettaglioErrori

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://dettaglioerrori730.p730.sanita.sogei.it/", ConfigurationName:="WsDettaglioErrori.DettaglioErrori730")>  _
    Public Interface DettaglioErrori730

        ''' <summary>
        ''' Request and response are unwrapped message contracts, so the datiInput element, in the
        ''' dettaglioerrori730 namespace, is itself the body content with no operation wrapper;
        ''' XmlSerializerFormat applies the Order values of datiInput and datiOutput. Action ""
        ''' sends an empty SOAPAction and any reply action is accepted.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function DettaglioErrori(ByVal request As DettaglioErroriRequest) As DettaglioErroriResponse
    End Interface

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dettaglioerrori730.p730.sanita.sogei.it/")>  _
    Partial Public Class datiInput

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property protocollo As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dettaglioerrori730.p730.sanita.sogei.it/")>  _
    Partial Public Class datiOutput

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property esitoChiamata As Integer

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esitiPositivi As datiOutputEsitiPositivi
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dettaglioerrori730.p730.sanita.sogei.it/")>  _
    Partial Public Class datiOutputEsitiPositivi

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property dettagliEsito As datiOutputEsitiPositiviDettagliEsito
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://dettaglioerrori730.p730.sanita.sogei.it/")>  _
    Partial Public Class datiOutputEsitiPositiviDettagliEsito

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property protocollo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property csv As Byte()
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DettaglioErroriRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://dettaglioerrori730.p730.sanita.sogei.it/", Order:=0)>  _
        Public DatiInputRichiesta As datiInput
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class DettaglioErroriResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://dettaglioerrori730.p730.sanita.sogei.it/", Order:=0)>  _
        Public DatiOutputRichiesta As datiOutput
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class DettaglioErrori730Client
        Inherits System.ServiceModel.ClientBase(Of DettaglioErrori730)
        Implements DettaglioErrori730

        ''' <summary>
        ''' Builds the client from a named endpoint section of the application configuration, with
        ''' remoteAddress replacing the address found there.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The string is turned into an EndpointAddress here, so an invalid URI fails at
            ' construction rather than at the first call.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Builds the client entirely from code: the caller supplies binding and address, and no
        ''' configuration section is read.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' The interface operation is implemented under this long name so that the short name
        ''' DettaglioErrori stays free for the helper below; it returns the whole response message
        ''' and is what the helper reaches through the interface.
        ''' </summary>
        Public Function WsDettaglioErrori_DettaglioErrori730_DettaglioErrori(ByVal request As DettaglioErroriRequest) As DettaglioErroriResponse Implements DettaglioErrori730.DettaglioErrori
            ' Forwards to the channel that ClientBase opens on first use; SOAP faults and
            ' transport failures come back as exceptions, not as a response.
            Return MyBase.Channel.DettaglioErrori(request)
        End Function

        ''' <summary>
        ''' Convenience call that takes and returns only the inner data: it wraps
        ''' DatiInputRichiesta, carrying pinCode and protocollo, into a new request, sends it and
        ''' returns the datiOutput from the response.
        ''' </summary>
        Public Function DettaglioErrori(ByVal DatiInputRichiesta As datiInput) As datiOutput
            Dim inValue As New DettaglioErroriRequest
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' The cast is needed because on the class itself the name DettaglioErrori refers to
            ' this helper, which takes datiInput; through the interface it resolves to the
            ' operation implemented above.
            Dim retVal As DettaglioErroriResponse = CType(Me, DettaglioErrori730).DettaglioErrori(inValue)
            ' If the reply body lacks the output element the result is Nothing; otherwise the
            ' caller reads esitoChiamata and, under esitiPositivi.dettagliEsito, the protocollo
            ' and the csv as bytes already decoded from base64 by the serializer.
            Return retVal.DatiOutputRichiesta
        End Function
    End Class

End Namespace
