' Declares the one-operation WCF client contract for sospendiErogato, which sends a
' sospendiErogatoRequest and returns a sospendiErogatoResponse.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demSospendiErogato


Namespace demSospendiErogato
    
    ''' <summary>
    ''' ConfigurationName ties this contract to bridator endpoint configuration entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://sospendierogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="demSospendiErogato.sospendiErogatoPT")>  _
    Public Interface sospendiErogatoPT
        
        ''' <summary>
        ''' The request carries exactly this Action URI as its SOAP action. ReplyAction "*" accepts
        ''' any reply action, and XmlSerializer handles bodies and fault details.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/SospendiErogato", ReplyAction:="*")>  _
        Function sospendiErogato(ByVal request As sospendiErogatoRequest) As sospendiErogatoResponse
    End Interface
End Namespace
