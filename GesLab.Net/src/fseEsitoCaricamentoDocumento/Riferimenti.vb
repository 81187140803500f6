' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace fseEsitoCaricamentoDocumento

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitocaricamentodocumentorichiesta.xsd.fse.ini.finanze.it")>  _
    Partial Public Class EsitoCaricamentoDocumentoRichiesta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IdentificativoUtente As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IdentificativoOrganizzazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StrutturaUtente As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property RuoloUtente As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property IdentificativiTemporaneiDocumenti As String()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DataRicercaDA As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DataRicercaA As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://esitocaricamentodocumentoricevuta.xsd.fse.ini.finanze.it")>  _
    Partial Public Class EsitoCaricamentoDocumentoRicevuta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Esito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EsitoCaricamentoDocumento As esitoCaricamentoDocumentoType()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ElencoErrori As erroreType()
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.fse.ini.finanze.it")>  _
    Partial Public Class esitoCaricamentoDocumentoType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IdentificativoTemporaneo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property StatoElaborazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property IdentificativoDocumento As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property MotivazioneScarto As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.fse.ini.finanze.it")>  _
    Partial Public Class erroreType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property tipoErrore As String
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class esitoCaricamentoDocumentoRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://esitocaricamentodocumentorichiesta.xsd.fse.ini.finanze.it", Order:=0)>  _
        Public EsitoCaricamentoDocumentoRichiesta As EsitoCaricamentoDocumentoRichiesta
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class esitoCaricamentoDocumentoResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://esitocaricamentodocumentoricevuta.xsd.fse.ini.finanze.it", Order:=0)>  _
        Public EsitoCaricamentoDocumentoRicevuta As EsitoCaricamentoDocumentoRicevuta
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class esitoCaricamentoDocumentoPTClient
        Inherits System.ServiceModel.ClientBase(Of esitoCaricamentoDocumentoPT)
        Implements esitoCaricamentoDocumentoPT

        ''' <summary>
        ''' The caller supplies the binding and endpoint address, and ClientBase builds its channel
        ''' from them rather than from a named configuration entry.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Both values pass straight to ClientBase.
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Private implementation of esitoCaricamentoDocumentoPT.esitoCaricamentoDocumento. The
        ''' wrapped request goes unchanged to the ClientBase channel. It can only be reached by
        ''' casting the client to the interface.
        ''' </summary>
        Private Function esitoCaricamentoDocumentoPT_esitoCaricamentoDocumento(ByVal request As esitoCaricamentoDocumentoRequest) As esitoCaricamentoDocumentoResponse Implements esitoCaricamentoDocumentoPT.esitoCaricamentoDocumento
            ' Communication errors and SOAP faults surface as exceptions from this call.
            Return MyBase.Channel.esitoCaricamentoDocumento(request)
        End Function

        ''' <summary>
        ''' Asynchronous variant. The channel's task is returned without awaiting it, so any error
        ''' appears only when the task is awaited.
        ''' </summary>
        Private Function esitoCaricamentoDocumentoPT_esitoCaricamentoDocumentoAsync(ByVal request As esitoCaricamentoDocumentoRequest) As System.Threading.Tasks.Task(Of esitoCaricamentoDocumentoResponse) Implements esitoCaricamentoDocumentoPT.esitoCaricamentoDocumentoAsync
            ' The request is forwarded as it is.
            Return MyBase.Channel.esitoCaricamentoDocumentoAsync(request)
        End Function

        ''' <summary>
        ''' Synchronous entry point. It sends the user's identity, structure and role, together with
        ''' a list of temporary identifiers (IdentificativiTemporaneiDocumenti) and/or the
        ''' DataRicercaDA to DataRicercaA range as strings, to ask the outcome of earlier uploads.
        ''' The receipt holds an overall Esito, one EsitoCaricamentoDocumento entry per document,
        ''' and ElencoErrori.
        ''' </summary>
        Public Function esitoCaricamentoDocumento(ByVal richiesta As EsitoCaricamentoDocumentoRichiesta) As EsitoCaricamentoDocumentoRicevuta
            ' With IsWrapped:=false, the request element sits directly in the SOAP body in the
            ' esitocaricamentodocumentorichiesta namespace.
            Dim inValue As New esitoCaricamentoDocumentoRequest
            ' The request is stored by reference and serialized when the call is sent.
            inValue.EsitoCaricamentoDocumentoRichiesta = richiesta
            ' The cast is needed to reach the Private implementation. The call blocks until the
            ' receipt arrives or an exception is raised.
            Dim retVal As esitoCaricamentoDocumentoResponse = CType(Me, esitoCaricamentoDocumentoPT).esitoCaricamentoDocumento(inValue)
            ' Each returned entry pairs an IdentificativoTemporaneo with its StatoElaborazione,
            ' plus either the final IdentificativoDocumento or a MotivazioneScarto. The result is
            ' Nothing when the body carries no receipt element.
            Return retVal.EsitoCaricamentoDocumentoRicevuta
        End Function
    End Class

End Namespace
