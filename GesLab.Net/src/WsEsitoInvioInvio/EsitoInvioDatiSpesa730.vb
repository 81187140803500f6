' Declares the WCF client contract for the EsitoInvii call, offered as a blocking method and a
' Task-returning method. WCF treats the two as one operation because their names differ only by
' the Async suffix and their Actions match. Callers pass an EsitoInviiRequest through a proxy or
' channel typed on this interface and get back an EsitoInviiResponse.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GesLab.Net.WsEsitoInvioInvio


Namespace WsEsitoInvioInvio
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://esitoinvio.p730.sanita.sogei.it/", ConfigurationName:="WsEsitoInvioInvio.EsitoInvioDatiSpesa730")>  _
    Public Interface EsitoInvioDatiSpesa730
        
        ''' <summary>
        ''' XmlSerializer handles the bodies and the fault details. A fault named Exception comes
        ''' back to the caller as FaultException(Of Exception). The return value carries the
        ''' serialization name DatiOutputRichiesta.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Exception), Action:="", Name:="Exception")>  _
        Function EsitoInvii(ByVal request As EsitoInviiRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="DatiOutputRichiesta")> EsitoInviiResponse
        
        ''' <summary>
        ''' Has no format or fault attributes of its own. Its empty Action must stay equal to
        ''' EsitoInvii's for the pairing to hold.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function EsitoInviiAsync(ByVal request As EsitoInviiRequest) As System.Threading.Tasks.Task(Of EsitoInviiResponse)
    End Interface
End Namespace
