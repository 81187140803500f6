' Generic envelope for every B2B API reply, holding a success flag, an error object and the typed
' payload.
Imports RALNELIA.B2B.Library.InvoicingBaseTypes

Namespace GesLabToXml
Public Class B2BResponse(Of T)
    Property Success As Boolean
    Property [Error] As ResponseAPIErr_Type
    Property Data As T
End Class
End Namespace
