' Declares the one-operation WCF client contract for reportErogatoMensile, exchanging a
' reportErogatoMensileRequest for a reportErogatoMensileResponse.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports GesLab.Net.demReportErogatoMensile


Namespace demReportErogatoMensile
    
    ''' <summary>
    ''' ConfigurationName ties this contract to bridator endpoint configuration entry; Namespace must
    ''' follow the service's target namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://reporterogatomensile.wsdl.dem.sanita.finanze.it", ConfigurationName:="demReportErogatoMensile.reportErogatoMensilePT")>  _
    Public Interface reportErogatoMensilePT
        
        ''' <summary>
        ''' Each call is one synchronous request and reply. XmlSerializer writes the request and
        ''' reads the reply and any fault detail. The SOAP action is this URI, and the reply's
        ''' action is not checked.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://reporterogatomensile.wsdl.dem.sanita.finanze.it/ReportErogatoMensile", ReplyAction:="*")>  _
        Function reportErogatoMensile(ByVal request As reportErogatoMensileRequest) As reportErogatoMensileResponse
    End Interface
End Namespace
