' Classi del proxy del servizio (richiesta, risposta, client), con i soli membri usati dal programma
Namespace fseCancellazioneMetadati

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cancellazionemetadatirichiesta.xsd.fse.ini.finanze.it")>  _
    Partial Public Class CancellazioneMetadatiRichiesta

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
        Public Property IdentificativoDocumento As String()
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cancellazionemetadatiricevuta.xsd.fse.ini.finanze.it")>  _
    Partial Public Class CancellazioneMetadatiRicevuta

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Esito As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ElencoErrori As erroreType()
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
    Partial Public Class cancellazioneMetadatiRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cancellazionemetadatirichiesta.xsd.fse.ini.finanze.it", Order:=0)>  _
        Public CancellazioneMetadatiRichiesta As CancellazioneMetadatiRichiesta
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class cancellazioneMetadatiResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://cancellazionemetadatiricevuta.xsd.fse.ini.finanze.it", Order:=0)>  _
        Public CancellazioneMetadatiRicevuta As CancellazioneMetadatiRicevuta
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class cancellazioneMetadatiPTClient
        Inherits System.ServiceModel.ClientBase(Of cancellazioneMetadatiPT)
        Implements cancellazioneMetadatiPT

        ''' <summary>
        ''' The binding and the endpoint address passed in decide how and where ClientBase opens its
        ''' channel, so no endpoint is looked up by name.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Hands both values straight to ClientBase.
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Implements the cancellazioneMetadatiPT contract by passing the wrapped request unchanged
        ''' to the channel that ClientBase opens, and returning whatever the service answers.
        ''' Because it is Private, it can only be reached by casting the client to the interface, as
        ''' cancellazioneMetadati does below.
        ''' </summary>
        Private Function cancellazioneMetadatiPT_cancellazioneMetadati(ByVal request As cancellazioneMetadatiRequest) As cancellazioneMetadatiResponse Implements cancellazioneMetadatiPT.cancellazioneMetadati
            ' Channel is opened on first use. Transport errors and SOAP faults come out of this
            ' call as exceptions.
            Return MyBase.Channel.cancellazioneMetadati(request)
        End Function

        ''' <summary>
        ''' Asynchronous form of the same call. It returns the channel's task without awaiting it,
        ''' so a failure shows up when the caller awaits or reads the task, not here.
        ''' </summary>
        Private Function cancellazioneMetadatiPT_cancellazioneMetadatiAsync(ByVal request As cancellazioneMetadatiRequest) As System.Threading.Tasks.Task(Of cancellazioneMetadatiResponse) Implements cancellazioneMetadatiPT.cancellazioneMetadatiAsync
            ' The request object goes through exactly as it is passed in.
            Return MyBase.Channel.cancellazioneMetadatiAsync(request)
        End Function

        ''' <summary>
        ''' Entry point for the program. It takes the plain request with user, organisation, role,
        ''' context, patient, the requesting application and the document identifiers. It wraps that
        ''' request in the unwrapped message contract, sends it synchronously, and then unwraps the
        ''' receipt. The caller must read Esito and ElencoErrori on the result, because a refusal
        ''' arrives as an ordinary receipt rather than as an exception.
        ''' </summary>
        Public Function cancellazioneMetadati(ByVal richiesta As CancellazioneMetadatiRichiesta) As CancellazioneMetadatiRicevuta
            ' IsWrapped:=false puts the request element directly in the SOAP body, in the
            ' namespace of cancellazionemetadatirichiesta, with no extra operation element around
            ' it.
            Dim inValue As New cancellazioneMetadatiRequest
            ' The request is stored by reference, so later changes to the same object before the
            ' send would be sent too.
            inValue.CancellazioneMetadatiRichiesta = richiesta
            ' The cast is needed because the implementing method is Private. The call runs through
            ' the path above to the channel and blocks until the receipt arrives or an exception
            ' is raised.
            Dim retVal As cancellazioneMetadatiResponse = CType(Me, cancellazioneMetadatiPT).cancellazioneMetadati(inValue)
            ' If the response body has no receipt element, this returns Nothing. The caller then
            ' has no Esito to check.
            Return retVal.CancellazioneMetadatiRicevuta
        End Function
    End Class

End Namespace
