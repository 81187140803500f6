' Replaces the SQL Server Tariffe table with the rows of the Tariffe table in an Access .mdb file
' the user picks. The file button fills the path box, and the import button checks that box before
' calling ImportaTabella. ImportaTabella counts the source rows to size the progress bar, then
' deletes and reinserts every row in one SQL transaction, writing a log header to a temp file.
' Load closes the form when the connection test fails, and closing lowers a shared child-form
' counter and clears Struttura at zero.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports Media.Base.Framework

Public Class XfrmImportAccess

    Dim cn As New SqlConnection(GetConnectionString)
    '
    Private Sub txtNomeFile_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtNomeFile.ButtonClick

        ' RestoreDirectory puts the process current directory back after the dialog closes, and
        ' FilterIndex 1 shows the .mdb filter first.
        Dim fd As New OpenFileDialog
        fd.InitialDirectory = "c:\"
        fd.Filter = "Access files (*.mdb)|*.mdb|All files (*.*)|*.*"
        fd.FilterIndex = 1
        fd.RestoreDirectory = True

        ' The text box changes only on OK, so cancelling keeps the previously chosen path.
        If (fd.ShowDialog() = DialogResult.OK) Then

            Try
                txtNomeFile.Text = fd.FileName
            Catch ex As Exception
                Errore("Impossibile leggere il file dal disco. : " & ex.Message, "Attenzione!")
            Finally

            End Try

        End If
    End Sub
    '
    Private Sub XfrmImportAccess_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the MDI parent is closing, the counter is left as it is, so only children closed on
        ' their own lower it.
        If e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        m_ChildFormNumber = m_ChildFormNumber - 1
        ' When the last child form closes, the shared Struttura is released.
        If m_ChildFormNumber = 0 Then
            Struttura = Nothing
            Exit Sub
        End If
    End Sub
    '
    Private Sub XfrmImportAccess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Top = 0
        Me.Left = 0
        ' The form closes at once if TestConnessione fails, so no import can start without a
        ' database connection.
        If Not TestConnessione() Then Me.Close() : Exit Sub

    End Sub

#Region "Bottoni"
    '
    Private Sub btnImportaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportaFile.Click

        Dim qy As String = ""

        ' A path of only spaces counts as missing; messages collect in qy so more checks could add
        ' lines to the same warning.
        If txtNomeFile.Text.Trim = "" Then qy = qy & "Manca file access" & vbCrLf

        If qy.Trim <> "" Then
            Critico("Attenzione!" & vbCrLf & qy, "Messaggio...")
            Exit Sub
        Else
            ImportaTabella()
        End If

        ' Runs after ImportaTabella returns on success or on a handled failure, since
        ' ImportaTabella catches its own errors, and passes 0 to ImpostaprgBar.
        ImpostaprgBar(0)

    End Sub
    '
    Private Sub ImportaTabella()

        Dim qs As String = ""
        Dim Contatore As Long = 0


        Dim cnOLE As New OleDb.OleDbConnection(GetConnectionStringJet(txtNomeFile.Text))
        Dim cnSql As New SqlConnection(GetConnectionString)
        Dim cmd As New OleDb.OleDbCommand("Select * from [Tariffe]")
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim tr As SqlTransaction = Nothing

        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Me.Cursor = Cursors.WaitCursor

        'inizializzo progress status baar
        Try
            cnOLE.Open()
            ' The row count sizes the progress bar so each PerformStep in the read loop matches
            ' one source row; if this fails, the method exits before the log file is created or
            ' SQL Server is touched.
            ImpostaprgBar(CInt(EseguiScalarOleDb(cnOLE, "Select Count (*) From [Tariffe] ")))
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(False)
            cnSql.Dispose()
            Errore("Errore in fase di importazione tariffe ! " & ex.Message, "Attenzione!")
            Exit Sub
        Finally
            ' cnOLE is disposed in both paths; the reader later uses its own connection, cnAgg.
            cnOLE.Dispose()
        End Try
        Me.Refresh()

        'Creo file di log
        Dim percorsoFileLog As String = PercorsoTmp & "Import_Tariffe_" & Date.Today.ToString("ddMMyyyy") & "_LogFile.txt"
        ' Uses bridator own connection for the reader because cnOLE was closed after the count.
        Using cnAgg As New OleDb.OleDbConnection(GetConnectionStringJet(txtNomeFile.Text))

            ' File.CreateText overwrites an existing file, so a second import on the same day
            ' replaces that day's log.
            Using writer As StreamWriter = File.CreateText(percorsoFileLog)
                Try
                    '
                    cnSql.Open()
                    cnAgg.Open()
                    cmd.Connection = cnAgg
                    rs = cmd.ExecuteReader


                    ' Runs only after the Access reader is open, so an unreadable Access file
                    ' fails before any SQL Server rows are removed. A later exception rolls back
                    ' the delete and any rows already inserted.
                    tr = cnSql.BeginTransaction()
                    Using cmdDel As New SqlCommand("Delete From Tariffe;", cnSql, tr)
                        cmdDel.ExecuteNonQuery()
                    End Using

                    Do While rs.Read

                        ' One step per row read, matching the maximum set from the count.
                        frmInizio.stsProgressBar.PerformStep()

                        ' TariffaEsame is reused for every row, but each field is set in both
                        ' branches, so no value carries over from the previous row.
                        With TariffaEsame
                            If Not IsDBNull(rs!codesa) Then
                                .codesame = rs!codesa.ToString.Trim
                            Else
                                .codesame = ""
                            End If
                            If Not IsDBNull(rs!desesa) Then
                                .desesame = rs!desesa.ToString.Trim
                            Else
                                .desesame = ""
                            End If
                            If Not IsDBNull(rs!valtar) Then
                                .valoreesame = rs!valtar
                            Else
                                .valoreesame = 0
                            End If
                            If Not IsDBNull(rs!camnot) Then
                                .noteesame = rs!camnot.ToString.Trim
                            Else
                                .noteesame = ""
                            End If
                            If Not IsDBNull(rs!flgval) Then
                                .flgvalore = rs!flgval
                            Else
                                .flgvalore = 0
                            End If
                            If Not IsDBNull(rs!codbra) Then
                                ' codbra goes through CInt on its trimmed text, so a non-numeric
                                ' code throws and the whole import rolls back.
                                .codbranca = CInt(rs!codbra.ToString.Trim)
                            Else
                                .codbranca = 0
                            End If
                            If Not IsDBNull(rs!typesa) Then
                                .TipoEsame = rs!typesa
                            Else
                                .TipoEsame = ""
                            End If
                            If Not IsDBNull(rs!grpesa) Then
                                .GruppoEsame = rs!grpesa
                            Else
                                .GruppoEsame = ""
                            End If
                            If Not IsDBNull(rs!oldesa) Then
                                .codEsameNazionale = rs!oldesa
                            Else
                                .codEsameNazionale = ""
                            End If

                            SplashScreenManager.Default.SetWaitFormDescription("Sto importando il tariffario")
                            Contatore = Contatore + 1

                            ' Codes are dotted by length: "1234" becomes "12.34", "123" becomes
                            ' "12.3", and "12345" becomes "12.345" and then "12.34.5"; other
                            ' lengths stay as read.
                            Select Case TariffaEsame.codesame.Length
                                Case 3, 4
                                    TariffaEsame.codesame = TariffaEsame.codesame.Insert(2, ".")
                                Case 5
                                    TariffaEsame.codesame = TariffaEsame.codesame.Insert(2, ".")
                                    TariffaEsame.codesame = TariffaEsame.codesame.Insert(5, ".")
                            End Select

                            ' The header is written just before the first row, so an empty Access
                            ' table leaves the log file empty.
                            If Contatore = 1 Then
                                writer.WriteLine("Log per importazione file access: " & txtNomeFile.Text)
                                writer.WriteLine("Import effettuato in data: " & FormatDateTime(Now, DateFormat.ShortDate) & " alle ore:" & FormatDateTime(Now, DateFormat.ShortTime))
                                writer.WriteLine("")
                            End If

                            'Scrivo sul database
                            qs = "INSERT INTO [Tariffe](" & _
                                "[codesa],[desesa],[valtar],[camnot],[flgval],[codbra],[TYPESA],[grpesa],[codesanazionale]" & _
                                ") VALUES(@codesa,@desesa,@valtar,@camnot,@flgval,@codbra,@typesa,@grpesa,@codesanazionale)"

                            ' Each insert joins the transaction tr, so it is undone together with
                            ' the delete if a later row fails.
                            Using cmdIns As New SqlCommand(qs, cnSql, tr)
                                cmdIns.Parameters.AddWithValue("@codesa", TariffaEsame.codesame)
                                cmdIns.Parameters.AddWithValue("@desesa", TariffaEsame.desesame)
                                ' The numeric value goes through its string form and
                                ' ScriviDecimale before it is bound.
                                cmdIns.Parameters.AddWithValue("@valtar", ScriviDecimale(CStr(TariffaEsame.valoreesame)))
                                cmdIns.Parameters.AddWithValue("@camnot", TariffaEsame.noteesame)
                                ' Abs turns a negative flag into its positive value, for example
                                ' -1 becomes 1.
                                cmdIns.Parameters.AddWithValue("@flgval", Math.Abs(TariffaEsame.flgvalore))
                                cmdIns.Parameters.AddWithValue("@codbra", TariffaEsame.codbranca.ToString)
                                cmdIns.Parameters.AddWithValue("@typesa", TariffaEsame.TipoEsame)
                                cmdIns.Parameters.AddWithValue("@grpesa", TariffaEsame.GruppoEsame)
                                cmdIns.Parameters.AddWithValue("@codesanazionale", TariffaEsame.codEsameNazionale)
                                cmdIns.ExecuteNonQuery()
                            End Using
                        End With

                    Loop

                    rs.Dispose()

                    ' Runs after all inserts and inside the same transaction, so rows with
                    ' national code '89.01' get branch 26 only when the whole import commits.
                    qs = "Update Tariffe Set codbra=26 where codesanazionale='89.01'"
                    Using cmdUpd As New SqlCommand(qs, cnSql, tr)
                        cmdUpd.ExecuteNonQuery()
                    End Using
                    ' Only here do the delete, the inserts and the update become permanent.
                    tr.Commit()

                    cnSql.Close()

                    cmd.Dispose()

                    Me.Cursor = Cursors.Default
                    SplashScreenManager.CloseForm(False)

                    Info("Tariffe importate con successo.! ", "Avviso")

                Catch ex As Exception
                    ' First shows the last SQL text built, which points to the failing insert or
                    ' the final update, then the exception message.
                    Errore(qs, "Attenzione")
                    '
                    Me.Cursor = Cursors.Default
                    SplashScreenManager.CloseForm(False)
                    '
                    Errore("Errore in fase di importazione tariffe ! " & ex.Message, "Attenzione!")
                Finally
                    ' Disposing a transaction that was never committed rolls it back, which undoes
                    ' the delete and any rows already inserted.
                    If rs IsNot Nothing Then rs.Dispose()
                    If tr IsNot Nothing Then tr.Dispose()
                    cnSql.Dispose()
                End Try
            End Using
        End Using

    End Sub
    '
#End Region

    Private Sub azzeraForm()
        ' Clears only the path box.
        txtNomeFile.Text = ""
    End Sub
    '
    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        ' Closing runs the FormClosing handler, which updates the shared child-form counter.
        Me.Close()
    End Sub
    '
    Private Function CalcolaProgressivo()
        '----------------------------------------------------------
        'Calcolo il progressivo annuale della fattura con 2 cifre
        '----------------------------------------------------------
        Dim qy As String
        ' Gets the highest numeric numDocumento in spese for the management year AnnoGestione and
        ' the structure's VAT number; isnull makes a year with no documents give 0.
        Dim Progr As Long = 0
        '
        Dim cnSql As New SqlConnection(GetConnectionString)
        '
        Try
            cnSql.Open()
            qy = "Select isnull(max(cast(numDocumento as int)),0) from spese where year(DataEmissione)=@anno And pIva=@piva"
            Using cmdProgr As New SqlCommand(qy, cnSql)
                cmdProgr.Parameters.AddWithValue("@anno", AnnoGestione)
                ' Appending "" yields a string even when PIvaStruttura is Nothing.
                cmdProgr.Parameters.AddWithValue("@piva", Struttura.PIvaStruttura & "")
                Progr = CLng(cmdProgr.ExecuteScalar())
            End Using
            cnSql.Close()
            '
            Return Progr
            '
        Catch ex As Exception
            ' Any failure, including a numDocumento that cannot be cast to int, returns 0, the
            ' same value as a year with no documents.
            Return 0
        End Try
    End Function

End Class
