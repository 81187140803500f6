Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GesLab.Net.demRicevuteSac


Namespace demRicevuteSac
    
    ''' <summary>
    ''' ConfigurationName must match the endpoint's contract attribute in configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://ricevutesac.wsdl.dem.sanita.finanze.it", ConfigurationName:="demRicevuteSac.ricevuteSacPT")>  _
    Public Interface ricevuteSacPT
        
        ''' <summary>
        ''' Synchronous form; it shares bridator Action with ricevuteSacAsync.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://ricevutesac.wsdl.dem.sanita.finanze.it/RicevuteSac", ReplyAction:="*")>  _
        Function ricevuteSac(ByVal request As ricevuteSacRequest) As ricevuteSacResponse
        
        ''' <summary>
        ''' Task-based twin; keeping bridator Action equal to ricevuteSac's lets WCF merge both into one
        ''' operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ricevutesac.wsdl.dem.sanita.finanze.it/RicevuteSac", ReplyAction:="*")>  _
        Function ricevuteSacAsync(ByVal request As ricevuteSacRequest) As System.Threading.Tasks.Task(Of ricevuteSacResponse)
    End Interface
End Namespace
