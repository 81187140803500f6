' Loads patient and doctor data from SQL Server into the report form, signs the report PDF with a
' certificate and stores the result as a row of the Referti table. Cerca_Record_Medico supplies
' most of the shared state: it sets CertificatoMedico, the Medico fields and the FSE code Tags on
' the form's text boxes, and writes the doctor's signature image to a per-user temp file.
' SalvaReferto hands CertificatoMedico, or a certificate the user picks, to SignPDF, which also
' draws that image in the signature box. SalvaReferto then saves the signed file with the Tags and
' the Paziente.CodFisc filled by LeggiPaziente. IniettaCDA embeds a CDA XML file in a PDF as an
' attachment.
Imports System.Windows.Forms
Imports Media.Base.Framework
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.Utils.Drawing
Imports System.IO
Imports DevExpress.XtraReports.UI
Imports DevExpress.Pdf
Imports System.Xml.Schema
Imports System.Security.Cryptography
Imports DevExpress.Pdf.Xmp
Imports DevExpress.XtraEditors

Partial Public Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedure Private"

    ''' <summary>
    ''' Fills Paziente from the row for _IdPaziente. NULL text columns become "" and a NULL
    ''' DataNascita becomes DateTime's default value. If several rows match, the last one wins. If
    ''' none match, Paziente keeps bridator previous values.
    ''' </summary>
    Private Sub LeggiPaziente()
        ' _IdPaziente is joined straight into the SQL text, so its string form is the whole
        ' filter. A failure while reading shows a message and can leave Paziente partly filled if
        ' it happens partway through a row.
        Dim sc As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand

        Try
            sc.Open()
            cmd.Connection = sc
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "Select * from Pazienti Where IdPaziente=" & _IdPaziente
            Dim Result As SqlDataReader = cmd.ExecuteReader
            While Result.Read
                With Paziente
                    If IsDBNull(Result("Nominativo")) = False Then
                        .Nominativo = Result("Nominativo")
                    Else
                        .Nominativo = ""
                    End If
                    If IsDBNull(Result("Indirizzo")) = False Then
                        .Indirizzo = Result("Indirizzo")
                    Else
                        .Indirizzo = ""
                    End If
                    If IsDBNull(Result("Cap")) = False Then
                        .Cap = Result("Cap")
                    Else
                        .Cap = ""
                    End If
                    If IsDBNull(Result("Provincia")) = False Then
                        .Pr = Result("Provincia")
                    Else
                        .Pr = ""
                    End If
                    If IsDBNull(Result("CFPaziente")) = False Then
                        .CodFisc = Result("CFPaziente")
                    Else
                        .CodFisc = ""
                    End If
                    If IsDBNull(Result("Telefono")) = False Then
                        .Telefono = Result("Telefono")
                    Else
                        .Telefono = ""
                    End If

                    If IsDBNull(Result("Cellulare")) = False Then
                        .Cellulare = Result("Cellulare")
                    Else
                        .Cellulare = ""
                    End If

                    If IsDBNull(Result("Email")) = False Then
                        .Email = Result("Email")
                    Else
                        .Email = ""
                    End If

                    If IsDBNull(Result("Sesso")) = False Then
                        .Sesso = Result("Sesso")
                    Else
                        .Sesso = ""
                    End If

                    If IsDBNull(Result("DataNascita")) = False Then
                        .DataNascita = Result("DataNascita")
                    Else
                        .DataNascita = New DateTime
                    End If

                End With
            End While
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        Finally
            sc.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Signs nomeFileReferto into nomeFileFirmato when chkFirma is ticked, then stores the signed
    ''' PDF, the optional source document, the form's report text and the FSE codes held in the
    ''' controls' Tags. The doctor's CertificatoMedico is used when set, otherwise the user picks
    ''' one through GetCertificate. If no certificate is usable, the method returns before any
    ''' database work. With chkFirma unticked, nomeFileFirmato has to exist already.
    ''' </summary>
    Private Sub SalvaReferto(nomeFileReferto As String, nomeFileDoc As String, nomeFileFirmato As String)
        Dim FileReferto As Object
        Dim cmd As New SqlCommand
        Dim scRefert As New SqlConnection(GetConnectionString)

        Dim st1 As String, St2 As String
        Dim fs As FileStream

        Dim ReadContent As Byte() = Nothing

        If chkFirma.Checked = True Then
            If IsNothing(CertificatoMedico) Then
                Dim Certificato As X509Certificate2 = GetCertificate()
                If Certificato IsNot Nothing Then
                    SignPDF(Certificato, nomeFileReferto, nomeFileFirmato)
                Else
                    Messaggi.Avviso("Attenzione!Nessun certificato trovato per firmare il file." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
                    Exit Sub
                End If
            Else
                If CertificatoMedico IsNot Nothing Then
                    SignPDF(CertificatoMedico, nomeFileReferto, nomeFileFirmato)
                Else
                    Messaggi.Avviso("Attenzione!Nessun certificato trovato per firmare il file." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
                    Exit Sub
                End If
            End If
        End If

        ' SignPDF only reports a signing error and deletes nomeFileFirmato, so this check is what
        ' keeps a failed signature from being saved.
        If Not File.Exists(nomeFileFirmato) Then
            Messaggi.Avviso("Attenzione!File firmato inesistente." & vbCrLf & "Impossibile salvare il referto.", "Errore...")
            Exit Sub
        End If

        Try
            scRefert.Open()

            st1 = ""
            ' A positive _IdReferto turns the save into a replacement by deleting the old row in
            ' the same batch. For example, 42 gives "Delete From Referti Where IdReferto=42;INSERT
            ' ...". With 0 or less, only the INSERT runs.
            If _IdReferto > 0 Then
                st1 = "Delete From Referti Where IdReferto=" & _IdReferto.ToString & ";"
            End If
            st1 = st1 & "INSERT INTO [dbo].[Referti]([IdStruttura],[IdMedicoRefertante],[IdSoggettoInviante],[DataReferto],[Oscuramento],[CFPaziente]"
            st1 = st1 & ",[FileRefertoDoc],[FileRefertoPdf],[Inviato],[TipologiaStrutturaProdDoc],[ClassificazionePratica],[TipologiaAttivitaStruttura],[LivelloConfidenzialita],Cancellato,Diagnosi,Referto,Conclusioni,Suggerimenti,Controlli,NRE)"
            ' Inviato and Cancellato are written as literal 0, so each saved row starts as not
            ' sent and not deleted. @Modalita, @Classificazione, @Tipologia and @Livello fill
            ' TipologiaStrutturaProdDoc, ClassificazionePratica, TipologiaAttivitaStruttura and
            ' LivelloConfidenzialita, in that order.
            St2 = " Values(@IdStruttura,@IdMedicoRefertante, @IdSoggettoInviante,@DataReferto,@Oscuramento,@CFPaziente,@FileRefertoDoc,@FileRefertoPdf,0,@Modalita,@Classificazione,@Tipologia,@Livello,0,"
            St2 = St2 & "@Diagnosi,@Referto,@Conclusioni,@Suggerimenti,@Controlli,@NRE)"

            ' An empty nomeFileDoc leaves FileReferto as Nothing, which becomes a NULL
            ' FileRefertoDoc. Otherwise the document's bytes are stored as read, with no
            ' conversion.
            If nomeFileDoc <> "" Then
                FileReferto = File.ReadAllBytes(nomeFileDoc)
            End If
            ReadContent = File.ReadAllBytes(nomeFileFirmato)

            'Modificato 23/09/2021
            'Nel campo FileRefertoDoc Va passato il documento INTEGRO
            'Sarà il gestionale che in fase di visualizzazione di generare il pdf

            Dim tr As SqlTransaction = scRefert.BeginTransaction()
            ' Delete and insert run as one command inside the transaction, so the delete only
            ' becomes permanent at Commit. Commit is reached only after the insert has succeeded.
            cmd = New SqlCommand(st1 & St2, scRefert)
            cmd.Transaction = tr
            cmd.Parameters.Add(New SqlParameter("@IdStruttura", Struttura.IdStruttura))
            ' Tags are passed as the objects the controls hold. Cerca_Record_Medico sets
            ' txtMedico.Tag from IdMedico. It sets the four FSE Tags to code strings, or to ""
            ' when the column is NULL, but only when Parametri is true.
            cmd.Parameters.Add(New SqlParameter("@IdMedicoRefertante", txtMedico.Tag))
            cmd.Parameters.Add(New SqlParameter("@IdSoggettoInviante", 0))
            cmd.Parameters.Add(New SqlParameter("@DataReferto", dtEmissioneDA.DateTime))
            ' The zero-based SelectedIndex is stored, not the text, so the order of the combo's
            ' items defines the Oscuramento codes. No selection gives -1.
            cmd.Parameters.Add(New SqlParameter("@Oscuramento", cmbOscuramento.SelectedIndex))
            ' CodFisc comes from LeggiPaziente. If that found no row, whatever value Paziente
            ' already held is saved.
            cmd.Parameters.Add(New SqlParameter("@CFPaziente", Paziente.CodFisc))
            If Not IsNothing(FileReferto) Then
                cmd.Parameters.Add(New SqlParameter("@FileRefertoDoc", FileReferto))
            Else
                ' A typed VarBinary parameter is needed for NULL here. A parameter built from
                ' DBNull alone is sent as text, which SQL Server will not convert implicitly to a
                ' binary column.
                cmd.Parameters.Add(New SqlParameter("@FileRefertoDoc", SqlDbType.VarBinary))
                cmd.Parameters("@FileRefertoDoc").Value = DBNull.Value
            End If
            If Not IsNothing(ReadContent) Then
                cmd.Parameters.Add(New SqlParameter("@FileRefertoPdf", ReadContent))
            Else
                cmd.Parameters.Add(New SqlParameter("@FileRefertoPdf", SqlDbType.VarBinary))
                cmd.Parameters("@FileRefertoPdf").Value = DBNull.Value
            End If
            cmd.Parameters.Add(New SqlParameter("@Modalita", txtModalita.Tag))
            cmd.Parameters.Add(New SqlParameter("@Classificazione", txtClassificazione.Tag))
            cmd.Parameters.Add(New SqlParameter("@Tipologia", txtTipologiaAttivita.Tag))
            cmd.Parameters.Add(New SqlParameter("@Livello", txtConfidenzialita.Tag))
            cmd.Parameters.Add(New SqlParameter("@Diagnosi", txtDescDiagnosi.Text))
            cmd.Parameters.Add(New SqlParameter("@Referto", txtReferto.Text))
            cmd.Parameters.Add(New SqlParameter("@Conclusioni", txtConclusioni.Text))
            cmd.Parameters.Add(New SqlParameter("@Suggerimenti", txtSuggerimenti.Text))
            cmd.Parameters.Add(New SqlParameter("@Controlli", txtControlli.Text))
            cmd.Parameters.Add(New SqlParameter("@NRE", _NRE))

            cmd.ExecuteNonQuery()
            tr.Commit()
        Catch ex As Exception
            ' Any failure ends here, whether it comes from opening the connection, reading a file
            ' or running the command. Nothing has been committed, so a report being replaced keeps
            ' its old row.
            Messaggi.Errore("Attenzione!Errore in fase di salvataggio referto" & vbCrLf & ex.Message, "Errore...")
        Finally
            If scRefert.State = ConnectionState.Open Then scRefert.Close()
            cmd = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Loads the doctor row for Id into the form: the name and Id into txtMedico, the contact data
    ''' and template into Medico, and the signing certificate with its key into CertificatoMedico.
    ''' It also writes the signature image to the per-user temp file that SignPDF reads. With
    ''' Parametri false, the four FSE boxes keep their current values.
    ''' </summary>
    Private Sub Cerca_Record_Medico(Id As Long, Parametri As Boolean)
        Dim sc As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand

        ' The image is written with FileMode.CreateNew, which fails if the file exists, so the old
        ' file is removed first. This also means a doctor without imgFirma leaves no image behind.
        ' The path joins PercorsoTmp, the user id and "img_firma.jpg" with no separator, so
        ' PercorsoTmp has to supply one.
        If IO.File.Exists(PercorsoTmp & Utente.idUtente & "img_firma.jpg") = True Then
            IO.File.Delete(PercorsoTmp & Utente.idUtente & "img_firma.jpg")
        End If
        Try
            sc.Open()

            Dim Result As SqlDataReader, St As String
            St = "Select MediciStruttura.idMedico, MediciStruttura.idStruttura, MediciStruttura.Nominativo, MediciStruttura.CodiceFiscale, "
            St = St & "MediciStruttura.ModelloReferto, MediciStruttura.imgFirma,MediciStruttura.IdRuolo,MediciStruttura.TipologiaStrutturaProdDoc, "

            St = St & "MediciStruttura.ClassificazionePratica, MediciStruttura.TipologiaAttivitaStruttura,MediciStruttura.LivelloConfidenzialita, "
            St = St & "FSE_LivelloConfidenzialita.DisplayName As DescConfidenzialita, FSE_PraticaClinica.DisplayName As DescPraticaClinica,FSE_TipoAttivitaClinica.DisplayName AS DescTipoAttivita,"
            St = St & "Medicistruttura.Certificato,MediciStruttura.ChiavePrivata,Telefono,Cellulare,Email"

            St = St & " From MediciStruttura "

            ' LEFT joins keep a doctor whose code has no lookup match, with the matching Desc
            ' column NULL. FSE_TipologiaStruttura is joined, but none of its columns is selected.
            St = St & " LEFT Join FSE_TipologiaStruttura On MediciStruttura.TipologiaStrutturaProdDoc = FSE_TipologiaStruttura.Valore "
            St = St & " LEFT Join FSE_PraticaClinica On MediciStruttura.ClassificazionePratica = FSE_PraticaClinica.Valore "
            St = St & " LEFT Join FSE_TipoAttivitaClinica On MediciStruttura.TipologiaAttivitaStruttura = FSE_TipoAttivitaClinica.Valore "
            St = St & " LEFT Join FSE_LivelloConfidenzialita On MediciStruttura.LivelloConfidenzialita = FSE_LivelloConfidenzialita.Valore "

            St = St & " Where IdMedico=" & Id.ToString
            cmd.Connection = sc
            cmd.CommandType = CommandType.Text
            cmd.CommandText = St

            Result = cmd.ExecuteReader
            While Result.Read
                txtMedico.Tag = Result("IdMedico")
                If IsDBNull(Result("Nominativo")) = False Then
                    txtMedico.Text = Result("Nominativo").ToString
                End If

                ' CertificatoMedico is cleared for each row, so a doctor without a certificate
                ' never keeps the previous doctor's. SalvaReferto then falls back to
                ' GetCertificate.
                CertificatoMedico = Nothing
                If IsDBNull(Result("Certificato")) = False Then
                    If Result("Certificato").ToString <> "" Then
                        ' Certificato holds the certificate as Base64 and ChiavePrivata holds the
                        ' RSA key as XML. CopyWithPrivateKey returns a new certificate bound to
                        ' that key, which Pkcs7Signer needs in order to sign. A NULL ChiavePrivata
                        ' gives "" here, and FromXmlString then throws into the Catch.
                        CertificatoMedico = New X509Certificate2(Convert.FromBase64String(Result("Certificato").ToString))
                        Dim RSA As New RSACryptoServiceProvider
                        RSA.FromXmlString(Result("ChiavePrivata").ToString)
                        CertificatoMedico = CertificatoMedico.CopyWithPrivateKey(RSA)
                    End If
                End If

                If IsDBNull(Result("imgFirma")) = False Then
                    Dim ImgFirma() As Byte = CType(Result("imgFirma"), Byte())

                    Dim fs As New IO.FileStream(PercorsoTmp & Utente.idUtente & "img_firma.jpg", IO.FileMode.CreateNew)
                    fs.Write(ImgFirma, 0, ImgFirma.Length)
                    fs.Close()
                End If
                With Medico
                    If IsDBNull(Result("Nominativo")) = False Then
                        .Nominativo = Result("Nominativo").ToString
                    Else
                        .Nominativo = ""
                    End If
                    If IsDBNull(Result("CodiceFiscale")) = False Then
                        .CodiceFiscale = Result("CodiceFiscale").ToString
                    Else
                        .CodiceFiscale = ""
                    End If
                    If IsDBNull(Result("Cellulare")) = False Then
                        .Cellulare = Result("Cellulare").ToString
                    Else
                        .Cellulare = ""
                    End If
                    If IsDBNull(Result("Telefono")) = False Then
                        .Telefono = Result("Telefono").ToString
                    Else
                        .Telefono = ""
                    End If
                    If IsDBNull(Result("Email")) = False Then
                        .Email = Result("Email").ToString
                    Else
                        .Email = ""
                    End If
                    If IsDBNull(Result("ModelloReferto")) = False Then
                        .NomeModello = Result("ModelloReferto").ToString
                    Else
                        .NomeModello = ""
                    End If
                    txtModulo.Text = .NomeModello
                End With
                ' Text shows the lookup's DisplayName, while Tag keeps the code that SalvaReferto
                ' stores. For TipologiaStrutturaProdDoc both hold the raw code, since no
                ' description is selected for it. The test is on the code column, so an unmatched
                ' code gives an empty Text but a filled Tag.
                If Parametri = True Then
                    If IsDBNull(Result("TipologiaStrutturaProdDoc")) = False Then
                        txtModalita.Text = Result("TipologiaStrutturaProdDoc").ToString
                        txtModalita.Tag = Result("TipologiaStrutturaProdDoc").ToString
                    Else
                        txtModalita.Text = ""
                        txtModalita.Tag = ""
                    End If
                    If IsDBNull(Result("ClassificazionePratica")) = False Then
                        txtClassificazione.Text = Result("DescPraticaClinica").ToString
                        txtClassificazione.Tag = Result("ClassificazionePratica").ToString
                    Else
                        txtClassificazione.Text = ""
                        txtClassificazione.Tag = ""
                    End If
                    If IsDBNull(Result("TipologiaAttivitaStruttura")) = False Then
                        txtTipologiaAttivita.Text = Result("DescTipoAttivita").ToString
                        txtTipologiaAttivita.Tag = Result("TipologiaAttivitaStruttura").ToString
                    Else
                        txtTipologiaAttivita.Text = ""
                        txtTipologiaAttivita.Tag = ""
                    End If
                    If IsDBNull(Result("LivelloConfidenzialita")) = False Then
                        txtConfidenzialita.Text = Result("DescConfidenzialita").ToString
                        txtConfidenzialita.Tag = Result("LivelloConfidenzialita").ToString
                    Else
                        txtConfidenzialita.Text = ""
                        txtConfidenzialita.Tag = ""
                    End If
                End If
            End While
            ' Clearing sc after a successful read means the Finally only closes a connection when
            ' an exception skipped these lines.
            Result.Close()
            sc.Close()
            Result = Nothing
            sc = Nothing
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        Finally
            If sc IsNot Nothing Then sc.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the current user's personal store and shows the Windows selection dialog for a single
    ''' certificate. Cancelling yields an empty collection and so Nothing. A picked certificate
    ''' without a private key also gives Nothing, since it cannot sign. OpenExistingOnly makes Open
    ''' throw if the store is absent, and that exception reaches the caller.
    ''' </summary>
    Private Shared Function GetCertificate() As X509Certificate2
        Dim Store As New X509Store(StoreLocation.CurrentUser)
        Store.Open(OpenFlags.OpenExistingOnly)
        Dim Collection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(Store.Certificates, Nothing, Nothing, X509SelectionFlag.SingleSelection)
        Store.Close()
        For Each Certificate As X509Certificate2 In Collection
            If Certificate.HasPrivateKey = True Then Return Certificate
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a SHA-256 PKCS#7 signature field on page 1 of nomeFilePdf and writes the result to
    ''' nomeFileFirmato. Errors are shown and any output is deleted, but nothing is rethrown, so
    ''' callers detect failure by the missing file.
    ''' </summary>
    Private Sub SignPDF(cert As X509Certificate2, nomeFilePdf As String, nomeFileFirmato As String)
        Using docSigner As New PdfDocumentSigner(IO.File.OpenRead(nomeFilePdf))
            Try
                Dim Signer As New Pkcs7Signer(cert, DevExpress.Office.DigitalSignatures.HashAlgorithmType.SHA256)
                Dim FieldInfo As New PdfSignatureFieldInfo(1)
                ' Dots separate levels in PDF field names, so they are turned into spaces; for
                ' example, "A.B" becomes "A B".
                FieldInfo.Name = txtMedico.Text.Replace(".", " ")
                ' PdfRectangle takes left, bottom, right and top in points from the page's
                ' lower-left corner. This gives a box 130 wide and 30 high, set 20 points in from
                ' that corner.
                FieldInfo.SignatureBounds = New PdfRectangle(20, 20, 150, 50)
                Dim signatureBuilder As New PdfSignatureBuilder(Signer, FieldInfo)
                ' The image written by Cerca_Record_Medico is drawn in the box when it exists.
                ' Without it, the field is signed with no picture.
                If IO.File.Exists(PercorsoTmp & Utente.idUtente & "img_firma.jpg") = True Then
                    signatureBuilder.SetImageData(IO.File.ReadAllBytes(PercorsoTmp & Utente.idUtente & "img_firma.jpg"))
                End If
                ' nomeFilePdf is still open for reading through the signer at this point, so the
                ' output has to go to a different path.
                docSigner.SaveDocument(nomeFileFirmato, {signatureBuilder})
            Catch ex As Exception
                Messaggi.Errore("Firma del file non completata." & ex.Message, "Errore...")
                If IO.File.Exists(nomeFileFirmato) Then IO.File.Delete(nomeFileFirmato)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Embeds nomeFileCDA in nomeFilePDF as a document-level attachment named filecda.xml and saves
    ''' the result as nomeFileReferto. A signature covers only the bytes present when it is made, so
    ''' the attachment has to be added before the file is signed. Errors are not caught here and
    ''' reach the caller.
    ''' </summary>
    Private Sub IniettaCDA(nomeFileCDA As String, nomeFilePDF As String, nomeFileReferto As String)
        Using fileProcessor As New PdfDocumentProcessor()
            fileProcessor.LoadDocument(nomeFilePDF)
            Dim attachment As New PdfFileAttachment()
            attachment.CreationDate = DateTime.Now
            attachment.Description = "File Medico CDA2"
            attachment.FileName = "filecda.xml"
            attachment.Data = File.ReadAllBytes(nomeFileCDA)
            fileProcessor.AttachFile(attachment)
            fileProcessor.SaveDocument(nomeFileReferto)
        End Using
    End Sub

#End Region

End Class
