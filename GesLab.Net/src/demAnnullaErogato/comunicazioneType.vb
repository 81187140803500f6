' Defines a code-and-message pair in the tipodati namespace, with codice written before messaggio;
' each setter stores its string and raises PropertyChanged. A same-named class in
' demAnnullaErogatoDiff maps the same XML type, but the two are distinct .NET types, so an
' instance of one cannot be assigned where the other is expected.
Namespace demAnnullaErogato

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tipodati.xsd.dem.sanita.finanze.it")>
    Partial Public Class comunicazioneType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private codiceField As String

        Private messaggioField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                ' Assigning Nothing is allowed, and on serialization it leaves the codice element
                ' out.
                Me.codiceField = value
                Me.RaisePropertyChanged("codice")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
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
            ' The local copy keeps the Nothing check and the call on the same delegate even if
            ' handlers change meanwhile.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
