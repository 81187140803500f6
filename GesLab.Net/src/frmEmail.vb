' Sends one e-mail from a form that is filled in at startup and closes the application afterwards.
' Form1_Load reads three command-line arguments, then reads sender and server settings from
' ConfEmail.Ini and then the per-operator Temp file with the recipient, subject and attachments.
' Fields from the second file overwrite those from the first. sendmassege_Click builds a
' MailMessage from the form fields and sends it over SMTP on port 25. After a successful send,
' Registra_Mail_Inviata writes a row to a Jet database, using the operator id and user name taken
' from the command line.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Media.Base.Framework
Imports Media.B2B.Framework
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Menu
Imports System.IO
Imports Ionic.Zip
Imports Newtonsoft.Json
''' <summary>
''' Single form that edits, sends and records one message; the fields below carry state from startup
''' into the send and logging handlers.
''' </summary>
Public Class frmEmail
    Dim mex As System.Net.Mail.MailMessage
    Dim destAddress As System.Net.Mail.MailAddress
    Dim ccAddress As System.Net.Mail.MailAddress
    Dim attachment As System.Net.Mail.Attachment
    ''' <summary>
    ''' Operator id from the first command-line argument; it names the Temp input file and fills
    ''' IdOperatore in the log row.
    ''' </summary>
    Dim Operatore As Integer = 0
    ''' <summary>
    ''' User name from the second command-line argument, stored only in the log row.
    ''' </summary>
    Dim nomeUtente As String = ""


    Private Sub sendmassege_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMessage.Click
        'Per legare lo svolgimento della form inizializziamo l'oggetto mex
        'truovato nella dichiarazione dell'oggetto e gli attegniamo tutte le
        'proprietè da passare.
        'Attenzione non ci dimentichiamo il percorso compreso di nome file e estenzione
        'lo inseriamo in quanto stringa in un vettore.

        If txtEmailDestinatario.Text = "" Then
            Messaggi.Critico("Attenzione!Impossibile inviare e-mail destinatario non presente.", "Messaggio...")
            Exit Sub
        End If
        ' The wait cursor is reset in the address catch block, so the error message is not shown
        ' under a busy cursor.
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Dim fromAddress As System.Net.Mail.MailAddress = Nothing
        Try
            ' MailAddress throws on a malformed address, so every address is parsed before any
            ' message is built; the first bad one stops the send.
            fromAddress = New System.Net.Mail.MailAddress(txtEmailMittente.Text, txtNomeMittente.Text)
            If txtEmailDestinatario.Text <> "" Then
                destAddress = New System.Net.Mail.MailAddress(txtEmailDestinatario.Text, txtNomeDestinatario.Text)
            End If

            If txtCC.Text <> "" And chkConoscenza.Checked = True Then
                ccAddress = New System.Net.Mail.MailAddress(txtCC.Text)
            End If
        Catch exAddr As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Messaggi.Errore("Indirizzo email non valido." & Chr(13) & Chr(10) & "Impossibile inviare la mail", "Messaggio...")
            Exit Sub
        End Try
        mex = New System.Net.Mail.MailMessage

        With mex
            If chkConferma.Checked = True Then
                ' Asks the receiving client for a read receipt sent back to the sender address,
                ' with the address wrapped in angle brackets.
                .Headers.Add("Disposition-Notification-To", "<" & txtEmailMittente.Text & ">")
            End If
            .Subject = txtOggetto.Text
            .Sender = fromAddress
            .Body = txtMessaggio.Text
            .From = fromAddress
            .ReplyTo = fromAddress
            ' destAddress is never Nothing here, because an empty recipient already returned at
            ' the top of the method.
            .To.Add(destAddress)
            If txtCC.Text <> "" And chkConoscenza.Checked = True Then
                .CC.Add(ccAddress)
            End If
            .DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.None
            .Priority = System.Net.Mail.MailPriority.High
        End With
        If lstAttach.Items.Count > 0 Then
            'Inserire allegati
            Try
                For Each aF As String In lstAttach.Items
                    ' Each Attachment opens bridator file here, so a file deleted after being listed
                    ' fails at this point and nothing is sent.
                    attachment = New System.Net.Mail.Attachment(aF)
                    mex.Attachments.Add(attachment)
                    attachment = Nothing
                Next
            Catch ex As Exception
                Messaggi.Errore("Errore in fase di invio allegato. Il file potrebbe essere stato cancellato." & Chr(13) & Chr(10) & "Impossibile inviare la mail", "Messaggio...")
                ' Disposing the message also releases the attachment files that were opened before
                ' the failing one.
                mex.Dispose()
                Exit Sub
            End Try
        End If

        'Per inviare l'email dobbiamo creare un'istanza della classe smtpclient
        Dim smtpClient As New System.Net.Mail.SmtpClient(txtServer.Text, 25)

        '-----Inizio gestione errori in fase di invio------------'
        Try
            'Impostiamo il possibile utente con password per permettere l'invio della mail
            If txtNomeUtente.Text <> "" Then
                ' Credentials are set only when a user name is present; otherwise the client sends
                ' without authentication.
                smtpClient.Credentials = New System.Net.NetworkCredential(txtNomeUtente.Text, txtPasswUtente.Text)
            End If
            ' SmtpFailedRecipientException derives from SmtpException, so its catch must stay
            ' above the general SMTP catch or it would never run. InvalidOperationException is
            ' what Send raises when the host is empty.
            smtpClient.Send(mex)
            ' Logging runs only after Send returns; an exception from it is reported on its own,
            ' since the message has already gone.
            Try
                Registra_Mail_Inviata()
                Messaggi.Info("Email inviata con successo", "Messaggio...")
            Catch eLog As Exception
                Messaggi.Errore("Email inviata, ma impossibile registrare l'invio." & Chr(13) & Chr(10) & eLog.Message, "Messaggio...")
            End Try
            'Catturiamo gli errori in fase invio-----------------------
        Catch eA As InvalidOperationException
            Messaggi.Errore("Non è stato specificato il nome Host del server", "Attenzione!")
        Catch eB As System.Net.Mail.SmtpFailedRecipientException
            Messaggi.Errore("Tentativo di invio al server locale, ma non è presente una mailbox", "Attenzione!")
        Catch eC As System.Net.Mail.SmtpException
            Messaggi.Errore("Utente non valido/Host non trovato/Altro errore in fase di invio", "Attenzione!")
        Catch e1 As Exception
            Messaggi.Errore(e1.ToString, "Attenzione!")
        End Try

        ' Reached after every send attempt, whether it succeeded or failed, so the form handles
        ' exactly one message per run. Only the early Exit Sub paths leave the application open.
        Application.Exit()

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllegatoPiu.Click
        'Alla pressione del bottone per l'inserimento degli allegati pulsante +
        'con la openfiledialog dato tutti i file e formato Tutti dopo il click  del
        'tasto OK il filename viene inserito nella lista lstAttach
        With OFD1
            .Filter = "Tutti i files|*.*"
            ' A cancelled dialog adds nothing; each OK appends one full path, and the same file
            ' can be added twice.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                lstAttach.Items.Add(.FileName)
            End If
        End With

    End Sub
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Application.Exit()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Gestore Invio Email PowerAgenti by Elnenix snc"
        Try
            ' Missing arguments or a non-numeric operator id throw here and close the application.
            ' The INI file is read before the Temp file so that the Temp values can override it.
            Operatore = My.Application.CommandLineArgs(0)
            nomeUtente = My.Application.CommandLineArgs(1)
            modPrivato.Nomedb = My.Application.CommandLineArgs(2)
            txtOggetto.Text = "Invio Documento"
            Read_Ini_Email()
            Read_File_Email()
        Catch ex As Exception
            Messaggi.Errore("Attenzione! Parametri non validi.Impossibile continuare", "Gestore Email....")
            Application.Exit()
            Exit Sub
        End Try
    End Sub

    Public Sub Read_Ini_Email()
        Dim nFile As String

        ' With no INI file the sender and server fields keep their designer values, and no error
        ' is shown.
        If Not File.Exists(Application.StartupPath & "\ConfEmail.Ini") Then
            Exit Sub
        End If
        'Il file esiste qui
        '-----Inizio lettura---------------------
        Try
            Using SR As StreamReader = New StreamReader(Application.StartupPath & "\ConfEmail.Ini")
                Do
                    nFile = SR.ReadLine
                    ' A key is matched anywhere in the line, case-insensitively, but the value is
                    ' cut at a fixed offset equal to the key length plus one. This assumes the key
                    ' starts the line: for "SMTP=host1", Mid(line, 6) gives "host1". At end of
                    ' file ReadLine returns Nothing, which matches no key before the loop stops.
                    If InStr(UCase(nFile), "NOME=") Then
                        txtNomeMittente.Text = Mid(nFile, 6)
                    End If
                    If InStr(UCase(nFile), "EMAIL=") Then
                        txtEmailMittente.Text = Mid(nFile, 7)
                    End If

                    If InStr(UCase(nFile), "SMTP=") Then
                        txtServer.Text = Mid(nFile, 6)
                    End If
                    If InStr(UCase(nFile), "USER=") Then
                        txtNomeUtente.Text = Mid(nFile, 6)
                    End If
                    If InStr(UCase(nFile), "PASSW=") Then
                        txtPasswUtente.Text = Mid(nFile, 7)
                    End If


                Loop Until nFile Is Nothing
                SR.Close()
            End Using

        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Messaggio...")
        End Try

    End Sub
    Private Sub Read_File_Email()
        Dim nFile As String


        '-----Inizio lettura---------------------
        Try
            ' The path is relative to the current directory, not to StartupPath. With operator 7
            ' it reads Temp\7_FileEmail.txt.
            Using SR As StreamReader = New StreamReader("Temp\" & Operatore & "_FileEmail.txt")
                Do
                    nFile = SR.ReadLine
                    If InStr(UCase(nFile), "EMAILDESTINATARIO=") Then
                        txtEmailDestinatario.Text = Mid(nFile, 19)
                    End If
                    If InStr(UCase(nFile), "NOMEDESTINATARIO=") Then
                        txtNomeDestinatario.Text = Mid(nFile, 18)
                    End If
                    If InStr(UCase(nFile), "NOMEMITTENTE=") Then
                        ' The sender name and e-mail replace the INI values only when the part
                        ' after the key is not blank, so an empty "NOMEMITTENTE=" keeps the
                        ' configured sender.
                        If Trim(Mid(nFile, 14)) <> "" Then
                            txtNomeMittente.Text = Mid(nFile, 14)
                        End If
                    End If

                    If InStr(UCase(nFile), "EMAILMITTENTE=") Then
                        If Trim(Mid(nFile, 15)) <> "" Then
                            txtEmailMittente.Text = Mid(nFile, 15)
                        End If
                    End If

                    If InStr(UCase(nFile), "OGGETTO=") Then
                        txtOggetto.Text = Mid(nFile, 9)
                    End If
                    ' Each ATTACH= line adds one list entry, so several lines give several
                    ' attachments.
                    If InStr(UCase(nFile), "ATTACH=") Then
                        lstAttach.Items.Add(Mid(nFile, 8))
                    End If
                Loop Until nFile Is Nothing
                SR.Close()
            End Using


        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Messaggio...")
        End Try
    End Sub

    Private Sub btnAllegatoMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllegatoMeno.Click
        ' SelectedIndex is -1 when nothing is selected, which makes the button do nothing.
        If lstAttach.SelectedIndex > -1 Then
            lstAttach.Items.RemoveAt(lstAttach.SelectedIndex)
        End If
    End Sub

    Private Sub mnuConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfig.Click
        ' Shown modally; fields already loaded on this form are not read again afterwards.
        frmConfig.ShowDialog()
    End Sub

    Private Sub Registra_Mail_Inviata()


        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand

        ' The database sits under StartupPath\Database, while the input file is read from the
        ' current directory.
        cn.ConnectionString = "Provider= Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Database\dbEmail.mdb ;User ID=admin;Password=;"

        Try
        ' An exception from Open or ExecuteNonQuery still passes through Finally and then reaches
        ' the logging catch in the send handler, which reports that the mail went out but was not
        ' recorded.
        cn.Open()

        '-----Devo memorizzare l'inviio della mail per il web ----------------'
        Dim sqlTxt As String

        sqlTxt = "Insert Into PostaInviata (IdOperatore,NomeOperatore,NomeMittente,EmailMittente,NomeDestinatario,EmailDestinatario,Oggetto,Messaggio,PercorsoAllegato,DataInvio,OraInvio)"
        sqlTxt &= "Values("
        'IdOperatore
        sqlTxt &= Operatore & ","
        'NomeOperatore
        sqlTxt &= "?,"
        ' OleDb binds "?" placeholders by position, not by name, so each AddWithValue must come in
        ' the same order as its "?" in sqlTxt.
        cmd.Parameters.AddWithValue("@NomeOperatore", nomeUtente)
        'NomeMittente
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@NomeMittente", txtNomeMittente.Text)
        'EmailMittente
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@EmailMittente", txtEmailMittente.Text)
        'Nome Destinatario
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@NomeDestinatario", txtNomeDestinatario.Text)
        'EmailDestinatario
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@EmailDestinatario", txtEmailDestinatario.Text)
        'Oggetto
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@Oggetto", txtOggetto.Text)
        'Messaggio
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@Messaggio", txtMessaggio.Text)
        'PercorsoAllegato
        Dim percorsoAll As String = ""
        Dim i As Integer
        For i = 0 To lstAttach.Items.Count - 1
            ' Each path is followed by CR LF, so the files "a" and "b" give "a" CRLF "b" CRLF, and
            ' an empty list stores an empty string.
            percorsoAll &= lstAttach.Items(i).ToString & Chr(13) & Chr(10)
        Next
        sqlTxt &= "?,"
        cmd.Parameters.AddWithValue("@PercorsoAllegato", percorsoAll)
        'Data Invio
        sqlTxt &= "'" & Format(System.DateTime.Now, "dd/MM/yyyy") & "',"
        'Ora Invio
        sqlTxt &= "'" & Format(System.DateTime.Now, "HH:mm:ss") & "')"

        cmd.CommandText = sqlTxt
        cmd.CommandType = CommandType.Text
        cmd.Connection = cn
        cmd.ExecuteNonQuery()

        Finally
        ' Runs on both success and failure, so the connection never stays open after this method.
        cmd.Dispose()
        cn.Close()
        End Try
        cn = Nothing

    End Sub
End Class
