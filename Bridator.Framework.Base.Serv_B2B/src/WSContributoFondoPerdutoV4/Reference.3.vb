' Declares seven completion delegates whose names and parameter lists match those in
' WSComunicazioneAmbientiSanificazione, but inside WSContributoFondoPerdutoV4. Since the namespace
' is part of each type's identity, code that talks to both services needs separate handler
' declarations for each, even though the signatures read alike.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSContributoFondoPerdutoV4

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub LogonCompletedEventHandler(ByVal sender As Object, ByVal e As LogonCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub CreateFileCompletedEventHandler(ByVal sender As Object, ByVal e As CreateFileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub UploadDataExCompletedEventHandler(ByVal sender As Object, ByVal e As UploadDataExCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub UploadDataCompletedEventHandler(ByVal sender As Object, ByVal e As UploadDataCompletedEventArgs)

    ''' <summary>
    ''' Declaration order carries no meaning. The set of operations is the same as in the other
    ''' namespace, even though GetInstanceWS comes after the upload delegates here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetInstanceWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetInstanceWSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetStatusWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatusWSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetFileWSCompletedEventHandler(ByVal sender As Object, ByVal e As GetFileWSCompletedEventArgs)

End Namespace
