' Declares the WCF client contract for visualizzaErogato as a blocking call and a Task-returning
' call. WCF folds the pair into one operation because the names differ only by Async and the
' Actions match. Callers choose whether to block or await.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GesLab.Net.demVisualizzaErogato


Namespace demVisualizzaErogato
    
    ''' <summary>
    ''' Namespace sets the messages' XML namespace. ConfigurationName is the contract value an
    ''' endpoint entry must name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it", ConfigurationName:="demVisualizzaErogato.visualizzaErogatoPT")>  _
    Public Interface visualizzaErogatoPT
        
        ''' <summary>
        ''' XmlSerializer writes the visualizzaErogatoRequest and reads the response and any fault
        ''' detail.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/VisualizzaErogato", ReplyAction:="*")>  _
        Function visualizzaErogato(ByVal request As visualizzaErogatoRequest) As visualizzaErogatoResponse
        
        ''' <summary>
        ''' Its Action must stay identical to visualizzaErogato's; the pairing holds only while both
        ''' values match.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://visualizzaerogato.wsdl.dem.sanita.finanze.it/VisualizzaErogato", ReplyAction:="*")>  _
        Function visualizzaErogatoAsync(ByVal request As visualizzaErogatoRequest) As System.Threading.Tasks.Task(Of visualizzaErogatoResponse)
    End Interface
End Namespace
