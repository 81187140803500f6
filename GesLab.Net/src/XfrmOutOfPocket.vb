Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Media.Base.Framework

''' <summary>
''' Records one out-of-pocket visit. The visit is a header row in DatiOutOfPocketTestata plus exam
''' lines in DatiOutOfPocketCorpo. Exam lines are first staged in a per-user SQL Server table. Load
''' creates that table, adding or deleting an exam writes to it, and CaricaGrigliaPrestazioni
''' rebinds the grid from it. SalvataggioVisita then copies the staged lines into
''' DatiOutOfPocketCorpo inside one transaction, and closing the form drops the table. Loading a
''' stored visit fills the form and refills the staging table. Lookup buttons share one pattern:
''' define columns, run frmGriglia modally, then read the chosen row from RigaGriglia.
''' </summary>
Public Class XfrmOutOfPocket
    ''' <summary>
    ''' Name of the staging table, built from the user id so each user gets a separate table; for
    ''' idUtente 7 it is "7_tmpOutPocket". The initializer runs when the form is constructed, so
    ''' Utente must already be set by then.
    ''' </summary>
    Private NomeTabellaTmp As String = Utente.idUtente & "_tmpOutPocket"

    ''' <summary>
    ''' Drops this user's staging table and updates the shared child-form counter. When the MDI
    ''' parent is closing, nothing in this handler runs, so neither the drop nor the decrement
    ''' happens.
    ''' </summary>
    Private Sub XfrmOutOfPocket_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cn As New SqlConnection(GetConnectionString)
        Dim strSql As String
        If e.CloseReason = CloseReason.MdiFormClosing Then
            ' do nothing
        Else
            Try
                cn.Open()
                ' The IF EXISTS guard turns the DROP into a no-op when the table is absent, for
                ' example when CreaTmpTab failed on load. Errors are swallowed so the form still
                ' closes.
                strSql = "If EXISTS(SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
                strSql += " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"
                EseguiComandoSql(cn, strSql, Nothing)

            Catch ex As Exception
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
            ' When the last child form closes, Struttura is cleared, so the next form's Load must
            ' set it again.
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then Struttura = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the current staging table contents. Only four columns are selected, so
    ''' codbranca, codCatalogoPrescr and codNomenclNaz never reach the grid. SqlDataAdapter.Fill
    ''' opens and closes the still-closed connection by itself, which is why there is no cn.Open
    ''' here.
    ''' </summary>
    Private Sub CaricaGrigliaPrestazioni()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim strSql As String = ""
        strSql = "SELECT codProdPrest , descrizioneEsame,qtaErogata, prezzo  FROM [" & NomeTabellaTmp & "]"
        Try
            Dim ds As New DataSet
            Dim MyDataAdapter As SqlDataAdapter
            MyDataAdapter = New SqlDataAdapter(strSql, cn)
            MyDataAdapter.Fill(ds, "griglia")
            gridVista.DataSource = ds.Tables("griglia")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' Needs both the tax code and the compilation date. CTRL_EsistenzaVisita returns a count of
    ''' matching header rows; any positive value leads to the prompt, and that value is passed on to
    ''' CaricaDatiVisita.
    ''' </summary>
    Private Sub CaricaVisita()
        If txtCodFiscPaziente.Text = String.Empty Or txtDataCompilazione.Text = String.Empty Then Exit Sub
        Dim id As Integer = CTRL_EsistenzaVisita()
        If id > 0 Then
            If Messaggi.SiNo("Visita Out of Pocket già presente in archivio.La vuoi variare?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            CaricaDatiVisita(id)
            ' CaricaDatiVisita already refreshes the grid at its end, so this call rebinds it once
            ' more from the same staging table.
            CaricaGrigliaPrestazioni()
        End If
    End Sub

    ''' <summary>
    ''' Fills the patient fields from Pazienti and reports whether a row was found. An idPaziente of
    ''' 0 means search by the tax code typed in txtCodFiscPaziente, using a parameter. Any other
    ''' value searches by primary key, as the patient picker does.
    ''' </summary>
    Private Function LeggiPaziente(ByVal idPaziente As Integer) As Boolean
        Dim cn As New SqlConnection(GetConnectionString)
        Dim rs As SqlDataReader
        Dim scm As New SqlCommand
        Dim strSql As String = ""
        Dim Trovato As Boolean = False
        Try
            cn.Open()
            If idPaziente = 0 Then
                strSql = "SELECT * From Pazienti Where CFPaziente=@cf"
                scm.Parameters.AddWithValue("@cf", txtCodFiscPaziente.Text)
            Else
                ' idPaziente is an Integer, so the concatenated text is always a plain number.
                strSql = "SELECT * From Pazienti Where IdPaziente=" & idPaziente.ToString
            End If
            scm.CommandText = strSql
            scm.CommandType = CommandType.Text
            scm.Connection = cn
            rs = scm.ExecuteReader
            ' Paziente is reset before reading, so a NULL column leaves its member at the reset
            ' value instead of a previous patient's value.
            Paziente = Nothing
            ' The text boxes are rewritten on every row, so if several patients share a tax code
            ' the last row read wins. Trovato turns True on the first row.
            Do While rs.Read
                With Paziente
                    If IsDBNull(rs("Nominativo")) = False Then .Nominativo = rs("Nominativo")
                    If IsDBNull(rs("Indirizzo")) = False Then .Indirizzo = rs("Indirizzo")
                    If IsDBNull(rs("Cap")) = False Then .Cap = rs("Cap")
                    If IsDBNull(rs("Localita")) = False Then .Localita = rs("Localita")
                    If IsDBNull(rs("Provincia")) = False Then .Pr = rs("Provincia")
                    If IsDBNull(rs("CFPaziente")) = False Then .CodFisc = rs("CFPaziente")
                    txtNomePaziente.Text = .Nominativo
                    txtIndirizzoPaziente.Text = .Indirizzo
                    txtLocalitaPaziente.Text = .Localita
                    txtCapPaziente.Text = .Cap
                    txtPrPaziente.Text = .Pr
                    txtCodFiscPaziente.Text = .CodFisc
                End With
                Trovato = True
            Loop
            rs.Close()
            rs.Dispose()

        Catch ex As Exception
            ' On any error the method still returns Trovato, which is False unless a row had
            ' already been read.
            Messaggi.Errore("Errore in fase di lettura paziente", "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return Trovato
    End Function

    ''' <summary>
    ''' Drops and recreates the staging table so each form session starts empty, even if an earlier
    ''' session left the table behind. Errors are swallowed; later reads and writes on the table
    ''' then fail and show their own messages.
    ''' </summary>
    Private Sub CreaTmpTab()
        Dim s As String = ""
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()


            s = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
            s += " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"
            s += "CREATE TABLE [" & NomeTabellaTmp & "]("
            s += " [codProdPrest] [varchar](15) NULL,"
            s += " [descrizioneEsame] [varchar](120) NULL,"
            s += " [codbranca] [varchar](3) NULL,"
            ' prezzo exists only in the staging table, for display. The copy into
            ' DatiOutOfPocketCorpo in SalvataggioVisita does not carry it, and lines reloaded by
            ' CaricaDatiVisita leave it NULL.
            s += " [prezzo] [decimal](12, 2) NULL,"
            s += " [qtaErogata] [int] NULL,"
            s += " [codCatalogoPrescr] [varchar](15) NULL,"
            s += " [codNomenclNaz] [varchar](15) NULL,"
            s += " ) ON [PRIMARY]"
            EseguiComandoSql(cn, s, Nothing)
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to a blank new visit. It clears every TextEdit in grpPaziente and
    ''' grpVisita, resets the Tag values that hold the diagnosis code and doctor id, and empties the
    ''' staging table. lblId is a label, so the loops do not touch it.
    ''' </summary>
    Private Sub AzzeraCampi()
        Dim txtBox As New DevExpress.XtraEditors.TextEdit
        Dim DibCn As New SqlConnection(GetConnectionString)
        For Each txtBox In grpPaziente.Controls.OfType(Of DevExpress.XtraEditors.TextEdit)
            txtBox.Text = ""
        Next

        For Each txtBox In grpVisita.Controls.OfType(Of DevExpress.XtraEditors.TextEdit)
            txtBox.Text = ""
        Next
        gridVista.DataSource = Nothing
        txtCodDiagnosiPrincipale.Tag = ""
        txtMedicoEsecutore.Tag = ""
        ' Resets the date to today, matching what Load sets.
        txtDataCompilazione.DateTime = Date.Now.Date

        Try
            DibCn.Open()
            ' DELETE rather than DROP keeps the table ready for the next visit's lines.
            EseguiComandoSql(DibCn, "Delete from [" & NomeTabellaTmp & "]", Nothing)
        Catch ex As Exception
        Finally
            If DibCn.State = ConnectionState.Open Then DibCn.Close()
        End Try
    End Sub
    Private Sub btnAzzera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzzera.Click
        AzzeraCampi()
    End Sub

    ''' <summary>
    ''' Asks for confirmation. It returns False when the user answers Yes and True when they answer
    ''' No.
    ''' </summary>
    Private Function CTRL_Campi() As Boolean
        Dim Esito As Boolean = True
        Dim mes As String = ""
        If mes.Trim <> "" Then
            If Messaggi.SiNo("Attenzione!" & vbCrLf & mes & "Continuo?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Esito = False
            Else
                Esito = True
            End If
        Else
            If Messaggi.SiNo("Attenzione! Sei sicuro di voler erogare la ricetta?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Esito = False
            Else
                Esito = True
            End If
        End If
        Return Esito
    End Function

    ''' <summary>
    ''' Counts header rows for the typed tax code on the typed date. Style 112 turns
    ''' DataCompilazione into yyyymmdd, and the editor's date is formatted as yyyyMMdd, so any time
    ''' of day on the same date matches.
    ''' </summary>
    Private Function CTRL_EsistenzaVisita() As Integer
        Dim result As Object
        Dim cn As New SqlConnection(GetConnectionString)
        Dim id As Long = 0
        Dim strsql As String = ""
        Try
            cn.Open()
            strsql = "Select count(*) From DatiOutofPocketTestata Where convert(char(8),DataCompilazione,112)='" & txtDataCompilazione.DateTime.ToString("yyyyMMdd") & "' And CFPaziente='" & txtCodFiscPaziente.Text.Replace("'", "''") & "'"
            ' On error result stays Nothing, and CInt(Nothing) yields 0, so the caller treats a
            ' failed query as "no visit".
            result = EseguiScalarSql(cn, strsql, Nothing)
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return CInt(result)
    End Function


    ''' <summary>
    ''' Loads a stored visit by IdProg into the form and copies its exam lines into the staging
    ''' table. The inner join matches on the tax code, so a header whose CfAssistito has no Pazienti
    ''' row loads no header fields. The line copy still runs in that case.
    ''' </summary>
    Private Sub CaricaDatiVisita(ByVal id As Integer)
        Dim cn As New SqlConnection(GetConnectionString)
        Dim scm As New SqlCommand
        Dim rsDati As SqlDataReader
        Dim sSql As String
        sSql = "Select DatiOutOfPocketTestata.*,Pazienti.Nominativo, Pazienti.Indirizzo, Pazienti.Cap, Pazienti.Localita, Pazienti.Provincia, Pazienti.CFPaziente"
        sSql += " FROM Pazienti INNER JOIN DatiOutOfPocketTestata ON Pazienti.CFPaziente = DatiOutOfPocketTestata.CfAssistito"
        sSql += " where idProg=" & id.ToString

        Try
            cn.Open()
            scm.CommandText = sSql
            scm.CommandType = CommandType.Text
            scm.Connection = cn
            rsDati = scm.ExecuteReader
            ' Only CodiceIDC9 and IdMedicoEsecutore are checked for NULL. The other columns are
            ' assigned directly, so a NULL in them throws and ends up in the Catch with the load
            ' error message.
            While rsDati.Read
                ' lblId holds the loaded header id. SalvataggioVisita and btnElimina read it to
                ' tell a stored visit from a new one.
                lblId.Text = id.ToString
                txtDataCompilazione.DateTime = rsDati("dataCompilazione")
                txtTotEsami.Text = rsDati("TotaleVisita")
                txtCodFiscPaziente.Text = rsDati("CFPaziente")
                txtNomePaziente.Text = rsDati("Nominativo")
                txtCapPaziente.Text = rsDati("Cap")
                txtLocalitaPaziente.Text = rsDati("Localita")
                txtPrPaziente.Text = rsDati("Provincia")
                txtIndirizzoPaziente.Text = rsDati("Indirizzo")
                txtCodIstat.Text = rsDati("CodIstat")
                txtCodAsl.Text = rsDati("CodAsl")
                txtCodRegione.Text = rsDati("CodRegione")
                If IsDBNull(rsDati("CodiceIDC9")) = False Then
                    txtCodDiagnosiPrincipale.Tag = rsDati("CodiceIDC9")
                Else
                    txtCodDiagnosiPrincipale.Tag = ""
                End If
                ' The Tag keeps the ICD9 code that gets saved, while Text shows its description
                ' looked up through LeggiDiagnosi.
                If txtCodDiagnosiPrincipale.Tag.ToString.Trim <> "" Then
                    txtCodDiagnosiPrincipale.Text = LeggiDiagnosi(txtCodDiagnosiPrincipale.Tag)
                Else
                    txtCodDiagnosiPrincipale.Text = ""
                End If
                If Not IsDBNull(rsDati("IdMedicoEsecutore")) Then
                    txtMedicoEsecutore.Tag = rsDati("IdMedicoEsecutore").ToString
                    txtMedicoEsecutore.Text = LeggiMedicoEsecutore(rsDati("IdMedicoEsecutore"))
                Else
                    txtMedicoEsecutore.Tag = ""
                    txtMedicoEsecutore.Text = ""
                End If

            End While
            ' The reader must be closed before the same connection runs more commands; an open
            ' DataReader blocks other commands on it.
            rsDati.Close()

            'carico dati corpo ricetta
            EseguiComandoSql(cn, "Delete from [" & NomeTabellaTmp & "]", Nothing)
            ' The staging table is emptied and then refilled from the stored lines. prezzo is not
            ' in the column list, so reloaded lines show no price.
            sSql = " insert Into [" & NomeTabellaTmp & "] ([codProdPrest],[descrizioneEsame],[codbranca],[qtaErogata],[codCatalogoPrescr],[codNomenclNaz])"
            sSql += " Select codProdPrest,[descrizioneEsame],[codbranca],[qtaErogata],[codCatalogoPrescr],[codNomenclNaz]"
            sSql += " from [DatiOutOfPocketCorpo]"
            sSql += " where IdTestata=" & id.ToString
            EseguiComandoSql(cn, sSql, Nothing)
            CaricaGrigliaPrestazioni()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di carimento dati visita", "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the form as a visit and returns 0 on success or 1 on failure. For a stored visit
    ''' (nonzero lblId) it deletes the old header and lines and inserts a fresh header. The new
    ''' header therefore gets a new IdProg. It then adds the patient if missing and copies the
    ''' staged lines under the new id. Every statement shares tr, so a failure anywhere also rolls
    ''' back the deletes.
    ''' </summary>
    Private Function SalvataggioVisita() As Integer
        Dim cn As New SqlConnection(GetConnectionString)
        Dim tr As SqlTransaction
        Dim strSql As String = ""
        Dim idTestata As Integer
        Dim errore As Integer = 0
        Dim dtRif As DateTime
        Dim strBuf(0 To 4) As String
        Try
            cn.Open()
            tr = cn.BeginTransaction
            ' Val of an empty label is 0, so a visit never loaded or saved skips the deletes.
            If Val(lblId.Text) <> 0 Then
                EseguiComandoSql(cn, "Delete From DatiOutOfPocketCorpo where IdTestata=" & lblId.Text, tr)
                EseguiComandoSql(cn, "Delete From DatiOutOfPocketTestata where IdProg=" & lblId.Text, tr)
            End If
            With sRicetta
                .CfAssistito = UCase(txtCodFiscPaziente.Text)
                .dataCompilazione = txtDataCompilazione.DateTime
                .codAutenticazioneErogatore = ""
                .codAutenticazioneMedico = ""
                .CodiceDiagnosiPrincipale = Convert.ToString(txtCodDiagnosiPrincipale.Tag)
                .CodIstat = txtCodIstat.Text.Trim
                .codASL = txtCodAsl.Text
                With sRicetta
                    strSql = "INSERT INTO [dbo].[DatiOutOfPocketTestata]([IdErogatore],[CfAssistito],[CodISTAT],[CodRegione],[CodASL],[CodiceIDC9],[dataCompilazione],[IdMedicoEsecutore],[TotaleVisita],[InviatoFileC],[InviatoFileCaComm])"
                    strSql += " Values("
                    strSql += Struttura.IdStruttura & ","
                    strSql += "'" & .CfAssistito.Replace("'", "''") & "',"
                    strSql += "'" & .CodIstat.Replace("'", "''") & "',"
                    strSql += "'" & txtCodRegione.Text.Trim.Replace("'", "''") & "',"
                    strSql += "'" & .codASL.Replace("'", "''") & "',"
                    strSql += "'" & .CodiceDiagnosiPrincipale.Replace("'", "''") & "',"
                    If IsNothing(.dataCompilazione) Then
                        strSql += "Null,"
                    Else
                        dtRif = .dataCompilazione
                        ' A date with year 2001 or earlier is written as NULL. An unset editor
                        ' gives year 1 and therefore NULL. Other dates go in as an unseparated
                        ' yyyyMMdd literal, which SQL Server reads the same under any DATEFORMAT.
                        If dtRif.Year > 2001 Then
                            strSql += "'" & dtRif.ToString("yyyyMMdd") & "',"
                        Else
                            strSql += "Null,"
                        End If
                    End If
                    ' The doctor Tag holds idMedico from the picker or from a loaded visit. Empty
                    ' becomes NULL; otherwise the value goes in unquoted as a number.
                    strSql += "" & If(Convert.ToString(txtMedicoEsecutore.Tag).Trim = "", "Null", Convert.ToString(txtMedicoEsecutore.Tag)) & ","
                    strSql += "'" & ScriviDecimale(txtTotEsami.EditValue).ToString & "',"
                    ' Both sent flags start at 0 for a newly inserted header.
                    strSql += "0,0);"
                    ' @@IDENTITY in the same batch returns the identity generated by the INSERT
                    ' above. EseguiScalarSql hands it back as the new header id.
                    strSql += "SELECT @@IDENTITY;"
                    idTestata = EseguiScalarSql(cn, strSql, tr)
                End With
                ' Paziente is refreshed from the text boxes because SalvaPaziente reads it, not
                ' the controls.
                With Paziente
                    .CodFisc = txtCodFiscPaziente.Text
                    .Nominativo = txtNomePaziente.Text
                    .Indirizzo = txtIndirizzoPaziente.Text
                    .Localita = txtLocalitaPaziente.Text
                    .Cap = txtCapPaziente.Text
                    .Pr = txtPrPaziente.Text
                End With
                ' Runs on the same transaction. It rethrows on error, so the Catch below rolls
                ' everything back.
                SalvaPaziente(cn, tr)
                ' Copies every staged line under the new header id. idTestata is an Integer, so it
                ' is embedded as a bare number.
                strSql = "INSERT INTO [DatiOutOfPocketCorpo]([idTestata],[codProdPrest],[descrizioneEsame],[codbranca],[qtaErogata],[codCatalogoPrescr],[codNomenclNaz],[InviatoFileC],[InviatoFileCaComm]) "
                strSql += "Select " & idTestata & ",[codProdPrest],[descrizioneEsame],[codbranca],[qtaErogata],[codCatalogoPrescr],"
                strSql += " [codNomenclNaz],0,0"
                strSql += " From [" & NomeTabellaTmp & "]"
                EseguiComandoSql(cn, strSql, tr)
                tr.Commit()
                Messaggi.Info("Salvataggio visita avvenuto con successo", "Messaggio...")
            End With
        Catch ex As Exception
            ' tr is still Nothing when cn.Open or BeginTransaction throws, and the check skips
            ' Rollback in that case.
            If tr IsNot Nothing Then tr.Rollback()
            errore = 1
            Messaggi.Errore("Errore in fase di salvataggio visita", "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return errore
    End Function

    ''' <summary>
    ''' Inserts the patient only when no Pazienti row has this tax code. An existing patient's data
    ''' is not updated. Obsoleto is set to 0 for new rows.
    ''' </summary>
    Private Sub SalvaPaziente(ByVal cn As SqlClient.SqlConnection, ByVal tr As SqlClient.SqlTransaction)
        Dim strSql As String = ""
        Dim nrecord As Long
        Try
            nrecord = EseguiScalarSql(cn, "SELECT isnull(COUNT(*),0) From Pazienti Where CFPaziente='" & Paziente.CodFisc.ToString.Replace("'", "''") & "'", tr)
            If nrecord = 0 Then
                strSql = "INSERT INTO [Pazienti]([Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[Obsoleto])"
                strSql += " Values("
                strSql += "'" & Paziente.Nominativo.ToString.Replace("'", "''") & "',"
                strSql += "'" & Paziente.Indirizzo.ToString.Replace("'", "''") & "',"
                strSql += "'" & Paziente.Cap.Replace("'", "''") & "',"
                strSql += "'" & Paziente.Localita.ToString.Replace("'", "''") & "',"
                strSql += "'" & Paziente.Pr.Replace("'", "''") & "',"
                strSql += "'" & Paziente.CodFisc.Replace("'", "''") & "',0)"
                EseguiComandoSql(cn, strSql, tr)
            End If
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di salvataggio paziente", "Attenzione!")
            ' The rethrow lets SalvataggioVisita roll back. The user therefore sees this message
            ' followed by the caller's save error.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' An empty tax code sends focus back to the field. A non-empty one is looked up, and when
    ''' found the patient fields are filled.
    ''' </summary>
    Private Sub txtCodFiscPaziente_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCodFiscPaziente.Validating
        If txtCodFiscPaziente.Text.Trim.Length = 0 Then
            txtCodFiscPaziente.Focus()

        Else
            If Not LeggiPaziente(0) Then
                Messaggi.Info("Attenzione! Paziente non presente in anagrafica provvedere ad inserire i dati anagrafici nel riquadro dati paziente.", "Messaggio...")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exam picker over Tariffe. After the modal dialog closes, RigaGriglia holds the chosen row in
    ''' the SELECT's column order: codesa, desesa, valtar, codesanazionale, codbra. A first element
    ''' of "0" is taken as no selection.
    ''' </summary>
    Private Sub txtCodiceEsame_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCodiceEsame.ButtonClick
        Dim strSql As String = ""
        strSql = "SELECT [codesa] ,[desesa],[valtar],[codesanazionale],[codbra] FROM [Tariffe]"
        AddColumnsGridRicerca(0, "Cod.Esame", "codesa", 100, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Esame", "desesa", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Prezzo", "valtar", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "", "codesanazionale", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(4, "", "codbra", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lsttariffe"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> "0" Then
            txtCodiceEsame.Text = RigaGriglia(0)
            lblDescrizioneEsame.Text = RigaGriglia(1)
            lblPrezzoEsame.Text = RigaGriglia(2)
            lblCodNazionale.Text = RigaGriglia(3)
            lblBra.Text = RigaGriglia(4)
            txtQtaEsame.Text = "1"
        End If

    End Sub

    ''' <summary>
    ''' Adds the exam shown in the entry row to the staging table. The fields come from the picker
    ''' or from txtCodiceEsame_Validating. An exam code already staged in codCatalogoPrescr is
    ''' refused. On a database error the method leaves before AzzeraRigoEsame, so the entered row
    ''' stays for another try.
    ''' </summary>
    Private Sub btnAddEsame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEsame.Click
        Dim cn As New SqlConnection(GetConnectionString)
        Dim strSql As String
        Dim strExec As String = ""
        Try
            cn.Open()
            strSql = "Select count(*) From [" & NomeTabellaTmp & "] Where codCatalogoPrescr='" & txtCodiceEsame.Text.Trim.Replace("'", "''") & "'"
            Dim n As Integer = EseguiScalarSql(cn, strSql, Nothing)
            If n > 0 Then
                Messaggi.Critico("Attenzione! Codice Esame già inserito", "Messaggio...")
            Else
                strSql = "Set DateFormat dmy;INSERT INTO [" & NomeTabellaTmp & "] ([codProdPrest],[descrizioneEsame],[codbranca],[prezzo],[qtaErogata],[codCatalogoPrescr],[codNomenclNaz])"
                strSql += " Values("
                ' The national code fills both codProdPrest and codNomenclNaz.
                strSql += "'" & lblCodNazionale.Text & "',"
                strSql += "'" & lblDescrizioneEsame.Text.Replace("'", "''") & "',"
                strSql += "'" & lblBra.Text & "',"
                strSql += "'" & ScriviDecimale(lblPrezzoEsame.Text) & "',"
                ' The quantity is sent quoted; SQL Server converts it to the int column.
                strSql += "'" & txtQtaEsame.Value.ToString & "',"
                strSql += "'" & txtCodiceEsame.Text.Trim.Replace("'", "''") & "',"
                strSql += "'" & lblCodNazionale.Text & "')"
                EseguiComandoSql(cn, strSql, Nothing)
            End If
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di inserimento esame", "Attenzione!")
            Exit Sub
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' Runs after a successful insert and also after the duplicate warning, clearing the entry
        ' row either way.
        AzzeraRigoEsame()
        CaricaGrigliaPrestazioni()
    End Sub
    ''' <summary>
    ''' Clears the exam entry row for the next code. The quantity goes back to 1 and focus returns
    ''' to the code field.
    ''' </summary>
    Private Sub AzzeraRigoEsame()
        txtCodiceEsame.Text = ""
        lblBra.Text = ""
        lblCodNazionale.Text = ""
        lblDescrizioneEsame.Text = ""
        lblPrezzoEsame.Text = ""
        txtQtaEsame.Value = 1
        txtCodiceEsame.Focus()
    End Sub

    ''' <summary>
    ''' Closing here on a failed connection test still raises FormClosing, which tries to drop the
    ''' staging table and decrements the child-form counter.
    ''' </summary>
    Private Sub XfrmRicettaRossa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        If TestConnessione() = False Then
            Me.Close()
            Exit Sub
        End If

        ' Struttura is loaded only for a user with a nonzero IdAzienda and TipoUtente 2. Otherwise
        ' the code relies on Struttura already holding a value, since its name is read on the next
        ' line.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If
        Me.Text = "Gestione dati OutOfPocket - Azienda: " & Struttura.NomeStruttura

        ' Must run before any exam is added or a visit is loaded, because those write to the
        ' staging table.
        CreaTmpTab()

        txtDataCompilazione.DateTime = Date.Now.Date
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the required fields, then saves. The form is cleared only when SalvataggioVisita
    ''' returns 0, so on failure the entries stay for a retry.
    ''' </summary>
    Private Sub btnNuovaRicetta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaRicetta.Click
        If CTRL_CampiObbligatori() Then
            If SalvataggioVisita() = 0 Then AzzeraCampi()
        End If
    End Sub

    ''' <summary>
    ''' Builds one list of every missing item, one per line, and shows it in a single message. Year
    ''' 1 is the value of an unset DateTime. The grid row count stands for the staged exam lines.
    ''' </summary>
    Private Function CTRL_CampiObbligatori() As Boolean
        Dim buf As String = ""
        Dim Esito As Boolean = True
        If IsDate(txtDataCompilazione.DateTime) = False Or txtDataCompilazione.DateTime.Date.Year = 1 Then buf = "Data Compilazione" & vbCrLf
        If txtCodFiscPaziente.Text = "" Then buf += "Codice Fiscale Paziente" & vbCrLf
        If txtNomePaziente.Text = "" Then buf += "Nome Paziente" & vbCrLf
        If txtLocalitaPaziente.Text = "" Then buf += "Localita Paziente" & vbCrLf
        If txtCodIstat.Text = "" Then buf += "Codice Istat" & vbCrLf
        If txtCodAsl.Text = "" Then buf += "Codice ASL" & vbCrLf
        If txtCodRegione.Text = "" Then buf += "Codice Regione di Residenza" & vbCrLf
        If grdVista.RowCount = 0 Then buf += "Nessun Rigo esami" & vbCrLf
        If buf.Length <> 0 Then
            Messaggi.Critico("Attenzione! Mancano: " & vbCrLf & buf, "Messaggio...")
            Esito = False
        End If
        Return Esito
    End Function
    ''' <summary>
    ''' Looks up a typed exam code in Tariffe with a parameter. The labels are cleared first, so an
    ''' empty description afterwards means the code was not found. Each column is assigned directly,
    ''' so a NULL in Tariffe throws and shows the read error.
    ''' </summary>
    Private Sub txtCodiceEsame_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCodiceEsame.Validating
        Dim rs As SqlDataReader
        Dim cn As New SqlConnection(GetConnectionString)
        Dim scmd As New SqlCommand
        If txtCodiceEsame.Text.Trim = "" Then Exit Sub
        Try
            cn.Open()
            scmd.Connection = cn
            scmd.CommandText = "SELECT [codesa] ,[desesa],[valtar],[codesanazionale],[codbra] FROM [Tariffe] Where codesa=@codesa"
            scmd.Parameters.AddWithValue("@codesa", txtCodiceEsame.Text)
            scmd.CommandType = CommandType.Text
            lblDescrizioneEsame.Text = ""
            lblPrezzoEsame.Text = ""
            lblCodNazionale.Text = ""
            lblBra.Text = ""
            rs = scmd.ExecuteReader
            Do While rs.Read
                lblDescrizioneEsame.Text = rs("desesa")
                lblPrezzoEsame.Text = rs("valtar")
                lblCodNazionale.Text = rs("codesanazionale")
                lblBra.Text = rs("codbra")
                txtQtaEsame.Text = "1"
            Loop
            rs.Close()
            If lblDescrizioneEsame.Text.Trim = "" Then
                Messaggi.Critico("Codice Esame inesistente.", "Messaggio...")
                txtCodiceEsame.Focus()
            End If
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura codice esame", "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The Delete key removes the focused line from the staging table and reloads the grid. Item(0)
    ''' is codProdPrest, the first selected column, so every staged line sharing that code is
    ''' removed.
    ''' </summary>
    Private Sub gridVista_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridVista.KeyDown
        Dim cn As New SqlConnection(GetConnectionString)
        Dim strSql As String

        If e.KeyValue = Keys.Delete Then
            If grdVista.GetFocusedDataRow Is Nothing Then Exit Sub
            If Messaggi.SiNo("Vuoi eliminare la riga " & grdVista.GetFocusedDataRow.Item(0).ToString & "?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Try

                cn.Open()
                strSql = "Delete From [" & NomeTabellaTmp & "] Where codProdPrest='" & grdVista.GetFocusedDataRow.Item(0).ToString & "'"
                EseguiComandoSql(cn, strSql, Nothing)
            Catch ex As Exception
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
            CaricaGrigliaPrestazioni()
        End If
    End Sub

    ''' <summary>
    ''' With a stored visit id it asks for confirmation and deletes it. Without one, deleting means
    ''' only clearing the form.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimina.Click
        If Val(lblId.Text) > 0 Then
            If Messaggi.SiNo("Attenzione!Sei sicuro di voler eliminare definitivamente la visita?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            EliminaVisita()
        Else
            AzzeraCampi()
        End If

    End Sub
    ''' <summary>
    ''' Deletes the header and its lines in one batch, outside any transaction. AzzeraCampi sits
    ''' inside the Try, so the form is cleared only when the batch succeeds.
    ''' </summary>
    Private Sub EliminaVisita()
        Dim strSql As String = ""
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            strSql = "DELETE FROM  [DatiOutOfPocketTestata] WHERE IdProg=" & lblId.Text & ";"
            strSql += "DELETE FROM  [DatiOutOfPocketCorpo] WHERE IdTestata=" & lblId.Text & ";"
            EseguiComandoSql(cn, strSql, Nothing)
            AzzeraCampi()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di eliminazione ricetta." & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub XfrmOutOfPocket_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtDataCompilazione.Focus()
    End Sub
    ''' <summary>
    ''' Municipality picker over Comuni. RigaGriglia is read by the SELECT's column order, not the
    ''' AddColumnsGridRicerca order. Index 6 is Comune, 5 CodISTAT, 3 codASL and 1 CodReg, so one
    ''' pick fills locality, ISTAT, ASL and region together.
    ''' </summary>
    Private Sub txtLocalitaPaziente_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLocalitaPaziente.ButtonClick
        Dim strSql As String = ""

        strSql = "SELECT [idComune],[CodReg],[Regione],codASL,DenominazioneASL,CodISTAT,Comune FROM [Comuni]"
        AddColumnsGridRicerca(0, "Cod.Reg.", "CodReg", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Regione", "Regione", 130, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Cod. ASL", "codASL", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Denominazione ALS", "DenominazioneASL", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Cod.ISTAT", "CodISTAT", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Comune", "Comune", 150, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Id", "idComune", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstComuni"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> "0" Then
            txtLocalitaPaziente.Text = RigaGriglia(6)
            txtCodIstat.Text = RigaGriglia(5)
            txtCodAsl.Text = RigaGriglia(3)
            txtCodRegione.Text = RigaGriglia(1)
        End If
    End Sub



    ''' <summary>
    ''' ICD9 picker. The code goes into Tag, which is what gets saved, and the description goes into
    ''' Text. Closing without a choice clears both.
    ''' </summary>
    Private Sub txtCodDiagnosiPrincipale_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCodDiagnosiPrincipale.ButtonClick
        AddColumnsGridRicerca(0, "Codice", "codice", 100, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Descrizione", "descrizione", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "T", "tipologia", 40, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstcodiciidc9"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "Select [codice],[descrizione],[tipologia]  From [codici_ICD9] ORDER BY [tipologia],[descrizione]"
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> "0" Then
            txtCodDiagnosiPrincipale.Tag = RigaGriglia(0)
            txtCodDiagnosiPrincipale.Text = RigaGriglia(1)
        Else
            txtCodDiagnosiPrincipale.Text = ""
            txtCodDiagnosiPrincipale.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns the ICD9 description for a code. If no row matches, ExecuteScalar returns Nothing,
    ''' which shows as an empty text. An error shows a message and returns an empty string.
    ''' </summary>
    Private Function LeggiDiagnosi(ByVal Codice As String) As String
        Dim scm As New SqlCommand
        Dim cn As New SqlConnection(GetConnectionString)
        Dim des As String
        Try
            cn.Open()
            scm.CommandText = "SELECT descrizione from [codici_ICD9] Where Codice='" & Codice & "'"
            scm.CommandType = CommandType.Text
            scm.Connection = cn
            des = scm.ExecuteScalar
        Catch ex As Exception
            des = ""
            Messaggi.Critico("Errore in fase di lettura diagnosi", "Messaggio...")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return des
    End Function

    ''' <summary>
    ''' Returns a doctor's name by idMedico. CaricaDatiVisita passes the reader value, which is
    ''' converted to Integer on the call.
    ''' </summary>
    Private Function LeggiMedicoEsecutore(ByVal Id As Integer) As String
        Dim des As String
        Dim scm As New SqlCommand
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            scm.CommandText = "SELECT Nominativo From MediciStruttura Where idMedico=" & Id.ToString
            scm.CommandType = CommandType.Text
            scm.Connection = cn
            des = scm.ExecuteScalar
        Catch ex As Exception
            Messaggi.Critico("Errore in fase di lettura Medico", "Messaggio...")
            des = ""
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return des
    End Function


    ''' <summary>
    ''' Doctor picker limited to the current Struttura. The inner join also requires a matching
    ''' Proprietari row. RigaGriglia(0) is idMedico, kept in Tag for the save, and (1) is the name.
    ''' </summary>
    Private Sub txtMedicoEsecutore_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMedicoEsecutore.ButtonClick
        Dim strSql As String = ""
        strSql = "SELECT [idMedico],[Nominativo] FROM [MediciStruttura] inner join Proprietari on MediciStruttura.IdStruttura=Proprietari.IdProprietario"
        strSql += " Where MediciStruttura.IdStruttura=" & Struttura.IdStruttura
        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Id", "idMedico", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstMedici"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> 0 Then
            txtMedicoEsecutore.Tag = RigaGriglia(0)
            txtMedicoEsecutore.Text = RigaGriglia(1)
        End If

    End Sub

    ''' <summary>
    ''' Patient picker. The chosen idPaziente, element 0, is reloaded through LeggiPaziente, which
    ''' fills every patient field including the tax code.
    ''' </summary>
    Private Sub txtNomePaziente_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNomePaziente.ButtonClick
        Dim strSql As String = ""
        strSql = "SELECT [idPaziente],[Nominativo],[CFPaziente],[DataNascita] FROM [Pazienti]"
        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Cod.Fiscale", "CFPaziente", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Data Nascita", "DataNascita", 130, DevExpress.Utils.FormatType.DateTime, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Id", "idPaziente", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstPazienti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> 0 Then
            LeggiPaziente(RigaGriglia(0))
        End If
    End Sub

    ''' <summary>
    ''' Lists the current structure's visits joined to their patients. The chosen idProg, element 0,
    ''' is loaded with CaricaDatiVisita.
    ''' </summary>
    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerca.Click
        Dim strSql As String = ""
        strSql = "Select DatiOutOfPocketTestata.idProg, DatiOutOfPocketTestata.dataCompilazione,Pazienti.Nominativo, DatiOutOfPocketTestata.CfAssistito, DatiOutOfPocketTestata.TotaleVisita"
        strSql += " From DatiOutOfPocketTestata INNER Join Pazienti On DatiOutOfPocketTestata.CfAssistito = Pazienti.CFPaziente"
        strSql += " Where IdErogatore=" & Struttura.IdStruttura
        AddColumnsGridRicerca(0, "Data Visita", "dataCompilazione", 130, DevExpress.Utils.FormatType.DateTime, "", ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Paziente", "Nominativo", 280, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Cod.Fiscale", "CfAssistito", 150, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Totale", "TotaleVisita", 130, DevExpress.Utils.FormatType.Custom, "{0:c2}", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Id", "idProg", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstVisite"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> 0 Then
            CaricaDatiVisita(RigaGriglia(0))
        End If
    End Sub

    ''' <summary>
    ''' Same Comuni picker, but it fills only ISTAT, ASL and region, leaving locality as it is. The
    ''' ISTAT code is trimmed.
    ''' </summary>
    Private Sub txtCodIstat_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCodIstat.ButtonClick
        Dim strSql As String = ""

        strSql = "SELECT [idComune],[CodReg],[Regione],codASL,DenominazioneASL,CodISTAT,Comune FROM [Comuni]"
        AddColumnsGridRicerca(0, "Cod.Reg.", "CodReg", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Regione", "Regione", 130, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Cod. ASL", "codASL", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Denominazione ALS", "DenominazioneASL", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Cod.ISTAT", "CodISTAT", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Comune", "Comune", 150, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Id", "idComune", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstComuni"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> "0" Then
            txtCodIstat.Text = RigaGriglia(5).ToString.Trim
            txtCodAsl.Text = RigaGriglia(3)
            txtCodRegione.Text = RigaGriglia(1)
        End If
    End Sub

    Private Sub txtLocalitaPaziente_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocalitaPaziente.EditValueChanged

    End Sub

    ''' <summary>
    ''' Same Comuni picker; only the region code, element 1, is taken.
    ''' </summary>
    Private Sub txtCodRegione_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCodRegione.ButtonClick
        Dim strSql As String = ""

        strSql = "SELECT [idComune],[CodReg],[Regione],codASL,DenominazioneASL,CodISTAT,Comune FROM [Comuni]"
        AddColumnsGridRicerca(0, "Cod.Reg.", "CodReg", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Regione", "Regione", 130, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Cod. ASL", "codASL", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Denominazione ALS", "DenominazioneASL", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Cod.ISTAT", "CodISTAT", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Comune", "Comune", 150, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Id", "idComune", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstComuni"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> "0" Then
            txtCodRegione.Text = RigaGriglia(1)
        End If
    End Sub

    ''' <summary>
    ''' Same Comuni picker; only the ASL code, element 3, is taken.
    ''' </summary>
    Private Sub txtCodAsl_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCodAsl.ButtonClick
        Dim strSql As String = ""

        strSql = "SELECT [idComune],[CodReg],[Regione],codASL,DenominazioneASL,CodISTAT,Comune FROM [Comuni]"
        AddColumnsGridRicerca(0, "Cod.Reg.", "CodReg", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Regione", "Regione", 130, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Cod. ASL", "codASL", 70, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Denominazione ALS", "DenominazioneASL", 200, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Cod.ISTAT", "CodISTAT", 80, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Comune", "Comune", 150, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Id", "idComune", 0, DevExpress.Utils.FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstComuni"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSql
        frmGriglia.ShowDialog()
        If RigaGriglia(0) <> "0" Then
            txtCodAsl.Text = RigaGriglia(3)
        End If
    End Sub
End Class
