' Connects the request and receipt classes to WCF: two message contracts each carry one body
' element, and annullaErogatoDiffPTClient sends them over a channel for the annullaErogatoDiffPT
' contract. A call to annullaErogatoDiff wraps the request, passes through the interface
' implementation to Channel.annullaErogatoDiff, and unwraps the receipt. The endpoint used depends
' on the constructor chosen and on the configuration entry it names.
Namespace demAnnullaErogatoDiff
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class richiestaAnnullaErogatoDiff
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://annullaerogatodiffrichiesta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaErogatoDiffRichiesta As GesLab.Net.demAnnullaErogatoDiff.AnnullaErogatoDiffRichiesta
        
        '''<remarks/>
        Public Sub New()
            ' Because the contract is unwrapped, the SOAP body holds the
            ' AnnullaErogatoDiffRichiesta element itself, in its own namespace, with no enclosing
            ' operation element.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal AnnullaErogatoDiffRichiesta As GesLab.Net.demAnnullaErogatoDiff.AnnullaErogatoDiffRichiesta)
            MyBase.New
            Me.AnnullaErogatoDiffRichiesta = AnnullaErogatoDiffRichiesta
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ricevutaAnnullaErogatoDiff
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://annullaerogatodiffricevuta.xsd.dem.sanita.finanze.it", Order:=0)>  _
        Public AnnullaErogatoDiffRicevuta As GesLab.Net.demAnnullaErogatoDiff.AnnullaErogatoDiffRicevuta
        
        '''<remarks/>
        Public Sub New()
            ' The receipt element must sit directly in the reply body in the ricevuta namespace;
            ' if it is absent, this field stays Nothing.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal AnnullaErogatoDiffRicevuta As GesLab.Net.demAnnullaErogatoDiff.AnnullaErogatoDiffRicevuta)
            MyBase.New
            Me.AnnullaErogatoDiffRicevuta = AnnullaErogatoDiffRicevuta
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class annullaErogatoDiffPTClient
        Inherits System.ServiceModel.ClientBase(Of GesLab.Net.demAnnullaErogatoDiff.annullaErogatoDiffPT)
        Implements GesLab.Net.demAnnullaErogatoDiff.annullaErogatoDiffPT
        
        '''<remarks/>
        Public Sub New()
            ' With no arguments, ClientBase looks up the endpoint for this contract in the
            ' application configuration and throws InvalidOperationException when none matches.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Binding and address are given in code, so no configuration entry is read.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function demAnnullaErogatoDiff_annullaErogatoDiffPT_annullaErogatoDiff(ByVal request As GesLab.Net.demAnnullaErogatoDiff.richiestaAnnullaErogatoDiff) As GesLab.Net.demAnnullaErogatoDiff.ricevutaAnnullaErogatoDiff
            ' Faults and communication errors from the service surface here as exceptions, and
            ' nothing in this class catches them.
            Return MyBase.Channel.annullaErogatoDiff(request)
        End Function
        
        ''' <summary>
        ''' This is an explicit interface implementation: it is private, so it is reached only by
        ''' casting to annullaErogatoDiffPT, and it just forwards to the public method above.
        ''' </summary>
        Private Function GesLab_Net_demAnnullaErogatoDiff_annullaErogatoDiffPT_annullaErogatoDiff(ByVal request As GesLab.Net.demAnnullaErogatoDiff.richiestaAnnullaErogatoDiff) As GesLab.Net.demAnnullaErogatoDiff.ricevutaAnnullaErogatoDiff Implements annullaErogatoDiffPT.annullaErogatoDiff
            Return Me.demAnnullaErogatoDiff_annullaErogatoDiffPT_annullaErogatoDiff(request)
        End Function

        Public Function annullaErogatoDiff(ByVal AnnullaErogatoDiffRichiesta As AnnullaErogatoDiffRichiesta) As AnnullaErogatoDiffRicevuta
            ' The channel expects the message contract shape, so the plain request is wrapped
            ' before the call.
            Dim inValue As richiestaAnnullaErogatoDiff = New richiestaAnnullaErogatoDiff
            inValue.AnnullaErogatoDiffRichiesta = AnnullaErogatoDiffRichiesta
            ' Casting Me to annullaErogatoDiffPT routes the call through the private
            ' implementation, then the public method, then Channel.
            Dim retVal As ricevutaAnnullaErogatoDiff = CType(Me, annullaErogatoDiffPT).annullaErogatoDiff(inValue)
            ' If the reply body lacked the receipt element, this returns Nothing, so callers must
            ' check before reading codEsitoAnnullamento.
            Return retVal.AnnullaErogatoDiffRicevuta
        End Function
    End Class
    
End Namespace
