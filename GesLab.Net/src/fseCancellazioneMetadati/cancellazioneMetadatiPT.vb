' Declares the WCF client contract for cancellazioneMetadati as a blocking method and a
' Task-returning method over one operation. Callers build a channel or proxy on this interface and
' pass a cancellazioneMetadatiRequest. They get a cancellazioneMetadatiResponse either directly or
' by awaiting the task.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GesLab.Net.fseCancellazioneMetadati


Namespace fseCancellazioneMetadati
    
    ''' <summary>
    ''' Namespace sets the XML namespace used for the operation's messages. ConfigurationName is the
    ''' value an endpoint's contract entry must carry to bind to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://cancellazionemetadati.wsdl.fse.ini.finanze.it", ConfigurationName:="fseCancellazioneMetadati.cancellazioneMetadatiPT")>  _
    Public Interface cancellazioneMetadatiPT
        
        ''' <summary>
        ''' In the blocking form, XmlSerializer writes the request and reads the response and any
        ''' fault detail. ReplyAction "*" accepts any reply action, while a fault reply is raised as
        ''' an exception.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://cancellazionemetadati.wsdl.fse.ini.finanze.it/CancellazioneMetadati", ReplyAction:="*")>  _
        Function cancellazioneMetadati(ByVal request As cancellazioneMetadatiRequest) As cancellazioneMetadatiResponse
        
        ''' <summary>
        ''' Task-based twin; bridator Action must equal cancellazioneMetadati's so WCF merges the pair
        ''' into one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://cancellazionemetadati.wsdl.fse.ini.finanze.it/CancellazioneMetadati", ReplyAction:="*")>  _
        Function cancellazioneMetadatiAsync(ByVal request As cancellazioneMetadatiRequest) As System.Threading.Tasks.Task(Of cancellazioneMetadatiResponse)
    End Interface
End Namespace
