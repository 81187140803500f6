' Drives an annual budget form for one structure: it loads a BudgetAnnuale row by id, steps to the
' previous or next row, and lets the user pick a row from a search grid. Edits to the exam count
' and the three budget amounts are spread over twelve monthly labels, with the rounding remainder
' put on the first month. Two routines query dispensed prescriptions for the chosen year and fill
' per-month and yearly-total labels, one for process state 8 and one for states 3 and 5. Labels
' are looked up by name in Me.Controls, so each prefix-plus-month name must exist as a direct
' child of the form. The shared Struttura value supplies the owner id for every query and is
' replaced when the last child form closes.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports Media.Base.Framework

Partial Public Class XfrmBudgetAnnuali
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Flag True makes the four amount editors read-only and enables the year selector; False does
    ''' the reverse, so the year cannot be changed while the amounts are open for editing.
    ''' </summary>
    Private Sub AbilitaDisabilitaCampi(Flag As Boolean)


        txtNumEsami.Properties.ReadOnly = Flag
        txtBudgetNetto.Properties.ReadOnly = Flag
        txtBudgetLordo.Properties.ReadOnly = Flag
        txtBudgetFRegione.Properties.ReadOnly = Flag
        numAnnoGestione.Enabled = Not Flag

    End Sub

    ''' <summary>
    ''' Cerca_Record with id 0 blanks and reloads the fields only if a row with Id 0 exists, because
    ''' the blanking runs inside the read loop; otherwise the shown values stay. The fields are then
    ''' locked and the toolbar is set from its state string.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click

        Cerca_Record(0, "")
        AbilitaDisabilitaCampi(True)
        SystemaToolBar("11001111")


    End Sub

    ''' <summary>
    ''' The query returns every budget year of the current structure, but the grid only defines the
    ''' three columns with indices 0 to 2.
    ''' </summary>
    Private Sub btnElenco_Click(sender As Object, e As EventArgs) Handles btnElenco.Click
        Dim strSQL As String = ""
        strSQL = "SELECT [id],[idProprietario],[AnnoGestione],[NEsami],[Lordo],[Netto],[FRegione] " &
                       "FROM [BudgetAnnuale] Where IdProprietario=" & Struttura.IdStruttura

        AddColumnsGridRicerca(0, "Anno Gestione", "AnnoGestione", 120, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Num.Esami", "NEsami", 80, DevExpress.Utils.FormatType.Custom, "{0:n0}", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Netto", "Netto", 120, DevExpress.Utils.FormatType.Custom, "{0:c2}", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstICD9"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strSQL
        frmGriglia.ShowDialog()

        ' After the dialog closes, a nonzero first element of RigaGriglia is taken as the id of
        ' the chosen row; zero leaves the current record on screen.
        If RigaGriglia(0) <> 0 Then
            Cerca_Record(RigaGriglia(0), "")
        End If

    End Sub


    ''' <summary>
    ''' For each row that matches, AbblencaCampi runs before LeggiRecord, so when no row has this Id
    ''' the form keeps its previous contents. The wait splash and cursor are restored on both the
    ''' success and the error path.
    ''' </summary>
    Private Sub Cerca_Record(ByVal Id As Long, ByVal Codice As String)

        Dim cnn As New SqlConnection(GetConnectionString())
        Dim cmd As New SqlCommand

        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)

        Me.Cursor = Cursors.WaitCursor
        Try
            cnn.Open()
            Dim rd As SqlDataReader
            Dim strSqlQuery As String
            Dim strWhere As String
            ' For example, Id 42 yields the query "Select * from BudgetAnnuale where Id=42".
            strWhere = "Id=" + Id.ToString
            strSqlQuery = "Select * from BudgetAnnuale where " + strWhere.ToString

            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = strSqlQuery
            rd = cmd.ExecuteReader()
            Do While rd.Read()
                AbblencaCampi()
                LeggiRecord(rd)
            Loop
            rd.Close()
            cnn.Close()
            rd = Nothing
            cnn = Nothing
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(True)
        Catch ex As Exception
            If cnn IsNot Nothing Then cnn.Close()
            Me.Cursor = Cursors.Default
            SplashScreenManager.CloseForm(True)
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Messaggio...")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Azione is spliced in as the comparison operator. For example, id 10 with "&gt;" gives "...
    ''' And Id&gt;10 Order by Id", so TOP 1 is the smallest id above 10. With "&lt;" the order
    ''' becomes descending, so TOP 1 is the largest id below 10. The search is limited to the
    ''' current structure.
    ''' </summary>
    Private Sub Scorri_Tabella(id As Long, Azione As String)
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim cmd As New SqlCommand
        Dim IdPaziente As Long
        Dim strSQL As String = ""

        Try
            cnn.Open()
            strSQL = "Select Top 1 Id from BudgetAnnuale Where idProprietario=" & Struttura.IdStruttura &
                     " And Id" &
                      Azione & id.ToString

            strSQL = strSQL & " Order by Id"

            If Azione = "<" Then
                strSQL = strSQL & " Desc"
            End If

            cmd.CommandText = strSQL
            cmd.CommandType = CommandType.Text
            cmd.Connection = cnn
            ' When no neighbour exists, ExecuteScalar returns Nothing, which converts to 0 here,
            ' so the guard below leaves the current record in place.
            IdPaziente = cmd.ExecuteScalar
            cnn.Close()
            If IdPaziente > 0 Then
                Cerca_Record(IdPaziente, "")
            End If

        Catch ex As Exception
            cnn.Close()
            Messaggi.Errore("Errore in fase di scorrimento record:" & ex.Message, "Messaggio...")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Val turns an empty or non-numeric id label into 0, so stepping forward from a blank form
    ''' lands on the lowest id above zero.
    ''' </summary>
    Private Sub btnScorriAvanti_Click(sender As Object, e As EventArgs) Handles btnScorriAvanti.Click
        Scorri_Tabella(Val(lblId.Text), ">")
    End Sub

    Private Sub btnScorriIndietro_Click(sender As Object, e As EventArgs) Handles btnScorriIndietro.Click
        Scorri_Tabella(Val(lblId.Text), "<")
    End Sub

    ''' <summary>
    ''' m_ChildFormNumber counts open child forms and is not decremented when the MDI parent itself
    ''' is closing. When the count reaches zero, Struttura is replaced with a new instance, dropping
    ''' the selected structure.
    ''' </summary>
    Private Sub XfrmBudgetAnnuali_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then
                Struttura = New strStruttura()
            End If
        End If


    End Sub

    ''' <summary>
    ''' The form is placed at the top-left corner. If the connection test fails, the form closes
    ''' before the structure name is shown.
    ''' </summary>
    Private Sub XfrmBudgetAnnuali_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        If Not TestConnessione() Then
            Me.Close()
            Exit Sub
        End If

        lblStruttura.Text = Struttura.NomeStruttura

    End Sub

    ''' <summary>
    ''' Validated fires after the editor loses focus and passes validation. EditValue is converted
    ''' to Double, and a zero value leaves the month labels unchanged.
    ''' </summary>
    Private Sub txtNumEsami_Validated(sender As Object, e As EventArgs) Handles txtNumEsami.Validated
        SuddivisioneMensileEsami("lbl", txtNumEsami.EditValue)
    End Sub

    ''' <summary>
    ''' The zero check on the text keeps the monthly labels untouched when the amount is cleared to
    ''' zero; SuddivisioneMensile repeats the check on the value.
    ''' </summary>
    Private Sub txtBudgetLordo_Validated(sender As Object, e As EventArgs) Handles txtBudgetLordo.Validated
        If CDec(txtBudgetLordo.Text) <> 0 Then
            SuddivisioneMensile("lblLordo", txtBudgetLordo.EditValue)
        End If
    End Sub

    Private Sub txtBudgetNetto_Validated(sender As Object, e As EventArgs) Handles txtBudgetNetto.Validated
        If CDec(txtBudgetNetto.Text) <> 0 Then
            SuddivisioneMensile("lblNetto", txtBudgetNetto.EditValue)
        End If
    End Sub

    Private Sub txtBudgetFRegione_Validated(sender As Object, e As EventArgs) Handles txtBudgetFRegione.Validated
        If CDec(txtBudgetFRegione.Text) <> 0 Then
            SuddivisioneMensile("lblFRegione", txtBudgetFRegione.EditValue)
        End If
    End Sub

    ''' <summary>
    ''' Splits an amount into twelve equal monthly parts rounded to cents, then rewrites month 1 so
    ''' that the parts add up to the total. For example, 1000 / 12 rounds to 83.33, and 12 × 83.33 =
    ''' 999.96, so month 1 shows 83.33 + 0.04 = 83.37. The labels are named controllo followed by 1
    ''' to 12, for example lblLordo1 to lblLordo12.
    ''' </summary>
    Private Sub SuddivisioneMensile(controllo As String, Valore As Double)
        If Valore = 0 Then
            Exit Sub
        End If

        Dim ValMese = Math.Round(Valore / 12, 2)

        For i = 1 To 12
            Me.Controls(controllo & i.ToString).Text = FormatCurrency(ValMese, 2, TriState.False, TriState.False, TriState.True)
        Next

        ' The remainder Valore minus 12 × ValMese can be negative when the rounding went up, and
        ' month 1 then shows less than the others.
        Me.Controls(controllo & "1").Text = FormatCurrency(ValMese + (Valore - (ValMese * 12)), 2, TriState.False, TriState.False, TriState.True)

    End Sub

    ''' <summary>
    ''' Splits the exam count like SuddivisioneMensile but in whole units. For example, 100 / 12
    ''' rounds to 8, and 12 × 8 = 96, so month 1 shows 8 + 4 = 12.
    ''' </summary>
    Private Sub SuddivisioneMensileEsami(controllo As String, Valore As Double)
        If Valore = 0 Then
            Exit Sub
        End If

        ' Math.Round defaults to rounding halves to even. For example, 30 / 12 = 2.5 becomes 2, so
        ' month 1 shows 2 + 6 = 8. With 66, 5.5 becomes 6 and month 1 shows 6 − 6 = 0.
        Dim ValMese = Math.Round(Valore / 12, 0)

        For i = 1 To 12
            Me.Controls(controllo & i.ToString).Text = FormatNumber(ValMese, 0, TriState.False, TriState.False, TriState.False)
        Next

        Me.Controls(controllo & "1").Text = FormatNumber(ValMese + (Valore - (ValMese * 12)), 0, TriState.False, TriState.False, TriState.False)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The inner subquery builds one row per prescription (Nre), with its item count, its value as
    ''' the sum of price × quantity, and its fixed share and deductible. The outer query sums these
    ''' rows by month of dataSpedizione, and net is gross minus fixed share plus deductible. The
    ''' first pass fills exam count, net and average cost per month. The second pass leaves out Nre
    ''' values starting with '150' and fills the FRegione labels with the gross. The same connection
    ''' object is closed and reopened between the two passes.
    ''' </summary>
    Private Sub CalcolaEsamiEseguiti()


        Dim cnn As New SqlConnection(GetConnectionString())
        Dim cmd As New SqlCommand

        Dim strSqlQuery As String
        strSqlQuery = "Select tmp.MeseCompetenza ,sum(tmp.NumEsami ) as TotEsami,SUM(tmp.Quotafissa) As QtaFissa,SUM(tmp.Franchigia) As Franchigia,sum(tmp.ValoreEsami) As EsamiLordo,(sum(tmp.ValoreEsami)-(SUM(tmp.Quotafissa) +SUM(tmp.Franchigia))) As EsamiNetto"
        strSqlQuery = strSqlQuery & " From(SELECT month(RicetteErogate.dataSpedizione) As MeseCompetenza,RicetteErogate.Nre As Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia,sum(RicetteErogateDett.qtaErogata) as NumEsami, sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata) As ValoreEsami"
        strSqlQuery = strSqlQuery & " From RicetteErogate INNER Join"
        strSqlQuery = strSqlQuery & " RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        strSqlQuery = strSqlQuery & " Where RicetteErogate.IdErogatore=" & Struttura.IdStruttura &
            " And RicetteErogate.StatoProcesso = 8 And RicetteErogateDett.statoPresc = 2 And Year(RicetteErogate.dataSpedizione) = " & numAnnoGestione.Value.ToString()
        strSqlQuery = strSqlQuery & " Group By RicetteErogate.Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia, RicetteErogate.dataSpedizione, RicetteErogateDett.statoPresc) as tmp"
        strSqlQuery = strSqlQuery & " group by tmp.MeseCompetenza  order by tmp.MeseCompetenza"

        Dim totEsami As Double = 0
        Dim netto As Double = 0
        Dim lordo As Double = 0
        Dim totFRegione As Double = 0

        Dim rd As SqlDataReader
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = strSqlQuery
            cmd.CommandType = CommandType.Text
            rd = cmd.ExecuteReader()

            Do While rd.Read()

                ' MONTH() yields 1 to 12, which selects the label; for example, month 3 writes
                ' lblProgEsami3. Months without rows keep whatever text their labels already had.
                Me.Controls("lblProgEsami" + rd("MeseCompetenza").ToString).Text = FormatNumber(rd("TotEsami"), 0, TriState.False, TriState.False, TriState.False)

                Me.Controls("lblProgNetto" + rd("MeseCompetenza").ToString).Text = FormatCurrency(rd("EsamiNetto"), 2, TriState.False, TriState.False, TriState.True)

                ' When a month's count is 0, the gross is divided by 1, so the label shows the
                ' gross itself instead of raising a division error.
                Me.Controls("lblCostoMedio" + rd("MeseCompetenza").ToString).Text = FormatCurrency(rd("EsamiLordo") / IIf(rd("TotEsami") <> 0, rd("TotEsami"), 1), 2, TriState.False, TriState.False, TriState.True)

                totEsami = totEsami + rd("TotEsami")
                netto = netto + rd("EsamiNetto")
                lordo = lordo + rd("EsamiLordo")
            Loop

            rd.Close()
            cnn.Close()
        Catch ex As Exception
            cnn.Close()
            Messaggi.Errore("Errore in fase di calcolo esami eseguiti:" & ex.Message, "Messaggio...")
        End Try

        ' The filter is the same as the first pass except for the extra Nre prefix condition.
        strSqlQuery = "Select tmp.MeseCompetenza ,sum(tmp.NumEsami ) as TotEsami,SUM(tmp.Quotafissa) As QtaFissa,SUM(tmp.Franchigia) As Franchigia,sum(tmp.ValoreEsami) As EsamiLordo,(sum(tmp.ValoreEsami)-(SUM(tmp.Quotafissa) +SUM(tmp.Franchigia))) As EsamiNetto"
        strSqlQuery = strSqlQuery & " From(SELECT month(RicetteErogate.dataSpedizione) As MeseCompetenza,RicetteErogate.Nre As Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia,sum(RicetteErogateDett.qtaErogata) as NumEsami, sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata) As ValoreEsami"
        strSqlQuery = strSqlQuery & " From RicetteErogate INNER Join"
        strSqlQuery = strSqlQuery & " RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        strSqlQuery = strSqlQuery & " Where RicetteErogate.IdErogatore=" & Struttura.IdStruttura &
            " And RicetteErogate.StatoProcesso = 8 And RicetteErogateDett.statoPresc = 2 And Year(RicetteErogate.dataSpedizione) = " & numAnnoGestione.Value.ToString() & " And substring(RicetteErogateDett.Nre,1,3)<>'150'"
        strSqlQuery = strSqlQuery & " Group By RicetteErogate.Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia, RicetteErogate.dataSpedizione, RicetteErogateDett.statoPresc) as tmp"
        strSqlQuery = strSqlQuery & " group by tmp.MeseCompetenza  order by tmp.MeseCompetenza "

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = strSqlQuery
            cmd.CommandType = CommandType.Text
            rd = cmd.ExecuteReader()

            Do While rd.Read()
                Me.Controls("lblProgFRegione" + rd("MeseCompetenza").ToString).Text = FormatCurrency(rd("EsamiLordo"), 2, TriState.False, TriState.False, TriState.True)
                totFRegione = totFRegione + rd("EsamiLordo")
            Loop

            rd.Close()
            cnn.Close()
        Catch ex As Exception
            cnn.Close()
            Messaggi.Errore("Errore in fase di calcolo esami eseguiti:" & ex.Message, "Messaggio...")
        End Try

        ' Totals are built only from the rows read before any exception.
        lblCostoMedioEsame.Text = FormatCurrency(lordo / IIf(totEsami <> 0, totEsami, 1), 2, TriState.False, TriState.False, TriState.True)
        ' The yearly totals are written even if either pass failed, so after an error they reflect
        ' only partial data.
        lblProgTotEsami.Text = FormatNumber(totEsami, 0, TriState.False, TriState.False, TriState.False)
        lblProgTotNetto.Text = FormatCurrency(netto, 2, TriState.False, TriState.False, TriState.True)
        lblProgTotFRegione.Text = FormatCurrency(totFRegione, 2, TriState.False, TriState.False, TriState.True)
    End Sub

    ''' <summary>
    ''' Mirrors CalcolaEsamiEseguiti for process states 3 and 5, writing to the Prev labels and
    ''' computing no average cost. Its first query has no statoPresc condition. Its second query
    ''' groups by month of dataCompilazione while still filtering on the year of dataSpedizione, so
    ''' a prescription compiled in December and sent in the chosen year is counted in month 12.
    ''' </summary>
    Private Sub CalcolaEsamiInCarico()
        Dim cnn As New SqlConnection(GetConnectionString())
        Dim cmd As New SqlCommand

        Dim strSqlQuery As String
        strSqlQuery = "Select tmp.MeseCompetenza ,sum(tmp.NumEsami ) as TotEsami,SUM(tmp.Quotafissa) As QtaFissa,SUM(tmp.Franchigia) As Franchigia,sum(tmp.ValoreEsami) As EsamiLordo,(sum(tmp.ValoreEsami)-(SUM(tmp.Quotafissa) +SUM(tmp.Franchigia))) As EsamiNetto"
        strSqlQuery = strSqlQuery & " From(SELECT month(RicetteErogate.dataSpedizione) As MeseCompetenza,RicetteErogate.Nre As Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia,sum(RicetteErogateDett.qtaErogata) as NumEsami, sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata) As ValoreEsami"
        strSqlQuery = strSqlQuery & " From RicetteErogate INNER Join"
        strSqlQuery = strSqlQuery & " RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        strSqlQuery = strSqlQuery & " Where RicetteErogate.IdErogatore=" & Struttura.IdStruttura &
            " And RicetteErogate.StatoProcesso in(3,5) And Year(RicetteErogate.dataSpedizione) = " & numAnnoGestione.Value.ToString()
        strSqlQuery = strSqlQuery & " Group By RicetteErogate.Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia, RicetteErogate.dataSpedizione) as tmp"
        strSqlQuery = strSqlQuery & " group by tmp.MeseCompetenza  order by tmp.MeseCompetenza"

        Dim totEsami As Double = 0
        Dim netto As Double = 0

        Dim rd As SqlDataReader
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = strSqlQuery
            cmd.CommandType = CommandType.Text
            rd = cmd.ExecuteReader()

            Do While rd.Read()

                Me.Controls("lblProgEsamiPrev" + rd("MeseCompetenza").ToString).Text = FormatNumber(rd("TotEsami"), 0, TriState.False, TriState.False, TriState.False)

                Me.Controls("lblProgNettoPrev" + rd("MeseCompetenza").ToString).Text = FormatCurrency(rd("EsamiNetto"), 2, TriState.False, TriState.False, TriState.True)

                totEsami = totEsami + rd("TotEsami")
                netto = netto + rd("EsamiNetto")
            Loop

            rd.Close()
            cnn.Close()
        Catch ex As Exception
            cnn.Close()
            Messaggi.Errore("Errore in fase di calcolo esami in carico:" & ex.Message, "Messaggio...")
        End Try

        strSqlQuery = "Select tmp.MeseCompetenza ,sum(tmp.NumEsami ) as TotEsami,SUM(tmp.Quotafissa) As QtaFissa,SUM(tmp.Franchigia) As Franchigia,sum(tmp.ValoreEsami) As EsamiLordo,(sum(tmp.ValoreEsami)-(SUM(tmp.Quotafissa) +SUM(tmp.Franchigia))) As EsamiNetto"
        ' The month here comes from dataCompilazione, unlike every other query in this form.
        strSqlQuery = strSqlQuery & " From (SELECT month(RicetteErogate.dataCompilazione) As MeseCompetenza,RicetteErogate.Nre As Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia,sum(RicetteErogateDett.qtaErogata) as NumEsami, sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata) As ValoreEsami"
        strSqlQuery = strSqlQuery & " From RicetteErogate INNER Join"
        strSqlQuery = strSqlQuery & " RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        strSqlQuery = strSqlQuery & " Where RicetteErogate.IdErogatore=" & Struttura.IdStruttura &
            " And RicetteErogate.StatoProcesso in (3,5) And Year(RicetteErogate.dataSpedizione) = " & numAnnoGestione.Value.ToString() & " And substring(RicetteErogateDett.Nre,1,3)<>'150'"
        strSqlQuery = strSqlQuery & " Group By RicetteErogate.Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia, RicetteErogate.dataCompilazione, RicetteErogateDett.statoPresc) as tmp"
        strSqlQuery = strSqlQuery & " group by tmp.MeseCompetenza  order by tmp.MeseCompetenza "

        Dim totFRegione As Double = 0
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = strSqlQuery
            cmd.CommandType = CommandType.Text
            rd = cmd.ExecuteReader()

            Do While rd.Read()
                Me.Controls("lblProgFRegionePrev" + rd("MeseCompetenza").ToString).Text = FormatCurrency(rd("EsamiLordo"), 2, TriState.False, TriState.False, TriState.True)
                totFRegione = totFRegione + rd("EsamiLordo")
            Loop

            rd.Close()
            cnn.Close()
        Catch ex As Exception
            cnn.Close()
            Messaggi.Errore("Errore in fase di calcolo esami in carico:" & ex.Message, "Messaggio...")
        End Try



        ' As in CalcolaEsamiEseguiti, the totals are written after both passes whatever their
        ' outcome.
        lblProgTotEsamiPrev.Text = FormatNumber(totEsami, 0, TriState.False, TriState.False, TriState.False)
        lblProgTotNettoPrev.Text = FormatCurrency(netto, 2, TriState.False, TriState.False, TriState.True)
        lblProgTotFRegionePrev.Text = FormatCurrency(totFRegione, 2, TriState.False, TriState.False, TriState.True)

    End Sub

    ''' <summary>
    ''' InitData runs once the form is first displayed. Any exception it raises is discarded without
    ''' a message, so the form stays open in whatever state InitData left it.
    ''' </summary>
    Private Sub XfrmBudgetAnnuali_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try

            InitData()
        Catch ex As Exception

        End Try

    End Sub


End Class
