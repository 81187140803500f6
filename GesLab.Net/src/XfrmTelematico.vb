' Lets the user pick a facility and one of its past telematic submissions, then download either
' the PDF receipt or the error-detail archive for that protocol from a SOAP web service. Both
' downloads follow the same path: build a streamed MTOM binding, attach Basic authentication with
' the facility's user and password, send the RSA-encrypted PIN with the protocol, write the
' returned bytes to disk and open the result with the system's default program. The shared
' Struttura object, filled by Leggi_Struttura, holds the credentials both calls need, so a
' facility must be loaded first. The error archive is unzipped before its CSV is opened.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.IO
Imports GesLab.Net.WsRicevutaPdf730
Imports System.ServiceModel
Imports GesLab.Net.WsDettaglioErrori
Imports Ionic.Zip
Imports System.Text
Imports Media.Base.Framework

Public Class XfrmTelematico
    ''' <summary>
    ''' Shows the facility search grid modally. RigaGriglia is read here in SELECT column order, so
    ''' index 0 is idProprietario and index 1 is RagioneSociale. A zero id is treated as no row
    ''' chosen.
    ''' </summary>
    Private Sub txtAzienda_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim strSql As String = ""
        strSql = "Select [idProprietario],[RagioneSociale],[PIva],[CFProprietario],[NomeTitolare] FROM [Proprietari]"
        AddColumnsGridRicerca(0, "Nome Struttura", "RagioneSociale", 280, FormatType.None, "", ColumnSortMode.DisplayText)
        AddColumnsGridRicerca(1, "P.Iva", "Piva", 150, FormatType.None, "", ColumnSortMode.DisplayText)
        AddColumnsGridRicerca(2, "Nome Titolare/Direttore", "NomeTitolare", 200, FormatType.None, "", ColumnSortMode.DisplayText)
        AddColumnsGridRicerca(3, "id", "idProprietario", 300, FormatType.None, "", ColumnSortMode.DisplayText, False)
        My.Forms.frmGriglia.nomefileVisualizzazione = "lstSoggetti"
        My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
        My.Forms.frmGriglia.queryGriglia = strSql
        My.Forms.frmGriglia.ShowDialog()
        If RigaGriglia(0) <> 0 Then
            txtAzienda.Tag = RigaGriglia(0).ToString
            txtAzienda.Text = RigaGriglia(1).ToString
            ' Loads the chosen facility into Struttura, which supplies the credentials and PIN for
            ' both downloads.
            Call Leggi_Struttura(Val(txtAzienda.Tag))
        End If
    End Sub

    Private Sub txtProtocollo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtProtocollo.ButtonClick
        Dim strSql As String = ""
        ' A facility must be loaded first, because the list is filtered by its id.
        If Struttura.IdStruttura = 0 Then
            Messaggi.Critico("Selezionare la struttura", "Messaggio...")
            Exit Sub
        End If
        ' Styles 103 and 108 give SQL Server's dd/mm/yyyy date and hh:mm:ss time, so date and time
        ' show as separate text columns.
        strSql = "Select [idInvio],convert(char(10),[DataOraInvio],103) as DataInvio,convert(char(8),[DataOraInvio],108) as OraInvio,[Esito],[Protocollo] FROM [InvioTelematico]"
        If txtAzienda.Text <> "" Then
            strSql = strSql & " Where IdStruttura=" & Struttura.IdStruttura
        End If
        strSql = strSql & " Order By DataOraInvio Asc"
        AddColumnsGridRicerca(0, "Data Invio", "DataInvio", 70, 2)
        AddColumnsGridRicerca(1, "Ora Invio", "OraInvio", 70, 2)
        AddColumnsGridRicerca(2, "Esito", "Esito", 50, FormatType.None, "", ColumnSortMode.DisplayText)
        AddColumnsGridRicerca(3, "Protocollo", "Protocollo", 250, FormatType.None, "", ColumnSortMode.DisplayText)
        AddColumnsGridRicerca(4, "idInvio", "idInvio", 50, FormatType.None, "", ColumnSortMode.DisplayText, False)
        My.Forms.frmGriglia.nomefileVisualizzazione = "lstTelematico"
        My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
        My.Forms.frmGriglia.queryGriglia = strSql
        My.Forms.frmGriglia.ShowDialog()
        ' Index 4 is the Protocollo column of the query, which is copied into the text box.
        If RigaGriglia(0) <> 0 Then
            txtProtocollo.Text = RigaGriglia(4).ToString
        End If
    End Sub
    Private Sub PrelievoRicevuta()
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Cursor = Cursors.WaitCursor
        ' Ensures the splash screen and wait cursor are undone on every exit path, including the
        ' early return when the endpoint address is invalid.
        Dim binding As New BasicHttpBinding

        With binding
            ' Streamed transfer with MTOM lets the binary PDF travel as an attachment rather than
            ' inline Base64. An https endpoint gets Transport security (TLS).
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(sEndpointPDF)
            ' A send timeout of 1 minute 30 seconds allows 90 seconds for the request.
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With
        Dim sEndPoint As EndpointAddress
        Try
            sEndPoint = New EndpointAddress(sEndpointPDF)
        Catch ex As Exception
            Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Messaggi.Errore(ex.Message, "Attenzione!")
            Exit Sub
        End Try
        Dim infocerca As New RicevutaPdf730Client(binding, sEndPoint)
        ' Adds HTTP Basic credentials from the loaded facility to every call made through this
        ' client.
        infocerca.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
        Dim riposta As New WsRicevutaPdf730.datiOutput
        Dim richiesta As New WsRicevutaPdf730.datiInput
        richiesta.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        richiesta.protocollo = txtProtocollo.Text
        ' ServicePointManager settings are process-wide, so forcing TLS 1.2 and the validation
        ' callback also affects other HTTP calls in the application.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(
                                                          Function(sende As Object, certificate As X509Certificate,
                                                                   chain As X509Chain,
                                                                   sslPolicyErrors As SslPolicyErrors)
                                                              ' Accepts the server certificate only when the
                                                              ' normal chain and name checks report no errors.
                                                              Return sslPolicyErrors = SslPolicyErrors.None
                                                          End Function)
        Try
            riposta = infocerca.RicevutaPdf(richiesta)
            ' An esitoChiamata of zero is the only case treated as success. Any other value is
            ' reported to the user as a missing file.
            If riposta.esitoChiamata = 0 Then
                Dim bytes As Byte() = riposta.esitiPositivi.dettagliEsito.pdf
                ' FileMode.Create overwrites an earlier receipt for the same protocol. The
                ' protocol text goes into the file name as typed.
                Using fs As FileStream = New FileStream(PercorsoPdf & "Ric_" & txtProtocollo.Text & ".pdf", FileMode.Create)
                    fs.Write(bytes, 0, bytes.Length)
                    fs.Close()
                End Using
                Try

                    Cursor = Cursors.Default
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    ApriConIlSistema(PercorsoPdf & "Ric_" & txtProtocollo.Text & ".pdf")
                Catch ex As Exception
                    Cursor = Cursors.Default
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    Messaggi.Errore(ex.Message, "Attenzione!")
                End Try
            Else
                Cursor = Cursors.Default
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                Messaggi.Critico("File Mancante!", ".::Informazione::.")
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' Encrypts the PIN with the public key of the certificate file in the Cer folder under the
    ''' application folder and returns it as Base64. Both download methods call it to fill the
    ''' pinCode field.
    ''' </summary>
    Private Function CifraPinCode(PinCodeInChiaro As String)
        Dim rsa As New RSACryptoServiceProvider
        Dim cert2 As New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")
        rsa = cert2.PublicKey.Key
        ' converte la stringa nell'array di byte ASCII
        Dim plainText As Byte() = Encoding.ASCII.GetBytes(PinCodeInChiaro.Trim)
        ' cifra l'array e salva il risultato
        Dim cipher As Byte() = rsa.Encrypt(plainText, False)
        Return Convert.ToBase64String(cipher)
    End Function
    Private Sub XfrmTelematico_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A shared counter tracks open child forms. When the last one closes, the shared Struttura
        ' is cleared. Closes caused by the MDI parent shutting down skip this step.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber = m_ChildFormNumber - 1
            If m_ChildFormNumber = 0 Then
                Struttura = Nothing
            End If
        End If
    End Sub

    Private Sub XfrmTelematico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' A user of type 2 with a company id is tied to that facility. It is loaded automatically,
        ' and the search button is disabled so no other facility can be chosen.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Call Leggi_Struttura(Utente.IdAzienda)
            txtAzienda.Text = Struttura.NomeStruttura
            txtAzienda.Tag = Struttura.IdStruttura
            txtAzienda.Properties.Buttons(0).Enabled = False
        End If
    End Sub

    Private Sub PrelevaCsv()
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)

        Cursor = Cursors.WaitCursor
        Dim binding As New BasicHttpBinding
        With binding
            .TransferMode = TransferMode.Streamed
            .MessageEncoding = WSMessageEncoding.Mtom
            ' Uses the same binding settings as the receipt download, but against the error-detail
            ' endpoint.
            .Security.Mode = ModoSicurezza(sEndPointDettaglio)
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With
        Dim sEndPoint As EndpointAddress
        Try
            sEndPoint = New EndpointAddress(sEndPointDettaglio)
        Catch ex As Exception
            Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Messaggi.Errore(ex.Message, "Attenzione!")
            Exit Sub
        End Try
        ' The service returns a zip archive, so the csv bytes are saved with a .zip extension in
        ' the ZIP folder.
        Dim percorsoFile As String = PercorsoZIP & "Errore-730_prot_" & txtProtocollo.Text & ".zip"

        Dim infocerca As New DettaglioErrori730Client(binding, sEndPoint)
        infocerca.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
        Dim riposta As New WsDettaglioErrori.datiOutput
        Dim richiesta As New WsDettaglioErrori.datiInput

        richiesta.pinCode = CifraPinCode(Struttura.PincodeAccesso)
        richiesta.protocollo = txtProtocollo.Text
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(
                                                          Function(sende As Object, certificate As X509Certificate,
                                                                   chain As X509Chain,
                                                                   sslPolicyErrors As SslPolicyErrors)
                                                              Return sslPolicyErrors = SslPolicyErrors.None
                                                          End Function)
        ' Set only after the archive is written. If the call fails or esitoChiamata is non-zero,
        ' the final block reports that no file is present.
        Dim zipScritto As Boolean = False
        Try
            riposta = infocerca.DettaglioErrori(richiesta)
            If riposta.esitoChiamata = 0 Then
                Dim byteErrore As Byte() = riposta.esitiPositivi.dettagliEsito.csv
                Using stream As New FileStream(percorsoFile, FileMode.Create, FileAccess.Write)
                    stream.Write(byteErrore, 0, byteErrore.Length)
                    stream.Close()
                End Using
                zipScritto = True
                Try
                    Cursor = Cursors.Default
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    ExtractFile(percorsoFile)
                    ' Only a file named after the protocol with a .csv extension is opened from
                    ' the extraction folder, so the archive is expected to contain an entry with
                    ' that name.
                    ApriConIlSistema(PercorsoPdf & txtProtocollo.Text & ".csv")
                Catch ex As Exception
                    Cursor = Cursors.Default
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                    Messaggi.Errore(ex.ToString, "MEF730-02")
                End Try
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Messaggi.Errore(ex.ToString, "MEF730-02")
        End Try
        ' Runs on every path, so the splash screen and cursor are reset even after one of the
        ' catch blocks has already done so.
        Cursor = Cursors.Default
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        If Not zipScritto Then
            Messaggi.Info("Nessun file presente", "Avviso")
        End If
    End Sub

    ''' <summary>
    ''' Extracts the archive into the PDF folder, overwriting existing files without asking. Any
    ''' failure is shown as a message and not rethrown, so the caller then tries to open the CSV
    ''' anyway.
    ''' </summary>
    Private Sub ExtractFile(NomeFile As String)
        Dim destFile As String = PercorsoPdf

        Try
            ' An empty folder setting falls back to the current directory. The trailing separator
            ' stops a sibling folder such as C:\PdfX from passing the prefix test for C:\Pdf.
            Dim cartellaBase As String = Path.GetFullPath(If(String.IsNullOrEmpty(destFile), ".", destFile))
            If Not cartellaBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                cartellaBase &= Path.DirectorySeparatorChar
            End If
            Using zip As ZipFile = ZipFile.Read(NomeFile)
                For Each entry As ZipEntry In zip
                    Dim percorsoVoce As String = Path.GetFullPath(Path.Combine(cartellaBase, entry.FileName))
                    ' Skips any entry whose resolved path leaves the base folder. For example,
                    ' with base C:\Out\, the entry ..\x.csv resolves to C:\x.csv and is not
                    ' extracted.
                    If Not percorsoVoce.StartsWith(cartellaBase, StringComparison.OrdinalIgnoreCase) Then
                        Continue For
                    End If
                    entry.Extract(destFile, ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub
    Private Sub btnPrelevaRic_Click(sender As Object, e As EventArgs) Handles btnPrelevaRic.Click
        ' The PIva check applies to both buttons. It is the guard that a facility, and with it bridator
        ' credentials and PIN, has been loaded.
        If Struttura.PIvaStruttura = "" Then
            Messaggi.Critico("Nessuna struttura Selezionata", "Messaggio...")
            Exit Sub
        End If
        ' Both buttons refuse to run without a protocol, because it names the output file and
        ' identifies the request.
        If txtProtocollo.Text.Trim = "" Then
            Messaggi.Critico("Nessun protocollo inserito.", "Messaggio...")
            Exit Sub
        End If
        Call PrelievoRicevuta()
    End Sub

    Private Sub btnPrelevaCsv_Click(sender As Object, e As EventArgs) Handles btnPrelevaCsv.Click
        If Struttura.PIvaStruttura = "" Then
            Messaggi.Critico("Nessuna struttura Selezionata", "Messaggio...")
            Exit Sub
        End If
        If txtProtocollo.Text.Trim = "" Then
            Messaggi.Critico("Nessun protocollo inserito.", "Messaggio...")
            Exit Sub
        End If
        Call PrelevaCsv()
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub
End Class
