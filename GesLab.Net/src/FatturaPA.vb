Imports System.Xml.Serialization

' Modello della fattura elettronica FPR12 (FatturaPA 1.2) scritto da xfrmExportFattureToXML con XmlSerializer:
' solo gli elementi che il programma valorizza, nell'ordine dello schema; gli importi sono testi già formattati.
Namespace Global.Media.B2B.Framework

    ''' <summary>
    ''' Root element; versione goes out as an attribute, every other property becomes a child
    ''' element named after the property, and XmlSerializer leaves out any property that is Nothing.
    ''' </summary>
    Public Class FatturaElettronica
        <XmlAttribute("versione")>
        Public Property versione As String
        Public Property FatturaElettronicaHeader As FatturaElettronicaHeader
        Public Property FatturaElettronicaBody As FatturaElettronicaBody
    End Class

    Public Class FatturaElettronicaHeader
        Public Property DatiTrasmissione As DatiTrasmissione
        Public Property CedentePrestatore As CedentePrestatore
        Public Property CessionarioCommittente As CessionarioCommittente
    End Class

    ''' <summary>
    ''' XmlSerializer writes elements in declaration order, so the property order here and in every
    ''' class below is what puts the elements in schema order; reordering properties reorders the
    ''' XML.
    ''' </summary>
    Public Class DatiTrasmissione
        Public Property IdTrasmittente As IdTrasmittente
        Public Property ProgressivoInvio As String
        Public Property FormatoTrasmissione As String
        Public Property CodiceDestinatario As String
        Public Property ContattiTrasmittente As ContattiTrasmittente
    End Class

    Public Class IdTrasmittente
        Public Property IdPaese As String
        Public Property IdCodice As String
    End Class

    Public Class ContattiTrasmittente
        Public Property Telefono As String
        Public Property Email As String
    End Class

    Public Class CedentePrestatore
        Public Property DatiAnagrafici As DatiAnagrafici
        Public Property Sede As Sede
        Public Property Contatti As Contatti
    End Class

    ''' <summary>
    ''' Used both for the seller and for the customer; the caller fills the same shape differently
    ''' for each, and members left unset do not appear.
    ''' </summary>
    Public Class DatiAnagrafici
        Public Property IdFiscaleIVA As IdFiscaleIVA
        Public Property CodiceFiscale As String
        Public Property Anagrafica As Anagrafica
        Public Property RegimeFiscale As String
    End Class

    Public Class IdFiscaleIVA
        Public Property IdPaese As String
        Public Property IdCodice As String
    End Class

    ''' <summary>
    ''' Only the members the caller sets are written, so a party filled with Denominazione alone
    ''' produces no Nome or Cognome elements.
    ''' </summary>
    Public Class Anagrafica
        Public Property Denominazione As String
        Public Property Nome As String
        Public Property Cognome As String
    End Class

    Public Class Sede
        Public Property Indirizzo As String
        Public Property CAP As String
        Public Property Comune As String
        Public Property Provincia As String
        Public Property Nazione As String
    End Class

    Public Class Contatti
        Public Property Telefono As String
        Public Property Fax As String
        Public Property Email As String
    End Class

    Public Class CessionarioCommittente
        Public Property DatiAnagrafici As DatiAnagrafici
        Public Property Sede As Sede
    End Class

    Public Class FatturaElettronicaBody
        Public Property DatiGenerali As DatiGenerali
        Public Property DatiBeniServizi As DatiBeniServizi
        Public Property DatiPagamento As DatiPagamento
    End Class

    Public Class DatiGenerali
        Public Property DatiGeneraliDocumento As DatiGeneraliDocumento
        ''' <summary>
        ''' XmlElement writes each list item as a repeated DatiFattureCollegate element directly
        ''' under DatiGenerali, with no wrapping list element; an empty or Nothing list writes none.
        ''' </summary>
        <XmlElement("DatiFattureCollegate")>
        Public Property DatiFattureCollegate As List(Of DatiFattureCollegate)
    End Class

    Public Class DatiGeneraliDocumento
        Public Property TipoDocumento As String
        Public Property Divisa As String
        Public Property Data As String
        Public Property Numero As String
        Public Property DatiRitenuta As DatiRitenuta
        Public Property DatiBollo As DatiBollo
        ''' <summary>
        ''' Amounts are strings copied verbatim into the XML, so the decimal point and the number of
        ''' digits, as in "122.00", come from the caller's formatting and not from the serializer.
        ''' </summary>
        Public Property ImportoTotaleDocumento As String
    End Class

    ''' <summary>
    ''' No members: a non-Nothing instance is written as an empty DatiRitenuta element, while
    ''' Nothing leaves it out.
    ''' </summary>
    Public Class DatiRitenuta
    End Class

    Public Class DatiBollo
        Public Property BolloVirtuale As String
        Public Property ImportoBollo As String
    End Class

    Public Class DatiFattureCollegate
        Public Property RiferimentoNumeroLinea As String
        Public Property IdDocumento As String
    End Class

    Public Class DatiBeniServizi
        ''' <summary>
        ''' Both lists are flattened the same way, and all DettaglioLinee elements come before all
        ''' DatiRiepilogo elements, as declared.
        ''' </summary>
        <XmlElement("DettaglioLinee")>
        Public Property DettaglioLinee As List(Of DettaglioLinee)
        <XmlElement("DatiRiepilogo")>
        Public Property DatiRiepilogo As List(Of DatiRiepilogo)
    End Class

    Public Class DettaglioLinee
        ''' <summary>
        ''' An empty string is still written as an empty element, whereas Nothing omits the element,
        ''' so a field that must not appear has to stay Nothing rather than be set to an empty
        ''' string.
        ''' </summary>
        Public Property NumeroLinea As String
        Public Property TipoCessionePrestazione As String
        Public Property CodiceArticolo As CodiceArticolo
        Public Property Descrizione As String
        Public Property PrezzoUnitario As String
        Public Property PrezzoTotale As String
        Public Property AliquotaIVA As String
        Public Property Natura As String
    End Class

    ''' <summary>
    ''' Empty like DatiRitenuta: only the presence or absence of the element can be expressed.
    ''' </summary>
    Public Class CodiceArticolo
    End Class

    Public Class DatiRiepilogo
        Public Property AliquotaIVA As String
        Public Property Natura As String
        Public Property ImponibileImporto As String
        Public Property Imposta As String
    End Class

    Public Class DatiPagamento
        Public Property CondizioniPagamento As String
        ''' <summary>
        ''' Payment details follow CondizioniPagamento as repeated sibling elements, one per list
        ''' item.
        ''' </summary>
        <XmlElement("DettaglioPagamento")>
        Public Property DettaglioPagamento As List(Of DettaglioPagamento)
    End Class

    Public Class DettaglioPagamento
        Public Property ModalitaPagamento As String
        Public Property ImportoPagamento As String
    End Class

End Namespace
