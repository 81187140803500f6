' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace fseComunicazioneMetadati

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://comunicazionemetadatirichiesta.xsd.fse.ini.finanze.it")>  _
    Partial Public Class ComunicazioneMetadatiRichiesta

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
        Public Property ContestoOperativo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TipoAttivita As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property IdentificativoAssistito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property IdentificativoApplicativoRichiedente As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property FornitoreApplicativoRichiedente As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property VersioneApplicativoRichiedente As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property PresaInCarico As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Metadato As metadatoType()

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property documento As Byte()
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://comunicazionemetadatiricevuta.xsd.fse.ini.finanze.it")>  _
    Partial Public Class ComunicazioneMetadatiRicevuta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Esito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IdentificativoDocumento As String()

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
    Partial Public Class metadatoType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TipologiaStrutturaProdDoc As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TipoMime As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LivelloConfidenzialita As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property RegoleAccesso As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property TipologiaDocumentoAlto As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TipologiaDocumentoMedio As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property TipologiaDocumentoBasso As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property RiferimentoDocumento As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DataValidazioneDocumento As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property RuoloAutore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property IstituzioneAutore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property CodiceFiscaleAutore As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property AssettoOrganizzativo As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property TipoAttivitaClinica As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property DataInizioPrestazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property DataFinePrestazione As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property DocumentoFirmato As String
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
    Partial Public Class comunicazioneMetadatiRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://comunicazionemetadatirichiesta.xsd.fse.ini.finanze.it", Order:=0)>  _
        Public ComunicazioneMetadatiRichiesta As ComunicazioneMetadatiRichiesta
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class comunicazioneMetadatiResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://comunicazionemetadatiricevuta.xsd.fse.ini.finanze.it", Order:=0)>  _
        Public ComunicazioneMetadatiRicevuta As ComunicazioneMetadatiRicevuta
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class comunicazioneMetadatiPTClient
        Inherits System.ServiceModel.ClientBase(Of comunicazioneMetadatiPT)
        Implements comunicazioneMetadatiPT

        ''' <summary>
        ''' Builds the client from an explicit binding and endpoint address. No named endpoint
        ''' configuration is consulted, so the caller is responsible for security and message size
        ''' settings in the binding.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' ClientBase keeps both values and opens the channel from them later.
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Private implementation of comunicazioneMetadatiPT.comunicazioneMetadati. The wrapped
        ''' request goes to the ClientBase channel unchanged, and the channel's response comes back
        ''' unchanged. It can only be reached through the interface, which is why
        ''' comunicazioneMetadati casts Me before calling.
        ''' </summary>
        Private Function comunicazioneMetadatiPT_comunicazioneMetadati(ByVal request As comunicazioneMetadatiRequest) As comunicazioneMetadatiResponse Implements comunicazioneMetadatiPT.comunicazioneMetadati
            ' The channel opens on the first call. Network errors, timeouts and SOAP faults come
            ' out of here as exceptions, not inside the returned object.
            Return MyBase.Channel.comunicazioneMetadati(request)
        End Function

        ''' <summary>
        ''' Task-based form of the same operation. The task is returned without awaiting it, so the
        ''' caller sees any failure only when it awaits the task or reads its result.
        ''' </summary>
        Private Function comunicazioneMetadatiPT_comunicazioneMetadatiAsync(ByVal request As comunicazioneMetadatiRequest) As System.Threading.Tasks.Task(Of comunicazioneMetadatiResponse) Implements comunicazioneMetadatiPT.comunicazioneMetadatiAsync
            ' The request object is passed through as it is.
            Return MyBase.Channel.comunicazioneMetadatiAsync(request)
        End Function

        ''' <summary>
        ''' Synchronous entry point used by the program. The request it receives carries the sender
        ''' details (user, organisation, structure, role, context, activity type, patient and
        ''' requesting application), the PresaInCarico flag, the Metadato array describing the
        ''' document, and the document itself in documento. Because documento is a Byte array,
        ''' XmlSerializer writes it as base64 text, so the message grows by about a third over the
        ''' raw file size. The binding must allow a message that large.
        ''' </summary>
        Public Function comunicazioneMetadati(ByVal richiesta As ComunicazioneMetadatiRichiesta) As ComunicazioneMetadatiRicevuta
            ' The message contract is unwrapped: the body holds the ComunicazioneMetadatiRichiesta
            ' element itself, in the comunicazionemetadatirichiesta namespace.
            Dim inValue As New comunicazioneMetadatiRequest
            ' Only a reference to the request is stored, so the caller's object is what gets
            ' serialized when the send happens.
            inValue.ComunicazioneMetadatiRichiesta = richiesta
            ' The cast reaches the Private interface method above. The call blocks until the
            ' receipt is deserialized or an exception is raised.
            Dim retVal As comunicazioneMetadatiResponse = CType(Me, comunicazioneMetadatiPT).comunicazioneMetadati(inValue)
            ' Returns the receipt, with Esito, the assigned IdentificativoDocumento array and
            ' ElencoErrori. A rejection arrives here as data and must be checked by the caller. If
            ' the body lacks the receipt element, the result is Nothing.
            Return retVal.ComunicazioneMetadatiRicevuta
        End Function
    End Class

End Namespace
