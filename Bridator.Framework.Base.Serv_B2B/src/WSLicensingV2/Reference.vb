' Declares seventeen completion delegates for this service. Each one takes an Object sender and an
' argument type belonging to that operation alone. By name they fall into Crea, Get, Abilita and
' Disabilita groups, and the last two are split further by product line. Since no two operations
' share an argument type, a handler declared with the exact type for one operation matches only
' that delegate.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSLicensingV2

    ''' <summary>
    ''' Client and sub-client creation for PDS finish on separate delegates, and CreaClienteCFP
    ''' finishes on a third, so each outcome is delivered through its own argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub CreaClientePDSCompletedEventHandler(ByVal sender As Object, ByVal e As CreaClientePDSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub CreaSubClientePDSCompletedEventHandler(ByVal sender As Object, ByVal e As CreaSubClientePDSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub CreaClienteCFPCompletedEventHandler(ByVal sender As Object, ByVal e As CreaClienteCFPCompletedEventArgs)

    ''' <summary>
    ''' Each Get operation likewise has its own delegate. None of them shares a completion type with
    ''' another, so every query needs its own handler declaration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetUltimaModificaCompletedEventHandler(ByVal sender As Object, ByVal e As GetUltimaModificaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetVersioneCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersioneCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetStatiPDSSubClientiCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatiPDSSubClientiCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub GetAcquistiMassiviPDSRivenditoreCompletedEventHandler(ByVal sender As Object, ByVal e As GetAcquistiMassiviPDSRivenditoreCompletedEventArgs)

    ''' <summary>
    ''' Enabling is split by product line, and each Abilita operation reports through bridator own
    ''' handler type. Results for different product lines therefore never arrive on the same event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClientePACompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClientePACompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClienteB2BCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteB2BCompletedEventArgs)

    ''' <summary>
    ''' Disabling has its own delegate only for the B2B, SMO and CDI lines. PA, NSO, CS and FOL have
    ''' an enabling completion here but no matching disabling one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub DisabilitaSubClienteB2BCompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClienteB2BCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClienteNSOCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteNSOCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClienteSMOCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteSMOCompletedEventArgs)

    ''' <summary>
    ''' SMO follows the same pairing as B2B: enabling and disabling complete on two different
    ''' delegates, so code that reacts to both must attach two handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub DisabilitaSubClienteSMOCompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClienteSMOCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClienteCSCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteCSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClienteCDICompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteCDICompletedEventArgs)

    ''' <summary>
    ''' CDI is the third and last product line here with a disabling delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub DisabilitaSubClienteCDICompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClienteCDICompletedEventArgs)

    ''' <summary>
    ''' FOL has only an enabling completion in this namespace. The completion for
    ''' RecuperaLicenzaDefaultFOL lives in WSAbilitazione as a different type, so one handler
    ''' declaration cannot be attached for both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")> _
    Public Delegate Sub AbilitaSubClienteFOLCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteFOLCompletedEventArgs)

End Namespace
