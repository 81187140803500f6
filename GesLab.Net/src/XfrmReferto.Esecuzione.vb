' Builds a patient report, wraps it in a CDA XML file and stores it; the other handlers look up
' ICD9 diagnosis codes, pick a template file and manage a temporary table of prescription detail
' rows. btnEsegui_Click takes one of two paths. With no file chosen, it fills a template (or a
' stored draft), opens it in XfrmEditReferto, exports PDF/A-1b, then calls WriteCda, IniettaCDA
' and SalvaReferto in that order. With a file chosen, it sends that file through the same three
' calls. Shared form state includes Modello, _IdReferto, the imageReferto fields set by
' Cerca_Referto and the Percorso folder variables.
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports Media.Base.Framework


Partial Public Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm

    'strutture x il cda e la dematerializzazione

    Private Sub btnEsegui_Click(sender As Object, e As EventArgs) Handles btnEsegui.Click

        Dim NomeTmp As String
        Dim NomeFileCDA_Doc As String
        Dim NomeFileCDA_Signed As String

        ' A new GUID per run gives each attempt bridator own CDA XML file in the temp folder.
        NomeTmp = PercorsoTmp & System.Guid.NewGuid().ToString() & ".xml"

        ' Both names follow the pattern Ref_<CodFisc>_yyyyMMdd.pdf, with _Sign added before .pdf
        ' for the signed copy, so two runs for one patient on the same day produce the same names.
        NomeFileCDA_Doc = PercorsoPdf & "Ref_" & Paziente.CodFisc & "_" & DateTime.Now.ToString("yyyyMMdd") & ".pdf"
        NomeFileCDA_Signed = PercorsoPdf & "Ref_" & Paziente.CodFisc & "_" & DateTime.Now.ToString("yyyyMMdd") & "_Sign.pdf"

        ' Without a signature both variables hold one path, so SalvaReferto receives the same file
        ' twice and the later deletes target it twice. File.Delete does not throw when the file is
        ' already gone.
        If chkFirma.Checked = False Then NomeFileCDA_Signed = NomeFileCDA_Doc

        ' Validation comes before any file is created, so a failed check leaves nothing to clean
        ' up.
        If CTRL_DatiObbligatori() = False Then Exit Sub

        ' A blank txtFileReferto means the report is generated here from a template. Otherwise the
        ' file the user chose is sent as it is.
        If txtFileReferto.Text.Trim() = "" Then
            ' imageRefertoDoc is read right after this call, so this is where a stored draft that
            ' was never sent gets picked up.
            Cerca_Referto()

            If Not IsNothing(imageRefertoDoc) Then
                If Messaggi.SiNo("Attenzione!Referto già esistente e mai inviato.Carico il referto esistente?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The stored bytes are loaded as they are, and no placeholders are replaced,
                    ' so text edited in an earlier session is kept.
                    Modello.DocBytes = imageRefertoDoc
                Else
                    ' A blank name, or a template missing from PercorsoModelliReferti, falls back
                    ' to an empty document. The placeholder replacements below then find nothing
                    ' to replace.
                    If txtModulo.Text.Trim = "" Or File.Exists(PercorsoModelliReferti & txtModulo.Text.Trim) = False Then
                        Modello.CreateNewDocument(False)
                    Else
                        Modello.LoadDocument(PercorsoModelliReferti & txtModulo.Text.Trim)
                    End If
                    ' Each token must appear in the template exactly as written, angle brackets
                    ' included, for Replace_Testo to substitute it.
                    Replace_Testo("<NominativoPaziente>", Paziente.Nominativo)
                    Replace_Testo("<CodiceFiscalePaziente>", Paziente.CodFisc)
                    Replace_Testo("<DataReferto>", DateTime.Now.ToShortDateString)
                    Replace_Testo("<NominativoMedico>", txtMedico.Text)
                    Replace_Testo("<Diagnosi>", txtDiagnosi.Text)
                    Replace_Testo("<Referto>", txtReferto.Text)
                    Replace_Testo("<Conclusioni>", txtConclusioni.Text)
                    Replace_Testo("<Suggerimenti>", txtSuggerimenti.Text)
                    Replace_Testo("<Controlli>", txtControlli.Text)
                End If
            Else
                If txtModulo.Text.Trim = "" Or File.Exists(PercorsoModelliReferti & txtModulo.Text.Trim) = False Then
                    Modello.CreateNewDocument(False)
                Else
                    Modello.LoadDocument(PercorsoModelliReferti & txtModulo.Text.Trim)
                End If

                Replace_Testo("<NominativoPaziente>", Paziente.Nominativo)
                Replace_Testo("<CodiceFiscalePaziente>", Paziente.CodFisc)
                Replace_Testo("<DataReferto>", DateTime.Now.ToShortDateString)
                Replace_Testo("<NominativoMedico>", txtMedico.Text)
                Replace_Testo("<Diagnosi>", txtDiagnosi.Text)
                Replace_Testo("<Referto>", txtReferto.Text)
                Replace_Testo("<Conclusioni>", txtConclusioni.Text)
                Replace_Testo("<Suggerimenti>", txtSuggerimenti.Text)
                Replace_Testo("<Controlli>", txtControlli.Text)
            End If

            Dim iDocx As String
            ' The temporary PDF name starts with the user's id, so exports by different users get
            ' different file names in the temp folder.
            iDocx = PercorsoTmp & Utente.idUtente & "referto.pdf"
            Dim iDoc As String = PercorsoPdf & "Referto_" & Paziente.CodFisc & ".doc"

            ' Any earlier .doc for this patient is removed first. File.Delete does nothing if the
            ' file does not exist.
            File.Delete(iDoc)
            Modello.SaveDocument(iDoc, DocumentFormat.Doc)
            ' The dialog gets the saved .doc path together with the coded metadata held in the
            ' text boxes' Tag values, and the user edits the final text there.
            Dim editReferto As New XfrmEditReferto(_IdReferto, Struttura.IdStruttura, txtMedico.Tag, Paziente.IdPaziente, dtEmissioneDA.DateTime, txtModalita.Tag, txtClassificazione.Tag, txtTipologiaAttivita.Tag, txtConfidenzialita.Tag, cmbOscuramento.SelectedIndex, _NRE, txtDiagnosi.Text, txtReferto.Text, txtConclusioni.Text, iDoc)
            If editReferto.ShowDialog() = DialogResult.OK Then
                ' PDF/A-1b is the archival PDF profile the document is exported to before it is
                ' injected into the CDA.
                Dim PdfOptions As New PdfExportOptions With {.PdfACompatibility = PdfACompatibility.PdfA1b}
                editReferto.editReferto.ExportToPdf(iDocx, PdfOptions)
                editReferto.Dispose()


                ' The order matters: WriteCda writes the XML to NomeTmp, IniettaCDA combines it
                ' with the PDF into NomeFileCDA_Doc, and SalvaReferto stores that file along with
                ' the .doc and the signed name.
                WriteCda(NomeTmp)
                IniettaCDA(NomeTmp, iDocx, NomeFileCDA_Doc)
                SalvaReferto(NomeFileCDA_Doc, iDoc, NomeFileCDA_Signed)
                dtEmissioneDA.DateTime = DateTime.Now
                editReferto.Dispose()
                ' Cleanup failures are ignored, so a file that cannot be deleted does not stop the
                ' form from resetting after a successful save.
                Try


                    File.Delete(iDoc)
                    File.Delete(NomeFileCDA_Doc)
                    File.Delete(NomeFileCDA_Signed)
                    File.Delete(iDocx)
                Catch ex As Exception

                End Try
                Azzera_Campi()

                ' When the form was opened automatically, it closes with OK after a successful
                ' save so the caller can continue.
                If FormAutomatico = True Then
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                ' If the edit is cancelled, only the temporary .doc is removed, and nothing is
                ' written to the CDA or saved.
                editReferto.Dispose()
                File.Delete(iDoc)
            End If
        Else
            Dim NomeFileReferto As String
            ' The chosen file's path is kept here because it is both the PDF source for IniettaCDA
            ' and a file deleted after saving.
            NomeFileReferto = txtFileReferto.Text
            Cerca_Referto()

            ' If a stored PDF report exists, answering Yes keeps the current _IdReferto. Answering
            ' No and then Yes resets it to 0 before saving, and answering No twice aborts.
            If Not IsNothing(imageRefertoPdf) Then
                If Messaggi.SiNo("Attenzione!Referto già esistente e mai inviato.Sostituisco il referto esistente?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    If Messaggi.SiNo("Attenzione!Vuoi creare un nuovo referto?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                    _IdReferto = 0
                End If
            End If

            WriteCda(NomeTmp)
            IniettaCDA(NomeTmp, NomeFileReferto, NomeFileCDA_Doc)
            ' An empty string is passed for the Word file, because this path has no .doc source.
            SalvaReferto(NomeFileCDA_Doc, "", NomeFileCDA_Signed)
            Try
                File.Delete(NomeFileCDA_Doc)
                File.Delete(NomeFileCDA_Signed)
                ' The file the user selected is deleted after it has been injected and saved.
                File.Delete(NomeFileReferto)
            Catch ex As Exception

            End Try

            dtEmissioneDA.DateTime = DateTime.Now
            Azzera_Campi()
            If FormAutomatico = True Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        End If


    End Sub

    Private Sub txtDiagnosi_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDiagnosi.ButtonClick
        ' The lookup grid shows three columns (code, description and type) from codici_ICD9,
        ' sorted by type and then by description.
        AddColumnsGridRicerca(0, "Codice", "codice", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Descrizione", "descrizione", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "T", "tipologia", 40, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstcodiciidc9"
        frmGriglia.cnnGriglia = GetConnectionString()

        frmGriglia.queryGriglia = "Select [codice],[descrizione],[tipologia]  From [codici_ICD9] ORDER BY [tipologia],[descrizione]"
        frmGriglia.ShowDialog()
        ' A first cell of "0" is treated as no selection, which leaves the diagnosis fields
        ' unchanged.
        If RigaGriglia(0) <> "0" Then
            ' The Tag holds the ICD9 code, and both text boxes show the description.
            txtDiagnosi.Tag = RigaGriglia(0)
            txtDiagnosi.Text = RigaGriglia(1)
            txtDescDiagnosi.Text = RigaGriglia(1)
        End If

    End Sub

    Private Sub txtModulo_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtModulo.ButtonClick
        Select Case e.Button.Index
            ' Button 0 opens a file picker and button 1 clears the field.
            Case 0 ' File
                Dim fDialog As New OpenFileDialog
                fDialog.InitialDirectory = PercorsoModelliReferti
                fDialog.Filter = "Modello (*.dot)|*.dot|All files (*.*)|*.*"
                fDialog.FilterIndex = 1
                fDialog.RestoreDirectory = True
                If fDialog.ShowDialog = DialogResult.OK Then
                    Try
                        Try
                            ' Only the bare file name is stored; btnEsegui_Click rebuilds the path
                            ' from PercorsoModelliReferti. A template picked from another folder
                            ' is therefore not found there, and a blank document is used instead.
                            txtModulo.Text = fDialog.SafeFileName
                        Catch ex As Exception
                            Messaggi.Errore("Impossibile leggere il file dal disco. : " & ex.Message, "Errore...")
                        End Try
                    Finally
                    End Try
                End If
            Case 1 ' Cancella
                txtModulo.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Builds the table named by NomeTabellaTmp to hold prescription detail rows. It opens its own
    ''' connection and closes it in Finally, so the connection is released even when the script
    ''' fails.
    ''' </summary>
    Private Sub CreaTmpTab()
        Dim Sql As String = ""
        Dim cnn As New SqlConnection(GetConnectionString)
        Try
            cnn.Open()
            ' The table is dropped and recreated on every call, so any rows already in it are
            ' lost. Errors are reported to the user.
            Sql = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
            Sql = Sql & " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"
            Sql = Sql & "CREATE TABLE [" & NomeTabellaTmp & "]("
            Sql = Sql & " [idDettaglio] [int] NOT NULL,"
            ' Only idDettaglio and Nre are required. All other detail columns accept NULL, so rows
            ' can be inserted with partial data.
            Sql = Sql & " [Nre] [varchar](20) not NULL," & _
                      " [statoPresc] [int] NULL," & _
                      " [codProdPrestErog] [varchar](15) NULL," & _
                      " [descrProdPrestErog] [varchar](255) NULL," & _
                      " [codbranca] [varchar](3) NULL," & _
                      " [prezzo] [decimal](12, 2) NULL," & _
                      " [qtaErogata] [int] NULL," & _
                      " [qtaDaErogare] [int] NULL," & _
                      " [dataIniErog] [datetime] NULL," & _
                      " [dataFineErog] [datetime] NULL," & _
                      " [prezzoRimborso] [decimal](12, 2) NULL," & _
                      " [codPresidio] [varchar](8) NULL," & _
                      " [codReparto] [varchar](3) NULL," & _
                      " [codCatalogoPrescr] [varchar](15) NULL," & _
                      " [tipoAcceso] [int] NULL," & _
                      " [codNomenclNaz] [varchar](15) NULL," & _
                      " [codCatalogoErog] [varchar](15) NULL," & _
                      " [IdMedicoEsecutore] [int] NULL," & _
                      " [garanziaTempiMax] [int] NULL," & _
                      " [dataPrenotazione] [datetime] NULL," & _
                      " [numeroNota] [varchar](40) NULL," & _
                      " [flagErog] [varchar](1) NULL," & _
                      " [codiceIDC9] [varchar](6) NULL," & _
                      " [TipoVisita] [varchar](1) NULL"
            Sql = Sql & " ) ON [PRIMARY]"
            EseguiComandoSql(cnn, Sql, Nothing)


        Catch ex As Exception
            Messaggi.Errore("Impossibile creare la tabella temporanea: " & ex.Message, "Errore...")

        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Acts on the focused grid row, keyed by its iddettaglio value. Only Azione 1 (delete) is
    ''' handled; any other value just opens and closes the connection and then reloads the grid.
    ''' </summary>
    Private Sub OperazioneGriglia(Azione As Integer)


        Dim Sql As String = ""
        Dim id As String
        ' With no focused data row, for example an empty grid or a group row, the method exits
        ' before opening a connection.
        If grdVista.GetDataRow(grdVista.FocusedRowHandle) Is Nothing Then Exit Sub
        id = grdVista.GetDataRow(grdVista.FocusedRowHandle).Item("iddettaglio")
        Dim cnn As New SqlConnection(GetConnectionString)
        ' An id of zero or below skips the database work and the grid reload.
        If id > 0 Then
            cnn.Open()
            Select Case Azione
                Case 1 'Delete
                    ' The confirmation shows the third column of the focused row. Answering No
                    ' closes the connection before leaving.
                    If Messaggi.SiNo("Vuoi eliminare la riga " & grdVista.GetFocusedDataRow()(2).ToString & "?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then
                        cnn.Close()
                        Exit Sub
                    End If
                    Try
                        EseguiComandoSql(cnn, "Delete [" & NomeTabellaTmp & "] WHERE [iddettaglio] = " & id.ToString, Nothing)
                    Catch ex As Exception
                        Messaggi.Critico("Attenzione!" & vbCrLf & "Errore in fase di aggiornamento prestazione.", "Messaggio...")
                    End Try
            End Select
            cnn.Close()
            ' The grid is reloaded after the delete attempt, whether or not the delete succeeded.
            CaricaGrigliaPrestazioni()
        End If

    End Sub
    Private Sub mnuEliminaRigo_Click(sender As Object, e As EventArgs) Handles mnuEliminaRigo.Click
        OperazioneGriglia(1)

    End Sub
    Private Sub txtMedico_EditValueChanged(sender As Object, e As EventArgs) Handles txtMedico.EditValueChanged

    End Sub
    ''' <summary>
    ''' Groups a doctor's contact details with default report settings (template, modality,
    ''' classification, clinical activity, confidentiality) and certificate bytes.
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

End Class
