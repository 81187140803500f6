' Declares the one-operation WCF client contract for serviceAnag, sending a serviceAnagRequest and
' returning a serviceAnagResponse.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demServiceAnag


Namespace demServiceAnag
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://serviceanag.wsdl.dem.sanita.finanze.it", ConfigurationName:="demServiceAnag.serviceAnagPT")>  _
    Public Interface serviceAnagPT
        
        ''' <summary>
        ''' XmlSerializer handles bodies and fault details. The request carries this Action URI, and
        ''' any reply action is accepted.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://serviceanag.wsdl.dem.sanita.finanze.it/ServiceAnag", ReplyAction:="*")>  _
        Function serviceAnag(ByVal request As serviceAnagRequest) As serviceAnagResponse
    End Interface
End Namespace
