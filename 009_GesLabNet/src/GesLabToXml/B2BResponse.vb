Imports RALNELIA.B2B.Library.InvoicingBaseTypes

Namespace GesLabToXml
''' <summary>
''' Envelope each API reply is deserialized into, with Data typed per call.
''' </summary>
Public Class B2BResponse(Of T)
    Property Success As Boolean
    Property [Error] As ErrorResponse
    Property Data As T
End Class
End Namespace
