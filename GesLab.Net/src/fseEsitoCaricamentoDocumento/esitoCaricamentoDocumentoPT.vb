' Declares the WCF client contract for esitoCaricamentoDocumento, exposing a single operation in
' blocking and Task-based forms. An esitoCaricamentoDocumentoRequest goes out and an
' esitoCaricamentoDocumentoResponse comes back. The caller either waits on the method or awaits
' the returned task.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks
Imports GesLab.Net.fseEsitoCaricamentoDocumento


Namespace fseEsitoCaricamentoDocumento
    
    ''' <summary>
    ''' Namespace determines the XML namespace of every message here. ConfigurationName is the key
    ''' an endpoint's contract setting must use to pick this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://esitocaricamentodocumento.wsdl.fse.ini.finanze.it", ConfigurationName:="fseEsitoCaricamentoDocumento.esitoCaricamentoDocumentoPT")>  _
    Public Interface esitoCaricamentoDocumentoPT
        
        ''' <summary>
        ''' In the blocking form, requests and replies, including fault details, go through
        ''' XmlSerializer. ReplyAction "*" accepts whatever action the reply carries, and a SOAP
        ''' fault is thrown to the caller rather than returned.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://esitocaricamentodocumento.wsdl.fse.ini.finanze.it/EsitoCaricamentoDocumento", ReplyAction:="*")>  _
        Function esitoCaricamentoDocumento(ByVal request As esitoCaricamentoDocumentoRequest) As esitoCaricamentoDocumentoResponse
        
        ''' <summary>
        ''' Task-based twin; bridator Action must equal esitoCaricamentoDocumento's so WCF merges the
        ''' pair into one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://esitocaricamentodocumento.wsdl.fse.ini.finanze.it/EsitoCaricamentoDocumento", ReplyAction:="*")>  _
        Function esitoCaricamentoDocumentoAsync(ByVal request As esitoCaricamentoDocumentoRequest) As System.Threading.Tasks.Task(Of esitoCaricamentoDocumentoResponse)
    End Interface
End Namespace
