' Defines the two item types of the receipt's lists, both named XML types in the tipodati
' namespace: erroreRicettaType fills ElencoErroriRicette and comunicazioneType fills
' ElencoComunicazioni. Each holds string elements in a fixed Order and raises PropertyChanged from
' every setter through its own RaisePropertyChanged. The demAnnullaErogato namespace has its own
' comunicazioneType for the same XML type, and the two are not interchangeable in code.
Namespace demAnnullaErogatoDiff
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
Partial Public Class comunicazioneType
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' This type holds a notice the service returns: a code and bridator message text. The receipt lists
    ''' these items under ElencoComunicazioni, in the tipodati namespace.
    ''' </summary>
    Private codiceField As String
    
    ''' <summary>
    ''' messaggio is Order 1 and follows codice; either may be Nothing when the service omits it.
    ''' </summary>
    Private messaggioField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property codice() As String
        Get
            Return Me.codiceField
        End Get
        Set
            Me.codiceField = value
            Me.RaisePropertyChanged("codice")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property messaggio() As String
        Get
            Return Me.messaggioField
        End Get
        Set
            Me.messaggioField = value
            Me.RaisePropertyChanged("messaggio")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' Reading the event into a local before testing it keeps the test and the call on one
        ' delegate.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>  _
    Partial Public Class erroreRicettaType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The elements are codEsito, esito, progPresc and tipoErrore at Order 0 to 3, all strings,
        ''' so no number format is checked when they are read.
        ''' </summary>
        Private codEsitoField As String
        
        Private esitoField As String
        
        ''' <summary>
        ''' progPresc stays a string as received, so leading zeros or blanks are kept.
        ''' </summary>
        Private progPrescField As String
        
        Private tipoErroreField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property codEsito() As String
            Get
                Return Me.codEsitoField
            End Get
            Set
                ' This follows the same store-then-notify pattern as comunicazioneType, with no
                ' check for an unchanged value.
                Me.codEsitoField = value
                Me.RaisePropertyChanged("codEsito")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
                Me.RaisePropertyChanged("esito")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property progPresc() As String
            Get
                Return Me.progPrescField
            End Get
            Set
                Me.progPrescField = value
                Me.RaisePropertyChanged("progPresc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property tipoErrore() As String
            Get
                Return Me.tipoErroreField
            End Get
            Set
                Me.tipoErroreField = value
                Me.RaisePropertyChanged("tipoErrore")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and helper, since they share no base type beyond
        ''' Object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no listeners the delegate is Nothing, and nothing is raised.
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender is this item, so a handler watching many list entries can tell which
                ' one changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
