' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace demRicevuteSac

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutesacrichiesta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class RicevuteSacRichiesta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property annoMese As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property tipoOperazione As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ricevutesacricevuta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class RicevuteSacRisposta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property zipRicevutaTransazioni As Byte()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property zipRicevutaOperazioni As Byte()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property zipCsvTransazioni As Byte()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property zipCsvOperazioni As Byte()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ElencoErrori As System.Collections.Generic.List(Of erroreRicettaType)
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class erroreRicettaType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ricevuteSacRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ricevutesacrichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public RicevuteSacRichiesta As RicevuteSacRichiesta
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ricevuteSacResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://ricevutesacricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public RicevuteSacRisposta As RicevuteSacRisposta
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ricevuteSacPTClient
        Inherits System.ServiceModel.ClientBase(Of ricevuteSacPT)
        Implements ricevuteSacPT

        ''' <summary>
        ''' As in the other proxies, the binding and endpoint address are passed in, so no
        ''' configuration-file lookup takes place. ClientBase opens the channel on the first call.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' This is a private, explicit implementation of the synchronous contract operation,
        ''' reachable only by casting the client to ricevuteSacPT.
        ''' </summary>
        Private Function ricevuteSacPT_ricevuteSac(ByVal request As ricevuteSacRequest) As ricevuteSacResponse Implements ricevuteSacPT.ricevuteSac
            ' Blocks until the reply has been read; any timeout, communication failure or SOAP
            ' fault propagates from here as an exception.
            Return MyBase.Channel.ricevuteSac(request)
        End Function

        ''' <summary>
        ''' This is the Task-returning counterpart of the operation above and sends the same message
        ''' contract. It is reached through a ricevuteSacPT reference, and its result still wraps
        ''' RicevuteSacRisposta inside ricevuteSacResponse.
        ''' </summary>
        Private Function ricevuteSacPT_ricevuteSacAsync(ByVal request As ricevuteSacRequest) As System.Threading.Tasks.Task(Of ricevuteSacResponse) Implements ricevuteSacPT.ricevuteSacAsync
            ' Awaiting the returned Task yields the response message, whose body member must then
            ' be read to get the reply.
            Return MyBase.Channel.ricevuteSacAsync(request)
        End Function

        ''' <summary>
        ''' This is the synchronous entry point: it wraps the caller's request, calls through the
        ''' interface and returns the response body. The reply holds four separate byte arrays, each
        ''' decoded from base64 text by XmlSerializer. A byte-array element missing from the reply
        ''' leaves its property as Nothing.
        ''' </summary>
        Public Function ricevuteSac(ByVal RicevuteSacRichiesta As RicevuteSacRichiesta) As RicevuteSacRisposta
            ' A fresh ricevuteSacRequest is built per call, so nothing is kept on the client
            ' between calls.
            Dim inValue As New ricevuteSacRequest
            ' The request's six fields are written in Order 0 to 5, from pinCode through
            ' tipoOperazione. A field left as Nothing is omitted from the XML rather than sent
            ' empty.
            inValue.RicevuteSacRichiesta = RicevuteSacRichiesta
            ' Casting Me to the interface is required because the method taking ricevuteSacRequest
            ' is private and differently named.
            Dim retVal As ricevuteSacResponse = CType(Me, ricevuteSacPT).ricevuteSac(inValue)
            ' ElencoErrori is a List of this namespace's own erroreRicettaType. That type is
            ' separate from the like-named classes of the other proxies, despite having identical
            ' fields.
            Return retVal.RicevuteSacRisposta
        End Function
    End Class

End Namespace
