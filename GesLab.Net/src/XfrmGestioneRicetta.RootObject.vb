' Adds to the partial form class a nested helper class whose only member is a list of message
' objects.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports System.Net.Http.Headers
Imports System.Net.Http
Imports System.Net.Security
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Classi di comodo"
    Public Class RootObject
        ''' <summary>
        ''' The list stays Nothing until assigned, because nothing here creates it.
        ''' </summary>
        Property _messages As List(Of frmProvavb.Message)
    End Class

#End Region

End Class
