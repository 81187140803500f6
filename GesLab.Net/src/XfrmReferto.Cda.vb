' Lets the user pick a report file to show in a PDF viewer, remembering the last folder for each
' user, and writes an HL7 CDA clinical document for the visit to an XML file. The file picker
' saves the chosen folder through Salva_Ultima_Cartella, and the next time the dialog opens it
' starts from Leggi_Ultima_Cartella; both use one small text file named after the current user id.
' WriteCda builds the whole document in one forward pass with XmlWriter. It takes header data from
' Paziente, Medico and modPrivato.Struttura, the performed services from the rows of grdVista, and
' the free-text sections from the form's text boxes. XmlWriter only moves forward, so every start
' element must be matched by an end element in the order it was written, and the nesting exists
' only in the sequence of calls.
Imports DevExpress.Pdf

Imports System.Security.Cryptography.X509Certificates

Imports System.Runtime.InteropServices
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.ServiceModel
Imports Bridator.Framework.Base.Serv_B2B.InvoicingBaseTypes
Imports System.Xml
Imports GesLab.Net.modPrivato
Imports System.ComponentModel
Imports GesLab.Net.WSFseFileName
Imports GesLab.Net.ModCJService
Imports Bridator.Framework.Scripting
Imports DevExpress.XtraEditors.Controls
Imports Media.Base.Framework


Partial Public Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Stores the folder as the only line of &lt;StartupPath&gt;\&lt;user
    ''' id&gt;_CartellaReferti.Ini and replaces any earlier content, so each user id keeps its own
    ''' last folder. Any failure is swallowed, and the folder is then not remembered.
    ''' </summary>
    Private Sub Salva_Ultima_Cartella(ByVal Cartella As String)

        Try
            Using sw As New StreamWriter(Application.StartupPath & "\" & UTENTE.idUtente.ToString & "_CartellaReferti.Ini")
                sw.WriteLine(Cartella)
            End Using
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Returns the folder saved by Salva_Ultima_Cartella for the current user. It returns
    ''' Application.StartupPath instead when the file is missing, cannot be read or is empty.
    ''' </summary>
    Private Function Leggi_Ultima_Cartella() As String

        'Legge dal File .Ini il Cartella utilizzata nella scorsa sessione:
        Dim Ritorno As String
        Try
            Using sr As New StreamReader(Application.StartupPath & "\" & UTENTE.idUtente.ToString & "_CartellaReferti.Ini")
                ' WriteLine added a line break when the folder was saved, so trimming trailing CR
                ' and LF gives back the bare path: "C:\Referti\" followed by CR LF becomes
                ' "C:\Referti\".
                Ritorno = sr.ReadToEnd.TrimEnd(ControlChars.Cr, ControlChars.Lf)
                sr.Close()
            End Using
        Catch ex As Exception
            ' On first use there is no file yet, so the dialog opens in the program folder.
            Return Application.StartupPath
        End Try
        ' Covers a file that exists but is empty.
        If Ritorno = "" Then Ritorno = Application.StartupPath

        Return Ritorno

    End Function

    ''' <summary>
    ''' Button 0 browses for a report and shows it, and button 1 clears the path and closes the
    ''' shown document.
    ''' </summary>
    Private Sub txtFileReferto_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFileReferto.ButtonClick

        Select Case e.Button.Index

            Case 0
                Dim ofd = New OpenFileDialog
                ' FilterIndex 1 selects the PDF entry. RestoreDirectory puts the process current
                ' directory back after the dialog closes, so the user's browsing does not change
                ' how relative paths resolve elsewhere.
                ofd.InitialDirectory = Leggi_Ultima_Cartella()
                ofd.Filter = "File Referto (*.pdf)|*.pdf|File firmato (*.p7m)|*.p7m|Tutti i File (*.*)|*.*"
                ofd.FilterIndex = 1
                ofd.RestoreDirectory = True
                If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        Try
                            ' InStr is 1-based, so bridator result minus one is the length of the
                            ' folder prefix, trailing backslash included. Example:
                            ' "C:\Referti\a.pdf" with SafeFileName "a.pdf" gives InStr 12 and
                            ' Substring(0, 11) = "C:\Referti\". InStr finds the first occurrence
                            ' of the file name.
                            Salva_Ultima_Cartella(ofd.FileName.Substring(0, InStr(ofd.FileName, ofd.SafeFileName) - 1))
                            ' The folder is saved before the path is shown and the document
                            ' loaded, so it is remembered even when loading fails. The text box
                            ' also keeps the path in that case, because it is set before
                            ' LoadDocument.
                            txtFileReferto.Text = ofd.FileName
                            ' A .p7m or other file chosen through the other filters goes to the
                            ' same PDF viewer. Any exception from loading is reported by the
                            ' message below.
                            PdfViewer.LoadDocument(ofd.FileName)
                        Catch Ex As Exception
                            Messaggi.Errore("Impossibile leggere il file dal disco. : " & Ex.Message, "Errore...")
                        End Try
                    Finally

                    End Try
                End If

            ' Clears the path and closes the viewer's document, so the form is back to having no
            ' report loaded.
            Case 1

                txtFileReferto.Text = ""
                PdfViewer.CloseDocument()

        End Select

    End Sub

    ''' <summary>
    ''' Writes a CDA report to fileName, creating or overwriting it. Parts come in a fixed order:
    ''' header, recordTarget, author, custodian, legalAuthenticator, an optional inFulfillmentOf,
    ''' componentOf and then the structured body. The body is filled from the grid rows and the text
    ''' boxes as they are when the method is called.
    ''' </summary>
    Public Sub WriteCda(fileName As String)
        Dim TSemp As TimeSpan
        Dim offset As String = ""

        ' One GUID per call is the extension of both the document id and the setId, and
        ' versionNumber is fixed at 1, so every call starts a new set at version 1.
        Dim newId As String = System.Guid.NewGuid().ToString()


        ' Runs before any Paziente field is read below.
        LeggiPaziente()

        Dim nome As String = ""
        Dim cognome As String = ""

        Dim NameTokens As String()
        ' Priority is never reassigned in this method, so the order's priorityCode is always R.
        Dim Priority As String = "R"

        ' GetUtcOffset gives the current offset, daylight saving included. A zone at UTC+1 gives
        ' "0100" in winter and "0200" in summer. "hhmm" formats hours and minutes with no sign,
        ' and "+" is always prefixed.
        TSemp = TimeZoneInfo.Local.GetUtcOffset(DateTime.Now)
        offset = TSemp.ToString("hhmm")

        ' nowDate feeds effectiveTime and the legalAuthenticator time. producedDate is built the
        ' same way a moment later and goes into the author time, so the two differ only if the
        ' clock ticks between the calls. Both have the shape yyyyMMddHHmmss followed by "+" and
        ' four offset digits, such as +0100.
        Dim nowDate As String = DateTime.Now.ToString(DateTime.Now.ToString("yyyyMMddHHmmss")) & "+" & TSemp.ToString("hhmm")
        TSemp = TimeZoneInfo.Local.GetUtcOffset(DateTime.Now)
        offset = TSemp.ToString("hhmm")
        Dim producedDate As String = DateTime.Now.ToString(DateTime.Now.ToString("yyyyMMddHHmmss")) & "+" & TSemp.ToString("hhmm")
        Dim createdDate As String = nowDate
        Dim authenticatedDate As String = nowDate


        Dim settings As XmlWriterSettings

        settings = New XmlWriterSettings()
        settings.Indent = True
        ' XmlWriter.Create creates fileName or truncates it if it exists. Indent only adds
        ' whitespace between elements.
        Using writer As XmlWriter = XmlWriter.Create(fileName, settings)

            writer.WriteStartDocument()

            ' The child elements below are started with a local name only, so they take the
            ' in-scope default namespace urn:hl7-org:v3 and are written without a prefix.
            writer.WriteStartElement("ClinicalDocument", "urn:hl7-org:v3")

            ' Declares the xsi prefix on the root, so the next attribute can be written as
            ' xsi:schemaLocation with a matching namespace.
            writer.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            writer.WriteAttributeString("xsi", "schemaLocation", "http://www.w3.org/2001/XMLSchema-instance", "urn:hl7-org:v3 CDA.xsd")

            writer.WriteStartElement("realmCode")
            writer.WriteAttributeString("code", "IT")
            writer.WriteEndElement()


            writer.WriteStartElement("typeId")
            writer.WriteAttributeString("root", "2.16.840.1.113883.1.3")
            writer.WriteAttributeString("extension", "POCD_HD000040")
            writer.WriteEndElement()


            writer.WriteStartElement("templateId")
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.10.1.9.1")
            writer.WriteAttributeString("extension", "1.1")
            writer.WriteAttributeString("assigningAuthorityName", "HL7 Italia")
            writer.WriteEndElement()


            writer.WriteStartElement("id")
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.2.150.4.4")
            writer.WriteAttributeString("extension", newId)
            writer.WriteAttributeString("assigningAuthorityName", "Regione Campania")
            writer.WriteEndElement()

            writer.WriteStartElement("code")
            writer.WriteAttributeString("code", "11488-4")
            writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
            writer.WriteAttributeString("codeSystemName", "LOINC")
            writer.WriteAttributeString("displayName", "Nota di Consulto")
            writer.WriteEndElement()

            writer.WriteElementString("title", "Referto di Specialistica Ambulatoriale")

            writer.WriteStartElement("effectiveTime")
            writer.WriteAttributeString("value", nowDate)
            writer.WriteEndElement()


            writer.WriteStartElement("confidentialityCode")
            writer.WriteAttributeString("code", "N")
            writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.5.25")
            writer.WriteAttributeString("codeSystemName", "HL7 Confidentiality")
            writer.WriteEndElement()


            writer.WriteStartElement("languageCode")
            writer.WriteAttributeString("code", "it-IT")
            writer.WriteEndElement()


            writer.WriteStartElement("setId")
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.2.150.4.1.1")
            writer.WriteAttributeString("extension", newId)
            writer.WriteAttributeString("assigningAuthorityName", "Region Campania")
            writer.WriteEndElement()


            writer.WriteStartElement("versionNumber")
            writer.WriteAttributeString("value", "1")
            writer.WriteEndElement()

            ' recordTarget holds the patient's tax code as id, up to three telecom entries and the
            ' patient element. Its three levels are closed together after birthTime.
            writer.WriteStartElement("recordTarget")
            writer.WriteStartElement("patientRole")
            writer.WriteStartElement("id")
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.3.2")
            writer.WriteAttributeString("extension", Paziente.CodFisc)
            writer.WriteAttributeString("assigningAuthorityName", "MEF")
            writer.WriteEndElement()

            If Paziente.Telefono.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "tel:" & Paziente.Telefono.Trim)
                writer.WriteEndElement()
            End If
            If Paziente.Cellulare.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "MC")
                writer.WriteAttributeString("value", "tel:" & Paziente.Cellulare.Trim)
                writer.WriteEndElement()
            End If
            If Paziente.Email.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "mailto://" & Paziente.Email.Trim)
                writer.WriteEndElement()
            End If

            writer.WriteStartElement("patient")
            ' The name is split on single spaces. The first token goes to nome, or the first two
            ' when the first has at most three characters, and the following tokens go to cognome.
            ' Example: "Ab Cdef Ghij" gives nome "Ab Cdef" and cognome "Ghij", while "Abcd Efgh
            ' Ijkl" gives nome "Abcd" and cognome "Efgh Ijkl". A single token or an empty string
            ' matches no branch and leaves both empty.
            NameTokens = Split(Paziente.Nominativo.Trim, " ")
            If NameTokens.Length = 2 Then
                nome = NameTokens(0)
                cognome = NameTokens(1)
            ElseIf NameTokens.Length = 3 Then
                If NameTokens(0).Length <= 3 Then
                    nome = NameTokens(0) & " " & NameTokens(1)
                    cognome = NameTokens(2)
                Else
                    nome = NameTokens(0)
                    cognome = NameTokens(1) & " " & NameTokens(2)
                End If
            ElseIf NameTokens.Length = 4 Then
                If NameTokens(0).Length <= 3 Then
                    nome = NameTokens(0) & " " & NameTokens(1)
                    cognome = NameTokens(2) & " " & NameTokens(3)
                Else
                    nome = NameTokens(0)
                    cognome = NameTokens(1) & " " & NameTokens(2) & " " & NameTokens(3)
                End If
            ElseIf NameTokens.Length > 4 Then
                ' With five or more tokens, only tokens up to index 3 are kept when the first
                ' token is short, and up to index 4 otherwise; later tokens are not written.
                ' Repeated spaces produce empty tokens that count toward the length: "Ab  Cd"
                ' splits into three tokens.
                If NameTokens(0).Length <= 3 Then
                    nome = NameTokens(0) & " " & NameTokens(1)
                    cognome = NameTokens(2) & " " & NameTokens(3)
                Else
                    nome = NameTokens(0)
                    cognome = NameTokens(1) & " " & NameTokens(2) & " " & NameTokens(3) & " " & NameTokens(4)
                End If
            End If


            ' nome is written as family and cognome as given.
            writer.WriteStartElement("name")
            writer.WriteElementString("family", nome)
            writer.WriteElementString("given", cognome)
            writer.WriteEndElement()

            writer.WriteStartElement("administrativeGenderCode")
            ' Paziente.Sesso is written unchanged as the gender code.
            writer.WriteAttributeString("code", Paziente.Sesso)
            writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.5.1")
            writer.WriteAttributeString("codeSystemName", "HL7 AdministrativeGender")
            writer.WriteEndElement()


            writer.WriteStartElement("birthTime")
            ' Date only, in yyyyMMdd form, with no time and no offset.
            writer.WriteAttributeString("value", Paziente.DataNascita.ToString("yyyyMMdd"))
            writer.WriteEndElement()


            ' Closes patient, patientRole and recordTarget, in that order.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' The author part uses producedDate and the physician's tax code. Its telecoms follow
            ' in the order email, phone, mobile, and each is written only when not empty.
            writer.WriteStartElement("author")
            writer.WriteStartElement("time")
            writer.WriteAttributeString("value", producedDate)
            writer.WriteEndElement()

            writer.WriteStartElement("assignedAuthor")
            writer.WriteStartElement("id")
            writer.WriteAttributeString("extension", Medico.CodiceFiscale)
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.3.2")
            writer.WriteAttributeString("assigningAuthorityName", "MEF")
            writer.WriteEndElement()
            If Medico.Email.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "mailto://" & Medico.Email.Trim)
                writer.WriteEndElement()
            End If
            If Medico.Telefono.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "tel:" & Medico.Telefono.Trim)
                writer.WriteEndElement()
            End If

            If Medico.Cellulare.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "MC")
                writer.WriteAttributeString("value", "tel:" & Medico.Cellulare.Trim)
                writer.WriteEndElement()
            End If

            ' Same splitting as the patient name. Bridator nome and cognome are also used by
            ' legalAuthenticator below, so this block must stay before that one.
            nome = ""
            cognome = ""
            NameTokens = Split(Medico.Nominativo.Trim, " ")
            If NameTokens.Length = 2 Then
                nome = NameTokens(0)
                cognome = NameTokens(1)
            ElseIf NameTokens.Length = 3 Then
                If NameTokens(0).Length <= 3 Then
                    nome = NameTokens(0) & " " & NameTokens(1)
                    cognome = NameTokens(2)
                Else
                    nome = NameTokens(0)
                    cognome = NameTokens(1) & " " & NameTokens(2)
                End If
            ElseIf NameTokens.Length = 4 Then
                If NameTokens(0).Length <= 3 Then
                    nome = NameTokens(0) & " " & NameTokens(1)
                    cognome = NameTokens(2) & " " & NameTokens(3)
                Else
                    nome = NameTokens(0)
                    cognome = NameTokens(1) & " " & NameTokens(2) & " " & NameTokens(3)
                End If
            ElseIf NameTokens.Length > 4 Then
                If NameTokens(0).Length <= 3 Then
                    nome = NameTokens(0) & " " & NameTokens(1)
                    cognome = NameTokens(2) & " " & NameTokens(3)
                Else
                    nome = NameTokens(0)
                    cognome = NameTokens(1) & " " & NameTokens(2) & " " & NameTokens(3) & " " & NameTokens(4)
                End If
            End If

            writer.WriteStartElement("assignedPerson")
            writer.WriteStartElement("name")
            writer.WriteElementString("family", nome)
            writer.WriteElementString("given", cognome)
            ' Closes name, assignedPerson, assignedAuthor and author.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' custodian and componentOf both identify the facility by
            ' modPrivato.Struttura.CodicePresidio, which is also written as the custodian's name.
            writer.WriteStartElement("custodian")
            writer.WriteStartElement("assignedCustodian")
            writer.WriteStartElement("representedCustodianOrganization")
            writer.WriteStartElement("id")
            writer.WriteAttributeString("extension", modPrivato.Struttura.CodicePresidio)
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.1.3")
            writer.WriteAttributeString("assigningAuthorityName", "Ministero della Salute")
            writer.WriteEndElement()
            writer.WriteElementString("name", modPrivato.Struttura.CodicePresidio)
            If modPrivato.Struttura.Telefono.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "tel:" & modPrivato.Struttura.Telefono)
                writer.WriteEndElement()
            End If
            ' Closes representedCustodianOrganization, assignedCustodian and custodian.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' legalAuthenticator repeats the physician's id and contacts, with nowDate as its time
            ' and signature code S. Its telecoms come in the order phone, email, mobile, which
            ' differs from the author part.
            writer.WriteStartElement("legalAuthenticator")
            writer.WriteStartElement("time")
            writer.WriteAttributeString("value", nowDate)
            writer.WriteEndElement()
            writer.WriteStartElement("signature")
            writer.WriteAttributeString("code", "S")
            writer.WriteEndElement()
            writer.WriteStartElement("assignedEntity")
            writer.WriteStartElement("id")
            writer.WriteAttributeString("extension", Medico.CodiceFiscale)
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.3.2")
            writer.WriteAttributeString("assigningAuthorityName", "MEF")
            writer.WriteEndElement()
            If Medico.Telefono.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "tel:" & Medico.Telefono.Trim)
                writer.WriteEndElement()
            End If
            If Medico.Email.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "HP")
                writer.WriteAttributeString("value", "mailto://" & Medico.Email.Trim)
                writer.WriteEndElement()
            End If
            If Medico.Cellulare.Trim <> "" Then
                writer.WriteStartElement("telecom")
                writer.WriteAttributeString("use", "MC")
                writer.WriteAttributeString("value", "tel:" & Medico.Cellulare.Trim)
                writer.WriteEndElement()
            End If
            writer.WriteStartElement("assignedPerson")
            writer.WriteStartElement("name")
            writer.WriteElementString("family", nome)
            writer.WriteElementString("given", cognome)
            ' Closes name, assignedPerson, assignedEntity and legalAuthenticator.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' inFulfillmentOf is written only for a non-empty _NRE, which becomes the order id.
            ' Without an _NRE the document has no order reference.
            If Not IsNothing(_NRE) AndAlso _NRE <> "" Then
                writer.WriteStartElement("inFulfillmentOf")
                writer.WriteStartElement("order")

                writer.WriteAttributeString("classCode", "ACT")  'Fisso
                writer.WriteAttributeString("moodCode", "RQO")   'Fisso

                writer.WriteStartElement("id")
                writer.WriteAttributeString("extension", _NRE)
                writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.3.9")
                writer.WriteAttributeString("assigningAuthorityName", "Ministero delle Finanze")
                writer.WriteEndElement()

                writer.WriteStartElement("priorityCode")
                writer.WriteAttributeString("code", Priority)
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.5.7")
                writer.WriteAttributeString("codeSystemName", "HL7 ActPriority")
                ' Maps the priority code to its label: R gives Normale, P gives Preoperatoria, UR
                ' gives Urgente, and any other value gives Emergenza. With Priority fixed at R
                ' this always yields Normale.
                writer.WriteAttributeString("displayName", If(Priority = "R", "Normale", If(Priority = "P", "Preoperatoria", If(Priority = "UR", "Urgente", "Emergenza"))))
                writer.WriteEndElement()

                ' Closes order and inFulfillmentOf.
                writer.WriteEndElement()
                writer.WriteEndElement()

            End If


            ' componentOf nests location, facility and organization. The organization id is the
            ' presidio code, and asOrganizationPartOf carries modPrivato.Struttura.CodASL.
            writer.WriteStartElement("componentOf")
            writer.WriteStartElement("encompassingEncounter")
            writer.WriteStartElement("location")
            writer.WriteStartElement("healthCareFacility")
            writer.WriteStartElement("serviceProviderOrganization")
            writer.WriteStartElement("id")
            writer.WriteAttributeString("extension", modPrivato.Struttura.CodicePresidio)
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.1.3")
            writer.WriteEndElement()
            writer.WriteStartElement("asOrganizationPartOf")
            writer.WriteStartElement("id")
            writer.WriteAttributeString("extension", modPrivato.Struttura.CodASL)
            writer.WriteAttributeString("root", "2.16.840.1.113883.2.9.4.1.1")
            writer.WriteEndElement()
            ' Closes six levels in all: asOrganizationPartOf, serviceProviderOrganization,
            ' healthCareFacility, location, encompassingEncounter and componentOf.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' This component wraps the whole structured body and stays open until the end of the
            ' document.
            writer.WriteStartElement("component")
            ' The two final WriteEndElement calls before WriteEndDocument close this body element
            ' and bridator component. Every section below is a child of it.
            writer.WriteStartElement("structuredBody")
            writer.WriteAttributeString("moodCode", "EVN")
            writer.WriteAttributeString("classCode", "DOCBODY")

            ' The Prestazioni section lists every grid row twice: once as a readable table inside
            ' text, and once as coded entries inside a single act.
            writer.WriteStartElement("component")
            writer.WriteAttributeString("typeCode", "COMP")
            writer.WriteStartElement("section")
            writer.WriteAttributeString("ID", "Prestazioni")
            writer.WriteStartElement("code")
            writer.WriteAttributeString("code", "62387-6")
            writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
            writer.WriteAttributeString("codeSystemName", "LOINC")
            writer.WriteAttributeString("displayName", "Interventi")
            writer.WriteEndElement()
            writer.WriteElementString("title", "Prestazioni")
            writer.WriteStartElement("text")
            writer.WriteStartElement("paragraph")
            writer.WriteElementString("caption", "Prestazioni Eseguite")
            writer.WriteEndElement()
            writer.WriteStartElement("list")

            Dim r As Integer
            ' RowCount - 1 is the last row index. With an empty grid it is -1 and both loops run
            ' zero times, which leaves an empty list and an act with no code element.
            Dim contaprest As Integer = grdVista.RowCount - 1
            For r = 0 To contaprest
                Dim cellValue3 As DateTime
                ' Setting FocusedRowHandle moves the grid's focus as a side effect, and after the
                ' loops the last row stays focused. The values themselves are read by handle r.
                grdVista.FocusedRowHandle = r
                writer.WriteStartElement("item")
                ' IDs are zero-based: the first row becomes item Prestazione-0 with the header
                ' "Prestazioni 0".
                writer.WriteAttributeString("ID", "Prestazione-" & r)
                writer.WriteStartElement("table")

                writer.WriteStartElement("thead")
                writer.WriteStartElement("tr")
                writer.WriteElementString("th", "Prestazioni " & r)
                writer.WriteEndElement()
                writer.WriteEndElement()

                writer.WriteStartElement("tbody")
                writer.WriteStartElement("tr")
                writer.WriteElementString("th", "Codice Prestazioni")

                writer.WriteElementString("td", grdVista.GetRowCellValue(r, grdVista.Columns("codiceesame")).ToString)
                writer.WriteEndElement()

                writer.WriteStartElement("tr")
                writer.WriteElementString("th", "Descrizione Prestazione eseguita")
                writer.WriteElementString("td", grdVista.GetRowCellValue(r, grdVista.Columns("descesame")).ToString)
                writer.WriteEndElement()

                ' CDate needs a date in dataFineErog for each row. The offset is taken for that
                ' row's date, not for today: in a UTC+1 zone with summer time, a row dated in
                ' summer gets +0200 even when the file is written in winter.
                cellValue3 = CDate(grdVista.GetRowCellValue(r, grdVista.Columns("dataFineErog")))
                TSemp = TimeZoneInfo.Local.GetUtcOffset(cellValue3)
                offset = TSemp.ToString("hhmm")
                writer.WriteStartElement("tr")
                writer.WriteElementString("th", "Data Prestazione eseguita")
                writer.WriteElementString("td", cellValue3.ToString("yyyyMMddHHmmss").ToString & "+" & TSemp.ToString("hhmm"))
                writer.WriteEndElement()

                ' These three calls close tbody, table and item, which returns to the list for the
                ' next row.
                writer.WriteEndElement()

                writer.WriteEndElement()

                writer.WriteEndElement()

            Next

            ' Closes list and text after the last row.
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' One entry with one act holds all rows, and each row adds a code and effectiveTime
            ' pair inside it. Three rows give three such pairs as siblings under the same act.
            writer.WriteStartElement("entry")
            writer.WriteStartElement("act")

            writer.WriteAttributeString("moodCode", "EVN")
            writer.WriteAttributeString("classCode", "ACT")
            ' The act element stays open here. The per-row code and effectiveTime elements that
            ' follow are written inside it.

            For r = 0 To contaprest
                Dim cellValue4 As DateTime
                grdVista.FocusedRowHandle = r
                cellValue4 = CDate(grdVista.GetRowCellValue(r, grdVista.Columns("dataFineErog")))
                TSemp = TimeZoneInfo.Local.GetUtcOffset(cellValue4)
                offset = TSemp.ToString("hhmm")

                writer.WriteStartElement("code")
                ' Codes use the national service dictionary code system, and the display name
                ' repeats the description shown in the table above.
                writer.WriteAttributeString("code", grdVista.GetRowCellValue(r, grdVista.Columns("codiceesame")).ToString)
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.2.9.6.1.11")
                writer.WriteAttributeString("codeSystemName", "DIZ_PREST_NAZIONALE")
                writer.WriteAttributeString("displayName", grdVista.GetRowCellValue(r, grdVista.Columns("descesame")).ToString)
                writer.WriteEndElement()


                writer.WriteStartElement("effectiveTime")
                ' Same timestamp shape and per-date offset as the table cell written above for
                ' this row.
                writer.WriteAttributeString("value", cellValue4.ToString("yyyyMMddHHmmss").ToString & "+" & TSemp.ToString("hhmm"))
                writer.WriteEndElement()
            Next


            ' Closes act, entry, section and component of the Prestazioni section.
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' The Referto section is always written, even when txtReferto is empty, and it comes
            ' before the optional sections.
            writer.WriteStartElement("component")
            writer.WriteAttributeString("typeCode", "COMP")
            writer.WriteStartElement("section")
            writer.WriteAttributeString("ID", "REFERTO")
            writer.WriteStartElement("code")
            writer.WriteAttributeString("code", "47045-0")
            writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
            writer.WriteAttributeString("codeSystemName", "LOINC")
            writer.WriteAttributeString("displayName", "Referto")
            writer.WriteEndElement()
            writer.WriteElementString("title", "Referto")

            writer.WriteStartElement("text")
            ' WriteElementString escapes markup characters, so the typed report text cannot break
            ' the XML structure.
            writer.WriteElementString("paragraph", txtReferto.Text)
            writer.WriteEndElement()

            ' Closes section and component.
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' The diagnosis section is written only when text is present. Bridator Tag must then hold
            ' the diagnosis code, since Tag.ToString fails on Nothing.
            If txtDiagnosi.Text.Trim <> "" Then
                writer.WriteStartElement("component")
                writer.WriteAttributeString("typeCode", "COMP")
                writer.WriteStartElement("section")
                writer.WriteAttributeString("ID", "DIAGNOSI")
                writer.WriteStartElement("code")
                writer.WriteAttributeString("code", "29548-5")
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
                writer.WriteAttributeString("codeSystemName", "LOINC")
                writer.WriteAttributeString("displayName", "Diagnosi")
                writer.WriteEndElement()
                writer.WriteElementString("title", "Diagnosi")
                writer.WriteStartElement("text")
                writer.WriteElementString("paragraph", txtDiagnosi.Text)
                writer.WriteEndElement()
                writer.WriteStartElement("entry")
                writer.WriteStartElement("observation")
                writer.WriteAttributeString("classCode", "OBS")
                writer.WriteAttributeString("moodCode", "EVN")
                writer.WriteStartElement("code")
                writer.WriteAttributeString("code", "29308-4")
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
                writer.WriteAttributeString("codeSystemName", "LOINC")
                writer.WriteAttributeString("displayName", "Diagnosi")
                writer.WriteEndElement()
                writer.WriteStartElement("value")
                ' The ICD9CM code is taken from txtDiagnosi.Tag and the label from its text.
                ' Changing the text without changing Tag gives a label that no longer matches the
                ' code.
                writer.WriteAttributeString("code", txtDiagnosi.Tag.ToString)
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.103")
                writer.WriteAttributeString("codeSystemName", "ICD9CM")
                writer.WriteAttributeString("displayName", txtDiagnosi.Text)
                writer.WriteEndElement()
                ' Closes value's parent observation, then entry, section and component.
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndElement()
                writer.WriteEndElement()
            End If

            ' The conclusions, suggestions and checks sections each appear only when their box has
            ' non-blank text, and each closes its own section and component. Only the conclusions
            ' text is trimmed before writing; the other two are written as typed.
            If txtConclusioni.Text.Trim <> "" Then
                writer.WriteStartElement("component")
                writer.WriteAttributeString("typeCode", "COMP")
                writer.WriteStartElement("section")
                writer.WriteAttributeString("ID", "CONCLUSIONI")
                writer.WriteStartElement("code")
                writer.WriteAttributeString("code", "55110-1")
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
                writer.WriteAttributeString("codeSystemName", "LOINC")
                writer.WriteAttributeString("displayName", "Conclusioni")
                writer.WriteEndElement()
                writer.WriteElementString("title", "Conclusioni")
                writer.WriteStartElement("text")
                writer.WriteElementString("paragraph", txtConclusioni.Text.Trim)
                writer.WriteEndElement()


                ' Closes section and component of the conclusions section.
                writer.WriteEndElement()
                writer.WriteEndElement()
            End If

            ' The suggestions section is labelled with the LOINC recommendations code, and its
            ' title addresses the prescribing physician.
            If txtSuggerimenti.Text.Trim <> "" Then
                writer.WriteStartElement("component")
                writer.WriteAttributeString("typeCode", "COMP")
                writer.WriteStartElement("section")
                writer.WriteAttributeString("ID", "SUGGERIMENTI_MEDICO_PRESCRITTORE")
                writer.WriteStartElement("code")
                writer.WriteAttributeString("code", "62385-0")
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
                writer.WriteAttributeString("codeSystemName", "LOINC")
                writer.WriteAttributeString("displayName", "Raccomandazioni")
                writer.WriteEndElement()
                writer.WriteElementString("title", "Suggerimenti per il Medico Prescrittore")
                writer.WriteStartElement("text")
                writer.WriteElementString("paragraph", txtSuggerimenti.Text)
                writer.WriteEndElement()


                ' Closes section and component of the suggestions section.
                writer.WriteEndElement()
                writer.WriteEndElement()
            End If

            ' The recommended checks section uses the LOINC follow-up code and is written last
            ' among the optional sections.
            If txtControlli.Text.Trim <> "" Then
                writer.WriteStartElement("component")
                writer.WriteAttributeString("typeCode", "COMP")
                writer.WriteStartElement("section")
                writer.WriteAttributeString("ID", "ACCERTAMENTI_CONTROLLI_CONSIGLIATI")
                writer.WriteStartElement("code")
                writer.WriteAttributeString("code", "80615-8")
                writer.WriteAttributeString("codeSystem", "2.16.840.1.113883.6.1")
                writer.WriteAttributeString("codeSystemName", "LOINC")
                writer.WriteAttributeString("displayName", "Follow-up Consigliato")
                writer.WriteEndElement()
                writer.WriteElementString("title", "Accertamenti e Controlli Consigliati")
                writer.WriteStartElement("text")
                writer.WriteElementString("paragraph", txtControlli.Text)
                writer.WriteEndElement()


                ' Closes section and component of the checks section.
                writer.WriteEndElement()
                writer.WriteEndElement()
            End If


            ' Closes structuredBody.
            writer.WriteEndElement()

            ' Closes the component opened just before structuredBody.
            writer.WriteEndElement()
            ' Closes the ClinicalDocument root. WriteEndDocument then ends the document, and
            ' leaving the Using block flushes and closes the file.
            writer.WriteEndElement()

            writer.WriteEndDocument()

        End Using

    End Sub



End Class
