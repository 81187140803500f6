Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSSicurezza

    ''' <summary>
    ''' Each token operation has bridator own completion type. A token is available only in the handler's
    ''' event arguments after the call has ended, never at the moment the call is started.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetTokenCompletedEventHandler(ByVal sender As Object, ByVal e As GetTokenCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetTokenByIdCompletedEventHandler(ByVal sender As Object, ByVal e As GetTokenByIdCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetB2BTokenCompletedEventHandler(ByVal sender As Object, ByVal e As GetB2BTokenCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub CheckTokenCompletedEventHandler(ByVal sender As Object, ByVal e As CheckTokenCompletedEventArgs)

End Namespace
