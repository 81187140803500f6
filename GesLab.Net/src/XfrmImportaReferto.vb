' Imports an existing PDF report for a chosen doctor and patient, signs it if asked, and stores it
' in the Referti table. Load checks the connection and loads the structure, and Shown preloads the
' logged-in doctor and any patient id set through impostaIdPaziente. The picker buttons open the
' shared frmGriglia dialog and read the chosen row back from RigaGriglia; each coded field keeps
' its code in Tag and what it shows in Text. On execute, CTRL_DatiObbligatori validates,
' Cerca_Referto looks for an unsent report with the same key, and SalvaReferto signs to a ".p7m"
' file, reads it back and inserts it. Azzera_Campi then resets the form, with the certificate,
' temporary signature image, _IdReferto and the global Paziente shared across these steps.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.Pdf
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.Office.DigitalSignatures
Imports Media.Base.Framework
Public Class XfrmImportaReferto
    ''' <summary>
    ''' Set by Cerca_Record_Medico from the doctor's stored certificate with its private key
    ''' attached, and reset to Nothing for each doctor row read. When it is Nothing, SalvaReferto
    ''' asks the user to pick a certificate from the current user's store instead.
    ''' </summary>
    Private CertificatoMedico As X509Certificate2
    ''' <summary>
    ''' The rich-text document that Replace_Testo searches and edits in place.
    ''' </summary>
    Dim Modello As New RichEditControl
    ''' <summary>
    ''' Per-doctor values; in this form Cerca_Record_Medico fills NomeModello from ModelloReferto,
    ''' or empty text when that column is NULL.
    ''' </summary>
    Private Structure sMedico
        Dim NomeModello As String
        Dim Modalita As String
        Dim Classificazione As String
        Dim AttivitaClinica As String
        Dim Confidenzialita As String
        Dim Certificato() As Byte

    End Structure
    Dim Medico As sMedico
    ''' <summary>
    ''' Stored file bytes of the matching unsent report found by Cerca_Referto; btnEsegui_Click
    ''' treats a non-Nothing value as "a report already exists".
    ''' </summary>
    Private imageRefertoPdf As Byte() = Nothing
    ''' <summary>
    ''' Id of the matching unsent report. A value above 0 makes SalvaReferto delete that row before
    ''' inserting the new one, so the new row replaces it; 0 means a plain insert.
    ''' </summary>
    Dim _IdReferto As Integer
    ''' <summary>
    ''' Patient id given from outside before the form is shown; Shown loads that patient when it is
    ''' not 0.
    ''' </summary>
    Dim _IdPaziente As Integer
    Public Event queryChanged As EventHandler
    ''' <summary>
    ''' Setting the id raises queryChanged every time, even when the value is the same as before.
    ''' </summary>
    Public Property impostaIdPaziente() As Integer
        Get
            Return _IdPaziente
        End Get
        Set(ByVal value As Integer)
            _IdPaziente = value
            RaiseEvent queryChanged(Me, New EventArgs)
        End Set
    End Property
    ''' <summary>
    ''' A failed connection test closes the form before anything reads Struttura. An administrative
    ''' user (TipoUtente 2 with a non-zero IdAzienda) loads that company's structure first, so the
    ''' title shows its name.
    ''' </summary>
    Private Sub XfrmReferto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If TestConnessione() = False Then Me.Close() : Exit Sub
        'Gestione Esecuzione da Utente Amministrativo/IdAzienda
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If
        Me.Text = "Importa Referti - Azienda: " & Struttura.NomeStruttura
        dtEmissioneDA.DateTime = Date.Now
    End Sub
    ''' <summary>
    ''' Button 0 lists only the doctors of the current structure, with the idMedico column kept
    ''' hidden at width 0. Button 1 clears the doctor but leaves the coded fields and
    ''' CertificatoMedico as they are.
    ''' </summary>
    Private Sub txtMedico_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMedico.ButtonClick
        Dim stringa As String = ""
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata
                stringa = "SELECT [idMedico],[Nominativo] " &
                      " FROM [MediciStruttura] "
                stringa &= " Where IdStruttura=" & Struttura.IdStruttura
                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "idMedico", "idMedico", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                My.Forms.frmGriglia.nomefileVisualizzazione = "lstMedici"
                My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
                My.Forms.frmGriglia.queryGriglia = stringa
                My.Forms.frmGriglia.ShowDialog()
                ' Val gives 0 for empty or non-numeric text, so closing the grid without a choice
                ' exits here. Otherwise the doctor is loaded with Parametri True, which refills
                ' the four coded fields from the doctor's defaults.
                If Val(RigaGriglia(0)) = 0 Then Exit Sub
                Call Cerca_Record_Medico(RigaGriglia(0), True)
            Case 1 'X
                txtMedico.Tag = ""
                txtMedico.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Loads one patient by id into the global Paziente and shows the name. With no matching row,
    ''' Paziente keeps its earlier values. A NULL Nominativo keeps the previous name, while a NULL
    ''' fiscal code becomes empty text. Errors are shown to the user and are not passed on to the
    ''' caller.
    ''' </summary>
    Private Sub Cerca_Record(Id As Long)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            Dim strSql As String = "Select * from Pazienti where IdPaziente=" & Id.ToString
            Dim dr As SqlClient.SqlDataReader
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = strSql
            dr = cmd.ExecuteReader()
            While dr.Read()
                With Paziente
                    .IdPaziente = dr("IdPaziente")
                    If Not IsDBNull(dr("Nominativo")) Then .Nominativo = dr("Nominativo")
                    If Not IsDBNull(dr("CFPaziente")) Then .CodFisc = dr("CFPaziente") Else .CodFisc = ""
                    txtPaziente.Text = .Nominativo
                End With
            End While
            dr.Close()
            cn.Close()
            dr = Nothing
            cn = Nothing
        Catch ex As Exception
            Call Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try
    End Sub
    ''' <summary>
    ''' Loads a doctor into the form: id and name into txtMedico, the signing certificate, the
    ''' signature image as a temporary file and the report model name. With Parametri True it also
    ''' overwrites the four coded fields with the doctor's defaults. With False only the doctor's
    ''' own data changes.
    ''' </summary>
    Private Sub Cerca_Record_Medico(Id As Long, Parametri As Boolean)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        ' The old image is removed first so that a doctor without imgFirma does not sign with the
        ' previous doctor's image. It also matters because FileMode.CreateNew below throws if the
        ' file is still there.
        If File.Exists(PercorsoTmp & Utente.idUtente & "img_firma.jpg") Then File.Delete(PercorsoTmp & Utente.idUtente & "img_firma.jpg")
        Try
            cn.Open()
            Dim sSql As String = "Select MediciStruttura.idMedico, MediciStruttura.idStruttura, MediciStruttura.Nominativo, MediciStruttura.CodiceFiscale, " &
                    "MediciStruttura.ModelloReferto, MediciStruttura.imgFirma,MediciStruttura.IdRuolo,MediciStruttura.TipologiaStrutturaProdDoc, " &
                    "MediciStruttura.ClassificazionePratica, MediciStruttura.TipologiaAttivitaStruttura,MediciStruttura.LivelloConfidenzialita, " &
                    "FSE_LivelloConfidenzialita.DisplayName As DescConfidenzialita, FSE_PraticaClinica.DisplayName As DescPraticaClinica,FSE_TipoAttivitaClinica.DisplayName AS DescTipoAttivita," &
                    "Medicistruttura.Certificato,MediciStruttura.ChiavePrivata"
            sSql &= " From MediciStruttura "
            ' LEFT JOINs keep the doctor row even when a code has no lookup entry; the description
            ' columns are then NULL.
            sSql &= " LEFT Join FSE_TipologiaStruttura On MediciStruttura.TipologiaStrutturaProdDoc = FSE_TipologiaStruttura.Valore " &
                    " LEFT Join FSE_PraticaClinica On MediciStruttura.ClassificazionePratica = FSE_PraticaClinica.Valore" &
                    " LEFT Join FSE_TipoAttivitaClinica On MediciStruttura.TipologiaAttivitaStruttura = FSE_TipoAttivitaClinica.Valore" &
                    " LEFT Join FSE_LivelloConfidenzialita On MediciStruttura.LivelloConfidenzialita = FSE_LivelloConfidenzialita.Valore "
            sSql &= " Where IdMedico=" & Id.ToString

            Dim dr As SqlClient.SqlDataReader
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSql
            dr = cmd.ExecuteReader()
            ' If more than one row came back, each later row would overwrite the fields set by the
            ' one before.
            While dr.Read()
                txtMedico.Tag = dr("IdMedico")
                If Not IsDBNull(dr("Nominativo")) Then txtMedico.Text = dr("Nominativo").ToString
                CertificatoMedico = Nothing
                If Not IsDBNull(dr("Certificato")) Then
                    If dr("Certificato").ToString <> "" Then
                        ' Certificato holds the certificate as Base64 text and ChiavePrivata the
                        ' RSA key as XML. The key is attached so the certificate can sign. An
                        ' empty Certificato leaves CertificatoMedico Nothing: SalvaReferto then asks the user's store.
                        CertificatoMedico = New X509Certificate2(Convert.FromBase64String(dr("Certificato").ToString()))
                        Dim pk As New RSACryptoServiceProvider
                        pk.FromXmlString(dr("ChiavePrivata").ToString)
                        CertificatoMedico = CertificatoMedico.CopyWithPrivateKey(pk)
                    End If
                End If
                REM Firma e l'Immagine del Medico
                If Not IsDBNull(dr("imgFirma")) Then
                    Dim arrImage() As Byte = CType(dr("imgFirma"), Byte())
                    ' The file name carries the user id, and SignPDF reads this same path to add
                    ' the image to the visible signature.
                    Dim ms As New FileStream(PercorsoTmp & Utente.idUtente & "img_firma.jpg", IO.FileMode.CreateNew)
                    ms.Write(arrImage, 0, arrImage.Length)
                    ms.Close()
                End If
                With Medico
                    If Not IsDBNull(dr("ModelloReferto")) Then .NomeModello = dr("ModelloReferto").ToString Else .NomeModello = ""
                End With

                If Parametri = True Then
                    If Not IsDBNull(dr("TipologiaStrutturaProdDoc")) Then
                        ' Modalita shows the code itself, as bridator picker below does. The other
                        ' three fields show the joined description and keep the code in Tag.
                        txtModalita.Text = dr("TipologiaStrutturaProdDoc").ToString
                        txtModalita.Tag = dr("TipologiaStrutturaProdDoc").ToString
                    Else
                        txtModalita.Text = ""
                        txtModalita.Tag = ""
                    End If
                    If Not IsDBNull(dr("ClassificazionePratica")) Then
                        ' With no matching lookup row the LEFT JOIN yields NULL, whose ToString is
                        ' empty. The field then fails the required check even though bridator code is
                        ' in Tag.
                        txtClassificazione.Text = dr("DescPraticaClinica").ToString
                        txtClassificazione.Tag = dr("ClassificazionePratica").ToString
                    Else
                        txtClassificazione.Text = ""
                        txtClassificazione.Tag = ""
                    End If
                    If Not IsDBNull(dr("TipologiaAttivitaStruttura")) Then
                        txtTipologiaAttivita.Text = dr("DescTipoAttivita").ToString
                        txtTipologiaAttivita.Tag = dr("TipologiaAttivitaStruttura").ToString
                    Else
                        txtTipologiaAttivita.Text = ""
                        txtTipologiaAttivita.Tag = ""
                    End If
                    If Not IsDBNull(dr("LivelloConfidenzialita")) Then
                        txtConfidenzialita.Text = dr("DescConfidenzialita").ToString
                        txtConfidenzialita.Tag = dr("LivelloConfidenzialita").ToString
                    Else
                        txtConfidenzialita.Text = ""
                        txtConfidenzialita.Tag = ""
                    End If
                End If
            End While
            dr.Close()
            cn.Close()
            dr = Nothing
            cn = Nothing
        Catch ex As Exception
            Call Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try
    End Sub
    Private Sub Replace_Testo(oldTesto As String, newTesto As String)
        ' FindAll collects every match before any replacement, so replacing cannot shift the
        ' ranges still to be found. SearchOptions.None means matching ignores case and also
        ' matches inside longer words.
        Dim arrTesto() As DocumentRange = Modello.Document.FindAll(oldTesto, SearchOptions.None)
        For k = 0 To arrTesto.Length - 1
            Modello.Document.Replace(arrTesto(k), newTesto)
        Next

    End Sub
    ''' <summary>
    ''' Button 0 lists all patients with a hidden id column. Button 1 resets the global Paziente as
    ''' well as the text box, so a later search sends an empty fiscal code.
    ''' </summary>
    Private Sub txtPaziente_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPaziente.ButtonClick
        Dim stringa As String = ""
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata
                stringa = "SELECT [idPaziente],[Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[DataNascita] FROM [Pazienti]"
                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Indirizzo", "Indirizzo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(2, "Cap", "Cap", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(3, "Localita", "Localita", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(4, "Pr", "Provincia", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(5, "Cod.Fiscale", "CFPaziente", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(6, "Data Nascita", "DataNascita", 140, DevExpress.Utils.FormatType.DateTime, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(7, "Id", "idPaziente", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                My.Forms.frmGriglia.nomefileVisualizzazione = "lstPazienti"
                My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
                My.Forms.frmGriglia.queryGriglia = stringa
                My.Forms.frmGriglia.ShowDialog()
                ' A non-zero value from RigaGriglia(0) is taken as the chosen patient id.
                If RigaGriglia(0) <> 0 Then Call Cerca_Record(RigaGriglia(0))
            Case 1 'X
                With Paziente
                    .IdPaziente = 0
                    .Nominativo = ""
                    .CodFisc = ""
                    txtPaziente.Text = ""
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Finds an unsent report with the same structure, doctor, patient fiscal code and the three
    ''' coded fields. Confidentiality, date and obscuring are not part of this match. Codes are sent
    ''' as string parameters taken from each field's Tag.
    ''' </summary>
    Private Sub Cerca_Referto()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        ' A search without a match leaves nothing from an earlier search to replace.
        _IdReferto = 0
        imageRefertoPdf = Nothing
        Try
            cn.Open()
            Dim strSql As String = "Select Top 1 [idReferto],[DataReferto],[CFPaziente],[FileRefertoPdf] From [Referti]"
            strSql &= " Where IdStruttura=" & Struttura.IdStruttura
            strSql &= " And IdMedicoRefertante=@IdMedicoRefertante"
            strSql &= " And CFPaziente=@CFPaziente"
            strSql &= " And Inviato=0"
            strSql &= " And [TipologiaStrutturaProdDoc]=@Modalita"
            strSql &= " And [ClassificazionePratica]=@Classificazione"
            strSql &= " And [TipologiaAttivitaStruttura]=@Tipologia"

            Dim dr As SqlClient.SqlDataReader
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = strSql
            cmd.Parameters.AddWithValue("@IdMedicoRefertante", txtMedico.Tag.ToString)
            ' An unset fiscal code (Nothing) is sent as empty text, so the parameter always
            ' carries a value.
            cmd.Parameters.AddWithValue("@CFPaziente", If(Paziente.CodFisc, ""))
            cmd.Parameters.AddWithValue("@Modalita", txtModalita.Tag.ToString)
            cmd.Parameters.AddWithValue("@Classificazione", txtClassificazione.Tag.ToString)
            cmd.Parameters.AddWithValue("@Tipologia", txtTipologiaAttivita.Tag.ToString)
            dr = cmd.ExecuteReader()
            ' Top 1 limits the loop to at most one pass.
            While dr.Read()
                _IdReferto = dr("IdReferto")
                imageRefertoPdf = CType(dr("FileRefertoPdf"), Byte())
            End While
            dr.Close()
            cn.Close()
            dr = Nothing
            cn = Nothing
        Catch ex As Exception
            Call Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try

    End Sub
    ''' <summary>
    ''' Each test replaces sMsg, so the message names only the last missing field in this order, and
    ''' an empty File Referto is reported over all others. Every path shown that fills a Text also
    ''' sets bridator Tag, so passing here means the Tag values read by Cerca_Referto are not Nothing.
    ''' </summary>
    Private Function CTRL_DatiObbligatori() As Boolean
        ' Only Text is tested; a field whose Tag holds a code but whose Text is empty still counts
        ' as missing.
        Dim sMsg As String = ""
        If txtMedico.Text = "" Then sMsg = "Medico refertante"
        If txtPaziente.Text = "" Then sMsg = "Paziente"
        If txtModalita.Text = "" Then sMsg = "Modalità Organizzativa"
        If txtClassificazione.Text = "" Then sMsg = "Classificazione pratica clinica o specialistica"
        If txtTipologiaAttivita.Text = "" Then sMsg = "Tipologia di attività clinica/organizzativa"
        If txtConfidenzialita.Text = "" Then sMsg = "Livello Confidenzialità"
        If txtFileReferto.Text = "" Then sMsg = "File Referto"

        If sMsg <> "" Then
            sMsg = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & sMsg
            Call Messaggi.Critico(sMsg, "Attenzione!")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Signing uses the doctor's stored certificate when one was loaded; otherwise the user picks
    ''' one from the store. Cancelling that choice, or picking one without a private key, stops the
    ''' save with a warning. After signing, the ".p7m" file is read and inserted, and the form
    ''' closes with DialogResult OK.
    ''' </summary>
    Private Sub SalvaReferto()
        Dim cmd As New SqlCommand

        Dim cn As New SqlConnection(GetConnectionString)
        Dim strSql As String
        Dim strStmt As String
        Dim bSqlPdf() As Byte = Nothing

        If chkFirma.Checked = True Then
            If IsNothing(CertificatoMedico) Then
                Dim cert As X509Certificate2 = GetCertificate()
                If cert IsNot Nothing Then
                    SignPDF(cert, txtFileReferto.Text)
                Else
                    Messaggi.Avviso("Attenzione!Nessun certificato trovato per firmare il file." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
                    Exit Sub
                End If
            Else
                ' This branch runs only when a certificate was loaded with the doctor.
                If CertificatoMedico IsNot Nothing Then
                    SignPDF(CertificatoMedico, txtFileReferto.Text)
                Else
                    Messaggi.Avviso("Attenzione!Nessun certificato trovato per firmare il file." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
                    Exit Sub
                End If
            End If
        End If
        ' The stored content is always the file named like the chosen PDF plus ".p7m". With
        ' signing off, such a file must already exist beside it, otherwise nothing is saved. A
        ' failed signature also stops here, because SignPDF deletes bridator partial output.
        If Not File.Exists(txtFileReferto.Text & ".p7m") Then
            Messaggi.Avviso("Attenzione!File firmato inesistente." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
            Exit Sub
        End If
        Try
            cn.Open()

            strSql = ""
            ' With a known id, the DELETE and the INSERT go to the server as one batch in a single
            ' command.
            If _IdReferto > 0 Then
                strSql = "Delete From Referti Where IdReferto=" & _IdReferto.ToString & ";"
            End If
            strSql &= "INSERT INTO [dbo].[Referti]([IdStruttura],[IdMedicoRefertante],[IdSoggettoInviante],[DataReferto],[Oscuramento],[CFPaziente]"
            strSql &= ",[FileRefertoDoc],[FileRefertoPdf],[Inviato],[TipologiaStrutturaProdDoc],[ClassificazionePratica],[TipologiaAttivitaStruttura],[LivelloConfidenzialita],Cancellato)"
            ' Inviato and Cancellato are fixed at 0, so the new row is again found by
            ' Cerca_Referto until it is sent. The sender id is 0, and FileRefertoDoc is stored as
            ' NULL.
            strStmt = " Values(@IdStruttura,@IdMedicoRefertante, @IdSoggettoInviante,@DataReferto,@Oscuramento,@CFPaziente,@FileRefertoDoc,@FileRefertoPdf,0,@Modalita,@Classificazione,@Tipologia,@Livello,0)"
            ' The signed output, not the original PDF, is what goes into FileRefertoPdf.
            bSqlPdf = ReadFile(txtFileReferto.Text & ".p7m")
            cmd = New SqlCommand(strSql & strStmt, cn)
            cmd.Parameters.Add(New SqlParameter("@IdStruttura", Struttura.IdStruttura))
            cmd.Parameters.Add(New SqlParameter("@IdMedicoRefertante", txtMedico.Tag))
            cmd.Parameters.Add(New SqlParameter("@IdSoggettoInviante", 0))
            cmd.Parameters.Add(New SqlParameter("@DataReferto", dtEmissioneDA.DateTime))
            ' The obscuring choice is stored as the combo's index; Azzera_Campi resets it to 0.
            cmd.Parameters.Add(New SqlParameter("@Oscuramento", cmbOscuramento.SelectedIndex))
            cmd.Parameters.Add(New SqlParameter("@CFPaziente", Paziente.CodFisc))
            cmd.Parameters.Add(New SqlParameter("@FileRefertoDoc", SqlDbType.VarBinary))
            cmd.Parameters("@FileRefertoDoc").Value = DBNull.Value
            If Not IsNothing(bSqlPdf) Then
                cmd.Parameters.Add(New SqlParameter("@FileRefertoPdf", bSqlPdf))
            Else
                cmd.Parameters.Add(New SqlParameter("@FileRefertoPdf", SqlDbType.VarBinary))
                cmd.Parameters("@FileRefertoPdf").Value = DBNull.Value
            End If

            cmd.Parameters.Add(New SqlParameter("@Modalita", txtModalita.Tag))
            cmd.Parameters.Add(New SqlParameter("@Classificazione", txtClassificazione.Tag))
            cmd.Parameters.Add(New SqlParameter("@Tipologia", txtTipologiaAttivita.Tag))
            cmd.Parameters.Add(New SqlParameter("@Livello", txtConfidenzialita.Tag))
            cmd.ExecuteNonQuery()

            ' Reached only after the insert succeeds; a database error shows the message and
            ' leaves the form open with its fields.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Call Messaggi.Errore("Attenzione!Errore in fase di salvataggio referto" & vbCrLf & ex.Message, "Errore...")
        Finally
            ' The connection is closed on both success and failure.
            If cn.State = ConnectionState.Open Then cn.Close()
            cmd = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current user's personal certificate store, which it does not create if it is
    ''' missing, and shows the Windows picker with single selection. It returns the chosen
    ''' certificate only if it has a private key. Cancelling, or choosing one without a key, returns
    ''' Nothing.
    ''' </summary>
    Private Shared Function GetCertificate() As X509Certificate2
        Dim xStore As New X509Store(StoreLocation.CurrentUser)
        xStore.Open(OpenFlags.OpenExistingOnly)
        Dim col As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(xStore.Certificates, Nothing, Nothing, X509SelectionFlag.SingleSelection)
        xStore.Close()
        For Each cert As X509Certificate2 In col
            If cert.HasPrivateKey Then
                Return cert
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Writes a signed copy of the PDF next to it, named as the PDF plus ".p7m", using a PKCS#7
    ''' signature with SHA-256. On any error it shows a message and deletes the output, without
    ''' passing the error on. SalvaReferto then finds no file and stops.
    ''' </summary>
    Private Sub SignPDF(cert As X509Certificate2, nomeFilePdf As String)
        Using processor As New PdfDocumentSigner(File.OpenRead(nomeFilePdf))
            Try
                Dim signer As New Pkcs7Signer(cert, HashAlgorithmType.SHA256)
                ' The signature field is on page 1. The rectangle runs from (20,20) to (150,50), a
                ' box 130 by 30 points near the lower-left corner of the page.
                Dim info As New PdfSignatureFieldInfo(1)
                ' The visible signature shows the doctor name as it appears in txtMedico.
                info.Name = txtMedico.Text
                info.SignatureBounds = New PdfRectangle(20, 20, 150, 50)
                Dim builder As New PdfSignatureBuilder(signer, info)

                ' The image written by Cerca_Record_Medico is added only when that temporary file
                ' exists.
                If File.Exists(PercorsoTmp & Utente.idUtente & "img_firma.jpg") Then
                    builder.SetImageData(File.ReadAllBytes(PercorsoTmp & Utente.idUtente & "img_firma.jpg"))
                End If
                processor.SaveDocument(nomeFilePdf & ".p7m", builder)
            Catch ex As Exception
                Call Messaggi.Errore("Firma del file non completata.", "Errore...")
                If File.Exists(nomeFilePdf & ".p7m") Then
                    File.Delete(nomeFilePdf & ".p7m")
                End If
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Reads a whole file into memory. A file of 2 GiB or more overflows CInt and throws, and a
    ''' missing file throws from FileInfo.Length, so callers must check that the file exists first.
    ''' </summary>
    Private Function ReadFile(sPath As String) As Byte()
        'Initialize byte array with a null value initially.
        Dim data As Byte() = Nothing

        'Use FileInfo object to get file size.
        Dim fInfo As New IO.FileInfo(sPath)
        Dim numBytes As Long = fInfo.Length

        'Open FileStream to read file
        Dim fStream As New IO.FileStream(sPath, IO.FileMode.Open, IO.FileAccess.Read)



        'Use BinaryReader to read file stream into byte array.
        Dim br As New IO.BinaryReader(fStream)

        'When you use BinaryReader, you need to supply number of bytes 
        'to read from file.
        'In this case we want to read entire file. 
        'So supplying total number of bytes.
        data = br.ReadBytes(CInt(numBytes))
        ' Closing the BinaryReader also closes the FileStream under it.
        br.Close()
        Return data
    End Function
    ''' <summary>
    ''' Clears every input field and its Tag, but not txtFileReferto, the viewer, the global
    ''' Paziente or CertificatoMedico.
    ''' </summary>
    Private Sub Azzera_Campi()
        dtEmissioneDA.DateTime = Date.Now
        txtMedico.Text = ""
        txtMedico.Tag = ""
        txtPaziente.Text = ""
        txtPaziente.Tag = ""
        txtModalita.Text = ""
        txtModalita.Tag = ""
        txtClassificazione.Text = ""
        txtClassificazione.Tag = ""
        txtTipologiaAttivita.Text = ""
        txtTipologiaAttivita.Tag = ""
        ' If this changes the index, the change handler sets confidentiality to Normal, but the
        ' two lines below clear it again. Only the doctor reload can fill it afterwards.
        cmbOscuramento.SelectedIndex = 0
        txtConfidenzialita.Text = ""
        txtConfidenzialita.Tag = ""

        ' After a reset the logged-in doctor and bridator default codes are loaded again, so
        ' consecutive reports keep the same doctor.
        If Utente.IdMedico > 0 Then
            ' Cerca_Record_Medico reports its own errors; this empty Catch only hides failures in
            ' the button changes.
            Try
                Cerca_Record_Medico(Utente.IdMedico, True)
                txtMedico.Properties.Buttons(0).Enabled = False
                txtMedico.Properties.Buttons(1).Enabled = False
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Decreases the global open-child count, except when the MDI parent is closing. The form that
    ''' brings the count to 0 releases the shared Struttura.
    ''' </summary>
    Private Sub XfrmReferto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then Struttura = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Here the chosen code is shown as Text as well as kept in Tag. A first column equal to "0"
    ''' counts as no choice.
    ''' </summary>
    Private Sub txtModalita_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtModalita.ButtonClick
        Dim stringa As String = ""
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata
                stringa = "Select [Valore],[Descrizione]  From [FSE_TipologiaStruttura]"
                AddColumnsGridRicerca(0, "Codice", "Valore", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "Descrizione", 250, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                My.Forms.frmGriglia.nomefileVisualizzazione = "lstTipologiaStruttura"
                My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
                My.Forms.frmGriglia.queryGriglia = stringa
                My.Forms.frmGriglia.ShowDialog()
                If RigaGriglia(0) <> "0" Then
                    txtModalita.Tag = RigaGriglia(0)
                    txtModalita.Text = RigaGriglia(0)
                End If
            Case 1 'X
                txtModalita.Tag = ""
                txtModalita.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' The code goes to Tag and the DisplayName column, RigaGriglia(1), is shown as Text.
    ''' </summary>
    Private Sub txtClassificazione_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtClassificazione.ButtonClick
        Dim stringa As String = ""
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata
                stringa = "Select Valore,DisplayName From [FSE_PraticaClinica]"
                AddColumnsGridRicerca(0, "Valore", "Valore", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "DisplayName", 250, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                My.Forms.frmGriglia.nomefileVisualizzazione = "lstPraticaClinica"
                My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
                My.Forms.frmGriglia.queryGriglia = stringa
                My.Forms.frmGriglia.ShowDialog()
                If RigaGriglia(0) <> "0" Then
                    txtClassificazione.Tag = RigaGriglia(0)
                    txtClassificazione.Text = RigaGriglia(1)
                End If
            Case 1 'X
                txtClassificazione.Tag = ""
                txtClassificazione.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern: the code from column 0 goes to Tag and the DisplayName from column 1 is shown.
    ''' </summary>
    Private Sub txtConfidenzialita_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtConfidenzialita.ButtonClick
        Dim stringa As String = ""
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata
                stringa = "Select [Valore] ,[DisplayName],[Descrizione]  From [FSE_LivelloConfidenzialita]"
                AddColumnsGridRicerca(0, "Valore", "Valore", 120, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "DisplayName", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Note", "Descrizione", 300, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                My.Forms.frmGriglia.nomefileVisualizzazione = "lstConfidenzialita"
                My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
                My.Forms.frmGriglia.queryGriglia = stringa
                My.Forms.frmGriglia.ShowDialog()
                If RigaGriglia(0) <> "0" Then
                    txtConfidenzialita.Tag = RigaGriglia(0)
                    txtConfidenzialita.Text = RigaGriglia(1)
                End If
            Case 1 'X
                txtConfidenzialita.Tag = ""
                txtConfidenzialita.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Works like the confidentiality picker but reads FSE_TipoAttivitaClinica.
    ''' </summary>
    Private Sub txtTipologiaAttivita_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipologiaAttivita.ButtonClick
        Dim stringa As String = ""
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata
                stringa = "Select [Valore] ,[DisplayName],[Descrizione]  From [FSE_TipoAttivitaClinica]"
                AddColumnsGridRicerca(0, "Valore", "Valore", 120, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "DisplayName", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Note", "Descrizione", 300, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                My.Forms.frmGriglia.nomefileVisualizzazione = "lstConfidenzialita"
                My.Forms.frmGriglia.cnnGriglia = GetConnectionString()
                My.Forms.frmGriglia.queryGriglia = stringa
                My.Forms.frmGriglia.ShowDialog()
                If RigaGriglia(0) <> "0" Then
                    txtTipologiaAttivita.Tag = RigaGriglia(0)
                    txtTipologiaAttivita.Text = RigaGriglia(1)
                End If
            Case 1 'X
                txtTipologiaAttivita.Tag = ""
                txtTipologiaAttivita.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Index 2 gives "V" (Very Restricted). Index 1 and every other index, including 0 and -1, give
    ''' "N" (Normal). Any index change overwrites a confidentiality value picked by hand or loaded
    ''' with the doctor.
    ''' </summary>
    Private Sub cmbOscuramento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOscuramento.SelectedIndexChanged
        If cmbOscuramento.SelectedIndex = 1 Then
            'Normalmente la confidenzialita deve essere di Normllevel
            txtConfidenzialita.Text = "Normal"
            txtConfidenzialita.Tag = "N"
        ElseIf cmbOscuramento.SelectedIndex = 2 Then
            txtConfidenzialita.Text = "Very Restricted"
            txtConfidenzialita.Tag = "V"
        Else
            'Se non è impostato nessun oscuramento l'unico valore ammissibile è N
            txtConfidenzialita.Text = "Normal"
            txtConfidenzialita.Tag = "N"
        End If
    End Sub

    Private Sub XfrmImportaReferto_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A logged-in doctor is loaded with bridator defaults and cannot be changed or cleared.
        If Utente.IdMedico > 0 Then
            Call Cerca_Record_Medico(Utente.IdMedico, True)
            txtMedico.Properties.Buttons(0).Enabled = False
            txtMedico.Properties.Buttons(1).Enabled = False
        End If
        ' The patient is loaded after the doctor, from the id set through impostaIdPaziente.
        If _IdPaziente <> 0 Then
            Cerca_Record(_IdPaziente)
        End If
    End Sub
    ''' <summary>
    ''' Button 0 opens the file dialog in the last folder used and filters for PDF first. Button 1
    ''' clears the path and closes the preview.
    ''' </summary>
    Private Sub txtFileReferto_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFileReferto.ButtonClick
        Select Case e.Button.Index
            Case 0 'lente+ricerca avanzata

                Dim nom As New OpenFileDialog
                nom.InitialDirectory = Leggi_Ultima_Cartella()
                nom.Filter = "File Referto (*.pdf)|*.pdf|File firmato (*.p7m)|*.p7m|Tutti i File (*.*)|*.*"
                nom.FilterIndex = 1
                nom.RestoreDirectory = True

                If nom.ShowDialog() = DialogResult.OK Then
                    Try
                        ' InStr is 1-based, so subtracting 1 keeps the folder with bridator trailing
                        ' backslash. For "C:\Referti\a.pdf" the name starts at 12 and the kept
                        ' text is the first 11 characters, "C:\Referti\". The first occurrence of
                        ' the name is used.
                        Call Salva_Ultima_Cartella(nom.FileName.Substring(0, InStr(nom.FileName, nom.SafeFileName) - 1))
                        txtFileReferto.Text = nom.FileName
                        ' If loading fails, the path and the saved folder stay set even though the
                        ' error message is shown.
                        PdfViewer.LoadDocument(nom.FileName)
                    Catch ex As Exception
                        Call Messaggi.Errore("Impossibile leggere il file dal disco. : " & ex.Message, "Errore...")
                    Finally
                    End Try
                End If
            Case 1 'X
                txtFileReferto.Text = ""
                PdfViewer.CloseDocument()
        End Select
    End Sub
    ''' <summary>
    ''' Reads the last folder from a per-user file in the startup folder. A missing or unreadable
    ''' file, or empty content, falls back to the startup folder. The trim removes the line end that
    ''' WriteLine added when saving.
    ''' </summary>
    Private Function Leggi_Ultima_Cartella() As String
        Dim strTestoLetto As String

        Try
            Using SR As StreamReader = New StreamReader(Application.StartupPath & "\" & Utente.idUtente.ToString & "_CartellaReferti.Ini")
                strTestoLetto = SR.ReadToEnd().TrimEnd(ControlChars.Cr, ControlChars.Lf)
                SR.Close()
            End Using
        Catch ex As Exception
            Return Application.StartupPath
        End Try
        If strTestoLetto = "" Then strTestoLetto = Application.StartupPath
        Return strTestoLetto
    End Function
    ''' <summary>
    ''' Overwrites the per-user file with the one folder path; write errors are ignored.
    ''' </summary>
    Private Sub Salva_Ultima_Cartella(Cartella As String)
        Try
            Using SW As StreamWriter = New StreamWriter(Application.StartupPath & "\" & Utente.idUtente.ToString & "_CartellaReferti.Ini")
                'The line to write to the file.
                SW.WriteLine(Cartella)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Validates, then looks for an unsent report with the same key. Yes replaces it. No followed
    ''' by Yes sets _IdReferto to 0, so SalvaReferto inserts a second row. Two Nos stop. The form is
    ''' reset after SalvaReferto whether or not the save went through.
    ''' </summary>
    Private Sub btnEsegui_Click(sender As Object, e As EventArgs) Handles btnEsegui.Click
        If CTRL_DatiObbligatori() = False Then Exit Sub
        Call Cerca_Referto()
        ' Cerca_Referto resets this to Nothing first, so it is set only when this search found a
        ' match.
        If Not IsNothing(imageRefertoPdf) Then
            If Messaggi.SiNo("Attenzione!Referto già esistente e mai inviato.Sostituisco il referto esistente?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then
                If Messaggi.SiNo("Attenzione!Vuoi creare un nuovo referto?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                Else
                    _IdReferto = 0
                End If
            End If
        End If
        Call SalvaReferto()
        dtEmissioneDA.DateTime = Date.Now
        Call Azzera_Campi()

    End Sub

    ''' <summary>
    ''' Only file drops are accepted; other data leaves the effect unset, so they cannot be dropped.
    ''' </summary>
    Private Sub PdfViewer_DragEnter(sender As Object, e As DragEventArgs) Handles PdfViewer.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Dropped files are handled in order and the last PDF loaded is the one kept. The first file
    ''' without a ".pdf" extension, compared without regard to case, ends the handler, so files
    ''' after it are skipped. Only ArgumentException is caught here.
    ''' </summary>
    Private Sub PdfViewer_DragDrop(sender As Object, e As DragEventArgs) Handles PdfViewer.DragDrop
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)

        For Each f As String In files
            Try
                Dim Ext As String = System.IO.Path.GetExtension(f)
                If LCase(Ext) <> ".pdf" Then
                    Return
                End If
                PdfViewer.LoadDocument(f)
                txtFileReferto.Text = f
            Catch ex As ArgumentException
                MessageBox.Show(ex.Message)
            End Try
        Next
    End Sub
End Class
