' Declares the callback signatures through which four asynchronous operations of this service
' report that they have finished. Each delegate takes the sender as Object and an argument object
' whose type belongs to its operation alone, so a handler declared with that exact argument type
' fits only that delegate.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSAbilitazione

    ''' <summary>
    ''' The sender arrives as plain Object, so a handler must cast it before using any member of the
    ''' object that raised the completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub RecuperaLicenzaDefaultFOLCompletedEventHandler(ByVal sender As Object, ByVal e As RecuperaLicenzaDefaultFOLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub InviaCredenzialiB2BCompletedEventHandler(ByVal sender As Object, ByVal e As InviaCredenzialiB2BCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub RipristinaB2BSubClienteCompletedEventHandler(ByVal sender As Object, ByVal e As RipristinaB2BSubClienteCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub InviaMailCompletedEventHandler(ByVal sender As Object, ByVal e As InviaMailCompletedEventArgs)

End Namespace
