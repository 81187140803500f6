' Declares completion delegates for six asynchronous operations of this service, each pairing an
' Object sender with an argument type for that operation. The set differs from the other filing
' namespaces: there is a GetSubjectWS completion but no GetInstanceWS or GetFileWS one, so
' handlers written for those services cannot be carried over for these operations.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSDelegaAdE

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031")> _
    Public Delegate Sub LogonCompletedEventHandler(ByVal sender As Object, ByVal e As LogonCompletedEventArgs)

    ''' <summary>
    ''' CreateTelematic stands where CreateFile stands in the other filing services, so bridator handler
    ''' expects CreateTelematicCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031")> _
    Public Delegate Sub CreateTelematicCompletedEventHandler(ByVal sender As Object, ByVal e As CreateTelematicCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031")> _
    Public Delegate Sub UploadDataExCompletedEventHandler(ByVal sender As Object, ByVal e As UploadDataExCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031")> _
    Public Delegate Sub UploadDataCompletedEventHandler(ByVal sender As Object, ByVal e As UploadDataCompletedEventArgs)

    ''' <summary>
    ''' GetSubjectWS has no delegate of the same name in any other namespace here, so its handler
    ''' has no existing counterpart to be modelled on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031")> _
    Public Delegate Sub GetSubjectWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubjectWSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9031")> _
    Public Delegate Sub GetStatusWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatusWSCompletedEventArgs)

End Namespace
