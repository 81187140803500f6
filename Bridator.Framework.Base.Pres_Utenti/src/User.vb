Imports Bridator.Framework.Base.Serv_VBAInterop

''' <summary>
''' Utente della Gestione Utenti (copia dei dati del componente).
''' </summary>
<Serializable()>
Public Class User
    Public Property Administrator As Boolean
    Public Property [Alias] As String = ""
    Public Property ID As Integer
    Public Property Name As String = ""
    Public Property Number As Integer
    Public Property Password As String = ""
    Public Property Description As String = ""
    Public Property UserNameCloud As String = ""
    Public Property PasswordCloud As String = ""
    Public Property Email As String = ""
    ''' <summary>Programmi dell'utente per chiave (chiave del programma e anno); Nothing se nessuno.</summary>
    Public Property Programs As Collection
End Class

''' <summary>
''' Sezione (raggruppamento dei programmi) della Gestione Utenti.
''' </summary>
<Serializable()>
Public Class Section
    Public Property Description As String = ""
    Public Property ID As Integer
    Public Property LastError As String = ""
    Public Property Order As Integer
End Class
