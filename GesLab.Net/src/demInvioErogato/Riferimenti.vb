' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace demInvioErogato

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://invioerogatorichiesta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class InvioErogatoRichiesta

        ''' <summary>
        ''' Order values 0 to 9 fix the sequence in which XmlSerializer writes and expects these
        ''' elements. Once one serialized member carries Order, every serialized member of the class
        ''' must carry it too, so a new property needs its own Order number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property pinCode As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codiceRegioneErogatore As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property codiceAslErogatore As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codiceSsaErogatore As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property nre As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property cfAssistito As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property tipoOperazione As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property prescrizioneFruita As String

        ''' <summary>
        ''' Kept as a String, so the date text goes out exactly as the caller formats it; nothing
        ''' here parses or checks it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property dataSpedizione As String

        ''' <summary>
        ''' XmlElement on an array writes one repeated element per item, with no wrapper element
        ''' around them. An array of three details yields three sibling
        ''' ElencoDettagliPrescrInviiErogato elements, and Nothing yields none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ElencoDettagliPrescrInviiErogato As dettaglioPrescrizioneInviiErogatoType()
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class dettaglioPrescrizioneInviiErogatoType

        ''' <summary>
        ''' The fields of each detail are written in the tipodati namespace set on this class. The
        ''' ElencoDettagliPrescrInviiErogato element that encloses them stays in the request's
        ''' namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codProdPrest As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codProdPrestErog As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property descrProdPrestErog As String

        ''' <summary>
        ''' Price and quantity travel as text, so the decimal separator and the precision are
        ''' whatever the caller puts in the string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property prezzo As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property quantitaErogata As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property dataIniErog As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property dataFineErog As String
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://invioerogatoricevuta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class InvioErogatoRicevuta

        ''' <summary>
        ''' These fields are filled only by deserializing the service's reply; no code in this file
        ''' sets them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nre As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property codAutenticazione As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property dataInserimento As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property codEsitoInserimento As String

        ''' <summary>
        ''' Each error element in the reply becomes one array item, in document order. When the
        ''' reply holds none, the property is Nothing rather than an empty array, so a loop over it
        ''' needs a Nothing check first.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ElencoErroriRicette As erroreRicettaType()
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class erroreRicettaType

        ''' <summary>
        ''' This class is distinct from the like-named erroreRicettaType classes in the other proxy
        ''' namespaces, even though the XML shape matches. Instances cannot be passed between
        ''' proxies without copying their fields.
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
    Partial Public Class invioErogatoRequest

        ''' <summary>
        ''' With IsWrapped false on the class, this member sits directly in the SOAP body, with no
        ''' operation wrapper around it. It is written as an element named InvioErogatoRichiesta in
        ''' the request namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://invioerogatorichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InvioErogatoRichiesta As InvioErogatoRichiesta
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class invioErogatoResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://invioerogatoricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public InvioErogatoRicevuta As InvioErogatoRicevuta
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class invioErogatoPTClient
        Inherits System.ServiceModel.ClientBase(Of invioErogatoPT)
        Implements invioErogatoPT

        ''' <summary>
        ''' The binding and address are taken directly, so no endpoint section of the configuration
        ''' file is read. ClientBase opens the channel itself on the first use of Channel.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' This is a private, explicit interface implementation, so it can be reached only through
        ''' an invioErogatoPT reference. It hands the message unchanged to the WCF channel, which
        ''' blocks until the reply arrives or a communication, timeout or fault exception is thrown.
        ''' </summary>
        Private Function invioErogatoPT_invioErogato(ByVal request As invioErogatoRequest) As invioErogatoResponse Implements invioErogatoPT.invioErogato
            Return MyBase.Channel.invioErogato(request)
        End Function

        ''' <summary>
        ''' This is the public entry point. It wraps the caller's request object in the message
        ''' contract, calls through the interface and unwraps the receipt, so callers handle only
        ''' the XML types.
        ''' </summary>
        Public Function invioErogato(ByVal InvioErogatoRichiesta As InvioErogatoRichiesta) As InvioErogatoRicevuta
            Dim inValue As New invioErogatoRequest
            inValue.InvioErogatoRichiesta = InvioErogatoRichiesta
            ' The cast is needed because the method taking the request message is private and
            ' differently named; the interface is the only path to it.
            Return CType(Me, invioErogatoPT).invioErogato(inValue).InvioErogatoRicevuta
        End Function
    End Class

End Namespace
