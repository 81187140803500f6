' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace demVisualizzaErogato

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://visualizzaerogatorichiesta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class VisualizzaErogatoRichiesta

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
        Public Property nre As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property cfAssistito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property tipoOperazione As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://visualizzaerogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class VisualizzaErogatoRicevuta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codEsitoVisualizzazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property cfMedico1 As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codASLAo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property testata1 As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property cognNome As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property indirizzo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property oscuramDati As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property dataCompilazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property codAutenticazioneMedico As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property codAutenticazioneErogatore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property codEseNaz As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property codEsenzione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property codDiagnosi As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property descrizioneDiagnosi As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property statoProcesso As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property quotaFissa As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property franchigia As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property prescrizioneFruita As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property tipoErogazioneSpec As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property classePriorita As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property tipoVisita As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property ElencoDettagliPrescrVisualErogato As dettaglioPrescrizioneVisualErogatoType()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property ElencoErroriRicette As erroreRicettaType()
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class dettaglioPrescrizioneVisualErogatoType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property statoPresc As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codProdPrest As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property descrProdPrest As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codBranca As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property prezzo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property quantita As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property dataIniErog As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property prezzoRimborso As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property codPresidio As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property codReparto As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property codCatalogoPrescr As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property tipoAccesso As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property codNomenclNaz As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property garanziaTempiMax As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property dataPrenotazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property numeroNota As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property flagErog As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property codGruppoEquival As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property descrTestoLiberoNote As String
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
    Partial Public Class visualizzaErogatoRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://visualizzaerogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public VisualizzaErogatoRichiesta As VisualizzaErogatoRichiesta
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class visualizzaErogatoResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://visualizzaerogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public VisualizzaErogatoRicevuta As VisualizzaErogatoRicevuta
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class visualizzaErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of visualizzaErogatoPT)
        Implements visualizzaErogatoPT

        ''' <summary>
        ''' Builds the client from a caller-supplied binding and endpoint address, so no endpoint
        ''' section of the configuration file is read. ClientBase creates and opens the channel on
        ''' the first call through Channel. The binding passed here decides transport, security and
        ''' message limits for every later call. A reply carrying many detail rows must fit within
        ''' the binding's maximum received message size, which is 65,536 bytes by default on the
        ''' standard bindings.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' ClientBase holds the channel factory and the channel until Close or Abort is called
            ' on the client; nothing in this class calls either.
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' This is a private, explicit implementation of the synchronous contract operation. It can
        ''' be reached only through a visualizzaErogatoPT reference, as the public visualizzaErogato
        ''' below does.
        ''' </summary>
        Private Function visualizzaErogatoPT_visualizzaErogato(ByVal request As visualizzaErogatoRequest) As visualizzaErogatoResponse Implements visualizzaErogatoPT.visualizzaErogato
            ' Blocks until the SOAP reply has been read and deserialized. Timeouts, communication
            ' failures and SOAP faults raised by the service come out of this line as exceptions,
            ' and nothing in this class catches them.
            Return MyBase.Channel.visualizzaErogato(request)
        End Function

        ''' <summary>
        ''' This is the Task-returning form of the same operation, with the same message contract in
        ''' and out. It is reached through a visualizzaErogatoPT reference. The caller gets the
        ''' wrapper response, so the receipt must still be taken from its VisualizzaErogatoRicevuta
        ''' member.
        ''' </summary>
        Private Function visualizzaErogatoPT_visualizzaErogatoAsync(ByVal request As visualizzaErogatoRequest) As System.Threading.Tasks.Task(Of visualizzaErogatoResponse) Implements visualizzaErogatoPT.visualizzaErogatoAsync
            ' Starts the exchange on the channel and returns the Task right away, so the calling
            ' thread is not held while the reply is awaited.
            Return MyBase.Channel.visualizzaErogatoAsync(request)
        End Function

        ''' <summary>
        ''' This is the public synchronous entry point: it wraps the request, calls through the
        ''' interface and returns the receipt body. The request carries seven string fields written
        ''' in Order 0 to 6, from pinCode through tipoOperazione. A field left as Nothing is left
        ''' out of the XML, not sent empty.
        ''' </summary>
        Public Function visualizzaErogato(ByVal VisualizzaErogatoRichiesta As VisualizzaErogatoRichiesta) As VisualizzaErogatoRicevuta
            ' A new message contract is built per call, so successive calls on one client share no
            ' request state.
            Dim inValue As New visualizzaErogatoRequest
            ' With IsWrapped false, the request object becomes the direct child of the SOAP body,
            ' with no operation wrapper element around it. It is written as an element named
            ' VisualizzaErogatoRichiesta in the visualizzaerogatorichiesta namespace.
            inValue.VisualizzaErogatoRichiesta = VisualizzaErogatoRichiesta
            ' The cast is required because the method accepting visualizzaErogatoRequest is
            ' private and has a different name; the interface is the only route to it. Each detail
            ' row in the reply deserializes into dettaglioPrescrizioneVisualErogatoType, whose 19
            ' string fields, Order 0 to 18, are read in the tipodati namespace. The error type
            ' here is separate from the like-named classes of the other proxies, even though its
            ' four fields match.
            Dim retVal As visualizzaErogatoResponse = CType(Me, visualizzaErogatoPT).visualizzaErogato(inValue)
            ' Returns the receipt as read from the reply. Its 22 scalar fields, Order 0 to 21, are
            ' all strings, so dates, amounts and codes arrive as the text the service sent, and
            ' nothing here parses them. ElencoDettagliPrescrVisualErogato and ElencoErroriRicette
            ' are flat arrays built from repeated elements in document order. For example, a reply
            ' with two detail elements and one error element gives arrays of length 2 and 1. A
            ' reply with none of either leaves that property Nothing rather than an empty array.
            Return retVal.VisualizzaErogatoRicevuta
        End Function
    End Class

End Namespace
