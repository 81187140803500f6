Imports Bridator.Framework.Base.Serv_Risorse
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO

''' <summary>
''' Wraps one XmlDocument. The file name is kept only to name the file in error messages.
''' </summary>
Public Class BridatorXmlGestione

    Private _objXmlDoc As XmlDocument
    Private _strXmlFile As String

    Public Sub New()
        ' inizializzazione dell' oggetto
        _InizializzaValori()
    End Sub

    Public Sub New(ByVal strXmlFile As String)
        ' inizializzazione dell' oggetto
        _InizializzaValori()
        CaricaFile(strXmlFile)
    End Sub

#Region "Gestione Carico/Salvataggio File XML"

    Private Sub _InizializzaValori()
        ' inizializzazione dell' oggetto
        _objXmlDoc = New XmlDocument
        ' Whitespace-only nodes are dropped, so the cached OuterXml carries no formatting
        ' whitespace.
        _objXmlDoc.PreserveWhitespace = False
        ' With no resolver, DTDs and external entities referenced by the file are not fetched.
        _objXmlDoc.XmlResolver = Nothing

    End Sub

    ''' <summary>
    ''' carica il file specificato tramite il nome
    ''' </summary>
    ''' <param name="strXmlFile">nome percorso completo</param>
    ''' <remarks></remarks>
    Public Sub CaricaFile(ByVal strXmlFile As String)
        Try
            Dim strData As Object

            ' cerco di reperire i dati in memoria con il metodo di autocaching
            _strXmlFile = strXmlFile
            ' The cache slot is "FILE_" plus the path exactly as given, in the current
            ' AppDomain. Two spellings of one path make two entries, and edits to the file
            ' after the first load are not seen while the domain lives.
            strData = AppDomain.CurrentDomain.GetData("FILE_" & strXmlFile)
            If strData Is Nothing Then
                ' non trovato nulla metodo di accesso standard
                _objXmlDoc.Load(strXmlFile)
                ' Stored only after Load succeeds, so a failed load leaves nothing cached and
                ' the next call reads the disk again.
                AppDomain.CurrentDomain.SetData("FILE_" & strXmlFile, _objXmlDoc.OuterXml)
            Else
                ' caricati i dati dall' appdomain
                _objXmlDoc.LoadXml(strData.ToString)
            End If

        Catch objXmlException As XmlException
            ' All three handlers give the same XmlFileError message and keep the original
            ' exception as inner.
            Throw New AccessoRisorseException( _
                    DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                    objXmlException)
        Catch objFileNotFound As FileNotFoundException
            Throw New AccessoRisorseException( _
                    DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                    objFileNotFound)
        Catch objException As Exception
            Throw New AccessoRisorseException( _
                    DbConfig.ReadDbSetting().TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                    objException)
        End Try
    End Sub

#End Region

#Region "Lettura Informazioni su nodo/i"

    ''' <summary>
    ''' mi ritorna un nodo a partire dalla radice del documento
    ''' in base al percorso indicato
    ''' </summary>
    ''' <param name="strPercorso"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CercaNodo(ByVal strPercorso As String) As XmlNode
        Dim objXmlNodo As XmlNode

        Try
            ' Returns the first match in document order, so a duplicated key resolves to bridator
            ' first occurrence.
            objXmlNodo = _objXmlDoc.SelectSingleNode(strPercorso)
        Catch eX As XPathException
            With DbConfig.ReadDbSetting()
                ' A malformed XPath is reported as XmlPathInvalid. The XPathException is not
                ' attached.
                Throw New AccessoRisorseException( _
                        .TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                        .TextMessaggioById(ServMessaggi.XmlPathInvalid, strPercorso))
            End With
        End Try

        ' No match throws instead of returning Nothing, so callers get either a node or an
        ' exception.
        If objXmlNodo Is Nothing Then
            With DbConfig.ReadDbSetting()
                Throw New AccessoRisorseException( _
                        .TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                        .TextMessaggioById(ServMessaggi.XmlPathNotFound, strPercorso))
            End With
        End If

        Return objXmlNodo
    End Function

    ''' <summary>
    ''' mi ritorna un nodo a partire da un nodo padre passato
    ''' in base al percorso relativo al nodo passato
    ''' </summary>
    ''' <param name="strPercorso"></param>
    ''' <param name="objXmlNodoPadre"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CercaNodo(ByVal strPercorso As String, ByVal objXmlNodoPadre As XmlNode) As XmlNode
        Dim objGestRisorse As New GestioneRisorse
        Dim objXmlNodo As XmlNode

        Try
            ' The path is evaluated relative to the given parent node.
            objXmlNodo = objXmlNodoPadre.SelectSingleNode(strPercorso)
        Catch objException As XPathException
            With DbConfig.ReadDbSetting()
                Throw New AccessoRisorseException( _
                            .TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                            .TextMessaggioById(ServMessaggi.XmlPathInvalid, strPercorso))
            End With

        End Try

        If objXmlNodo Is Nothing Then
            With DbConfig.ReadDbSetting()
                Throw New AccessoRisorseException( _
                        .TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                        .TextMessaggioById(ServMessaggi.XmlPathNotFound, strPercorso))
            End With
        End If

        Return objXmlNodo
    End Function

    ''' <summary>
    ''' restituisce il nodo fratello del nodo passato
    ''' </summary>
    ''' <param name="objXmlNodo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CercaNodoFratello(ByVal objXmlNodo As XmlNode) As XmlNode
        ' Returns Nothing after the last sibling. Unlike CercaNodo, this does not throw.
        Return objXmlNodo.NextSibling()

    End Function

#End Region

#Region "Lettura Informazioni di un nodo"

    ''' <summary>
    ''' elabora un nodo e carica i relativi valori in un oggetto passato
    ''' </summary>
    ''' <param name="objXmlNodo">nodo da elaborare</param>
    ''' <returns>oggetto con i dati gestibili</returns>
    ''' <remarks></remarks>
    Public Function LeggiDatiNodo(ByVal objXmlNodo As XmlNode) As BridatorXmlElencoDati
        Return _LeggiDatiNodo(objXmlNodo, Nothing)
    End Function

    ''' <summary>
    ''' elabora un nodo e carica i relativi valori in un oggetto passato
    ''' </summary>
    ''' <param name="objXmlNodo">nodo da elaborare</param>
    ''' <param name="objXmlElencoDati">elenco con dati letti del nodo (reference)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function _LeggiDatiNodo(ByVal objXmlNodo As XmlNode, ByVal objXmlElencoDati As BridatorXmlElencoDati) As BridatorXmlElencoDati
        ' Walks the node and all bridator descendants depth-first, each node before bridator children,
        ' adding to one shared list. For example, <add key="a" value="1"/> yields add.key="a"
        ' and add.value="1", both flagged as attributes.
        Dim objXmlNodoFiglio As XmlNode
        Dim objXmlNodoAttributo As XmlAttribute

        If objXmlElencoDati Is Nothing Then objXmlElencoDati = New BridatorXmlElencoDati

        Select Case objXmlNodo.NodeType
            Case XmlNodeType.Element
                ' significa che il nodo in esame si tratta di un tag <...
                ' a cui devo passare tutti gli attributi
                ' esempio:
                '   <appSettings importare arg2>

                ' reperisco tutti gli attributi del tag elemento
                ' (nb: se il tag è vuoto ed esiste solo come ambito non si considera)
                If objXmlNodo.Attributes.Count > 0 Then
                    For Each objXmlNodoAttributo In objXmlNodo.Attributes
                        objXmlElencoDati.Add(objXmlNodo.Name & "." & objXmlNodoAttributo.Name, objXmlNodoAttributo.Value, True)
                    Next
                End If

            Case XmlNodeType.CDATA, XmlNodeType.Text
                ' nel caso di letto un testo, per la gestione del formato XML
                ' devo aggiungere il tag a cui è assegnato
                ' esempio:
                '   <section>risultato che mi interessa</section>

                ' a questo punto aggiungo il risultato letto con il tag
                ' anteponendo nome della sezione e il nome del tag di appartenenza
                objXmlElencoDati.Add(objXmlNodo.ParentNode.ParentNode.Name & "." & objXmlNodo.ParentNode.Name, objXmlNodo.Value)

            ' Comments, declarations, processing instructions, the document node and any other
            ' type add nothing themselves. Their children are still walked.
            Case XmlNodeType.Comment
                ' salto questi tipi
                Exit Select
            Case XmlNodeType.XmlDeclaration, XmlNodeType.ProcessingInstruction
                ' salto questi tipi
                Exit Select
            Case XmlNodeType.Document
                ' salto questi tipi
                Exit Select
        End Select

        ' processo anche i figli del nodo originale
        objXmlNodoFiglio = objXmlNodo.FirstChild
        Do Until objXmlNodoFiglio Is Nothing
            ' processo tutto con la ricorsione
            _LeggiDatiNodo(objXmlNodoFiglio, objXmlElencoDati)

            objXmlNodoFiglio = objXmlNodoFiglio.NextSibling
        Loop

        Return objXmlElencoDati
    End Function

#End Region

#Region "Lettura diretta di valore da attributo da appoggio al file AppConfig"

    ''' <summary>
    ''' restituisce un valore attributo dello stesso file xml letto all' interno delle sezione appSettings
    ''' </summary>
    ''' <param name="strChiave">chiave da leggere</param>
    ''' <returns>valore associato alla chiave</returns>
    ''' <remarks></remarks>
    Public Overloads Function LeggiValoreAttributo(ByVal strChiave As String) As String
        Return _LeggiValoreAttributo(strChiave)
    End Function

    ''' <summary>
    ''' restituisce un valore attributo dello stesso file xml letto all' interno delle sezione specificata
    ''' </summary>
    ''' <param name="strChiave">chiave da leggere</param>
    ''' <param name="strSezione">sezione da esplorare</param>
    ''' <returns>valore associato alla chiave</returns>
    ''' <remarks></remarks>
    Public Overloads Function LeggiValoreAttributo(ByVal strChiave As String, ByVal strSezione As String) As String
        Return _LeggiValoreAttributo(strChiave, strSezione)
    End Function

    Private Function _LeggiValoreAttributo( _
            ByVal strChiave As String, _
            Optional ByVal strSezione As String = Nothing _
    ) As String
        Dim strValore As String = Nothing
        Dim objGestRisorse As New GestioneRisorse
        Dim objXmlDato As BridatorXmlDato
        Dim objXmlElencoDati As BridatorXmlElencoDati
        Dim objXmlNodo As XmlNode
        Dim strPercorso As String

        ' prepare percorso corretto
        If strSezione Is Nothing Then
            strPercorso = "/configuration/appSettings/add[@key=" & _LetteraleXPath(strChiave) & "]"
        Else
            ' The section text goes into the path as given, so a nested section can be named
            ' as "outer/inner".
            strPercorso = "/configuration/" & strSezione & "/add[@key=" & _LetteraleXPath(strChiave) & "]"
        End If

        ' vado a leggere il nodo specifico
        Try
            ' A missing or invalid path becomes XmlKeyNotFound for the key, with the CercaNodo
            ' exception as inner.
            objXmlNodo = Me.CercaNodo(strPercorso)
        Catch eX As AccessoRisorseException
            With DbConfig.ReadDbSetting()
                Throw New AccessoRisorseException( _
                            .TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                            .TextMessaggioById(ServMessaggi.XmlKeyNotFound, strChiave), _
                            eX)
            End With
        End Try

        ' se è stata trovata la sezione, carico tutta la sezione e vado a leggere il dato
        If Not objXmlNodo Is Nothing Then
            objXmlElencoDati = Me.LeggiDatiNodo(objXmlNodo)
            For Each objXmlDato In objXmlElencoDati
                ' Takes the first add.value attribute. Because each node comes before bridator
                ' children, the add element's own value comes before any from nested elements.
                If objXmlDato.Attributo And objXmlDato.Nome = "add.value" Then
                    strValore = objXmlDato.Valore
                    Exit For
                End If
            Next
        End If

        ' controllo se l' attributo è stato trovato
        If strValore Is Nothing Then
            With DbConfig.ReadDbSetting()
                Throw New AccessoRisorseException( _
                            .TextMessaggioById(ServMessaggi.XmlFileError, _strXmlFile), _
                            .TextMessaggioById(ServMessaggi.XmlKeyValueNotFound, strChiave))
            End With
        End If

        Return strValore
    End Function

    ''' <summary>
    ''' restituisce il testo come letterale XPath, anche se contiene apici
    ''' </summary>
    Private Shared Function _LetteraleXPath(ByVal strTesto As String) As String
        If strTesto Is Nothing Then strTesto = String.Empty
        If Not strTesto.Contains("'") Then Return "'" & strTesto & "'"
        If Not strTesto.Contains("""") Then Return """" & strTesto & """"
        Return "concat('" & strTesto.Replace("'", "',""'"",'") & "')"
    End Function

#End Region

End Class
