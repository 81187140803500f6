' Shows, edits, saves and deletes one annual budget row (exam count, gross, net and FRegione
' amounts) for the current Struttura, stored in table BudgetAnnuale. InitData loads a row through
' LeggiRecord, which then refreshes the monthly breakdown labels and totals. btnNuovo and
' btnModifica switch the toolbar into edit mode. btnSalva writes the row back with an
' update-or-insert batch keyed on year and owner, and btnElimina deletes by Id and reloads. Each
' toolbar state is passed as a string of 0/1 digits to SystemaToolBar.
Imports DevExpress.XtraSplashScreen
Imports Media.Base.Framework

Partial Public Class XfrmBudgetAnnuali
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Ctrl_Obb() As Boolean
        Dim strmsg As String = ""

        If strmsg <> "" Then
            ' Puts a header above the collected field list and shows it as a critical message.
            ' Returning False makes btnSalva stop before touching the database.
            strmsg = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & strmsg
            Messaggi.Critico(strmsg, "Attenzione!")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' A NULL column leaves that editor holding bridator previous value, so stale figures can survive
    ''' from an earlier record.
    ''' </summary>
    Private Sub LeggiRecord(ByVal drtmp As SqlClient.SqlDataReader)
        lblId.Text = drtmp!id.ToString
        If Not IsDBNull(drtmp("AnnoGestione")) Then numAnnoGestione.Value = drtmp("AnnoGestione")
        If Not IsDBNull(drtmp("NEsami")) Then txtNumEsami.EditValue = drtmp("NEsami")
        If Not IsDBNull(drtmp("Lordo")) Then txtBudgetLordo.Value = drtmp("Lordo")
        If Not IsDBNull(drtmp("Netto")) Then txtBudgetNetto.Value = drtmp("Netto")
        If Not IsDBNull(drtmp("FRegione")) Then txtBudgetFRegione.Value = drtmp("FRegione")
        ' The monthly breakdowns and totals read the editors, not the reader, so they must run
        ' after every column has been copied in.
        SuddivisioneMensileEsami("lbl", txtNumEsami.EditValue)
        SuddivisioneMensile("lblLordo", txtBudgetLordo.EditValue)
        SuddivisioneMensile("lblNetto", txtBudgetNetto.EditValue)
        SuddivisioneMensile("lblFRegione", txtBudgetFRegione.EditValue)
        CalcolaEsamiEseguiti()
        CalcolaEsamiInCarico()
    End Sub

    Private Sub InitData()
        Dim conlocal As New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Me.Cursor = Cursors.WaitCursor

        Try
            conlocal.Open()
            ' TOP 1 with ORDER BY Id returns the owner's row with the lowest Id, so the loop body
            ' runs at most once. If the owner has no row, the editors and the toolbar keep their
            ' current state.
            cmd.CommandText = "Select TOP 1 * from BudgetAnnuale Where IdProprietario=" & Struttura.IdStruttura & "  ORDER BY Id,Annogestione"
            cmd.CommandType = CommandType.Text
            cmd.Connection = conlocal
            Dim drtmp As SqlClient.SqlDataReader = cmd.ExecuteReader
            While drtmp.Read
                ' "110011111" enables Nuovo and Modifica, disables Salva and Annulla, and enables
                ' the last four buttons. SystemaToolBar reads only the first eight digits.
                SystemaToolBar("110011111")
                LeggiRecord(drtmp)
            End While
            drtmp.Close()
            conlocal.Close()
            drtmp = Nothing
            conlocal = Nothing
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
        Catch ex As Exception
            ' Restores the cursor and closes the splash even on failure, so the form is not left
            ' in a waiting state.
            If conlocal IsNot Nothing Then conlocal.Close()
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub


    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        AbilitaDisabilitaCampi(False)
        AbblencaCampi()
        SystemaToolBar("001100000")
    End Sub


    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click

        If Not Ctrl_Obb() Then Exit Sub
        Dim cod As String = ""


        Dim Conlocal As New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand

        Try
            Conlocal.Open()
            ' The update runs under UPDLOCK and SERIALIZABLE inside a transaction, so two saves
            ' for the same year and owner cannot both miss the row and insert twice. If the update
            ' touches no row, an insert follows. The final SELECT is the batch's first result set,
            ' and ExecuteScalar returns its Id.
            cod = "BEGIN TRANSACTION;"
            cod += " Set DateFormat dmy;Update [BudgetAnnuale] With (UPDLOCK, SERIALIZABLE)"
            cod += " SET [AnnoGestione] ='" & numAnnoGestione.Value.ToString & "',"
            cod += "[NEsami] =@NEsami,"
            cod += "[Lordo] =" & FunzioniSQL.ValQ(txtBudgetLordo.EditValue, FunzioniSQL.Tipo_Campo.Numerico) & ","
            cod += "[Netto] =" & FunzioniSQL.ValQ(txtBudgetNetto.EditValue, FunzioniSQL.Tipo_Campo.Numerico) & ","
            cod += "[FRegione] =" & FunzioniSQL.ValQ(txtBudgetFRegione.EditValue, FunzioniSQL.Tipo_Campo.Numerico)
            ' The row is matched on year and owner, not on lblId. If a loaded 2023 record is saved
            ' with the year changed to 2024, the 2024 row is updated or inserted, and the 2023 row
            ' stays as it was.
            cod += " WHERE [AnnoGestione] ='" & numAnnoGestione.Value.ToString & "'" & " And IdProprietario=" & Struttura.IdStruttura.ToString & ";"
            cod += " If @@ROWCOUNT = 0"
            cod += " BEGIN"
            cod += " Set DateFormat dmy;INSERT INTO [dbo].[BudgetAnnuale]([idProprietario],[AnnoGestione],[NEsami],[Lordo],[Netto],[FRegione]) VALUES("
            cod += Struttura.IdStruttura.ToString & ","
            cod += numAnnoGestione.Value.ToString & ","
            cod += FunzioniSQL.ValQ(txtNumEsami.EditValue, FunzioniSQL.Tipo_Campo.Numerico) & ","
            cod += FunzioniSQL.ValQ(txtBudgetLordo.EditValue, FunzioniSQL.Tipo_Campo.Numerico) & ","
            cod += FunzioniSQL.ValQ(txtBudgetNetto.EditValue, FunzioniSQL.Tipo_Campo.Numerico) & ","
            cod += FunzioniSQL.ValQ(txtBudgetFRegione.EditValue, FunzioniSQL.Tipo_Campo.Numerico) & ")"
            cod += " End"
            cod += " SELECT Id FROM [BudgetAnnuale] WHERE [AnnoGestione] =" & numAnnoGestione.Value.ToString & " And IdProprietario=" & Struttura.IdStruttura.ToString & ";"
            cod += " COMMIT TRANSACTION;"

            cmd.CommandType = CommandType.Text
            cmd.Connection = Conlocal
            cmd.CommandText = cod
            ' NEsami is bound as a parameter in the UPDATE, while the INSERT embeds the same value
            ' through ValQ.
            cmd.Parameters.AddWithValue("@NEsami", txtNumEsami.EditValue)

            ' Storing the returned Id lets a later delete target the saved row.
            lblId.Text = Convert.ToString(cmd.ExecuteScalar())
            Conlocal.Close()
            AbilitaDisabilitaCampi(True)
            SystemaToolBar("110011111")

        Catch ex As Exception
            Messaggi.Errore("Errore in fase di salvataggio record:" & ex.Message, "Messaggio...")
        Finally
            Conlocal.Close()
        End Try
    End Sub

    Private Sub AbblencaCampi()
        lblId.Text = "0"
        ' A new record defaults to the current calendar year.
        numAnnoGestione.Value = Now.Year
        txtNumEsami.Text = ""
        txtBudgetLordo.Text = ""
        txtBudgetNetto.Text = ""
        txtBudgetFRegione.Text = ""
        ' Each label prefix needs one control per month, suffixed 1 to 12, directly on the form.
        ' If a name is missing, Controls returns Nothing and setting Text throws.
        For i = 1 To 12
            Me.Controls("lbl" & i.ToString).Text = ""
            Me.Controls("lblNetto" & i.ToString).Text = ""
            Me.Controls("lblLordo" & i.ToString).Text = ""
            Me.Controls("lblFRegione" & i.ToString).Text = ""
            Me.Controls("lblCostoMedio" & i.ToString).Text = ""
            Me.Controls("lblProgEsami" & i.ToString).Text = ""
            Me.Controls("lblProgNetto" & i.ToString).Text = ""
            Me.Controls("lblProgFRegione" & i.ToString).Text = ""
            Me.Controls("lblProgEsamiPrev" & i.ToString).Text = ""
            Me.Controls("lblProgNettoPrev" & i.ToString).Text = ""
            Me.Controls("lblProgFRegionePrev" & i.ToString).Text = ""
        Next i
    End Sub

    ''' <summary>
    ''' Digit n sets the nth button, with CBool("1") giving True and CBool("0") giving False. A
    ''' string shorter than eight characters makes Mid return "" and CBool throw, so every state
    ''' string needs at least eight digits.
    ''' </summary>
    Private Sub SystemaToolBar(ByVal Posizione As String)
        btnNuovo.Enabled = CBool(Mid(Posizione, 1, 1))
        btnModifica.Enabled = CBool(Mid(Posizione, 2, 1))
        btnSalva.Enabled = CBool(Mid(Posizione, 3, 1))
        btnAnnulla.Enabled = CBool(Mid(Posizione, 4, 1))
        btnElimina.Enabled = CBool(Mid(Posizione, 5, 1))
        btnElenco.Enabled = CBool(Mid(Posizione, 6, 1))
        btnScorriIndietro.Enabled = CBool(Mid(Posizione, 7, 1))
        btnScorriAvanti.Enabled = CBool(Mid(Posizione, 8, 1))
    End Sub

    Private Sub btnModifica_Click(sender As Object, e As EventArgs) Handles btnModifica.Click
        AbilitaDisabilitaCampi(False)
        SystemaToolBar("00110000")
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        ' An Id of "0" or an empty label yields 0, meaning no saved record is displayed.
        If Val(lblId.Text) = 0 Then Exit Sub
        Dim valore As DialogResult = Messaggi.SiNo("Sei sicuro di voler eliminare il record visualizzato?", "Attenzione...", MessageBoxIcon.Question)
        If valore = Windows.Forms.DialogResult.No Then Exit Sub
        Dim Conlocal As New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim comd As New SqlClient.SqlCommand

        Try
            Conlocal.Open()
            ' The delete matches on Id alone, without the owner filter used when loading and
            ' saving.
            EseguiComandoSql(Conlocal, "Delete FROM [BudgetAnnuale] WHERE id=" & Val(lblId.Text), Nothing)
            Conlocal.Close()
            ' The fields are cleared first, so if InitData finds no remaining row for the owner,
            ' the form stays blank.
            AbblencaCampi()
            AbilitaDisabilitaCampi(True)
            SystemaToolBar("11001111")
            InitData()
        Catch ex As Exception
            Messaggi.Errore("Errore in eliminazione record:" & ex.Message, "Messaggio...")
        Finally
            Conlocal.Close()
        End Try

    End Sub

End Class
