' Declares a WCF client contract with five synchronous operations that all go through one
' endpoint, each sending a richiesta type and returning the matching ricevuta type. Every
' operation uses XmlSerializer and its own Action URI, made of the contract namespace followed by
' the operation name. No Task-based forms are declared, so each call blocks until its reply or
' fault arrives. The contract itself imposes no order of calls.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demRicettaDifferita


Namespace demRicettaDifferita
    
    ''' <summary>
    ''' ConfigurationName must match the contract named by the endpoint entry that a client built on
    ''' this interface loads. Namespace is the XML namespace of every message in the contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://demricettadifferita.wsdl.dem.sanita.finanze.it", ConfigurationName:="demRicettaDifferita.ricettaDifferitaPT")>  _
    Public Interface ricettaDifferitaPT
        
        ''' <summary>
        ''' Sends a richiestaInvioSegnalazione and waits for a ricevutaInvioSegnalazione.
        ''' ReplyAction "*" leaves the reply's action unchecked.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettadifferita.wsdl.dem.sanita.finanze.it/invioSegnalazione", ReplyAction:="*")>  _
        Function invioSegnalazione(ByVal request As richiestaInvioSegnalazione) As ricevutaInvioSegnalazione
        
        ''' <summary>
        ''' Uses XmlSerializer like bridator siblings, so request and receipt types follow XML
        ''' serialization rules.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettadifferita.wsdl.dem.sanita.finanze.it/ricercaSegnalazioni", ReplyAction:="*")>  _
        Function ricercaSegnalazioni(ByVal request As richiestaRicercaSegnalazioni) As ricevutaRicercaSegnalazioni
        
        ''' <summary>
        ''' invioErogatoDiff lives here, while annullaErogatoDiff has bridator own contract and
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettadifferita.wsdl.dem.sanita.finanze.it/invioErogatoDiff", ReplyAction:="*")>  _
        Function invioErogatoDiff(ByVal request As richiestaInvioErogatoDiff) As ricevutaInvioErogatoDiff
        
        ''' <summary>
        ''' Follows the same pattern, with an Action ending in ricercaErogatoDiff. A SOAP fault
        ''' reply raises an exception instead of returning a receipt.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettadifferita.wsdl.dem.sanita.finanze.it/ricercaErogatoDiff", ReplyAction:="*")>  _
        Function ricercaErogatoDiff(ByVal request As richiestaRicercaErogatoDiff) As ricevutaRicercaErogatoDiff
        
        ''' <summary>
        ''' Returns a ricevutaVisualizzaErogatoDiff. Like the other four, its Action must stay
        ''' unique within the contract, or WCF cannot build the contract.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demricettadifferita.wsdl.dem.sanita.finanze.it/visualizzaErogatoDiff", ReplyAction:="*")>  _
        Function visualizzaErogatoDiff(ByVal request As richiestaVisualizzaErogatoDiff) As ricevutaVisualizzaErogatoDiff
    End Interface
End Namespace
