' Tipi di risposta e argomenti degli eventi Completed del servizio di licenze V2 (stessa forma di WSSicurezza).
Namespace WSLicensingV2

  ''' <summary>
  ''' The namespace in XmlTypeAttribute has to match the schema namespace of the service's messages.
  ''' If it changes, XmlSerializer no longer matches the incoming elements, and the properties stay
  ''' at their defaults without any error.
  ''' </summary>
  <System.SerializableAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WCF_GestioneContratti")>
  Public Class RispostaWCFOfstring
    Public Property Errore As Boolean
    ''' <summary>
    ''' XmlSerializer pairs a Boolean named XSpecified with property X. On write, Errore is emitted
    ''' only when this flag is True. On read, the flag is set only if the element was present, so an
    ''' Errore of False with this flag False means "absent", not "no error".
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreSpecified As Boolean
    Public Property ErroreCodice As Integer
    ''' <summary>
    ''' Same Specified rule for ErroreCodice. If the element is missing, ErroreCodice reads as 0 and
    ''' this flag stays False, so 0 alone does not prove a code was sent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreCodiceSpecified As Boolean
    ''' <summary>
    ''' With IsNullable:=True, Nothing is written as an element marked xsi:nil rather than left out,
    ''' and a nil element reads back as Nothing. A reference type needs no Specified companion.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> Public Property ErroreMessaggio As String
    ''' <summary>
    ''' The string payload follows the same nil rule as ErroreMessaggio, so callers must allow for
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> Public Property Risposta As String
  End Class

  <System.SerializableAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/WCF_GestioneContratti")>
  Public Class RispostaWCFOfboolean
    Public Property Errore As Boolean
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreSpecified As Boolean
    Public Property ErroreCodice As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ErroreCodiceSpecified As Boolean
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> Public Property ErroreMessaggio As String
    ''' <summary>
    ''' When the element is absent, Risposta defaults to False, which looks the same as a real False
    ''' reply.
    ''' </summary>
    Public Property Risposta As Boolean
    ''' <summary>
    ''' Check this flag before trusting Risposta. False after deserialization means the reply
    ''' carried no Risposta element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property RispostaSpecified As Boolean
  End Class

  ''' <summary>
  ''' Completed-event arguments in the AsyncCompletedEventArgs pattern. The caller that raises the
  ''' event passes the call's outputs as an object array, and Result exposes the first one typed as
  ''' the boolean envelope.
  ''' </summary>
  Public Class AbilitaSubClienteB2BCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    ''' <summary>
    ''' Holds the operation's return values in order. Only index 0 is ever read.
    ''' </summary>
    Private results() As Object
    ''' <summary>
    ''' Friend, so only code in this assembly can build these arguments. Exception, cancelled and
    ''' userState go to the base class, which exposes them as Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
      MyBase.New(exception, cancelled, userState)
      Me.results = results
    End Sub
    Public ReadOnly Property Result() As RispostaWCFOfboolean
      Get
        ' Throws a TargetInvocationException wrapping Error when the call failed, or an
        ' InvalidOperationException when it was cancelled. Result therefore yields a value only
        ' for a call that completed normally.
        Me.RaiseExceptionIfNecessary()
        ' CType gives Nothing when results(0) is Nothing and throws InvalidCastException for any
        ' other type. An empty array fails with IndexOutOfRangeException before the cast.
        Return CType(Me.results(0), RispostaWCFOfboolean)
      End Get
    End Property
  End Class

  ''' <summary>
  ''' Built the same way as the B2B arguments. Errore inside the returned envelope is independent of
  ''' Error on these arguments: RaiseExceptionIfNecessary looks only at the latter, so a call can
  ''' complete normally and still report Errore.
  ''' </summary>
  Public Class AbilitaSubClienteCDICompletedEventArgs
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
  ''' Boolean envelope again. Handlers should read Errore and RispostaSpecified before using
  ''' Risposta.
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
  ''' Same structure. Reading Result inside a handler for a cancelled call throws, so test Cancelled
  ''' first when cancellation is possible.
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
  ''' Identical pattern, returning the boolean envelope from results(0).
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
  ''' Identical pattern. UserState is whatever token the caller supplied when starting the call,
  ''' returned unchanged through the base class.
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
  ''' Same boolean envelope. Enabling and disabling arguments share this shape.
  ''' </summary>
  Public Class AbilitaSubClienteSMOCompletedEventArgs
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
  ''' String-envelope variant. Result casts results(0) to RispostaWCFOfstring, and Risposta may be
  ''' Nothing when the service sent it as nil.
  ''' </summary>
  Public Class CreaClienteCFPCompletedEventArgs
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
  ''' Same string envelope. A missing Risposta element and an xsi:nil one both read as Nothing.
  ''' </summary>
  Public Class CreaClientePDSCompletedEventArgs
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
  ''' Identical string-envelope pattern.
  ''' </summary>
  Public Class CreaSubClientePDSCompletedEventArgs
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
  ''' Boolean envelope, same checks as the enabling arguments.
  ''' </summary>
  Public Class DisabilitaSubClienteB2BCompletedEventArgs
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
  ''' Boolean envelope. If the raising code stores a RispostaWCFOfstring in results(0) here, the
  ''' cast fails at Result rather than when the event is raised.
  ''' </summary>
  Public Class DisabilitaSubClienteCDICompletedEventArgs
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
  ''' Boolean envelope, same pattern.
  ''' </summary>
  Public Class DisabilitaSubClienteSMOCompletedEventArgs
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
  ''' String envelope. Any structure inside Risposta is up to the caller to parse, since the type
  ''' carries only the raw string.
  ''' </summary>
  Public Class GetAcquistiMassiviPDSRivenditoreCompletedEventArgs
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
  ''' String envelope, same nil handling as the other string replies.
  ''' </summary>
  Public Class GetStatiPDSSubClientiCompletedEventArgs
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
  ''' String envelope. Risposta arrives as a string, so any conversion to another type is left to
  ''' the caller.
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
  ''' String envelope. As with every class here, Result re-checks Error and Cancelled each time it
  ''' is read, and each read performs the cast again.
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

End Namespace
