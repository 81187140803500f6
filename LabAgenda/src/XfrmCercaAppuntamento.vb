' Lists appointments from Appuntamenti, joined to MediciStruttura for the doctor's name, in a
' grid. The query keeps appointments from the chosen date onward, limits them to one doctor when
' Privato.IdMedico is nonzero, and matches subjects by prefix when filter text is present. The
' grid reloads when the form is shown, on search, and after the date or filter is validated.
Imports System.Data.SqlClient

Public Class XfrmCercaAppuntamento
    Private Sub CaricaGriglia()
        Dim conn As New SqlConnection(Privato.GetConnectionString())
        Dim strSQL As String = ""
        Dim ds As DataSet

        strSQL = "SELECT ID, UserId, Soggetto, Descrizione, Location, StartTime," _
            + "convert(char(5),StartTime,108) as OraAppuntamento, MediciStruttura.Nominativo as Medico FROM Appuntamenti"
        strSQL += " INNER JOIN MediciStruttura ON Appuntamenti.UserId = MediciStruttura.idMedico"
        ' Both sides are yyyyMMdd text, so string order matches calendar order and time of day is
        ' ignored.
        strSQL += " Where convert(char(8),StartTime,112)>='" & txtData.DateTime.ToString("yyyyMMdd") & "'"
        If Privato.IdMedico <> 0 Then
            strSQL += " And Appuntamenti.UserId=" & Privato.IdMedico.ToString
        End If
        If txtFiltro.Text.Length > 0 Then
            strSQL += " And Soggetto Like @Filtro"
        End If

        Try
            ds = New DataSet
            Dim adpt As New SqlDataAdapter(strSQL, conn)
            If txtFiltro.Text.Length > 0 Then
                ' The trailing % turns Like into a prefix match; this parameter is added under the
                ' same condition that appended @Filtro.
                adpt.SelectCommand.Parameters.AddWithValue("@Filtro", txtFiltro.Text & "%")
            End If
            adpt.Fill(ds, "griglia")
            gridVista.DataSource = ds.Tables("griglia")

        Catch EX As Exception
            ' On failure the grid keeps whatever it showed before.
            MsgBox(EX.Message)
        End Try
    End Sub

    Private Sub XfrmCercaAppuntamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs before Shown, so the first fetch starts from today.
        txtData.DateTime = DateTime.Now
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub XfrmCercaAppuntamento_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        CaricaGriglia()
    End Sub

    Private Sub txtData_Validated(sender As Object, e As EventArgs) Handles txtData.Validated
        CaricaGriglia()
    End Sub

    Private Sub btnCerca_Click(sender As Object, e As EventArgs) Handles btnCerca.Click
        CaricaGriglia()
    End Sub

    Private Sub txtFiltro_Validated(sender As Object, e As EventArgs) Handles txtFiltro.Validated
        CaricaGriglia()
    End Sub
End Class
