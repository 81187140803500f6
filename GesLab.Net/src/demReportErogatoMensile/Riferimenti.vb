' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace demReportErogatoMensile

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://reporterogatomensilerichiesta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class ReportErogatoMensileRichiesta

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
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class ReportErogatoMensileRicevuta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsitoVisualizzazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property fileCSV As Byte()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ElencoErroriRicette As System.Collections.Generic.List(Of erroreRicettaType)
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
    Partial Public Class reportErogatoMensileRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://reporterogatomensilerichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public ReportErogatoMensileRichiesta As ReportErogatoMensileRichiesta
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class reportErogatoMensileResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://reporterogatomensilericevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public ReportErogatoMensileRicevuta As ReportErogatoMensileRicevuta
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class reportErogatoMensilePTClient
        Inherits System.ServiceModel.ClientBase(Of reportErogatoMensilePT)
        Implements reportErogatoMensilePT

        ''' <summary>
        ''' The binding and address come from the caller, so no configuration-file endpoint is
        ''' looked up. ClientBase opens the channel itself on first use, as in the other proxy
        ''' clients.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' ClientBase holds the channel factory and the channel for the client's lifetime.
            ' Closing or aborting them goes through ClientBase's Close and Abort, which nothing in
            ' this class calls.
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' This is a private, explicit implementation of the contract operation, reachable only
        ''' through a reportErogatoMensilePT reference. It passes the message contract to the
        ''' channel as is.
        ''' </summary>
        Private Function reportErogatoMensilePT_reportErogatoMensile(ByVal request As reportErogatoMensileRequest) As reportErogatoMensileResponse Implements reportErogatoMensilePT.reportErogatoMensile
            ' The call is synchronous and blocks until the SOAP reply has been read. WCF errors
            ' such as timeouts, communication failures or SOAP faults surface here as exceptions,
            ' and this class does not catch them.
            Return MyBase.Channel.reportErogatoMensile(request)
        End Function

        ''' <summary>
        ''' Wraps the caller's request and unwraps the receipt. annoMese is a plain string sent
        ''' exactly as written; nothing here checks its format.
        ''' </summary>
        Public Function reportErogatoMensile(ByVal ReportErogatoMensileRichiesta As ReportErogatoMensileRichiesta) As ReportErogatoMensileRicevuta
            ' A new message contract is built per call, so successive calls on the same client
            ' share no request state.
            Dim inValue As New reportErogatoMensileRequest
            ' The caller's object goes into the message as is. Its Order attributes fix the
            ' element sequence: pinCode, codiceRegioneErogatore, codiceAslErogatore,
            ' codiceSsaErogatore, annoMese.
            inValue.ReportErogatoMensileRichiesta = ReportErogatoMensileRichiesta
            ' The cast to the interface is the only way to reach the private implementation above,
            ' because the method accepting the message contract is not public.
            Dim retVal As reportErogatoMensileResponse = CType(Me, reportErogatoMensilePT).reportErogatoMensile(inValue)
            ' XmlSerializer decodes the base64 text of fileCSV into raw bytes, so the caller
            ' receives the file content, not text. ElencoErroriRicette is a List filled from the
            ' reply's repeated error elements.
            Return retVal.ReportErogatoMensileRicevuta
        End Function
    End Class

End Namespace
