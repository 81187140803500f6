' Declares the one-operation WCF client contract for annullaErogato, which sends an
' annullaErogatoRequest and returns an annullaErogatoResponse.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demAnnullaErogato


Namespace demAnnullaErogato
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://annullaerogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="demAnnullaErogato.annullaErogatoPT")>  _
    Public Interface annullaErogatoPT
        
        ''' <summary>
        ''' The request goes out with this Action URI as its SOAP action, and ReplyAction "*"
        ''' accepts a reply with any action. SupportFaults makes fault details use XmlSerializer as
        ''' well.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://annullaerogato.wsdl.dem.sanita.finanze.it/AnnullaErogato", ReplyAction:="*")>  _
        Function annullaErogato(ByVal request As annullaErogatoRequest) As annullaErogatoResponse
    End Interface
End Namespace
