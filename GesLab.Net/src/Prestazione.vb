' Holds one item of Ricetta's Prestazione list as public string fields, which XmlSerializer writes
' as child elements named after each field.
Imports System.Xml.Serialization
Public Class Prestazione
    Public CodicePresidio As String
	Public CodicePrest As String
	Public CodReparto As String
	Public BrancaPrestazione As String
	Public DataPrenotazione As String
	Public DataErogInizio As String
	Public DataErogFine As String
	Public DataErogazione As String
	Public TipologiaPrestazione As String
	Public QtaPrest As String
	Public TariffaPrest As String
	Public TariffaPrestLab As String

End Class
