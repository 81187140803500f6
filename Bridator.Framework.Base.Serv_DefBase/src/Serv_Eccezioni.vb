Imports System.Runtime.Serialization

Namespace Global.Bridator.Framework.Base.Serv_Eccezioni

  ''' <summary>
  ''' Base delle eccezioni del framework: messaggio, dettaglio aggiuntivo ed eccezione interna.
  ''' Serializzabile, perche' attraversa i confini degli AppDomain.
  ''' </summary>
  <Serializable()>
  Public MustInherit Class BridatorException
    Inherits ApplicationException

    ''' <summary>
    ''' Holds the extra detail text shown under the message. The main constructor turns Nothing into
    ''' "", so the comparisons with "" and the appends below work.
    ''' </summary>
    Private _strDettaglio As String = ""

    ''' <summary>
    ''' All derived classes reach this constructor. A missing detail arrives as "" and a missing
    ''' inner exception as Nothing. The base class stores the message and the inner exception, which
    ''' are later followed through InnerException.
    ''' </summary>
    Protected Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String, ByVal objInner As Exception)
      MyBase.New(strMessaggio, objInner)
      _strDettaglio = If(strDettaglio, "")
    End Sub

    ''' <summary>
    ''' Rebuilds the detail from the "Dettaglio" entry that GetObjectData writes. The key must be
    ''' the same in both methods, or GetString finds no entry and deserialization fails.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      MyBase.New(info, context)
      _strDettaglio = info.GetString("Dettaglio")
    End Sub

    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      ' The base class writes the message, inner exception and stack trace first. The detail is
      ' then added under its own key, so the detail survives when the exception crosses an
      ' AppDomain boundary.
      MyBase.GetObjectData(info, context)
      info.AddValue("Dettaglio", _strDettaglio)
    End Sub

    Public ReadOnly Property Dettaglio() As String
      Get
        Return _strDettaglio
      End Get
    End Property

    ''' <summary>
    ''' Aggiunge una riga al dettaglio.
    ''' </summary>
    Public Sub AggiungiDettaglio(ByVal strDettaglio As String)
      ' A separator is added only when the detail already has text, so the first line has no
      ' leading break. Appending "A" to "" gives "A", and then "B" gives "A" & NewLine & "B".
      If _strDettaglio <> "" Then _strDettaglio &= ControlChars.NewLine
      _strDettaglio &= strDettaglio
    End Sub
  End Class

  ''' <summary>Errore di accesso alle risorse (file, configurazione).</summary>
  <Serializable()>
  Public Class AccessoRisorseException
    Inherits BridatorException
    ''' <summary>
    ''' Each overload fills the arguments it does not take with "" for the detail and Nothing for
    ''' the inner exception.
    ''' </summary>
    Public Sub New(ByVal strMessaggio As String)
      MyBase.New(strMessaggio, "", Nothing)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal objInner As Exception)
      MyBase.New(strMessaggio, "", objInner)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String)
      MyBase.New(strMessaggio, strDettaglio, Nothing)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String, ByVal objInner As Exception)
      MyBase.New(strMessaggio, strDettaglio, objInner)
    End Sub
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class

  ''' <summary>Errore dei servizi (dataset, oggetti di business).</summary>
  <Serializable()>
  Public Class ServiziException
    Inherits BridatorException
    Public Sub New(ByVal strMessaggio As String)
      MyBase.New(strMessaggio, "", Nothing)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal objInner As Exception)
      MyBase.New(strMessaggio, "", objInner)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String)
      MyBase.New(strMessaggio, strDettaglio, Nothing)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String, ByVal objInner As Exception)
      MyBase.New(strMessaggio, strDettaglio, objInner)
    End Sub
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class

  ''' <summary>Errore dello strato di presentazione (messaggi, configurazione).</summary>
  <Serializable()>
  Public Class PresentazioneException
    Inherits BridatorException
    ''' <summary>
    ''' Unlike the other two classes, this one has no overload without a detail.
    ''' </summary>
    Public Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String)
      MyBase.New(strMessaggio, strDettaglio, Nothing)
    End Sub
    Public Sub New(ByVal strMessaggio As String, ByVal strDettaglio As String, ByVal objInner As Exception)
      MyBase.New(strMessaggio, strDettaglio, objInner)
    End Sub
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class

  ''' <summary>
  ''' Mostra all'utente un'eccezione: messaggio e dettaglio di ogni eccezione della catena e,
  ''' se richiesto, il punto in cui si e' verificata.
  ''' </summary>
  Public Class GestoreEccezioni

    ''' <summary>
    ''' Walks the chain from the outermost exception to the innermost. Each exception adds its
    ''' message, and a BridatorException also adds a non-empty detail. For a ServiziException("A",
    ''' "d") wrapping an IOException("B"), the text is "A", "d", "B" on three lines. The final
    ''' TrimEnd removes the trailing line break.
    ''' </summary>
    Public Function TestoEccezione(ByVal ex As Exception, ByVal bolStack As Boolean) As String
      Dim sb As New Text.StringBuilder
      Dim objEx As Exception = ex
      While objEx IsNot Nothing
        sb.AppendLine(objEx.Message)
        If TypeOf objEx Is BridatorException AndAlso CType(objEx, BridatorException).Dettaglio <> "" Then
          sb.AppendLine(CType(objEx, BridatorException).Dettaglio)
        End If
        objEx = objEx.InnerException
      End While
      ' Only the outermost exception's stack trace is added, after a blank line. An exception that
      ' was never thrown has no trace, so nothing is added for it.
      If bolStack AndAlso ex.StackTrace IsNot Nothing Then sb.AppendLine().Append(ex.StackTrace)
      Return sb.ToString.TrimEnd
    End Function

    Public Sub VisualizzaEccezione(ByVal ex As Exception, Optional ByVal bolStack As Boolean = True)
      ' The trace output always gets the full text with the stack. The bolStack flag only changes
      ' what the modal box shows.
      Trace.WriteLine(TestoEccezione(ex, True))
      MessageBox.Show(TestoEccezione(ex, bolStack), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
  End Class

End Namespace
