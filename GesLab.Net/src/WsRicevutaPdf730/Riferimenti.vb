' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace WsRicevutaPdf730

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://ricevutapdf730.p730.sanita.sogei.it/", ConfigurationName:="WsRicevutaPdf730.RicevutaPdf730")>  _
    Public Interface RicevutaPdf730

        ''' <summary>
        ''' Request and response are unwrapped message contracts, so the datiInput element in the
        ''' ricevutapdf730 namespace is the whole body; XmlSerializerFormat follows the Order values
        ''' of the data classes, an empty SOAPAction is sent and a reply with any action is
        ''' accepted.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function RicevutaPdf(ByVal request As RicevutaPdfRequest) As RicevutaPdfResponse
    End Interface

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf730.p730.sanita.sogei.it/")>  _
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf730.p730.sanita.sogei.it/")>  _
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf730.p730.sanita.sogei.it/")>  _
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutapdf730.p730.sanita.sogei.it/")>  _
    Partial Public Class datiOutputEsitiPositiviDettagliEsito

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property protocollo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property pdf As Byte()
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class RicevutaPdfRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ricevutapdf730.p730.sanita.sogei.it/", Order:=0)>  _
        Public DatiInputRichiesta As datiInput
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class RicevutaPdfResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ricevutapdf730.p730.sanita.sogei.it/", Order:=0)>  _
        Public DatiOutputRichiesta As datiOutput
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class RicevutaPdf730Client
        Inherits System.ServiceModel.ClientBase(Of RicevutaPdf730)
        Implements RicevutaPdf730

        ''' <summary>
        ''' Binding and address come from code, with nothing read from the application
        ''' configuration; the caller must pair them, since a binding using transport security needs
        ''' an https address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Implements the interface operation under a long name, leaving the short name RicevutaPdf
        ''' to the unwrapping helper; it passes the full request message to the channel and returns
        ''' the full response.
        ''' </summary>
        Public Function WsRicevutaPdf730_RicevutaPdf730_RicevutaPdf(ByVal request As RicevutaPdfRequest) As RicevutaPdfResponse Implements RicevutaPdf730.RicevutaPdf
            ' The channel is opened on first use; faults and transport errors are raised as
            ' exceptions, and a client whose channel has faulted cannot be reused for further
            ' calls.
            Return MyBase.Channel.RicevutaPdf(request)
        End Function

        ''' <summary>
        ''' Takes the inner datiInput, with pinCode and protocollo, builds the request around it,
        ''' sends it through the interface and returns only the datiOutput.
        ''' </summary>
        Public Function RicevutaPdf(ByVal DatiInputRichiesta As datiInput) As datiOutput
            ' A new request object is made on each call, so the client instance keeps no per-call
            ' state.
            Dim inValue As New RicevutaPdfRequest
            inValue.DatiInputRichiesta = DatiInputRichiesta
            ' Without the cast, RicevutaPdf on the class would mean this helper, which expects
            ' datiInput; through the interface the name reaches the operation above.
            Dim retVal As RicevutaPdfResponse = CType(Me, RicevutaPdf730).RicevutaPdf(inValue)
            ' Nothing comes back when the reply has no output element; otherwise esitoChiamata
            ' holds the outcome code and esitiPositivi.dettagliEsito carries the protocollo and
            ' the pdf as bytes already decoded from base64 by the serializer.
            Return retVal.DatiOutputRichiesta
        End Function
    End Class

End Namespace
