' Message helpers: one builds a message text through DbConfig.TextMessaggio from a
' StringCollection of parameters, the other reports whether every row of a dsElencoMessaggi
' message table is validated.
Imports System.Collections.Specialized
Imports Bridator.Framework.Base.Serv_Persistenza
Imports Bridator.Framework.Base.Serv_DefBase

Public Class GestioneMessaggi

    '------------------------------------------------------------------------------
    Private Sub New()
        ' -- Impedisce la creazione diretta di un Oggetto ----
    End Sub

    '------------------------------------------------------------------------------
    Public Shared Function Text(ByVal strText As String, _
                                     ByVal colParam As StringCollection) As String
        Dim strPar() As String = Nothing
        ' A Nothing or empty collection leaves strPar as Nothing.
        If Not colParam Is Nothing Then
            If colParam.Count > 0 Then
                ReDim strPar(colParam.Count - 1)
                colParam.CopyTo(strPar, 0)
            End If
        End If
        Return DbConfig.TextMessaggio(strText, strPar)

    End Function


    '--------------------------------------------------------------------------
    Public Shared Function IsMessageAllValidate(ByVal dsElencoMessaggi As dsElencoMessaggi) As Boolean
        '---------------------------------------------------------------------
        Dim bolRet As Boolean = False
        ' Stops at the first row whose S521_Validate is False; an empty table returns True.
        For Each drwMessaggio As dsElencoMessaggi.S521MessaggiRow In _
                dsElencoMessaggi.S521Messaggi.Rows

            'Ha' premuto no su almeno un messaggio
            If drwMessaggio.S521_Validate = False Then Return bolRet
        Next
        bolRet = True

        Return bolRet
    End Function
End Class
