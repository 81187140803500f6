' The form lists the reports of one referring doctor for the current facility and signs the
' selected ones as PDFs in bulk. Load or the doctor button runs Cerca_Record_Medico, which puts
' the doctor Id in txtMedicoRefertante.Tag, fills Medico and writes a temporary signature image.
' CaricaGriglia then uses that Tag to query the grid. btnFirma_Click checks the required data and
' asks for a certificate, then for each selected row runs LeggiReferto (database to file), SignPDF
' (file to signed file) and SalvaReferto (signed file back to database). These share the per-user
' image path and the per-report file names.
Imports Media.Base.Framework
Imports DevExpress.Pdf
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates


Public Class XfrmFirmaMassiva

    ''' <summary>
    ''' Used only to open the doctor search; the chosen row is read afterwards from RigaGriglia.
    ''' </summary>
    Dim GestioneRicetta As New ClsRicette
    ''' <summary>
    ''' Built in Cerca_Record_Medico from the stored Base64 certificate and XML private key;
    ''' btnFirma_Click takes its signing certificate from GetCertificate instead.
    ''' </summary>
    Dim CertificatoMedico As X509Certificate2

    Public Event queryChanged As EventHandler


    ''' <summary>
    ''' Holds the chosen doctor's data; Cerca_Record_Medico fills Nominativo, CodiceFiscale,
    ''' Telefono, Cellulare, Email and NomeModello, CTRL_DatiObbligatori checks CodiceFiscale and
    ''' SignPDF names the signature field after Nominativo.
    ''' </summary>
    Private Structure sMedico
        Public Nominativo As String
        Public CodiceFiscale As String
        Public Telefono As String
        Public Cellulare As String
        Public Email As String
        Public NomeModello As String
        Public Modalita As String
        Public Classificazione As String
        Public AttivitaClinica As String
        Public Confidenzialita As String
        Public Certificato As Byte()

    End Structure
    ''' <summary>
    ''' Fields are overwritten only when the doctor query returns a row, so a lookup that finds
    ''' nothing leaves the previous doctor's values in place.
    ''' </summary>
    Dim Medico As sMedico

    Dim RefertoPdf As Byte()
    ''' <summary>
    ''' Rebuilds the grid for the selected facility and doctor; the data adapter opens and closes
    ''' the connection itself, and any error is shown and leaves the grid as it was.
    ''' </summary>
    Private Sub CaricaGriglia()
        Dim objCn As New SqlClient.SqlConnection(GetConnectionString)
        Dim sSql As String = ""

        ' The Tag holds the doctor Id set by Cerca_Record_Medico; while it is empty, no query runs
        ' and the grid is not touched.
        If String.IsNullOrEmpty(txtMedicoRefertante.Tag) Then Exit Sub

        sSql = "Select Referti.idReferto, Referti.DataReferto, Pazienti.Nominativo, Referti.CFPaziente, Referti.Diagnosi"
        sSql += " From Referti INNER Join Pazienti On Referti.CFPaziente = Pazienti.CFPaziente"
        sSql += " Where Referti.IdStruttura=" & Struttura.IdStruttura & " And Referti.IdMedicoRefertante=" & txtMedicoRefertante.Tag.ToString
        ' Index 0 lists reports not yet sent; index 1 lists sent reports rejected because the
        ' signature was missing; any other index adds no filter on sending state.
        If rdFiltro.SelectedIndex = 0 Then
            sSql &= " And Inviato=0 "
        ElseIf rdFiltro.SelectedIndex = 1 Then
            sSql &= " And Inviato=1 And EsitoInvio=2 And EsitoControllo='Firma non presente'"
        End If

        sSql &= " Order by Referti.DataReferto,Referti.CFPaziente"

        Try


            Dim dsGriglia As New DataSet
            Dim objDr = New SqlClient.SqlDataAdapter(sSql, objCn)
            objDr.Fill(dsGriglia, "griglia")
            gridVista.DataSource = dsGriglia.Tables("griglia")

            ' Groups are expanded after binding so that grouped rows stay visible for selection.
            grdVista.ExpandAllGroups()

        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try

    End Sub

    Private Sub btnFiltra_Click(sender As Object, e As EventArgs) Handles btnFiltra.Click
        CaricaGriglia()


    End Sub

    Private Sub XfrmFirmaMassiva_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        ' Without a working connection the form closes at once and nothing else in Load runs.
        If Not TestConnessione() Then Me.Close() : Exit Sub
        ' Only for user type 2 with a company is the facility loaded here; otherwise Struttura
        ' keeps whatever was loaded before.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If
        lblStruttura.Text = Struttura.NomeStruttura

        ' A user tied to a doctor is locked to that doctor: the record is loaded and the search
        ' button is disabled.
        If Utente.IdMedico <> 0 Then
            Cerca_Record_Medico(Utente.IdMedico)
            txtMedicoRefertante.Properties.Buttons(0).Enabled = False
        End If


    End Sub

    Private Sub txtMedicoRefertante_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMedicoRefertante.ButtonClick
        GestioneRicetta.WinSearchMedici(Struttura.IdStruttura)

        ' A first column that is empty or not a number gives 0 and is treated as no choice, so the
        ' current doctor stays.
        If Val(RigaGriglia(0)) = 0 Then Exit Sub

        Cerca_Record_Medico(RigaGriglia(0))
    End Sub

    ''' <summary>
    ''' Loads one doctor by Id into the text box, the Medico structure, CertificatoMedico and the
    ''' temporary signature image. Any exception is shown, and the fields not yet read keep their
    ''' earlier values.
    ''' </summary>
    Private Sub Cerca_Record_Medico(Id As Long)
        Dim objCn As New SqlClient.SqlConnection(GetConnectionString)
        Dim objCmd = New SqlClient.SqlCommand
        Dim objDr As SqlClient.SqlDataReader
        Dim sSql As String

        ' The old image is removed first so that a doctor with no stored image does not sign with
        ' the previous doctor's image, and so that CreateNew below can create the file.
        If IO.File.Exists(PercorsoTmp & Utente.idUtente & "img_firma.jpg") Then
            IO.File.Delete(PercorsoTmp & Utente.idUtente & "img_firma.jpg")
        End If


        Try
            objCn.Open()

            sSql = "Select MediciStruttura.idMedico, MediciStruttura.idStruttura, MediciStruttura.Nominativo, MediciStruttura.CodiceFiscale, "
            sSql &= "MediciStruttura.ModelloReferto, MediciStruttura.imgFirma,MediciStruttura.IdRuolo,MediciStruttura.TipologiaStrutturaProdDoc, "
            sSql &= "MediciStruttura.ClassificazionePratica, MediciStruttura.TipologiaAttivitaStruttura,MediciStruttura.LivelloConfidenzialita, "
            sSql &= "FSE_LivelloConfidenzialita.DisplayName As DescConfidenzialita, FSE_PraticaClinica.DisplayName As DescPraticaClinica,FSE_TipoAttivitaClinica.DisplayName AS DescTipoAttivita,"
            sSql &= "Medicistruttura.Certificato,MediciStruttura.ChiavePrivata,Telefono,Cellulare,Email"
            sSql &= " From MediciStruttura "
            sSql &= " LEFT Join FSE_TipologiaStruttura On MediciStruttura.TipologiaStrutturaProdDoc = FSE_TipologiaStruttura.Valore "
            sSql &= " LEFT Join FSE_PraticaClinica On MediciStruttura.ClassificazionePratica = FSE_PraticaClinica.Valore "
            sSql &= " LEFT Join FSE_TipoAttivitaClinica On MediciStruttura.TipologiaAttivitaStruttura = FSE_TipoAttivitaClinica.Valore "
            sSql &= " LEFT Join FSE_LivelloConfidenzialita On MediciStruttura.LivelloConfidenzialita = FSE_LivelloConfidenzialita.Valore "
            sSql += " Where IdMedico=" & Id.ToString
            objCmd.Connection = objCn
            objCmd.CommandType = CommandType.Text
            objCmd.CommandText = sSql
            objDr = objCmd.ExecuteReader

            ' When several rows match, the values of the last row read stay.
            While objDr.Read
                Me.txtMedicoRefertante.Tag = objDr.Item("IdMedico")
                If Not IsDBNull(objDr.Item("Nominativo")) Then
                    Me.txtMedicoRefertante.Text = objDr.Item("Nominativo").ToString
                End If

                If Not IsDBNull(objDr.Item("Certificato")) Then
                    If objDr.Item("Certificato").ToString <> "" Then
                        ' The private key is attached from its XML form, so the certificate
                        ' carries the key; a failure here goes to the Catch and the rest of the
                        ' row is not read.
                        CertificatoMedico = New X509Certificate2(Convert.FromBase64String(objDr.Item("Certificato").ToString))
                        Dim rsaPrivateKey As New RSACryptoServiceProvider
                        rsaPrivateKey.FromXmlString(objDr.Item("ChiavePrivata").ToString)
                        CertificatoMedico = CertificatoMedico.CopyWithPrivateKey(rsaPrivateKey)
                    End If
                End If

                If Not IsDBNull(objDr.Item("imgFirma")) Then

                    Dim ArrImmagine() As Byte = objDr.Item("imgFirma")

                    ' CreateNew throws when the file already exists, which the deletion at the top
                    ' prevents for the first row.
                    Dim fsImmagine As New IO.FileStream(PercorsoTmp & Utente.idUtente & "img_firma.jpg", IO.FileMode.CreateNew)
                    fsImmagine.Write(ArrImmagine, 0, ArrImmagine.Length)
                    fsImmagine.Close()

                End If

                ' Null columns become empty strings, so CTRL_DatiObbligatori can compare
                ' CodiceFiscale with "".
                With Medico

                    If Not IsDBNull(objDr.Item("Nominativo")) Then
                        .Nominativo = objDr.Item("Nominativo").ToString
                    Else
                        .Nominativo = ""
                    End If

                    If Not IsDBNull(objDr.Item("CodiceFiscale")) Then
                        .CodiceFiscale = objDr.Item("CodiceFiscale").ToString
                    Else
                        .CodiceFiscale = ""
                    End If

                    If Not IsDBNull(objDr.Item("Cellulare")) Then
                        .Cellulare = objDr.Item("Cellulare").ToString
                    Else
                        .Cellulare = ""
                    End If

                    If Not IsDBNull(objDr.Item("Telefono")) Then
                        .Telefono = objDr.Item("Telefono").ToString
                    Else
                        .Telefono = ""
                    End If

                    If Not IsDBNull(objDr.Item("Email")) Then
                        .Email = objDr.Item("Email").ToString
                    Else
                        .Email = ""
                    End If

                    If Not IsDBNull(objDr.Item("ModelloReferto")) Then
                        .NomeModello = objDr.Item("ModelloReferto").ToString
                    Else
                        .NomeModello = ""
                    End If


                End With
            End While
            objDr.Close()
            objCn.Close()

            objDr = Nothing
            objCn = Nothing

        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try

    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' When the MDI parent closes, the child counter is left alone; otherwise the last child form
    ''' to close resets the shared Struttura.
    ''' </summary>
    Private Sub XfrmFirmaMassiva_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        m_ChildFormNumber -= 1

        If m_ChildFormNumber = 0 Then
            Struttura = (New strStruttura)
        End If

    End Sub

    ''' <summary>
    ''' Signs every selected grid row and counts the reports written back, then refreshes the grid.
    ''' </summary>
    Private Sub btnFirma_Click(sender As Object, e As EventArgs) Handles btnFirma.Click
        Dim drRow As DataRow
        ' Declared with no type and no value, so IsNothing below is true on each click and the
        ' certificate picker opens every time.
        Dim Certificato

        If CTRL_DatiObbligatori() = False Then Exit Sub

        ' Selection is checked before the confirmation and the certificate choice, so neither
        ' dialog appears when no row is selected.
        If grdVista.GetSelectedRows.Count <= 0 Then
            Messaggi.Avviso("Nessun referto selezionato.", "Avviso...")
            Exit Sub
        End If

        If Messaggi.SiNo("Confermi la firma dei referti selezionati?", "Messaggio...", MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Counts only reports that reached SalvaReferto; it is reported once after the loop.
        Dim ictReferti = 0


        If IsNothing(Certificato) Then
            Certificato = GetCertificate()
            If Certificato Is Nothing Then
                Messaggi.Avviso("Attenzione!Nessun certificato trovato per effettuare la firma dei referti." & vbCrLf & "Impossibile firmare.", "Errore...")
                Exit Sub
            End If
        End If
        Try
            For Each ipos As Integer In grdVista.GetSelectedRows
                drRow = grdVista.GetDataRow(ipos)
                ' Rows with IdReferto 0 are skipped. Only the reports signed here are counted.
                If drRow("IdReferto") <> 0 Then

                    'Recupera referto da database in salvato in locale su file pdf
                    LeggiReferto(drRow("IdReferto"))

                    ' Every file name is built as PercorsoPdf\<Id>RefertoPDF.PDF and
                    ' <Id>RefertoPDF_Sign.PDF (Id 125 gives "125RefertoPDF.PDF" and
                    ' "125RefertoPDF_Sign.PDF"). LeggiReferto and SalvaReferto build the same
                    ' names, so all three must change together. A report whose unsigned file was not
                    ' written is skipped, and only a return of 0 lets the signed file be written back.
                    If IO.File.Exists(PercorsoPdf & "\" & drRow("IdReferto").ToString & "RefertoPDF.PDF") AndAlso SignPDF(Certificato, PercorsoPdf & "\" & drRow("IdReferto").ToString & "RefertoPDF.PDF", PercorsoPdf & "\" & drRow("IdReferto").ToString & "RefertoPDF_Sign.PDF") = 0 Then
                        ' SalvaReferto shows its own errors and returns nothing, so the count
                        ' grows even if its update failed.
                        SalvaReferto(drRow("IdReferto"))
                        ictReferti += 1
                    End If


                End If
            Next
            If ictReferti > 0 Then
                Messaggi.Info("N° " & ictReferti.ToString & " referti firmati con successo.", "Messaggio...")
            Else
                Messaggi.Info("Nessun referto firmato.", "Messaggio...")
            End If

        Catch ex As Exception

        End Try


        ' Reloads with the current filter; since SalvaReferto sets Inviato=0, a report signed
        ' under filter 1 leaves that list, while under filter 0 it stays.
        btnFiltra.PerformClick()

    End Sub

    ''' <summary>
    ''' Returns False and shows one message listing every missing item; True only when a doctor name
    ''' and tax code are both present.
    ''' </summary>
    Private Function CTRL_DatiObbligatori() As Boolean
        Dim MsgErrore As String = ""

        If String.IsNullOrEmpty(txtMedicoRefertante.Text) Then MsgErrore = "Medico refertante" & vbCrLf
        ' With both items missing, the first ends with a line break, so the message shows each on
        ' its own line.
        If Medico.CodiceFiscale = "" Then MsgErrore &= "Codice Fiscale medico refertante"

        If MsgErrore <> "" Then
            MsgErrore = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & MsgErrore
            Messaggi.Critico(MsgErrore, "Attenzione!")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the signed PDF bytes of report Id back to its row and clears Inviato. If the signed
    ''' file is missing it only warns, and database errors are shown, not thrown.
    ''' </summary>
    Private Sub SalvaReferto(Id As Integer)

        Dim objCmd As New SqlClient.SqlCommand
        Dim objCn As New SqlClient.SqlConnection(GetConnectionString)
        Dim sSql As String
        Dim ArrReferto As Byte() = Nothing

        If IO.File.Exists(PercorsoPdf & "\" & Id.ToString & "RefertoPDF_Sign.PDF") = False Then
            Messaggi.Avviso("Attenzione!File firmato inesistente." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
            Exit Sub
        End If

        Try
            objCn.Open()

            ' The PDF goes in as a parameter, while the Id is joined into the text.
            sSql = "Update [dbo].[Referti] Set Inviato=0,[FileRefertoPDF]=@FileRefertoPdf Where IdReferto=" & Id.ToString

            ArrReferto = IO.File.ReadAllBytes(PercorsoPdf & "\" & Id.ToString & "RefertoPDF_Sign.PDF")
            objCmd = New SqlClient.SqlCommand(sSql, objCn)

            If IsNothing(ArrReferto) = False Then
                objCmd.Parameters.Add(New SqlClient.SqlParameter("@FileRefertoPdf", ArrReferto))
            Else
                objCmd.Parameters.Add(New SqlClient.SqlParameter("@FileRefertoPdf", SqlDbType.VarBinary))
                objCmd.Parameters("@FileRefertoPdf").Value = DBNull.Value
            End If

            objCmd.ExecuteNonQuery()

        Catch ex As Exception
            Messaggi.Errore("Attenzione!Errore in fase di salvataggio referto firmato" & vbCrLf & ex.Message, "Errore...")
        Finally
            If objCn.State = ConnectionState.Open Then objCn.Close()
            objCmd = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Returns 0 when the signed file was written and -1 when the PDF already holds a signature or
    ''' signing failed. The source file stays open until the Using block ends.
    ''' </summary>
    Private Function SignPDF(ByVal cert As X509Certificate2, ByVal nomeFilePdf As String, ByVal nomeFileFirmato As String) As Integer

        ' Open a document and obtain bridator signature information.
        Using signer As PdfDocumentSigner = New PdfDocumentSigner(File.OpenRead(nomeFilePdf))
            ' Every existing signature is shown to the user; any signature at all returns -1, so a
            ' report already signed is neither signed again nor saved.
            Dim signatureInfo As IList(Of PdfSignatureInfo) = signer.GetSignatureInfo()
            For i As Integer = 0 To signatureInfo.Count - 1

                Messaggi.Info(String.Format("Referto già firmato da {0} il {1}", signatureInfo(i).FieldName, signatureInfo(i).SigningTime), "Informazione...")
            Next

            If signatureInfo.Count > 0 Then
                Return -1
            End If


            ' Sign the current document and save the result to a file.
            Try
                ' The PKCS#7 signer uses SHA-256 and needs a certificate with a private key, which
                ' GetCertificate ensures.
                Dim signature As Pkcs7Signer = New Pkcs7Signer(cert, DevExpress.Office.DigitalSignatures.HashAlgorithmType.SHA256)
                'Definizione area firma
                Dim signatureFieldInfo As PdfSignatureFieldInfo = New PdfSignatureFieldInfo(1)
                ' Dots in the doctor's name become spaces in the field name, e.g. "A.B" becomes "A
                ' B".
                signatureFieldInfo.Name = Medico.Nominativo.Replace(".", " ")
                ' The visible signature sits on page 1 in a 130 by 30 point box that starts 20
                ' points from the lower-left corner.
                signatureFieldInfo.SignatureBounds = New PdfRectangle(20, 20, 150, 50)

                Dim builder As PdfSignatureBuilder = New PdfSignatureBuilder(signature, signatureFieldInfo)

                ' The image is the one written by Cerca_Record_Medico; without it the signature
                ' has no picture.
                If File.Exists(PercorsoTmp & Utente.idUtente & "img_firma.jpg") Then
                    builder.SetImageData(IO.File.ReadAllBytes(PercorsoTmp & Utente.idUtente & "img_firma.jpg"))
                End If

                signer.SaveDocument(nomeFileFirmato, builder)
                Return 0
            Catch ex As Exception
                Messaggi.Errore("Firma del file non completata." & ex.Message, "Errore...")
                ' A partly written signed file is removed so that SalvaReferto cannot store it on
                ' a later pass.
                If IO.File.Exists(nomeFileFirmato) Then IO.File.Delete(nomeFileFirmato)
                Return -1
            End Try


        End Using
    End Function

    ''' <summary>
    ''' Writes the stored PDF of report Id to PercorsoPdf as &lt;Id&gt;RefertoPDF.PDF. Errors are
    ''' shown, not thrown, so the caller finds no file and skips the report.
    ''' </summary>
    Private Sub LeggiReferto(Id As Integer)
        Dim objCn As New SqlClient.SqlConnection(GetConnectionString)
        Dim objCmd As New SqlClient.SqlCommand
        Dim sSql As String = "Select FileRefertoPdf From Referti  Where IdReferto=" & Id.ToString

        ' This removes the unsigned and signed files left from an earlier pass, so the only files
        ' present for this Id are the ones produced now.
        If IO.File.Exists(PercorsoPdf & "\" & Id.ToString & "RefertoPDF.PDF") = True Then IO.File.Delete(PercorsoPdf & "\" & Id.ToString & "RefertoPDF.PDF")
        If IO.File.Exists(PercorsoPdf & "\" & Id.ToString & "RefertoPDF_Sign.PDF") = True Then IO.File.Delete(PercorsoPdf & "\" & Id.ToString & "RefertoPDF_Sign.PDF")


        Try
            objCn.Open()
            objCmd.Connection = objCn
            objCmd.CommandType = CommandType.Text

            objCmd.CommandText = sSql

            ' With no matching row the scalar is Nothing, and with a null column the cast fails;
            ' both reach the Catch, so no unsigned file is written.
            Dim msDoc As New IO.MemoryStream(CType(objCmd.ExecuteScalar, Byte()))
            Using fs As New IO.FileStream(PercorsoPdf & "\" & Id & "RefertoPDF.PDF", FileMode.Create, FileAccess.Write)

                ' VB array bounds are upper indexes, so Length - 1 gives exactly Length bytes.
                Dim arrReferto(msDoc.Length - 1) As Byte
                msDoc.Read(arrReferto, 0, msDoc.Length)
                fs.Write(arrReferto, 0, arrReferto.Length)

            End Using


            objCn.Close()
            objCn = Nothing
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record referto:" & ex.Message, "Errore...")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current user's certificate store and a single-selection picker. Returns the chosen
    ''' certificate only if it has a private key, and Nothing when the user cancels or the key is
    ''' missing.
    ''' </summary>
    Private Shared Function GetCertificate() As X509Certificate2
        Dim store As New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)
        Dim certs As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(store.Certificates, Nothing, Nothing, X509SelectionFlag.SingleSelection)
        store.Close()
        For Each item As X509Certificate2 In certs
            If item.HasPrivateKey Then Return item
        Next
        Return Nothing
    End Function

    Private Sub gridVista_Click(sender As Object, e As EventArgs) Handles gridVista.Click

    End Sub
End Class
