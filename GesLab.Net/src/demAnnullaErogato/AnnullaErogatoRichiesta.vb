' Defines the body of one XML request: the provider codes, the pinCode and pwd credentials, nre,
' cfAssistito and codAnnullamento, each held as a string. XmlSerializer reads and writes only the
' public properties; the private fields are their storage and the event is ignored. Each setter
' stores the value and then calls RaisePropertyChanged with the property's own name, so any
' attached listener learns of every assignment. Nothing validates the values, so an empty or
' malformed code reaches the XML unchanged.
Namespace demAnnullaErogato
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://annullaerogatorichiesta.xsd.dem.sanita.finanze.it")>  _
Partial Public Class AnnullaErogatoRichiesta
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' This is the request to cancel an ordinary dispensing. Unlike the deferred request, it has no
    ''' idRicetta or disp fields and carries codAnnullamento. Bridator own XML namespace keeps the two
    ''' requests from being interchangeable. Elements go out in Order 0 to 7, and a Nothing property
    ''' is left out.
    ''' </summary>
    Private pinCodeField As String
    
    ''' <summary>
    ''' Writing a backing field directly, rather than through its property, raises no
    ''' PropertyChanged.
    ''' </summary>
    Private codiceRegioneErogatoreField As String
    
    Private codiceAslErogatoreField As String
    
    Private codiceSsaErogatoreField As String
    
    Private pwdField As String
    
    Private nreField As String
    
    Private cfAssistitoField As String
    
    Private codAnnullamentoField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property pinCode() As String
        Get
            Return Me.pinCodeField
        End Get
        Set
            ' No equality check comes before the store, so assigning the same value again still
            ' raises PropertyChanged.
            Me.pinCodeField = value
            ' The name string must match the property name exactly; if one side is renamed, a
            ' listener filtering on "pinCode" sees nothing.
            Me.RaisePropertyChanged("pinCode")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property codiceRegioneErogatore() As String
        Get
            Return Me.codiceRegioneErogatoreField
        End Get
        Set
            Me.codiceRegioneErogatoreField = value
            Me.RaisePropertyChanged("codiceRegioneErogatore")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property codiceAslErogatore() As String
        Get
            Return Me.codiceAslErogatoreField
        End Get
        Set
            Me.codiceAslErogatoreField = value
            Me.RaisePropertyChanged("codiceAslErogatore")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property codiceSsaErogatore() As String
        Get
            Return Me.codiceSsaErogatoreField
        End Get
        Set
            Me.codiceSsaErogatoreField = value
            Me.RaisePropertyChanged("codiceSsaErogatore")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property pwd() As String
        Get
            Return Me.pwdField
        End Get
        Set
            Me.pwdField = value
            Me.RaisePropertyChanged("pwd")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property cfAssistito() As String
        Get
            Return Me.cfAssistitoField
        End Get
        Set
            Me.cfAssistitoField = value
            Me.RaisePropertyChanged("cfAssistito")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property codAnnullamento() As String
        Get
            Return Me.codAnnullamentoField
        End Get
        Set
            Me.codAnnullamentoField = value
            Me.RaisePropertyChanged("codAnnullamento")
        End Set
    End Property
    
    ''' <summary>
    ''' The compiler backs this event with a hidden field named PropertyChangedEvent, which
    ''' RaisePropertyChanged reads.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Every setter uses this helper; it is Protected, so a subclass or another partial part can
    ''' raise the notice too.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' Copying the delegate into a local first means that if another thread removes a handler
        ' between the check and the call, the invocation cannot hit Nothing.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        ' With no subscribers the delegate is Nothing, and the method returns without doing
        ' anything.
        If (Not (propertyChanged) Is Nothing) Then
            ' Handlers run synchronously on the setter's thread, so an exception in one propagates
            ' out of the property assignment.
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
