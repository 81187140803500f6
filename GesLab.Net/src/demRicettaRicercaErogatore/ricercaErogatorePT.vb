' Declares a WCF client contract with four synchronous operations on one endpoint, each trading a
' richiesta type for the matching ricevuta type over XmlSerializer. Each Action is the contract
' namespace followed by the operation's own name. These Actions must all differ within the
' contract for WCF to load it.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demRicettaRicercaErogatore


Namespace demRicettaRicercaErogatore
    
    ''' <summary>
    ''' Namespace is the XML namespace of the messages. ConfigurationName is the value an endpoint's
    ''' contract entry names to bind to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://demricettaricercaerogatore.wsdl.dem.sanita.finanze.it", ConfigurationName:="demRicettaRicercaErogatore.ricercaErogatorePT")>  _
    Public Interface ricercaErogatorePT
        
        ''' <summary>
        ''' Takes a richiestaElencoRicette and returns a ricevutaElencoRicette. ReplyAction "*"
        ''' accepts any reply action, and a SOAP fault is raised as an exception instead.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettaricercaerogatore.wsdl.dem.sanita.finanze.it/elencoRicette", ReplyAction:="*")>  _
        Function elencoRicette(ByVal request As richiestaElencoRicette) As ricevutaElencoRicette
        
        ''' <summary>
        ''' Has the same shape as elencoRicette, with its own Action and its own request and receipt
        ''' types.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettaricercaerogatore.wsdl.dem.sanita.finanze.it/elencoStoricoNre", ReplyAction:="*")>  _
        Function elencoStoricoNre(ByVal request As richiestaElencoStoricoNre) As ricevutaElencoStoricoNre
        
        ''' <summary>
        ''' SupportFaults means fault details, like the bodies, are read with XmlSerializer.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettaricercaerogatore.wsdl.dem.sanita.finanze.it/visualizzaRicetta", ReplyAction:="*")>  _
        Function visualizzaRicetta(ByVal request As richiestaVisualizzaRicetta) As ricevutaVisualizzaRicetta
        
        ''' <summary>
        ''' Kept as a separate operation from visualizzaRicetta with bridator own Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettaricercaerogatore.wsdl.dem.sanita.finanze.it/visualizzaRicettaStorico", ReplyAction:="*")>  _
        Function visualizzaRicettaStorico(ByVal request As richiestaVisualizzaRicettaStorico) As ricevutaVisualizzaRicettaStorico
    End Interface
End Namespace
