' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace demAnnullaErogato

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://annullaerogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class AnnullaErogatoRicevuta

        ''' <summary>
        ''' Order fixes the element sequence that the XmlSerializer writes and expects: nre first,
        ''' then codEsitoAnnullamento, then ElencoErroriRicette.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codEsitoAnnullamento As String

        ''' <summary>
        ''' Each erroreRicettaType element in the receipt becomes one entry of this array, and each
        ''' entry carries its own outcome fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ElencoErroriRicette As erroreRicettaType()
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class erroreRicettaType

        ''' <summary>
        ''' This type belongs to a different XML namespace from the receipt that contains it, and
        ''' its elements keep the order codEsito, esito, progPresc, tipoErrore.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class annullaErogatoRequest

        ''' <summary>
        ''' Because the contract is not wrapped, the message body is this single element in the
        ''' request schema namespace, with no extra wrapper element around it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://annullaerogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaErogatoRichiesta As AnnullaErogatoRichiesta
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class annullaErogatoResponse

        ''' <summary>
        ''' The response body is likewise the receipt element itself, read from the receipt schema
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://annullaerogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaErogatoRicevuta As AnnullaErogatoRicevuta
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class annullaErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of annullaErogatoPT)
        Implements annullaErogatoPT

        ''' <summary>
        ''' The binding and the endpoint come from the caller, so this client does not read them
        ''' from configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' This private explicit implementation of the service contract forwards the
        ''' message-contract request unchanged to the channel that ClientBase creates.
        ''' </summary>
        Private Function annullaErogatoPT_annullaErogato(ByVal request As annullaErogatoRequest) As annullaErogatoResponse Implements annullaErogatoPT.annullaErogato
            Return MyBase.Channel.annullaErogato(request)
        End Function

        ''' <summary>
        ''' Callers pass the bare richiesta. It is wrapped into annullaErogatoRequest, sent, and the
        ''' receipt is taken out of the response.
        ''' </summary>
        Public Function annullaErogato(ByVal AnnullaErogatoRichiesta As AnnullaErogatoRichiesta) As AnnullaErogatoRicevuta
            Dim inValue As New annullaErogatoRequest
            inValue.AnnullaErogatoRichiesta = AnnullaErogatoRichiesta
            ' The cast to annullaErogatoPT is needed to reach the private implementing method,
            ' because no public member of the class accepts annullaErogatoRequest.
            Return CType(Me, annullaErogatoPT).annullaErogato(inValue).AnnullaErogatoRicevuta
        End Function
    End Class

End Namespace
