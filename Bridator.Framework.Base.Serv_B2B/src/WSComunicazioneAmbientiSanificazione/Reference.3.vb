' Declares completion delegates for seven asynchronous operations of this service, one per
' operation, each taking the sender as Object and an argument type of its own. Several names here,
' such as LogonCompletedEventHandler, recur in other namespaces. Because the declaring namespace
' is part of a delegate's identity, these are still separate types, and a variable declared with
' one namespace's delegate cannot hold an instance of another's.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSComunicazioneAmbientiSanificazione

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetInstanceWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetInstanceWSCompletedEventArgs)

    ''' <summary>
    ''' When several service namespaces are imported at once, qualify this name with
    ''' WSComunicazioneAmbientiSanificazione, since the unqualified name would be ambiguous.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub LogonCompletedEventHandler(ByVal sender As Object, ByVal e As LogonCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub CreateFileCompletedEventHandler(ByVal sender As Object, ByVal e As CreateFileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub UploadDataExCompletedEventHandler(ByVal sender As Object, ByVal e As UploadDataExCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub UploadDataCompletedEventHandler(ByVal sender As Object, ByVal e As UploadDataCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetStatusWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatusWSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetFileWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetFileWSCompletedEventArgs)

End Namespace
