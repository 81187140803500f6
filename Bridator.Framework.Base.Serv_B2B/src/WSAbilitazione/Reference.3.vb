' Tipi di risposta e argomenti degli eventi Completed del servizio di licenze (stessa forma di WSSicurezza).
Namespace WSAbilitazione

  ''' <summary>
  ''' This is the reply envelope with a text payload, returned by every Completed argument below
  ''' whose Result is RispostaWCFOfstring; the XmlType namespace ties its elements to the
  ''' data-contract namespace when XmlSerializer writes and reads them.
  ''' </summary>
  <System.SerializableAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WCF_GestioneContratti")>
  Public Class RispostaWCFOfstring
    ''' <summary>
    ''' Errore is a value type, so whether its element was present is tracked separately; if the
    ''' element is missing from a reply, Errore keeps its default False.
    ''' </summary>
    Public Property Errore As Boolean
    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML itself; XmlSerializer links it to Errore through
    ''' the Specified suffix, writing Errore only when the flag is True and setting the flag when it
    ''' reads the element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreSpecified As Boolean
    ''' <summary>
    ''' This follows the same pattern as Errore: 0 is also what a missing element leaves behind, so
    ''' ErroreCodiceSpecified tells a real code 0 apart from no code.
    ''' </summary>
    Public Property ErroreCodice As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreCodiceSpecified As Boolean
    ''' <summary>
    ''' With IsNullable:=True, Nothing is written as an element marked xsi:nil instead of being left
    ''' out; reading a nil element gives Nothing again.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> Public Property ErroreMessaggio As String
    ''' <summary>
    ''' This holds the payload as text, which is Nothing when the reply marks it nil or lacks it;
    ''' this class does no parsing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> Public Property Risposta As String
  End Class

  ''' <summary>
  ''' This is the same envelope with a Boolean payload, which, being a value type, needs its own
  ''' Specified flag unlike the string version.
  ''' </summary>
  <System.SerializableAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WCF_GestioneContratti")>
  Public Class RispostaWCFOfboolean
    Public Property Errore As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreSpecified As Boolean
    Public Property ErroreCodice As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreCodiceSpecified As Boolean
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> Public Property ErroreMessaggio As String
    ''' <summary>
    ''' This is also False when the reply has no Risposta element, so False alone does not show that
    ''' a False value was received.
    ''' </summary>
    Public Property Risposta As Boolean
    ''' <summary>
    ''' The serializer sets this to True when it reads a Risposta element; check it together with
    ''' Errore before relying on Risposta.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property RispostaSpecified As Boolean
  End Class

  ''' <summary>
  ''' These are the Completed arguments for AbilitaAziendaB2BECommerce; Error, Cancelled and
  ''' UserState come from AsyncCompletedEventArgs, and the reply is kept in results.
  ''' </summary>
  Public Class AbilitaAziendaB2BECommerceCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' The reply values are held as an Object array; only element 0 is ever read, and it must hold
    ''' the response envelope.
    ''' </summary>
    Private results() As Object
    ''' <summary>
    ''' Friend means only code in this assembly can build these arguments; when exception is set or
    ''' cancelled is True, results need not hold a usable reply.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    ''' <summary>
    ''' Reading Result makes the base class throw first, with a TargetInvocationException wrapping
    ''' Error if the call failed or an InvalidOperationException if it was cancelled, so test Error
    ''' and Cancelled before reading.
    ''' </summary>
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        ' This check must come before the indexing; otherwise a failed call with a Nothing or
        ' empty results would fail with a NullReferenceException or an IndexOutOfRangeException
        ' instead of the real error.
        Me.RaiseExceptionIfNecessary()
        ' CType to a class throws InvalidCastException if element 0 holds another type and lets
        ' Nothing through, so Result itself can be Nothing.
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments for AbilitaClienteB2B follow the same pattern with a text envelope, so read
  ''' ErroreCodice and ErroreMessaggio, then Risposta, which may be Nothing.
  ''' </summary>
  Public Class AbilitaClienteB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments for AbilitaStudioB2BCNDCEC also carry a text envelope, and every read of
  ''' Result repeats the error and cancel check, because nothing is cached.
  ''' </summary>
  Public Class AbilitaStudioB2BCNDCECCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' The B2B_V2 and FOL_V2 variants return text envelopes while the CS, FOL, NSO and PA variants
  ''' return Boolean ones, so the cast type depends on the operation.
  ''' </summary>
  Public Class AbilitaSubClienteB2B_V2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope; Result.Risposta being False with RispostaSpecified
  ''' False means no value was read.
  ''' </summary>
  Public Class AbilitaSubClienteCSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' This Boolean form mirrors the CS one, so the same RispostaSpecified check applies before
  ''' trusting Risposta.
  ''' </summary>
  Public Class AbilitaSubClienteFOLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Unlike the FOL form, Result here is the text envelope; the property type and the CType target
  ''' must match each other and the object stored in results(0), or reading Result throws
  ''' InvalidCastException.
  ''' </summary>
  Public Class AbilitaSubClienteFOL_V2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope, handled like the CS and FOL forms.
  ''' </summary>
  Public Class AbilitaSubClienteNSOCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments also carry a Boolean envelope, which completes the Abilita set for PA.
  ''' </summary>
  Public Class AbilitaSubClientePACompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Here the word Async sits inside the operation name itself, and Result is a Boolean envelope.
  ''' </summary>
  Public Class AbilitaSubClientiB2BDaFileAsyncCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' This Check operation returns a Boolean envelope, where Errore reports a failed call and
  ''' Risposta holds the answer.
  ''' </summary>
  Public Class CheckAbilitazioneCNDCECCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope; test Error and Cancelled on the arguments before
  ''' reading Result.
  ''' </summary>
  Public Class CheckApplicazioneAbilitataCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Unlike most Check operations, this one returns a text envelope, and any structure inside
  ''' Risposta is left for the caller to interpret.
  ''' </summary>
  Public Class CheckArticoliAbilitatiCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope of the same form as CheckAbilitazioneCNDCEC.
  ''' </summary>
  Public Class CheckClienteAbilitatoB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope; a reply without Risposta reads as False, so
  ''' RispostaSpecified matters.
  ''' </summary>
  Public Class CheckCredenzialiClienteB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope.
  ''' </summary>
  Public Class CheckNuovoClienteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope, and the operation name is used with its spelling
  ''' unchanged.
  ''' </summary>
  Public Class CreaUtenteAzienzaB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' The Disabilita forms for CS, FOL, NSO and PA all carry Boolean envelopes, matching their
  ''' Abilita counterparts.
  ''' </summary>
  Public Class DisabilitaSubClienteCSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope of the same form as DisabilitaSubClienteCS.
  ''' </summary>
  Public Class DisabilitaSubClienteFOLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope.
  ''' </summary>
  Public Class DisabilitaSubClienteNSOCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope, which completes the Disabilita set.
  ''' </summary>
  Public Class DisabilitaSubClientePACompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope, paired by name with RipristinaB2BSubCliente at the
  ''' end.
  ''' </summary>
  Public Class DisattivaB2BSubClienteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' The Get operations from here on return text envelopes, so Risposta is the only payload and may
  ''' be Nothing.
  ''' </summary>
  Public Class GetClientiAbilitatiACSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope and do no parsing of Risposta.
  ''' </summary>
  Public Class GetCredenzialiPDSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope.
  ''' </summary>
  Public Class GetCredenzialiUtenteB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope.
  ''' </summary>
  Public Class GetDettagliNotificaB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope; an error reply still arrives as an envelope unless the
  ''' call itself failed.
  ''' </summary>
  Public Class GetInfoUtenteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope.
  ''' </summary>
  Public Class GetStatiPDSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope; any date or time inside Risposta stays as text here.
  ''' </summary>
  Public Class GetUltimaModificaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope.
  ''' </summary>
  Public Class GetVersioneCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope.
  ''' </summary>
  Public Class InviaCredenzialiB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope; check Errore and RispostaSpecified before treating
  ''' Risposta as the outcome.
  ''' </summary>
  Public Class InviaMailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a text envelope.
  ''' </summary>
  Public Class RecuperaLicenzaDefaultFOLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfstring
      Get
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfstring)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' These arguments carry a Boolean envelope, of the same form as DisattivaB2BSubCliente.
  ''' </summary>
  Public Class RipristinaB2BSubClienteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    Private results() As Object
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        ' As in every class here, this must run first so that a failed or cancelled call throws
        ' before results is indexed.
        Me.RaiseExceptionIfNecessary()
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

End Namespace
