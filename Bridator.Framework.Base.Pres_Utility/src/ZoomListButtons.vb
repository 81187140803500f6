''' <summary>Classe di collection per l'inserimento dei pulsanti sullo zoom</summary>
<Serializable()>
Public Class ZoomListButtons
    Inherits CollectionBase

    ''' <summary>Funzione di inserimento di un pulsante</summary>
    ''' <param name="strText">Il titolo del pulsante</param>
    ''' <param name="strToolTip">Il ToolTip del pulsante</param>
    ''' <param name="objShortcut">Lo Shortcut del pulsante</param>
    Public Function Add(ByVal strText As String, ByVal strToolTip As String, ByVal objShortcut As Shortcut) As Int32
        ' Returns the index of the new button in the list, for example 0 for the first button.
        Dim objZoomButton As ZoomButton

        objZoomButton = New ZoomButton(strText, strToolTip, objShortcut)
        Return MyBase.List.Add(objZoomButton)
    End Function

    ''' <summary>Funzione di inserimento di un pulsante e dell'immagine del pulsante</summary>
    ''' <param name="strText">Il titolo del pulsante</param>
    ''' <param name="strToolTip">Il ToolTip del pulsante</param>
    ''' <param name="objShortcut">Lo Shortcut del pulsante</param>
    ''' <param name="objKeyIcon">L'immagine del pulsante</param>
    Public Function Add(ByVal strText As String, ByVal strToolTip As String, ByVal objShortcut As Shortcut, ByVal objKeyIcon As Object) As Int32
        ' ZoomButton converts the icon to bytes only when it is not Nothing.
        Dim objZoomButton As ZoomButton

        objZoomButton = New ZoomButton(strText, strToolTip, objShortcut, objKeyIcon)
        Return MyBase.List.Add(objZoomButton)
    End Function

    ''' <summary>Restituisce o imposta il pulsante all'indice indicato</summary>
    ''' <param name="Index">L'indice del pulsante</param>
    ''' <returns>Il pulsante zoom</returns>
    Default Public Property Item(ByVal Index As Int32) As ZoomButton
        Get
            ' An index outside the range 0 to Count-1 throws ArgumentOutOfRangeException from
            ' the underlying list.
            Return CType(List(Index), ZoomButton)
        End Get
        Set(ByVal Value As ZoomButton)
            ' The setter accepts only a ZoomButton, so the cast in the getter holds for items
            ' stored through this class.
            List(Index) = Value
        End Set
    End Property

End Class
