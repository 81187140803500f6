' Shows, for the current facility and management year, the planned annual budget next to the exams
' actually dispensed, month by month. When the form is shown, LeggiBudgetAnnuale fills the annual
' budget labels from BudgetAnnuale. CalcolaEsamiEseguiti then runs two monthly queries over
' dispensed prescriptions and writes counts, gross, net and regional amounts into per-month labels
' and yearly totals. Both methods read the shared Struttura.IdStruttura and AnnoGestione values
' and GetConnectionString, and open and close their own connection.
Imports System.Data.SqlClient
#Region "**************************    Imports  Generati         ***************************"
Imports System
Imports System.Linq


Imports System.ServiceModel

#End Region

Public Class XfrmVisualizzaBudget
    ''' <summary>
    ''' Runs two passes on one connection and command. The first fills the count, gross, net and
    ''' average-cost labels for each month. The second, over a narrower set of prescriptions, fills
    ''' the F/Regione labels. The yearly totals are written only after both passes have finished.
    ''' </summary>
    Private Sub CalcolaEsamiEseguiti()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Esami da Prescrizioni Eseguiti nell'anno di gestione Totale da Regione
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim ConnessioneDB As New SqlConnection(GetConnectionString)
        Dim ComandoDB As New SqlCommand
        Dim myReader As SqlDataReader
        Dim Condizione As String

        ' These accumulators add up the monthly rows for the totals at the end. TotLordo has no
        ' initializer but, as a Double, it also starts at 0.
        Dim TotEsami As Double = 0
        Dim TotNetto As Double = 0
        Dim TotLordo As Double
        Dim FRegione As Double = 0

        ' The inner query makes one row per prescription, so quotaFissa and Franchigia are
        ' subtracted once per prescription, not once per detail line. Example: details of qty 1 at
        ' 10 and qty 2 at 5, with quotaFissa 3 and Franchigia 2, give NumEsami 3, gross 20 and net
        ' 20-(3+2)=15 for that month.
        Condizione = "Select tmp.MeseCompetenza ,sum(tmp.NumEsami ) as TotEsami,SUM(tmp.Quotafissa) As QtaFissa,SUM(tmp.Franchigia) As Franchigia,sum(tmp.ValoreEsami) As EsamiLordo,(sum(tmp.ValoreEsami)-(SUM(tmp.Quotafissa) +SUM(tmp.Franchigia))) As EsamiNetto"
        Condizione = Condizione & " From("
        Condizione = Condizione & "SELECT month(RicetteErogate.dataSpedizione) As MeseCompetenza,RicetteErogate.Nre As Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia,sum(RicetteErogateDett.qtaErogata) as NumEsami, sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata) As ValoreEsami"
        Condizione = Condizione & " From RicetteErogate INNER Join"
        Condizione = Condizione & " RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        ' The month and the year filter both come from dataSpedizione. Only detail lines with
        ' statoPresc 2 count toward the quantity and value.
        Condizione = Condizione & " Where RicetteErogate.IdErogatore=@IdErogatore And RicetteErogate.StatoProcesso = 8 And RicetteErogateDett.statoPresc = 2 And Year(RicetteErogate.dataSpedizione) = @AnnoGestione"
        Condizione = Condizione & " Group By RicetteErogate.Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia, RicetteErogate.dataSpedizione, RicetteErogateDett.statoPresc) as tmp"
        Condizione = Condizione & " group by tmp.MeseCompetenza  order by tmp.MeseCompetenza "

        ' The parameters are added once. The second query reuses this same command, so these
        ' values apply to it too.
        ComandoDB.Parameters.AddWithValue("@IdErogatore", Struttura.IdStruttura)
        ComandoDB.Parameters.AddWithValue("@AnnoGestione", AnnoGestione)

        Try

            ConnessioneDB.Open()

            With ComandoDB
                .Connection = ConnessioneDB
                .CommandText = Condizione
                .CommandType = CommandType.Text
                myReader = .ExecuteReader
                With myReader
                    Do While .Read
                        ' Each row picks bridator label by name plus the month number 1 to 12, so the
                        ' designer names lblProgEsami1 to lblProgEsami12 must stay as they are. A
                        ' month with no rows keeps a blank label. Any exception ends the loop
                        ' silently, and later months stay blank.
                        Me.Controls("lblProgEsami" & myReader("MeseCompetenza").ToString).Text = FormatNumber(myReader("TotEsami"), 0, TriState.False, TriState.False, TriState.False)
                        Me.Controls("lblProgLordo" & myReader("MeseCompetenza").ToString).Text = FormatCurrency(myReader("EsamiLordo"), 2, TriState.False, TriState.False, TriState.True)
                        Me.Controls("lblProgNetto" & myReader("MeseCompetenza").ToString).Text = FormatCurrency(myReader("EsamiNetto"), 2, TriState.False, TriState.False, TriState.True)
                        ' Average cost is gross divided by exams. For example, 250 over 50 exams
                        ' gives 5.00. A month with zero exams divides by 1, so the gross itself is
                        ' shown.
                        Me.Controls("lblCostoMedio" & myReader("MeseCompetenza").ToString).Text = FormatCurrency(myReader("EsamiLordo") / IIf(myReader("TotEsami") <> 0, myReader("TotEsami"), 1), 2, TriState.False, TriState.False, TriState.True)
                        ' The totals come from the month rows, so a month that is missing from the
                        ' result adds nothing.
                        TotEsami = TotEsami + myReader("TotEsami")
                        TotNetto = TotNetto + myReader("EsamiNetto")
                        TotLordo = TotLordo + myReader("EsamiLordo")
                    Loop
                End With
                myReader.Close()
                ConnessioneDB.Close()
            End With
        Catch ex As Exception

        Finally
            If myReader IsNot Nothing Then myReader.Close()
            ConnessioneDB.Close()
        End Try

        Condizione = "Select tmp.MeseCompetenza ,sum(tmp.NumEsami ) as TotEsami,SUM(tmp.Quotafissa) As QtaFissa,SUM(tmp.Franchigia) As Franchigia,sum(tmp.ValoreEsami) As EsamiLordo,(sum(tmp.ValoreEsami)-(SUM(tmp.Quotafissa) +SUM(tmp.Franchigia))) As EsamiNetto"
        Condizione = Condizione & " From("
        Condizione = Condizione & "SELECT month(RicetteErogate.dataSpedizione) As MeseCompetenza,RicetteErogate.Nre As Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia,sum(RicetteErogateDett.qtaErogata) as NumEsami, sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata) As ValoreEsami"
        Condizione = Condizione & " From RicetteErogate INNER Join"
        Condizione = Condizione & " RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        ' This query is the same as the first except that it drops prescriptions whose Nre starts
        ' with '150'. Bridator gross value fills the F/Regione column.
        Condizione = Condizione & " Where RicetteErogate.IdErogatore=@IdErogatore And RicetteErogate.StatoProcesso = 8 And RicetteErogateDett.statoPresc = 2 And Year(RicetteErogate.dataSpedizione) = @AnnoGestione And substring(RicetteErogateDett.Nre,1,3)<>'150'"
        Condizione = Condizione & " Group By RicetteErogate.Nre, RicetteErogate.quotaFissa, RicetteErogate.Franchigia, RicetteErogate.dataSpedizione, RicetteErogateDett.statoPresc) as tmp"
        Condizione = Condizione & " group by tmp.MeseCompetenza  order by tmp.MeseCompetenza "

        Try
            ' The same connection object is reopened here after the Finally above closed it. The
            ' command still carries both parameters.
            ConnessioneDB.Open()

            With ComandoDB
                .Connection = ConnessioneDB
                .CommandText = Condizione
                .CommandType = CommandType.Text
                myReader = .ExecuteReader

                With myReader
                    Do While .Read
                        Me.Controls("lblProgFRegione" & myReader("MeseCompetenza").ToString).Text = FormatCurrency(myReader("EsamiLordo"), 2, TriState.False, TriState.False, TriState.True)
                        ' FRegione sums the gross of this narrower query across months and feeds
                        ' lblProgTotFRegione.
                        FRegione = FRegione + myReader("EsamiLordo")
                    Loop
                End With

                myReader.Close()
                ConnessioneDB.Close()
            End With
        Catch ex As Exception
            ' Unlike the first pass, a failure here is shown to the user. The loop still stops at
            ' the first error.
            MessageBox.Show(ex.Message)
        End Try

        ' Totals are written even if a pass failed, using whatever had been added up so far.
        ' Example: 1200 gross over 300 exams gives an average of 4.00. Zero exams divides by 1.
        lblCostoMedioEsame.Text = FormatCurrency(TotLordo / IIf(TotEsami <> 0, TotEsami, 1), 2, TriState.False, TriState.False, TriState.True)
        ' Counts use GroupDigits False, so 1234 shows as 1234. Currency values group their digits
        ' and keep 2 decimals.
        lblProgTotEsami.Text = FormatNumber(TotEsami, 0, TriState.False, TriState.False, TriState.False)
        lblProgTotLordo.Text = FormatCurrency(TotLordo, 2, TriState.False, TriState.False, TriState.True)
        lblProgTotNetto.Text = FormatCurrency(TotNetto, 2, TriState.False, TriState.False, TriState.True)
        lblProgTotFRegione.Text = FormatCurrency(FRegione, 2, TriState.False, TriState.False, TriState.True)
    End Sub

    ''' <summary>
    ''' Closes the form when TestConnessione reports failure. The facility name label is set on the
    ''' next line in any case.
    ''' </summary>
    Private Sub XfrmVisualizzaBudget_Load(sender As Object, e As EventArgs) Handles Me.Load
        If TestConnessione() = False Then
            Me.Close()
        End If

        lblNomeStruttura.Text = Struttura.NomeStruttura
    End Sub

    ''' <summary>
    ''' Copies the NEsami, Lordo, Netto and FRegione columns of BudgetAnnuale for this facility and
    ''' year straight into the labels, with no formatting. ISNULL turns missing values into 0. If
    ''' several rows match, the last one read stays on screen. If no row matches, the labels keep
    ''' their previous text. Returns 0 when the query throws, and the Shown handler ignores the
    ''' result.
    ''' </summary>
    Private Function LeggiBudgetAnnuale() As Double
        Dim ConnessioneDB As New SqlConnection(GetConnectionString)
        Dim ComandoDB As New SqlCommand
        Dim myReader As SqlDataReader
        Dim Condizione As String

        Condizione = "Select isnull(NEsami,0) as NEsami,isnull(Lordo,0) as Lordo,isnull(Netto,0) as Netto,isnull(FRegione,0) as FRegione From [BudgetAnnuale]"
        Condizione = Condizione & " Where IdProprietario=@IdProprietario"
        Condizione = Condizione & " And AnnoGestione=@AnnoGestione"

        ComandoDB.Parameters.AddWithValue("@IdProprietario", Struttura.IdStruttura)
        ComandoDB.Parameters.AddWithValue("@AnnoGestione", AnnoGestione)

        Try

            ConnessioneDB.Open()

            With ComandoDB
                .Connection = ConnessioneDB
                .CommandText = Condizione
                .CommandType = CommandType.Text
                myReader = .ExecuteReader
                With myReader
                    Do While .Read
                        lblTotAnnoEsami.Text = myReader("NEsami")
                        lblTotAnnoLordo.Text = myReader("Lordo")
                        lblTotAnnoNetto.Text = myReader("Netto")
                        lblTotAnnoFRegione.Text = myReader("FRegione")

                    Loop
                End With
                myReader.Close()
                ConnessioneDB.Close()
            End With
        Catch ex As Exception
            Return 0
        End Try

    End Function

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs once the form is visible. It shows the year and loads the budget before the executed
    ''' exams. Any exception that escapes either method is swallowed here, leaving whatever labels
    ''' were already filled.
    ''' </summary>
    Private Sub XfrmVisualizzaBudget_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            lblAnno.Text = AnnoGestione
            LeggiBudgetAnnuale()
            CalcolaEsamiEseguiti()
        Catch ex As Exception

        End Try

    End Sub
End Class
