Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Form that, for the chosen sender, asks the remote service for the upload outcome of each sent
''' report that has no document reference yet. It writes each outcome back to Referti and then lists
''' what was checked today or is still being processed.
''' </summary>
Public Class XfrmControlloEsitoInvioReferti
    ''' <summary>
    ''' Holds the data of one report. LeggiReferto fills it and ControllaInviaReferto reads it to
    ''' build the request.
    ''' </summary>
    Private Structure sReferto
        Dim Data As Date
        Dim CFResponsabileInvio As String
        Dim RuoloResponsabileInvio As String
        Dim IdentificativoTmp As String
    End Structure
    ''' <summary>
    ''' Filled from the database or from the user's certificate store by Scorri_Tabella_Referti. It
    ''' is set back to Nothing when a different sender is picked, so the next run looks up the
    ''' certificate again.
    ''' </summary>
    Private m_CNS_Cert As System.Security.Cryptography.X509Certificates.X509Certificate2                'Certificato digitale della CNS
    Private _CodiceFiscaleResponsabile As String
    Private _PincodeResponsabile As String
    Private _RuoloResponsabile As String
    ''' <summary>
    ''' One shared instance is overwritten for each report, so LeggiReferto must run right before
    ''' ControllaInviaReferto for the same report.
    ''' </summary>
    Private Referto As sReferto

    ''' <summary>
    ''' Reads the Base64 text in Certificato for the sender whose id is kept in
    ''' txtResponsabileInvio.Tag and decodes it into m_CNS_Cert. If there is no row, ExecuteScalar
    ''' gives Nothing and the call to ToString throws. That exception, like any other, is caught
    ''' with no message and leaves m_CNS_Cert unchanged.
    ''' </summary>
    Private Sub LeggiCertificatoResponsabileInvio()
        Dim cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)
        Dim cmm As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim Sql As String
        Dim Stream64 As String

        Try
            cnn.Open()
            Sql = "Select Certificato from ResponsabiliInvioReferto where IdResponsabile=@IdResponsabile"
            cmm.Connection = cnn
            cmm.CommandType = CommandType.Text
            cmm.CommandText = Sql
            cmm.Parameters.AddWithValue("@IdResponsabile", txtResponsabileInvio.Tag)
            Stream64 = cmm.ExecuteScalar.ToString
            ' A NULL column turns into an empty string through ToString, so nothing is assigned
            ' and the caller falls back to the certificate store.
            If Stream64 <> "" Then m_CNS_Cert = New System.Security.Cryptography.X509Certificates.X509Certificate2(System.Convert.FromBase64String(Stream64))
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Scorri_Tabella_Referti()
        Dim cnn As SqlClient.SqlConnection
        Dim cmm As SqlClient.SqlCommand
        Dim rdr As SqlClient.SqlDataReader
        Dim sql As String
        Dim NReferti As Integer = 0

        cnn = New SqlClient.SqlConnection(GetConnectionString)
        cmm = New SqlClient.SqlCommand

        'Leggo il Certificato del Responsabile Invio
        LeggiCertificatoResponsabileInvio()
        ' When the database gives no certificate, the user picks one from the Windows store. If
        ' none with a private key is chosen, the run stops before any report is queried.
        If IsNothing(m_CNS_Cert) Then
            m_CNS_Cert = GetCertificate()
            If m_CNS_Cert Is Nothing Then
                Messaggi.Avviso("Attenzione!Nessun certificato trovato per effettuare collegamento." & vbCrLf & "Impossibile inviare il referto.", "Errore...")
                Exit Sub
            End If
        End If

        Try
            cnn.Open()
            ' Matching both NULL and empty RiferimentoDocumento picks up every sent report not yet
            ' confirmed. A report marked OK gets a reference and drops out of later runs, while KO
            ' or in-progress reports are checked again each time.
            sql = "Select [idReferto] From [Referti] Where Inviato=1 And isnull(RiferimentoDocumento,'')=''" &
                  " And IdStruttura=" & Struttura.IdStruttura &
                  " And IdSoggettoInviante=@IdSoggettoInviante"
            cmm.Connection = cnn
            cmm.CommandType = CommandType.Text
            cmm.CommandText = sql
            cmm.Parameters.AddWithValue("@IdSoggettoInviante", txtResponsabileInvio.Tag)
            rdr = cmm.ExecuteReader

            ' The reader's connection stays open during the loop, but each helper opens its own
            ' connection. Each report makes a separate service call and may show its own message
            ' boxes.
            Do While rdr.Read

                'Leggo tutti gli estremi del referto
                If LeggiReferto(CType(rdr("IdReferto"), Integer)) Then
                    NReferti = NReferti + 1
                    ControllaInviaReferto(CType(rdr("IdReferto"), Integer))
                End If
            Loop
            rdr.Close()
            cnn.Close()
            rdr = Nothing
            cnn = Nothing
        Catch e As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & e.Message, "Errore...")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the send date, the sender's tax code and role, and the temporary document id into
    ''' Referto. The inner joins mean a report whose sender or role row is missing returns no rows,
    ''' so the function returns False and Referto keeps the previous report's values.
    ''' </summary>
    Private Function LeggiReferto(ByVal Id As Integer) As Boolean
        Dim cnn As SqlClient.SqlConnection
        Dim cmm As SqlClient.SqlCommand
        Dim rdr As SqlClient.SqlDataReader
        Dim sql As String
        Dim NReferti As Integer = 0

        'Leggo Codice Fiscale Responsabile Invio e Ruolo Responsabile Invio
        sql = "Select Referti.idReferto, Referti.DataInvio, Referti.IdSoggettoInviante, Referti.TMP_RiferimentoDocumento, ResponsabiliInvioReferto.CodiceFiscale as CFRespInvio, FSE_Ruoli.Valore AS RuoloRespInvio"
        sql &= " From Referti INNER Join ResponsabiliInvioReferto On Referti.IdSoggettoInviante = ResponsabiliInvioReferto.idResponsabile"
        sql &= " INNER Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"
        sql &= " Where IdReferto=" & Id.ToString

        cnn = New SqlClient.SqlConnection(GetConnectionString)
        cmm = New SqlClient.SqlCommand
        Try
            cnn.Open()
            cmm.Connection = cnn
            cmm.CommandType = CommandType.Text
            cmm.CommandText = sql
            rdr = cmm.ExecuteReader
            ' HasRows is taken before reading and becomes the return value. If several rows match,
            ' the last one read wins.
            Dim Trovato As Boolean = rdr.HasRows

            Do While rdr.Read
                With Referto
                    ' A NULL DataInvio cannot convert to Date, so the read fails into the Catch
                    ' block and the report is skipped.
                    .Data = rdr("DataInvio")
                    .CFResponsabileInvio = rdr("CFRespInvio").ToString
                    .RuoloResponsabileInvio = rdr("RuoloRespInvio").ToString
                    ' This temporary id is the only document key sent in the request, so an empty
                    ' value still produces a call.
                    .IdentificativoTmp = rdr("TMP_RiferimentoDocumento").ToString
                End With
            Loop
            rdr.Close()
            cnn.Close()
            rdr = Nothing
            cnn = Nothing
            Return Trovato
        Catch e As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & e.Message, "Errore...")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds one request for the report in Referto, calls the service with m_CNS_Cert, and records
    ''' the outcome in Referti. It returns False on endpoint, call or reply-processing errors. It
    ''' returns True otherwise, including when the reply is Nothing or carries an Esito code not
    ''' handled below; in that case no row is updated.
    ''' </summary>
    Private Function ControllaInviaReferto(ByVal IdRef As Integer) As Boolean
        Dim EsitoElaborazione As Integer = 0
        Dim TLSControllo As System.Security.Cryptography.RSACryptoServiceProvider = New System.Security.Cryptography.RSACryptoServiceProvider
        Dim cnn As SqlClient.SqlConnection
        Dim sql As String

        Call ImpostaFormAttesa()
        Me.Cursor = Cursors.WaitCursor
        ' ServicePointManager settings apply to the whole process, not just this client.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        ' The server certificate is accepted only when there are no SSL policy errors. This
        ' process-wide callback is cleared again at the end of the normal path.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None

        'Creo la richesta
        Dim ctrConsegnaRichiesta As fseEsitoCaricamentoDocumento.EsitoCaricamentoDocumentoRichiesta = New fseEsitoCaricamentoDocumento.EsitoCaricamentoDocumentoRichiesta()
        ctrConsegnaRichiesta.IdentificativoUtente = Referto.CFResponsabileInvio
        ctrConsegnaRichiesta.IdentificativoOrganizzazione = Struttura.CodRegione
        ' For the APR role a fixed placeholder is sent. For any other role the two codes are
        ' simply joined, so CodASL "201" and CodSSA "000111" give "201000111".
        If Referto.RuoloResponsabileInvio = "APR" Then
            ctrConsegnaRichiesta.StrutturaUtente = "------"
        Else
            ctrConsegnaRichiesta.StrutturaUtente = Struttura.CodASL & Struttura.CodSSA
        End If
        ctrConsegnaRichiesta.RuoloUtente = Referto.RuoloResponsabileInvio
        ' A one-element array, so each call asks about exactly this report.
        ReDim ctrConsegnaRichiesta.IdentificativiTemporaneiDocumenti(0)
        ctrConsegnaRichiesta.IdentificativiTemporaneiDocumenti(0) = Referto.IdentificativoTmp
        ' The time part of DataInvio is dropped. The search window runs from 000000 to 235959 on
        ' the send day, written as yyyyMMddHHmmss.
        ctrConsegnaRichiesta.DataRicercaDA = Referto.Data.ToString("yyyyMMdd") & "000000"
        ctrConsegnaRichiesta.DataRicercaA = Referto.Data.ToString("yyyyMMdd") & "235959"

        'Configuro Servizio
        Dim HttpsBinding As New System.ServiceModel.BasicHttpBinding()
        With HttpsBinding
            .Security.Mode = ModoSicurezza(fseEndPointEsitoCaricamentoDocumento)
            .Security.Message.ClientCredentialType = System.ServiceModel.BasicHttpMessageCredentialType.Certificate
            ' MTOM encoding has to match what the service expects, or the reply cannot be read.
            .MessageEncoding = System.ServiceModel.WSMessageEncoding.Mtom        'MTOM
            .Security.Transport.ClientCredentialType = System.ServiceModel.HttpClientCredentialType.Certificate
            ' TimeSpan(hours, minutes, seconds), so 0,1,45 is 1 minute 45 seconds.
            .SendTimeout = New TimeSpan(0, 1, 45)       'Imposto a 1 minuto e 45 secondi
        End With
        Dim fseEndPoint As System.ServiceModel.EndpointAddress
        ' A malformed address in fseEndPointEsitoCaricamentoDocumento throws here. The user gets
        ' an error message and the function returns before any network traffic.
        Try
            fseEndPoint = New System.ServiceModel.EndpointAddress(fseEndPointEsitoCaricamentoDocumento)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Messaggi.Errore("Errore:" & ex.Message, "Errore...")
            Return False
        End Try

        'Effettuo autenticazione
        Dim CtrClient As fseEsitoCaricamentoDocumento.esitoCaricamentoDocumentoPTClient = New fseEsitoCaricamentoDocumento.esitoCaricamentoDocumentoPTClient(HttpsBinding, fseEndPoint)
        ' m_CNS_Cert is non-Nothing here, because Scorri_Tabella_Referti exits before the loop
        ' when no certificate is found.
        CtrClient.ClientCredentials.ClientCertificate.Certificate = m_CNS_Cert
        ' Sign asks for messages to be signed but not encrypted.
        CtrClient.Endpoint.Contract.ProtectionLevel = System.Net.Security.ProtectionLevel.Sign
        CtrClient.Endpoint.Behaviors.Add(New ClasseBasicAut.SenzaContestoBehavior)

        'Elaboro Richiesta
        Dim Ricevuta As fseEsitoCaricamentoDocumento.EsitoCaricamentoDocumentoRicevuta

        Try
            ' A transport or SOAP fault shows the message, restores the cursor, closes the wait
            ' form and returns False.
            Ricevuta = CtrClient.esitoCaricamentoDocumento(ctrConsegnaRichiesta)
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di collegamento al server Sogei" & vbCrLf & ex.Message, "Messaggio...")
            Me.Cursor = Cursors.Default
            Call ChiudiFormAttesa()
            Return False
        End Try
        '*********************************
        Try
            If Not Ricevuta Is Nothing Then
                ' Only the codes 9999, 0000 and 0001 are handled. Any other code leaves the report
                ' untouched and the function still returns True.
                Select Case Ricevuta.Esito
                    Case "9999"
                        EsitoElaborazione = 1
                        ' If ElencoErrori is empty, indexing it throws, and the outer Catch
                        ' reports the error and sets the failure flag.
                        Messaggi.Errore(Ricevuta.ElencoErrori(0).esito, "Errore...")
                    Case "0000", "0001"
                        ' Only the first entry is examined, because the request held a single
                        ' temporary id.
                        Select Case Ricevuta.EsitoCaricamentoDocumento(0).StatoElaborazione
                            Case "OK"                                                   'Documento disponibile, lo segno come inviato
                                ' OK sets EsitoInvio to 1, stamps DataControllo with the server
                                ' time, clears EsitoControllo and saves the definitive document
                                ' id. That saved id excludes the report from later runs.
                                sql = "Update Referti Set EsitoInvio=1,DataControllo=current_timestamp,EsitoControllo=''" &
                                ",RiferimentoDocumento=" & ScriviTesto(Ricevuta.EsitoCaricamentoDocumento(0).IdentificativoDocumento.ToString) &
                                " Where IdReferto=" & IdRef.ToString
                            Case "KO"                                                           'Segno errore all'atto dell'invio
                                ' KO stores the rejection reason but no reference, so the report
                                ' is checked again next time.
                                sql = "Update Referti Set EsitoInvio=2,DataControllo=current_timestamp,EsitoControllo=" & ScriviTesto(Ricevuta.EsitoCaricamentoDocumento(0).MotivazioneScarto.ToString) & " Where IdReferto=" & IdRef.ToString
                            '--------------------------------------------------------------------
                            Case Else
                                ' Any other state only sets EsitoInvio to 3 and leaves
                                ' DataControllo alone. CaricaGriglia still lists these rows
                                ' through its EsitoInvio=3 clause.
                                sql = "Update Referti Set EsitoInvio=3 Where IdReferto=" & IdRef.ToString    'In Elaborazione
                        End Select
                        SqlHelper.ExecCommand(GetConnectionString, sql, CommandType.Text, Nothing)
                        EsitoElaborazione = 0
                End Select
            End If
        Catch ex As Exception
            EsitoElaborazione = 1
            Messaggi.Errore("Errore in fase di invio referto" & vbCrLf & ex.Message, "Messaggio...")
        End Try
        '*********************************
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
        Me.Cursor = Cursors.Default
        Call ChiudiFormAttesa()
        If EsitoElaborazione > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Opens the CurrentUser personal store and lets the user pick at most one certificate in the
    ''' standard selection dialog. It returns the picked certificate only if it has a private key,
    ''' which is needed to sign as the client. Cancelling gives an empty collection and Nothing.
    ''' </summary>
    Private Shared Function GetCertificate() As System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim store As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.OpenExistingOnly)

        Dim collection As System.Security.Cryptography.X509Certificates.X509Certificate2Collection = _
             X509Certificate2UI.SelectFromCollection(store.Certificates, Nothing, Nothing, System.Security.Cryptography.X509Certificates.X509SelectionFlag.SingleSelection)
        store.Close()

        Dim enumerator As System.Security.Cryptography.X509Certificates.X509Certificate2Enumerator = collection.GetEnumerator()
        While enumerator.MoveNext()
            Dim certificate As System.Security.Cryptography.X509Certificates.X509Certificate2 = enumerator.Current
            If certificate.HasPrivateKey Then
                Return certificate
            End If
        End While

        Return Nothing
    End Function

    ''' <summary>
    ''' The form opens at the top-left corner and closes itself if TestConnessione fails. Struttura
    ''' is loaded from the user's company only when IdAzienda is non-zero and TipoUtente is 2;
    ''' otherwise the Struttura already set is used in the title and in every query.
    ''' </summary>
    Private Sub XfrmControlloEsitoInvioReferti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        If TestConnessione() = False Then
            Me.Close()
            Exit Sub
        End If
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Call Leggi_Struttura(Utente.IdAzienda)
        End If
        Me.Text = "Controllo Stato Invio Referti - Azienda: " & Struttura.NomeStruttura

    End Sub

    ''' <summary>
    ''' The grid is reloaded only after all reports have been processed, so it shows the outcomes
    ''' just written.
    ''' </summary>
    Private Sub btnEsegui_Click(sender As Object, e As EventArgs) Handles btnEsegui.Click
        If Not CTRL_DatiObbligatori() Then Exit Sub
        If Messaggi.SiNo("Confermi l'elaborazione controllo referti inviati?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Scorri_Tabella_Referti()
        CaricaGriglia()
    End Sub
    ''' <summary>
    ''' Only the visible sender name is checked; the id used by the queries lives in
    ''' txtResponsabileInvio.Tag.
    ''' </summary>
    Private Function CTRL_DatiObbligatori() As Boolean
        Dim Messaggio As String = ""
        If String.IsNullOrEmpty(txtResponsabileInvio.Text) Then Messaggio = "Responsabile Invio"
        If Messaggio <> "" Then
            Messaggio = "Attenzione!" & vbCrLf &
                        "I seguenti campi sono obbligatori:" & vbCrLf &
                        Messaggio
            Messaggi.Critico(Messaggio, "Attenzione!")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Lists the struttura's reports for the selected sender that were checked today or are still
    ''' at EsitoInvio 3. The CASE turns 1 into OK, 2 into KO, and any other value, including NULL,
    ''' into In Elaborazione. Reports without a matching doctor or patient are dropped by the inner
    ''' joins; a missing sender only blanks its name.
    ''' </summary>
    Private Sub CaricaGriglia()
        Dim Sql As String = ""
        Dim WHERE As String = ""
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString)
        Sql = "Select Referti.idReferto, Referti.DataReferto, MediciStruttura.Nominativo As MedicoRefertante, Pazienti.Nominativo As NomePaziente, ResponsabiliInvioReferto.Nominativo as NomeResponsabileInvio,Referti.RiferimentoDocumento,Referti.Inviato,"
        Sql &= "(Select case when Referti.EsitoInvio=1 then 'OK' else case when Referti.EsitoInvio=2 then 'KO' else 'In Elaborazione' end end) as EsitoInvio,Referti.EsitoControllo"
        Sql &= " From Referti "
        Sql &= " INNER Join MediciStruttura ON Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        Sql &= " INNER Join Pazienti ON Referti.CFPaziente = Pazienti.CFPaziente "
        Sql &= " Left Join ResponsabiliInvioReferto ON Referti.IdSoggettoInviante = ResponsabiliInvioReferto.idResponsabile"
        Sql &= " Where Referti.IdStruttura=" & Struttura.IdStruttura &
                " And Referti.IdSoggettoInviante=@IdSoggettoInviante"
        ' Style 112 turns DataControllo into yyyymmdd text, which is compared with the client
        ' machine's date. The stored value comes from the server's current_timestamp.
        Sql &= " And (Convert(char(8),DataControllo,112)='" & Date.Now.ToString("yyyyMMdd") & "' Or EsitoInvio=3)"
        Try
            Dim ds As New DataSet
            Dim sda = New SqlClient.SqlDataAdapter(Sql, cnn)
            sda.SelectCommand.Parameters.AddWithValue("@IdSoggettoInviante", txtResponsabileInvio.Tag)
            sda.Fill(ds, "griglia")

            'Alimento griglia
            gridVista.DataSource = ds.Tables("griglia")
            ' gridVista receives the data and grdVista is the view whose groups are expanded.
            grdVista.ExpandAllGroups()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the lookup grid on the struttura's senders with their role. After the dialog, the code
    ''' reads RigaGriglia(0) as the sender id and RigaGriglia(1) as the name. A zero or non-numeric
    ''' id means nothing was picked, and the field is left as it was.
    ''' </summary>
    Private Sub txtResponsabileInvio_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtResponsabileInvio.ButtonClick
        Dim Sql As String

        Sql = "Select ResponsabiliInvioReferto.idResponsabile, ResponsabiliInvioReferto.Nominativo, FSE_Ruoli.Valore "
        Sql &= " From ResponsabiliInvioReferto LEFT Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"
        Sql &= " Where IdStruttura=" & Struttura.IdStruttura

        ' riempimento campi griglia
        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Ruolo", "Valore", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "idResponsabile", "idResponsabile", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstMedici"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = Sql
        frmGriglia.ShowDialog()

        'RIASSEGNAZIONE DEI CAMPI
        If Val(RigaGriglia(0)) <> 0 Then
            txtResponsabileInvio.Text = RigaGriglia(1).ToString
            txtResponsabileInvio.Tag = RigaGriglia(0)
            ' Clearing the certificate stops a sender with no stored certificate from reusing the
            ' previous sender's one. Clearing the grid hides rows that belonged to the old sender.
            m_CNS_Cert = Nothing
            gridVista.DataSource = Nothing
        End If
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When closing is not caused by the MDI parent, the shared open-window counter goes down. At
    ''' zero, the global Struttura is released for every form.
    ''' </summary>
    Private Sub XfrmControlloEsitoInvioReferti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            'Decrementa il contatore delle finestre aperte
            m_ChildFormNumber = m_ChildFormNumber - 1

            'Azzera la struttura se non è aperto nessun altra finestra
            If m_ChildFormNumber = 0 Then Struttura = Nothing
        End If
    End Sub

    Private Sub txtResponsabileInvio_EditValueChanged(sender As Object, e As EventArgs) Handles txtResponsabileInvio.EditValueChanged

    End Sub
End Class
