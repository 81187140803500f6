Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports Media.Base.Framework
Imports Newtonsoft.Json

''' <summary>
''' Maintains the Utenti table one record at a time: it shows a record, creates or edits one, saves
''' it, deletes it, and browses records through a list dialog or by stepping through IdUtente
''' values. The loaded record's id lives in lblId.Text, where "0" marks a record not yet inserted.
''' The linked structure and doctor ids live in the Tag of txtAzienda and txtMedico, and their Text
''' holds the display names. Every load path clears the controls, then calls LeggiUtente, which
''' fills them and resolves the structure and doctor names with further queries. SystemaToolBar and
''' AbilitaDisabilitaCampi switch the form between view mode and edit mode after each action.
''' </summary>
Public Class XfrmUtenti

    ''' <summary>
    ''' Gathers every missing required field into one message, so the user sees them all at once.
    ''' Returns False after showing it, which stops the save.
    ''' </summary>
    Private Function Ctrl_Obb() As Boolean
        Dim StrMessaggio As String = ""
        If Me.txtPassword.Text = "" Then StrMessaggio &= "Password" & vbNewLine
        If Me.txtUser.Text = "" Then StrMessaggio &= "Utente" & vbNewLine
        ' A linked structure is required only for user type index 2. An empty Tag, as left by
        ' AbblencaCampi, evaluates to 0 through Val and so counts as missing.
        If Me.cmbTipoUtente.SelectedIndex = 2 And Val(txtAzienda.Tag) = 0 Then StrMessaggio &= "Struttura Collegata" & vbNewLine
        If StrMessaggio <> "" Then
            StrMessaggio = "Attenzione!" & vbNewLine & "I seguenti campi sono obbligatori:" & vbNewLine & StrMessaggio
            Messaggi.Critico(StrMessaggio, "Attenzione!")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads the row with the lowest IdUtente when the form opens. If the table is empty, no row is
    ''' read, so the toolbar and controls keep their designer state.
    ''' </summary>
    Private Sub InitData()
        Dim Cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try
            Cnn.Open()

            Cmd.CommandText = "Select TOP 1 * from Utenti ORDER BY IdUtente"

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cnn
            Dim myReader As SqlClient.SqlDataReader
            myReader = Cmd.ExecuteReader
            While myReader.Read()
                ' Sets view mode: New, Edit, Delete, List and both scroll buttons are enabled, and
                ' Save and Cancel are disabled. SystemaToolBar reads only the first eight
                ' characters.
                SystemaToolBar("110011111")
                LeggiUtente(myReader)
            End While
            myReader.Close()
            Cnn.Close()
            myReader = Nothing
            Cnn = Nothing
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into the controls. A DBNull column leaves the control's
    ''' previous value in place, which is why Cerca_Record clears the form before calling this.
    ''' </summary>
    Private Sub LeggiUtente(drtmp As SqlClient.SqlDataReader)
        ' idUtente is read without a DBNull check, so every row must carry it.
        Me.lblId.Text = drtmp("idUtente")
        If Not IsDBNull(drtmp("Utente")) Then Me.txtUser.Text = drtmp("Utente")
        If Not IsDBNull(drtmp("Password")) Then Me.txtPassword.Text = drtmp("Password")
        ' The structure id must reach txtAzienda.Tag before Leggi_Medico runs, because the doctor
        ' query filters on that Tag.
        If Not IsDBNull(drtmp("IdStruttura")) Then Me.txtAzienda.Tag = drtmp("IdStruttura")
        ' The stored TipoUtente value is used directly as the combo's index, and Save writes the
        ' index back the same way.
        If Not IsDBNull(drtmp("TipoUtente")) Then Me.cmbTipoUtente.SelectedIndex = drtmp("TipoUtente")
        If Not IsDBNull(drtmp("IdMedico")) Then Leggi_Medico(CLng(drtmp("IdMedico")))
        If Not IsDBNull(drtmp("DataScadenzaPassword")) Then Me.txtDataScadenza.DateTime = drtmp("DataScadenzaPassword")
        If Not IsDBNull(drtmp("CambioPasswordProssimoAccesso")) Then Me.chkChangePwd.Checked = drtmp("CambioPasswordProssimoAccesso")
        ' Resolves the structure name last. With no structure the Tag stays empty, Val gives 0,
        ' the lookup finds no row, and the name is left as it was.
        Leggi_Struttura(CLng(Val(txtAzienda.Tag)))
    End Sub

    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click

        ' Unlocks the editors and clears them with lblId set to "0", so the next Save takes the
        ' INSERT branch. Only Save and Cancel stay enabled.
        AbilitaDisabilitaCampi(False)
        Call AbblencaCampi()
        SystemaToolBar("001100000")
        txtUser.Focus()
    End Sub

    ''' <summary>
    ''' Validates the fields, then builds an INSERT when lblId is 0 and an UPDATE otherwise. User
    ''' name and password go in as parameters. The structure id, doctor id, type index and flag are
    ''' written into the text as numbers taken through Val, so an empty Tag stores 0.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If Not Ctrl_Obb() Then Exit Sub
        Dim strSelectUpdate As String = ""
        Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As New SqlClient.SqlCommand()
        Try
            Cnn.Open()
            If CLng(Val(lblId.Text)) = 0 Then
                strSelectUpdate = "INSERT INTO [Utenti]([Utente],[Password],[IdStruttura],[IdMedico],[TipoUtente],DataScadenzaPassword,CambioPasswordProssimoAccesso) " & "Values("
                strSelectUpdate = strSelectUpdate & "@Utente,"
                strSelectUpdate = strSelectUpdate & "@Password,"
                strSelectUpdate = strSelectUpdate & Val(txtAzienda.Tag).ToString & ","
                strSelectUpdate = strSelectUpdate & Val(txtMedico.Tag).ToString & ","
                strSelectUpdate = strSelectUpdate & cmbTipoUtente.SelectedIndex.ToString & ","
                If IsNothing(txtDataScadenza.DateTime) Then
                    strSelectUpdate = strSelectUpdate & "Null,"
                Else

                    ' A date in year 2001 or earlier is stored as Null. This includes the year-1
                    ' default that AbblencaCampi assigns to a cleared field, so "no expiry"
                    ' becomes Null.
                    If txtDataScadenza.DateTime.Year > 2001 Then
                        strSelectUpdate = strSelectUpdate & "'" & txtDataScadenza.DateTime.ToString("dd-MM-yyyy") & "',"
                    Else
                        strSelectUpdate = strSelectUpdate & "Null,"
                    End If
                End If
                ' The INSERT batch ends by selecting SCOPE_IDENTITY(), so ExecuteScalar returns
                ' the new IdUtente. The UPDATE returns no result set, so the same call yields
                ' Nothing there.
                strSelectUpdate = strSelectUpdate & IIf(chkChangePwd.Checked, 1, 0).ToString & "); SELECT CAST(SCOPE_IDENTITY() AS BIGINT)"
            Else
                strSelectUpdate = "Update [Utenti]"
                strSelectUpdate = strSelectUpdate & " SET [Utente] =@Utente,"
                strSelectUpdate = strSelectUpdate & "[Password] =@Password,"
                strSelectUpdate = strSelectUpdate & "[IdStruttura] =" & Val(txtAzienda.Tag).ToString & ","
                strSelectUpdate = strSelectUpdate & "[IdMedico] =" & Val(txtMedico.Tag).ToString & ","
                strSelectUpdate = strSelectUpdate & "[TipoUtente] =" & cmbTipoUtente.SelectedIndex.ToString & ","
                If IsNothing(txtDataScadenza.DateTime) Then
                    strSelectUpdate = strSelectUpdate & "DataScadenzaPassword=Null,"
                Else
                    If txtDataScadenza.DateTime.Year > 2001 Then
                        strSelectUpdate = strSelectUpdate & "DataScadenzaPassword='" & txtDataScadenza.DateTime.ToString("dd-MM-yyyy") & "',"
                    Else
                        strSelectUpdate = strSelectUpdate & "DataScadenzaPassword=Null,"
                    End If
                End If
                strSelectUpdate = strSelectUpdate & "CambioPasswordProssimoAccesso=" & IIf(chkChangePwd.Checked, 1, 0).ToString
                strSelectUpdate = strSelectUpdate & " WHERE idUtente=" & Val(lblId.Text).ToString
            End If

            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cnn
            Cmd.CommandText = strSelectUpdate
            Cmd.Parameters.AddWithValue("@Utente", txtUser.Text)
            Cmd.Parameters.AddWithValue("@Password", txtPassword.Text)
            Dim NuovoId As Object = Cmd.ExecuteScalar()
            Cnn.Close()
            ' Only after an insert is the new id copied into lblId. From then on, saving the same
            ' record again updates it instead of inserting a duplicate.
            If CLng(Val(lblId.Text)) = 0 AndAlso NuovoId IsNot Nothing AndAlso Not IsDBNull(NuovoId) Then lblId.Text = NuovoId.ToString
            Messaggi.Info("Dati utente salvati con successo", "Messaggio...")
            Call AbilitaDisabilitaCampi(True)
            SystemaToolBar("110011111")
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di salvataggio record:" & ex.Message, "Attenzione!")
        Finally
            ' Closes the connection when an exception skipped the Close call in the Try block.
            If Cnn.State = ConnectionState.Open Then Cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form in its new-record state. lblId "0" drives the INSERT branch of Save, and the
    ''' empty Tags evaluate to 0 through Val.
    ''' </summary>
    Private Sub AbblencaCampi()
        lblId.Text = "0"
        txtUser.Text = ""
        txtPassword.Text = ""
        cmbTipoUtente.SelectedIndex = 0
        txtAzienda.Text = ""
        txtAzienda.Tag = ""
        txtMedico.Tag = ""
        txtMedico.Text = ""
        txtDataScadenza.DateTime = Nothing
        chkChangePwd.Checked = False
    End Sub
    ''' <summary>
    ''' Each character from position 1 to 8 switches one button, in the order New, Edit, Save,
    ''' Cancel, Delete, List, Back, Forward. "1" converts to True and "0" to False. For example,
    ''' "00110000" enables only Save and Cancel, and any characters after the eighth are ignored.
    ''' </summary>
    Private Sub SystemaToolBar(ByVal Posizione As String)
        btnNuovo.Enabled = Mid(Posizione, 1, 1)
        btnModifica.Enabled = Mid(Posizione, 2, 1)
        btnSalva.Enabled = Mid(Posizione, 3, 1)
        btnAnnulla.Enabled = Mid(Posizione, 4, 1)
        btnElimina.Enabled = Mid(Posizione, 5, 1)
        btnElenco.Enabled = Mid(Posizione, 6, 1)
        btnScorriIndietro.Enabled = Mid(Posizione, 7, 1)
        btnScorriAvanti.Enabled = Mid(Posizione, 8, 1)
    End Sub
    Private Sub btnModifica_Click(sender As Object, e As EventArgs) Handles btnModifica.Click
        ' Unlocks the editors but keeps lblId, so Save updates the loaded row.
        AbilitaDisabilitaCampi(False)
        SystemaToolBar("00110000")
    End Sub

    ''' <summary>
    ''' Requires a loaded user name and a confirmation before deleting. The delete goes ahead only
    ''' when no spese rows reference this id.
    ''' </summary>
    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If txtUser.Text = "" Then Exit Sub
        If Messaggi.SiNo("Sei sicuro di voler eliminare il record visualizzato?", "Attenzione...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' ctrl_Spese_utente also returns True when its query fails, so a failed check blocks the
        ' delete.
        If Not ctrl_Spese_utente() Then
            Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
            Dim Cmd As New SqlClient.SqlCommand()
            Try
                Cnn.Open()
                EseguiComandoSql(Cnn, "Delete FROM [Utenti] WHERE idUtente=" & Val(lblId.Text), Nothing)
                Cnn.Close()
                AbblencaCampi()
                AbilitaDisabilitaCampi(True)
                ' After the delete, the form returns to view mode and InitData reloads the lowest
                ' remaining row. If the table is now empty, the form stays cleared.
                SystemaToolBar("11001111")
                InitData()
            Catch ex As Exception
                Messaggi.Errore("Errore in eliminazione record:" & ex.Message, "Attenzione!")
            End Try
        Else
            Messaggi.Critico("Spese associate all'utente. Impossibile eliminare.", "Messaggio...")
        End If
    End Sub

    ''' <summary>
    ''' Counts spese rows whose idOperatore equals the displayed id. Returns True if there is at
    ''' least one, and also when the query throws, so callers treat an error as "in use".
    ''' </summary>
    Private Function ctrl_Spese_utente() As Boolean
        Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As New SqlClient.SqlCommand()
        Dim iret As Long = 0
        Dim bret As Boolean = False
        Try
            Cnn.Open()
            Cmd.CommandText = "Select count(*) from spese where idOperatore=@idOperatore"
            Cmd.Parameters.AddWithValue("@idOperatore", lblId.Text)
            Cmd.Connection = Cnn
            iret = Cmd.ExecuteScalar
            Cmd.Dispose()
            Cnn.Close()
            If iret > 0 Then
                bret = True
            End If
        Catch ex As Exception
            bret = True
        End Try
        Return bret
    End Function

    ''' <summary>
    ''' True means view mode, with user and password read-only and the type combo disabled. False
    ''' means edit mode.
    ''' </summary>
    Private Sub AbilitaDisabilitaCampi(ByVal Flag As Boolean)
        txtUser.Properties.ReadOnly = Flag
        txtPassword.Properties.ReadOnly = Flag
        cmbTipoUtente.Enabled = Not Flag
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the row from the database by its id. For an unsaved record the
    ''' id is 0, so Cerca_Record searches by the typed user name instead. If no row matches, the
    ''' typed values stay on screen.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Call Cerca_Record(CLng(Val(lblId.Text)), txtUser.Text)
        AbilitaDisabilitaCampi(True)
        SystemaToolBar("11001111")
    End Sub

    ''' <summary>
    ''' Opens the shared grid dialog on all users, with their structure and doctor names taken
    ''' through left joins. Users without a structure or doctor therefore still appear. The column
    ''' setup calls fix the grid layout, with the Id column hidden at width 0.
    ''' </summary>
    Private Sub btnElenco_Click(sender As Object, e As EventArgs) Handles btnElenco.Click
        Dim querystr As String = ""
        querystr = "SELECT  Utenti.IdUtente, Utenti.Utente, Utenti.IdStruttura, Utenti.TipoUtente, Proprietari.RagioneSociale as Struttura, MediciStruttura.Nominativo as Medico"
        querystr = querystr & " From Utenti LEFT JOIN  Proprietari ON Utenti.IdStruttura = Proprietari.idProprietario "
        querystr = querystr & " LEFT JOIN MediciStruttura ON Utenti.IdMedico = MediciStruttura.idMedico"
        Call AddColumnsGridRicerca(0, "User", "Utente", 180, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        Call AddColumnsGridRicerca(1, "Struttura", "Struttura", 200, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        Call AddColumnsGridRicerca(2, "Medico associato", "Medico", 200, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        Call AddColumnsGridRicerca(3, "Id", "idUtente", 0, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstUtenti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        ' A nonzero RigaGriglia(0) after the dialog closes is taken as the user id to load. A
        ' value of 0 leaves the current record shown.
        If RigaGriglia(0) <> 0 Then
            Cerca_Record(RigaGriglia(0), "")
        End If
    End Sub

    ''' <summary>
    ''' Looks up a row by IdUtente when Id is nonzero, or by the Utente name (as a parameter) when
    ''' Id is 0. Each matching row clears the form and then loads, so if several rows match, the
    ''' last one read stays on screen.
    ''' </summary>
    Private Sub Cerca_Record(ByVal Id As Long, ByVal Codice As String)
        Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As New SqlClient.SqlCommand()
        Dim myReader As SqlClient.SqlDataReader
        Dim strQuery As String
        Dim strWhere As String
        Try
            Cnn.Open()
            If Id = 0 Then
                strWhere = "Utente=@Utente"
                Cmd.Parameters.AddWithValue("@Utente", Codice.ToString)
            Else
                strWhere = "IdUtente=" & Id.ToString
            End If
            strQuery = "Select * from Utenti where " & strWhere.ToString
            Cmd.Connection = Cnn
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = strQuery
            myReader = Cmd.ExecuteReader
            While myReader.Read
                AbblencaCampi()
                LeggiUtente(myReader)
            End While
            myReader.Close()
            Cnn.Close()
            myReader = Nothing
            Cnn = Nothing
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Attenzione!")
        End Try
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Azione is "&gt;" or "&lt;" and becomes the comparison operator in the query. Ascending order
    ''' with "&gt;" gives the next higher id, and descending order with "&lt;" gives the next lower
    ''' one. For ids 3, 7 and 9 with 7 shown, "&gt;" yields 9 and "&lt;" yields 3.
    ''' </summary>
    Private Sub Scorri_Tabella(ByVal id As Long, ByVal Azione As String)
        Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As New SqlClient.SqlCommand()
        Dim Id1 As Long
        Dim strSel As String = ""
        Try

            Id1 = 0
            Cnn.Open()
            strSel = "Select Top 1 IdUtente from Utenti Where IdUtente" & Azione & id.ToString
            strSel = strSel & " Order by IdUtente"
            If Azione = "<" Then strSel = strSel & " Desc"
            Cmd.CommandText = strSel
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Cnn
            ' At either end of the table no row matches, ExecuteScalar returns Nothing, and Id1
            ' becomes 0. The check below then leaves the current record shown.
            Id1 = Cmd.ExecuteScalar
            Cnn.Close()
            If Id1 > 0 Then
                Call Cerca_Record(Id1, "")
            End If

        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Attenzione!")
        End Try
    End Sub
    Private Sub btnScorriAvanti_Click(sender As Object, e As EventArgs) Handles btnScorriAvanti.Click
        Call Scorri_Tabella(Val(lblId.Text), ">")
    End Sub

    Private Sub btnScorriIndietro_Click(sender As Object, e As EventArgs) Handles btnScorriIndietro.Click
        Call Scorri_Tabella(Val(lblId.Text), "<")
    End Sub

    ''' <summary>
    ''' Unless the MDI parent is closing, decrements the shared child-form counter. When it reaches
    ''' 0, it replaces the shared Struttura with a fresh instance.
    ''' </summary>
    Private Sub XfrmUtenti_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then
                Struttura = New strStruttura
            End If
        End If
    End Sub

    Private Sub XfrmUtenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' If the connection test fails, the form closes, and Return keeps InitData from running
        ' against a closed form.
        If Not TestConnessione() Then
            Me.Close()
            Return
        End If
        Try
            Call InitData()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Button 0 opens the structure list. A nonzero selection stores RigaGriglia(0) as the id in
    ''' the Tag and RigaGriglia(2) as the name in the Text. Button 1 clears both, which makes the
    ''' structure count as missing in Ctrl_Obb.
    ''' </summary>
    Private Sub txtAzienda_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim querystr As String = ""
        Select Case e.Button.Index
            Case 0
                querystr = "SELECT [idProprietario],[Codice],[RagioneSociale],[Indirizzo],[Cap],[Localita],[Pr],[PIva],[CFProprietario],[NomeTitolare],[CFTitolare],"
                querystr = querystr & "[CodiceRegione],[CodiceAsl],[CodiceSSA],[TipoProprietario]"
                querystr = querystr & " FROM [Proprietari]"
                Call AddColumnsGridRicerca(0, "Codice", "Codice", 80, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(1, "RagioneSociale", "RagioneSociale", 200, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(2, "Indirizzo", "Indirizzo", 300, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(3, "Cap", "Cap", 50, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(4, "Località", "Localita", 150, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(5, "Pr", "Pr", 50, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(6, "P. Iva", "PIva", 150, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                Call AddColumnsGridRicerca(7, "C.F.Struttura", "CFProprietario", 150, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                Call AddColumnsGridRicerca(8, "Nome Titolare", "NomeTitolare", 150, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                Call AddColumnsGridRicerca(9, "Cod.Fisc.Tit.", "CFTitolare", 150, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                Call AddColumnsGridRicerca(10, "C.Reg.", "CodiceRegione", 90, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                Call AddColumnsGridRicerca(11, "Cod.ASL", "CodiceAsl", 90, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                Call AddColumnsGridRicerca(12, "Cod.SSA", "CodiceSSA", 90, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                Call AddColumnsGridRicerca(13, "Id", "idProprietario", 0, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                frmGriglia.nomefileVisualizzazione = "lstStrutture"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = querystr
                frmGriglia.ShowDialog()
                If RigaGriglia(0) <> 0 Then
                    txtAzienda.Tag = RigaGriglia(0)
                    txtAzienda.Text = RigaGriglia(2)
                End If
            Case 1
                txtAzienda.Tag = ""
                txtAzienda.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Fetches the structure's name for the given id and writes both the name and the database id
    ''' back into txtAzienda. When no row matches, including id 0, both controls keep their values.
    ''' </summary>
    Private Sub Leggi_Struttura(ByVal id As Long)
        Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As New SqlClient.SqlCommand()
        Try
            Cnn.Open()
            Cmd.CommandText = "Select [idProprietario],[RagioneSociale] FROM [Proprietari] " _
                            & "Where IdProprietario=" & id.ToString
            Cmd.CommandType = CommandType.Text
            ' A CommandTimeout of 0 lets the query run with no time limit.
            Cmd.CommandTimeout = 0
            Cmd.Connection = Cnn
            Dim drStruttura As SqlClient.SqlDataReader = Cmd.ExecuteReader
            While drStruttura.Read
                With drStruttura
                    With Struttura
                        If Not IsDBNull(drStruttura.Item("RagioneSociale")) Then Me.txtAzienda.Text = drStruttura.Item("RagioneSociale")
                        Me.txtAzienda.Tag = drStruttura.Item("idProprietario")
                    End With
                End With
            End While
            drStruttura.Close()
            drStruttura.Dispose()
        Catch ex As Exception
            Messaggi.Errore("Attenzione!" & vbNewLine & "Errore in fase di lettura tabella strutture." & vbNewLine & ex.Message, "Attenzione!")
        Finally
            If Cnn.State = ConnectionState.Open Then Cnn.Close()
        End Try
    End Sub

    Private Sub txtMedico_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtMedico.ButtonClick
        Dim querystr As String = ""
        Select Case e.Button.Index
            Case 0
                ' Doctors are listed only for the selected structure, so a structure must be
                ' chosen first.
                If Val(txtAzienda.Tag) > 0 Then
                    querystr = "Select [idMedico],[Nominativo]  FROM [MediciStruttura] "
                    querystr = querystr & " Where IdStruttura=" & Val(txtAzienda.Tag)
                    Call AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 250, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                    Call AddColumnsGridRicerca(1, "idMedico", "idMedico", 0, Global.DevExpress.Utils.FormatType.None, "", Global.DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                    frmGriglia.nomefileVisualizzazione = "lstMedici"
                    frmGriglia.cnnGriglia = GetConnectionString()
                    frmGriglia.queryGriglia = querystr
                    frmGriglia.ShowDialog()
                    ' A zero or empty first cell after the dialog leaves the current doctor
                    ' unchanged.
                    If Val(RigaGriglia(0)) = 0 Then Return
                    txtMedico.Text = RigaGriglia(1)
                    txtMedico.Tag = RigaGriglia(0)
                Else
                    Messaggi.Errore("Attenzione!" & vbNewLine & "Selezionare prima la struttura." & vbNewLine, "Attenzione!")
                End If

            Case 1
                txtMedico.Text = ""
                ' Clearing stores "0" in the Tag, and Save then writes IdMedico as 0.
                txtMedico.Tag = "0"
        End Select
    End Sub

    ''' <summary>
    ''' Resolves the doctor's name within the structure currently held in txtAzienda.Tag. Callers
    ''' must set that Tag first, as LeggiUtente does. The Tag is set to the given id whatever the
    ''' query returns.
    ''' </summary>
    Private Sub Leggi_Medico(ByVal id As Long)
        Dim Cnn As New SqlClient.SqlConnection(GetConnectionString)
        Dim Cmd As New SqlClient.SqlCommand()
        Try
            Cnn.Open()
            Cmd.CommandText = "Select [Nominativo]  FROM [MediciStruttura] " _
                            & "Where IdStruttura=" & Val(txtAzienda.Tag) & " And IdMedico=" & id.ToString
            Cmd.CommandType = CommandType.Text
            Cmd.CommandTimeout = 0
            Cmd.Connection = Cnn
            txtMedico.Text = Cmd.ExecuteScalar
            txtMedico.Tag = id.ToString
        Catch ex As Exception
            Messaggi.Errore("Attenzione!" & vbNewLine & "Errore in fase di lettura tabella medici struttura." & vbNewLine & ex.Message, "Attenzione!")
        Finally
            If Cnn.State = ConnectionState.Open Then Cnn.Close()
        End Try
    End Sub
End Class
