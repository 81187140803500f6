Imports System.Data.SqlClient
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports Media.Base.Framework

Partial Public Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tabelle di lavoro e salvataggio"

    ''' <summary>
    ''' Drops and recreates the two working tables named by _nomeTabellaPrestazioniTmp and
    ''' _nomeTabellaIncassiTmp. Their columns match CartellaClinica_Prestazioni and
    ''' CartellaClinica_Pagamenti, plus an identity idProg that the grids use to find a row. Every
    ''' add, edit and delete of prestazioni and incassi runs against these tables. SalvaCartella is
    ''' the only place that copies them into the real tables.
    ''' </summary>
    Private Sub CreaTmpTab()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim sql As String
        Try
            cn.Open()
            ' The table is dropped first because CREATE TABLE fails when a table with the same
            ' name is still there from an earlier session.
            sql = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & _nomeTabellaPrestazioniTmp & "]') AND type in (N'U')) DROP TABLE [dbo].[" & _nomeTabellaPrestazioniTmp & "];"
            sql &= "CREATE TABLE [" & _nomeTabellaPrestazioniTmp & "]([idProg] [int] IDENTITY(1,1) NOT NULL,[IdTesta] [int] NULL,[TipoPrestazione] [int] NULL,[Nre] [varchar](20) NULL,"
            sql &= "[AnnoDocumento] [int] NULL,[TipoDocumento] [int] NULL,[codPrestazione] [varchar](15) NULL,[descPrestazione] [varchar](255) NULL,[prezzoprestazione] [decimal](12, 2) NULL,"
            sql &= "[qtaErogata] [int] NULL,[dataErog] [datetime] NULL,[IdMedicoRichiedente] [int] NULL,[IdMedicoEsecutore] [int] NULL,[Pagata] [int] NULL) ON [PRIMARY];"
            ' Both batches run on the same open connection, one after the other. The second batch
            ' runs only if the first one does not throw.
            EseguiComandoSql(cn, sql, Nothing)
            sql = "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & _nomeTabellaIncassiTmp & "]') AND type in (N'U')) DROP TABLE [dbo].[" & _nomeTabellaIncassiTmp & "];"
            sql &= "CREATE TABLE [" & _nomeTabellaIncassiTmp & "]([idProg] [int] IDENTITY(1,1) NOT NULL,[IdTesta] [int] NULL,[TipoDocumento] [int] NULL,[dataPagamento] [datetime] NULL,"
            sql &= "[NotaPagamento] [nvarchar](255) NULL,[importo] [decimal](12, 2) NULL,[TipoPagamento] [int] NULL,[NumRifPreventivo] [int] NULL,[AnnoRifPreventivo] [int] NULL,[IdMedicoEsecutore] [int] NULL) ON [PRIMARY];"
            EseguiComandoSql(cn, sql, Nothing)
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one statement on the working tables, or on any table, using a fresh connection for each
    ''' call. Errors are shown to the user and not rethrown, so the caller always goes on, for
    ''' example to reload its grid. Parametri may be empty, as in SvuotaTmp.
    ''' </summary>
    Private Sub EseguiTmp(ByVal sql As String, ParamArray Parametri() As SqlParameter)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand(sql, cn)
        cmd.Parameters.AddRange(Parametri)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub SvuotaTmp()
        ' Empties both working tables without dropping them, so the grids start empty and
        ' CreaTmpTab does not need to run again.
        EseguiTmp("Delete From [" & _nomeTabellaPrestazioniTmp & "];Delete From [" & _nomeTabellaIncassiTmp & "];")
    End Sub

    ''' <summary>Campi della cartella e controlli che li mostrano (gli stessi di LeggiCartella).</summary>
    Private Function CampiCartella() As Dictionary(Of String, Control)
        ' Each key is both a column of CartellaClinica_Anagrafica and a parameter name in
        ' SalvaCartella. The key order sets the order of the SET list. A field added here is saved
        ' only if a column with the same name exists.
        Dim d As New Dictionary(Of String, Control) From {
            {"Peso", txtPeso}, {"Altezza", txtAltezza}, {"GruppoSanguigno", txtGruppoSangue}, {"PressioneArteriosa", txtPressioneArteriosa},
            {"FrequenzaCardiaca", txtFrequenzaCardiaca}, {"ASL", txtASL}, {"Disfunzioni", txtDisfunzioni}, {"Protesi", txtProtesi}, {"Handicap", txtHandicap},
            {"Interventi", txtInterventi}, {"Vaccinazioni", txtVaccinazioni}, {"Infettive", txtMalattie}, {"Patologie", txtPatologie}, {"Terapia1", txtTerapia1},
            {"Terapia2", txtTerapia2}, {"Terapia3", txtTerapia3}, {"Terapia4", txtTerapia4}, {"Terapia5", txtTerapia5}, {"Terapia6", txtTerapia6},
            {"Farmaci", txtFarmaci}, {"Allergie", txtAllergie}, {"Raccomandazioni", txtRaccomandazioni}, {"Diagnosi", txtDiagnosi},
            {"AnamnesiFamiliare", txtAnamnesiFamiliare}, {"PercorsoImmagini", txtPercorso}}
        ' Adds 32 entries: quadrant 10 plus i from 1 to 8 gives Dente11 to Dente18, and so on up
        ' to Dente41 to Dente48. Each control is looked up by the name txtDenteNN inside
        ' grpStatoDentale, so the control names must follow that pattern.
        For Each Quadrante As Integer In New Integer() {10, 20, 30, 40}
            For i As Integer = 1 To 8
                d.Add("Dente" & (Quadrante + i).ToString, grpStatoDentale.Controls("txtDente" & (Quadrante + i).ToString))
            Next
        Next
        Return d
    End Function

    ''' <summary>
    ''' Loads the cartella with the given idProg. For each row read, it clears the fields with
    ''' AbblencaCampi, fills them with LeggiCartella and puts the patient name in the title. If no
    ''' row matches, the fields shown stay as they were.
    ''' </summary>
    Private Sub Cerca_Record(ByVal Id As Long)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select * from [CartellaClinica_Anagrafica] Where idProg=@idProg", cn)
        cmd.Parameters.AddWithValue("@idProg", Id)
        Try
            cn.Open()
            Dim drtmp As SqlDataReader = cmd.ExecuteReader
            While drtmp.Read
                AbblencaCampi()
                LeggiCartella(drtmp)
                Me.Text = "Cartella clinica - " & txtPaziente.Text
            End While
            drtmp.Close()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub Scorri_Tabella(ByVal id As Long, ByVal Azione As String)
        Dim cn As New SqlConnection(GetConnectionString)
        ' Azione is placed in the text as the comparison operator. With ">" and ascending order,
        ' Top 1 is the next higher id. With "<" and Desc it is the next lower id. Example: from id
        ' 7, ">" gives the smallest idProg above 7. From id 0, with nothing loaded, it gives the
        ' first cartella.
        Dim strSel As String = "Select Top 1 idProg from CartellaClinica_Anagrafica Where idProg" & Azione & "@idProg Order by idProg" & IIf(Azione = "<", " Desc", "")
        Dim cmd As New SqlCommand(strSel, cn)
        cmd.Parameters.AddWithValue("@idProg", id)
        Dim Id1 As Long = 0
        Try
            cn.Open()
            Id1 = ValoreCampo(Of Long).Value(cmd.ExecuteScalar, 0)
            cn.Close()
            ' At either end of the table there is no row. Id1 then stays 0 and the record on
            ' screen is kept.
            If Id1 > 0 Then Cerca_Record(Id1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest idProg of a cartella for the given fiscal code. It returns 0 when there
    ''' is none, through isnull(max,0), and also on any error. Callers use it both to check that a
    ''' cartella exists and to find the id of one just created.
    ''' </summary>
    Private Function IdCartellaPaziente(ByVal CodFisc As String) As Long
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select isnull(max(idProg),0) From CartellaClinica_Anagrafica Where CFPaziente=@CFPaziente", cn)
        cmd.Parameters.AddWithValue("@CFPaziente", CodFisc)
        Try
            cn.Open()
            Return ValoreCampo(Of Long).Value(cmd.ExecuteScalar, 0)
        Catch ex As Exception
            Return 0
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Saves the cartella in one transaction. For a new record (lblId is 0), it first creates an
    ''' empty header row and takes its id. It then updates all the CampiCartella fields and replaces
    ''' the stored prestazioni and payments with the contents of the working tables. It returns
    ''' False when a cartella already exists for the patient, when creation fails, or when the batch
    ''' fails.
    ''' </summary>
    Private Function SalvaCartella() As Boolean
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        Dim tr As SqlTransaction = Nothing
        Dim Campi As Dictionary(Of String, Control) = CampiCartella()
        Dim Id As Long = CLng(Val(lblId.Text))
        If Id = 0 Then
            ' la cartella nuova nasce vuota (con la sua cartella documenti) e poi prende i campi
            If IdCartellaPaziente(txtCF.Text) <> 0 Then
                Messaggi.Critico("Cartella clinica già presente per il paziente selezionato.", "Attenzione!")
                Return False
            End If
            ' CreaCartellaClinica only reports success, so the new id is read back by fiscal code
            ' right after it. lblId is updated so later calls treat the record as existing.
            If Not CreaCartellaClinica(txtCF.Text) Then Return False
            Id = IdCartellaPaziente(txtCF.Text)
            lblId.Text = Id.ToString
            If txtPercorso.Text = "" Then txtPercorso.Text = PercorsoDocCartella & "\" & txtCF.Text
        End If
        ' Example output: "Update CartellaClinica_Anagrafica Set
        ' [Peso]=@Peso,[Altezza]=@Altezza,...,[Dente48]=@Dente48 Where idProg=@idProg;". There is
        ' one pair for each key of CampiCartella.
        Dim sql As String = "Update CartellaClinica_Anagrafica Set " & String.Join(",", Campi.Keys.Select(Function(k) "[" & k & "]=@" & k)) & " Where idProg=@idProg;"
        For Each k As String In Campi.Keys
            ' Peso and Altezza are sent as decimals through Val, so an empty or non-numeric value
            ' is stored as 0. This requires those two controls to be BaseEdit editors. Every other
            ' field is sent as its Text.
            If k = "Peso" Or k = "Altezza" Then
                cmd.Parameters.AddWithValue("@" & k, CDec(Val(CType(Campi(k), BaseEdit).EditValue)))
            Else
                cmd.Parameters.AddWithValue("@" & k, Campi(k).Text)
            End If
        Next
        ' Detail rows are replaced, not merged. Everything stored for this id is deleted and the
        ' working table is inserted again. A row removed from the grid therefore disappears from
        ' the database, and the working table must hold the full list.
        sql &= "Delete From CartellaClinica_Prestazioni Where IdTesta=@idProg;"
        sql &= "Insert Into CartellaClinica_Prestazioni([IdTesta],[TipoPrestazione],[Nre],[AnnoDocumento],[TipoDocumento],[codPrestazione],[descPrestazione],[prezzoprestazione],[qtaErogata],[dataErog],[IdMedicoRichiedente],[IdMedicoEsecutore],[Pagata])"
        sql &= " Select @idProg,[TipoPrestazione],isnull([Nre],''),[AnnoDocumento],[TipoDocumento],[codPrestazione],[descPrestazione],[prezzoprestazione],[qtaErogata],[dataErog],[IdMedicoRichiedente],[IdMedicoEsecutore],[Pagata] From [" & _nomeTabellaPrestazioniTmp & "];"
        sql &= "Delete From CartellaClinica_Pagamenti Where IdTesta=@idProg;"
        sql &= "Insert Into CartellaClinica_Pagamenti([IdTesta],[TipoDocumento],[dataPagamento],[NotaPagamento],[importo],[TipoPagamento],[NumRifPreventivo],[AnnoRifPreventivo],[IdMedicoEsecutore])"
        sql &= " Select @idProg,[TipoDocumento],[dataPagamento],[NotaPagamento],[importo],[TipoPagamento],[NumRifPreventivo],[AnnoRifPreventivo],[IdMedicoEsecutore] From [" & _nomeTabellaIncassiTmp & "];"
        ' After the copy, the working rows get the real id. Rows added to a new cartella were
        ' inserted with IdTesta 0, taken from lblId before the save.
        sql &= "Update [" & _nomeTabellaPrestazioniTmp & "] Set IdTesta=@idProg;Update [" & _nomeTabellaIncassiTmp & "] Set IdTesta=@idProg;"
        ' The single @idProg parameter is shared by every statement in the batch: the header
        ' update, both deletes, both inserts and both working-table updates.
        cmd.Parameters.AddWithValue("@idProg", Id)
        Try
            cn.Open()
            ' The whole batch runs as one command inside one transaction. Either the header and
            ' both detail tables change together, or none of them change.
            tr = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = tr
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            tr.Commit()
            ' The documents folder is created only after the commit. Directory.CreateDirectory
            ' does nothing if the folder already exists.
            If txtPercorso.Text <> "" Then Directory.CreateDirectory(txtPercorso.Text)
            Return True
        Catch ex As Exception
            ' Rollback is attempted only if the transaction was started and the connection is
            ' still open.
            If tr IsNot Nothing AndAlso cn.State = ConnectionState.Open Then tr.Rollback()
            Messaggi.Errore("Errore in fase di salvataggio record:" & ex.Message, "Attenzione!")
            Return False
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the focused row of the prestazioni grid, or Nothing when no row has focus. Every
    ''' caller checks for Nothing.
    ''' </summary>
    Private Function RigaPrestazione() As DataRow
        Return gridPrestazioni.GetFocusedDataRow
    End Function

    Private Sub AggiungiPrestazioni(ByVal SqlSelect As String, ByVal Chiave As String, ByVal Valore As Object)
        Dim sql As String = "Insert Into [" & _nomeTabellaPrestazioniTmp & "]([IdTesta],[TipoPrestazione],[Nre],[AnnoDocumento],[TipoDocumento],[codPrestazione],[descPrestazione],[prezzoprestazione],[qtaErogata],[dataErog],[IdMedicoRichiedente],[IdMedicoEsecutore],[Pagata]) " & SqlSelect
        EseguiTmp(sql, New SqlParameter("@IdTesta", CLng(Val(lblId.Text))), New SqlParameter(Chiave, Valore))
        CaricaGrigliaPrestazioni()
    End Sub

    ''' <summary>
    ''' Opens the receipt dialog with the given document data and, on OK, records the payment in the
    ''' working incassi table. It then marks as paid the working prestazioni with the same
    ''' TipoDocumento whose Nre equals the number in the dialog. If that number is empty, every
    ''' prestazione of that TipoDocumento is marked as paid.
    ''' </summary>
    Private Sub AggiungiIncasso(ByVal TipoDocumento As Integer, ByVal NumDocumento As String, ByVal AnnoDocumento As Integer)
        ' il numero va nel dialogo come testo (l'NRE di una ricetta non è un numero); NumRifPreventivo, intero, tiene solo quello del preventivo
        Dim frm As New XfrmIncassoPazienti(TipoDocumento, 0, AnnoDocumento, txtCF.Text)
        ' The number is set after construction because the constructor receives 0 in its place.
        frm.txtNumDocumento.Text = NumDocumento
        If frm.ShowDialog() = DialogResult.OK Then
            ' Document type codes: preventivo gives 2, ricetta gives 1, anything else gives 0.
            ' These match the TipoDocumento values that the ricetta and preventivo loaders write.
            Dim Tipo As Integer = IIf(frm.rdTipoDocumentoPreventivo.Checked, 2, IIf(frm.rdTipoDocumentoRicetta.Checked, 1, 0))
            ' Payment type: Bancomat gives 1, Bonifico gives 2, Assegno gives 3, otherwise 0.
            ' Importo, year and number go through Val, so empty text becomes 0. The number is kept
            ' only when Tipo is 2, because NumRifPreventivo is an integer. The executing doctor id
            ' comes from the Tag of txtMedico.
            EseguiTmp("Insert Into [" & _nomeTabellaIncassiTmp & "]([IdTesta],[TipoDocumento],[dataPagamento],[NotaPagamento],[importo],[TipoPagamento],[NumRifPreventivo],[AnnoRifPreventivo],[IdMedicoEsecutore])" &
                      " Values(@IdTesta,@TipoDocumento,@dataPagamento,@NotaPagamento,@importo,@TipoPagamento,@Num,@Anno,@IdMedico)",
                      New SqlParameter("@IdTesta", CLng(Val(lblId.Text))), New SqlParameter("@TipoDocumento", Tipo),
                      New SqlParameter("@dataPagamento", frm.txtData.DateTime), New SqlParameter("@NotaPagamento", frm.txtNote.Text),
                      New SqlParameter("@importo", CDec(Val(frm.txtImporto.EditValue))),
                      New SqlParameter("@TipoPagamento", IIf(frm.rdBancomat.Checked, 1, IIf(frm.rdBonifico.Checked, 2, IIf(frm.rdAssegno.Checked, 3, 0)))),
                      New SqlParameter("@Num", IIf(Tipo = 2, CInt(Val(frm.txtNumDocumento.Text)), 0)), New SqlParameter("@Anno", CInt(Val(frm.txtAnnoDocumento.Text))),
                      New SqlParameter("@IdMedico", CInt(Val(frm.txtMedico.Tag))))
            ' le prestazioni del documento incassato risultano pagate
            EseguiTmp("Update [" & _nomeTabellaPrestazioniTmp & "] Set Pagata=1 Where TipoDocumento=@TipoDocumento And (Nre=@Nre Or isnull(@Nre,'')='')",
                      New SqlParameter("@TipoDocumento", Tipo), New SqlParameter("@Nre", frm.txtNumDocumento.Text))
            ' Both grids are reloaded because the receipt added an incasso and may have changed
            ' the Pagata flags.
            CaricaGrigliaPrestazioni()
            CaricaGrigliaIncassi()
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here on both
        ' the OK and cancel paths.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a print preview of the given grid. The header carries three texts: the structure
    ''' name, the title, and the patient name joined to the fiscal code.
    ''' </summary>
    Private Sub StampaGriglia(ByVal Griglia As DevExpress.XtraGrid.GridControl, ByVal Titolo As String)
        Dim link As New DevExpress.XtraPrinting.PrintableComponentLink(New DevExpress.XtraPrinting.PrintingSystem())
        link.Component = Griglia
        Dim pnfHF As DevExpress.XtraPrinting.PageHeaderFooter = TryCast(link.PageHeaderFooter, DevExpress.XtraPrinting.PageHeaderFooter)
        pnfHF.Header.Content.AddRange(New String() {Struttura.NomeStruttura, Titolo, txtPaziente.Text & " - " & txtCF.Text})
        link.CreateDocument()
        link.ShowPreviewDialog()
    End Sub

    ''' <summary>
    ''' Does nothing when no documents folder is set. Otherwise it creates the folder and copies
    ''' each file there under its own name, overwriting a file with the same name. It then refreshes
    ''' the list with ImpostaExplorer.
    ''' </summary>
    Private Sub CopiaDocumenti(ByVal NomiFile() As String)
        If txtPercorso.Text = "" Then Exit Sub
        Directory.CreateDirectory(txtPercorso.Text)
        For Each NomeFile As String In NomiFile
            File.Copy(NomeFile, Path.Combine(txtPercorso.Text, Path.GetFileName(NomeFile)), True)
        Next
        ImpostaExplorer()
    End Sub

    ''' <summary>
    ''' Returns the full path of the first selected item, or "" when nothing is selected. The item
    ''' text is treated as a file name inside txtPercorso.
    ''' </summary>
    Private Function DocumentoSelezionato() As String
        If ListView1.SelectedItems.Count = 0 Then Return ""
        Return Path.Combine(txtPercorso.Text, ListView1.SelectedItems(0).Text)
    End Function

#End Region

#Region "Form"

    ''' <summary>
    ''' The working tables are created here, before Shown calls InitData. If the connection test
    ''' fails, the form closes before any table is created.
    ''' </summary>
    Private Sub XfrmCartellaCli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        If Not TestConnessione() Then Me.Close() : Exit Sub
        CreaTmpTab()
        CreaAzionePerTestoDenti()
        AbilitaDisabilitaCampi(True)
        SystemaToolBar("100001001")
    End Sub

    ''' <summary>
    ''' Data is loaded on Shown, which fires after Load. By then the working tables exist.
    ''' </summary>
    Private Sub XfrmCartellaCli_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        InitData()
    End Sub

    ''' <summary>
    ''' The Visible check leaves the first load to Shown, so a query change that arrives before the
    ''' form is displayed does not load data twice.
    ''' </summary>
    Private Sub XfrmCartellaCli_queryChanged(sender As Object, e As EventArgs) Handles Me.queryChanged
        ' la cartella del paziente indicato da chi apre il form
        If Me.Visible Then InitData()
    End Sub

    ''' <summary>
    ''' When the MDI parent is closing, nothing here runs. Otherwise this form's working tables are
    ''' dropped, and the child form counter is decremented. When no child forms remain, Struttura is
    ''' reset to a new strStruttura.
    ''' </summary>
    Private Sub XfrmCartellaCli_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            Dim cn As New SqlConnection(GetConnectionString)
            Try
                cn.Open()
                For Each Tabella As String In New String() {_nomeTabellaPrestazioniTmp, _nomeTabellaIncassiTmp}
                    EseguiComandoSql(cn, "If EXISTS(SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & Tabella & "]') AND type in (N'U')) DROP TABLE [dbo].[" & Tabella & "];", Nothing)
                Next
            Catch ex As Exception
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then Struttura = New strStruttura
        End If
    End Sub

#End Region

#Region "Barra strumenti"

    ''' <summary>
    ''' Editing is allowed only when a saved cartella is loaded. Operazione 2 marks the edit state
    ''' and AbilitaDisabilitaCampi(False) unlocks the fields.
    ''' </summary>
    Private Sub btnModifica_Click(sender As Object, e As EventArgs) Handles btnModifica.Click
        If Val(lblId.Text) = 0 Then Exit Sub
        Operazione = 2
        AbilitaDisabilitaCampi(False)
        SystemaToolBar("001100000")
    End Sub

    ''' <summary>
    ''' Ctrl_Obb must pass before saving. After a successful save, the record is read again from the
    ''' database so the form shows what was stored. The patient field is then locked.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If Not Ctrl_Obb() Then Exit Sub
        If SalvaCartella() Then
            Operazione = 0
            Messaggi.Info("Cartella clinica salvata con successo", "Messaggio...")
            AbilitaDisabilitaCampi(True)
            txtPaziente.Properties.ReadOnly = True
            SystemaToolBar("110011111")
            Cerca_Record(CLng(Val(lblId.Text)))
        End If
    End Sub

    ''' <summary>
    ''' A saved cartella is reloaded, which discards unsaved field changes. An unsaved new cartella
    ''' is cleared instead: fields and working tables are emptied and InitData runs again.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Operazione = 0
        AbilitaDisabilitaCampi(True)
        If Val(lblId.Text) <> 0 Then
            Cerca_Record(CLng(Val(lblId.Text)))
            SystemaToolBar("110011111")
        Else
            AbblencaCampi()
            SvuotaTmp()
            SystemaToolBar("100001001")
            InitData()
        End If
    End Sub

    ''' <summary>
    ''' Works only on a saved cartella, after confirmation. The details are deleted before the
    ''' header, all in one command. On success the form is cleared, and CFPaziente is emptied before
    ''' InitData runs.
    ''' </summary>
    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If Val(lblId.Text) = 0 Then Exit Sub
        If Messaggi.SiNo("Sei sicuro di voler eliminare la cartella clinica visualizzata?", "Attenzione...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Delete From CartellaClinica_Prestazioni Where IdTesta=@idProg;Delete From CartellaClinica_Pagamenti Where IdTesta=@idProg;Delete From CartellaClinica_Anagrafica Where idProg=@idProg;", cn)
        cmd.Parameters.AddWithValue("@idProg", CLng(Val(lblId.Text)))
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            AbblencaCampi()
            SvuotaTmp()
            SystemaToolBar("100001001")
            CFPaziente = ""
            InitData()
        Catch ex As Exception
            Messaggi.Errore("Errore in eliminazione record:" & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub btnElenco_Click(sender As Object, e As EventArgs) Handles btnElenco.Click
        Dim querystr As String
        ' The LEFT JOIN keeps cartelle with no matching patient in the list. In that case the name
        ' and location are empty.
        querystr = "SELECT CartellaClinica_Anagrafica.idProg, Pazienti.Nominativo, CartellaClinica_Anagrafica.CFPaziente, Pazienti.Localita, CartellaClinica_Anagrafica.DataCreazione"
        querystr &= " FROM CartellaClinica_Anagrafica LEFT JOIN Pazienti ON CartellaClinica_Anagrafica.CFPaziente=Pazienti.CFPaziente"
        AddColumnsGridRicerca(0, "Id", "idProg", 0, , , , False)
        AddColumnsGridRicerca(1, "Paziente", "Nominativo", 250)
        AddColumnsGridRicerca(2, "Cod.Fiscale", "CFPaziente", 150)
        AddColumnsGridRicerca(3, "Località", "Localita", 150)
        AddColumnsGridRicerca(4, "Data Creazione", "DataCreazione", 110, DevExpress.Utils.FormatType.DateTime)
        frmGriglia.nomefileVisualizzazione = "lstCartelle"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        ' Column 0 is the hidden idProg. A value of 0 means no row was chosen, and the current
        ' record stays on screen.
        If Val(RigaGriglia(0)) <> 0 Then
            Cerca_Record(CLng(RigaGriglia(0)))
            SystemaToolBar("110011111")
        End If
    End Sub

    Private Sub btnScorriAvanti_Click(sender As Object, e As EventArgs) Handles btnScorriAvanti.Click
        ' Uses the current id, which is 0 when nothing is loaded, so the first cartella is
        ' reached.
        Scorri_Tabella(CLng(Val(lblId.Text)), ">")
    End Sub

    Private Sub btnScorriIndietro_Click(sender As Object, e As EventArgs) Handles btnScorriIndietro.Click
        Scorri_Tabella(CLng(Val(lblId.Text)), "<")
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick a patient from those not marked Obsoleto and loads their data. If the
    ''' patient already has a cartella, it is shown in view mode instead of starting a second one.
    ''' Otherwise an empty folder path is filled with the default PercorsoDocCartella\fiscal code.
    ''' </summary>
    Private Sub txtPaziente_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPaziente.ButtonClick
        AddColumnsGridRicerca(0, "Id", "idPaziente", 0, , , , False)
        AddColumnsGridRicerca(1, "Nominativo", "Nominativo", 250)
        AddColumnsGridRicerca(2, "Cod.Fiscale", "CFPaziente", 150)
        AddColumnsGridRicerca(3, "Località", "Localita", 150)
        AddColumnsGridRicerca(4, "Data Nascita", "DataNascita", 100, DevExpress.Utils.FormatType.DateTime)
        frmGriglia.nomefileVisualizzazione = "lstPazienti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "SELECT idPaziente, Nominativo, CFPaziente, Localita, DataNascita FROM Pazienti WHERE isnull(Obsoleto,0)=0"
        frmGriglia.ShowDialog()
        If Val(RigaGriglia(0)) = 0 Then Exit Sub
        Cerca_Paziente(CLng(RigaGriglia(0)), "")
        Dim Id As Long = IdCartellaPaziente(txtCF.Text)
        If Id <> 0 Then
            Messaggi.Avviso("Cartella clinica già presente per il paziente: viene visualizzata.", "Avviso...")
            Operazione = 0
            AbilitaDisabilitaCampi(True)
            Cerca_Record(Id)
            SystemaToolBar("110011111")
        ElseIf txtPercorso.Text = "" Then
            txtPercorso.Text = PercorsoDocCartella & "\" & txtCF.Text
        End If
    End Sub

#End Region

#Region "Prestazioni e incassi"

    Private Sub chkPrestazioni_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrestazioni.CheckedChanged
        CaricaGrigliaPrestazioni()
    End Sub

    ''' <summary>
    ''' Offers only tariffs with flgval=1. The grid result is compared as the text "0" because the
    ''' code column is a string.
    ''' </summary>
    Private Sub mnuAggiungiPrestazione_Click(sender As Object, e As EventArgs) Handles mnuAggiungiPrestazione.Click
        AddColumnsGridRicerca(0, "Codice", "codesa", 90)
        AddColumnsGridRicerca(1, "Descrizione", "desesa", 350)
        AddColumnsGridRicerca(2, "Tariffa", "valtar", 80, DevExpress.Utils.FormatType.Numeric, "", , True, False, 2)
        frmGriglia.nomefileVisualizzazione = "lstTariffe"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "SELECT codesa, desesa, valtar FROM Tariffe WHERE flgval=1"
        frmGriglia.ShowDialog()
        If RigaGriglia(0).ToString = "0" Then Exit Sub
        ' Fixed values for a tariff line: TipoPrestazione 0, empty Nre, current year,
        ' TipoDocumento 0, quantity 1, no delivery date, requesting doctor 0, executing doctor the
        ' current user, Pagata 0. The user's IdMedico is written into the text as an integer.
        AggiungiPrestazioni("Select @IdTesta,0,'',Year(current_timestamp),0,codesa,desesa,isnull(valtar,0),1,Null,0," & CInt(Utente.IdMedico) & ",0 From Tariffe Where codesa=@codesa", "@codesa", RigaGriglia(0).ToString)
    End Sub

    ''' <summary>
    ''' Deletes the focused line from the working table, matched by its idProg, after confirmation.
    ''' The stored data changes only at the next save.
    ''' </summary>
    Private Sub mnuEliminaRigo_Click(sender As Object, e As EventArgs) Handles mnuEliminaRigo.Click
        If RigaPrestazione() Is Nothing Then Exit Sub
        If Messaggi.SiNo("Vuoi eliminare la prestazione " & RigaPrestazione.Item("descPrestazione").ToString & "?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        EseguiTmp("Delete From [" & _nomeTabellaPrestazioniTmp & "] Where idProg=@idProg", New SqlParameter("@idProg", RigaPrestazione.Item("idProg")))
        CaricaGrigliaPrestazioni()
    End Sub

    ''' <summary>TipoPrestazione: 0 da erogare, 1 erogata, 2 non erogata.</summary>
    Private Sub ImpostaStatoPrestazione(ByVal Stato As Integer)
        If RigaPrestazione() Is Nothing Then Exit Sub
        EseguiTmp("Update [" & _nomeTabellaPrestazioniTmp & "] Set TipoPrestazione=@Stato," &
                  IIf(Stato = 1, "dataErog=current_timestamp,IdMedicoEsecutore=(case when isnull(IdMedicoEsecutore,0)=0 then @IdMedico else IdMedicoEsecutore end)", "dataErog=Null") &
                  " Where idProg=@idProg", New SqlParameter("@Stato", Stato), New SqlParameter("@IdMedico", CInt(Utente.IdMedico)), New SqlParameter("@idProg", RigaPrestazione.Item("idProg")))
        CaricaGrigliaPrestazioni()
    End Sub

    Private Sub mnuErogaPrestazione_Click(sender As Object, e As EventArgs) Handles mnuErogaPrestazione.Click
        ImpostaStatoPrestazione(1)
    End Sub

    Private Sub mnuNonErogaPrestazione_Click(sender As Object, e As EventArgs) Handles mnuNonErogaPrestazione.Click
        ImpostaStatoPrestazione(2)
    End Sub

    Private Sub mnuRiportaInErogazione_Click(sender As Object, e As EventArgs) Handles mnuRiportaInErogazione.Click
        ImpostaStatoPrestazione(0)
    End Sub

    ''' <summary>
    ''' With a focused line, the dialog is prefilled with that line's document type, Nre and year.
    ''' Without one, it opens blank.
    ''' </summary>
    Private Sub mnuIncasso_Click(sender As Object, e As EventArgs) Handles mnuIncasso.Click
        Dim r As DataRow = RigaPrestazione()
        If r Is Nothing Then
            AggiungiIncasso(0, "", 0)
        Else
            AggiungiIncasso(ValoreCampo(Of Integer).Value(r("TipoDocumento"), 0), r("Nre").ToString, ValoreCampo(Of Integer).Value(r("AnnoDocumento"), 0))
        End If
    End Sub

    Private Sub mnuAggiungiIncasso_Click(sender As Object, e As EventArgs) Handles mnuAggiungiIncasso.Click
        AggiungiIncasso(0, "", 0)
    End Sub

    ''' <summary>
    ''' Removes the focused receipt from the working table, after confirmation.
    ''' </summary>
    Private Sub mnuEliminaIncasso_Click(sender As Object, e As EventArgs) Handles mnuEliminaIncasso.Click
        Dim r As DataRow = gridPagamenti.GetFocusedDataRow
        If r Is Nothing Then Exit Sub
        If Messaggi.SiNo("Vuoi eliminare l'incasso selezionato?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        EseguiTmp("Delete From [" & _nomeTabellaIncassiTmp & "] Where idProg=@idProg", New SqlParameter("@idProg", r("idProg")))
        CaricaGrigliaIncassi()
    End Sub

    ''' <summary>
    ''' Shows the patient's ricette and copies the detail lines of the chosen Nre into the working
    ''' table with TipoDocumento 1. A line with statoPresc 2 is entered as delivered
    ''' (TipoPrestazione 1), with dataFineErog as its delivery date. Otherwise it is entered as to
    ''' be delivered, with no date.
    ''' </summary>
    Private Sub btnLoadRicetta_Click(sender As Object, e As EventArgs) Handles btnLoadRicetta.Click
        If txtCF.Text = "" Then Exit Sub
        Dim querystr As String = "SELECT RicetteErogate.Nre, RicetteErogate.dataSpedizione, tabStatoProcesso.DescProcesso FROM RicetteErogate"
        querystr &= " LEFT JOIN tabStatoProcesso ON RicetteErogate.statoProcesso=tabStatoProcesso.CodProcesso"
        ' The fiscal code is embedded as a literal because frmGriglia receives only the query
        ' text, so single quotes are doubled.
        querystr &= " WHERE RicetteErogate.CfAssistito='" & txtCF.Text.Replace("'", "''") & "' ORDER BY RicetteErogate.dataSpedizione Desc"
        AddColumnsGridRicerca(0, "Nre", "Nre", 150)
        AddColumnsGridRicerca(1, "Data Spedizione", "dataSpedizione", 110, DevExpress.Utils.FormatType.DateTime)
        AddColumnsGridRicerca(2, "Stato", "DescProcesso", 200)
        frmGriglia.nomefileVisualizzazione = "lstRicettePaziente"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        If RigaGriglia(0).ToString = "0" Then Exit Sub
        ' The Not In filter skips an Nre already in the working table. Loading the same ricetta
        ' twice therefore adds nothing the second time.
        AggiungiPrestazioni("Select @IdTesta,(case when D.statoPresc=2 then 1 else 0 end),D.Nre,Year(R.dataSpedizione),1,D.codCatalogoErog,D.descrProdPrestErog,isnull(D.prezzo,0),isnull(D.qtaErogata,1)," &
                            "(case when D.statoPresc=2 then D.dataFineErog else Null end),0,isnull(D.IdMedicoEsecutore,0),0 From RicetteErogateDett D INNER JOIN RicetteErogate R ON R.Nre=D.Nre" &
                            " Where D.Nre=@Nre And D.Nre Not In (Select isnull(Nre,'') From [" & _nomeTabellaPrestazioniTmp & "])", "@Nre", RigaGriglia(0).ToString)
    End Sub

    Private Sub btnCaricaRicette_Click(sender As Object, e As EventArgs) Handles btnCaricaRicette.Click
        ' tutte le ricette del paziente non ancora riportate in cartella
        If txtCF.Text = "" Then Exit Sub
        ' Same mapping as the single ricetta load, applied to every ricetta of the patient. The
        ' Not In filter adds only those not yet present, so repeated clicks add nothing new.
        AggiungiPrestazioni("Select @IdTesta,(case when D.statoPresc=2 then 1 else 0 end),D.Nre,Year(R.dataSpedizione),1,D.codCatalogoErog,D.descrProdPrestErog,isnull(D.prezzo,0),isnull(D.qtaErogata,1)," &
                            "(case when D.statoPresc=2 then D.dataFineErog else Null end),0,isnull(D.IdMedicoEsecutore,0),0 From RicetteErogateDett D INNER JOIN RicetteErogate R ON R.Nre=D.Nre" &
                            " Where R.CfAssistito=@CF And D.Nre Not In (Select isnull(Nre,'') From [" & _nomeTabellaPrestazioniTmp & "])", "@CF", txtCF.Text)
    End Sub

    ''' <summary>
    ''' Copies every body line of the chosen preventivo into the working table with TipoDocumento 2.
    ''' The preventivo number goes into Nre, so a receipt for that number marks these lines as paid.
    ''' The year comes from DataDocumento.
    ''' </summary>
    Private Sub btnLoadPreventivi_Click(sender As Object, e As EventArgs) Handles btnLoadPreventivi.Click
        If txtCF.Text = "" Then Exit Sub
        Dim querystr As String = "SELECT idProg, NrDocumento, DataDocumento, TotaleDocumento FROM Preventivi_Testa WHERE CfAssistito='" & txtCF.Text.Replace("'", "''") & "' ORDER BY DataDocumento Desc"
        AddColumnsGridRicerca(0, "Id", "idProg", 0, , , , False)
        AddColumnsGridRicerca(1, "Num.Doc.", "NrDocumento", 100)
        AddColumnsGridRicerca(2, "Data Preventivo", "DataDocumento", 110, DevExpress.Utils.FormatType.DateTime)
        AddColumnsGridRicerca(3, "Totale", "TotaleDocumento", 100, DevExpress.Utils.FormatType.Numeric, "", , True, False, 2)
        frmGriglia.nomefileVisualizzazione = "lstPreventiviPaziente"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        If Val(RigaGriglia(0)) = 0 Then Exit Sub
        AggiungiPrestazioni("Select @IdTesta,0,T.NrDocumento,Year(T.DataDocumento),2,C.codPrestazione,C.descrPrestazione,isnull(C.prezzo,0),isnull(C.qtaDaErogare,1),Null,0,isnull(T.IdMedicoEsecutore,0),0" &
                            " From Preventivi_Corpo C INNER JOIN Preventivi_Testa T ON T.idProg=C.idTesta Where T.idProg=@idProg", "@idProg", CLng(RigaGriglia(0)))
    End Sub

    Private Sub btnStampaPrestazioni_Click(sender As Object, e As EventArgs) Handles btnStampaPrestazioni.Click
        StampaGriglia(grdPrestazioni, "Prestazioni")
    End Sub

    Private Sub btnStampaEstratto_Click(sender As Object, e As EventArgs) Handles btnStampaEstratto.Click
        StampaGriglia(grdPagamenti, "Estratto pagamenti")
    End Sub

#End Region

#Region "Documentazione"

    ''' <summary>
    ''' The browser starts at the current folder only if that folder exists. A new choice refreshes
    ''' the document list.
    ''' </summary>
    Private Sub txtPercorso_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPercorso.ButtonClick
        If txtPercorso.Text <> "" AndAlso Directory.Exists(txtPercorso.Text) Then FolderBrowser.SelectedPath = txtPercorso.Text
        If FolderBrowser.ShowDialog() = DialogResult.OK Then
            txtPercorso.Text = FolderBrowser.SelectedPath
            ImpostaExplorer()
        End If
    End Sub

    ''' <summary>
    ''' Several files can be picked; all of them are copied into the patient's folder.
    ''' </summary>
    Private Sub btnAddDocumento_Click(sender As Object, e As EventArgs) Handles btnAddDocumento.Click
        Using dlg As New OpenFileDialog
            dlg.Multiselect = True
            If dlg.ShowDialog() = DialogResult.OK Then CopiaDocumenti(dlg.FileNames)
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the selected file from disk after confirmation, then refreshes the list.
    ''' </summary>
    Private Sub btnDeleteDocumento_Click(sender As Object, e As EventArgs) Handles btnDeleteDocumento.Click
        Dim NomeFile As String = DocumentoSelezionato()
        If NomeFile = "" Then Exit Sub
        If Messaggi.SiNo("Vuoi eliminare il documento " & Path.GetFileName(NomeFile) & "?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        File.Delete(NomeFile)
        ImpostaExplorer()
    End Sub

    ''' <summary>
    ''' Signs the selected PDF with the certificate of the logged-in doctor, read from
    ''' MediciStruttura. The signed copy is written next to the original with a _Sign suffix, for
    ''' example referto.pdf becomes referto_Sign.pdf. The original file is left in place.
    ''' </summary>
    Private Sub btnFirmaDocumento_Click(sender As Object, e As EventArgs) Handles btnFirmaDocumento.Click
        Dim NomeFile As String = DocumentoSelezionato()
        If NomeFile = "" OrElse Path.GetExtension(NomeFile).ToLower <> ".pdf" Then
            Messaggi.Avviso("Selezionare un documento PDF da firmare", "Avviso...")
            Exit Sub
        End If
        ' firma con il certificato del medico collegato (MediciStruttura)
        Dim cert As X509Certificate2 = Nothing
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select Certificato, ChiavePrivata From MediciStruttura Where IdMedico=@IdMedico", cn)
        cmd.Parameters.AddWithValue("@IdMedico", Utente.IdMedico)
        Try
            cn.Open()
            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' Signing needs a non-empty Certificato column. If it is empty or there is no row,
            ' cert stays Nothing and the user is warned below.
            If dr.Read AndAlso ValoreCampo(Of String).Value(dr("Certificato"), "") <> "" Then
                ' The column holds the certificate as Base64, which is decoded into bytes and
                ' loaded.
                cert = New X509Certificate2(Convert.FromBase64String(dr("Certificato").ToString), "", X509KeyStorageFlags.Exportable)
                ' When the certificate carries no private key, the key is taken from ChiavePrivata
                ' in RSA XML form and attached to it.
                If Not cert.HasPrivateKey AndAlso ValoreCampo(Of String).Value(dr("ChiavePrivata"), "") <> "" Then
                    Dim RSA As New RSACryptoServiceProvider
                    RSA.FromXmlString(dr("ChiavePrivata").ToString)
                    ' CopyWithPrivateKey returns a new certificate and leaves the original
                    ' unchanged, which is why cert is reassigned.
                    cert = cert.CopyWithPrivateKey(RSA)
                End If
            End If
            dr.Close()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        If cert Is Nothing Then
            Messaggi.Avviso("Nessun certificato di firma per il medico collegato", "Avviso...")
            Exit Sub
        End If
        Dim NomeFirmato As String = Path.Combine(Path.GetDirectoryName(NomeFile), Path.GetFileNameWithoutExtension(NomeFile) & "_Sign.pdf")
        ' The source file is opened for reading, and the signed result is saved under a different
        ' name.
        Using docSigner As New PdfDocumentSigner(File.OpenRead(NomeFile))
            Try
                ' The signature uses SHA-256. The field info argument is the page number, 1, and
                ' the field is named Firma.
                Dim Signer As New Pkcs7Signer(cert, DevExpress.Office.DigitalSignatures.HashAlgorithmType.SHA256)
                Dim FieldInfo As New PdfSignatureFieldInfo(1)
                FieldInfo.Name = "Firma"
                FieldInfo.SignatureBounds = New PdfRectangle(20, 20, 150, 50)
                docSigner.SaveDocument(NomeFirmato, {New PdfSignatureBuilder(Signer, FieldInfo)})
            Catch ex As Exception
                Messaggi.Errore("Firma del file non completata." & ex.Message, "Errore...")
            End Try
        End Using
        ' The list is refreshed whether or not the signing succeeded.
        ImpostaExplorer()
    End Sub

    ''' <summary>
    ''' Needs both a folder and a fiscal code. The template is chosen starting from
    ''' PercorsoModelliCartella, and every occurrence of each &lt;...&gt; placeholder is replaced
    ''' with the patient's data. The result is saved as a .doc named Documento_ plus a
    ''' yyyyMMdd_HHmmss timestamp.
    ''' </summary>
    Private Sub btnWizardDocumento_Click(sender As Object, e As EventArgs) Handles btnWizardDocumento.Click
        If txtPercorso.Text = "" Or txtCF.Text = "" Then Exit Sub
        ' documento da modello (PercorsoModelliCartella) con i dati del paziente
        Using dlg As New OpenFileDialog
            dlg.InitialDirectory = PercorsoModelliCartella
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Modello.LoadDocument(dlg.FileName)
        End Using
        For Each Campo As KeyValuePair(Of String, String) In New Dictionary(Of String, String) From {
                {"<NominativoPaziente>", txtPaziente.Text}, {"<CodiceFiscalePaziente>", txtCF.Text}, {"<IndirizzoPaziente>", txtIndirizzo.Text},
                {"<LocalitaPaziente>", txtCap.Text & " " & txtLocalita.Text & " " & txtPr.Text}, {"<DataNascitaPaziente>", txtDataNascita.Text},
                {"<Data>", DateTime.Now.ToShortDateString}, {"<Diagnosi>", txtDiagnosi.Text}}
            ' FindAll collects every match of the placeholder, and each range found is then
            ' replaced with the value.
            For Each dr As DevExpress.XtraRichEdit.API.Native.DocumentRange In Modello.Document.FindAll(Campo.Key, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                Modello.Document.Replace(dr, Campo.Value)
            Next
        Next
        ' The folder is created before saving in case the cartella has not yet been saved with
        ' that path.
        Directory.CreateDirectory(txtPercorso.Text)
        Modello.SaveDocument(Path.Combine(txtPercorso.Text, "Documento_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".doc"), DocumentFormat.Doc)
        ImpostaExplorer()
    End Sub

    ''' <summary>
    ''' Only file drops are accepted, with the copy effect. Any other dragged data is refused.
    ''' </summary>
    Private Sub ListView1_DragEnter(sender As Object, e As DragEventArgs) Handles ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The dropped paths are copied into the patient's folder, just like files added through the
    ''' dialog.
    ''' </summary>
    Private Sub ListView1_DragDrop(sender As Object, e As DragEventArgs) Handles ListView1.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then CopiaDocumenti(CType(e.Data.GetData(DataFormats.FileDrop), String()))
    End Sub

#End Region

End Class
