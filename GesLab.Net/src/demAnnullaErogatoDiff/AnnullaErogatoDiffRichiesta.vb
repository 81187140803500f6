' Defines the body of a cancellation request with twelve string elements in Order 0 to 11. The
' credential and provider fields come first, then idRicetta, nre, cfAssistito, codAnnullamentoDiff
' and disp1 to disp3. The message contract richiestaAnnullaErogatoDiff in Riferimenti.vb wraps an
' instance, and annullaErogatoDiffPTClient.annullaErogatoDiff sends it. Every setter stores its
' value and raises PropertyChanged with the matching name; XmlSerializer sees only the public
' properties.
Namespace demAnnullaErogatoDiff
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://annullaerogatodiffrichiesta.xsd.dem.sanita.finanze.it")>  _
Partial Public Class AnnullaErogatoDiffRichiesta
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' pinCode, the region, ASL and SSA codes and pwd take Order 0 to 4 here, as in
    ''' demAnnullaErogato.AnnullaErogatoRichiesta, but the two classes sit in different namespaces
    ''' and cannot be swapped.
    ''' </summary>
    Private pinCodeField As String
    
    Private codiceRegioneErogatoreField As String
    
    Private codiceAslErogatoreField As String
    
    Private codiceSsaErogatoreField As String
    
    ''' <summary>
    ''' pwd is stored and serialized as element text, exactly as given.
    ''' </summary>
    Private pwdField As String
    
    ''' <summary>
    ''' idRicetta is Order 5, between pwd and nre, so it is written before the identifiers shared
    ''' with the other request.
    ''' </summary>
    Private idRicettaField As String
    
    Private nreField As String
    
    Private cfAssistitoField As String
    
    ''' <summary>
    ''' The element is named codAnnullamentoDiff, so XML carrying an element named codAnnullamento
    ''' is not read into it, and the property stays Nothing.
    ''' </summary>
    Private codAnnullamentoDiffField As String
    
    ''' <summary>
    ''' disp1 to disp3 are independent strings at Order 9 to 11; any left Nothing are omitted from
    ''' the XML.
    ''' </summary>
    Private disp1Field As String
    
    Private disp2Field As String
    
    Private disp3Field As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property pinCode() As String
        Get
            Return Me.pinCodeField
        End Get
        Set
            ' Every setter stores first and then notifies, so a handler that reads the property
            ' sees the new value.
            Me.pinCodeField = value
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
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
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
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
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
    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property codAnnullamentoDiff() As String
        Get
            Return Me.codAnnullamentoDiffField
        End Get
        Set
            Me.codAnnullamentoDiffField = value
            Me.RaisePropertyChanged("codAnnullamentoDiff")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
    Public Property disp1() As String
        Get
            Return Me.disp1Field
        End Get
        Set
            Me.disp1Field = value
            Me.RaisePropertyChanged("disp1")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property disp2() As String
        Get
            Return Me.disp2Field
        End Get
        Set
            Me.disp2Field = value
            Me.RaisePropertyChanged("disp2")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property disp3() As String
        Get
            Return Me.disp3Field
        End Get
        Set
            Me.disp3Field = value
            Me.RaisePropertyChanged("disp3")
        End Set
    End Property
    
    ''' <summary>
    ''' The event is backed by the compiler-generated PropertyChangedEvent field, which
    ''' RaisePropertyChanged reads.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' The local copy stops a concurrent unsubscribe from turning the delegate into Nothing
        ' between the check and the call.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (propertyChanged) Is Nothing) Then
            ' Listeners receive this instance as sender plus the property name, so one handler can
            ' serve all twelve properties.
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
