''' <summary>Classe di raggruppamento colonne per band</summary>
<Serializable()>
Public Class ZoomBandGroups
    Inherits CollectionBase

    ''' <summary>Aggiunta di un gruppo columns band</summary>
    ''' <param name="strKeyGroups">Il nome del gruppo</param>
    ''' <param name="aParam">Le columns da inserire</param>
    Public Sub Add(ByVal strKeyGroups As String, ByVal ParamArray aParam() As String)
        ' Each group is stored as one string: the key, then the column names, joined by "|".
        ' Add("G1", "A", "B") stores "G1|A|B", and with no columns only "G1" is stored. A name
        ' that contains "|" cannot be told apart once the string is split.
        Dim strTemp As String = strKeyGroups

        For Each s As String In aParam
            strTemp &= "|" & s
        Next s

        List.Add(strTemp)
    End Sub

    ''' <summary>Restituisce il gruppo all'indice indicato</summary>
    ''' <param name="Index">L'indice del gruppo</param>
    ''' <returns>Il gruppo</returns>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As String
        Get
            ' Returns the joined string, not the separate names. Groups cannot be replaced
            ' through this property.
            Return List.Item(Index).ToString()
        End Get
    End Property

    ''' <summary>Restituisce il numero di band group impostati</summary>
    ''' <returns>Il numero di band group impostati</returns>
    ''' <value>Il numero di band group impostati</value>
    Public ReadOnly Property Count() As Integer
        Get
            Return List.Count
        End Get
    End Property

End Class
