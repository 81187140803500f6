Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports Media.Base.Framework

Partial Public Class xfrmDocumentiFiscali
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Ricetta da acquisire all'apertura (emissione ricevuta dalla gestione ricetta).</summary>
    Public Property NreDaImportare As String = ""

#Region "Metodi Privati"

    ''' <summary>
    ''' Prepares the scratch table that holds the document rows while the form is open. Every
    ''' routine that adds, lists, deletes or saves rows works against this table through
    ''' NomeTabellaTmp.
    ''' </summary>
    Private Sub CreaTmpTab()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim mySql As String
        Try
            cn.Open()
            ' The table is dropped first if it exists, so each opening of the form starts from an
            ' empty, freshly shaped table.
            mySql = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
            mySql &= " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"
            mySql &= "CREATE TABLE [" & NomeTabellaTmp & "]("
            ' The idRigo identity follows insertion order. CaricaGriglia and the save both sort on
            ' it, so rows stay in the order they were added.
            mySql &= " [idRigo] [int] IDENTITY(1,1) NOT NULL,"
            mySql &= " [codiceesame] [varchar](15) NULL,"
            mySql &= " [descesame] [varchar](255) NULL,"
            mySql &= " [qtaErogata] [int] NULL,"
            mySql &= " [prezzo] [decimal](12, 2) NULL"
            mySql &= " ) ON [PRIMARY]"
            ' Drop and create travel as one batch on one connection. Any error ends in the empty
            ' Catch without a message.
            EseguiComandoSql(cn, mySql, Nothing)
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the scratch table and recalculates the row total. Every change to the
    ''' rows ends here, so the totals shown always reflect the current rows after each edit.
    ''' </summary>
    Private Sub CaricaGriglia()
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            Dim ds As New DataSet
            ' The adapter opens and closes the connection for Fill by itself. That is why cn is
            ' opened explicitly only afterwards, for the scalar query.
            Dim da As New SqlDataAdapter("SELECT idRigo, codiceesame, descesame, qtaErogata, prezzo FROM [" & NomeTabellaTmp & "] Order By idRigo", cn)
            da.Fill(ds, "griglia")
            gridVista.DataSource = ds.Tables("griglia")
            cn.Open()
            ' le righe di una ricetta sono ticket, le altre esami
            Dim Totale As Double = EseguiScalarDoubleSql(cn, "SELECT isnull(sum(prezzo*qtaErogata),0) FROM [" & NomeTabellaTmp & "]", Nothing)
            If RicettaFatturata <> "" Then
                txtTotTicket.EditValue = Totale
                txtTotEsami.EditValue = 0
            Else
                txtTotEsami.EditValue = Totale
                txtTotTicket.EditValue = 0
            End If
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' Runs after the Finally, so the document total is refreshed even when loading the rows
        ' failed.
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Total = exams + ticket + stamp duty, with the stamp counted only when chkBollo is ticked.
    ''' Example: exams 50, ticket 0, stamp 2 ticked gives 52; unticked gives 50.
    ''' </summary>
    Private Sub CalcolaTotale()
        txtTotDocumento.EditValue = Val(txtTotEsami.EditValue) + Val(txtTotTicket.EditValue) + IIf(chkBollo.Checked, Val(txtBollo.EditValue), 0)
    End Sub

    ''' <summary>
    ''' Inserts one row into the scratch table and reloads the grid. Because CaricaGriglia
    ''' recomputes the totals from the rows, adding a row replaces any amount typed by hand in the
    ''' exam or ticket total.
    ''' </summary>
    Private Sub AggiungiRigo(ByVal Codice As String, ByVal Descrizione As String, ByVal Qta As Integer, ByVal Prezzo As Double)
        Dim cn As New SqlConnection(GetConnectionString)
        ' The values travel as parameters. Only the table name is built into the text.
        Dim cmd As New SqlCommand("INSERT INTO [" & NomeTabellaTmp & "](codiceesame,descesame,qtaErogata,prezzo) Values(@codice,@descrizione,@qta,@prezzo)", cn)
        cmd.Parameters.AddWithValue("@codice", Codice)
        cmd.Parameters.AddWithValue("@descrizione", Descrizione)
        cmd.Parameters.AddWithValue("@qta", Qta)
        cmd.Parameters.AddWithValue("@prezzo", Prezzo)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' Called outside the Try, so the grid is reloaded even if the insert failed.
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' Empties the scratch table but leaves the grid alone. Callers that need the grid refreshed
    ''' call CaricaGriglia afterwards.
    ''' </summary>
    Private Sub SvuotaRighe()
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            EseguiComandoSql(cn, "Delete From [" & NomeTabellaTmp & "]", Nothing)
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Next document number = highest number already used for the same structure, department
    ''' (reparto) and issue year, plus one. Example: the highest number for department "A" this year
    ''' is 41, so this returns 42. With no documents, ISNULL gives 0 and the result is 1.
    ''' </summary>
    Private Function ProssimoNumero(ByVal Reparto As String) As Long
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select isnull(max(numDocumento),0) From DocumentiFiscali Where IdStruttura=@IdStruttura And isnull(repartoDoc,'')=@Reparto And Year(dataEmissione)=@Anno", cn)
        cmd.Parameters.AddWithValue("@IdStruttura", Struttura.IdStruttura)
        cmd.Parameters.AddWithValue("@Reparto", Reparto)
        ' The year comes from txtData, so the date must be set before this is called.
        cmd.Parameters.AddWithValue("@Anno", txtData.DateTime.Year)
        Try
            cn.Open()
            Return ValoreCampo(Of Long).Value(cmd.ExecuteScalar, 0) + 1
        Catch ex As Exception
            ' If the query fails, numbering falls back to 1.
            Return 1
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Resets the form for a new document. It clears the rows and RicettaFatturata (the
    ''' prescription being invoiced), then returns the type, dates, number, patient, references and
    ''' flags to their defaults.
    ''' </summary>
    Private Sub AzzeraDocumento()
        SvuotaRighe()
        RicettaFatturata = ""
        txtIdFattura.Text = "0"
        rdTipoDocumento.SelectedIndex = 0
        ' The date is set before ProssimoNumero, because the number depends on the year of this
        ' date.
        txtData.DateTime = Date.Today
        txtDataPagamento.DateTime = Date.Today
        txtReparto.Text = ""
        ' An empty department is numbered in its own series, matched through
        ' isnull(repartoDoc,'').
        txtProgressivo.EditValue = ProssimoNumero("")
        For Each c As Control In New Control() {txtNominativo, txtCodFiscPaziente, txtIndirizzo, txtCap, txtLocalita, txtPr, txtNote, txtCodiceEsame, txtRifReparto}
            c.Text = ""
        Next
        txtRifProg.EditValue = 0
        txtRifData.EditValue = Nothing
        lblDescrizioneEsame.Text = ""
        lblPrezzoEsame.Text = ""
        txtQtaEsame.EditValue = 1
        chkDiniegoInvio.Checked = False
        chkPagAnticipato.Checked = False
        chkNonACarico.Checked = False
        chkBollo.Checked = False
        rdContanti.Checked = True
        ' Set directly because setting SelectedIndex to 0 raises no SelectedIndexChanged event
        ' when the index is already 0, so the reference panel would otherwise stay as it was.
        Panel1.Enabled = False
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' Fills the patient fields from the first Pazienti row whose column Campo equals Valore. Campo
    ''' is a column name written into the query text, and Valore goes in as a parameter.
    ''' </summary>
    Private Sub LeggiPaziente(ByVal Campo As String, ByVal Valore As Object)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select * From Pazienti Where " & Campo & "=@Valore", cn)
        cmd.Parameters.AddWithValue("@Valore", Valore)
        Try
            cn.Open()
            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' When no row matches, the patient fields keep whatever they held before.
            If dr.Read Then
                txtNominativo.Text = ValoreCampo(Of String).Value(dr("Nominativo"), "")
                txtCodFiscPaziente.Text = ValoreCampo(Of String).Value(dr("CFPaziente"), "")
                txtIndirizzo.Text = ValoreCampo(Of String).Value(dr("Indirizzo"), "")
                txtCap.Text = ValoreCampo(Of String).Value(dr("Cap"), "")
                txtLocalita.Text = ValoreCampo(Of String).Value(dr("Localita"), "")
                txtPr.Text = ValoreCampo(Of String).Value(dr("Provincia"), "")
            End If
            dr.Close()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura paziente" & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an exam code in the price list (Tariffe). An empty description afterwards means the
    ''' code was not found, and btnAddEsame relies on that.
    ''' </summary>
    Private Sub LeggiEsame(ByVal Codice As String)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select desesa, isnull(valtar,0) as valtar From Tariffe Where codesa=@codesa", cn)
        cmd.Parameters.AddWithValue("@codesa", Codice)
        ' Cleared before the query, so a missing code or a failed query leaves both labels empty.
        lblDescrizioneEsame.Text = ""
        lblPrezzoEsame.Text = ""
        Try
            cn.Open()
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                lblDescrizioneEsame.Text = ValoreCampo(Of String).Value(dr("desesa"), "")
                ' The price is shown with the current culture's decimal separator, which can be a
                ' comma. btnAddEsame changes it back before reading it with Val.
                lblPrezzoEsame.Text = Format(dr("valtar"), "0.00")
            End If
            dr.Close()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>Acquisisce paziente e prestazioni erogate di una ricetta non ancora fatturata.</summary>
    Private Sub ImportaRicetta(ByVal Nre As String)
        ' Replaces the rows with the prescription's dispensed items and takes the patient from the
        ' prescription's tax code.
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        SvuotaRighe()
        cmd.CommandText = "INSERT INTO [" & NomeTabellaTmp & "](codiceesame,descesame,qtaErogata,prezzo)"
        ' Only detail lines with statoPresc=2 are copied. A missing quantity becomes 1 and a
        ' missing price becomes 0.
        cmd.CommandText &= " Select codCatalogoErog, descrProdPrestErog, isnull(qtaErogata,1), isnull(prezzo,0) From RicetteErogateDett Where nre=@nre And statoPresc=2 Order By idDettaglio"
        cmd.Parameters.AddWithValue("@nre", Nre)
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.ExecuteNonQuery()
            Dim cf As New SqlCommand("Select CfAssistito, isnull(NonACaricoSSN,0) From RicetteErogate Where nre=@nre", cn)
            cf.Parameters.AddWithValue("@nre", Nre)
            Dim dr As SqlDataReader = cf.ExecuteReader
            Dim CodFisc As String = ""
            If dr.Read Then
                CodFisc = ValoreCampo(Of String).Value(dr(0), "")
                chkNonACarico.Checked = dr(1)
            End If
            dr.Close()
            ' Closed before LeggiPaziente, which opens its own connection.
            cn.Close()
            ' Setting RicettaFatturata makes CaricaGriglia put the total under ticket, and makes
            ' the save mark this prescription as invoiced.
            RicettaFatturata = Nre
            LeggiPaziente("CFPaziente", CodFisc)
            txtNote.Text = "Ricetta n. " & Nre
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di acquisizione ricetta" & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' Runs even after an error, so the grid shows whatever rows were copied.
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' Loads a saved document into the form by idSpesa. If the id is not found, the form is left
    ''' unchanged.
    ''' </summary>
    Private Sub CaricaDocumento(ByVal IdSpesa As Long)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select * From DocumentiFiscali Where idSpesa=@idSpesa", cn)
        cmd.Parameters.AddWithValue("@idSpesa", IdSpesa)
        Try
            cn.Open()
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If Not dr.Read Then dr.Close() : Exit Sub
            SvuotaRighe()
            txtIdFattura.Text = IdSpesa.ToString
            ' "F" (or an empty value) selects index 0. Any other code selects index 1.
            rdTipoDocumento.SelectedIndex = IIf(ValoreCampo(Of String).Value(dr("TipoDocumento"), "F") = "F", 0, 1)
            txtData.DateTime = ValoreCampo(Of Date).Value(dr("dataEmissione"), Date.Today)
            txtDataPagamento.DateTime = ValoreCampo(Of Date).Value(dr("dataPagamento"), Date.Today)
            txtReparto.Text = ValoreCampo(Of String).Value(dr("repartoDoc"), "")
            txtProgressivo.EditValue = ValoreCampo(Of Integer).Value(dr("numDocumento"), 0)
            txtRifReparto.Text = ValoreCampo(Of String).Value(dr("repDocRiferimento"), "")
            txtRifProg.EditValue = ValoreCampo(Of Integer).Value(dr("numDocRiferimento"), 0)
            If Not IsDBNull(dr("dataDocFattRiferimento")) Then txtRifData.DateTime = dr("dataDocFattRiferimento")
            chkPagAnticipato.Checked = ValoreCampo(Of Integer).Value(dr("flagPagamentoAnticipato"), 0) <> 0
            chkDiniegoInvio.Checked = ValoreCampo(Of Boolean).Value(dr("diniegoInvioFattura"), False)
            txtNote.Text = ValoreCampo(Of String).Value(dr("Note"), "")
            ' The stamp amount is written to txtBollo only when it is nonzero, so a zero stamp
            ' keeps the amount already in the field.
            Dim Bollo As Decimal = ValoreCampo(Of Decimal).Value(dr("Bollo"), 0)
            chkBollo.Checked = Bollo <> 0
            If Bollo <> 0 Then txtBollo.EditValue = Bollo
            ' The numbering matches the save: 1 card (bancomat), 2 bank transfer (bonifico), 3
            ' cheque (assegno), anything else cash (contanti).
            Select Case ValoreCampo(Of Integer).Value(dr("TipoPagamento"), 0)
                Case 1 : rdBancomat.Checked = True
                Case 2 : rdBonifico.Checked = True
                Case 3 : rdAssegno.Checked = True
                Case Else : rdContanti.Checked = True
            End Select
            Dim CodFisc As String = ValoreCampo(Of String).Value(dr("cfPaziente"), "")
            Dim Esami As Decimal = ValoreCampo(Of Decimal).Value(dr("importoEsami"), 0)
            Dim Ticket As Decimal = ValoreCampo(Of Decimal).Value(dr("importoTicket"), 0)
            Dim Righe As New List(Of String())
            ' The document stores up to nine exam slots. A slot becomes a row if it has a code or
            ' a description, and empty slots between filled ones are skipped.
            For i As Integer = 1 To 9
                If ValoreCampo(Of String).Value(dr("CodiceEsame" & i), "") <> "" Or ValoreCampo(Of String).Value(dr("DescEsame" & i), "") <> "" Then
                    Righe.Add(New String() {ValoreCampo(Of String).Value(dr("CodiceEsame" & i), ""), ValoreCampo(Of String).Value(dr("DescEsame" & i), "")})
                End If
            Next
            ' The slot values are collected into Righe first, because the reader must be closed
            ' and the connection released before AggiungiRigo opens its own.
            dr.Close()
            cn.Close()
            For Each r As String() In Righe
                ' Rows come back with quantity 1 and price 0, because the document keeps only code
                ' and description.
                AggiungiRigo(r(0), r(1), 1, 0)
            Next
            LeggiPaziente("CFPaziente", CodFisc)
            ' Cleared here, after the rows were added, so a later save does not mark any
            ' prescription as invoiced.
            RicettaFatturata = ""
            ' These overwrite the zero totals that the AggiungiRigo calls just computed from
            ' price-0 rows. Moving them before the loop would lose the saved amounts.
            txtTotEsami.EditValue = Esami
            txtTotTicket.EditValue = Ticket
            CalcolaTotale()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura documento" & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Collects the name of every missing required field into one message. It returns False, and
    ''' the save stops, if any field is missing.
    ''' </summary>
    Private Function Ctrl_Obb() As Boolean
        Dim msg As String = ""
        If txtCodFiscPaziente.Text.Trim = "" Then msg &= "Paziente" & vbNewLine
        If Val(txtProgressivo.EditValue) = 0 Then msg &= "Numero Documento" & vbNewLine
        If Val(txtTotDocumento.EditValue) = 0 Then msg &= "Importo Documento" & vbNewLine
        ' The reference document's number is required only for a credit note (nota di credito,
        ' index 1).
        If rdTipoDocumento.SelectedIndex = 1 And Val(txtRifProg.EditValue) = 0 Then msg &= "Documento di riferimento" & vbNewLine
        If msg <> "" Then
            Messaggi.Critico("Attenzione!" & vbNewLine & "I seguenti campi sono obbligatori:" & vbNewLine & msg, "Attenzione!")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Prints the grid with a three-part page header: structure name, document heading, and
    ''' patient.
    ''' </summary>
    Private Sub StampaDocumento()
        Dim link As New DevExpress.XtraPrinting.PrintableComponentLink(New DevExpress.XtraPrinting.PrintingSystem())
        link.Component = gridVista
        ' Cast needed to reach the Header sections of the link's page header and footer.
        Dim pnfHF As DevExpress.XtraPrinting.PageHeaderFooter = TryCast(link.PageHeaderFooter, DevExpress.XtraPrinting.PageHeaderFooter)
        ' three parts (left, centre, right): the total goes on a second line under the document's number
        pnfHF.Header.Content.AddRange(New String() {Struttura.NomeStruttura, rdTipoDocumento.Text & " n. " & txtProgressivo.Text & IIf(txtReparto.Text <> "", "/" & txtReparto.Text, "") & " del " & txtData.DateTime.ToString("dd/MM/yyyy") &
                                      vbCrLf & "Totale documento: " & Format(Val(txtTotDocumento.EditValue), "0.00"), txtNominativo.Text & " - " & txtCodFiscPaziente.Text})
        link.CreateDocument()
        link.ShowPreviewDialog()
    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' Places the form top-left and closes it if there is no connection. It loads the structure for
    ''' a type 2 user who has a company id, then builds the scratch table.
    ''' </summary>
    Private Sub xfrmDocumentiFiscali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If Not TestConnessione() Then Me.Close()
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then Leggi_Struttura(Utente.IdAzienda)
        CreaTmpTab()
    End Sub

    ''' <summary>
    ''' AzzeraDocumento must run before the import. It empties the rows and RicettaFatturata, which
    ''' ImportaRicetta then fills again.
    ''' </summary>
    Private Sub xfrmDocumentiFiscali_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        AzzeraDocumento()
        If NreDaImportare <> "" Then ImportaRicetta(NreDaImportare)
    End Sub

    ''' <summary>
    ''' The scratch table is dropped and the child-form counter lowered only when the form closes on
    ''' its own. When the parent MDI form closes, this block is skipped.
    ''' </summary>
    Private Sub xfrmDocumentiFiscali_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            Dim cn As New SqlConnection(GetConnectionString)
            Try
                cn.Open()
                EseguiComandoSql(cn, "If EXISTS(SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U')) DROP TABLE [dbo].[" & NomeTabellaTmp & "];", Nothing)
            Catch ex As Exception
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
            m_ChildFormNumber -= 1
            ' The last open form of this kind resets Struttura to a new empty strStruttura.
            If m_ChildFormNumber = 0 Then Struttura = New strStruttura
        End If
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

#End Region

#Region "Pulsanti"

    ''' <summary>
    ''' Clears the form and puts the cursor in the patient name for a new document.
    ''' </summary>
    Private Sub btnNuovoDocumento_Click(sender As Object, e As EventArgs) Handles btnNuovoDocumento.Click
        AzzeraDocumento()
        txtNominativo.Focus()
    End Sub

    ''' <summary>
    ''' Saves the document and its first nine rows in one transaction. It marks an imported
    ''' prescription as invoiced, then prints.
    ''' </summary>
    Private Sub btnSalvaDocumento_Click(sender As Object, e As EventArgs) Handles btnSalvaDocumento.Click
        ' The total is recomputed first, because Ctrl_Obb checks it.
        CalcolaTotale()
        If Not Ctrl_Obb() Then Exit Sub
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        Dim tr As SqlTransaction = Nothing
        Dim sql As String
        ' Shared column list. Each name is both a column and, with "@" in front, a parameter name.
        Dim Campi As String = "TipoDocumento,IdStruttura,dataEmissione,repartoDoc,numDocumento,dataPagamento,repDocRiferimento,numDocRiferimento,dataDocFattRiferimento,flagPagamentoAnticipato,flagOperazione,cfPaziente,importoEsami,importoTicket,diniegoInvioFattura,Trasferito,Note,Bollo,TipoPagamento"
        Try
            cn.Open()
            Dim dt As New DataTable
            Dim da As New SqlDataAdapter("SELECT codiceesame, descesame FROM [" & NomeTabellaTmp & "] Order By idRigo", cn)
            da.Fill(dt)
            If Val(txtIdFattura.Text) <> 0 Then
                ' Example: "TipoDocumento,IdStruttura" becomes
                ' "TipoDocumento=@TipoDocumento,IdStruttura=@IdStruttura".
                sql = "Update DocumentiFiscali Set " & String.Join(",", Array.ConvertAll(Campi.Split(","c), Function(c) c & "=@" & c))
                For i As Integer = 1 To 9
                    sql &= ",CodiceEsame" & i & "=@CodiceEsame" & i & ",DescEsame" & i & "=@DescEsame" & i
                Next
                sql &= " Where idSpesa=@idSpesa"
            Else
                Dim Esami As String = ""
                For i As Integer = 1 To 9
                    Esami &= ",CodiceEsame" & i & ",DescEsame" & i
                Next
                ' Replace puts "@" after every comma and the leading "@" covers the first name.
                ' For example, "TipoDocumento,IdStruttura" gives "@TipoDocumento,@IdStruttura".
                sql = "Insert Into DocumentiFiscali(" & Campi & Esami & ") Values(@" & (Campi & Esami).Replace(",", ",@") & ")"
            End If
            With cmd.Parameters
                ' Added in both cases, but only the Update text refers to it.
                .AddWithValue("@idSpesa", Val(txtIdFattura.Text))
                .AddWithValue("@TipoDocumento", IIf(rdTipoDocumento.SelectedIndex = 0, "F", "N"))
                .AddWithValue("@IdStruttura", Struttura.IdStruttura)
                .AddWithValue("@dataEmissione", txtData.DateTime)
                .AddWithValue("@repartoDoc", txtReparto.Text)
                .AddWithValue("@numDocumento", CInt(Val(txtProgressivo.EditValue)))
                .AddWithValue("@dataPagamento", txtDataPagamento.DateTime)
                .AddWithValue("@repDocRiferimento", txtRifReparto.Text)
                .AddWithValue("@numDocRiferimento", CInt(Val(txtRifProg.EditValue)))
                ' The reference date is sent only for a credit note whose date editor holds a
                ' value, otherwise NULL. CObj gives both branches of If the common type Object.
                .AddWithValue("@dataDocFattRiferimento", If(rdTipoDocumento.SelectedIndex = 1 And txtRifData.EditValue IsNot Nothing, CObj(txtRifData.DateTime), DBNull.Value))
                .AddWithValue("@flagPagamentoAnticipato", IIf(chkPagAnticipato.Checked, 1, 0))
                .AddWithValue("@flagOperazione", IIf(rdTipoDocumento.SelectedIndex = 0, "I", "R"))
                .AddWithValue("@cfPaziente", txtCodFiscPaziente.Text)
                .AddWithValue("@importoEsami", CDec(Val(txtTotEsami.EditValue)))
                .AddWithValue("@importoTicket", CDec(Val(txtTotTicket.EditValue)))
                .AddWithValue("@diniegoInvioFattura", chkDiniegoInvio.Checked)
                .AddWithValue("@Trasferito", False)
                .AddWithValue("@Note", txtNote.Text)
                .AddWithValue("@Bollo", CDec(IIf(chkBollo.Checked, Val(txtBollo.EditValue), 0)))
                ' Follows the same numbering that CaricaDocumento reads back. Cash is 0.
                .AddWithValue("@TipoPagamento", IIf(rdBancomat.Checked, 1, IIf(rdBonifico.Checked, 2, IIf(rdAssegno.Checked, 3, 0))))
                For i As Integer = 1 To 9
                    ' Rows past the ninth are not stored, and unused slots get "". Codes are cut
                    ' to 10 characters and descriptions to 120. For example, with 3 rows, slots 4
                    ' to 9 are empty.
                    .AddWithValue("@CodiceEsame" & i, If(i <= dt.Rows.Count, Mid(dt.Rows(i - 1)(0).ToString, 1, 10), ""))
                    .AddWithValue("@DescEsame" & i, If(i <= dt.Rows.Count, Mid(dt.Rows(i - 1)(1).ToString, 1, 120), ""))
                Next
            End With
            ' The rows were read before this point. The transaction covers only the document write
            ' and the prescription flag.
            tr = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = tr
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            If Val(txtIdFattura.Text) = 0 Then
                cmd.CommandText = "SELECT @@IDENTITY"
                ' The new id goes into txtIdFattura, so a later save of the same form updates this
                ' record instead of inserting a second one.
                txtIdFattura.Text = cmd.ExecuteScalar.ToString
            End If
            ' Flagging EmessaFattura=1 removes the prescription from the list in
            ' btnImportaRicetta.
            If RicettaFatturata <> "" Then
                cmd.CommandText = "Update RicetteErogate Set EmessaFattura=1 Where nre=@nre"
                cmd.Parameters.AddWithValue("@nre", RicettaFatturata)
                cmd.ExecuteNonQuery()
            End If
            tr.Commit()
            cn.Close()
            Messaggi.Info("Documento salvato con successo", "Messaggio...")
            StampaDocumento()
        Catch ex As Exception
            ' Rolls back only if the transaction was started and the connection is still open.
            If tr IsNot Nothing AndAlso cn.State = ConnectionState.Open Then tr.Rollback()
            Messaggi.Errore("Errore in fase di salvataggio documento" & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reprints the current document. It needs a loaded or saved id.
    ''' </summary>
    Private Sub btnRistampaDocumento_Click(sender As Object, e As EventArgs) Handles btnRistampaDocumento.Click
        If Val(txtIdFattura.Text) = 0 Then
            Messaggi.Avviso("Selezionare prima il documento da ristampare", "Avviso...")
            Exit Sub
        End If
        StampaDocumento()
    End Sub

    Private Sub btnCerca_Click(sender As Object, e As EventArgs) Handles btnCerca.Click
        Dim querystr As String
        querystr = "SELECT DocumentiFiscali.idSpesa, DocumentiFiscali.TipoDocumento, DocumentiFiscali.dataEmissione, DocumentiFiscali.repartoDoc, DocumentiFiscali.numDocumento, Pazienti.Nominativo,"
        querystr &= " isnull(DocumentiFiscali.importoEsami,0)+isnull(DocumentiFiscali.importoTicket,0) as Importo"
        querystr &= " FROM DocumentiFiscali LEFT JOIN Pazienti ON DocumentiFiscali.cfPaziente=Pazienti.CFPaziente"
        ' The structure id is written into the query text as a number through Val.
        querystr &= " WHERE DocumentiFiscali.IdStruttura=" & Val(Struttura.IdStruttura) & " ORDER BY DocumentiFiscali.dataEmissione Desc"
        AddColumnsGridRicerca(0, "Id", "idSpesa", 0, , , , False)
        AddColumnsGridRicerca(1, "Tipo", "TipoDocumento", 40)
        AddColumnsGridRicerca(2, "Data", "dataEmissione", 90, DevExpress.Utils.FormatType.DateTime)
        AddColumnsGridRicerca(3, "Reparto", "repartoDoc", 60)
        AddColumnsGridRicerca(4, "Numero", "numDocumento", 70)
        AddColumnsGridRicerca(5, "Paziente", "Nominativo", 250)
        AddColumnsGridRicerca(6, "Importo", "Importo", 90, DevExpress.Utils.FormatType.Numeric, "", , True, True, 2)
        frmGriglia.nomefileVisualizzazione = "lstDocumentiFiscali"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        ' When the chosen id in RigaGriglia(0) is zero, the form stays as it is.
        If Val(RigaGriglia(0)) <> 0 Then CaricaDocumento(CLng(RigaGriglia(0)))
    End Sub

    Private Sub btnCercaFatture_Click(sender As Object, e As EventArgs) Handles btnCercaFatture.Click
        ' la fattura a cui si riferisce la nota di credito: ne riporta reparto, numero e data
        AddColumnsGridRicerca(0, "Id", "idSpesa", 0, , , , False)
        AddColumnsGridRicerca(1, "Reparto", "repartoDoc", 60)
        AddColumnsGridRicerca(2, "Numero", "numDocumento", 70)
        AddColumnsGridRicerca(3, "Data", "dataEmissione", 90, DevExpress.Utils.FormatType.DateTime)
        AddColumnsGridRicerca(4, "Paziente", "Nominativo", 250)
        frmGriglia.nomefileVisualizzazione = "lstFattureRiferimento"
        frmGriglia.cnnGriglia = GetConnectionString()
        ' Only invoices ("F") of the current structure can be chosen as the reference.
        frmGriglia.queryGriglia = "SELECT DocumentiFiscali.idSpesa, DocumentiFiscali.repartoDoc, DocumentiFiscali.numDocumento, DocumentiFiscali.dataEmissione, Pazienti.Nominativo FROM DocumentiFiscali LEFT JOIN Pazienti ON DocumentiFiscali.cfPaziente=Pazienti.CFPaziente" &
            " WHERE DocumentiFiscali.TipoDocumento='F' And DocumentiFiscali.IdStruttura=" & Val(Struttura.IdStruttura) & " ORDER BY DocumentiFiscali.dataEmissione Desc"
        frmGriglia.ShowDialog()
        ' With no selection, the reference fields are not touched.
        If Val(RigaGriglia(0)) = 0 Then Exit Sub
        txtRifReparto.Text = RigaGriglia(1).ToString
        txtRifProg.EditValue = CInt(RigaGriglia(2))
        txtRifData.DateTime = CDate(RigaGriglia(3))
    End Sub

    ''' <summary>
    ''' Lists this structure's prescriptions not yet invoiced and imports the chosen one.
    ''' </summary>
    Private Sub btnImportaRicetta_Click(sender As Object, e As EventArgs) Handles btnImportaRicetta.Click
        Dim querystr As String
        querystr = "SELECT RicetteErogate.Nre, Pazienti.Nominativo, RicetteErogate.CfAssistito, RicetteErogate.dataSpedizione FROM RicetteErogate"
        querystr &= " LEFT JOIN Pazienti ON RicetteErogate.CfAssistito=Pazienti.CFPaziente"
        querystr &= " WHERE RicetteErogate.IdErogatore=" & Val(Struttura.IdStruttura) & " And isnull(RicetteErogate.EmessaFattura,0)=0 ORDER BY RicetteErogate.dataSpedizione Desc"
        AddColumnsGridRicerca(0, "Nre", "Nre", 150)
        AddColumnsGridRicerca(1, "Paziente", "Nominativo", 250)
        AddColumnsGridRicerca(2, "Cod.Fiscale", "CfAssistito", 150)
        AddColumnsGridRicerca(3, "Data Spedizione", "dataSpedizione", 110, DevExpress.Utils.FormatType.DateTime)
        frmGriglia.nomefileVisualizzazione = "lstRicetteDaFatturare"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        ' Nre is text, so the selection is tested as the string "0" rather than with Val.
        If RigaGriglia(0).ToString <> "0" Then ImportaRicetta(RigaGriglia(0).ToString)
    End Sub

    ''' <summary>
    ''' Adds the typed exam with its price from the price list. It rejects codes that LeggiEsame
    ''' cannot find.
    ''' </summary>
    Private Sub btnAddEsame_Click(sender As Object, e As EventArgs) Handles btnAddEsame.Click
        If txtCodiceEsame.Text.Trim = "" Then Exit Sub
        LeggiEsame(txtCodiceEsame.Text.Trim)
        If lblDescrizioneEsame.Text = "" Then
            Messaggi.Avviso("Esame non presente in tariffario", "Avviso...")
            Exit Sub
        End If
        ' Quantity is at least 1. The comma is turned into a point because Val reads only "." as
        ' the decimal separator: "12,50" becomes 12.5, where it would otherwise read as 12.
        AggiungiRigo(txtCodiceEsame.Text.Trim, lblDescrizioneEsame.Text, Math.Max(1, CInt(Val(txtQtaEsame.EditValue))), Val(lblPrezzoEsame.Text.Replace(",", ".")))
        txtCodiceEsame.Text = ""
        lblDescrizioneEsame.Text = ""
        lblPrezzoEsame.Text = ""
        txtCodiceEsame.Focus()
    End Sub

    ''' <summary>
    ''' Adds a free-text row with no code and quantity 1. An empty description cancels it.
    ''' </summary>
    Private Sub btnDescizioneGenerica_Click(sender As Object, e As EventArgs) Handles btnDescizioneGenerica.Click
        Dim Descrizione As String = InputBox("Descrizione", "Descrizione Generica", "Prestazioni sanitarie")
        If Descrizione.Trim = "" Then Exit Sub
        ' An amount that cannot be read, or a cancelled box, gives 0.
        Dim Importo As Double = Val(InputBox("Importo", "Descrizione Generica", "0").Replace(",", "."))
        AggiungiRigo("", Descrizione, 1, Importo)
    End Sub

    ''' <summary>
    ''' Deletes the focused row from the scratch table by idRigo and reloads the grid, which also
    ''' recomputes the totals.
    ''' </summary>
    Private Sub mnuEliminaRigo_Click(sender As Object, e As EventArgs) Handles mnuEliminaRigo.Click
        If grdVista.GetFocusedDataRow Is Nothing Then Exit Sub
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            EseguiComandoSql(cn, "Delete From [" & NomeTabellaTmp & "] Where idRigo=" & CLng(grdVista.GetFocusedDataRow.Item("idRigo")), Nothing)
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        CaricaGriglia()
    End Sub

#End Region

#Region "Campi"

    Private Sub rdTipoDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rdTipoDocumento.SelectedIndexChanged
        ' la nota di credito richiede il documento di riferimento
        Panel1.Enabled = (rdTipoDocumento.SelectedIndex = 1)
        ' These reference controls are switched along with the panel.
        For Each c As Control In New Control() {btnCercaFatture, txtRifData, txtRifProg, txtRifReparto}
            c.Enabled = Panel1.Enabled
        Next
    End Sub

    ''' <summary>
    ''' Picks a patient among those not marked obsolete and loads their details by idPaziente.
    ''' </summary>
    Private Sub txtNominativo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtNominativo.ButtonClick
        AddColumnsGridRicerca(0, "Id", "idPaziente", 0, , , , False)
        AddColumnsGridRicerca(1, "Nominativo", "Nominativo", 250)
        AddColumnsGridRicerca(2, "Cod.Fiscale", "CFPaziente", 150)
        AddColumnsGridRicerca(3, "Località", "Localita", 150)
        frmGriglia.nomefileVisualizzazione = "lstPazienti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "SELECT idPaziente, Nominativo, CFPaziente, Localita FROM Pazienti WHERE isnull(Obsoleto,0)=0"
        frmGriglia.ShowDialog()
        If Val(RigaGriglia(0)) <> 0 Then LeggiPaziente("idPaziente", CLng(RigaGriglia(0)))
    End Sub

    ''' <summary>
    ''' Picks an exam from the valid price list entries (flgval=1) and shows its description and
    ''' price.
    ''' </summary>
    Private Sub txtCodiceEsame_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtCodiceEsame.ButtonClick
        AddColumnsGridRicerca(0, "Codice", "codesa", 90)
        AddColumnsGridRicerca(1, "Descrizione", "desesa", 350)
        AddColumnsGridRicerca(2, "Tariffa", "valtar", 80, DevExpress.Utils.FormatType.Numeric, "", , True, False, 2)
        frmGriglia.nomefileVisualizzazione = "lstTariffe"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "SELECT codesa, desesa, valtar FROM Tariffe WHERE flgval=1"
        frmGriglia.ShowDialog()
        If RigaGriglia(0).ToString <> "0" Then
            txtCodiceEsame.Text = RigaGriglia(0).ToString
            LeggiEsame(txtCodiceEsame.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shows the description and price as soon as a typed code is confirmed.
    ''' </summary>
    Private Sub txtCodiceEsame_Validated(sender As Object, e As EventArgs) Handles txtCodiceEsame.Validated
        If txtCodiceEsame.Text.Trim <> "" Then LeggiEsame(txtCodiceEsame.Text.Trim)
    End Sub

    ''' <summary>
    ''' Uppercases the department. For example, " a " becomes "A".
    ''' </summary>
    Private Sub txtReparto_Validated(sender As Object, e As EventArgs) Handles txtReparto.Validated
        txtReparto.Text = UCase(txtReparto.Text.Trim)
        ' Only a new document gets renumbered. A loaded one keeps its number.
        If Val(txtIdFattura.Text) = 0 Then txtProgressivo.EditValue = ProssimoNumero(txtReparto.Text)
    End Sub

    ''' <summary>
    ''' For a new document, checks whether the typed number already exists for this structure,
    ''' department and year. If it does, that document is opened instead of starting a duplicate.
    ''' </summary>
    Private Sub txtProgressivo_Validated(sender As Object, e As EventArgs) Handles txtProgressivo.Validated
        If Val(txtIdFattura.Text) <> 0 Then Exit Sub
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select isnull(max(idSpesa),0) From DocumentiFiscali Where IdStruttura=@IdStruttura And isnull(repartoDoc,'')=@Reparto And numDocumento=@Numero And Year(dataEmissione)=@Anno", cn)
        cmd.Parameters.AddWithValue("@IdStruttura", Struttura.IdStruttura)
        cmd.Parameters.AddWithValue("@Reparto", txtReparto.Text)
        cmd.Parameters.AddWithValue("@Numero", CInt(Val(txtProgressivo.EditValue)))
        cmd.Parameters.AddWithValue("@Anno", txtData.DateTime.Year)
        Dim Id As Long = 0
        Try
            cn.Open()
            Id = ValoreCampo(Of Long).Value(cmd.ExecuteScalar, 0)
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' A query failure leaves Id at 0, so nothing is loaded.
        If Id <> 0 Then
            Messaggi.Avviso("Documento già presente in archivio: viene visualizzato.", "Avviso...")
            CaricaDocumento(Id)
        End If
    End Sub

    ''' <summary>
    ''' A total typed by hand is folded into the document total when the field loses focus.
    ''' </summary>
    Private Sub txtTotEsami_LostFocus(sender As Object, e As EventArgs) Handles txtTotEsami.LostFocus
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Same for the ticket amount.
    ''' </summary>
    Private Sub txtTotTicket_LostFocus(sender As Object, e As EventArgs) Handles txtTotTicket.LostFocus
        CalcolaTotale()
    End Sub

#End Region

End Class
