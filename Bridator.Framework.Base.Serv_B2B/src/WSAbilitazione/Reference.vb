Option Strict Off
Option Explicit On

Namespace WSAbilitazione
    
    ''' <summary>
    ''' Handler types for the completion events of the enablement service, one per operation and
    ''' named after it. sender is the object that raises the event, and e carries that operation's
    ''' own result type. Each delegate is a distinct type, so a handler variable of one type cannot
    ''' be assigned to another, even when the signatures look alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaAziendaB2BECommerceCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaAziendaB2BECommerceCompletedEventArgs)
    
    ''' <summary>
    ''' Both parameters are typed, so a handler reads e's members without casting, but sender
    ''' arrives as Object and must be cast before its own members can be used.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaClienteB2BCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaClienteB2BCompletedEventArgs)
    
    ''' <summary>
    ''' This CNDCEC enabling handler goes with CheckAbilitazioneCNDCECCompletedEventHandler further
    ''' down; the two operations share the suffix, yet each keeps its own handler type and argument
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaStudioB2BCNDCECCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaStudioB2BCNDCECCompletedEventArgs)
    
    ''' <summary>
    ''' The _V2 operations get their own delegate types, separate from the ones without the suffix.
    ''' Code moving between versions must change the handler type as well as the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClienteB2B_V2CompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteB2B_V2CompletedEventArgs)
    
    ''' <summary>
    ''' The CS, FOL, NSO and PA enabling handlers each have a Disabilita counterpart further down,
    ''' so enabling and disabling the same kind of sub-client need two separate handler
    ''' registrations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClienteCSCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteCSCompletedEventArgs)
    
    ''' <summary>
    ''' The FOL enabling side has both a plain and a _V2 handler, while the FOL disabling side has
    ''' only the plain one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClienteFOLCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteFOLCompletedEventArgs)
    
    ''' <summary>
    ''' Separate from AbilitaSubClienteFOLCompletedEventHandler; the two are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClienteFOL_V2CompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteFOL_V2CompletedEventArgs)
    
    ''' <summary>
    ''' Goes with DisabilitaSubClienteNSOCompletedEventHandler; e here is the NSO enabling result,
    ''' not the disabling one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClienteNSOCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClienteNSOCompletedEventArgs)
    
    ''' <summary>
    ''' Goes with DisabilitaSubClientePACompletedEventHandler; e here is the PA enabling result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClientePACompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClientePACompletedEventArgs)
    
    ''' <summary>
    ''' The operation name itself already ends in Async, so bridator completion handler type ends in
    ''' AsyncCompleted. Keep that in mind when searching for the matching operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub AbilitaSubClientiB2BDaFileAsyncCompletedEventHandler(ByVal sender As Object, ByVal e As AbilitaSubClientiB2BDaFileAsyncCompletedEventArgs)
    
    ''' <summary>
    ''' The check that goes with AbilitaStudioB2BCNDCEC enabling; it has its own argument type, so
    ''' one handler method cannot cover both completions unless its parameter accepts both argument
    ''' types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CheckAbilitazioneCNDCECCompletedEventHandler(ByVal sender As Object, ByVal e As CheckAbilitazioneCNDCECCompletedEventArgs)
    
    ''' <summary>
    ''' Option Strict Off in this file has no effect on these declarations, since a delegate has no
    ''' body; handler methods in other files follow those files' own settings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CheckApplicazioneAbilitataCompletedEventHandler(ByVal sender As Object, ByVal e As CheckApplicazioneAbilitataCompletedEventArgs)
    
    ''' <summary>
    ''' Visual Basic relaxed delegate conversion lets AddressOf bind a Sub with no parameters to
    ''' this type, which suits a handler that needs neither sender nor e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CheckArticoliAbilitatiCompletedEventHandler(ByVal sender As Object, ByVal e As CheckArticoliAbilitatiCompletedEventArgs)
    
    ''' <summary>
    ''' Raising an event of this type calls each attached handler in the order it was attached, and
    ''' an exception thrown by one handler stops the ones after it from running.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CheckClienteAbilitatoB2BCompletedEventHandler(ByVal sender As Object, ByVal e As CheckClienteAbilitatoB2BCompletedEventArgs)
    
    ''' <summary>
    ''' Checks a customer's credentials, unlike GetCredenzialiUtenteB2BCompletedEventHandler, which
    ''' retrieves a user's credentials; the nouns Cliente and Utente differ too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CheckCredenzialiClienteB2BCompletedEventHandler(ByVal sender As Object, ByVal e As CheckCredenzialiClienteB2BCompletedEventArgs)
    
    ''' <summary>
    ''' A Sub delegate returns nothing, so a handler passes results on only through its own state or
    ''' through members of e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CheckNuovoClienteCompletedEventHandler(ByVal sender As Object, ByVal e As CheckNuovoClienteCompletedEventArgs)
    
    ''' <summary>
    ''' Refer to it by this exact spelling; the type is only found under this name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub CreaUtenteAzienzaB2BCompletedEventHandler(ByVal sender As Object, ByVal e As CreaUtenteAzienzaB2BCompletedEventArgs)
    
    ''' <summary>
    ''' The disabling counterpart of the CS enabling handler; it has its own argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub DisabilitaSubClienteCSCompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClienteCSCompletedEventArgs)
    
    ''' <summary>
    ''' The disabling counterpart of the plain FOL enabling handler; there is no _V2 disabling
    ''' handler to match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub DisabilitaSubClienteFOLCompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClienteFOLCompletedEventArgs)
    
    ''' <summary>
    ''' The disabling counterpart of the NSO enabling handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub DisabilitaSubClienteNSOCompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClienteNSOCompletedEventArgs)
    
    ''' <summary>
    ''' The disabling counterpart of the PA enabling handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub DisabilitaSubClientePACompletedEventHandler(ByVal sender As Object, ByVal e As DisabilitaSubClientePACompletedEventArgs)
    
    ''' <summary>
    ''' Disattiva is a different verb from the Disabilita handlers above, so this type is not one of
    ''' the CS, FOL, NSO or PA disabling group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub DisattivaB2BSubClienteCompletedEventHandler(ByVal sender As Object, ByVal e As DisattivaB2BSubClienteCompletedEventArgs)
    
    ''' <summary>
    ''' The name has ACS, not CS, so a search for the CS sub-client handlers will not find this one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetClientiAbilitatiACSCompletedEventHandler(ByVal sender As Object, ByVal e As GetClientiAbilitatiACSCompletedEventArgs)
    
    ''' <summary>
    ''' This and GetStatiPDSCompletedEventHandler are the two PDS handlers; each takes its own
    ''' argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetCredenzialiPDSCompletedEventHandler(ByVal sender As Object, ByVal e As GetCredenzialiPDSCompletedEventArgs)
    
    ''' <summary>
    ''' Retrieves a user's credentials, unlike CheckCredenzialiClienteB2BCompletedEventHandler
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetCredenzialiUtenteB2BCompletedEventHandler(ByVal sender As Object, ByVal e As GetCredenzialiUtenteB2BCompletedEventArgs)
    
    ''' <summary>
    ''' Handlers attached with AddHandler stay attached until RemoveHandler is called with a
    ''' delegate to the same method on the same instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetDettagliNotificaB2BCompletedEventHandler(ByVal sender As Object, ByVal e As GetDettagliNotificaB2BCompletedEventArgs)
    
    ''' <summary>
    ''' Declared at namespace level and Public, so code outside this namespace can name it through
    ''' the WSAbilitazione prefix.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetInfoUtenteCompletedEventHandler(ByVal sender As Object, ByVal e As GetInfoUtenteCompletedEventArgs)
    
    ''' <summary>
    ''' The second PDS handler; its argument type is separate from the one for GetCredenzialiPDS.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetStatiPDSCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatiPDSCompletedEventArgs)
    
    ''' <summary>
    ''' Unlike most handlers here, the name carries no B2B or sub-client suffix, so there is no
    ''' enabling or disabling counterpart to match it with.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetUltimaModificaCompletedEventHandler(ByVal sender As Object, ByVal e As GetUltimaModificaCompletedEventArgs)
    
    ''' <summary>
    ''' GeneratedCodeAttribute only records the producing tool and its version for other tools to
    ''' read; removing it or changing its arguments leaves run-time behaviour the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.9149")>  _
    Public Delegate Sub GetVersioneCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersioneCompletedEventArgs)
    
End Namespace
