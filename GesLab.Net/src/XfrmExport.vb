' Builds an XML export of the fiscal documents of one structure, checks it against a schema, zips
' it and sends it to a web service. CreaFileXml drives the whole path: it writes the file, then
' calls ValidaFileXML, CreaZip and EseguiInvio in that order. The globals Struttura and Spesa are
' shared state. Struttura is set by Leggi_Struttura when the form loads or from the structure
' picker. Spesa is refilled for each database row before createNodeSpesa reads it. Identifying
' codes and the access pincode go out RSA-encrypted with the public key of a certificate file.
' Documents are marked as transferred only when the service answers with code "000".
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Schema
Imports DevExpress.XtraReports.UI
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Net
Imports System.Net.Security
Imports System.ServiceModel.Description
Imports Media.Base.Framework

Public Class XfrmExport
    ''' <summary>
    ''' Filled by LeggiCertificato with the certificate's base64 body lines joined together. That
    ''' method only appends, so calling it twice would repeat the text.
    ''' </summary>
    Private ChiaveCertificato As String = String.Empty
    ''' <summary>
    ''' Set to the receipt's protocol number only after a send whose result code is "000". Otherwise
    ''' it keeps its earlier value.
    ''' </summary>
    Private sProtocollo As String

    ''' <summary>
    ''' Runs the full export: it queries DocumentiFiscali, writes one documentoSpesa per row, and
    ''' then validates, zips and sends if the user agrees. Declining either prompt stops the process
    ''' at that point. Every exception, including those from sending, is reported by the outer
    ''' Catch.
    ''' </summary>
    Private Sub CreaFileXml()
        Dim sConnection As String = GetConnectionString()
        Dim cnt As New SqlClient.SqlConnection(sConnection)
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim cmd As New SqlClient.SqlCommand
        Dim SQLL As String = ""
        ' The base name has no extension, and CreaZip and EseguiInvio add ".xml" or ".zip" to it.
        ' For an owner code X1, the result is X1_ plus today's yyyyMMdd plus _730, so two runs on
        ' the same day produce the same name.
        Dim NomeFileXml As String = Struttura.CFProprietario & "_" & Date.Now.ToString("yyyyMMdd") & "_730"
        Dim PathFileName As String = PercorsoXML & Struttura.CFProprietario & "_" & Date.Now.ToString("yyyyMMdd") & "_730.xml"
        ' An existing file for the same day must be deleted or the export is abandoned. Answering
        ' No leaves the old file untouched and ends the method.
        If File.Exists(PathFileName) Then
            If Messaggi.SiNo("Attenzione! File XML già esistente.Procedo alla sostituzione?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.Yes Then
                File.Delete(PathFileName)
            Else
                Exit Sub
            End If
        End If
        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Me.Cursor = Cursors.WaitCursor
        Dim textWriter As XmlTextWriter = Nothing
        Try
            ' The writer creates the file at PathFileName in UTF-8. WriteStartDocument(True) marks
            ' the declaration as standalone.
            textWriter = New XmlTextWriter(PathFileName, System.Text.Encoding.UTF8)
            textWriter.WriteStartDocument(True)
            textWriter.Formatting = Formatting.Indented
            textWriter.Indentation = 2

            ' The root element and its three empty optional children come before the owner block.
            ' ValidaFileXML later checks this structure against the schema file.
            textWriter.WriteStartElement("precompilata")
            textWriter.WriteStartElement("opzionale1")
            textWriter.WriteString("")
            textWriter.WriteEndElement()
            textWriter.WriteStartElement("opzionale2")
            textWriter.WriteString("")
            textWriter.WriteEndElement()
            textWriter.WriteStartElement("opzionale3")
            textWriter.WriteString("")
            textWriter.WriteEndElement()

            ' The owner block must be written once, before any documentoSpesa, so it sits ahead of
            ' the row loop.
            createNodeProprietario(textWriter)
            Try
                cnt.Open()

                ' The selected columns are the ones the loop copies into Spesa. Only Bollo is
                ' coalesced to 0 in SQL, so the other columns reach the assignments unchanged.
                SQLL = "Select [idSpesa],[TipoDocumento],[IdStruttura],[dataEmissione],[repartoDoc],[numDocumento],[dataPagamento],[repDocRiferimento],[numDocRiferimento],[dataDocFattRiferimento],"
                SQLL = SQLL & " [flagPagamentoAnticipato],[flagOperazione],[cfPaziente],[importoEsami],[importoTicket],[diniegoInvioFattura],isnull(Bollo,0) as Bollo,TipoPagamento FROM [DocumentiFiscali]"
                SQLL = SQLL & " where IdStruttura=" & Struttura.IdStruttura & " "
                ' Style 112 renders the date as yyyyMMdd digits, so comparing these fixed-width
                ' strings orders them like dates. Both ends are inclusive, so choosing the same
                ' day for both limits exports just that day.
                SQLL = SQLL & " And convert(char(10),dataEmissione,112) between '" & dtEmissioneDA.DateTime.ToString("yyyMMdd") & "' And '" & dtEmissioneA.DateTime.ToString("yyyyMMdd") & "'"
                ' Only rows with a positive ticket-plus-exams total and no refusal flag are
                ' exported. This is why createNodeSpesa always writes flagOpposizione as "0" for
                ' these rows.
                SQLL = SQLL & " And (isnull(importoEsami,0)+isnull(importoTicket,0))>0 And diniegoInvioFattura=0 "
                ' With the box unchecked, only rows not yet transferred are exported. With it
                ' checked, rows already sent in the range are included again.
                If chkTrasferito.Checked = False Then
                    SQLL = SQLL & " and Trasferito=0"
                End If

                ' Val returns 0 for an empty or non-numeric box, which means no bound is applied.
                ' "15" adds numDocumento >= 15. Each row the filter reaches must hold a
                ' numDocumento that SQL Server can convert to integer.
                If Val(txtNumDocDa.Text) > 0 Then
                    SQLL = SQLL & " And convert(integer,numDocumento) >=@NumDocDa"
                    cmd.Parameters.AddWithValue("@NumDocDa", Val(txtNumDocDa.Text))
                End If
                If Val(txtNumDocA.Text) > 0 Then
                    SQLL = SQLL & " And convert(integer,numDocumento) <=@NumDocA"
                    cmd.Parameters.AddWithValue("@NumDocA", Val(txtNumDocA.Text))
                End If

                ' Rows are written in date, number and department order, and the wait form shows
                ' each date as the loop advances.
                SQLL = SQLL & " Order By dataEmissione,numDocumento,repartoDoc"

                cmd.Connection = cnt
                cmd.CommandText = SQLL
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader()
                ' Call the Read method to obtain each row of the results. 
                Do While dr.Read()
                    ' Spesa is one shared object that is overwritten for each row. It must be
                    ' fully filled before createNodeSpesa is called, because that method reads
                    ' only Spesa and Struttura.
                    With Spesa
                        .TipoDocumento = dr("TipoDocumento")
                        .cfCittadino = dr("cfPaziente")
                        .DataEmissione = dr("dataEmissione")
                        .dataPagamento = dr("datapagamento")
                        .Reparto = dr("repartoDoc")
                        .numDocumento = dr("numDocumento")
                        .RifReparto = dr("repDocRiferimento")
                        .RifnumDocumento = dr("numDocRiferimento")
                        .FlagPagamentoAnticipato = dr("flagPagamentoAnticipato")
                        .FlagOperazione = dr("flagOperazione")
                        .diniegoInvioFattura = dr("diniegoInvioFattura")
                        .TipoPagamento = dr("TipoPagamento")
                        .importoEsami = dr("importoEsami")
                        .importoTicket = dr("importoTicket")
                        .Bollo = dr("Bollo")
                    End With
                    SplashScreenManager.Default.SetWaitFormDescription("Sto esportando la fattura del " & Spesa.DataEmissione.ToString("dd-MM-yyyy"))
                    createNodeSpesa(textWriter)
                Loop
                dr.Close()
                dr = Nothing
            Catch ex As Exception
                Throw
            End Try

            ' This closes the root element. The writer must be closed before ValidaFileXML opens
            ' the same file for reading.
            textWriter.WriteEndElement()
            textWriter.WriteEndDocument()
            textWriter.Close()
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            ' Answering No keeps the XML file on disk without sending it. The Finally block still
            ' closes the reader and the connection.
            If Messaggi.SiNo("File creato con successo.Provvedo all'invio?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
            Me.Cursor = Cursors.WaitCursor
            SplashScreenManager.Default.SetWaitFormDescription("Validazione file XML in corso.")
            ' The reader uses ValidationType.Schema with no handler in bridator settings, so a schema
            ' error while loading throws. That exception lands in the outer Catch, which stops
            ' before zipping and sending.
            ValidaFileXML(PathFileName)
            SplashScreenManager.Default.SetWaitFormDescription("Creazione file ZIP in corso.")
            ' CreaZip reads PercorsoXML + name + ".xml" and saves PercorsoZIP + name + ".zip".
            ' EseguiInvio then reads that same zip path back.
            CreaZip(NomeFileXml)
            SplashScreenManager.Default.SetWaitFormDescription("Invio file in corso.")
            EseguiInvio(NomeFileXml & ".zip")

            cnt.Close()
        Catch ex As Exception
            If textWriter IsNot Nothing Then textWriter.Close()
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            Messaggi.Errore("Errore in fase di creazione del file XML." & vbCrLf & ex.Message, "Attenzione!")
        Finally
            ' Runs on every exit path, including the early Exit Sub after the send prompt, so the
            ' reader and connection are always released.
            If dr IsNot Nothing Then dr.Close()
            cnt.Close()
        End Try
    End Sub


    ''' <summary>
    ''' m_ChildFormNumber counts the open child forms that share Struttura. The last one to close
    ''' clears Struttura. The count is skipped when the MDI parent itself is closing.
    ''' </summary>
    Private Sub XfrmExport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then
                Struttura = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form is placed at the top-left corner. Users of type 2 tied to a company get that
    ''' company's structure loaded, and the picker button is disabled so they cannot choose another
    ''' one.
    ''' </summary>
    Private Sub XfrmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
            txtAzienda.Text = Struttura.NomeStruttura
            txtAzienda.Tag = Struttura.IdStruttura
            txtAzienda.Properties.Buttons(0).Enabled = False
        End If
        ' If the connection test fails, the form is closed before the user can start an export.
        If TestConnessione() = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the shared search grid over Proprietari with four columns; the id column is hidden.
    ''' frmGriglia fills RigaGriglia with the chosen row.
    ''' </summary>
    Private Sub txtAzienda_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim sqlstr As String = ""
        sqlstr = "Select [idProprietario],[RagioneSociale],[PIva],[CFProprietario],[NomeTitolare] FROM [Proprietari]"
        AddColumnsGridRicerca(0, "Nome Struttura", "RagioneSociale", 280, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "P.Iva", "Piva", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Nome Titolare/Direttore", "NomeTitolare", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "id", "idProprietario", 300, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstSoggetti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = sqlstr
        frmGriglia.ShowDialog()
        ' A zero in RigaGriglia(0) is read as "nothing chosen". Otherwise that value becomes the
        ' structure id passed to Leggi_Struttura.
        If RigaGriglia(0) <> 0 Then
            txtAzienda.Tag = RigaGriglia(0).ToString
            txtAzienda.Text = RigaGriglia(1).ToString
            Leggi_Struttura(CLng(Val(txtAzienda.Tag)))
        End If
    End Sub

    ''' <summary>
    ''' Reads the certificate file line by line and keeps only the body lines in ChiaveCertificato.
    ''' If the file is missing, the export button is disabled.
    ''' </summary>
    Private Sub LeggiCertificato()
        Dim Certificato As String = Application.StartupPath & "\Cer\SanitelCF.cer"
        Dim sLine As String = String.Empty

        If File.Exists(Certificato) Then
            Dim objReader As StreamReader = New StreamReader(Certificato)
            While objReader.EndOfStream = False
                sLine = objReader.ReadLine
                ' Lines containing "CERTIFICATE" are the BEGIN and END marker lines, so only the
                ' base64 body is kept.
                If sLine.Contains("CERTIFICATE") = False Then
                    ChiaveCertificato += sLine
                End If
            End While
            objReader.Close()
        Else
            Messaggi.Critico("Attenzione! File certificato inesistente. Impossibile continuare", "Messaggio...")
            btnEsporta.Enabled = False
            Exit Sub
        End If
    End Sub

    Private Sub createNodeProprietario(ByVal writer As XmlTextWriter)
        writer.WriteStartElement("proprietario")
        ' Structures with Tipo below 7 also get region, ASL and SSA codes. The others get only the
        ' encrypted cfProprietario.
        If Struttura.Tipo < 7 Then
            writer.WriteStartElement("codiceRegione")
            writer.WriteString(Struttura.CodRegione)
            writer.WriteEndElement()
            writer.WriteStartElement("codiceAsl")
            writer.WriteString(Struttura.CodASL)
            writer.WriteEndElement()
            writer.WriteStartElement("codiceSSA")
            writer.WriteString(Struttura.CodSSA)
            writer.WriteEndElement()
        End If
        writer.WriteStartElement("cfProprietario")
        ' The owner's fiscal code is written as base64 RSA ciphertext from CifraPinCode, never as
        ' plain text.
        writer.WriteString(CifraPinCode(Struttura.CFProprietario))
        writer.WriteEndElement()
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes one documentoSpesa element from the current Spesa, together with the structure's VAT
    ''' number. Element names and nesting must match the schema that ValidaFileXML applies.
    ''' </summary>
    Private Sub createNodeSpesa(ByVal writer As XmlTextWriter)
        Dim pivaCf As String = ""
        Dim sigla As String = ""
        ' The document number becomes "department/number" when a department is set. For example,
        ' Reparto "A" with number 12 gives "A/12", and a blank department gives just "12".
        If Spesa.Reparto.Trim = "" Then
            sigla = Spesa.numDocumento.ToString
        Else
            sigla = Spesa.Reparto.Trim & "/" & Spesa.numDocumento.ToString
        End If
        ' idSpesa wraps pIva, dataEmissione and numDocumentoFiscale, and the last of these nests
        ' dispositivo and numDocumento. The three WriteEndElement calls close these levels in
        ' reverse order.
        writer.WriteStartElement("documentoSpesa")
        writer.WriteStartElement("idSpesa")
        writer.WriteStartElement("pIva")
        writer.WriteString(Struttura.PIvaStruttura)
        writer.WriteEndElement()
        writer.WriteStartElement("dataEmissione")
        writer.WriteString(Spesa.DataEmissione.ToString("yyyy-MM-dd"))
        writer.WriteEndElement()
        writer.WriteStartElement("numDocumentoFiscale")
        writer.WriteStartElement("dispositivo")
        ' The device value is the fixed "1" for every document.
        writer.WriteString("1")
        writer.WriteEndElement()
        writer.WriteStartElement("numDocumento")
        writer.WriteString(sigla)
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteStartElement("dataPagamento")
        writer.WriteString(Spesa.dataPagamento.ToString("yyyy-MM-dd"))
        writer.WriteEndElement()
        ' The advance-payment flag is left out entirely when it is zero, rather than written as
        ' "0".
        If Spesa.FlagPagamentoAnticipato <> 0 Then
            writer.WriteStartElement("flagPagamentoAnticipato")
            writer.WriteString(Spesa.FlagPagamentoAnticipato)
            writer.WriteEndElement()
        End If
        writer.WriteStartElement("flagOperazione")
        writer.WriteString(Spesa.FlagOperazione)
        writer.WriteEndElement()
        writer.WriteStartElement("cfCittadino")
        writer.WriteString(CifraPinCode(Spesa.cfCittadino))
        writer.WriteEndElement()
        writer.WriteStartElement("pagamentoTracciato")
        ' A TipoPagamento of 0 gives "NO" and any other value gives "SI".
        writer.WriteString(IIf(Spesa.TipoPagamento = 0, "NO", "SI"))
        writer.WriteEndElement()
        writer.WriteStartElement("tipoDocumento")
        writer.WriteString("F")
        writer.WriteEndElement()
        writer.WriteStartElement("flagOpposizione")
        writer.WriteString(IIf(Spesa.diniegoInvioFattura, "1", "0"))
        writer.WriteEndElement()
        ' A ticket line is written only for a positive ticket amount. Because the query keeps only
        ' positive totals, each row with non-null amounts produces at least one voceSpesa.
        If Spesa.importoTicket > 0 Then
            writer.WriteStartElement("voceSpesa")
            writer.WriteElementString("tipoSpesa", "TK")
            writer.WriteElementString("flagTipoSpesa", "1")
            ' Amounts get two decimals, and any comma becomes a dot. In a culture with a comma
            ' separator, 12.5 becomes "12,50" and then "12.50".
            writer.WriteElementString("importo", Double.Parse(Spesa.importoTicket).ToString("0.00").Replace(",", "."))
            writer.WriteElementString("aliquotaIVA", "00.00")
            writer.WriteEndElement()
        End If
        ' The stamp duty is added to the exam amount. With exams 40 and Bollo 2, the importo is
        ' "42.00". Bollo is never added to the ticket line.
        If Spesa.importoEsami > 0 Then
            writer.WriteStartElement("voceSpesa")
            writer.WriteElementString("tipoSpesa", "SR")
            writer.WriteElementString("flagTipoSpesa", "2")
            writer.WriteElementString("importo", Double.Parse(Convert.ToDouble(Spesa.importoEsami) + Spesa.Bollo).ToString("0.00").Replace(",", "."))
            writer.WriteElementString("aliquotaIVA", "00.00")
            writer.WriteEndElement()
        End If
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Nothing is written or sent unless the user confirms.
    ''' </summary>
    Private Sub btnEsporta_Click(sender As Object, e As EventArgs) Handles btnEsporta.Click
        If Messaggi.SiNo("Confermi la creazione del file?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.Yes Then
            CreaFileXml()
        End If
    End Sub

    ''' <summary>
    ''' Packs the XML file into a zip with the same base name. The file is stored with an empty
    ''' directory path, so it sits at the root of the archive.
    ''' </summary>
    Private Sub CreaZip(ByVal NomeFile As String)
        Dim oZip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()
        Dim NomeFileZip As String = NomeFile & ".zip"

        Me.Refresh()
        oZip.AddFile(PercorsoXML & NomeFile & ".xml", "")
        oZip.Save(PercorsoZIP & NomeFileZip)
    End Sub

    ''' <summary>
    ''' Sends the zip with the owner data and the encrypted pincode, shows the receipt and offers to
    ''' print it. For code "000" it logs the send and marks the exported rows as transferred.
    ''' </summary>
    Private Sub EseguiInvio(ByVal NomeFileZip As String)
        Dim sConnection As String = GetConnectionString()
        Dim cnt As New SqlClient.SqlConnection(sConnection)
        Dim Sqll As String
        Dim nPos As Long = 0
        Dim xProprietario As New WS_InvioSpese730.proprietario
        Dim xRicevuta As New WS_InvioSpese730.ricevutaInvio
        ' The client uses the named endpoint configuration with the address in sEndPointInvio. The
        ' binding is cast to BasicHttpBinding, so the configuration must supply that binding type.
        Dim oService As New WS_InvioSpese730.InvioTelematicoSS730pMtomClient("InvioTelematicoSS730pMtomPort", sEndPointInvio)
        CType(oService.Endpoint.Binding, ServiceModel.BasicHttpBinding).Security.Mode = ModoSicurezza(sEndPointInvio)
        Dim xRequest As New WS_InvioSpese730.inviaFileMtomRequest
        Dim xResponse As New WS_InvioSpese730.inviaFileMtomResponse
        ' The connection is opened before Try, so a failure to open propagates straight to
        ' CreaFileXml's Catch. Once it is open, the Finally closes it.
        cnt.Open()
        Try

            xProprietario.cfProprietario = Struttura.CFProprietario
            xProprietario.codiceAsl = Struttura.CodASL
            xProprietario.codiceRegione = Struttura.CodRegione
            xProprietario.codiceSSA = Struttura.CodSSA
            xRequest.datiProprietario = xProprietario
            xRequest.nomeFileAllegato = NomeFileZip
            xRequest.opzionale1 = ""
            xRequest.opzionale2 = ""
            xRequest.opzionale3 = ""
            ' The whole zip is loaded into memory as the request attachment. It is read from the
            ' same path CreaZip saved to.
            xRequest.documento = File.ReadAllBytes(PercorsoZIP & NomeFileZip)
            ' A fresh encryption is made for each call. RSA padding is random, so the same pincode
            ' gives different ciphertext every time.
            xRequest.pincodeInvianteCifrato = CifraPinCode(Struttura.PincodeAccesso)

            ' The structure's user name and password are attached through a custom endpoint
            ' behavior before the call is made.
            oService.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
            ' Both ServicePointManager settings apply to the whole process. TLS 1.2 is forced, and
            ' a server certificate is accepted only when no SslPolicyErrors are reported.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, policyErrors) policyErrors = SslPolicyErrors.None
            xResponse = oService.inviaFileMtom(xRequest)
            xRicevuta = xResponse.[return]
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            ' The wait form is closed before this dialog so the receipt is readable. The answer
            ' decides whether StampaDocumento previews the receipt.
            nPos = Messaggi.SiNo("Esito: " & xRicevuta.codiceEsito & vbCrLf & "Descrizione Esito: " & xRicevuta.descrizioneEsito & vbCrLf & "Errore: " &
                             xRicevuta.idErrore & vbCrLf & "Data Accettazione: " & xRicevuta.dataAccoglienza & vbCrLf & "Protocollo: " & xRicevuta.protocollo & vbCrLf & "File Inviato: " & xRicevuta.nomeFileAllegato & vbCrLf & "Vuoi stampare la ricevuta dell'invio?", "Messaggio...", MessageBoxIcon.Question)
            If nPos = DialogResult.Yes Then
                StampaDocumento(xRicevuta)
            End If

            ' Any code other than "000" writes nothing to the database. The documents stay
            ' untransferred and are picked up again by the next export.
            If xRicevuta.codiceEsito = "000" Then
                sProtocollo = xRicevuta.protocollo
                ' The log row stores the structure, the server timestamp, the result code, the
                ' error id, the protocol and the zip name. DataAccoglienza is inserted as Null.
                Sqll = "INSERT INTO [InvioTelematico]([IdStruttura],[DataOraInvio],[Esito],[Errore],[DataAccoglienza],[Protocollo],[NomeFileAllegato])"
                Sqll = Sqll & "VALUES("
                Sqll = Sqll & "'" & Struttura.IdStruttura & "',CURRENT_TIMESTAMP,"
                Sqll = Sqll & "'" & xRicevuta.codiceEsito.ToString.Replace("'", "''") & "',"
                Sqll = Sqll & "'" & xRicevuta.idErrore.ToString.Replace("'", "''") & "',Null,"
                Sqll = Sqll & "'" & xRicevuta.protocollo.ToString.Replace("'", "''") & "',"
                Sqll = Sqll & "'" & NomeFileZip.Replace("'", "''") & "')"
                EseguiComandoSql(cnt, Sqll, Nothing)

                ' Rows are re-selected with the structure, date, amount, refusal, Trasferito and document
                ' number conditions from CreaFileXml rather than by id. If those conditions change there,
                ' change them here as well.
                Sqll = "Update DocumentiFiscali Set Trasferito=1,DataInvio='" & Date.Now & "',ProtocolloInvio='" & xRicevuta.protocollo.ToString.Replace("'", "''") & "'"
                Sqll = Sqll & " where IdStruttura=" & Struttura.IdStruttura
                Sqll = Sqll & " And convert(char(10),dataEmissione,112) between '" & dtEmissioneDA.DateTime.ToString("yyyMMdd") & "' And '" & dtEmissioneA.DateTime.ToString("yyyyMMdd") & "'"
                Sqll = Sqll & " And (isnull(importoTicket,0)+isnull(importoEsami,0))>0 And diniegoInvioFattura=0 "
                ' When the box is checked, rows already transferred in the range are updated again
                ' and get this send's protocol.
                If chkTrasferito.Checked = False Then
                    Sqll = Sqll & " and Trasferito=0"
                End If
                ' A new command is needed because the parameters belong to each command. @NumDocDa
                ' and @NumDocA are added under the same conditions as in CreaFileXml.
                Dim cmd As New SqlClient.SqlCommand
                If Val(txtNumDocDa.Text) > 0 Then
                    Sqll = Sqll & " And convert(integer,numDocumento) >=@NumDocDa"
                    cmd.Parameters.AddWithValue("@NumDocDa", Val(txtNumDocDa.Text))
                End If
                If Val(txtNumDocA.Text) > 0 Then
                    Sqll = Sqll & " And convert(integer,numDocumento) <=@NumDocA"
                    cmd.Parameters.AddWithValue("@NumDocA", Val(txtNumDocA.Text))
                End If
                cmd.Connection = cnt
                cmd.CommandText = Sqll
                cmd.ExecuteNonQuery()
            End If
        Finally
            cnt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the receipt layout from PercorsoReport and fills the parameters it finds by name, then
    ''' shows a modal preview. Layout parameters with other names are left at their defaults.
    ''' </summary>
    Private Sub StampaDocumento(RispostaInvio As WS_InvioSpese730.ricevutaInvio)

        Dim Report As New XtraReport
        Report.LoadLayout(PercorsoReport & "\rptRicevutaInvio.repx")
        For IParam = 0 To Report.Parameters.Count - 1
            Select Case Report.Parameters(IParam).Name
                Case "Struttura"
                    Report.Parameters(IParam).Value = Struttura.NomeStruttura.ToString.Replace("'", "''")
                Case "DataInvio"
                    Report.Parameters(IParam).Value = RispostaInvio.dataAccoglienza
                Case "EsitoInvio"
                    Report.Parameters(IParam).Value = RispostaInvio.codiceEsito
                Case "CodErrore"
                    Report.Parameters(IParam).Value = RispostaInvio.idErrore
                Case "DescrizioneEsito"
                    Report.Parameters(IParam).Value = RispostaInvio.descrizioneEsito.ToString.Replace("'", "''")
                Case "NumProtocollo"
                    Report.Parameters(IParam).Value = RispostaInvio.protocollo
                Case "NomeFile"
                    Report.Parameters(IParam).Value = RispostaInvio.nomeFileAllegato
            End Select
        Next
        Report.ShowPreviewDialog()
    End Sub

    ''' <summary>
    ''' Encrypts a string with the public key of the certificate file in the Cer folder and returns
    ''' it as base64. The certificate is reloaded from disk on every call.
    ''' </summary>
    Private Function CifraPinCode(ByVal PinCodeInChiaro As String)
        Dim RSAEncrypt As RSACryptoServiceProvider = New RSACryptoServiceProvider()
        Dim CertificatoEncrypt As X509Certificate2 = New X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")
        RSAEncrypt = CertificatoEncrypt.PublicKey.Key
        ' The input is trimmed and encoded as ASCII. Under PKCS#1 v1.5 padding, it must be at
        ' least 11 bytes shorter than the key's modulus or Encrypt throws.
        Dim PinChiaro As Byte() = Encoding.ASCII.GetBytes(PinCodeInChiaro.Trim())
        ' Passing False selects PKCS#1 v1.5 padding instead of OAEP.
        Dim pinCriptato As Byte() = RSAEncrypt.Encrypt(PinChiaro, False)
        Return Convert.ToBase64String(pinCriptato)
    End Function

    ''' <summary>
    ''' Asks the error-detail service about one send protocol, authenticating with the encrypted
    ''' pincode and basic credentials. Only the call's result text is shown to the user.
    ''' </summary>
    Private Sub RecuperaDettaglioErrore(ByVal Protocollo As String)


        Dim port As New WsDettaglioErrori.DettaglioErrori730Client("DettaglioErrori730Port", sEndPointDettaglio)
        Dim request As New WsDettaglioErrori.DettaglioErroriRequest()
        Dim response As New WsDettaglioErrori.DettaglioErroriResponse()
        Dim datiinput As New WsDettaglioErrori.datiInput
        datiinput.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        datiinput.protocollo = Protocollo
        request.DatiInputRichiesta = datiinput

        ' These are the same process-wide TLS and certificate settings that EseguiInvio applies.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, policyErrors) policyErrors = SslPolicyErrors.None
        port.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
        response = port.WsDettaglioErrori_DettaglioErrori730_DettaglioErrori(request)
        Messaggi.Avviso(response.DatiOutputRichiesta.esitoChiamata, "Messaggio...")

    End Sub

    ''' <summary>
    ''' Checks the written file against the schema in the XMLSchema folder. Loading through a
    ''' validating reader happens first, and then the loaded document is validated again with
    ''' ValidationEventHandler.
    ''' </summary>
    Private Sub ValidaFileXML(ByVal FileXML As String)
        Dim fileToValidate As String = FileXML
        Dim schemaFile As String = Application.StartupPath & "\XMLSchema\730_precompilata.xsd"
        Dim settings As XmlReaderSettings = New XmlReaderSettings()
        settings.ValidationType = ValidationType.Schema
        Dim schemaReader As XmlReader = XmlReader.Create(schemaFile)
        Try
            ' Passing Nothing as the namespace makes the set use the schema's own targetNamespace.
            ' The schema reader is closed whether or not Add succeeds.
            settings.Schemas.Add(Nothing, schemaReader)
        Finally
            schemaReader.Close()
        End Try

        ' Validation happens while document.Load reads the file, because the settings request
        ' Schema validation.
        Dim reader As XmlReader = XmlReader.Create(fileToValidate, settings)

        Dim document As XmlDocument = New XmlDocument()
        Try
            document.Load(reader)
        Finally
            reader.Close()
        End Try
        ' On this second pass, each problem is routed to ValidationEventHandler, which shows a
        ' message instead of throwing.
        Dim errors As ValidationEventHandler = AddressOf ValidationEventHandler
        document.Validate(errors)
    End Sub

    ''' <summary>
    ''' Shows each validation message in a critical dialog. The Boolean return value is not used by
    ''' the validation delegate.
    ''' </summary>
    Public Function ValidationEventHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
        If args.ToString() = String.Empty Then
            Return False
        Else
            Messaggi.Critico("Errore in fase di validazione file." & args.ToString(), "Attenzione...")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lets the user pick the upper document number from the chosen structure's Spese rows in
    ''' AnnoGestione. It needs a structure with a VAT number loaded first.
    ''' </summary>
    Private Sub txtNumDocA_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtNumDocA.ButtonClick
        If IsNothing(Struttura.PIvaStruttura) Then
            Messaggi.Critico("Inserire struttura. Impossibile continuare.", "Attenzione!")
            Exit Sub
        End If
        Dim sqlstr As String = ""
        sqlstr = "SELECT Spese.idSpesa, Spese.dataEmissione, convert(integer,Spese.numDocumento) as numDocumento, Spese.dataPagamento, Pazienti.Nominativo, Spese.cfPaziente, Spese.NotaCredito,"
        sqlstr = sqlstr & "Spese.tipoSpesa1+' '+spese.tipospesa2+' '+spese.tipospesa3 as tipoSpesa, (isnull(Spese.importoSpesa1,0)+isnull(Spese.importoSpesa2,0)+isnull(Spese.importoSpesa3,0)) as importo,Spese.diniegoInvioFattura "
        sqlstr = sqlstr & " FROM Spese INNER JOIN Pazienti ON Spese.cfPaziente = Pazienti.CFPaziente"
        ' The list is limited to the management year and the structure's VAT number. Quotes in the
        ' VAT number are doubled before being put into the SQL text.
        sqlstr = sqlstr & " Where YEAR(dataemissione)=" & AnnoGestione.ToString & " And Spese.pIva='" & Struttura.PIvaStruttura.Replace("'", "''") & "'"
        sqlstr = sqlstr & " Order By Spese.dataEmissione Asc,convert(integer,Spese.numDocumento)"

        AddColumnsGridRicerca(0, "Data Emissione", "dataEmissione", 120, DevExpress.Utils.FormatType.Custom, "{0:d}", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "N.Doc", "numDocumento", 100, DevExpress.Utils.FormatType.Numeric, "", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Data Pag.", "dataPagamento", 120, DevExpress.Utils.FormatType.Custom, "{0:d}", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Paziente", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Cod.Fisc.", "cfPaziente", 140, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "NC", "NotaCredito", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Tipo Spesa", "tipoSpesa", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Importo", "importo", 100, DevExpress.Utils.FormatType.Custom, "{0:c2}", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(7, "Diniego", "diniegoInvioFattura", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(8, "Id", "idSpesa", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstSpese"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = sqlstr
        frmGriglia.ShowDialog()
        ' The value at position 2 of the chosen row goes into the box. CreaFileXml and EseguiInvio
        ' read it through Val as the upper document-number bound.
        If RigaGriglia(0) <> 0 Then
            txtNumDocA.Text = RigaGriglia(2)
        End If
    End Sub

    ''' <summary>
    ''' The same as txtNumDocA_ButtonClick, but the chosen value fills the lower bound that
    ''' CreaFileXml and EseguiInvio read from txtNumDocDa.
    ''' </summary>
    Private Sub txtNumDocDa_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtNumDocDa.ButtonClick
        If IsNothing(Struttura.PIvaStruttura) Then
            Messaggi.Critico("Inserire struttura. Impossibile continuare.", "Attenzione!")
            Exit Sub
        End If
        Dim sqlstr As String = ""
        sqlstr = "SELECT Spese.idSpesa, Spese.dataEmissione, convert(integer,Spese.numDocumento) as numDocumento, Spese.dataPagamento, Pazienti.Nominativo, Spese.cfPaziente, Spese.NotaCredito,"
        sqlstr = sqlstr & "Spese.tipoSpesa1+' '+spese.tipospesa2+' '+spese.tipospesa3 as tipoSpesa, (isnull(Spese.importoSpesa1,0)+isnull(Spese.importoSpesa2,0)+isnull(Spese.importoSpesa3,0)) as importo,Spese.diniegoInvioFattura "
        sqlstr = sqlstr & " FROM Spese INNER JOIN Pazienti ON Spese.cfPaziente = Pazienti.CFPaziente"
        sqlstr = sqlstr & " Where YEAR(dataemissione)=" & AnnoGestione.ToString & " And Spese.pIva='" & Struttura.PIvaStruttura.Replace("'", "''") & "'"
        sqlstr = sqlstr & " Order By Spese.dataEmissione Asc,convert(integer,Spese.numDocumento)"

        AddColumnsGridRicerca(0, "Data Emissione", "dataEmissione", 120, DevExpress.Utils.FormatType.Custom, "{0:d}", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "N.Doc", "numDocumento", 100, DevExpress.Utils.FormatType.Numeric, "", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Data Pag.", "dataPagamento", 120, DevExpress.Utils.FormatType.Custom, "{0:d}", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Paziente", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Cod.Fisc.", "cfPaziente", 140, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "NC", "NotaCredito", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Tipo Spesa", "tipoSpesa", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Importo", "importo", 100, DevExpress.Utils.FormatType.Custom, "{0:c2}", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(7, "Diniego", "diniegoInvioFattura", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(8, "Id", "idSpesa", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstSpese"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = sqlstr
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> 0 Then
            txtNumDocDa.Text = RigaGriglia(2)
        End If
    End Sub

End Class
