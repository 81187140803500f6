' Builds two fixed-width text exports for one structure and one file date: an ANA file of
' 265-character records about the patient, and a SAN file of 246-character records about each
' service line. The user picks the structure in txtAzienda, or Load fixes it for users of
' TipoUtente 2. btnCreaFile_Click checks the shared Struttura and calls CreaFileC. CreaFileC
' writes records for dispensed prescriptions, then CreaFileCOutOfPocket appends records for
' out-of-pocket visits to the same two files. Both keep a yearly counter in Proprietari and a
' monthly counter per ASL in ProgressiviFileC, and they set InviatoFileC on the detail rows they
' export.
Imports Media.Base.Framework
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraSplashScreen
Public Class XfrmCreaFileC

    ''' <summary>
    ''' Button 0 opens the shared search grid on Proprietari. When a row comes back, its id goes
    ''' into the Tag, its name into the Text, and modPrivato.Leggi_Struttura loads the shared
    ''' Struttura. Button 1 clears the Tag and the Text. CreaFileC reloads the structure from the
    ''' Tag, so the Tag decides which structure the files describe.
    ''' </summary>
    Private Sub txtAzienda_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Select Case e.Button.Index
            Case 0 ' cerca Struttura
                Dim strSql As String = ""
                strSql = "Select [idProprietario],[RagioneSociale],[PIva],[CFProprietario],[NomeTitolare] FROM [Proprietari]"
                ' These calls set the grid columns by index before frmGriglia opens. Their field
                ' names refer to columns selected in strSql above.
                modPrivato.AddColumnsGridRicerca(0, "Nome Struttura", "RagioneSociale", 280, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                modPrivato.AddColumnsGridRicerca(1, "P.Iva", "Piva", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                modPrivato.AddColumnsGridRicerca(2, "Nome Titolare/Direttore", "NomeTitolare", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                modPrivato.AddColumnsGridRicerca(3, "id", "idProprietario", 300, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
                frmGriglia.nomefileVisualizzazione = "lstSoggetti"

                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = strSql
                frmGriglia.ShowDialog()
                ' Index 0 of RigaGriglia is read as idProprietario and index 1 as RagioneSociale,
                ' the first two fields of the query. A 0 in index 0 counts as no selection and
                ' leaves the editor as it was.
                If RigaGriglia(0) <> 0 Then
                    txtAzienda.Tag = RigaGriglia(0).ToString()
                    txtAzienda.Text = RigaGriglia(1).ToString()
                    modPrivato.Leggi_Struttura(Val(txtAzienda.Tag))
                End If
            Case 1 ' Canc. Struttura
                txtAzienda.Tag = ""
                txtAzienda.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' A child form closed on its own lowers modPrivato.m_ChildFormNumber. When the count reaches
    ''' 0, the shared Struttura is replaced by a new empty value, so the next form starts with no
    ''' structure selected. Neither step runs while the MDI parent is closing.
    ''' </summary>
    Private Sub XfrmCreaFileC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            modPrivato.m_ChildFormNumber -= 1
            If modPrivato.m_ChildFormNumber = 0 Then
                Struttura = New modPrivato.strStruttura
            End If
        End If
    End Sub

    Private Sub btnCreaFile_Click(sender As Object, e As EventArgs) Handles btnCreaFile.Click
        ' Both checks read the shared Struttura, not the editor. An empty PIvaStruttura stops with
        ' a warning. A blank CodiceBrancaTetti blocks only when Utente.IdAzienda is not 0, and
        ' then the form also closes, because that code fills positions 16–19 of every SAN record.
        If Struttura.PIvaStruttura = "" Then
            Messaggi.Avviso("Nessuna struttura Selezionata", "Messaggio...")
            Exit Sub
        End If
        If Struttura.CodiceBrancaTetti.Trim() = "" And Utente.IdAzienda <> 0 Then
            Messaggi.Critico("Attenzione! Impossibile continuare, manca codice branca per tetti di spesa in anagrafica struttura.", "Messaggio...")
            Me.Close()
            Exit Sub
        End If
        CreaFileC()
    End Sub
    ''' <summary>
    ''' If the connection test fails, the form closes before anything else runs. CodiceBrancaTetti
    ''' is cleared so that the check in btnCreaFile_Click reflects only the structure loaded
    ''' afterwards. A user of TipoUtente 2 with an IdAzienda is bound to that structure, and the
    ''' editor is disabled. The file date defaults to today with no time part.
    ''' </summary>
    Private Sub XfrmCreaFileC_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0 : Me.Left = 0
        If Not TestConnessione() Then
            Me.Close()
            Exit Sub
        End If
        Struttura.CodiceBrancaTetti = ""
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
            txtAzienda.Tag = Utente.IdAzienda.ToString()
            txtAzienda.Text = Struttura.NomeStruttura
            txtAzienda.Enabled = False
        End If
        txtDataFile.DateTime = Date.Now.Date
    End Sub
    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads RicetteErogate rows of the structure whose dispatch day equals the file date and whose
    ''' StatoProcesso is 8. For each prescription, the ANA file gets one numbered record per counted
    ''' detail row, then a "99" record. The SAN file gets one record per detail row, then a closing
    ''' record with the amounts. Afterwards the yearly counter is saved and CreaFileCOutOfPocket
    ''' appends the visit records.
    ''' </summary>
    Private Sub CreaFileC()
        ' Answering No returns before any file is touched or any counter is read.
        If Messaggi.SiNo("Attenzione!Confermi la creazione del file C?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim strFileC1 As String = ""
        Dim strFileC2 As String = ""
        ' Three connections are needed because an open SqlDataReader holds bridator connection.
        ' cnnTestata carries the prescription reader, cnnCorpo the detail reader, and cnn the
        ' InviatoFileC updates issued while both readers are open. Sharing one connection would
        ' make the second ExecuteReader or the update fail unless the connection string enables
        ' multiple active result sets.
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim cnnTestata As New SqlConnection(GetConnectionString())
        Dim cnnCorpo As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim CmdD As New SqlCommand
        Dim dtr As SqlDataReader
        Dim dtrD As SqlDataReader
        Dim NumRighe As Integer = 0
        Dim NumRigheCorpo As Integer = 0
        Dim NumPagina As Integer = 0
        Dim ProgressivoAnnuale As Long = 0
        Dim ProgressivoPrescrizione As Integer = 0
        Dim ProgressivoPrescrizioneMese As Integer = 0
        Dim strAslPrescrizione As String = ""
        Dim TotPrestazioni As Double = 0
        Dim CodiceFiscale As CodiceFiscale
        Dim CognomeAssistito As String = ""
        Dim NomeAssistito As String = ""
        Dim strSql As String = ""
        Dim ArChar As String() = Nothing
        Dim FlagGrpEsa As String = " "


        ' The structure is reloaded from the Tag, and Val turns an empty Tag into 0.
        modPrivato.Leggi_Struttura(Val(txtAzienda.Tag))
        Dim scrivi As StreamWriter = Nothing
        Dim scriviD As StreamWriter = Nothing

        ' The wait form and wait cursor are reset on the success path before CreaFileCOutOfPocket
        ' shows its own, and in the Catch on failure.
        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Me.Cursor = Cursors.WaitCursor
        ' The buffer widths equal the record widths: 265 for ANA and 246 for SAN. Every record is
        ' rebuilt from spaces before its fields are set.
        Dim ArEntra As String = Space(265)
        Dim ArEntraD As String = Space(246)
        Try
            ' A name is C_ANA_ or C_SAN_, then the four-digit year, the two-digit month and
            ' Struttura.CodASL. For example, month 3 and CodASL "201" give
            ' C_ANA_<year>_03_201.txt. The day is not part of the name, so a run for another day
            ' of the same month replaces that month's files.
            strFileC1 = "C_ANA_" + String.Format("{0:0000}", txtDataFile.DateTime.Year) + "_" + String.Format("{0:00}", txtDataFile.DateTime.Month) + "_" + Struttura.CodASL.ToString() + ".txt"
            strFileC2 = "C_SAN_" + String.Format("{0:0000}", txtDataFile.DateTime.Year) + "_" + String.Format("{0:00}", txtDataFile.DateTime.Month) + "_" + Struttura.CodASL.ToString() + ".txt"
            ' Both writers open in append mode so that CreaFileCOutOfPocket can add to the same
            ' files. Without these deletions, a rerun would write its records after the old ones.
            If File.Exists(PercorsoExport + strFileC1) Then
                File.Delete(PercorsoExport + strFileC1)
            End If
            If File.Exists(PercorsoExport + strFileC2) Then
                File.Delete(PercorsoExport + strFileC2)
            End If


            scrivi = New StreamWriter(PercorsoExport + strFileC1, True, System.Text.Encoding.UTF7)
            scriviD = New StreamWriter(PercorsoExport + strFileC2, True, System.Text.Encoding.UTF7)
            ' All three connections are open before the first reader starts. Dispose in Finally
            ' releases them even when an error occurs.
            cnnTestata.Open() : cnnCorpo.Open() : cnn.Open()
            ' The counter starts from the structure's stored value and rises by one per
            ' prescription before its records are written. A stored 120 gives 121 to the first
            ' prescription, then 122, and so on.
            ProgressivoAnnuale = Struttura.ProgressivoInvio
            ' The join to RicetteErogateDett adds no columns. DISTINCT folds bridator
            ' one-row-per-detail result back to one row per prescription, provided MediciASL and
            ' Pazienti match at most once.
            strSql = "SELECT DISTINCT RicetteErogate.*,"
            strSql = strSql & "isnull(Pazienti.Nominativo,'') as Paziente,isnull(Pazienti.CFPaziente,'') as CFPaziente, isnull(MediciASL.TipMed,'') as TipologiaMedico"
            strSql = strSql & " FROM RicetteErogate "
            strSql = strSql & " LEFT JOIN RicetteErogateDett ON RicetteErogate.Nre = RicetteErogateDett.Nre"
            strSql = strSql & " LEFT JOIN MediciASL ON SUBSTRING(RicetteErogate.codMedicoASL,1,6) = MediciASL.CodMed"
            strSql = strSql & " LEFT JOIN Pazienti ON RicetteErogate.CfAssistito = Pazienti.CFPaziente"
            ' The filter keeps the selected structure, and rows whose dispatch date falls on the
            ' file date. CONVERT style 112 turns the date into yyyyMMdd text, which drops the time
            ' part. It also keeps only StatoProcesso 8.
            strSql = strSql & " Where RicetteErogate.IdErogatore=" & Struttura.IdStruttura
            strSql = strSql & " And convert(char(8),RicetteErogate.dataSpedizione,112)='" & txtDataFile.DateTime.ToString("yyyyMMdd") & "' And RicetteErogate.StatoProcesso=8"
            ' Ordering by codASL keeps each ASL's prescriptions together. The monthly counter
            ' below is saved and reread only when codASL changes between consecutive rows.
            strSql = strSql & " Order By codASL ASC,RicetteErogate.nre"
            Cmd.CommandText = strSql
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnnTestata

            dtr = Cmd.ExecuteReader
            While dtr.Read
                ProgressivoAnnuale += 1
                ' NumRighe counts the detail rows in state 2 with the same filter as the detail
                ' query below. It sets how many numbered ANA records are written and which SAN row
                ' triggers the closing record. Quotes in nre are doubled. With 0, neither numbered
                ' ANA records nor a SAN closing record are written, but the "99" ANA record still
                ' is.
                NumRighe = RilevaNumDettaglio("Select COUNT(*) FROM RicetteErogateDett WHERE nre='" & Replace(dtr("nre").ToString, "'", "''") & "' And  statoPresc=2")

                ' The records in this loop differ only in the row number at positions 243–244.
                For i As Integer = 1 To NumRighe
                    ' Each record restarts from 265 spaces because the Mid statement only
                    ' overwrites characters. Fields left unset, or filled with a shorter value,
                    ' keep the spaces, so values are left-aligned and space-padded. Mid never
                    ' writes past bridator length argument, so longer values are cut to the field
                    ' width. Positions are 1-based.
                    ArEntra = Space(265)
                    ' Positions 1–12 hold the structure's region (3), ASL (3) and SSA code (6).
                    ' They are repeated at the start of every record in both files.
                    Mid(ArEntra, 1, 3) = Struttura.CodRegione
                    Mid(ArEntra, 4, 3) = Struttura.CodASL
                    Mid(ArEntra, 7, 6) = Struttura.CodSSA
                    Mid(ArEntra, 13, 2) = Space(2) 'Ex branca
                    Mid(ArEntra, 15, 1) = "2" 'Specialistica Convenzionata
                    Mid(ArEntra, 16, 5) = Struttura.Distretto
                    Mid(ArEntra, 21, 8) = Space(8)
                    ' The doctor's fiscal code fills positions 29–44. Only six characters of
                    ' codMedicoAsl go into the seven-wide field, so position 51 stays a space.
                    Mid(ArEntra, 29, 16) = dtr("CfMedico")
                    Mid(ArEntra, 45, 7) = Mid(dtr("codMedicoAsl"), 1, 6)
                    ' TipologiaMedico comes from the MediciASL join on the first six characters of
                    ' codMedicoASL. When nothing matches, isnull gives '' and position 52 stays a
                    ' space.
                    Mid(ArEntra, 52, 1) = dtr("TipologiaMedico")
                    ' CFPaziente is '' when no Pazienti row matches CfAssistito. Then both name
                    ' fields get thirteen X characters instead of a split name.
                    If dtr("CFPaziente") = "" Then
                        CognomeAssistito = "XXXXXXXXXXXXX"
                        NomeAssistito = "XXXXXXXXXXXXX"
                    Else
                        ' This splits "surname name" on single spaces, and a double space yields
                        ' an empty token that still counts. A first token of up to three
                        ' characters is taken as a surname prefix and joined with the next token.
                        ' For example, "DE LUCA MARIO" gives surname "DE LUCA" and name "MARIO",
                        ' and "ROSSI MARIA LUISA" gives "ROSSI" and "MARIA LUISA". With more than
                        ' four tokens, tokens after the fourth (short prefix) or the fifth
                        ' (otherwise) are dropped. With one token it becomes the surname and the
                        ' name is left empty.
                        ArChar = Split(dtr("Paziente").ToString().Trim, " ")
                        CognomeAssistito = ArChar(0) : NomeAssistito = ""
                        If ArChar.Length = 2 Then
                            CognomeAssistito = ArChar(0)
                            NomeAssistito = ArChar(1)
                        Else
                            If ArChar.Length = 3 Then
                                If ArChar(0).Length <= 3 Then
                                    CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                    NomeAssistito = ArChar(2)
                                Else
                                    CognomeAssistito = ArChar(0)
                                    NomeAssistito = ArChar(1) & " " & ArChar(2)
                                End If
                            Else
                                If ArChar.Length = 4 Then
                                    If ArChar(0).Length <= 3 Then
                                        CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                        NomeAssistito = ArChar(2) & " " & ArChar(3)
                                    Else
                                        CognomeAssistito = ArChar(0)
                                        NomeAssistito = ArChar(1) & " " & ArChar(2) & " " & ArChar(3)
                                    End If
                                Else
                                    If ArChar.Length > 4 Then
                                        If ArChar(0).Length <= 3 Then
                                            CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                            NomeAssistito = ArChar(2) & " " & ArChar(3)
                                        Else
                                            CognomeAssistito = ArChar(0)
                                            NomeAssistito = ArChar(1) & " " & ArChar(2) & " " & ArChar(3) & " " & ArChar(4)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Names are cut to 40 characters, the width of positions 53–92 and 93–132.
                    Mid(ArEntra, 53, 40) = IIf(CognomeAssistito.Length <= 40, CognomeAssistito, Mid(CognomeAssistito, 1, 40))
                    Mid(ArEntra, 93, 40) = IIf(NomeAssistito.Length <= 40, NomeAssistito, Mid(NomeAssistito, 1, 40))
                    ' CodiceFiscale is built from the person's fiscal code to supply the birth
                    ' data below. The raw code itself fills positions 133–148.
                    CodiceFiscale = New CodiceFiscale(dtr("CFAssistito"))
                    Mid(ArEntra, 133, 16) = dtr("CFAssistito")
                    ' Characters 10–11 of the fiscal code are compared as a number with 40. For
                    ' example, "41" gives "2" and "15" gives "1".
                    Mid(ArEntra, 149, 1) = IIf(Mid(dtr("CFAssistito"), 10, 2) > 40, "2", "1")
                    ' NumRigheCorpo is reused here to hold the two-digit birth year, which the
                    ' next test widens to four digits.
                    NumRigheCorpo = CodiceFiscale.EstraiAnnoNascita2()

                    ' A two-digit year above the current year's last two digits gets 1900 added,
                    ' and any other gets 2000. If the current two digits are 30, then 45 becomes
                    ' 1945, and both 30 and 12 become 2030 and 2012.
                    If NumRigheCorpo > CDbl(Date.Now.ToString("yy")) Then ' per gestire il cambio secolo mobile
                        NumRigheCorpo = 1900 + NumRigheCorpo
                    Else
                        NumRigheCorpo = 2000 + NumRigheCorpo
                    End If
                    ' Day and month are padded to two digits, then the four-digit year, eight
                    ' characters in all. Day 5, month 7 and year 1980 give "05071980".
                    Mid(ArEntra, 150, 8) = String.Format("{0:00}", CodiceFiscale.EstraiGiornoNascita()) + String.Format("{0:00}", CodiceFiscale.EstraiMeseNascita()) + NumRigheCorpo.ToString()
                    Mid(ArEntra, 158, 1) = " "

                    ' The ISTAT code of the prescription is used when present. Otherwise
                    ' RilevaCodIstat looks up a Comuni row by codASL and by the first three
                    ' characters of nre, which it passes as the region code.
                    If dtr("codISTAT").ToString().Trim() <> "" Then
                        Mid(ArEntra, 159, 6) = dtr("codISTAT").ToString().Trim()
                    Else
                        Mid(ArEntra, 159, 6) = RilevaCodIstat(dtr("codASL"), dtr("nre").ToString().Substring(0, 3))
                    End If
                    ' Positions 165–167 take the first three characters of nre and positions
                    ' 168–170 take the prescription's codASL, not the structure's.
                    Mid(ArEntra, 165, 3) = Mid(dtr("nre"), 1, 3)
                    Mid(ArEntra, 168, 3) = dtr("codASL")
                    Mid(ArEntra, 171, 2) = Space(2)
                    Mid(ArEntra, 173, 28) = Space(28)
                    Mid(ArEntra, 201, 2) = Space(2)
                    Mid(ArEntra, 203, 20) = Space(20)
                    Mid(ArEntra, 223, 20) = Space(20)
                    ' The loop counter becomes the two-digit row number, so 1 gives "01".
                    Mid(ArEntra, 243, 2) = String.Format("{0:00}", i)
                    Mid(ArEntra, 245, 1) = "1"
                    ' The file year fills positions 246–249 and CodSSA fills 250–255. The yearly
                    ' counter fills 258–265, zero-padded to eight digits, so 121 gives "00000121".
                    Mid(ArEntra, 246, 4) = txtDataFile.DateTime.Year.ToString()
                    Mid(ArEntra, 250, 6) = Struttura.CodSSA
                    Mid(ArEntra, 256, 2) = "  "
                    Mid(ArEntra, 258, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                    scrivi.WriteLine(ArEntra)
                Next
                ' After the numbered records comes one more ANA record for the prescription. It is
                ' built from spaces with the same fields, and "99" sits at positions 243–244.
                ArEntra = Space(265)
                CodiceFiscale = New CodiceFiscale(dtr("CFAssistito"))
                Mid(ArEntra, 1, 3) = Struttura.CodRegione
                Mid(ArEntra, 4, 3) = Struttura.CodASL
                Mid(ArEntra, 7, 6) = Struttura.CodSSA
                Mid(ArEntra, 13, 2) = Space(2) 'Ex branca
                Mid(ArEntra, 15, 1) = "2" 'Specialistica Convenzionata
                Mid(ArEntra, 16, 5) = Struttura.Distretto
                Mid(ArEntra, 21, 8) = Space(8)
                Mid(ArEntra, 29, 16) = dtr("CfMedico")
                Mid(ArEntra, 45, 7) = Mid(dtr("codMedicoAsl"), 1, 6)
                Mid(ArEntra, 52, 1) = dtr("TipologiaMedico")
                If dtr("CFPaziente") = "" Then
                    CognomeAssistito = "XXXXXXXXXXXXX"
                    NomeAssistito = "XXXXXXXXXXXXX"
                Else
                    ArChar = Split(dtr("Paziente").ToString().Trim, " ")
                    If ArChar.Length = 2 Then
                        CognomeAssistito = ArChar(0)
                        NomeAssistito = ArChar(1)
                    Else
                        If ArChar.Length = 3 Then
                            If ArChar(0).Length <= 3 Then
                                CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                NomeAssistito = ArChar(2)
                            Else
                                CognomeAssistito = ArChar(0)
                                NomeAssistito = ArChar(1) & " " & ArChar(2)
                            End If
                        Else
                            If ArChar.Length = 4 Then
                                If ArChar(0).Length <= 3 Then
                                    CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                    NomeAssistito = ArChar(2) & " " & ArChar(3)
                                End If
                            End If
                        End If
                    End If
                End If
                Mid(ArEntra, 53, 40) = IIf(CognomeAssistito.Length <= 40, CognomeAssistito, Mid(CognomeAssistito, 1, 40))
                Mid(ArEntra, 93, 40) = IIf(NomeAssistito.Length <= 40, NomeAssistito, Mid(NomeAssistito, 1, 40))
                Mid(ArEntra, 133, 16) = dtr("CFAssistito")
                Mid(ArEntra, 149, 1) = IIf(Mid(dtr("CFAssistito"), 10, 2) > 40, "2", "1")
                NumRigheCorpo = CodiceFiscale.EstraiAnnoNascita2()

                If NumRigheCorpo > CDbl(Date.Now.ToString("yy")) Then ' per gestire il cambio secolo mobile
                    NumRigheCorpo = 1900 + NumRigheCorpo
                Else
                    NumRigheCorpo = 2000 + NumRigheCorpo
                End If
                Mid(ArEntra, 150, 8) = String.Format("{0:00}", CodiceFiscale.EstraiGiornoNascita()) + String.Format("{0:00}", CodiceFiscale.EstraiMeseNascita()) + NumRigheCorpo.ToString()
                Mid(ArEntra, 158, 1) = " "

                If dtr("codISTAT").ToString().Trim() <> "" Then
                    Mid(ArEntra, 159, 6) = dtr("codISTAT").ToString().Trim()
                Else
                    Mid(ArEntra, 159, 6) = RilevaCodIstat(dtr("codASL"), dtr("nre").ToString().Substring(0, 3))
                End If
                Mid(ArEntra, 165, 3) = Mid(dtr("nre"), 1, 3)
                Mid(ArEntra, 168, 3) = dtr("codASL")


                Mid(ArEntra, 171, 2) = Space(2)
                Mid(ArEntra, 173, 28) = Space(28)
                Mid(ArEntra, 201, 2) = Space(2)
                Mid(ArEntra, 203, 20) = Space(20)
                Mid(ArEntra, 223, 20) = Space(20)
                Mid(ArEntra, 243, 2) = "99"
                Mid(ArEntra, 245, 1) = "1"
                Mid(ArEntra, 246, 4) = txtDataFile.DateTime.Year.ToString()
                Mid(ArEntra, 250, 6) = Struttura.CodSSA
                Mid(ArEntra, 256, 2) = "  "
                Mid(ArEntra, 258, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                scrivi.WriteLine(ArEntra)
                ' The detail query uses the same nre and statoPresc filter as the count above, so
                ' the rows read here match NumRighe.
                strSql = "Select RicetteErogateDett.* FROM RicetteErogateDett WHERE nre=@nre And  statoPresc=2"

                CmdD.CommandText = strSql
                CmdD.CommandType = CommandType.Text
                CmdD.Connection = cnnCorpo
                ' CmdD is reused for every prescription. Clearing its parameters stops a second
                ' @nre from being added on the next pass.
                CmdD.Parameters.Clear()
                CmdD.Parameters.AddWithValue("@nre", dtr("nre"))

                ' This reader runs on cnnCorpo while dtr stays open on cnnTestata. It is closed
                ' after its loop, before the next prescription opens a new one on the same
                ' connection.
                dtrD = CmdD.ExecuteReader
                ' The row number restarts at 0 for every prescription.
                ProgressivoPrescrizione = 0
                FlagGrpEsa = " "
                ' For the first prescription, LeggiProgressivoMensile supplies the stored value
                ' plus one. Each later prescription of the same ASL adds one. When codAsl changes,
                ' the old ASL's last value is saved and the new ASL's counter is read. With stored
                ' 40 and rows A, A, B, the two A rows get 41 and 42, and 42 is saved for A. The
                ' value is per prescription and shared by all its SAN rows.
                If strAslPrescrizione = "" Then
                    strAslPrescrizione = dtr("codAsl")
                    ProgressivoPrescrizioneMese = LeggiProgressivoMensile(strAslPrescrizione)
                Else
                    If strAslPrescrizione <> dtr("codAsl") Then
                        If strAslPrescrizione <> "" Then ScriviProgressivoMensile(strAslPrescrizione, ProgressivoPrescrizioneMese)
                        strAslPrescrizione = dtr("codAsl")
                        ProgressivoPrescrizioneMese = LeggiProgressivoMensile(strAslPrescrizione)
                    Else
                        ProgressivoPrescrizioneMese = ProgressivoPrescrizioneMese + 1
                    End If
                End If

                Do While dtrD.Read
                    ProgressivoPrescrizione = ProgressivoPrescrizione + 1
                    ArEntraD = Space(246)
                    ' A SAN record starts with the same structure fields as an ANA record.
                    Mid(ArEntraD, 1, 3) = Struttura.CodRegione
                    Mid(ArEntraD, 4, 3) = Struttura.CodASL
                    Mid(ArEntraD, 7, 6) = Struttura.CodSSA
                    ' codBranca is zero-padded to three characters, so "9" gives "009". A longer
                    ' value keeps only bridator last three characters.
                    Mid(ArEntraD, 13, 3) = Strings.Right("000" & dtrD("codBranca").ToString, 3)
                    ' CodiceBrancaTetti goes through Val, then is zero-padded to four digits: "12"
                    ' gives "0012", and an empty value gives "0000".
                    Mid(ArEntraD, 16, 4) = Strings.Right("0000" & Val(Struttura.CodiceBrancaTetti).ToString, 4)
                    Mid(ArEntraD, 20, 1) = "2" 'Tipo tariffa convenzionata
                    Mid(ArEntraD, 21, 5) = Struttura.Distretto
                    ' Positions 26–29 hold the constant "A101" for prescriptions. Out-of-pocket
                    ' records fill the same positions differently.
                    Mid(ArEntraD, 26, 4) = "A101"
                    ' The priority class is padded with two spaces and cut to two characters, so
                    ' "U" gives "U ".
                    Mid(ArEntraD, 30, 2) = Strings.Left(dtr("classePriorita") + "  ", 2)
                    Mid(ArEntraD, 32, 1) = dtrD("TipoVisita")
                    ' nre fills the 15 positions 33–47 and the row number follows at 48–49.
                    Mid(ArEntraD, 33, 15) = dtr("nre")
                    ' This is the row number within the prescription, two digits wide, and "99" is
                    ' used by the closing row. A value above 99 is cut to bridator first two characters
                    ' by Mid, so 100 becomes "10".
                    Mid(ArEntraD, 48, 2) = String.Format("{0:00}", ProgressivoPrescrizione)
                    ' The compilation date, the dispatch date and the file date each take eight
                    ' characters in ddMMyyyy form.
                    Mid(ArEntraD, 50, 8) = String.Format("{0:ddMMyyyy}", dtr("DataCompilazione"))
                    Mid(ArEntraD, 58, 8) = String.Format("{0:ddMMyyyy}", dtr("DataSpedizione"))
                    Mid(ArEntraD, 66, 8) = txtDataFile.DateTime.ToString("ddMMyyyy")
                    Mid(ArEntraD, 74, 1) = Space(1)
                    Mid(ArEntraD, 75, 7) = dtrD("codProdPrestErog")
                    ' The quantity is zero-padded to three digits, so 2 gives "002".
                    Mid(ArEntraD, 82, 3) = String.Format("{0:000}", dtrD("qtaErogata"))
                    ' The sum of Franchigia and quotaFissa picks both position 85 and position 93.
                    ' A sum of 5 or less gives "2" and "1", so 0 + 0 gives "2" and "1". A larger
                    ' sum gives "1" and "7", so 30 + 5 = 35 gives "1" and "7". The closing record
                    ' uses the same rule.
                    Mid(ArEntraD, 85, 1) = IIf(CDbl(dtr("Franchigia")) + CDbl(dtr("quotaFissa")) <= 5, "2", "1")
                    ' The exemption code fills positions 86–91. Position 92 checks its first three
                    ' characters after trimming and upper-casing, so "e01" matches as "E01" and
                    ' gives "1". An empty or unlisted code gives "2".
                    Mid(ArEntraD, 86, 6) = dtr("codEsenzione")
                    Select Case Strings.Left(UCase(dtr("codEsenzione").ToString().Trim()), 3)  ' Non passo la e perchè nel tracciato c'è una sola colonna
                        Case "E00", "E01", "E02", "E03", "E04", "E10", "E11", "E12", "E13", "E14", "T14"
                            Mid(ArEntraD, 92, 1) = "1"
                        Case Else
                            Mid(ArEntraD, 92, 1) = "2"
                    End Select
                    Mid(ArEntraD, 93, 1) = IIf(CDbl(dtr("Franchigia")) + CDbl(dtr("quotaFissa")) <= 5, "1", "7")
                    ' The page number is the monthly counter divided by 50, rounded up. Counters
                    ' 1–50 give page 1, 51–100 give page 2, and 101 gives page 3. A counter of 0
                    ' gives page 0.
                    NumPagina = CInt(Fix(ProgressivoPrescrizioneMese / 50)) + 1
                    NumPagina = NumPagina - IIf(ProgressivoPrescrizioneMese Mod 50 = 0, 1, 0)
                    Mid(ArEntraD, 94, 3) = String.Format("{0:000}", NumPagina)
                    ' The monthly counter is zero-padded to five digits, so 42 gives "00042".
                    Mid(ArEntraD, 97, 5) = String.Format("{0:00000}", ProgressivoPrescrizioneMese)
                    ' On detail rows the deductible and fixed-share fields hold zero. The actual
                    ' amounts appear only in the closing record.
                    Mid(ArEntraD, 102, 9) = "000000,00"
                    Mid(ArEntraD, 111, 9) = "000000,00"
                    ' The line amount is quantity times price: 2 × 10.5 is written as 000021.00.
                    ' It is also added to TotPrestazioni, which the closing record uses and then
                    ' resets.
                    TotPrestazioni += dtrD("qtaErogata") * dtrD("Prezzo")
                    Mid(ArEntraD, 120, 9) = String.Format("{0:000000.00}", (dtrD("qtaErogata") * dtrD("Prezzo")))
                    Mid(ArEntraD, 129, 11) = Space(11)
                    ' A DBNull IDC9 code leaves positions 140–144 blank.
                    If Not IsDBNull(dtrD("CodiceIDC9")) Then
                        Mid(ArEntraD, 140, 5) = dtrD("CodiceIDC9")
                    Else
                        Mid(ArEntraD, 140, 5) = Space(5)
                    End If
                    Mid(ArEntraD, 145, 8) = Space(8) 'Codice Ics Fp
                    ' The dispensing catalogue code fills positions 153–161.
                    Mid(ArEntraD, 153, 9) = dtrD("codCatalogoErog")
                    Mid(ArEntraD, 162, 1) = " "

                    If Mid(dtrD("GrpEsa").ToString(), 1, 1) = "1" Then FlagGrpEsa = "1"

                    Mid(ArEntraD, 163, 16) = Space(16)
                    Mid(ArEntraD, 179, 8) = Space(11)
                    Mid(ArEntraD, 187, 6) = Space(6)
                    ' Position 193 is the constant "0". Positions 194–201 are zeros, because Mid
                    ' keeps only eight characters of the nine-zero literal.
                    Mid(ArEntraD, 193, 1) = "0" 'Escpoi
                    Mid(ArEntraD, 194, 8) = "000000000" 'NumProgressivoPrescrizioneSpedita
                    ' Position 202 defaults to "1". It becomes "9" when the dispatch date falls
                    ' within one of the structure's integrative budget periods, and "2" when
                    ' NonACaricoSSN is 1. The later check wins, so a prescription not charged to
                    ' SSN gets "2" even inside a budget period. The budget query runs once for
                    ' every detail row.
                    Mid(ArEntraD, 202, 1) = "1"
                    If CTRL_BudgetIntegrativo(dtr("DataSpedizione")) Then
                        Mid(ArEntraD, 202, 1) = "9"
                    End If
                    If Not IsDBNull(dtr("NonACaricoSSN")) Then
                        If dtr("NonACaricoSSN") = 1 Then
                            Mid(ArEntraD, 202, 1) = "2"
                        End If
                    End If

                    ' Positions 203–212 are left blank one by one. The file year follows at
                    ' 213–216 and CodSSA at 217–222.
                    Mid(ArEntraD, 203, 1) = Space(1)
                    Mid(ArEntraD, 204, 1) = Space(1)
                    Mid(ArEntraD, 205, 1) = Space(1)

                    Mid(ArEntraD, 206, 1) = Space(1)
                    Mid(ArEntraD, 207, 1) = Space(1)
                    Mid(ArEntraD, 208, 1) = Space(1)

                    Mid(ArEntraD, 209, 1) = Space(1)
                    Mid(ArEntraD, 210, 1) = Space(1)
                    Mid(ArEntraD, 211, 1) = Space(1)
                    Mid(ArEntraD, 212, 1) = Space(1)
                    Mid(ArEntraD, 213, 4) = txtDataFile.DateTime.Year.ToString()

                    Mid(ArEntraD, 217, 6) = Struttura.CodSSA
                    Mid(ArEntraD, 223, 2) = "  "
                    ' The yearly counter fills positions 225–232 as eight digits. The file date's
                    ' yyyyMM fills 233–238. The same counter fills 239–243 as five digits, and a
                    ' value above 99999 keeps only its first five characters. Positions 244–246
                    ' are "000".
                    Mid(ArEntraD, 225, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                    Mid(ArEntraD, 233, 6) = txtDataFile.DateTime.Year.ToString() + String.Format("{0:00}", txtDataFile.DateTime.Month)
                    Mid(ArEntraD, 239, 5) = String.Format("{0:00000}", ProgressivoAnnuale)
                    Mid(ArEntraD, 244, 3) = "000"
                    scriviD.WriteLine(ArEntraD)
                    ' This is the closing row of the prescription, written right after bridator last
                    ' detail row. It carries "99" as row number, Franchigia and quotaFissa in
                    ' their own fields, and the net amount. Example: details 2 × 10.00 and 1 ×
                    ' 15.50 give TotPrestazioni 35.50; with Franchigia 30.00 and quotaFissa 5.00
                    ' the net field holds 000000.50, with the culture's separator.
                    If NumRighe = ProgressivoPrescrizione Then
                        ' The closing record takes branch, visit type, product, quantity and
                        ' catalogue codes from the current dtrD row, which is the prescription's
                        ' last detail row.
                        ArEntraD = Space(246)
                        Mid(ArEntraD, 1, 3) = Struttura.CodRegione
                        Mid(ArEntraD, 4, 3) = Struttura.CodASL
                        Mid(ArEntraD, 7, 6) = Struttura.CodSSA
                        Mid(ArEntraD, 13, 3) = Strings.Right("000" & dtrD("codBranca").ToString, 3)
                        Mid(ArEntraD, 16, 4) = Strings.Right("0000" & Val(Struttura.CodiceBrancaTetti).ToString, 4)
                        Mid(ArEntraD, 20, 1) = "2" 'Tipo tariffa convenzionata
                        Mid(ArEntraD, 21, 5) = Struttura.Distretto
                        Mid(ArEntraD, 26, 4) = "A101"

                        Mid(ArEntraD, 30, 2) = Strings.Left(dtr("classePriorita") + "  ", 2)
                        Mid(ArEntraD, 32, 1) = dtrD("TipoVisita")
                        Mid(ArEntraD, 33, 15) = dtr("nre")
                        Mid(ArEntraD, 48, 2) = "99" 'Progressivo quasi a 2 cifre
                        ' Only the file date is filled among the three date slots of the closing
                        ' record.
                        Mid(ArEntraD, 50, 8) = Space(8) 'Data notifica
                        Mid(ArEntraD, 58, 8) = Space(8) 'Data processamento
                        Mid(ArEntraD, 66, 8) = txtDataFile.DateTime.ToString("ddMMyyyy")
                        Mid(ArEntraD, 74, 1) = Space(1)
                        Mid(ArEntraD, 75, 7) = dtrD("codProdPrestErog")
                        Mid(ArEntraD, 82, 3) = String.Format("{0:000}", dtrD("qtaErogata"))
                        Mid(ArEntraD, 85, 1) = IIf(CDbl(dtr("Franchigia")) + CDbl(dtr("quotaFissa")) <= 5, "2", "1")
                        Mid(ArEntraD, 86, 6) = dtr("codEsenzione")
                        Select Case Strings.Left(UCase(dtr("codEsenzione").ToString().Trim()), 3)  ' Non passo la e perchè nel tracciato c'è una sola colonna
                            Case "E00", "E01", "E02", "E03", "E04", "E10", "E11", "E12", "E13", "E14", "T14"
                                Mid(ArEntraD, 92, 1) = "1"
                            Case Else
                                Mid(ArEntraD, 92, 1) = "2"
                        End Select
                        Mid(ArEntraD, 93, 1) = IIf(CDbl(dtr("Franchigia")) + CDbl(dtr("quotaFissa")) <= 5, "1", "7")
                        NumPagina = CInt(Fix(ProgressivoPrescrizioneMese / 50)) + 1
                        NumPagina = NumPagina - IIf(ProgressivoPrescrizioneMese Mod 50 = 0, 1, 0)
                        Mid(ArEntraD, 94, 3) = String.Format("{0:000}", NumPagina)
                        Mid(ArEntraD, 97, 5) = String.Format("{0:00000}", ProgressivoPrescrizioneMese)
                        ' The closing record carries Franchigia and quotaFissa in their own
                        ' fields. The net amount is the summed line totals minus both.
                        Mid(ArEntraD, 102, 9) = String.Format("{0:000000.00}", dtr("Franchigia"))
                        Mid(ArEntraD, 111, 9) = String.Format("{0:000000.00}", dtr("quotaFissa"))
                        Mid(ArEntraD, 120, 9) = String.Format("{0:000000.00}", TotPrestazioni - dtr("Franchigia") - dtr("quotaFissa"))

                        Mid(ArEntraD, 129, 11) = Space(11) 'Prezzo2 e prezzo1 indicativo
                        Mid(ArEntraD, 140, 5) = Space(5)
                        Mid(ArEntraD, 145, 8) = Space(8) 'Codice Ics Fp
                        Mid(ArEntraD, 153, 9) = dtrD("codCatalogoErog")
                        Mid(ArEntraD, 162, 1) = " "
                        Mid(ArEntraD, 163, 16) = Space(16)
                        Mid(ArEntraD, 179, 8) = Space(11)
                        Mid(ArEntraD, 187, 6) = Space(6)
                        Mid(ArEntraD, 193, 1) = "0" 'Escpoi
                        Mid(ArEntraD, 194, 8) = "000000000" 'NumProgressivoPrescrizioneSpedita
                        Mid(ArEntraD, 202, 1) = "1"

                        If CTRL_BudgetIntegrativo(dtr("DataSpedizione")) Then
                            Mid(ArEntraD, 202, 1) = "9"
                        End If
                        If Not IsDBNull(dtr("NonACaricoSSN")) Then
                            If dtr("NonACaricoSSN") = 1 Then
                                ' For a prescription not charged to SSN, the net amount becomes
                                ' zero and position 202 becomes "2". The deductible and
                                ' fixed-share fields keep their values.
                                Mid(ArEntraD, 120, 9) = String.Format("{0:000000.00}", 0)
                                Mid(ArEntraD, 202, 1) = "2"
                            End If
                        End If


                        Mid(ArEntraD, 203, 1) = Space(1)
                        Mid(ArEntraD, 204, 1) = Space(1)
                        Mid(ArEntraD, 205, 1) = Space(1)

                        Mid(ArEntraD, 206, 1) = Space(1)
                        Mid(ArEntraD, 207, 1) = Space(1)
                        Mid(ArEntraD, 208, 1) = Space(1)

                        Mid(ArEntraD, 209, 1) = Space(1)
                        Mid(ArEntraD, 210, 1) = Space(1)
                        Mid(ArEntraD, 211, 1) = Space(1)
                        Mid(ArEntraD, 212, 1) = Space(1)
                        Mid(ArEntraD, 213, 4) = txtDataFile.DateTime.Year.ToString()

                        Mid(ArEntraD, 217, 6) = Struttura.CodSSA
                        Mid(ArEntraD, 223, 2) = "  "
                        Mid(ArEntraD, 225, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                        Mid(ArEntraD, 233, 6) = txtDataFile.DateTime.Year.ToString() + String.Format("{0:00}", txtDataFile.DateTime.Month)
                        Mid(ArEntraD, 239, 5) = String.Format("{0:00000}", ProgressivoAnnuale)
                        Mid(ArEntraD, 244, 3) = "000"
                        ' The total restarts at zero so the next prescription sums only its own
                        ' lines.
                        TotPrestazioni = 0
                        scriviD.WriteLine(ArEntraD)
                        ' This marks the prescription's detail rows as sent once bridator closing row
                        ' is written; rows already flagged are left as they are. It runs on cnn
                        ' because the other two connections have open readers.
                        strSql = "Update RicetteErogateDett Set InviatoFileC=1 WHERE isnull(InviatoFileC,0)=0 And nre='" & Replace(dtr("nre").ToString, "'", "''") & "' And  statoPresc=2"
                        EseguiComandoSql(cnn, strSql, Nothing)
                    End If
                Loop
                ' The detail reader must be closed before the next prescription calls
                ' ExecuteReader on cnnCorpo.
                dtrD.Close()
            End While

            ' Only the last ASL's monthly counter is still unsaved at this point; earlier ones
            ' were saved when codAsl changed. With no prescriptions, strAslPrescrizione stays
            ' empty and nothing is written.
            If strAslPrescrizione <> "" Then ScriviProgressivoMensile(strAslPrescrizione, ProgressivoPrescrizioneMese)
            ' The writers must be closed before CreaFileCOutOfPocket opens the same files for
            ' appending. A StreamWriter keeps bridator file open for writing, and a second writer on it
            ' would fail.
            scrivi.Close() : scriviD.Close()
            ' The wait form closes here because CreaFileCOutOfPocket shows its own.
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)

            ' These connections are closed before CreaFileCOutOfPocket opens three connections of
            ' its own.
            If cnnTestata.State = ConnectionState.Open Then cnnTestata.Close()
            If cnnCorpo.State = ConnectionState.Open Then cnnCorpo.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()

            ' The yearly counter is saved after the prescriptions. CreaFileCOutOfPocket receives
            ' the value ByVal, continues from it and saves the final value. If it throws, the
            ' Catch below reports the error, and the prescription records and counters already
            ' written stay as they are.
            ScriviProgressivoAnnuale(ProgressivoAnnuale)
            CreaFileCOutOfPocket(strFileC1, strFileC2, ProgressivoAnnuale)
            Messaggi.Info("File creato con successo nella cartella " + PercorsoExport, "Messaggio...")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            Messaggi.Info("Errore in fase di creazione file." + ex.Message, "Messaggio...")
        Finally
            ' This Finally runs after success too. Calling Close on a writer that is already
            ' closed does nothing.
            If scrivi IsNot Nothing Then scrivi.Close()
            If scriviD IsNot Nothing Then scriviD.Close()
            cnnTestata.Dispose() : cnnCorpo.Dispose() : cnn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends a record for each visit in DatiOutOfPocketTestata whose compilation date is the file
    ''' date, in idProg order, using the same two layouts. Doctor and prescription fields are blank,
    ''' amounts are zero and position 202 is fixed to "2". The yearly counter continues from the
    ''' value passed in and is saved at the end. On error it resets the cursor and wait form and
    ''' rethrows, so CreaFileC shows the message.
    ''' </summary>
    Private Sub CreaFileCOutOfPocket(ByVal NomeFileC1 As String, ByVal NomeFileC2 As String, ByVal ProgressivoAnnuale As Long)
        Dim cnnTestata As New SqlConnection(GetConnectionString())
        Dim cnnCorpo As New SqlConnection(GetConnectionString())
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim CmdD As New SqlCommand
        Dim dtr As SqlDataReader
        Dim dtrD As SqlDataReader
        Dim NumRighe As Integer = 0
        Dim NumRigheCorpo As Integer = 0
        Dim ProgressivoPrescrizione As Integer = 0

        Dim strAslPrescrizione As String = ""
        Dim CodiceFiscale As CodiceFiscale
        Dim CognomeAssistito As String = ""
        Dim NomeAssistito As String = ""
        Dim strSql As String = ""
        Dim ArChar As String() = Nothing
        Dim scrivi As StreamWriter = Nothing
        Dim scriviD As StreamWriter = Nothing

        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Me.Cursor = Cursors.WaitCursor
        Dim ArEntra As String = Space(265)
        Dim ArEntraD As String = Space(246)
        Try
            ' Append mode adds these records after the ones CreaFileC wrote; CreaFileC closed its
            ' writers before this call.
            scrivi = New StreamWriter(PercorsoExport + NomeFileC1, True, System.Text.Encoding.UTF7)
            scriviD = New StreamWriter(PercorsoExport + NomeFileC2, True, System.Text.Encoding.UTF7)

            cnnTestata.Open()
            cnnCorpo.Open()
            cnn.Open()
            ' DISTINCT folds identical rows that the LEFT JOIN to Pazienti could repeat.
            strSql = "Select Distinct [idProg],[IdErogatore],[CfAssistito],[codIstat],[CodRegione],[codASL],[dataCompilazione],[IdMedicoEsecutore],[CodiceIDC9],[TotaleVisita],isnull(Pazienti.Nominativo,'') as Paziente "
            strSql = strSql & " From [DatiOutOfPocketTestata] LEFT JOIN Pazienti ON DatiOutOfPocketTestata.CfAssistito = Pazienti.CFPaziente"
            strSql = strSql & " Where DatiOutOfPocketTestata.IdErogatore=" & Struttura.IdStruttura
            ' The compilation date is compared as yyyyMMdd text, so only the file date's day
            ' matches.
            strSql = strSql & " And convert(char(8),DatiOutOfPocketTestata.dataCompilazione,112)='" & txtDataFile.DateTime.ToString("yyyyMMdd") & "'"
            strSql = strSql & " Order By idProg"
            Cmd.CommandText = strSql
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnnTestata

            dtr = Cmd.ExecuteReader
            While dtr.Read
                ' Each visit takes the next yearly number, following the last prescription's
                ' number.
                ProgressivoAnnuale += 1
                ' The body rows are counted with no extra filter, the same as the body query
                ' below. The closing SAN record therefore follows the last body row.
                NumRighe = RilevaNumDettaglio("Select COUNT(*) FROM DatiOutOfPocketCorpo WHERE idTestata=" & dtr("idProg").ToString)
                For i As Integer = 1 To NumRighe
                    ArEntra = Space(265)
                    Mid(ArEntra, 1, 3) = Struttura.CodRegione
                    Mid(ArEntra, 4, 3) = Struttura.CodASL
                    Mid(ArEntra, 7, 6) = Struttura.CodSSA
                    Mid(ArEntra, 13, 2) = Space(2) 'Ex branca
                    Mid(ArEntra, 15, 1) = "2" 'Specialistica Convenzionata
                    Mid(ArEntra, 16, 5) = Struttura.Distretto
                    Mid(ArEntra, 21, 8) = Space(8)
                    ' With no prescribing doctor, positions 29–52 stay blank.
                    Mid(ArEntra, 29, 16) = Space(16) 'No nre e cf Medico
                    Mid(ArEntra, 45, 7) = Space(7) ''No codice asl medico
                    Mid(ArEntra, 52, 1) = Space(1) ''no Tipologia medico
                    ' Here the placeholders are used when CfAssistito is empty or the code has
                    ' no Pazienti row, which gives an empty Paziente.
                    If dtr("CFAssistito") = "" OrElse dtr("Paziente").ToString().Trim() = "" Then
                        CognomeAssistito = "XXXXXXXXXXXXX"
                        NomeAssistito = "XXXXXXXXXXXXX"
                    Else
                        ArChar = Split(dtr("Paziente").ToString().Trim, " ")
                        CognomeAssistito = ArChar(0) : NomeAssistito = ""
                        If ArChar.Length = 2 Then
                            CognomeAssistito = ArChar(0)
                            NomeAssistito = ArChar(1)
                        Else
                            If ArChar.Length = 3 Then
                                If ArChar(0).Length <= 3 Then
                                    CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                    NomeAssistito = ArChar(2)
                                Else
                                    CognomeAssistito = ArChar(0)
                                    NomeAssistito = ArChar(1) & " " & ArChar(2)
                                End If
                            Else
                                If ArChar.Length = 4 Then
                                    If ArChar(0).Length <= 3 Then
                                        CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                        NomeAssistito = ArChar(2) & " " & ArChar(3)
                                    Else
                                        CognomeAssistito = ArChar(0)
                                        NomeAssistito = ArChar(1) & " " & ArChar(2) & " " & ArChar(3)
                                    End If
                                Else
                                    If ArChar.Length > 4 Then
                                        If ArChar(0).Length <= 3 Then
                                            CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                            NomeAssistito = ArChar(2) & " " & ArChar(3)
                                        Else
                                            CognomeAssistito = ArChar(0)
                                            NomeAssistito = ArChar(1) & " " & ArChar(2) & " " & ArChar(3) & " " & ArChar(4)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    Mid(ArEntra, 53, 40) = IIf(CognomeAssistito.Length <= 40, CognomeAssistito, Mid(CognomeAssistito, 1, 40))
                    Mid(ArEntra, 93, 40) = IIf(NomeAssistito.Length <= 40, NomeAssistito, Mid(NomeAssistito, 1, 40))
                    CodiceFiscale = New CodiceFiscale(dtr("CFAssistito"))
                    Mid(ArEntra, 133, 16) = dtr("CFAssistito")
                    Mid(ArEntra, 149, 1) = IIf(Mid(dtr("CFAssistito"), 10, 2) > 40, "2", "1")
                    NumRigheCorpo = CodiceFiscale.EstraiAnnoNascita2()

                    If NumRigheCorpo > CDbl(Date.Now.ToString("yy")) Then ' per gestire il cambio secolo mobile
                        NumRigheCorpo = 1900 + NumRigheCorpo
                    Else
                        NumRigheCorpo = 2000 + NumRigheCorpo
                    End If
                    Mid(ArEntra, 150, 8) = String.Format("{0:00}", CodiceFiscale.EstraiGiornoNascita()) + String.Format("{0:00}", CodiceFiscale.EstraiMeseNascita()) + NumRigheCorpo.ToString()
                    Mid(ArEntra, 158, 1) = " "

                    ' The ISTAT code comes from the visit header with no lookup fallback. An empty
                    ' value leaves positions 159–164 blank.
                    Mid(ArEntra, 159, 6) = dtr("codISTAT").ToString().Trim()
                    'Vedi Tabella A-34 è il codice regione x il tracciato della fatturazione
                    Mid(ArEntra, 165, 3) = dtr("CodRegione")
                    Mid(ArEntra, 168, 3) = dtr("codASL")
                    Mid(ArEntra, 171, 2) = Space(2)
                    Mid(ArEntra, 173, 28) = Space(28)
                    Mid(ArEntra, 201, 2) = Space(2)
                    Mid(ArEntra, 203, 20) = Space(20)
                    Mid(ArEntra, 223, 20) = Space(20)
                    Mid(ArEntra, 243, 2) = String.Format("{0:00}", i)
                    Mid(ArEntra, 245, 1) = "1"
                    Mid(ArEntra, 246, 4) = txtDataFile.DateTime.Year.ToString()
                    Mid(ArEntra, 250, 6) = Struttura.CodSSA
                    Mid(ArEntra, 256, 2) = "  "
                    Mid(ArEntra, 258, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                    scrivi.WriteLine(ArEntra)
                Next
                ArEntra = Space(265)
                CodiceFiscale = New CodiceFiscale(dtr("CFAssistito"))

                Mid(ArEntra, 1, 3) = Struttura.CodRegione
                Mid(ArEntra, 4, 3) = Struttura.CodASL
                Mid(ArEntra, 7, 6) = Struttura.CodSSA
                Mid(ArEntra, 13, 2) = Space(2) 'Ex branca
                Mid(ArEntra, 15, 1) = "2" 'Specialistica Convenzionata
                Mid(ArEntra, 16, 5) = Struttura.Distretto
                Mid(ArEntra, 21, 8) = Space(8)
                Mid(ArEntra, 29, 16) = Space(16) 'No nre e cf Medico
                Mid(ArEntra, 45, 7) = Space(7) ''No codice asl medico
                Mid(ArEntra, 52, 1) = Space(1) ''no Tipologia medico
                ' In this closing ANA record, only an empty CFAssistito selects the X
                ' placeholders.
                If dtr("CFAssistito") = "" Then
                    CognomeAssistito = "XXXXXXXXXXXXX"
                    NomeAssistito = "XXXXXXXXXXXXX"
                Else
                    ArChar = Split(dtr("Paziente").ToString().Trim, " ")
                    If ArChar.Length = 2 Then
                        CognomeAssistito = ArChar(0)
                        NomeAssistito = ArChar(1)
                    Else
                        If ArChar.Length = 3 Then
                            If ArChar(0).Length <= 3 Then
                                CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                NomeAssistito = ArChar(2)
                            Else
                                CognomeAssistito = ArChar(0)
                                NomeAssistito = ArChar(1) & " " & ArChar(2)
                            End If
                        Else
                            If ArChar.Length = 4 Then
                                If ArChar(0).Length <= 3 Then
                                    CognomeAssistito = ArChar(0) & " " & ArChar(1)
                                    NomeAssistito = ArChar(2) & " " & ArChar(3)
                                End If
                            End If
                        End If
                    End If
                End If
                Mid(ArEntra, 53, 40) = IIf(CognomeAssistito.Length <= 40, CognomeAssistito, Mid(CognomeAssistito, 1, 40))
                Mid(ArEntra, 93, 40) = IIf(NomeAssistito.Length <= 40, NomeAssistito, Mid(NomeAssistito, 1, 40))
                Mid(ArEntra, 133, 16) = dtr("CFAssistito")
                Mid(ArEntra, 149, 1) = IIf(Mid(dtr("CFAssistito"), 10, 2) > 40, "2", "1")
                NumRigheCorpo = CodiceFiscale.EstraiAnnoNascita2()

                If NumRigheCorpo > CDbl(Date.Now.ToString("yy")) Then ' per gestire il cambio secolo mobile
                    NumRigheCorpo = 1900 + NumRigheCorpo
                Else
                    NumRigheCorpo = 2000 + NumRigheCorpo
                End If
                Mid(ArEntra, 150, 8) = String.Format("{0:00}", CodiceFiscale.EstraiGiornoNascita()) + String.Format("{0:00}", CodiceFiscale.EstraiMeseNascita()) + NumRigheCorpo.ToString()
                Mid(ArEntra, 158, 1) = " "

                Mid(ArEntra, 159, 6) = dtr("codISTAT").ToString().Trim()
                'Vedi Tabella A-34 è il codice regione x il tracciato della fatturazione
                Mid(ArEntra, 165, 3) = dtr("CodRegione")
                Mid(ArEntra, 168, 3) = dtr("codASL")
                Mid(ArEntra, 171, 2) = Space(2)
                Mid(ArEntra, 173, 28) = Space(28)
                Mid(ArEntra, 201, 2) = Space(2)
                Mid(ArEntra, 203, 20) = Space(20)
                Mid(ArEntra, 223, 20) = Space(20)
                Mid(ArEntra, 243, 2) = "99" 'Numero progressivo
                Mid(ArEntra, 245, 1) = "1"
                Mid(ArEntra, 246, 4) = txtDataFile.DateTime.Year.ToString()
                Mid(ArEntra, 250, 6) = Struttura.CodSSA
                Mid(ArEntra, 256, 2) = "  "
                Mid(ArEntra, 258, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                scrivi.WriteLine(ArEntra)

                ' The body rows are chosen by the header's numeric idProg, concatenated into the
                ' query text.
                strSql = "Select * FROM DatiOutOfPocketCorpo WHERE idtestata=" & dtr("idprog").ToString
                CmdD.CommandText = strSql
                CmdD.CommandType = CommandType.Text
                CmdD.Connection = cnnCorpo
                ' As in CreaFileC, the body reader uses cnnCorpo while the header reader stays
                ' open on cnnTestata.
                dtrD = CmdD.ExecuteReader
                ProgressivoPrescrizione = 0 : strAslPrescrizione = " " 'Attenzione!Attenzione qui è stato inserito per scaletta il numero progressivo della prescrizione a due cifre.
                While dtrD.Read
                    ProgressivoPrescrizione = ProgressivoPrescrizione + 1
                    ArEntraD = Space(246)
                    Mid(ArEntraD, 1, 3) = Struttura.CodRegione
                    Mid(ArEntraD, 4, 3) = Struttura.CodASL
                    Mid(ArEntraD, 7, 6) = Struttura.CodSSA
                    Mid(ArEntraD, 13, 3) = Strings.Right("000" & dtrD("codBranca").ToString, 3)
                    Mid(ArEntraD, 16, 4) = Strings.Right("0000" & Val(Struttura.CodiceBrancaTetti).ToString, 4)
                    Mid(ArEntraD, 20, 1) = "2" 'Tipo tariffa convenzionata
                    Mid(ArEntraD, 21, 5) = Struttura.Distretto
                    ' Instead of "A101", positions 26–29 get " 3 1". The priority is "P ", the
                    ' visit type is "A" and the 15 nre positions stay blank.
                    Mid(ArEntraD, 26, 1) = Space(1)
                    Mid(ArEntraD, 27, 1) = "3"
                    Mid(ArEntraD, 28, 1) = Space(1)
                    Mid(ArEntraD, 29, 1) = "1"
                    Mid(ArEntraD, 30, 2) = "P "
                    Mid(ArEntraD, 32, 1) = "A"
                    Mid(ArEntraD, 33, 15) = Space(15)
                    Mid(ArEntraD, 48, 2) = String.Format("{0:00}", ProgressivoPrescrizione)
                    Mid(ArEntraD, 50, 8) = Space(8)
                    ' The compilation date fills both positions 58–65 and 66–73, and positions
                    ' 50–57 stay blank.
                    Mid(ArEntraD, 58, 8) = String.Format("{0:ddMMyyyy}", dtr("dataCompilazione"))
                    Mid(ArEntraD, 66, 8) = String.Format("{0:ddMMyyyy}", dtr("dataCompilazione"))
                    Mid(ArEntraD, 74, 1) = Space(1)
                    ' Visit rows use codProdPrest and codCatalogoPrescr, not the Erog columns used
                    ' for prescriptions.
                    Mid(ArEntraD, 75, 7) = dtrD("codProdPrest")
                    Mid(ArEntraD, 82, 3) = String.Format("{0:000}", dtrD("qtaErogata"))
                    Mid(ArEntraD, 85, 1) = Space(1)
                    Mid(ArEntraD, 86, 6) = Space(6)
                    Mid(ArEntraD, 92, 1) = " "
                    Mid(ArEntraD, 93, 1) = "0"
                    Mid(ArEntraD, 94, 3) = Space(3)
                    Mid(ArEntraD, 97, 5) = Space(5)
                    ' All three amount fields are zero, position 93 is "0", and the page and
                    ' monthly counter fields are blank.
                    Mid(ArEntraD, 102, 9) = "000000,00"
                    Mid(ArEntraD, 111, 9) = "000000,00"
                    Mid(ArEntraD, 120, 9) = "000000,00"
                    Mid(ArEntraD, 129, 11) = Space(11)
                    Mid(ArEntraD, 140, 5) = Space(5)
                    Mid(ArEntraD, 145, 8) = Space(8) 'Codice Ics Fp
                    Mid(ArEntraD, 153, 9) = dtrD("codCatalogoPrescr")
                    Mid(ArEntraD, 162, 1) = " "
                    Mid(ArEntraD, 163, 16) = Space(16)
                    Mid(ArEntraD, 179, 8) = Space(11)
                    Mid(ArEntraD, 187, 6) = Space(6)
                    Mid(ArEntraD, 193, 1) = "0" 'Escpoi
                    Mid(ArEntraD, 194, 8) = "000000000" 'NumProgressivoPrescrizioneSpedita
                    Mid(ArEntraD, 202, 1) = "2"
                    Mid(ArEntraD, 203, 10) = Space(10) 'Campi senza regole
                    Mid(ArEntraD, 213, 4) = txtDataFile.DateTime.Year.ToString()
                    Mid(ArEntraD, 217, 6) = Struttura.CodSSA
                    Mid(ArEntraD, 223, 2) = "  "
                    Mid(ArEntraD, 225, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                    Mid(ArEntraD, 233, 6) = txtDataFile.DateTime.Year.ToString() + String.Format("{0:00}", txtDataFile.DateTime.Month)
                    Mid(ArEntraD, 239, 5) = String.Format("{0:00000}", ProgressivoAnnuale)
                    Mid(ArEntraD, 244, 3) = "000"
                    scriviD.WriteLine(ArEntraD)
                    ' The closing record follows the last counted body row. It leaves position 26
                    ' blank, puts "99" as the row number and fills only the last date slot.
                    If NumRighe = ProgressivoPrescrizione Then
                        ArEntraD = Space(246)
                        Mid(ArEntraD, 1, 3) = Struttura.CodRegione
                        Mid(ArEntraD, 4, 3) = Struttura.CodASL
                        Mid(ArEntraD, 7, 6) = Struttura.CodSSA
                        Mid(ArEntraD, 13, 3) = Strings.Right("000" & dtrD("codBranca").ToString, 3)
                        Mid(ArEntraD, 16, 4) = Strings.Right("0000" & Val(Struttura.CodiceBrancaTetti).ToString, 4)
                        Mid(ArEntraD, 20, 1) = "2" 'Tipo tariffa convenzionata
                        Mid(ArEntraD, 21, 5) = Struttura.Distretto
                        Mid(ArEntraD, 27, 1) = "3"
                        Mid(ArEntraD, 28, 1) = Space(1)
                        Mid(ArEntraD, 29, 1) = "1"
                        Mid(ArEntraD, 30, 2) = "P "
                        Mid(ArEntraD, 32, 1) = "A"
                        Mid(ArEntraD, 33, 15) = Space(15)
                        Mid(ArEntraD, 48, 2) = "99"
                        Mid(ArEntraD, 50, 8) = Space(8)
                        Mid(ArEntraD, 58, 8) = Space(8)
                        Mid(ArEntraD, 66, 8) = String.Format("{0:ddMMyyyy}", dtr("dataCompilazione"))
                        Mid(ArEntraD, 74, 1) = Space(1)
                        Mid(ArEntraD, 75, 7) = dtrD("codProdPrest")
                        Mid(ArEntraD, 82, 3) = String.Format("{0:000}", dtrD("qtaErogata"))
                        Mid(ArEntraD, 85, 1) = Space(1)
                        Mid(ArEntraD, 86, 6) = Space(6)
                        Mid(ArEntraD, 92, 1) = " "
                        Mid(ArEntraD, 93, 1) = "0"
                        Mid(ArEntraD, 94, 3) = Space(3)
                        Mid(ArEntraD, 97, 5) = Space(5)
                        Mid(ArEntraD, 102, 9) = "000000,00"
                        Mid(ArEntraD, 111, 9) = "000000,00"
                        Mid(ArEntraD, 120, 9) = "000000,00"
                        Mid(ArEntraD, 129, 11) = Space(11)
                        Mid(ArEntraD, 140, 5) = Space(5)
                        Mid(ArEntraD, 145, 8) = Space(8) 'Codice Ics Fp
                        Mid(ArEntraD, 153, 9) = dtrD("codCatalogoPrescr")
                        Mid(ArEntraD, 162, 1) = " "
                        Mid(ArEntraD, 163, 16) = Space(16)
                        Mid(ArEntraD, 179, 8) = Space(11)
                        Mid(ArEntraD, 187, 6) = Space(6)
                        Mid(ArEntraD, 193, 1) = "0" 'Escpoi
                        Mid(ArEntraD, 194, 8) = "000000000" 'NumProgressivoPrescrizioneSpedita
                        Mid(ArEntraD, 202, 1) = "2"
                        Mid(ArEntraD, 203, 10) = Space(10) 'Campi senza regole
                        Mid(ArEntraD, 213, 4) = txtDataFile.DateTime.Year.ToString()
                        Mid(ArEntraD, 217, 6) = Struttura.CodSSA
                        Mid(ArEntraD, 223, 2) = "  "
                        Mid(ArEntraD, 225, 8) = String.Format("{0:00000000}", ProgressivoAnnuale)
                        Mid(ArEntraD, 233, 6) = txtDataFile.DateTime.Year.ToString() + String.Format("{0:00}", txtDataFile.DateTime.Month)
                        Mid(ArEntraD, 239, 5) = String.Format("{0:00000}", ProgressivoAnnuale)
                        Mid(ArEntraD, 244, 3) = "000"
                        scriviD.WriteLine(ArEntraD)
                        ' This marks the visit's detail rows as sent after bridator closing row; rows
                        ' already flagged are left as they are.
                        strSql = "Update DatiOutOfPocketCorpo Set InviatoFileC=1 WHERE isnull(InviatoFileC,0)=0 And IdTestata=" & dtr("idprog").ToString
                        EseguiComandoSql(cnn, strSql, Nothing)
                    End If
                End While
                ' The body reader is closed so the next visit can open one on cnnCorpo.
                dtrD.Close()
            End While
            ' After the writers and connections are closed, the yearly counter is saved again. It
            ' now includes the visits and replaces the value CreaFileC saved.
            scrivi.Close()
            scriviD.Close()
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            If cnnTestata.State = ConnectionState.Open Then cnnTestata.Close()
            If cnnCorpo.State = ConnectionState.Open Then cnnCorpo.Close()
            If cnn.State = ConnectionState.Open Then cnn.Close()
            ScriviProgressivoAnnuale(ProgressivoAnnuale)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            ' Throw keeps the original exception for CreaFileC's Catch. Finally still closes the
            ' writers and disposes the connections.
            Throw
        Finally
            If scrivi IsNot Nothing Then scrivi.Close()
            If scriviD IsNot Nothing Then scriviD.Close()
            cnnTestata.Dispose() : cnnCorpo.Dispose() : cnn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This returns the counter to use next for the structure and ASL. It reads the latest stored
    ''' value dated on or before the file date in the same month and year. The result is that
    ''' value plus one, or 1 when no row exists
    ''' (ExecuteScalar returns Nothing, which converts to 0) or the value is 0. After a query error
    ''' it returns 0.
    ''' </summary>
    Private Function LeggiProgressivoMensile(ByVal CodiceASL As String) As Long
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim strSql As String = ""
        Dim Progressivo As Long = 0
        strSql = "Select top 1 isnull([Progressivo],0)  FROM [ProgressiviFileC] Where [IdProprietario]=" & Struttura.IdStruttura & " And [CodASL]=@CodASL"
        ' Dates are compared as yyyyMMdd text, which sorts like dates. Rows dated later in the
        ' month are ignored, so rerunning an earlier day reads the counter as it stood on that
        ' day.
        strSql = strSql & " And CONVERT(CHAR(8),Data,112)<='" & txtDataFile.DateTime.ToString("yyyyMMdd") & "' And Month(Data)=" & txtDataFile.DateTime.Month & " And Year(Data)=" & txtDataFile.DateTime.Year
        strSql = strSql & " Order by Data Desc"
        Try
            cnn.Open()
            Cmd.CommandText = strSql
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnn
            Cmd.Parameters.AddWithValue("@CodASL", CodiceASL)
            Progressivo = Cmd.ExecuteScalar()
            If Progressivo = 0 Then
                Progressivo = 1
            Else
                Progressivo += 1
            End If
        Catch ex As Exception
            Messaggi.Errore("Attenzione!Errore in fase di lettura ricette", "Messaggio...")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Cmd.Dispose() : cnn.Dispose()
        End Try
        Return Progressivo
    End Function

    ''' <summary>
    ''' Overwrites ProgressivoFileC of the structure with the given value. An error shows a message
    ''' and is not rethrown, so the caller goes on.
    ''' </summary>
    Private Sub ScriviProgressivoAnnuale(ByVal ProgAnno As Long)
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim strSql As String = ""
        Try
            cnn.Open()
            strSql = "Update [Proprietari] Set [ProgressivoFileC]=" & ProgAnno.ToString() & " Where [IdProprietario]=" & Struttura.IdStruttura

            Cmd.CommandText = strSql
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnn
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Messaggi.Errore("Attenzione!Errore in fase di scrittura progressivo annuale", "Messaggio...")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Cmd.Dispose() : cnn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Keeps one ProgressiviFileC row per structure, ASL and day. The count decides between update
    ''' and insert. SET DATEFORMAT dmy makes the server read the dd/MM/yyyy text day first, so 05/07
    ''' is day 5 of month 7. An error shows a message and is not rethrown.
    ''' </summary>
    Private Sub ScriviProgressivoMensile(ByVal CodiceASL As String, ByVal ProgMese As Long)
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim strSql As String = ""
        Dim Cont As Integer = 0
        Try
            cnn.Open()
            strSql = "Select count(*)  FROM [ProgressiviFileC] Where [IdProprietario]=" & Struttura.IdStruttura & " And [CodASL]=@CodASL And convert(char(8),Data,112)='" & txtDataFile.DateTime.ToString("yyyyMMdd") & "'"

            Cmd.CommandText = strSql
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnn
            Cmd.Parameters.AddWithValue("@CodASL", CodiceASL)
            Cont = Cmd.ExecuteScalar()
            If Cont > 0 Then
                strSql = "Update [ProgressiviFileC] Set [Progressivo]=" & ProgMese.ToString() & " Where [IdProprietario]=" & Struttura.IdStruttura & " And [CodASL]=@CodASL And convert(char(8),Data,112)='" & txtDataFile.DateTime.ToString("yyyyMMdd") & "'"
            Else
                strSql = "Set DateFormat dmy;Insert Into [ProgressiviFileC] ([Progressivo],[IdProprietario],[CodASL],Data) Values("
                strSql = strSql & ProgMese.ToString() & ","
                strSql = strSql & Struttura.IdStruttura.ToString() & ","
                strSql = strSql & "@CodASL,"
                strSql = strSql & "'" & txtDataFile.DateTime.ToString("dd/MM/yyyy") & "')"
            End If

            Cmd.CommandText = strSql
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnn
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            Messaggi.Errore("Attenzione!Errore in fase di scrittura progressivo mensile ASL", "Messaggio...")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Cmd.Dispose() : cnn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs whatever scalar query it is given, since Tabella holds the whole SQL text, and returns
    ''' the result as an Integer. After an error it shows a message and returns 0. The caller then
    ''' writes no numbered ANA records and no SAN closing record for that prescription or visit.
    ''' </summary>
    Private Function RilevaNumDettaglio(ByVal Tabella As String) As Integer
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim Conta As Integer = 0
        Try
            cnn.Open()
            Cmd.CommandText = Tabella
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnn
            Conta = Cmd.ExecuteScalar()
        Catch ex As Exception
            Messaggi.Errore("Attenzione!Errore in fase di lettura ricette", "Messaggio...")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Cmd.Dispose() : cnn.Dispose()
        End Try
        Return Conta
    End Function

    ''' <summary>
    ''' Returns the CodIstat of a Comuni row matching both parameters. TOP 1 has no ORDER BY, so
    ''' with several matches any one of them may come back. After an error it shows a message and
    ''' returns "".
    ''' </summary>
    Private Function RilevaCodIstat(ByVal CodiceASL As String, ByVal codiceRegione As String) As String
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim Cmd As New SqlCommand
        Dim Istat As String = ""
        Dim Risposta As String = ""
        Istat = "Select Top 1 CodIstat FROM Comuni WHERE CodASL=@CodASL And CodReg=@CodReg"


        Try
            cnn.Open()
            Cmd.CommandText = Istat
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = cnn
            Cmd.Parameters.AddWithValue("@CodASL", CodiceASL)
            Cmd.Parameters.AddWithValue("@CodReg", codiceRegione)
            Risposta = Cmd.ExecuteScalar()
        Catch ex As Exception
            Messaggi.Errore("Attenzione!Errore in fase di lettura codici istat", "Messaggio...")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
            Cmd.Dispose() : cnn.Dispose()
        End Try
        Return Risposta
    End Function

    ''' <summary>
    ''' Returns True when at least one BudgetIntegrativo row of the structure has AnnoGestione equal
    ''' to the date's year and a period containing the date, ends included. The comparison uses
    ''' yyyyMMdd text. Errors are swallowed and give False, so position 202 keeps "1".
    ''' </summary>
    Private Function CTRL_BudgetIntegrativo(ByVal DataErogazione As Date) As Boolean
        Dim ctrl As Boolean = False
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim cmd As New SqlCommand
        Dim strSql As String = ""
        Try
            cnn.Open()
            strSql = "Select count(*) From BudgetIntegrativo Where IdProprietario=" & Struttura.IdStruttura & " And AnnoGestione=" & DataErogazione.Year.ToString()
            strSql = strSql & " And '" & DataErogazione.ToString("yyyyMMdd") & "' Between Convert(char(8),DataInizioBudgetIntegrativo,112) And Convert(char(8),DataFineBudgetIntegrativo,112)"
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = strSql
            If cmd.ExecuteScalar() > 0 Then ctrl = True
        Catch ex As Exception
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
        Return ctrl
    End Function

    Private Sub txtAzienda_EditValueChanged(sender As Object, e As EventArgs) Handles txtAzienda.EditValueChanged

    End Sub
End Class
