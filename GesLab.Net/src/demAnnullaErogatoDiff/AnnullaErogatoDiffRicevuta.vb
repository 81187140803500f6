' Defines the body of a reply: identifier and outcome fields as strings, then two optional lists
' of error and notice items built from the types in comunicazioneType.vb. XmlSerializer creates
' the instance and fills it through the property setters. Nothing in the type interprets the
' outcome; codEsitoAnnullamento and the two lists are handed back exactly as received.
Namespace demAnnullaErogatoDiff
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://annullaerogatodiffricevuta.xsd.dem.sanita.finanze.it")>  _
Partial Public Class AnnullaErogatoDiffRicevuta
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' This is the receipt for a deferred-dispensing cancellation. Elements are read and written in
    ''' Order 0 to 6. A child element missing from the response leaves bridator property Nothing.
    ''' </summary>
    Private idRicettaField As String
    
    Private nreField As String
    
    Private dataRicezioneField As String
    
    Private codAutenticazioneField As String
    
    Private codEsitoAnnullamentoField As String
    
    ''' <summary>
    ''' This is an array, not a list: XmlSerializer builds it whole and assigns it through the
    ''' setter. A missing ElencoErroriRicette wrapper leaves it Nothing, while an empty wrapper
    ''' gives a zero-length array.
    ''' </summary>
    Private elencoErroriRicetteField() As erroreRicettaType
    
    ''' <summary>
    ''' Items travel as Comunicazione elements in the tipodati namespace, inside an
    ''' ElencoComunicazioni wrapper in the receipt's namespace. With IsNullable false, a Nothing
    ''' item is skipped on writing rather than sent as an xsi:nil element.
    ''' </summary>
    Private elencoComunicazioniField() As comunicazioneType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property idRicetta() As String
        Get
            Return Me.idRicettaField
        End Get
        Set
            Me.idRicettaField = value
            Me.RaisePropertyChanged("idRicetta")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property nre() As String
        Get
            Return Me.nreField
        End Get
        Set
            Me.nreField = value
            Me.RaisePropertyChanged("nre")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property dataRicezione() As String
        Get
            Return Me.dataRicezioneField
        End Get
        Set
            Me.dataRicezioneField = value
            Me.RaisePropertyChanged("dataRicezione")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property codAutenticazione() As String
        Get
            Return Me.codAutenticazioneField
        End Get
        Set
            Me.codAutenticazioneField = value
            Me.RaisePropertyChanged("codAutenticazione")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property codEsitoAnnullamento() As String
        Get
            Return Me.codEsitoAnnullamentoField
        End Get
        Set
            Me.codEsitoAnnullamentoField = value
            Me.RaisePropertyChanged("codEsitoAnnullamento")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=5),  _
     System.Xml.Serialization.XmlArrayItemAttribute("ErroreRicetta", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
    Public Property ElencoErroriRicette() As erroreRicettaType()
        Get
            ' The stored array itself is returned, so changes made to its items alter this
            ' receipt.
            Return Me.elencoErroriRicetteField
        End Get
        Set
            ' Replacing the array raises PropertyChanged, but changing an item inside it does not.
            Me.elencoErroriRicetteField = value
            Me.RaisePropertyChanged("ElencoErroriRicette")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=6),  _
     System.Xml.Serialization.XmlArrayItemAttribute("Comunicazione", [Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it", IsNullable:=false)>  _
    Public Property ElencoComunicazioni() As comunicazioneType()
        Get
            ' Check for Nothing before a For Each, because iterating a Nothing array throws
            ' NullReferenceException.
            Return Me.elencoComunicazioniField
        End Get
        Set
            Me.elencoComunicazioniField = value
            Me.RaisePropertyChanged("ElencoComunicazioni")
        End Set
    End Property
    
    ''' <summary>
    ''' Listeners attached after deserialization get no notices for the values already read.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        ' Nothing here means no listener is attached, and the notice is dropped.
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
