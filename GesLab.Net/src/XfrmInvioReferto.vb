' Lets an operator pick a responsible sender, list the structure's unsent reports, and send the
' selected ones as document metadata plus PDF to a SOAP web service through a
' certificate-authenticated WCF client. Choosing a responsible fills private fields (fiscal code,
' pin, role, stored certificate) and puts its id in the text box Tag, and btnInvia_Click relies on
' those values. For each selected grid row, LeggiReferto loads the report into the shared Referto
' structure, and InviaReferto builds the request from Referto, the responsible fields and the
' global Struttura. A successful reply marks the report as sent in the database, and the grid is
' reloaded so the report leaves the list.
Imports DevExpress.XtraEditors.Controls
Imports Media.Base.Framework
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.Net
Imports System.Security.Cryptography

Public Class XfrmInvioReferto

    Private _CodiceFiscaleResponsabile As String 'CF responsabile invio
    Private _PincodeResponsabile As String 'Pincode responsabile invio
    Private _RuoloResponsabile As String 'Ruolo responsabile invio
    ''' <summary>
    ''' Client certificate presented to the web service at transport level and for message signing.
    ''' It is cleared whenever a responsible row is read, and filled on demand in btnInvia_Click.
    ''' </summary>
    Private m_CNS_Cert As System.Security.Cryptography.X509Certificates.X509Certificate2
    ''' <summary>
    ''' Report data written by LeggiReferto and read by InviaReferto. Each selected row overwrites
    ''' it before its send, so for a given report the two calls must run in that order.
    ''' </summary>
    Private Referto As sReferto

    ''' <summary>
    ''' The form is moved to the top-left corner and closes at once when TestConnessione returns
    ''' False. Struttura is reloaded only for a user of type 2 bound to a company; otherwise the
    ''' caption and later queries use whatever Struttura already holds.
    ''' </summary>
    Private Sub XfrmInvioReferto_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Top = 0 : Me.Left = 0

        If TestConnessione() = False Then Me.Close() : Exit Sub

        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If
        Me.Text = "Invio Referti - Azienda: " & Struttura.NomeStruttura
    End Sub
    ''' <summary>
    ''' Opens the shared search grid on the responsibles of the current structure, each with its
    ''' role value. The choice comes back in RigaGriglia, and its first cell is taken as the
    ''' responsible id; when that cell does not parse to a nonzero number, nothing changes.
    ''' </summary>
    Private Sub txtResponsabileInvio_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtResponsabileInvio.ButtonClick
        Dim Messaggio As String = ""

        Messaggio = "Select ResponsabiliInvioReferto.idResponsabile, ResponsabiliInvioReferto.Nominativo, FSE_Ruoli.Valore "
        Messaggio = Messaggio & " From ResponsabiliInvioReferto INNER Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"
        Messaggio = Messaggio & " Where IdStruttura=" & Struttura.IdStruttura

        ' Name and role are shown with widths 200 and 80. The id column has width 0 and passes
        ' False where the shown columns pass True, so it travels with the row without being
        ' displayed.
        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Ruolo", "Valore", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "idResponsabile", "idResponsabile", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstMedici"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = Messaggio
        frmGriglia.ShowDialog()
        If Val(RigaGriglia(0)) = 0 Then Exit Sub
        Cerca_Record_Responsabile(CLng(RigaGriglia(0)))
    End Sub
    ''' <summary>
    ''' Reads one responsible and puts its id in txtResponsabileInvio.Tag, which is later stored as
    ''' IdSoggettoInviante. The name goes in the text box, and the fiscal code, pin and role go in
    ''' the private fields, with DB nulls becoming empty strings. If no row matches, the loop body
    ''' never runs and the previous responsible's values remain.
    ''' </summary>
    Private Sub Cerca_Record_Responsabile(Id As Long)
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        Try
            cnn.Open()
            Dim sSQL As String = "Select ResponsabiliInvioReferto.*, FSE_Ruoli.Valore "
            sSQL += " From ResponsabiliInvioReferto INNER Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"
            sSQL = sSQL & " where IdResponsabile=" & Id.ToString
            Dim dtrLinee As SqlDataReader
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            dtrLinee = cmd.ExecuteReader
            Do While dtrLinee.Read
                txtResponsabileInvio.Tag = dtrLinee("IdResponsabile")
                If IsDBNull(dtrLinee("Nominativo")) = False Then txtResponsabileInvio.Text = dtrLinee("Nominativo")
                If IsDBNull(dtrLinee("CodiceFiscale")) = False Then _CodiceFiscaleResponsabile = dtrLinee("CodiceFiscale") Else _CodiceFiscaleResponsabile = ""
                If IsDBNull(dtrLinee("PinCode")) = False Then _PincodeResponsabile = dtrLinee("PinCode") Else _PincodeResponsabile = ""
                If IsDBNull(dtrLinee("Valore")) = False Then _RuoloResponsabile = dtrLinee("Valore") Else _RuoloResponsabile = ""
                ' When Certificato is null or empty, m_CNS_Cert stays empty and btnInvia asks the
                ' user for a certificate.
                m_CNS_Cert = Nothing
                If IsDBNull(dtrLinee("Certificato")) = False Then
                    If dtrLinee("Certificato").ToString <> "" Then
                        ' The column holds the certificate as Base64 text. A malformed value makes
                        ' FromBase64String or the constructor throw, which lands in the Catch and
                        ' shows the error message.
                        m_CNS_Cert = New System.Security.Cryptography.X509Certificates.X509Certificate2(Convert.FromBase64String(dtrLinee("Certificato").ToString))
                    End If
                End If
            Loop
            dtrLinee.Close()
            cnn.Close() : dtrLinee = Nothing : cnn = Nothing
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try
    End Sub
    ''' <summary>
    ''' Loads into the grid the structure's reports that are neither deleted nor already sent. The
    ''' inner joins leave out any report whose doctor or patient row is missing, so such reports
    ''' never reach the send loop.
    ''' </summary>
    Private Sub CaricaGriglia()
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim sSQL As String = "" : Dim sSQL2 As String = ""

        sSQL = "Select Referti.IdReferto,Referti.DataReferto,MediciStruttura.Nominativo as MedicoRefertante,Pazienti.Nominativo As Paziente "
        sSQL += " From Referti INNER Join MediciStruttura On Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        sSQL += " INNER Join Pazienti On Referti.CFPaziente = Pazienti.CFPaziente"
        sSQL = sSQL & " Where Cancellato=0 And Inviato=0 And Referti.IdStruttura=" & Struttura.IdStruttura
        Try
            'imposto il datagrid
            Dim dsGriglia As New DataSet
            Dim adpListino As New System.Data.SqlClient.SqlDataAdapter(sSQL, cnn)
            ' Fill opens and closes the connection by itself, which is why cnn is never opened
            ' here.
            adpListino.Fill(dsGriglia, "griglia")
            gridVista.DataSource = dsGriglia.Tables("griglia")
            grdVista.ExpandAllGroups()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' m_ChildFormNumber counts open child forms. When this form closes on its own, not because the
    ''' MDI parent is closing, and it was the last one, the global Struttura is replaced by an empty
    ''' one.
    ''' </summary>
    Private Sub XfrmInvioReferto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber = m_ChildFormNumber - 1
            If m_ChildFormNumber = 0 Then Struttura = New strStruttura
        End If
    End Sub

    Private Sub btnFiltra_Click(sender As Object, e As EventArgs) Handles btnFiltra.Click
        CaricaGriglia()
    End Sub
    ''' <summary>
    ''' Encrypts a pin with the RSA public key from Cer\SanitelCF.cer under the application folder,
    ''' using PKCS#1 v1.5 padding (fOAEP False), and returns the ciphertext as Base64. The pin is
    ''' trimmed and encoded as ASCII, so any non-ASCII character becomes a question mark before
    ''' encryption. DirectCast throws if the key is not an RSACryptoServiceProvider.
    ''' </summary>
    Private Function CifraPinCode(ByVal PinCodeInChiaro As String)
        Dim _RSA As New System.Security.Cryptography.RSACryptoServiceProvider

        'Ottengo il certificato con la chiave pubblica.
        Dim _CertificatoPubblico As New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")
        _RSA = DirectCast(_CertificatoPubblico.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)

        'Ottengo il testo cifrato
        Dim _TestoInBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(PinCodeInChiaro.Trim)
        Dim _TestoCifrato As Byte() = _RSA.Encrypt(_TestoInBytes, False)

        'Restituisco il risultato finale.
        Return System.Convert.ToBase64String(_TestoCifrato)
    End Function
    Private Function DeCifraPinCode(ByVal PinCodeCodificato As String)
        Dim _RSA As New System.Security.Cryptography.RSACryptoServiceProvider

        'Ottengo il certificato con la chiave pubblica.
        Dim _CertificatoPubblico As New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")
        _RSA = DirectCast(_CertificatoPubblico.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)

        Dim _TestoInBytes As Byte() = System.Convert.FromBase64String(PinCodeCodificato.Trim)
        Dim _TestoDeCifrato As Byte() = _RSA.Decrypt(_TestoInBytes, False)

        Return System.Convert.ToString(_TestoDeCifrato)
    End Function

    ''' <summary>
    ''' Requires a valid responsible, at least one selected row and a Yes confirmation before any
    ''' certificate is looked up or any report is sent.
    ''' </summary>
    Private Sub btnInvia_Click(sender As Object, e As EventArgs) Handles btnInvia.Click
        If CTRL_DatiObbligatori() = False Then Exit Sub
        If grdVista.GetSelectedRows.Count <= 0 Then
            Messaggi.Avviso("Nessun referto selezionato.", "Avviso...") : Exit Sub
        End If
        If Messaggi.SiNo("Confermi l'invio dei referti selezionati?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim i As Integer = 0
        ' A certificate read from the responsible's Certificato column takes precedence. Otherwise
        ' the user picks one, and it stays cached in m_CNS_Cert for the following sends of this
        ' responsible.
        If IsNothing(m_CNS_Cert) = True Then
            m_CNS_Cert = GetCertificate()
            If m_CNS_Cert Is Nothing Then
                Messaggi.Avviso("Attenzione!Nessun certificato trovato per effettuare l'invio dei referti." & vbCrLf & "Impossibile inviare.", "Errore...")
                Exit Sub
            End If
        End If
        Try
            Dim rowsMedicinali = grdVista.GetSelectedRows 'contiene le righe selezionate
            Dim drRiga As DataRow
            ' Each selected row is read and sent on bridator own. LeggiReferto and InviaReferto report
            ' their own errors (a report without its joined row is skipped), so one failure does not
            ' stop the rest. i counts only the sends that returned True.
            For Each Riga As Integer In rowsMedicinali
                drRiga = grdVista.GetDataRow(Riga)
                ' Rows whose IdReferto is 0 are skipped. CfMedico is checked because LeggiReferto
                ' turns a DB null into an empty string through ToString, and the request would
                ' otherwise carry an empty CodiceFiscaleAutore.
                If drRiga("IdReferto") <> 0 Then
                    If LeggiReferto(CInt(drRiga("IdReferto"))) = True Then
                        If String.IsNullOrEmpty(Referto.CfMedico) = True Then
                            Messaggi.Avviso("Attenzione!Codice Fiscale medico refertante mancante" & vbCrLf & "Impossibile procedere all'invio del referto del paziente:" & vbCrLf & Referto.NomePaziente, "Messaggio...")
                        Else
                            If InviaReferto(CInt(drRiga("IdReferto"))) = True Then i = i + 1
                        End If
                    End If
                End If
            Next
            ' The summary shows only the count of successful sends, because failed rows have
            ' already shown their own messages.
            If i > 0 Then
                Messaggi.Info("N° " & i.ToString & " referti inviati con successo.", "Messaggio...")
            Else
                Messaggi.Info("Nessun referto inviato.", "Messaggio...")
            End If
        Catch ex As Exception
        End Try
        ' The grid is reloaded whatever the outcome, so reports just set to Inviato=1 disappear,
        ' since CaricaGriglia lists only Inviato=0.
        btnFiltra.PerformClick()
    End Sub
    ''' <summary>
    ''' Fills the shared Referto field for one report. Inner joins mean a report without a matching
    ''' doctor, role or patient yields no row, and the function returns False. A DBNull date or PDF
    ''' makes the conversion throw, and the function returns False.
    ''' </summary>
    Private Function LeggiReferto(ByVal Id As Integer) As Boolean
        Dim cnn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        Dim r As SqlDataReader

        Dim sSQL As String = "Select Referti.idReferto, Referti.DataReferto,Referti.IdMedicoRefertante, Referti.Oscuramento, Referti.CFPaziente,"
        sSQL += " Pazienti.Nominativo  as NomePaziente,Referti.FileRefertoPdf, MediciStruttura.CodiceFiscale As CFMedico, FSE_Ruoli.Valore As RuoloMedico, "
        sSQL += " Referti.TipologiaStrutturaProdDoc, Referti.ClassificazionePratica, Referti.TipologiaAttivitaStruttura, Referti.LivelloConfidenzialita"

        sSQL += " From Referti "
        sSQL += " INNER Join MediciStruttura On Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        sSQL += " INNER Join FSE_Ruoli On MediciStruttura.IdRuolo = FSE_Ruoli.IdRuolo"
        sSQL += " INNER Join Pazienti On Pazienti.CFPaziente = Referti.CFPaziente "
        sSQL = sSQL & " Where IdReferto=" & Id.ToString
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            r = cmd.ExecuteReader()
            ' HasRows is read before the loop, so the result is True as soon as the joined query
            ' returns a row, and Referto then holds that row's values.
            Dim Trovato As Boolean = r.HasRows
            While r.Read()
                With Referto
                    .Data = CDate(r("DataReferto"))
                    ' Text columns go through ToString, which turns DBNull into an empty string
                    ' instead of throwing.
                    .CFPaziente = r("CFPaziente").ToString
                    .NomePaziente = r("NomePaziente").ToString
                    .CfMedico = r("CFMedico").ToString
                    .Oscuramento = CInt(r("Oscuramento"))
                    .RefertoPdf = CType(r("FileRefertoPdf"), Byte())
                    .RuoloMedico = r("RuoloMedico").ToString
                    .TipologiaStrutturaProdDoc = r("TipologiaStrutturaProdDoc").ToString
                    .ClassificazionePratica = r("ClassificazionePratica").ToString
                    .TipologiaAttivitaStruttura = r("TipologiaAttivitaStruttura").ToString
                    .LivelloConfidenzialita = r("LivelloConfidenzialita").ToString
                End With
            End While
            r.Close() : cnn.Close() : r = Nothing : cnn = Nothing
            Return Trovato
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds one metadata request for the report already loaded in Referto and sends it with the
    ''' document bytes. On an accepted reply it records the send in Referti. IdRef is used only for
    ''' that final update, so Referto must belong to the same report. Returns False when the
    ''' endpoint, the call, the reply handling or an error reply fails.
    ''' </summary>
    Private Function InviaReferto(ByVal IdRef As Integer) As Boolean 'id del referto
        Dim Errori As Integer = 0

        Dim rsa As System.Security.Cryptography.RSACryptoServiceProvider = New System.Security.Cryptography.RSACryptoServiceProvider

#Disable Warning BC42016 ' Conversione implicita da "SecurityProtocolType" a "SecurityProtocolType".
        ' ServicePointManager settings are process-wide, so every later HTTPS connection in the
        ' application uses TLS 1.2 only. The callback below accepts a server certificate only when
        ' no SSL policy error was found, and it is cleared once the reply has been handled.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
#Enable Warning BC42016 ' Conversione implicita da "SecurityProtocolType" a "SecurityProtocolType".
        ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As X509Certificate, chain As X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None
        Dim invio As New fseComunicazioneMetadati.ComunicazioneMetadatiRichiesta
        invio.IdentificativoUtente = _CodiceFiscaleResponsabile 'CodiceFiscaleOperatore
        invio.IdentificativoOrganizzazione = Struttura.CodRegione 'punto 37-origine 110
        ' For the responsible role APR, the user structure is the fixed six-dash string. For any
        ' other role it is CodASL followed directly by CodSSA.
        If _RuoloResponsabile = "APR" Then
            invio.StrutturaUtente = "------"
        Else
            invio.StrutturaUtente = Struttura.CodASL & Struttura.CodSSA
        End If

        invio.IdentificativoAssistito = Referto.CFPaziente
        invio.RuoloUtente = _RuoloResponsabile
        invio.ContestoOperativo = "TREATMENT"
        invio.PresaInCarico = "true"
        invio.TipoAttivita = "CREATE"
        invio.IdentificativoApplicativoRichiedente = "Middleware150"
        invio.FornitoreApplicativoRichiedente = "Regione Campania"
        invio.VersioneApplicativoRichiedente = "0.1"
        ' One metadata entry describes the single PDF carried in invio.documento.
        ReDim invio.Metadato(0)
        invio.Metadato(0) = New fseComunicazioneMetadati.metadatoType
        invio.Metadato(0).TipologiaStrutturaProdDoc = Referto.TipologiaStrutturaProdDoc
        invio.Metadato(0).TipoMime = "application/pdf"
        invio.Metadato(0).LivelloConfidenzialita = Referto.LivelloConfidenzialita
        ' Oscuramento selects the access rule: 1 gives P99, 2 gives P97 and 3 gives P98. Any other
        ' value, such as 0, leaves RegoleAccesso unset.
        If Referto.Oscuramento = 1 Then
            invio.Metadato(0).RegoleAccesso = "P99"
            invio.Metadato(0).LivelloConfidenzialita = Referto.LivelloConfidenzialita
        ElseIf Referto.Oscuramento = 2 Then
            invio.Metadato(0).RegoleAccesso = "P97"
            invio.Metadato(0).LivelloConfidenzialita = Referto.LivelloConfidenzialita
        ElseIf Referto.Oscuramento = 3 Then
            invio.Metadato(0).RegoleAccesso = "P98"
            invio.Metadato(0).LivelloConfidenzialita = Referto.LivelloConfidenzialita
        End If
        invio.Metadato(0).TipologiaDocumentoAlto = "REF"
        invio.Metadato(0).TipologiaDocumentoMedio = "11488-4"
        invio.Metadato(0).TipologiaDocumentoBasso = "PDF"
        invio.Metadato(0).RiferimentoDocumento = ""
        ' The validation time is the current local time in the 14-character yyyyMMddHHmmss form.
        invio.Metadato(0).DataValidazioneDocumento = DateTime.Now.ToString("yyyyMMddHHmmss")
        invio.Metadato(0).RuoloAutore = Referto.RuoloMedico
        ' The author institution drops CodSSA when the doctor's role is APR. For example, region
        ' R, ASL A and SSA S give RA for APR and RAS for any other role.
        If invio.Metadato(0).RuoloAutore = "APR" Then
            invio.Metadato(0).IstituzioneAutore = Struttura.CodRegione & Struttura.CodASL
        Else
            invio.Metadato(0).IstituzioneAutore = Struttura.CodRegione & Struttura.CodASL & Struttura.CodSSA
        End If
        invio.Metadato(0).CodiceFiscaleAutore = Referto.CfMedico
        invio.Metadato(0).AssettoOrganizzativo = Referto.ClassificazionePratica
        invio.Metadato(0).TipoAttivitaClinica = Referto.TipologiaAttivitaStruttura
        ' Start and end of the service are both midnight of the report day: the date as yyyyMMdd
        ' followed by six zeros, in the same 14-character form as the validation time.
        invio.Metadato(0).DataInizioPrestazione = Referto.Data.ToString("yyyyMMdd") & "000000"
        invio.Metadato(0).DataFinePrestazione = Referto.Data.ToString("yyyyMMdd") & "000000"
        invio.Metadato(0).DocumentoFirmato = "true^Documento firmato"
        invio.documento = Referto.RefertoPdf

        ' Both message and transport credentials are certificates, and the security mode comes
        ' from ModoSicurezza applied to the endpoint. MTOM encoding sends the PDF bytes as a
        ' binary part rather than Base64 text inside the XML. TimeSpan(0, 1, 45) is 0 hours, 1
        ' minute and 45 seconds, giving a 105-second send timeout.
        Dim tb As New BasicHttpBinding
        With tb
            '1) setting the binding
            .Security.Mode = ModoSicurezza(fseEndPointComunicazioneMetadati)
            .Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.Certificate
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Transport.ClientCredentialType = HttpClientCredentialType.Certificate
            .SendTimeout = New TimeSpan(0, 1, 45)
        End With

        '2) setting the EndPoint
        Dim epa As EndpointAddress
        ' An endpoint string that is not a valid absolute URI makes the constructor throw. In that
        ' case the cursor is set back to default and any DevExpress splash form is closed before
        ' returning False.
        Try
            epa = New EndpointAddress(fseEndPointComunicazioneMetadati)
        Catch ex As Exception
            Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Messaggi.Errore("Errore:" & ex.Message, "Errore...")
            Return False
        End Try

        '3)create the client
        Dim clientComunicazioneMetadati As New fseComunicazioneMetadati.comunicazioneMetadatiPTClient(tb, epa)
        clientComunicazioneMetadati.ClientCredentials.ClientCertificate.Certificate = m_CNS_Cert
        clientComunicazioneMetadati.Endpoint.Contract.ProtectionLevel = System.Net.Security.ProtectionLevel.Sign
        clientComunicazioneMetadati.Endpoint.Behaviors.Add(New ClasseBasicAut.SenzaContestoBehavior)


        '4) invocation
        Dim outputV As fseComunicazioneMetadati.ComunicazioneMetadatiRicevuta
        ' A transport failure, SOAP fault or timeout during the call is reported and ends this
        ' send with False.
        Try
            outputV = clientComunicazioneMetadati.comunicazioneMetadati(invio)

        Catch ex As Exception
            Errori = 1 : Messaggi.Errore("Errore in fase di collegamento al server Sogei" & vbCrLf & ex.Message, "Messaggio...")
            Return False
        End Try
        Try
            If Not outputV Is Nothing Then
                ' Esito 9999 shows the first entry of ElencoErrori and counts as a failure. Esito
                ' 0000 and 0001 mark the report as sent, store the responsible id from the Tag and
                ' the first returned document identifier, and let the database stamp DataInvio.
                Select Case outputV.Esito
                    Case "9999"
                        Messaggi.Errore(outputV.ElencoErrori(0).esito, "Errore...") : Errori = 1
                    Case "0000", "0001"
                        Dim sSql As String = "Update Referti Set Inviato=1,IdSoggettoInviante=@IdSoggettoInviante,DataInvio=current_timestamp,TMP_RiferimentoDocumento=@RiferimentoDocumento Where IdReferto=" & IdRef.ToString
                        Dim parametri As SqlParameter() = {New SqlParameter("@IdSoggettoInviante", txtResponsabileInvio.Tag.ToString), New SqlParameter("@RiferimentoDocumento", outputV.IdentificativoDocumento(0).ToString)}
                        Media.Base.Framework.SqlHelper.ExecCommand(GetConnectionString, sSql, CommandType.Text, parametri)
                End Select
            End If
        Catch ex As Exception
            ' An exception here, for instance an empty ElencoErrori or IdentificativoDocumento
            ' array or a failed update, is reported and makes the result False.
            Errori = 1 : Messaggi.Errore("Errore in fase di invio referto" & vbCrLf & ex.Message, "Messaggio...")
        End Try
        ServicePointManager.ServerCertificateValidationCallback = Nothing
        If Errori > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Opens the current user's personal store and shows the standard Windows certificate picker
    ''' with single selection. It returns the picked certificate only if that certificate has a
    ''' private key. Cancelling the dialog, or picking a certificate without a private key, yields
    ''' Nothing, which btnInvia_Click reports as no certificate found.
    ''' </summary>
    Private Shared Function GetCertificate() As System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim store As System.Security.Cryptography.X509Certificates.X509Store = New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.OpenExistingOnly)
        Dim certcollection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(store.Certificates, Nothing, Nothing, System.Security.Cryptography.X509Certificates.X509SelectionFlag.SingleSelection)
        store.Close()
        Dim objenum As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator = certcollection.GetEnumerator()
        Do While (objenum.MoveNext())
            If objenum.Current.HasPrivateKey Then
                Return objenum.Current
            End If
        Loop
        Return Nothing
    End Function

    ''' <summary>
    ''' Gathers every missing mandatory value into one message. With an empty name and an empty
    ''' fiscal code, the user sees Responsabile Invio and Codice Fiscale on separate lines. The
    ''' fiscal code comes from the responsible row, so it stays empty until a responsible with a
    ''' fiscal code is chosen.
    ''' </summary>
    Private Function CTRL_DatiObbligatori() As Boolean
        Dim Messaggio As String = ""
        If String.IsNullOrEmpty(txtResponsabileInvio.Text) Then Messaggio = "Responsabile Invio" & vbCrLf
        If String.IsNullOrEmpty(_CodiceFiscaleResponsabile) Then Messaggio = Messaggio & "Codice Fiscale"
        If Messaggio <> "" Then
            Messaggio = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & Messaggio
            Messaggi.Critico(Messaggio, "Attenzione!") : Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Value type holding one report's data. Because Referto is a field rather than a local copy,
    ''' the With block in LeggiReferto writes straight into it.
    ''' </summary>
    Private Structure sReferto
        Dim Data As Date
        Dim CFPaziente As String
        Dim NomePaziente As String
        Dim CfMedico As String
        Dim Oscuramento As Integer
        Dim RefertoPdf As Byte()
        Dim RuoloMedico As String
        Dim TipologiaStrutturaProdDoc As String
        Dim ClassificazionePratica As String
        Dim TipologiaAttivitaStruttura As String
        Dim LivelloConfidenzialita As String
    End Structure

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    Private Sub txtResponsabileInvio_EditValueChanged(sender As Object, e As EventArgs) Handles txtResponsabileInvio.EditValueChanged

    End Sub
End Class
