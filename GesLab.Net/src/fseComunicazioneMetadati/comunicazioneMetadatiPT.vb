' Declares the WCF client contract for comunicazioneMetadati as one operation with a blocking and
' an awaitable form. Both take a comunicazioneMetadatiRequest. The blocking form returns a
' comunicazioneMetadatiResponse directly, and the awaitable form returns a task that completes
' with it.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GesLab.Net.fseComunicazioneMetadati


Namespace fseComunicazioneMetadati
    
    ''' <summary>
    ''' The Namespace value fixes the XML namespace of the messages. The ConfigurationName value is
    ''' what the endpoint configuration must name as its contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://comunicazionemetadati.wsdl.fse.ini.finanze.it", ConfigurationName:="fseComunicazioneMetadati.comunicazioneMetadatiPT")>  _
    Public Interface comunicazioneMetadatiPT
        
        ''' <summary>
        ''' The blocking call uses XmlSerializer for bodies and fault details, sends this Action URI
        ''' as the SOAP action and leaves the reply action unchecked. A fault surfaces as an
        ''' exception.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://comunicazionemetadati.wsdl.fse.ini.finanze.it/ComunicazioneMetadati", ReplyAction:="*")>  _
        Function comunicazioneMetadati(ByVal request As comunicazioneMetadatiRequest) As comunicazioneMetadatiResponse
        
        ''' <summary>
        ''' Task-based twin; bridator Action must equal comunicazioneMetadati's so WCF merges the pair
        ''' into one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://comunicazionemetadati.wsdl.fse.ini.finanze.it/ComunicazioneMetadati", ReplyAction:="*")>  _
        Function comunicazioneMetadatiAsync(ByVal request As comunicazioneMetadatiRequest) As System.Threading.Tasks.Task(Of comunicazioneMetadatiResponse)
    End Interface
End Namespace
