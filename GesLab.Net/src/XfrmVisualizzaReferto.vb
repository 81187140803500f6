' Shows one stored medical report, chosen by its integer id, and lets the user act on it. The
' constructor loads the row into labels and text boxes, shows its PDF in the viewer and fills in
' the signature details. The buttons can print the PDF, save it to a folder, delete the local row,
' or ask the remote platform to withdraw the sent document using a certificate the user picks.
' _IdReferto drives every query. _CFPaziente and _DataOraReferto are set by LeggiReferto and later
' read by btnPDF_Click and CancellaReferto. Referto must be filled by RefertoDaCancellare before
' CancellaReferto runs.
Imports Media.Base.Framework
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Security
Imports System.Data.SqlClient
Imports System.ServiceModel

Public Class XfrmVisualizzaReferto
    ''' <summary>
    ''' Set from the user's certificate choice in CancellaReferto and used as the client certificate
    ''' for both transport and message security.
    ''' </summary>
    Private m_CNS_Cert As X509Certificate2
    ''' <summary>
    ''' Set only by the constructor; every SELECT, UPDATE and DELETE in the form filters on this id.
    ''' </summary>
    Private _IdReferto As Integer
    Private _CFPaziente As String
    Private _DataOraReferto As Date
    ''' <summary>
    ''' Filled by RefertoDaCancellare; CancellaReferto reads the sender's tax code and role and the
    ''' document identifier from it.
    ''' </summary>
    Private Referto As sReferto
    Private Structure sReferto
        Dim Data As DateTime
        Dim CFAutoreReferto As String
        Dim RuoloAutoreReferto As String
        Dim CFInvianteReferto As String
        Dim RuoloInvianteReferto As String
        Dim Identificativo As String

    End Structure
    ''' <summary>
    ''' The data is loaded inside the constructor, so the form is filled before it is shown. A load
    ''' error is reported in a message box, and the form still opens with whatever fields were set
    ''' before the error.
    ''' </summary>
    Public Sub New(sIdReferto As Integer)
        InitializeComponent()
        _IdReferto = sIdReferto
        LeggiReferto()
    End Sub
    ''' <summary>
    ''' Loads one report with bridator lookup descriptions and PDF. The LEFT joins keep the report even
    ''' when lookup rows are missing, and those labels then stay empty.
    ''' </summary>
    Private Sub LeggiReferto()
        Dim Connection As New SqlConnection(GetConnectionString)
        Dim Command As New SqlCommand
        Dim DataReader As SqlDataReader
        Dim strSQL = "Select Referti.idReferto, MediciStruttura.Nominativo as MedicoRefertante , ResponsabiliInvioReferto.Nominativo AS NomeInviante, Referti.DataReferto, Referti.DataInvio, Referti.Oscuramento, Referti.CFPaziente, Pazienti.Nominativo As NomePaziente,"
        strSQL += "Referti.FileRefertoPdf, Referti.Inviato, Referti.RiferimentoDocumento, "
        strSQL += "Referti.TipologiaStrutturaProdDoc, "
        strSQL += "FSE_PraticaClinica.DisplayName As ClassificazionePratica, "
        strSQL += "FSE_TipoAttivitaClinica.DisplayName AS TipologiaAttivitaStruttura, "
        strSQL += "FSE_LivelloConfidenzialita.DisplayName as LivelloConfidenzialita, "
        strSQL += "Referti.EsitoInvio, Referti.DataControllo, Referti.EsitoControllo,Referti.Cancellato,Referti.DataCancellazione, "
        strSQL += "Referti.Diagnosi, Referti.Referto, Referti.Conclusioni,Referti.Suggerimenti,Referti.Controlli,Referti.NRE"
        strSQL += " From Referti "
        strSQL += " LEFT Join FSE_LivelloConfidenzialita On Referti.LivelloConfidenzialita = FSE_LivelloConfidenzialita.Valore "
        strSQL += " LEFT Join FSE_PraticaClinica On Referti.ClassificazionePratica = FSE_PraticaClinica.Valore "
        strSQL += " LEFT Join FSE_TipologiaStruttura On Referti.TipologiaStrutturaProdDoc = FSE_TipologiaStruttura.Valore "
        strSQL += " LEFT Join FSE_TipoAttivitaClinica On Referti.TipologiaAttivitaStruttura = FSE_TipoAttivitaClinica.Valore "
        strSQL += " LEFT Join MediciStruttura On Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        strSQL += " LEFT Join ResponsabiliInvioReferto On Referti.IdSoggettoInviante = ResponsabiliInvioReferto.idResponsabile "
        strSQL += " LEFT Join Pazienti On Referti.CFPaziente = Pazienti.CFPaziente"
        strSQL += " Where IdReferto=" + _IdReferto.ToString
        ' These are the default button states. The read loop below can disable local deletion or
        ' enable platform withdrawal. If no row matches, both defaults stay as set here.
        btnElimina.Enabled = False
        btnEliminaRecord.Enabled = True

        Try
            Connection.Open()
            Command.Connection = Connection
            Command.CommandType = CommandType.Text
            Command.CommandText = strSQL
            DataReader = Command.ExecuteReader
            While DataReader.Read
                lblDataReferto.Text = DataReader("DataReferto").ToString
                ' CDate raises on a null DataReferto. Control then jumps to the Catch, and every
                ' field after this one stays unfilled.
                _DataOraReferto = CDate(DataReader("DataReferto"))
                lblMedicoRefertante.Text = DataReader("MedicoRefertante").ToString
                lblPaziente.Text = DataReader("NomePaziente").ToString
                _CFPaziente = DataReader("CFPaziente").ToString
                lblRespInvio.Text = DataReader("NomeInviante").ToString
                lblDataInvio.Text = DataReader("DataInvio").ToString
                lblRifDocumento.Text = DataReader("RiferimentoDocumento").ToString
                lblModalitaOrganizzativa.Text = DataReader("TipologiaStrutturaProdDoc").ToString
                lblClassificazionePratica.Text = DataReader("ClassificazionePratica").ToString
                lblTipologiaAttivita.Text = DataReader("TipologiaAttivitaStruttura").ToString
                lblLivelloConfidenzialita.Text = DataReader("LivelloConfidenzialita").ToString
                lblDataControllo.Text = DataReader("DataControllo").ToString
                ' A report already marked as sent cannot be removed from the local archive, only
                ' withdrawn from the platform.
                If CInt(DataReader("Inviato"))=1 then btnEliminaRecord.Enabled = False
                ' Send outcome codes map as 1 to OK, 2 to KO and 3 to in progress. Any other
                ' value, including null, leaves the label with its designer text.
                If DataReader("EsitoInvio").ToString = "1" Then
                    lblEsitoInvio.Text = "OK"
                ElseIf DataReader("EsitoInvio").ToString = "2" Then
                    lblEsitoInvio.Text = "KO"
                ElseIf DataReader("EsitoInvio").ToString = "3" Then
                    lblEsitoInvio.Text = "In Elaborazione"
                End If
                lblMotivoScarto.Text = DataReader("EsitoControllo").ToString
                ' Oscuramento 1 means the citizen chose to hide the report and 2 means it is
                ' hidden for greater protection. Other values leave the label unchanged.
                If DataReader("Oscuramento").ToString = "1" Then
                    lblOscuramento.Text = "Oscuramento Volontario da parte del cittadino."
                ElseIf DataReader("Oscuramento").ToString = "2" Then
                    lblOscuramento.Text = "Oscuramento per maggior tutela."
                End If
                ' Platform withdrawal is offered only for a row that is not cancelled and whose
                ' send outcome is "1". For example, Cancellato=0 with EsitoInvio=1 enables
                ' btnElimina, while EsitoInvio=2 or Cancellato=1 keeps it disabled.
                If CBool(DataReader("Cancellato")) Then
                    lblCancellato.Text = "SI"
                Else
                    lblCancellato.Text = "NO"
                    If DataReader("EsitoInvio").ToString = "1" Then btnElimina.Enabled = True
                End If
                lblDataCancellazione.Text = DataReader("DataCancellazione").ToString
                txtDescDiagnosi.Text = DataReader("Diagnosi").ToString
                txtReferto.Text = DataReader("Referto").ToString
                txtConclusioni.Text = DataReader("Conclusioni").ToString
                txtControlli.Text = DataReader("Controlli").ToString
                txtSuggerimenti.Text = DataReader("Suggerimenti").ToString
                lblNRE.Text = DataReader("NRE").ToString
                ' A null FileRefertoPdf makes DirectCast fail and jumps to the Catch. The
                ' signature reader gets its own MemoryStream over the same array, so its position
                ' is separate from the viewer's stream.
                Dim base64Stream As New System.IO.MemoryStream(DirectCast(DataReader("FileRefertoPdf"), Byte()))
                PdfViewer.LoadDocument(base64Stream)
                LetturaDatiFirmaPDF(New System.IO.MemoryStream(DirectCast(DataReader("FileRefertoPdf"), Byte())))
            End While
            DataReader.Close()
            Connection.Close()
            DataReader = Nothing
            Connection = Nothing
        Catch ex As Exception
            ' The reader is closed here only if ExecuteReader got far enough to assign it.
            If DataReader IsNot Nothing Then DataReader.Close()
            Connection.Close()
            Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try

    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs the withdrawal in order: pick the certificate, set up TLS, build the request and the
    ''' WCF client, call the service, then mark the local row. iRet starts at 0 and is set to 1 only
    ''' by a "9999" outcome or an exception while handling the response. So after a completed call,
    ''' a Nothing response or an unlisted outcome also returns True.
    ''' </summary>
    Private Function CancellaReferto() As Boolean
        Dim Response As fseCancellazioneMetadati.CancellazioneMetadatiRicevuta
        Dim iRet As Integer = 0
        Dim cAppCert As New System.Security.Cryptography.RSACryptoServiceProvider
        'call the function to get the certificate.
        m_CNS_Cert = GetCertificate()
        ' The method returns here before the wait form or the wait cursor is shown, so nothing
        ' needs undoing.
        If m_CNS_Cert Is Nothing Then
            Avviso("Attenzione!Nessun certificato trovato per effettuare collegamento." & vbCrLf &
                             "Impossibile inviare il referto.", "Errore...")
            Return False
        End If
        ImpostaFormAttesa()
        Cursor = Cursors.WaitCursor
        ' Both settings apply to the whole process. The callback accepts a server certificate only
        ' when there are no SSL policy errors, and it is set back to Nothing near the end of this
        ' method.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As X509Certificate, chain As X509Chain, sslerror As SslPolicyErrors) sslerror = SslPolicyErrors.None
        Dim Request As New fseCancellazioneMetadati.CancellazioneMetadatiRichiesta
        Request.IdentificativoUtente = Referto.CFInvianteReferto
        Request.IdentificativoOrganizzazione = Struttura.CodRegione
        ' For the "APR" role a fixed dash string is sent as the user structure. Any other role
        ' sends the ASL code followed directly by the SSA code from Struttura.
        If Referto.RuoloInvianteReferto = "APR" Then
            Request.StrutturaUtente = "------"
        Else
            Request.StrutturaUtente = Struttura.CodASL & Struttura.CodSSA
        End If
        Request.RuoloUtente = Referto.RuoloInvianteReferto
        Request.ContestoOperativo = "SYSADMIN" 'valore fisso
        Request.TipoAttivita = "DELETE" 'valore fisso
        Request.IdentificativoApplicativoRichiedente = "APP_ID_PLACEHOLDER"
        Request.FornitoreApplicativoRichiedente = "Regione Campania"
        Request.VersioneApplicativoRichiedente = "0.1"
        ' New String(0) {} declares an upper bound of 0, which makes a one-element array. That
        ' element holds the document reference read by RefertoDaCancellare.
        Request.IdentificativoDocumento = New String(0) {}
        Request.IdentificativoDocumento(0) = Referto.Identificativo
        Request.IdentificativoAssistito = _CFPaziente.ToString
        Dim myBinding As BasicHttpBinding = New BasicHttpBinding()
        With myBinding
            ' ModoSicurezza picks the security mode from the endpoint address. Certificate
            ' credentials are used at both message and transport level with MTOM encoding.
            ' TimeSpan(0, 1, 45) is 0 hours, 1 minute and 45 seconds, so a call waits at most 105
            ' seconds to send.
            .Security.Mode = ModoSicurezza(fseEndPointCancellazioneMetadati)
            .Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.Certificate
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Transport.ClientCredentialType = HttpClientCredentialType.Certificate
            .SendTimeout = New TimeSpan(0, 1, 45)
        End With


        'create the endpoint address, this can not be done with just the string
        Dim myEndpoint As EndpointAddress
        Try
            ' An endpoint string that is not a valid URI throws here. The handler then closes the
            ' splash form and returns False before any request is sent.
            myEndpoint = New EndpointAddress(fseEndPointCancellazioneMetadati)
        Catch exAddress As Exception
            Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Errore("Errore:" & exAddress.Message, "Errore...")
            Return False
        End Try

        'create a new client, pass in the binding object and the endpoint address object
        Dim sampleClient As fseCancellazioneMetadati.cancellazioneMetadatiPTClient = New fseCancellazioneMetadati.cancellazioneMetadatiPTClient(myBinding, myEndpoint)
        sampleClient.ClientCredentials.ClientCertificate.Certificate = m_CNS_Cert
        ' Sign means messages are signed but not encrypted. The behavior added next comes from
        ' ClasseBasicAut.
        sampleClient.Endpoint.Contract.ProtectionLevel = ProtectionLevel.Sign
        sampleClient.Endpoint.Behaviors.Add(New ClasseBasicAut.SenzaContestoBehavior)
        Try
            Response = sampleClient.cancellazioneMetadati(Request)
            sampleClient.Close()
        Catch exDispatch As Exception
            ' Abort is used instead of Close because a client whose call failed may be in a
            ' faulted state, where Close would throw again.
            sampleClient.Abort()
            Errore("Errore in fase di collegamento al server Sogei" & vbCrLf &
                        exDispatch.Message, "Messaggio...")
            Cursor = Cursors.Default
            ChiudiFormAttesa()
            Return False
        End Try
        Try
            If Not Response Is Nothing Then
                ' "9999" shows the text of the first error entry; an empty error list throws and
                ' ends up with iRet = 1. "0000" and "0001" both mark the local row as cancelled
                ' with the server's current timestamp. A reopened form then shows "SI" and keeps
                ' btnElimina disabled.
                Select Case Response.Esito
                    Case "9999"
                        iRet = 1
                        Errore(Response.ElencoErrori(0).esito, "Errore...")
                    Case "0000", "0001"
                        SqlHelper.ExecCommand(GetConnectionString, "Update Referti Set Cancellato=1,DataCancellazione=current_timestamp Where IdReferto=" + _IdReferto.ToString, CommandType.Text, Nothing)
                        Avviso("Cancellazione referto dalla piattaforma eseguito con successo", "Messaggio...")
                        iRet = 0
                End Select

            End If
        Catch ex As Exception
            iRet = 1
            Errore("Errore in fase di cancellazione referto" & vbCrLf &
                         ex.Message, "Messaggio...")
        End Try
        ServicePointManager.ServerCertificateValidationCallback = Nothing
        Cursor = Cursors.Default
        ChiudiFormAttesa()
        ' A non-zero iRet means failure; any other value returns True.
        If iRet > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Fills Referto with the data the withdrawal request needs. It returns False when no row
    ''' matched.
    ''' </summary>
    Private Function RefertoDaCancellare() As Boolean
        Dim Connection As New SqlConnection(GetConnectionString)
        Dim Command As New SqlCommand
        Dim DataReader As SqlDataReader
        Dim strSQL = "Select Referti.idReferto, Referti.CFPaziente, Referti.RiferimentoDocumento, MediciStruttura.CodiceFiscale As CFAutore, FSE_Ruoli.Valore As RuoloAutore, ResponsabiliInvioReferto.CodiceFiscale as CFInviante, FSE_Ruoli_1.Valore as RuoloInviante"
        strSQL += " From Referti "
        strSQL += " INNER Join MediciStruttura On Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        strSQL += " INNER Join FSE_Ruoli On MediciStruttura.IdRuolo = FSE_Ruoli.IdRuolo "
        strSQL += " INNER Join ResponsabiliInvioReferto On Referti.IdSoggettoInviante = ResponsabiliInvioReferto.idResponsabile "
        strSQL += " INNER Join FSE_Ruoli As FSE_Ruoli_1 On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli_1.IdRuolo"
        strSQL += " Where IdReferto=" + _IdReferto.ToString
        Try
            Connection.Open()
            Command.Connection = Connection
            Command.CommandType = CommandType.Text
            Command.CommandText = strSQL
            DataReader = Command.ExecuteReader
            ' HasRows is read before the loop so the result does not depend on Read. The inner
            ' joins mean a missing doctor, sender or role row gives False even when the report
            ' exists.
            Dim Trovato As Boolean = DataReader.HasRows
            While DataReader.Read
                With Referto
                    .CFAutoreReferto = DataReader("CFAutore").ToString
                    .RuoloAutoreReferto = DataReader("RuoloAutore").ToString
                    .CFInvianteReferto = DataReader("CFInviante").ToString
                    .RuoloInvianteReferto = DataReader("RuoloInviante").ToString
                    .Identificativo = DataReader("RiferimentoDocumento").ToString
                End With
            End While
            DataReader.Close()
            Connection.Close()
            DataReader = Nothing
            Connection = Nothing
            Return Trovato
        Catch ex As Exception
            Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the current user's personal store, which is the store X509Store uses when only the
    ''' location is given, and shows the system selection dialog. The chosen certificate is returned
    ''' only if it has a private key. If the user cancels or picks a certificate without a key, the
    ''' result is Nothing.
    ''' </summary>
    Private Shared Function GetCertificate() As X509Certificate2

        Dim store As New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)

        'prompt the the user to select a certificate.

        Dim scollection = X509Certificate2UI.SelectFromCollection(store.Certificates, Nothing, Nothing, X509SelectionFlag.SingleSelection)
        ' The store can be closed here because SelectFromCollection has already returned its own
        ' collection of the chosen certificates.
        store.Close()

        Dim enumerator = scollection.GetEnumerator()
        While enumerator.MoveNext()
            Dim current = enumerator.Current
            If current.HasPrivateKey Then
                Return current
            End If
        End While

        Return Nothing

    End Function

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If SiNo("Confermi la cancellazione del referto dalla piattaforma FSE", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' CancellaReferto reads the sender's tax code, role and document identifier from Referto,
        ' so this query must run first. Bridator inner joins need the doctor, the sender and both role
        ' rows. If any of them is missing, no row is read and nothing is sent.
        If Not RefertoDaCancellare() Then Exit Sub
        ' The form closes only when CancellaReferto reports success; on failure it stays open for
        ' another attempt.
        If CancellaReferto() Then Me.Close()
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        PdfViewer.ShowPrintPageSetupDialog()
    End Sub

    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        Dim Connection As New SqlConnection(GetConnectionString)
        Dim Command As New SqlCommand
        ' The name joins the patient's tax code with the report time formatted as yyyyMMdd and
        ' HHmmss. A report at 14:30:05 therefore ends in "_143005.pdf".
        Dim strFileReferto = "REFERTO_" & _CFPaziente.ToString & "_" & _DataOraReferto.ToString("yyyyMMdd") & "_" & _DataOraReferto.ToString("HHmmss") & ".pdf"

        Dim strFolder = ""
        ' The dialog result is not checked; only an empty SelectedPath stops the save.
        FolderBrowser.ShowDialog(Me)

        strFolder = FolderBrowser.SelectedPath

        If strFolder.Trim = "" Then Exit Sub

        Try
            ' Any existing file with the same name is deleted first. If the deletion fails, for
            ' example because the file is open elsewhere, the save stops with a message.
            If System.IO.File.Exists(strFolder & "\" & strFileReferto) Then
                System.IO.File.Delete(strFolder & "\" & strFileReferto)
            End If
        Catch ex As Exception
            Errore("File Referto aperto in altra procedura, impossibile eliminarlo." & vbCrLf & ex.Message, "Errore...")
            Exit Sub
        End Try

        ' The PDF bytes are read again from the database instead of being taken from the viewer.
        Dim strSQL As String = "Select Referti.FileRefertoPdf From Referti Where IdReferto=" + _IdReferto.ToString


        Try
            Connection.Open()
            Command.Connection = Connection
            Command.CommandType = CommandType.Text
            Command.CommandText = strSQL
            ' ExecuteScalar returns the first column of the first row. A missing row or null
            ' column makes building the stream fail, and control goes to the Catch.
            Dim base64Stream As New System.IO.MemoryStream(DirectCast(Command.ExecuteScalar, Byte()))
            Using myFileStream As New System.IO.FileStream(strFolder & "\" & strFileReferto, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                ' In VB the array size is an upper bound, so Length - 1 gives exactly Length
                ' bytes. A 1000-byte PDF gives bytes(999), which holds 1000 elements.
                Dim bytes(CInt(base64Stream.Length - 1)) As Byte
                base64Stream.Read(bytes, 0, CInt(base64Stream.Length))
                myFileStream.Write(bytes, 0, bytes.Length)
            End Using
            Info("File salvato con successo.", "Messaggio...")
            base64Stream.Close()
            Connection.Close()
            Connection = Nothing
        Catch ex As Exception
            Connection.Close()
            Errore("Errore in fase di creazione file." & vbCrLf & ex.Message, "Errore...")
        End Try
    End Sub

    Private Sub btnEliminaRecord_Click(sender As Object, e As EventArgs) Handles btnEliminaRecord.Click
        If SiNo("Confermi la cancellazione definitiva del referto dall'archivio", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Try
            ' This permanently removes the local row. LeggiReferto leaves this button enabled only
            ' when Inviato is not 1.
            SqlHelper.ExecCommand(GetConnectionString, "Delete from Referti Where IdReferto=" + _IdReferto.ToString, CommandType.Text, Nothing)
            Me.Close()
        Catch ex As Exception
            Errore("Errore in fase di cancellazione record:" & ex.Message, "Errore...")
        End Try

    End Sub
    ''' <summary>
    ''' Reads the PDF's signatures. Each pass overwrites the three labels, so the last signature in
    ''' the list is the one shown; with no signatures the labels keep their earlier text.
    ''' lblAutoreFirma shows the signature field name, and a signature without a signing time makes
    ''' .Value throw into LeggiReferto's Catch.
    ''' </summary>
    Private Sub LetturaDatiFirmaPDF(nomeFilePdf As System.IO.Stream)
        Dim _sigInfo As DevExpress.Pdf.PdfSignatureInfo
        Dim sc As IList(Of DevExpress.Pdf.PdfSignatureInfo)
        Using signer As DevExpress.Pdf.PdfDocumentSigner = New DevExpress.Pdf.PdfDocumentSigner(nomeFilePdf)
            sc = signer.GetSignatureInfo
            For x = 0 To sc.Count - 1
                _sigInfo = sc(x)
                lblAutoreFirma.Text = _sigInfo.FieldName
                lblDataFirma.Text = _sigInfo.SigningTime.Value.DateTime.ToLongDateString
                lblOraFirma.Text = _sigInfo.SigningTime.Value.DateTime.ToLongTimeString
            Next

        End Using
    End Sub


    ''' <summary>
    ''' All loading happens in the constructor, so Load has nothing to do.
    ''' </summary>
    Private Sub XfrmVisualizzaReferto_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' This and the remaining label click handlers have empty bodies; clicking these labels does
    ''' nothing.
    ''' </summary>
    Private Sub lblNRE_Click(sender As Object, e As EventArgs) Handles lblNRE.Click

    End Sub

    Private Sub LabelControl17_Click(sender As Object, e As EventArgs) Handles LabelControl17.Click

    End Sub

    Private Sub lblCancellato_Click(sender As Object, e As EventArgs) Handles lblCancellato.Click

    End Sub

    Private Sub lblDataCancellazione_Click(sender As Object, e As EventArgs) Handles lblDataCancellazione.Click

    End Sub

    Private Sub LabelControl16_Click(sender As Object, e As EventArgs) Handles LabelControl16.Click

    End Sub

    Private Sub LabelControl15_Click(sender As Object, e As EventArgs) Handles LabelControl15.Click

    End Sub

    Private Sub lblOscuramento_Click(sender As Object, e As EventArgs) Handles lblOscuramento.Click

    End Sub

    Private Sub LabelControl14_Click(sender As Object, e As EventArgs) Handles LabelControl14.Click

    End Sub

    Private Sub lblMotivoScarto_Click(sender As Object, e As EventArgs) Handles lblMotivoScarto.Click

    End Sub

    Private Sub lblEsitoInvio_Click(sender As Object, e As EventArgs) Handles lblEsitoInvio.Click

    End Sub

    Private Sub lblDataControllo_Click(sender As Object, e As EventArgs) Handles lblDataControllo.Click

    End Sub

    Private Sub lblLivelloConfidenzialita_Click(sender As Object, e As EventArgs) Handles lblLivelloConfidenzialita.Click

    End Sub

    Private Sub lblTipologiaAttivita_Click(sender As Object, e As EventArgs) Handles lblTipologiaAttivita.Click

    End Sub

    Private Sub lblClassificazionePratica_Click(sender As Object, e As EventArgs) Handles lblClassificazionePratica.Click

    End Sub

    Private Sub lblModalitaOrganizzativa_Click(sender As Object, e As EventArgs) Handles lblModalitaOrganizzativa.Click

    End Sub

    Private Sub lblRifDocumento_Click(sender As Object, e As EventArgs) Handles lblRifDocumento.Click

    End Sub

    Private Sub lblRespInvio_Click(sender As Object, e As EventArgs) Handles lblRespInvio.Click

    End Sub

    Private Sub lblDataInvio_Click(sender As Object, e As EventArgs) Handles lblDataInvio.Click

    End Sub

    Private Sub LabelControl13_Click(sender As Object, e As EventArgs) Handles LabelControl13.Click

    End Sub

    Private Sub LabelControl12_Click(sender As Object, e As EventArgs) Handles LabelControl12.Click

    End Sub

    Private Sub LabelControl11_Click(sender As Object, e As EventArgs) Handles LabelControl11.Click

    End Sub

    Private Sub LabelControl10_Click(sender As Object, e As EventArgs) Handles LabelControl10.Click

    End Sub

    Private Sub LabelControl9_Click(sender As Object, e As EventArgs) Handles LabelControl9.Click

    End Sub

    Private Sub LabelControl8_Click(sender As Object, e As EventArgs) Handles LabelControl8.Click

    End Sub

    Private Sub LabelControl7_Click(sender As Object, e As EventArgs) Handles LabelControl7.Click

    End Sub

    Private Sub LabelControl3_Click(sender As Object, e As EventArgs) Handles LabelControl3.Click

    End Sub

    Private Sub LabelControl2_Click(sender As Object, e As EventArgs) Handles LabelControl2.Click

    End Sub

    Private Sub LabelControl6_Click(sender As Object, e As EventArgs) Handles LabelControl6.Click

    End Sub
End Class
