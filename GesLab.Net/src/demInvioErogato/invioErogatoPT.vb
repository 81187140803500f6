' Declares the one-operation WCF client contract for invioErogato: an invioErogatoRequest goes in
' and an invioErogatoResponse comes back.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demInvioErogato


Namespace demInvioErogato
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://invioerogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="demInvioErogato.invioErogatoPT")>  _
    Public Interface invioErogatoPT
        
        ''' <summary>
        ''' XmlSerializer serializes the bodies and fault details. The request carries this Action
        ''' URI, and ReplyAction "*" accepts any reply action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://invioerogato.wsdl.dem.sanita.finanze.it/InvioErogato", ReplyAction:="*")>  _
        Function invioErogato(ByVal request As invioErogatoRequest) As invioErogatoResponse
    End Interface
End Namespace
