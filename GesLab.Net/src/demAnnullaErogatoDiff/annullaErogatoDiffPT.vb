' Declares the one-operation WCF client contract for annullaErogatoDiff, which takes a
' richiestaAnnullaErogatoDiff and returns a ricevutaAnnullaErogatoDiff.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demAnnullaErogatoDiff


Namespace demAnnullaErogatoDiff
    
    ''' <summary>
    ''' Namespace sets the XML namespace of this contract's messages. ConfigurationName is the value
    ''' an endpoint's contract setting must name to use this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://demannullaerogatodiff.wsdl.dem.sanita.finanze.it", ConfigurationName:="demAnnullaErogatoDiff.annullaErogatoDiffPT")>  _
    Public Interface annullaErogatoDiffPT
        
        ''' <summary>
        ''' The Action URI sits under the contract namespace and is sent as the SOAP action. Any
        ''' reply action is accepted.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://demannullaerogatodiff.wsdl.dem.sanita.finanze.it/annullaErogatoDiff", ReplyAction:="*")>  _
        Function annullaErogatoDiff(ByVal request As richiestaAnnullaErogatoDiff) As ricevutaAnnullaErogatoDiff
    End Interface
End Namespace
