Imports RALNELIA.B2B.Library.InvoicingBaseTypes

Namespace GesLabToXml
''' <summary>
''' Errore restituito dall'API B2B (error, error_description)
''' </summary>
Public Class ResponseException
    Inherits Exception

    Public ReadOnly Property Errore As ResponseAPIErr_Type

    Public Sub New(ByVal errore As ResponseAPIErr_Type)
        ' With an error object the message is its error and error_description joined by one space;
        ' with Nothing it is the fixed generic text and Errore stays Nothing.
        MyBase.New(If(errore Is Nothing, "Errore API B2B", errore.error & " " & errore.error_description))
        Me.Errore = errore
    End Sub
End Class
End Namespace
