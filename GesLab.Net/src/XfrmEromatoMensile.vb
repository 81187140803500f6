' Fetches a monthly report and monthly receipts for one chosen facility from two SOAP web
' services, then unpacks and opens the result. The facility comes from the lookup grid, or from
' Load for type 2 users. Both paths call Leggi_Struttura, which fills the shared Struttura; every
' request reads its CodRegione, CodASL and CodSSA codes, its PIN and its credentials from there.
' PrelevaCsv and Preleva_Ricevuta follow the same path: build the request with the encrypted PIN
' and a yyyyMM period taken from the combos, and call the service over a streamed MTOM binding
' with basic authentication. They then write the returned zip under PercorsoZIP, extract it into
' PercorsoTmp and open that folder.
Imports DevExpress.Utils
Imports Ionic.Zip
Imports DevExpress.XtraGrid
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports System.Net.Security
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports GesLab.Net.modPrivato
Imports Media.Base.Framework
Imports GesLab.Net.demReportErogatoMensile
Imports GesLab.Net.demRicevuteSac

Public Class XfrmEromatoMensile
    Private Sub txtAzienda_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim sQuery As String = ""
        ' The query lists idProprietario first and RagioneSociale second; after the dialog,
        ' RigaGriglia(0) is read as the id and RigaGriglia(1) as the display name.
        sQuery = "Select [idProprietario],[RagioneSociale],[PIva],[CFProprietario],[NomeTitolare] FROM [Proprietari]"
        AddColumnsGridRicerca(0, "Nome Struttura", "RagioneSociale", 280, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "P.Iva", "Piva", 150, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Nome Titolare/Direttore", "NomeTitolare", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "id", "idProprietario", 300, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        ' These settings must be set before ShowDialog, which blocks until the grid closes, so
        ' RigaGriglia is read only after the user has chosen.
        frmGriglia.nomefileVisualizzazione = "lstSoggetti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = sQuery
        frmGriglia.ShowDialog()

        ' A zero in RigaGriglia(0) means no row was taken, so the textbox and Struttura keep their
        ' previous values.
        If RigaGriglia(0) <> 0 Then
            txtAzienda.Tag = RigaGriglia(0).ToString
            txtAzienda.Text = RigaGriglia(1).ToString
            ' The id is kept as text in Tag and turned back into a number with Val before
            ' Leggi_Struttura refills Struttura.
            Leggi_Struttura(Val(txtAzienda.Tag))
        End If
    End Sub

    Private Sub XfrmErogatoMensile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' When the MDI parent itself is closing, the open-child counter is left unchanged.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1

            ' Struttura is shared by the child forms and is cleared only when the last counted
            ' child closes, so the next form must select a facility again.
            If m_ChildFormNumber = 0 Then
                Struttura = Nothing
            End If

        End If
    End Sub
    Private Sub btnPrelevaCsv_Click(sender As Object, e As EventArgs) Handles btnPrelevaCsv.Click

        ' Struttura comes from the lookup, from Load for type 2 users or from the ribbon; without it PIvaStruttura is Nothing.
        If Struttura.PIvaStruttura = "" Then
            Critico("Nessuna struttura Selezionata", "Messaggio...")
            Exit Sub
        End If

        PrelevaCsv()
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Close()
    End Sub

    ''' <summary>
    ''' Encrypts the access PIN with the RSA public key of the certificate file under Cer in the
    ''' startup folder, and returns it as Base64 text for the request's pinCode string.
    ''' </summary>
    Private Function CifraPinCode(PinCodeInChiaro As String)
        Dim rsaCryptoService As New RSACryptoServiceProvider
        Dim oX509Certificate2 As New X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")

        rsaCryptoService = oX509Certificate2.PublicKey.Key
        Dim byteDatiBinari As Byte() = Encoding.ASCII.GetBytes(PinCodeInChiaro.Trim)
        ' False selects PKCS#1 v1.5 padding rather than OAEP, so the trimmed ASCII PIN must be at
        ' least 11 bytes shorter than the key modulus.
        Dim byteDatiCifrati As Byte() = rsaCryptoService.Encrypt(byteDatiBinari, False)
        Dim sPinCodeCifrato As String = Convert.ToBase64String(byteDatiCifrati)

        Return (sPinCodeCifrato)
    End Function
    Private Sub PrelevaCsv()
        ' ServicePointManager settings are process-wide, so the TLS 1.2 choice and this callback
        ' affect every HTTP call the application makes until the callback is reset at the end.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ' The callback accepts a server certificate only when no SSL policy error is reported.
        ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As X509Certificate, chain As X509Chain, sslerror As SslPolicyErrors) sslerror = SslPolicyErrors.None
        ' FileMode.Create below overwrites the ReportErogato.zip left by any previous download.
        Dim NomeFileZip As String = PercorsoZIP & "ReportErogato.zip"

        ' prepariamo la richiesta 
        Dim richiesta As New ReportErogatoMensileRichiesta
        richiesta.codiceRegioneErogatore = Struttura.CodRegione 'RegioneErogante
        richiesta.codiceAslErogatore = Struttura.CodASL
        richiesta.codiceSsaErogatore = Struttura.CodSSA
        richiesta.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        ' The month is zero-padded from its combo index: year 2023 with index 0 gives "00" & 1 =
        ' "001", and Right keeps "01", giving "202301"; index 11 gives "0012", then "12".
        richiesta.annoMese = cmbAnno.SelectedItem.ToString & Strings.Right("00" & cmbMese.SelectedIndex + 1, 2)

        Dim oBasicHttpBinding As New BasicHttpBinding
        With oBasicHttpBinding
            ' Streamed transfer with MTOM lets fileCSV arrive as a binary attachment rather than
            ' as Base64 text inside the message.
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(sEndPointReportErogatoMensile)
            ' The send timeout is one minute and thirty seconds.
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With

        ' ora prepariamo l'invocazione del servizio: endpoint e binding
        Dim httpEndpointAddress As EndpointAddress
        ' A malformed endpoint URI throws here; the cursor and splash screen are reset before
        ' leaving.
        Try
            httpEndpointAddress = New EndpointAddress(sEndPointReportErogatoMensile)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            Errore(ex.Message, "Attenzione!")
            Exit Sub
        End Try
        ' The behaviour added below carries Struttura's user and password on each call made
        ' through this client.
        Dim oReportErogatoMensilePTClient = New reportErogatoMensilePTClient(oBasicHttpBinding, httpEndpointAddress)

        ' riconduciamo all'interno della richiesta all'interno del PortType, configurando la sicurezza come normalmente avviene con il ws security.
        ' utilizzo BasicAuthentocationBehavior
        oReportErogatoMensilePTClient.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))

        ' invochiamo il servizio e recuperiamo la risposta
        Dim risposta As ReportErogatoMensileRicevuta
        Try
            risposta = oReportErogatoMensilePTClient.reportErogatoMensile(richiesta)
            If Not risposta Is Nothing Then

                ' Only these two result codes are handled: 9999 shows the first entry of the error
                ' list, 0000 saves the file, and any other code ends without a message.
                Select Case risposta.codEsitoVisualizzazione
                    Case "9999"
                        Info(risposta.ElencoErroriRicette.Item(0).esito, "Messaggio...")
                    Case "0000"
                        Dim AllegatoZippato As Byte()
                        AllegatoZippato = risposta.fileCSV

                        ' ora salviamolo in locale.
                        Dim fs = New FileStream(NomeFileZip, FileMode.Create, FileAccess.Write)
                        ' The whole array is written in one call, so the zip on disk matches the
                        ' response bytes exactly.
                        fs.Write(AllegatoZippato, 0, AllegatoZippato.Length)
                        fs.Close()
                        Try
                            Me.Cursor = Cursors.Default
                            SplashScreenManager.CloseForm(False)
                            ' ExtractFile catches and shows bridator own errors, so the work folder
                            ' still opens even when extraction fails.
                            ExtractFile(NomeFileZip)
                            ' Opens PercorsoTmp with the system's default handler so the user sees
                            ' the extracted files.
                            ApriConIlSistema(PercorsoTmp)
                        Catch ex As Exception
                            Me.Cursor = Cursors.Default
                            SplashScreenManager.CloseForm(False)
                            Errore("Errore in fase di scaricamento file erogato." & ex.ToString, "Messaggio...")
                        End Try

                End Select

            End If
        Catch ex As Exception
            ' Service faults and communication failures only show their message; the callback
            ' reset below still runs after them.
            Errore(ex.Message, "Attenzione!")
        End Try
        ' riabilito la validazione della linea
        ServicePointManager.ServerCertificateValidationCallback = Nothing

    End Sub
    ''' <summary>
    ''' Unpacks every entry of the zip into PercorsoTmp, overwriting files with the same name, and
    ''' reports a read or extract failure in a message instead of throwing it to the caller.
    ''' </summary>
    Private Sub ExtractFile(NomeFile As String)
        Dim PathTemp As String = PercorsoTmp

        Try
            Using zip = ZipFile.Read(NomeFile)
                For Each e In zip
                    e.Extract(PathTemp, ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using

        Catch ex As Exception
            Errore(ex.Message, "Attenzione!")
        End Try

    End Sub

    Private Sub XfrmErogatoMensile_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim DataEsecuzioneQuery As Date

        Me.Top = 0
        Me.Left = 0

        ' If the connection test fails, the form closes before the combos are filled.
        If Not TestConnessione() Then Me.Close() : Exit Sub

        Dim annoCorrente As Integer = DateTime.Now.Year

        'Carico comobo anno
        For i As Integer = 2018 To annoCorrente
            ' The year list runs from 2018 up to the current year, so the default selection below
            ' always exists unless the previous month lies before 2018.
            cmbAnno.Items.Add(i)
        Next i

        ' A type 2 user tied to a facility gets it loaded at once, and the lookup box is disabled
        ' so the user cannot pick another one.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
            txtAzienda.Text = Struttura.NomeStruttura
            txtAzienda.Enabled = False
        End If
        'Setto combo con il mese e anno precedente...(Es se oggi Gennaio Il mese di Dicembre)
        DataEsecuzioneQuery = DateAdd(DateInterval.Month, -1, Date.Now)
        ' The default is the previous month: in January 2024, DateAdd gives December 2023, so the
        ' year 2023 is selected and the month index is 11. The Integer year matches the Integer
        ' items added above.
        cmbAnno.SelectedItem = DataEsecuzioneQuery.Year
        cmbMese.SelectedIndex = DataEsecuzioneQuery.Month - 1
    End Sub

    ''' <summary>
    ''' TipoRicevuta picks one archive from the same response: 1 for transaction receipts, 2 for
    ''' operation receipts, 3 for zipCsvTransazioni and 4 for zipCsvOperazioni.
    ''' </summary>
    Private Sub Preleva_Ricevuta(TipoRicevuta As Integer)
        Dim AllegatoZippato As Byte()
        ' The same facility check as the CSV button, placed here because four buttons share this
        ' routine.
        If Struttura.PIvaStruttura = "" Then
            Critico("Nessuna struttura Selezionata", "Messaggio...")
            Exit Sub
        End If

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As X509Certificate, chain As X509Chain, sslerror As SslPolicyErrors) sslerror = SslPolicyErrors.None
        ' Each kind of receipt overwrites the same Ricevuta.zip before extraction.
        Dim NomeFileZip As String = PercorsoZIP & "Ricevuta.zip"
        Dim richiesta As New RicevuteSacRichiesta
        richiesta.codiceRegioneErogatore = Struttura.CodRegione 'RegioneErogante
        richiesta.codiceAslErogatore = Struttura.CodASL
        richiesta.codiceSsaErogatore = Struttura.CodSSA
        richiesta.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        richiesta.annoMese = cmbAnno.SelectedItem.ToString & Strings.Right("00" & cmbMese.SelectedIndex + 1, 2)
        ' tipoOperazione is 1 for all four kinds; TipoRicevuta only chooses which archive is taken
        ' from the response.
        richiesta.tipoOperazione = 1

        Dim oBasicHttpBinding As New BasicHttpBinding
        With oBasicHttpBinding
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(sEndPointRicevuteSac)
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With

        ' ora prepariamo l'invocazione del servizio: endpoint e binding
        Dim httpEndpointAddress As EndpointAddress
        Try
            httpEndpointAddress = New EndpointAddress(sEndPointRicevuteSac)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            Errore(ex.Message, "Attenzione!")
            Exit Sub
        End Try
        Dim oricevuteSacPTClient = New ricevuteSacPTClient(oBasicHttpBinding, httpEndpointAddress)

        oricevuteSacPTClient.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))

        ' invochiamo il servizio e recuperiamo la risposta
        Dim risposta As RicevuteSacRisposta
        Try
            risposta = oricevuteSacPTClient.ricevuteSac(richiesta)
            If Not risposta Is Nothing Then
                ' This service returns its result in codEsito and ElencoErrori, unlike the report
                ' service's codEsitoVisualizzazione and ElencoErroriRicette.
                Select Case risposta.codEsito
                    Case "9999"
                        Info(risposta.ElencoErrori.Item(0).esito, "Messaggio...")
                    Case "0000"

                        ' All four archives arrive in the single response, so one call serves
                        ' every button.
                        If TipoRicevuta = 1 Then
                            AllegatoZippato = risposta.zipRicevutaTransazioni
                        ElseIf TipoRicevuta = 2 Then
                            AllegatoZippato = risposta.zipRicevutaOperazioni
                        ElseIf TipoRicevuta = 3 Then
                            AllegatoZippato = risposta.zipCsvTransazioni
                        ElseIf TipoRicevuta = 4 Then
                            AllegatoZippato = risposta.zipCsvOperazioni
                        End If


                        ' ora salviamolo in locale.
                        Dim fs = New FileStream(NomeFileZip, FileMode.Create, FileAccess.Write)
                        fs.Write(AllegatoZippato, 0, AllegatoZippato.Length)
                        fs.Close()
                        Try
                            Me.Cursor = Cursors.Default
                            SplashScreenManager.CloseForm(False)
                            ' As in PrelevaCsv, the splash screen closes before extraction so that
                            ' ExtractFile's error messages are not hidden behind it.
                            ExtractFile(NomeFileZip)
                            ApriConIlSistema(PercorsoTmp)
                        Catch ex As Exception
                            Me.Cursor = Cursors.Default
                            SplashScreenManager.CloseForm(False)
                            Errore("Errore in fase di scaricamento file ricevuta." & ex.ToString, "Messaggio...")
                        End Try

                End Select

            End If
        Catch ex As Exception
            Errore(ex.Message, "Attenzione!")
        End Try
        ' riabilito la validazione della linea
        ServicePointManager.ServerCertificateValidationCallback = Nothing
    End Sub

    ''' <summary>
    ''' Buttons 1 and 2 fetch the receipt archives and buttons 3 and 4 fetch the CSV archives, for
    ''' transactions and operations respectively.
    ''' </summary>
    Private Sub btnPdfTransazioni_Click(sender As Object, e As EventArgs) Handles btnPdfTransazioni.Click
        'Preleva Ricevuta Transazioni = 1
        Preleva_Ricevuta(1)
    End Sub

    Private Sub btnPdfOperazioni_Click(sender As Object, e As EventArgs) Handles btnPdfOperazioni.Click
        'Preleva Ricevuta Operazioni= 2
        Preleva_Ricevuta(2)
    End Sub


    Private Sub btnCsvTransazioni_Click(sender As Object, e As EventArgs) Handles btnCsvTransazioni.Click
        Preleva_Ricevuta(3)
    End Sub

    Private Sub btnCsvOperazioni_Click(sender As Object, e As EventArgs) Handles btnCsvOperazioni.Click
        Preleva_Ricevuta(4)
    End Sub
End Class
