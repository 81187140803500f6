' Takes an electronic prescription into charge: the operator enters the prescription prefix,
' number and patient fiscal code, the form calls the VisualizzaErogato web service, and on success
' stores the prescription header, its lines and, if new, the patient in SQL Server inside one
' transaction. PresaInCarico drives this flow. The CTRL_ and RilevaCodiceISTAT helpers fill gaps
' in the shared sRicetta, Paziente and Esenzione records, so they must run before the values they
' set are appended to the insert strings. Each of the three web calls repeats the same setup: TLS
' 1.2 and a certificate callback set process-wide, a request carrying the RSA-encrypted pin and
' fiscal code, a streamed MTOM basic HTTP binding, and ChiudiServizio in a Finally. tipoOperazione
' chooses the request: 1 or 6 takes the prescription in, 3 releases it and deletes the local rows,
' and 4 reads the patient data again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports Media
Imports Media.Base.Framework.FunzioniSQL

Public Class XfrmPresaInCarico
    ''' <summary>
    ''' Fiscal-code checker used only by the take-in button. A code that fails its Check only asks
    ''' the operator to confirm; it does not block the take-in.
    ''' </summary>
    Dim cf As New CodiceFiscale
    ''' <summary>
    ''' Shipping date written to the dataSpedizione column. While it has never been set it holds the
    ''' default Date, with year 1, and the rule at insert that needs a year after 2001 turns that
    ''' into Null.
    ''' </summary>
    Dim DataSpedizione As Date

    Event queryChanged As EventHandler
    ''' <summary>
    ''' Setting this property stores the date and raises queryChanged on every assignment, even when
    ''' the value has not changed. No handler for the event is declared in this class.
    ''' </summary>
    Property impostaDataSpedizione() As Date
        Get
            Return DataSpedizione
        End Get
        Set(ByVal Value As Date)
            DataSpedizione = Value
            RaiseEvent queryChanged(Me, New EventArgs)
        End Set
    End Property
    ''' <summary>
    ''' Upper-cases the three inputs in place and then applies three gates in order. A fiscal code
    ''' that fails Check only asks the operator to confirm. A missing field stops with an error. An
    ''' NRE already present in RicetteErogate stops with a notice. Only when all three gates pass
    ''' does it take the prescription in with mode 1.
    ''' </summary>
    Private Sub cmdPresaIncarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPresaIncarico.Click
        ' The text boxes themselves are changed, so the duplicate lookup, the web request and the
        ' stored NRE all read the capitalised text.
        txtPrecodiceRicetta.Text = UCase(txtPrecodiceRicetta.Text)
        txtNumRicetta.Text = UCase(txtNumRicetta.Text)
        txtCodFiscPaziente.Text = UCase(txtCodFiscPaziente.Text)


        ' The fiscal code is checked before the empty-field test below, and answering Yes
        ' continues with the code exactly as entered.
        If cf.Check(txtCodFiscPaziente.Text.Trim) = False Then
            If Base.Framework.Messaggi.SiNo("Attenzione!Codice Fiscale Paziente Errato." & vbCrLf & "Prendo comunque in carico la ricetta?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If

        If txtPrecodiceRicetta.Text.Trim <> "" And txtNumRicetta.Text.Trim <> "" And txtCodFiscPaziente.Text.Trim <> "" Then
            If CTRL_Esistenza_Ricetta() = 0 Then
                PresaInCarico(1)
                ' This runs after PresaInCarico has returned, so it overrides the Enabled = True
                ' that a successful commit sets there.
                cmdRilascioPresaInCarico.Enabled = False
            Else
                Base.Framework.Messaggi.Info("Attenzione!Ricetta gia presa in carico.", "Messaggio...")
            End If
        Else
            Base.Framework.Messaggi.Critico("Attenzione!Mancano dati di ricerca ricetta elettronica.", "Messaggio...")
        End If
    End Sub

    ''' <summary>
    ''' Returns how many RicetteErogate rows carry the NRE built from the trimmed prefix and number,
    ''' and the caller treats 0 as not yet taken in. Any exception while opening or querying is
    ''' swallowed and leaves 0, so a database failure is read by the caller as not found.
    ''' </summary>
    Private Function CTRL_Esistenza_Ricetta() As Integer
        Dim cnPres As New SqlConnection(GetConnectionString)
        Dim strSql As String
        Dim Trovato As Integer = 0
        Try
            Dim NREC = txtPrecodiceRicetta.Text.Trim & txtNumRicetta.Text.Trim
            cnPres.Open()
            If NREC <> "" Then
                ' Single quotes in the NRE are doubled, so text typed as 12'3 is searched as the
                ' literal 12'3 and cannot end the string early.
                strSql = "Select isnull(count(*) ,0) from RicetteErogate where nre='" & NREC.Replace("'", "''") & "'"
                Trovato = EseguiScalarSql(cnPres, strSql, Nothing)
            End If
        Catch ex As Exception
        Finally
            ' The connection is closed only if Open succeeded.
            If cnPres.State = ConnectionState.Open Then cnPres.Close()
        End Try
        Return Trovato
    End Function

    ''' <summary>
    ''' Turns any value into the content of an SQL string literal. Convert.ToString maps Nothing to
    ''' an empty string and numbers to their text, and each single quote is doubled, so D'Amico
    ''' becomes D''Amico. The caller adds the surrounding quotes.
    ''' </summary>
    Private Shared Function TestoSql(ByVal Valore As Object) As String
        Return Convert.ToString(Valore).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Closes a WCF client without letting the cleanup throw. A faulted channel can only be
    ''' aborted. If Close itself fails, for example on a timeout, the channel is aborted instead, so
    ''' the caller's Finally never raises a second error.
    ''' </summary>
    Private Shared Sub ChiudiServizio(ByVal servizio As ICommunicationObject)
        Try
            If servizio.State = CommunicationState.Faulted Then
                servizio.Abort()
            Else
                servizio.Close()
            End If
        Catch ex As Exception
            servizio.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Requests the patient's name and address with operation 4. When the first entry of
    ''' ElencoErroriRicette has code 0000, it shows them and stores them in Paziente. Any exception,
    ''' including an address with fewer than four fields, is shown as a read error. In that case
    ''' txtNome may already have been filled, because it is set before the address is split.
    ''' </summary>
    Private Sub CaricaDati_Pazienti()
        ' The five-slot array is replaced by the Split result, so its declared size sets no limit.
        Dim splOut(4) As String
        ' ServicePointManager settings are process-wide. They apply to every HTTPS connection the
        ' application opens afterwards, not only to this call.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim delegatetValidateCertificate As System.Net.Security.RemoteCertificateValidationCallback 'declare variable
        ' A freshly declared local is always Nothing, so this test always passes and a new
        ' callback is built on every call.
        If delegatetValidateCertificate Is Nothing Then 'assign value only when it has no value
            ' The callback accepts a server certificate only when the platform reports no SSL
            ' policy errors.
            delegatetValidateCertificate = _
                New System.Net.Security.RemoteCertificateValidationCallback( _
                    Function(se As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, _
                        chain As System.Security.Cryptography.X509Certificates.X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None)
        End If
        'Assign callback function for validating HTTPS certificates
        System.Net.ServicePointManager.ServerCertificateValidationCallback = delegatetValidateCertificate

        ' Region, ASL and SSA codes come from the shared Struttura record. The pin code and the
        ' patient fiscal code are sent encrypted by CifraPinCode. The NRE is the prefix plus the
        ' number as typed, with no trimming.
        Dim ws As New demVisualizzaErogato.VisualizzaErogatoRichiesta
        ws.codiceRegioneErogatore = Struttura.CodRegione
        ws.codiceAslErogatore = Struttura.CodASL
        ws.codiceSsaErogatore = Struttura.CodSSA
        ws.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        ws.cfAssistito = CifraPinCode(txtCodFiscPaziente.Text)
        ws.nre = txtPrecodiceRicetta.Text & txtNumRicetta.Text
        ' Operation code 4 is used only here. PresaInCarico sends its mode, 1 or 6, and
        ' RilascioRicettaInCarico sends 3.
        ws.tipoOperazione = "4"
        ' Streamed MTOM over basic HTTP with a 90-second send timeout (0 h, 1 min, 30 s). The
        ' security mode is derived from the endpoint string by ModoSicurezza.
        Dim binding As New BasicHttpBinding
        With binding
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(sEndPointVisualizzaErogato)
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With
        Dim endPoint As EndpointAddress
        ' A malformed endpoint URL makes the EndpointAddress constructor throw. The cursor and any
        ' DevExpress splash screen are reset before the message, so the UI is not left looking
        ' busy. The False argument avoids an exception when no splash is open.
        Try
            endPoint = New EndpointAddress(sEndPointVisualizzaErogato)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Base.Framework.Messaggi.Errore(ex.Message, "Connessione al Server")
            Exit Sub
        End Try

        Dim servizio As New demVisualizzaErogato.visualizzaErogatoPTClient(binding, endPoint)
        ' The credentials behavior must be on the endpoint before the call opens the channel.
        servizio.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
        Dim ris As demVisualizzaErogato.VisualizzaErogatoRicevuta
        Try
            ris = servizio.visualizzaErogato(ws)
            If Not ris Is Nothing Then
                ' Only the first entry's codEsito is checked. Any other code leaves the fields and
                ' Paziente untouched without a message.
                If ris.ElencoErroriRicette.Length > 0 Then
                    If ris.ElencoErroriRicette(0).codEsito = "0000" Then
                        txtNome.Text = ris.cognNome
                        splOut = ris.indirizzo.Split("|"c)
                        With Paziente
                            .Indirizzo = CStr(splOut(0))
                            ' The address arrives as Indirizzo|Cap|Localita|Pr. For "Via X 1|
                            ' |Town|PR" the blank postcode becomes 80100, while the town and
                            ' province are kept after trimming. A blank town becomes NAPOLI and a
                            ' blank province becomes NA.
                            .Cap = CStr(IIf(splOut(1).Trim = "", "80100", splOut(1).Trim))
                            .Localita = CStr(IIf(splOut(2).Trim = "", "NAPOLI", splOut(2).Trim))
                            .Pr = CStr(IIf(splOut(3).Trim = "", "NA", splOut(3).Trim))
                            txtIndirizzo.Text = .Indirizzo
                            txtCap.Text = .Cap
                            txtLocalita.Text = .Localita
                            txtPr.Text = .Pr
                        End With

                    End If
                End If
            End If
            ' The process-wide certificate callback is cleared once the reply has been handled.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
        Catch ex As Exception
            Base.Framework.Messaggi.Errore("Attenzione!Errore in fase di lettura dati paziente." & vbCrLf & ex.Message, "Attenzione!")
        Finally
            ChiudiServizio(servizio)
        End Try
    End Sub
    ''' <summary>
    ''' RSA-encrypts the trimmed text, taken as ASCII, with the public key of the certificate file
    ''' in the Cer folder beside the executable. The False argument selects PKCS#1 v1.5 padding, and
    ''' the result is returned as Base64. Because that padding is random, the output differs on
    ''' every call and cannot be compared with an earlier value. The input may be at most key bytes
    ''' minus 11; for example, a 1024-bit key allows 117 bytes. A missing file throws to the caller.
    ''' </summary>
    Private Function CifraPinCode(ByVal PinCodeInChiaro As String)
        ' Create the objects
        Dim rsaEncryptor As New System.Security.Cryptography.RSACryptoServiceProvider
        Dim b64Encoder As New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")

        rsaEncryptor = b64Encoder.PublicKey.Key
        Dim Assistito = System.Text.ASCIIEncoding.ASCII.GetBytes(PinCodeInChiaro.Trim)
        Dim Assistito_Encrypted = rsaEncryptor.Encrypt(Assistito, False)
        Return Convert.ToBase64String(Assistito_Encrypted)
    End Function
    Private Function DeCifraPinCode(ByVal PinCodeCodificato As String)
        ' Create the objects
        Dim rsaEncryptor As New System.Security.Cryptography.RSACryptoServiceProvider
        Dim b64Encoder As New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")

        rsaEncryptor = b64Encoder.PublicKey.Key

        Dim Assistito = Convert.FromBase64String(PinCodeCodificato.Trim)
        Dim Assistito_Decrypted = rsaEncryptor.Decrypt(Assistito, False)

        Return Convert.ToString(Assistito_Decrypted)
    End Function

    ''' <summary>
    ''' This handler is wired to cmdRilascioPresaInCarico and runs the release.
    ''' </summary>
    Private Sub cmdVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRilascioPresaInCarico.Click
        RilascioRicettaInCarico()
    End Sub

    Private Sub btnNuovaRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaRicerca.Click
        AzzeraCampi()
    End Sub
    ''' <summary>
    ''' Resets the form for a new search. It also disables the release button and empties the lines
    ''' grid.
    ''' </summary>
    Private Sub AzzeraCampi()
        Dim text1 As New TextEdit
        ' Controls.OfType reaches only the TextEdit controls placed directly in each group box,
        ' not controls nested inside other containers.
        For Each text1 In grpRicerca.Controls.OfType(Of TextEdit)
            text1.Text = ""
        Next
        For Each text1 In grpMedico.Controls.OfType(Of TextEdit)
            text1.Text = ""
        Next
        For Each text1 In grpPaziente.Controls.OfType(Of TextEdit)
            text1.Text = ""
        Next
        For Each text1 In grpRicetta.Controls.OfType(Of TextEdit)
            text1.Text = ""
        Next
        txtDiagnosi.Text = ""
        ' A SelectedIndex of -1 leaves the process combo with no selection.
        cmbprocesso.SelectedIndex = -1
        cmdRilascioPresaInCarico.Enabled = False
        gridVista.DataSource = Nothing
        ' The prefix is restored after the clear, so the operator only types the number. Because
        ' the prefix starts with 1500, PresaInCarico uses the tariff join on CodCatalogoPrescr.
        txtPrecodiceRicetta.Text = "1500A"
        txtNumRicetta.Focus()
    End Sub

    ''' <summary>
    ''' Loads the structure data only for users of type 2 who have a company id. A failed connection
    ''' test closes the form before the combo is filled.
    ''' </summary>
    Private Sub XfrmPresaInCarico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then Leggi_Struttura(Utente.IdAzienda)
        If TestConnessione() = False Then Me.Close() : Exit Sub
        ' The combo shows DescProcesso and uses CodProcesso as its value. That value is what the
        ' integer process state is later matched against through SelectedValue.
        LoadCombo(cmbprocesso, "Processi", "Select * From tabStatoProcesso order by CodProcesso", "DescProcesso", "CodProcesso")
        cmbprocesso.SelectedIndex = -1
        txtNumRicetta.Focus()
    End Sub

    ''' <summary>
    ''' Takes the prescription in charge with the service operation given by Modalita, 1 from the
    ''' main button and 6 from the second button, and saves it. The web call runs first and outside
    ''' any transaction. Then the header insert, the patient rows, the delete-and-reinsert of the
    ''' lines and the tariff update all run on cn inside one transaction, while the ISTAT, doctor
    ''' and exemption lookups use their own connections. At the end the form closes unless the save
    ''' raised an error, and that includes result codes that save nothing.
    ''' </summary>
    Private Sub PresaInCarico(ByVal Modalita As Integer)
        ' Without a VAT number for the structure nothing is sent and the form stays open.
        ' Struttura is filled at load only for users of type 2.
        If Struttura.PIvaStruttura = "" Then Base.Framework.Messaggi.Critico("Nessuna struttura Selezionata", "Messaggio...") : Exit Sub
        Dim tr As SqlTransaction
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cnLeggi As New SqlConnection(GetConnectionString)
        Dim strSql As String = ""
        Dim comm As New SqlCommand
        Dim rd As SqlDataReader
        ' Errore stays 0 unless the save's Catch runs, and only a value of 0 lets the form close
        ' at the end.
        Dim Errore As Integer = 0
        Dim splSogei(2) As String
        Dim splDiagn(4) As String
        Dim FlagIssueIt As String = ""

        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim delegatetValidateCertificate As System.Net.Security.RemoteCertificateValidationCallback 'declare variable
        If delegatetValidateCertificate Is Nothing Then 'assign value only when it has no value
            delegatetValidateCertificate = _
                New System.Net.Security.RemoteCertificateValidationCallback( _
                    Function(se As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, _
                        chain As System.Security.Cryptography.X509Certificates.X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None)
        End If
        'Assign callback function for validating HTTPS certificates
        System.Net.ServicePointManager.ServerCertificateValidationCallback = delegatetValidateCertificate

        ' DateComp is reused for every date converted below, in the header and in each line.
        Dim DateComp As Date

        Dim ws As New demVisualizzaErogato.VisualizzaErogatoRichiesta
        ws.codiceRegioneErogatore = Struttura.CodRegione
        ws.codiceAslErogatore = Struttura.CodASL
        ws.codiceSsaErogatore = Struttura.CodSSA
        ws.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        ws.cfAssistito = CifraPinCode(txtCodFiscPaziente.Text)
        ws.nre = txtPrecodiceRicetta.Text & txtNumRicetta.Text
        ' Modalita becomes the operation code, so mode 1 sends "1" and mode 6 sends "6".
        ws.tipoOperazione = Modalita.ToString
        Dim binding As New BasicHttpBinding
        With binding
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(sEndPointVisualizzaErogato)
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With
        Dim endPoint As EndpointAddress
        Try
            endPoint = New EndpointAddress(sEndPointVisualizzaErogato)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Base.Framework.Messaggi.Errore(ex.Message, "Connessione al Server")
            Exit Sub
        End Try

        Dim servizio As New demVisualizzaErogato.visualizzaErogatoPTClient(binding, endPoint)
        servizio.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
        Dim ris As demVisualizzaErogato.VisualizzaErogatoRicevuta
        Try
            ' The client is closed in Finally right after the call, so the whole reply is already
            ' in ris before any database work starts. A failed call shows the error and exits
            ' without touching the database, and the form stays open.
            ris = servizio.visualizzaErogato(ws)
        Catch ex As Exception
            Base.Framework.Messaggi.Errore("Errore in fase di collegamento al server Sogei" & vbCrLf & ex.Message, "Attenzione!")
            Exit Sub
        Finally
            ChiudiServizio(servizio)
        End Try
        Try
            ' Two connections are opened. cn carries the transaction for every write, and cnLeggi
            ' serves the congruence read after the commit.
            cn.Open()
            cnLeggi.Open()
            tr = cn.BeginTransaction
            If Not ris Is Nothing Then
                ' Codes 0000 and 0001 both save the prescription, and 9999 shows the first error
                ' text. Any other code, or a missing reply, saves nothing, and the form then still
                ' closes.
                Select Case ris.codEsitoVisualizzazione
                    Case "0000", "0001"
                        splSogei = ris.testata1.ToString.Split(";"c)
                        With sRicetta
                            ' The NRE stored is the one sent in the request: prefix plus number as
                            ' typed.
                            .Nre = ws.nre
                            .CfAssistito = CStr(txtCodFiscPaziente.Text)
                            .CfMedico = CStr(IIf(IsNothing(ris.cfMedico1) = True, "", ris.cfMedico1))
                            ' The doctor's surname is the first ";" field of testata1 with bridator
                            ' first 15 characters removed, and the name on the next line is the
                            ' second field minus bridator first 12; a 20-character field keeps bridator last
                            ' 5. A shorter field, or fewer than two fields, makes Remove throw and
                            ' the whole save rolls back.
                            .CognomeMedico = CStr(IIf(Not IsNothing(splSogei(0).ToString.Remove(0, 15)) = True, splSogei(0).ToString.Remove(0, 15), Nothing))
                            .NomeMedico = CStr(IIf(Not IsNothing(splSogei(1).Remove(0, 12)) = True, splSogei(1).Remove(0, 12), Nothing))
                            ' If dataCompilazione is Nothing, CDate(Nothing) gives the default
                            ' Date, with year 1, which the insert later writes as Null.
                            .dataCompilazione = CDate(IIf(Not IsNothing(ris.dataCompilazione) = True, ris.dataCompilazione, Nothing))
                            ' A Date is a value type, so IsNothing on it is always False and
                            ' DataSpedizione is always copied.
                            .dataSpedizione = CDate(IIf(Not IsNothing(DataSpedizione) = True, DataSpedizione, Nothing))
                            .codAutenticazioneErogatore = CStr(IIf(Not IsNothing(ris.codAutenticazioneErogatore) = True, ris.codAutenticazioneErogatore, Nothing))
                            .codAutenticazioneMedico = CStr(IIf(Not IsNothing(ris.codAutenticazioneMedico) = True, ris.codAutenticazioneMedico, Nothing))
                            .codEseNaz = CStr(IIf(Not IsNothing(ris.codEseNaz) = True, ris.codEseNaz, ""))
                            .codEsenzione = CStr(IIf(Not IsNothing(ris.codEsenzione) = True, ris.codEsenzione, ""))
                            .diagnosi = CStr(IIf(Not IsNothing(ris.descrizioneDiagnosi) = True, ris.descrizioneDiagnosi, ""))
                            .statoProcesso = CStr(IIf(Not IsNothing(ris.statoProcesso) = True, ris.statoProcesso, 0))
                            ' The service's quotaFissa and franchigia are replaced before the
                            ' insert, either by the structure amounts or by CTRL_Esenzione, so
                            ' these copies are never stored.
                            .quotaFissa = CStr(IIf(Not IsNothing(ris.quotaFissa) = True, ris.quotaFissa, 0))
                            .Franchigia = CStr(IIf(Not IsNothing(ris.franchigia) = True, ris.franchigia, 0))
                            .prescrizioneFruita = CStr(IIf(Not IsNothing(ris.prescrizioneFruita) = True, ris.prescrizioneFruita, Nothing))
                            .tipoErogazioneSpec = CStr(IIf(Not IsNothing(ris.tipoErogazioneSpec) = True, ris.tipoErogazioneSpec, Nothing))
                            .codEsitoVisualizzazione = CStr(IIf(Not IsNothing(ris.codEsitoVisualizzazione) = True, ris.codEsitoVisualizzazione, Nothing))
                            .codASL = CStr(IIf(Not IsNothing(ris.codASLAo) = True, ris.codASLAo, ""))
                            ' A missing priority class defaults to P. The insert below keeps only
                            ' a one-letter U, B, P or D.
                            .classePriorita = CStr(IIf(Not IsNothing(ris.classePriorita) = True, ris.classePriorita, "P"))
                            .CodiceDiagnosiPrincipale = CStr(IIf(Not IsNothing(ris.codDiagnosi) = True, ris.codDiagnosi, ""))
                            ' Every prescription taken in here is stored as type E. The doctor
                            ' code and the ISTAT code start empty, so the lookups below decide
                            ' them.
                            .TipoRicetta = "E"
                            .CodiceMedicoASL = ""
                            .CodIstat = ""
                            ' Without an ASL code, the Comuni picker is shown again until a choice
                            ' sets CodIstat or the picker is closed without a choice. With an ASL
                            ' code, the first matching row is taken.
                            If sRicetta.codASL.Trim = "" Then
                                Do
                                    RilevaCodiceISTAT(1)
                                Loop While sRicetta.CodIstat = "" AndAlso RigaGriglia(0) <> "0"
                            Else
                                RilevaCodiceISTAT(2)
                            End If
                            ' Runs after the ISTAT step and sets only CodiceMedicoASL, which is
                            ' appended near the end of the value list.
                            CTRL_CodiceASLMedico()

                        End With
                        ' The value list must follow this 29-column order exactly. It is built
                        ' over many steps, including the exemption lookup in the middle, and is
                        ' closed only by the operator id and CURRENT_TIMESTAMP.
                        strSql = "INSERT INTO [RicetteErogate]([IdErogatore],[Nre],[CfAssistito],[CognomeMedico],[NomeMedico],[CfMedico],[codASL],[diagnosi],[statoProcesso],[prescrizioneFruita],"
                        strSql = strSql & " [tipoErogazioneSpec],[quotaFissa],[Franchigia],[dataCompilazione],[dataSpedizione],[codAutenticazioneMedico],[codAutenticazioneErogatore],[codEsitoVisualizzazione],"
                        strSql = strSql & " [codEseNaz],[NonACaricoSSN],[codEsenzione],[classePriorita],[InviatoFileC],[CodMedicoASL],[TipoRicetta],[codISTAT],[CodiceIDC9],[IdOperatorePresaInCarico],[DataPresaInCarico]) Values("
                        strSql = strSql & CStr(Struttura.IdStruttura) & ","
                        strSql = strSql & "'" & sRicetta.Nre.Replace("'", "''") & "',"
                        strSql = strSql & "'" & sRicetta.CfAssistito.Replace("'", "''") & "',"
                        strSql = strSql & "'" & sRicetta.CognomeMedico.Replace("'", "''") & "',"
                        strSql = strSql & "'" & sRicetta.NomeMedico.Replace("'", "''") & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.CfMedico) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.codASL) & "',"
                        strSql = strSql & "'" & sRicetta.diagnosi.Replace("'", "''") & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.statoProcesso) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.prescrizioneFruita) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.tipoErogazioneSpec) & "',"
                        ' Esenzione is a shared record. It is reset here so that an exemption code
                        ' with no matching row yields a quota of 0 and no franchise, instead of
                        ' values left over from an earlier prescription.
                        With Esenzione
                            .IdEsenzione = 0
                            .Ticket = False
                            .Codice = ""
                            .Quota = 0
                        End With
                        ' The structure's fixed quota and franchise come first. A non-empty
                        ' exemption code then lets CTRL_Esenzione override both before they are
                        ' written.
                        sRicetta.quotaFissa = Struttura.ImportoQuotaFissa
                        sRicetta.Franchigia = Struttura.ImportoFranchigia
                        If sRicetta.codEsenzione.Trim <> "" Then
                            CTRL_Esenzione()
                        End If

                        strSql += ScriviDecimale(sRicetta.quotaFissa) & "," & ScriviDecimale(sRicetta.Franchigia) & ","

                        ' Dates are written as yyyyMMdd, which SQL Server reads the same way under
                        ' any language setting. A year of 2001 or earlier is stored as Null:
                        ' 2001-12-31 gives Null, while 2002-01-01 gives '20020101'.
                        If IsNothing(sRicetta.dataCompilazione) Then
                            strSql = strSql & "Null,"
                        Else
                            DateComp = sRicetta.dataCompilazione
                            If DateComp.Year > 2001 Then
                                strSql = strSql & "'" & DateComp.ToString("yyyyMMdd") & "',"
                            Else
                                strSql = strSql & "Null,"
                            End If
                        End If
                        ' This IsNothing test on a Date never succeeds, so only the year rule
                        ' decides, and an unset shipping date with year 1 becomes Null.
                        If IsNothing(DataSpedizione) Then
                            strSql = strSql & "Null,"
                        Else
                            If DataSpedizione.Year > 2001 Then
                                strSql = strSql & "'" & DataSpedizione.ToString("yyyyMMdd") & "',"
                            Else
                                strSql = strSql & "Null,"
                            End If
                        End If
                        strSql = strSql & "'" & TestoSql(sRicetta.codAutenticazioneMedico) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.codAutenticazioneErogatore) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.codEsitoVisualizzazione) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.codEseNaz) & "',"
                        ' Modalita is compared with a string and VB converts it. Mode 1 writes 0
                        ' and mode 6 writes 1 into NonACaricoSSN.
                        If Modalita = "1" Then
                            strSql = strSql & "0,"
                        ElseIf Modalita = "6" Then
                            strSql = strSql & "1,"
                        End If
                        strSql = strSql & "'" & TestoSql(sRicetta.codEsenzione) & "',"


                        ' The letter is matched case-insensitively but written as received: "u" is
                        ' stored as u, while "X" or the two-letter "UB" become P.
                        If sRicetta.classePriorita.Length = 1 Then
                            Select Case UCase(sRicetta.classePriorita)
                                Case "U"
                                    strSql = strSql & "'" & sRicetta.classePriorita & "'"
                                Case "B"
                                    strSql = strSql & "'" & sRicetta.classePriorita & "'"
                                Case "P"
                                    strSql = strSql & "'" & sRicetta.classePriorita & "'"
                                Case "D"
                                    strSql = strSql & "'" & sRicetta.classePriorita & "'"
                                Case Else
                                    strSql = strSql & "'P'"
                            End Select
                        Else
                            strSql = strSql & "'P'"
                        End If
                        strSql = strSql & ",0,"
                        strSql = strSql & "'" & TestoSql(sRicetta.CodiceMedicoASL) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.TipoRicetta) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.CodIstat) & "',"
                        strSql = strSql & "'" & TestoSql(sRicetta.CodiceDiagnosiPrincipale) & "',"
                        ' InviatoFileC is written as 0 above; the operator and the time of the take-in
                        ' close the row.
                        strSql = strSql & Utente.idUtente.ToString & ",CURRENT_TIMESTAMP)"
                        ' This is the first write of the transaction. Any failure from here to the
                        ' commit jumps to the Catch, and nothing is kept.
                        EseguiComandoSql(cn, strSql, tr)
                        ' CodFisc comes from the text box, not from the service reply, and
                        ' SalvaPaziente looks the patient up by this value.
                        Paziente.CodFisc = txtCodFiscPaziente.Text
                        If Not ris.oscuramDati Is Nothing Then
                            ' With oscuramDati set, the name loses bridator last 11 characters and
                            ' every "*" becomes a space, so a 30-character value keeps 19. The
                            ' trimmed name must be at least 11 characters long. The address is not
                            ' read in this branch.
                            Paziente.Nominativo = CStr(IIf(Not IsNothing(ris.cognNome) = True, Replace(Mid(ris.cognNome.Trim, 1, ris.cognNome.Trim.Length - 11), "*", " "), Nothing))
                        ElseIf ris.oscuramDati Is Nothing Then

                            Paziente.Nominativo = CStr(IIf(Not IsNothing(ris.cognNome) = True, ris.cognNome, Nothing))
                            ' Without obscuring, the address must contain at least four
                            ' |-separated fields, or the indexing throws and the whole save rolls
                            ' back. A blank postcode, town or province defaults to 80100, NAPOLI
                            ' or NA.
                            splDiagn = ris.indirizzo.Split("|"c)
                            With Paziente
                                .Indirizzo = CStr(splDiagn(0))
                                .Cap = CStr(IIf(splDiagn(1).Trim = "" Or IsNothing(splDiagn(1)) = True, "80100", splDiagn(1).Trim))
                                .Localita = CStr(IIf(splDiagn(2).Trim = "" Or IsNothing(splDiagn(2)) = True, "NAPOLI", splDiagn(2).Trim))
                                .Pr = CStr(IIf(splDiagn(3).Trim = "" Or IsNothing(splDiagn(3)) = True, "NA", splDiagn(3).Trim))
                                ' A numeric town is taken as an ISTAT code and replaced by the
                                ' name of the matching Comune. With no match, the town is left
                                ' empty.
                                If IsNumeric(.Localita) = True Then
                                    RilevaCodiceISTAT(3)
                                End If
                            End With

                        End If

                        ' Runs after Paziente has been completed by either branch above, so the
                        ' new patient row gets the name and address chosen there.
                        SalvaPaziente(cn, tr)
                        ' CInt turns the process state into the combo's Integer key, so "02"
                        ' selects 2.
                        cmbprocesso.SelectedValue = IIf(Not IsNothing(ris.statoProcesso) = True, CInt(ris.statoProcesso), 0)
                        ' All existing lines for this NRE are deleted before reinsertion, so
                        ' taking in the same NRE again leaves only the lines of this reply.
                        EseguiComandoSql(cn, "Delete from [RicetteErogateDett] Where nre='" & sRicetta.Nre.Replace("'", "''") & "'", tr)
                        '''  ******   INSERIMENTO DEL DETTAGLIO PRESTAZIONI DELLA RICETTA    *******
                        For g As Long = 0 To ris.ElencoDettagliPrescrVisualErogato.Count - 1
                            ' One row per prescribed item. codProdPrest fills both the prescribed
                            ' and the dispensed code, quantita fills both quantities, and
                            ' codCatalogoPrescr fills both catalogue columns, until the tariff
                            ' update below may replace the dispensed ones.
                            strSql = "INSERT INTO [RicetteErogateDett] ([Nre],[statoPresc],[codProdPrest],[codProdPrestErog],[descrProdPrestErog],[codbranca],[prezzo],[qtaErogata],[qtaDaErogare],[dataIniErog],[dataFineErog],"
                            strSql = strSql & " [prezzoRimborso],[codPresidio],[codReparto],[codCatalogoPrescr],[tipoAcceso],[codNomenclNaz],[codCatalogoErog],[garanziaTempiMax],[dataPrenotazione],[numeroNota],[flagErog] ,[codGruppoEquival],[descrTestLiberoNote],[InviatoFileC],[CodiceIDC9],[TipoVisita])"
                            strSql = strSql & " Values("
                            strSql = strSql & "'" & sRicetta.Nre.Replace("'", "''") & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).statoPresc) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codProdPrest) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codProdPrest) & "',"
                            strSql = strSql & "'" & ris.ElencoDettagliPrescrVisualErogato(g).descrProdPrest.Replace("'", "''") & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codBranca) & "',"
                            ' A missing price is written as 0. Otherwise the text from
                            ' ScriviDecimale is quoted and converted by SQL Server.
                            If IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).prezzo) = True Then
                                strSql = strSql & "0,"
                            Else
                                strSql += "'" & ScriviDecimale(ris.ElencoDettagliPrescrVisualErogato(g).prezzo) & "',"
                            End If
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).quantita) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).quantita) & "',"
                            If IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).dataIniErog) = True Then
                                strSql = strSql & "Null,"
                            Else
                                DateComp = ris.ElencoDettagliPrescrVisualErogato(g).dataIniErog
                                If DateComp.Year > 2001 Then
                                    strSql = strSql & "'" & DateComp.ToString("yyyyMMdd HH:mm:ss") & "',"
                                Else
                                    strSql = strSql & "Null,"
                                End If
                            End If
                            ' dataFineErog is always Null at take-in.
                            strSql = strSql & "Null,"
                            If IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).prezzoRimborso) = True Then
                                strSql = strSql & "0,"
                            Else
                                strSql += "'" & ScriviDecimale(ris.ElencoDettagliPrescrVisualErogato(g).prezzoRimborso) & "',"
                            End If
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codPresidio) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codReparto) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codCatalogoPrescr) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).tipoAccesso) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codNomenclNaz) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codCatalogoPrescr) & "',"
                            ' A missing garanziaTempiMax defaults to '1'. Otherwise Val keeps the
                            ' leading number, so "2" stays 2 and non-numeric text becomes 0.
                            If IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).garanziaTempiMax) = True Then
                                strSql = strSql & "'1',"
                            Else
                                strSql = strSql & "'" & Val(ris.ElencoDettagliPrescrVisualErogato(g).garanziaTempiMax).ToString & "',"
                            End If
                            If IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).dataPrenotazione) = True Then
                                strSql = strSql & "Null,"
                            Else
                                DateComp = ris.ElencoDettagliPrescrVisualErogato(g).dataPrenotazione
                                If DateComp.Year > 2001 Then
                                    strSql = strSql & "'" & DateComp.ToString("yyyyMMdd HH:mm:ss") & "',"
                                Else
                                    strSql = strSql & "Null,"
                                End If
                            End If
                            If Not IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).numeroNota) Then
                                strSql = strSql & "'" & ris.ElencoDettagliPrescrVisualErogato(g).numeroNota.Replace("'", "''") & "',"
                            Else
                                strSql = strSql & "'',"
                            End If
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).flagErog) & "',"
                            strSql = strSql & "'" & TestoSql(ris.ElencoDettagliPrescrVisualErogato(g).codGruppoEquival) & "',"
                            If IsNothing(ris.ElencoDettagliPrescrVisualErogato(g).descrTestoLiberoNote) = True Then
                                ' The note text is followed by InviatoFileC 0 and the main
                                ' diagnosis code, which is repeated on every line.
                                strSql = strSql & "'',0,'" & TestoSql(sRicetta.CodiceDiagnosiPrincipale) & "',"
                            Else
                                strSql = strSql & "'" & ris.ElencoDettagliPrescrVisualErogato(g).descrTestoLiberoNote.Replace("'", "''") & "',0,'" & TestoSql(sRicetta.CodiceDiagnosiPrincipale) & "',"
                            End If
                            ' TipoVisita is T only when the service sends T. Anything else,
                            ' including Nothing, which VB compares as an empty string, gives A.
                            strSql = strSql & "'" & IIf(ris.tipoVisita <> "T", "A", "T").ToString & "')"
                            EseguiComandoSql(cn, strSql, tr)
                        Next
                        ' NREs starting with 1500 match tariffs on the catalogue code and keep
                        ' their dispensed codes. Other NREs match on the national nomenclature
                        ' code and also take the catalogue code and the national code from
                        ' Tariffe. In both cases, price and GrpEsa come from Tariffe, and the
                        ' branch is 26 for the national codes 89.01 and 89.7 and the structure's
                        ' CodiceBranca otherwise. Lines with no tariff row keep their inserted
                        ' values.
                        If Mid(sRicetta.Nre, 1, 4) = "1500" Then
                            strSql = "UPDATE [RicetteErogateDett] SET [RicetteErogateDett].CodBranca=(case when (Tariffe.codesanazionale<>'89.01' And Tariffe.codesanazionale<>'89.7') then '" & Struttura.CodiceBranca & "' else '26' end) ,[RicetteErogateDett].Prezzo=Tariffe.valtar,[RicetteErogateDett].GrpEsa=Tariffe.grpesa"
                            strSql = strSql & " FROM [RicetteErogateDett] INNER JOIN Tariffe ON [RicetteErogateDett].CodCatalogoPrescr=Tariffe.codesa"
                            strSql = strSql & " Where RicetteErogateDett.Nre='" & sRicetta.Nre.Replace("'", "''") & "'"
                        Else
                            strSql = "UPDATE [RicetteErogateDett] SET [RicetteErogateDett].CodBranca=(case when (Tariffe.codesanazionale<>'89.01' And Tariffe.codesanazionale<>'89.7') then '" & Struttura.CodiceBranca & "' else '26' end),[RicetteErogateDett].Prezzo=Tariffe.valtar,[RicetteErogateDett].GrpEsa=Tariffe.grpesa,"
                            strSql = strSql & "[RicetteErogateDett].codCatalogoErog=Tariffe.codesa,[RicetteErogateDett].codProdPrestErog=Tariffe.codesanazionale"
                            strSql = strSql & " FROM [RicetteErogateDett] INNER JOIN Tariffe ON [RicetteErogateDett].[codNomenclNaz]=Tariffe.codesanazionale"
                            strSql = strSql & " Where RicetteErogateDett.Nre='" & sRicetta.Nre.Replace("'", "''") & "'"
                        End If
                        EseguiComandoSql(cn, strSql, tr)
                        ' The commit ends the transaction. The check below only warns and cannot
                        ' undo the save.
                        tr.Commit()
                        cmdRilascioPresaInCarico.Enabled = True
                        ' The national exemption code, with LAR and | removed, is used as the
                        ' pathology code for the check.
                        FlagIssueIt = sRicetta.codEseNaz
                        '--- in questo codice inserisco un controllo sulla congruenza tra diagnosi e prestazioni
                        FlagIssueIt = FlagIssueIt.Replace("LAR", "")
                        FlagIssueIt = FlagIssueIt.Replace("|", "")
                        ' The code is cleared only when bridator length is outside 3..4 and it is not
                        ' numeric. "LAR|123" becomes "123" and is kept, "AB" is cleared, and
                        ' "12345" is kept because it is numeric.
                        If (FlagIssueIt.Length < 3 Or FlagIssueIt.Length > 4) And Not IsNumeric(FlagIssueIt) Then FlagIssueIt = ""
                        If FlagIssueIt <> "" Then
                            ' Lists the EsamiEseguibili rows for that pathology whose codesame is
                            ' not among the Tariffe national codes reached from this NRE's lines.
                            strSql = " Select EsamiEseguibili.DescrizioneEsame from EsamiEseguibili where CodPatologia='" & FlagIssueIt.Replace("'", "''") & "' And codesame  NOT in ("
                            strSql = strSql & " Select Tariffe.codesanazionale FROM [RicetteErogate]"
                            strSql = strSql & " INNER JOIN RicetteErogateDett On [RicetteErogate].NRE=RicetteErogateDett.NRE"
                            strSql = strSql & " INNER JOIN Tariffe On [RicetteErogateDett].CodCatalogoPrescr=Tariffe.codesa"
                            strSql = strSql & " Where RicetteErogateDett.Nre='" & sRicetta.Nre.Replace("'", "''") & "')"
                            Dim testo As String = ""
                            Try
                                ' Runs on cnLeggi after the commit, so it sees the committed rows.
                                ' A CommandTimeout of 0 means no time limit, and any error is
                                ' swallowed, which skips the warning.
                                comm.Connection = cnLeggi
                                comm.CommandText = strSql
                                comm.CommandType = CommandType.Text
                                comm.CommandTimeout = 0
                                rd = comm.ExecuteReader
                                Do While rd.Read
                                    testo = testo & rd("DescrizioneEsame").ToString & vbCrLf
                                Loop
                                rd.Close()
                                If testo.Trim.Length > 0 Then
                                    Base.Framework.Messaggi.Avviso("La ricetta contiene i seguenti esami non congruenti: " & vbCrLf & testo, "Attenzione...")
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    Case "9999"
                        ' No save happens here, and Errore is still 0, so the form closes after
                        ' this message.
                        Base.Framework.Messaggi.Critico(ris.ElencoErroriRicette(0).esito, "Messaggio...")
                End Select
            End If
        Catch ex As Exception
            ' Any exception after BeginTransaction rolls back the prescription, bridator lines and the
            ' patient rows together, and leaves the form open.
            If tr IsNot Nothing Then tr.Rollback()
            Errore = 1
            Base.Framework.Messaggi.Errore("Errore in fase di salvataggio ricetta" & vbCrLf & ex.Message, "Messaggio...")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            If cnLeggi.State = ConnectionState.Open Then cnLeggi.Close()
        End Try
        ' Clears the process-wide callback set at the start, on every path that gets past the web
        ' call.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing
        ' When the data is obscured, the patient data is requested again with operation 4 and
        ' shown. This happens after the save has committed or rolled back.
        If Not ris.oscuramDati Is Nothing Then
            CaricaDati_Pazienti()
        End If
        If Errore = 0 Then Me.Close()
    End Sub
    ''' <summary>
    ''' Sets sRicetta's quota and franchise from the active Esenzioni row for the prescription's
    ''' exemption code. It uses its own connection, outside the caller's transaction.
    ''' </summary>
    Private Sub CTRL_Esenzione()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim comm As New SqlCommand
        Dim rd As SqlDataReader
        Dim strsql As String = ""
        Try
            cn.Open()
            strsql = "Select * From Esenzioni Where Obsoleto=0 And Codice='" & sRicetta.codEsenzione.Replace("'", "''") & "'"
            comm.Connection = cn
            comm.CommandText = strsql
            comm.CommandType = CommandType.Text
            rd = comm.ExecuteReader
            Do While rd.Read
                With Esenzione
                    .IdEsenzione = CLng(rd("IdEsenzione"))
                    .Ticket = CBool(rd("Ticket"))
                    .Codice = CStr(rd("Codice"))
                    ' For example, a QNazionale of 10 and a QRegionale of 5 give a quota of 15.
                    ' When several rows match, the last row read wins.
                    .Quota = CDec(rd("QNazionale") + rd("QRegionale"))
                End With
            Loop
            ' This runs even when no row matched. Because the caller reset Esenzione, that case
            ' gives a quota of 0 and a franchise of 0.
            sRicetta.quotaFissa = Esenzione.Quota
            ' A Ticket exemption keeps the structure's franchise; otherwise the franchise is 0.
            If Esenzione.Ticket = True Then
                sRicetta.Franchigia = CStr(Struttura.ImportoFranchigia)
            Else
                sRicetta.Franchigia = 0
            End If
        Catch ex As Exception
            ' The error is shown but not rethrown, so the save continues with whatever amounts
            ' were set before the failure.
            Base.Framework.Messaggi.Errore("Errore in fase di lettura esenzioni" & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the doctor's code from the active MediciASL row that matches the doctor's fiscal
    ''' code: CodMed padded to six digits, followed by ChkMed as one digit. For example, 1234 and 5
    ''' give 0012345. When several rows match, the last one wins. With no match, or after a
    ''' swallowed error, the code becomes 999999.
    ''' </summary>
    Private Sub CTRL_CodiceASLMedico()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim comm As New SqlCommand
        Dim rd As SqlDataReader
        If sRicetta.CfMedico.Trim = "" Then sRicetta.CodiceMedicoASL = ""
        Try
            cn.Open()
            comm.Connection = cn
            ' Because of the isnull, an empty doctor fiscal code matches the rows whose CodFisc is
            ' null or empty.
            comm.CommandText = "Select * From MediciASL Where Obsoleto=0 And isnull(CodFisc,'')='" & sRicetta.CfMedico.Replace("'", "''") & "'"
            comm.CommandType = CommandType.Text
            rd = comm.ExecuteReader
            Do While rd.Read
                sRicetta.CodiceMedicoASL = String.Format("{0:000000}", rd("CodMed")) & String.Format("{0:0}", rd("ChkMed"))
            Loop
        Catch ex As Exception

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
        If sRicetta.CodiceMedicoASL = "" Then sRicetta.CodiceMedicoASL = "999999"
    End Sub
    ''' <summary>
    ''' This writes within the caller's transaction. Errors are shown and then rethrown, so the
    ''' caller rolls back the prescription together with the patient rows.
    ''' </summary>
    Private Sub SalvaPaziente(ByVal cn As SqlConnection, ByVal tr As SqlTransaction)
        Dim strSql As String = ""
        Try
            ' A patient already present in Pazienti with this fiscal code is left as it is:
            ' neither the patient nor the clinical record is updated.
            If EseguiScalarSql(cn, "SELECT isnull(COUNT(*),0) From Pazienti Where CFPaziente='" & Paziente.CodFisc.ToString.Replace("'", "''") & "'", tr) = 0 Then
                strSql = "INSERT INTO [Pazienti]([Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[Obsoleto])"
                strSql = strSql & " Values("
                strSql = strSql & ValQ(Paziente.Nominativo, Tipo_Campo.Testo) & ","
                strSql = strSql & ValQ(Paziente.Indirizzo, Tipo_Campo.Testo) & ","
                strSql = strSql & ValQ(Paziente.Cap, Tipo_Campo.Testo) & ","
                strSql = strSql & ValQ(Paziente.Localita, Tipo_Campo.Testo) & ","
                strSql = strSql & ValQ(Paziente.Pr, Tipo_Campo.Testo) & ","
                strSql = strSql & ValQ(Paziente.CodFisc, Tipo_Campo.Testo) & ","
                strSql = strSql & "0)"
                EseguiComandoSql(cn, strSql, tr)

                ' A clinical record is created only together with a new patient. Weight and height
                ' start at 0, and every text and tooth field starts empty.
                strSql = "INSERT INTO [CartellaClinica_Anagrafica]([IdErogatore],[CfPaziente],[DataCreazione],[Peso],[Altezza],[GruppoSanguigno],[PressioneArteriosa],[FrequenzaCardiaca],[ASL],[Disfunzioni],"
                strSql = strSql & " [Protesi],[Handicap],[Interventi],[Vaccinazioni],[Infettive],[Patologie],[Terapia1],[Farmaci],[Allergie],[Raccomandazioni],"
                strSql = strSql & " [Terapia2],[Terapia3],[Terapia4],[Terapia5],[Terapia6],Diagnosi,AnamnesiFamiliare,"
                strSql = strSql & " [Dente11],[Dente12],[Dente13],[Dente14],[Dente15],[Dente16],[Dente17],[Dente18],"
                strSql = strSql & " [Dente21],[Dente22],[Dente23],[Dente24],[Dente25],[Dente26],[Dente27],[Dente28],"
                strSql = strSql & " [Dente31],[Dente32],[Dente33],[Dente34],[Dente35],[Dente36],[Dente37],[Dente38],"
                strSql = strSql & " [Dente41],[Dente42],[Dente43],[Dente44],[Dente45],[Dente46],[Dente47],[Dente48],"
                strSql = strSql & " [PercorsoImmagini]) Values("
                strSql = strSql & CStr(Struttura.IdStruttura) & ","
                strSql = strSql & ValQ(Paziente.CodFisc, Tipo_Campo.Testo) & ","
                strSql = strSql & "current_timestamp,0,0,'','','','','','','','','','','','','','','','','','','','','','','',"
                strSql = strSql & "'','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','',"
                ' The folder is created on disk immediately and is not removed if the transaction
                ' later rolls back. With no document path configured, PercorsoImmagini is stored
                ' empty.
                If PercorsoDocCartella <> "" Then
                    strSql = strSql & ValQ(PercorsoDocCartella & "\" & Paziente.CodFisc, Tipo_Campo.Testo)
                    System.IO.Directory.CreateDirectory(PercorsoDocCartella & "\" & Paziente.CodFisc)
                Else
                    strSql = strSql & "''"
                End If
                strSql = strSql & ");"
                EseguiComandoSql(cn, strSql, tr)
            End If
        Catch ex As Exception
            Base.Framework.Messaggi.Errore("Errore in fase di salvataggio paziente" & vbCrLf & ex.Message, "Attenzione!")
            Throw
        End Try
    End Sub
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the shared sRicetta and Paziente records into the form and reloads the lines grid.
    ''' The exemption box shows codEseNaz, not codEsenzione, and Val turns the process state into
    ''' the combo key, so "02" becomes 2.
    ''' </summary>
    Private Sub VisualizzaDatiRicetta()
        With sRicetta
            txtCodFiscMedico.Text = .CfMedico
            txtCognomeMedico.Text = .CognomeMedico
            txtNomeMedico.Text = .NomeMedico
            txtDatacompilazione.Text = CStr(.dataCompilazione)
            txtASL.Text = .codASL
            txtCodEsenzione.Text = .codEseNaz
            txtDiagnosi.Text = .diagnosi
            txtNome.Text = Paziente.Nominativo
            txtIndirizzo.Text = Paziente.Indirizzo
            txtCap.Text = Paziente.Cap
            txtLocalita.Text = Paziente.Localita
            txtPr.Text = Paziente.Pr
            cmbprocesso.SelectedValue = Val(.statoProcesso)
            CaricaGrigliaPrestazioni()
        End With
    End Sub
    ''' <summary>
    ''' Fills the grid with this NRE's lines, renaming statoPresc, codCatalogoErog and
    ''' descrProdPrestErog for display. The adapter opens and closes the connection itself. Errors
    ''' are shown, and the grid keeps its previous source.
    ''' </summary>
    Private Sub CaricaGrigliaPrestazioni()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim str As String = ""
        str = "SELECT [idDettaglio] ,[statoPresc] as statoPrescrizione,[codProdPrestErog],[codCatalogoErog] as codiceesame,[descrProdPrestErog] as descrizioneesame,[codbranca],[Prezzo] ,[qtaErogata]"
        str = str & "FROM [RicetteErogateDett]"
        str = str & " Where Nre='" & sRicetta.Nre.Replace("'", "''") & "'"
        Try
            Dim dsGriglia As New DataSet
            Dim da As New SqlDataAdapter(str, cn)
            da.Fill(dsGriglia, "griglia")
            Me.gridVista.DataSource = dsGriglia.Tables("griglia")
        Catch ex As Exception
            Base.Framework.Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' Releases the prescription with operation 3, using the same request setup as the take-in.
    ''' Only code 0000 deletes the local header and lines through EliminaRicetta and then shows the
    ''' code. Code 9999 shows the first error text, and any other code does nothing. Friend access
    ''' lets other code in the assembly call it.
    ''' </summary>
    Friend Sub RilascioRicettaInCarico()
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim delegatetValidateCertificate As System.Net.Security.RemoteCertificateValidationCallback 'declare variable
        If delegatetValidateCertificate Is Nothing Then 'assign value only when it has no value
            delegatetValidateCertificate = _
                New System.Net.Security.RemoteCertificateValidationCallback( _
                    Function(se As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, _
                        chain As System.Security.Cryptography.X509Certificates.X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None)
        End If
        'Assign callback function for validating HTTPS certificates
        System.Net.ServicePointManager.ServerCertificateValidationCallback = delegatetValidateCertificate

        Dim ws As New demVisualizzaErogato.VisualizzaErogatoRichiesta
        ws.codiceRegioneErogatore = Struttura.CodRegione
        ws.codiceAslErogatore = Struttura.CodASL
        ws.codiceSsaErogatore = Struttura.CodSSA
        ws.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        ws.cfAssistito = CifraPinCode(txtCodFiscPaziente.Text)
        ws.nre = txtPrecodiceRicetta.Text & txtNumRicetta.Text
        ws.tipoOperazione = 3
        Dim binding As New BasicHttpBinding
        With binding
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(sEndPointVisualizzaErogato)
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With
        Dim endPoint As EndpointAddress
        Try
            endPoint = New EndpointAddress(sEndPointVisualizzaErogato)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Base.Framework.Messaggi.Errore(ex.Message, "Connessione al Server")
            Exit Sub
        End Try

        Dim servizio As New demVisualizzaErogato.visualizzaErogatoPTClient(binding, endPoint)
        servizio.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
        Dim ris As demVisualizzaErogato.VisualizzaErogatoRicevuta
        Try
            ris = servizio.visualizzaErogato(ws)
        Catch ex As Exception
            Base.Framework.Messaggi.Errore("Errore in fase di collegamento al server Sogei" & vbCrLf & ex.Message, "Attenzione!")
            Exit Sub
        Finally
            ChiudiServizio(servizio)
        End Try
        If Not ris Is Nothing Then
            Select Case ris.codEsitoVisualizzazione
                Case "0000"
                    EliminaRicetta()
                    Base.Framework.Messaggi.Info(ris.codEsitoVisualizzazione, "Messaggio...")
                Case "9999"
                    Base.Framework.Messaggi.Critico(ris.ElencoErroriRicette(0).esito, "Messaggio...")
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Deletes the header and the lines for the NRE built from the text boxes, sending both DELETE
    ''' statements as one batch without a transaction, and then clears the form. On an error the
    ''' form keeps its values.
    ''' </summary>
    Private Sub EliminaRicetta()
        Dim strSql As String = ""
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            strSql = "DELETE FROM  [RicetteErogate] WHERE Nre='" & (txtPrecodiceRicetta.Text & txtNumRicetta.Text).Replace("'", "''") & "';"
            strSql = strSql & "DELETE FROM  [RicetteErogateDett] WHERE Nre='" & (txtPrecodiceRicetta.Text & txtNumRicetta.Text).Replace("'", "''") & "';"
            EseguiComandoSql(cn, strSql, Nothing)
            AzzeraCampi()
        Catch ex As Exception
            Base.Framework.Messaggi.Errore("Errore in fase di eliminazione ricetta." & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mode 6 writes NonACaricoSSN as 1. It calls PresaInCarico directly, without the fiscal-code,
    ''' empty-field and duplicate checks of the main button.
    ''' </summary>
    Private Sub cmdPresaIncaricoNoSSN_Click(sender As Object, e As EventArgs) Handles cmdPresaIncaricoNoSSN.Click
        PresaInCarico(6)
    End Sub
    ''' <summary>
    ''' Flag 1 opens a picker over Comuni for the region, and the ASL when known. Flag 2 takes the first CodIstat
    ''' for the ASL and region. Any other value looks up the town name for the ISTAT code in
    ''' Paziente.Localita.
    ''' </summary>
    Private Sub RilevaCodiceISTAT(ByVal Flag As Integer)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim comm As New SqlCommand
        Dim strSelect As String = ""
        Dim codISTAT As String = ""
        If Flag = 1 Then
            strSelect = "SELECT [idComune],[CodReg],[Regione],codASL,DenominazioneASL,CodISTAT,Comune FROM [Comuni]"
            ' The region filter is the first three characters of the NRE; the ASL filter applies
            ' only when the ASL code is known.
            strSelect = strSelect & " Where codReg='" & Mid(sRicetta.Nre, 1, 3).Replace("'", "''") & "'"
            If sRicetta.codASL.Trim <> "" Then strSelect = strSelect & " And codASL='" & sRicetta.codASL.Replace("'", "''") & "'"
            AddColumnsGridRicerca(0, "Cod.Reg.", "CodReg", 70, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            AddColumnsGridRicerca(1, "Regione", "Regione", 130, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            AddColumnsGridRicerca(2, "Cod. ASL", "codASL", 70, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            AddColumnsGridRicerca(3, "Denominazione ALS", "DenominazioneASL", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            AddColumnsGridRicerca(4, "Cod.ISTAT", "CodISTAT", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            AddColumnsGridRicerca(5, "Comune", "Comune", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            ' The Id column has zero width and is not visible.
            AddColumnsGridRicerca(6, "Id", "idComune", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
            frmGriglia.nomefileVisualizzazione = "lstComuni"
            frmGriglia.cnnGriglia = GetConnectionString()
            frmGriglia.queryGriglia = strSelect
            frmGriglia.ShowDialog()
            ' A "0" in RigaGriglia(0) stands for no choice. In the SELECT list, idComune is at
            ' position 0, codASL at 3 and CodISTAT at 5, which matches the indexes read here,
            ' while the display indexes given to AddColumnsGridRicerca differ.
            If RigaGriglia(0) <> "0" Then
                sRicetta.CodIstat = RigaGriglia(5).ToString.Trim
                ' A choice also overwrites codASL with the ASL of the chosen row.
                sRicetta.codASL = RigaGriglia(3).ToString.Trim
            End If
            frmGriglia.Dispose()
        ElseIf Flag = 2 Then
            ' Top 1 without ORDER BY returns one matching row, with no defined choice when several
            ' match. When nothing matches, CodIstat is left empty.
            strSelect = "Select Top 1 CodIstat FROM Comuni WHERE CodASL='" & sRicetta.codASL.Replace("'", "''") & "' And CodReg='" & Mid(sRicetta.Nre, 1, 3).Replace("'", "''") & "'"
            Try
                cn.Open()
                comm.CommandText = strSelect
                comm.CommandType = CommandType.Text
                comm.Connection = cn
                sRicetta.CodIstat = CStr(comm.ExecuteScalar)
            Catch ex As Exception
                Base.Framework.Messaggi.Errore("Errore in fase di lettura codice ISTAT" & vbCrLf & ex.Message, "Attenzione!")
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                comm.Dispose()
                cn.Dispose()
            End Try
        Else
            ' Replaces Localita, which holds an ISTAT code here, with the Comune name. On an
            ' error, Localita keeps the code.
            strSelect = "SELECT Comune FROM [Comuni] Where CodISTAT='" & Paziente.Localita.Replace("'", "''") & "'"
            Try
                cn.Open()
                comm.CommandText = strSelect
                comm.CommandType = CommandType.Text
                comm.Connection = cn
                Paziente.Localita = CStr(comm.ExecuteScalar)
            Catch ex As Exception
                Base.Framework.Messaggi.Errore("Errore in fase di lettura comune da CodiceISTAT" & vbCrLf & ex.Message, "Attenzione!")
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                comm.Dispose()
                cn.Dispose()
            End Try

        End If
    End Sub

End Class
