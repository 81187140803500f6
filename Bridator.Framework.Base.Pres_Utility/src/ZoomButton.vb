''' <summary>Classe di gestione pulsanti sullo zoom</summary>
<Serializable()>
Public Class ZoomButton

    Private _strText As String
    Private _strToolTip As String
    Private _objShortcut As Shortcut
    ''' <summary>
    ''' The image is kept only as a byte array. Nothing means the button has no icon.
    ''' </summary>
    Private _abytImage As Byte() = Nothing

    ''' <summary>Costruttore parametrico</summary>
    ''' <param name="strText">Il titolo del pulsante</param>
    ''' <param name="strToolTip">Il ToolTip del pulsante</param>
    ''' <param name="objShortcut">Lo shortcut del pulsante</param>
    Public Sub New(ByVal strText As String, ByVal strToolTip As String, ByVal objShortcut As Shortcut)
        ' This form leaves the image Nothing, so KeyIcon returns Nothing.
        _strText = strText
        _strToolTip = strToolTip
        _objShortcut = objShortcut
    End Sub

    ''' <summary>Costruttore parametrico multiplo</summary>
    ''' <param name="strText">Il titolo del pulsante</param>
    ''' <param name="strToolTip">Il ToolTip del pulsante</param>
    ''' <param name="objShortcut">Lo shortcut del pulsante</param>
    ''' <param name="objKeyIcon">L'immagine del pulsante</param>
    Public Sub New(ByVal strText As String, ByVal strToolTip As String, ByVal objShortcut As Shortcut, ByVal objKeyIcon As Object)
        _strText = strText
        _strToolTip = strToolTip
        _objShortcut = objShortcut
        ' A Nothing icon is skipped, leaving the byte array Nothing.
        If Not objKeyIcon Is Nothing Then _abytImage = GestioneOggetti.ImageToByte(objKeyIcon)
    End Sub

    ''' <summary>Adatta il titolo del pulsante</summary>
    ''' <value>Il titolo del pulsante</value>
    ''' <returns>Il titolo del pulsante</returns>
    Public Property Text() As String
        Get
            Return _strText
        End Get
        Set(ByVal Value As String)
            _strText = Value
        End Set
    End Property

    ''' <summary>Adatta il ToolTip del pulsante</summary>
    ''' <value>Il ToolTip del pulsante</value>
    ''' <returns>Il ToolTip del pulsante</returns>
    Public Property ToolTip() As String
        Get
            Return _strToolTip
        End Get
        Set(ByVal Value As String)
            _strToolTip = Value
        End Set
    End Property

    ''' <summary>Adatta lo Shortcut del pulsante</summary>
    ''' <value>Lo Shortcut del pulsante</value>
    ''' <returns>Lo Shortcut del pulsante</returns>
    Public Property Shortcut() As Shortcut
        Get
            Return _objShortcut
        End Get
        Set(ByVal Value As Shortcut)
            _objShortcut = Value
        End Set
    End Property

    ''' <summary>Adatta l'immagine del pulsante</summary>
    ''' <value>L'immagine del pulsante</value>
    ''' <returns>L'immagine del pulsante</returns>
    Public Property KeyIcon() As Object
        Get
            ' Every read converts the stored bytes through ByteToImage, and nothing is cached
            ' here.
            If _abytImage Is Nothing Then
                Return Nothing
            Else
                Return GestioneOggetti.ByteToImage(_abytImage)
            End If
        End Get
        Set(ByVal Value As Object)
            ' Unlike the constructor, the setter passes Value to ImageToByte even when Value
            ' is Nothing.
            _abytImage = GestioneOggetti.ImageToByte(Value)
        End Set
    End Property

End Class
