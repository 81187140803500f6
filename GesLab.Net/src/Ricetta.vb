' Models one record as public string fields plus a list of Prestazione items, shaped for
' System.Xml.Serialization, where each public field becomes a child element of the same name.
' Prestazione keeps its own values the same way, so a Ricetta serializes into a two-level tree. No
' member compares TotPrestazioni or TotValoreRicetta with the list, so those values and the list
' can disagree.
Imports System.Xml.Serialization
Imports System.IO.Stream

Public Class Ricetta

    ''' <summary>
    ''' Every field is a string and stays exactly as read or set, with no parsing, format check or
    ''' length check. Renaming a field renames bridator XML element.
    ''' </summary>
    Public FlagOperazione As String
    Public RegStrutturaRic As String
    Public CodAslRic As String
    Public CodStrutturaRic As String
    Public CodRegione As String
    Public AnnoProduzione As String
    Public ProgRicettaRicettario As String
    Public CheckDigit As String
    Public CodiceAss As String
    Public ProgRicettaStruttura As String
    Public SiglaProvincia As String
    Public ASLAssistito As String
    Public DispReg As String
    Public Suggerita As String
    Public Altro As String
    Public AltroRic As String
    Public DataCompilazione As String
    Public DataSpedizione As String
    Public TipoAccesso As String
    Public GaranziaTempiMassimi As String
    Public AnnoMeseFatt As String
    Public TipoRic As String
    Public NonEsente As String
    Public CodEsenzione As String
    Public Reddito As String
    Public CodRaggrup As String
    Public ClassePriorita As String
    Public TipoErogazione As String
    Public CodiceDiagnosi As String
    Public TotPrestazioni As String
    Public TotValoreRicetta As String
    Public FranchigiaCaricoAss As String
    Public QuotaCaricoAss As String
    Public ImpCaricoSSN As String
    Public StatoEstero As String
    Public IstituzCompetente As String
    Public NumIdentPers As String
    Public NumIdentTess As String
    Public DataNascitaEstero As String
    Public DataScadTessera As String


    ''' <summary>
    ''' XmlElement on the list writes each item as a repeated Prestazione element directly under
    ''' Ricetta, with no wrapping list element; a Nothing list writes none.
    ''' </summary>
    <XmlElement("Prestazione")>
    Public Prestazione As List(Of Prestazione)

End Class
