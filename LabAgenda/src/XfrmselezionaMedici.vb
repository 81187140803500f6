''' <summary>
''' Lets the user check doctors of the current structure and turns the checked ones into a
''' comma-separated ID string in FiltroMediciSelezionati. On load, CaricaLista fills the checked
''' list from MediciStruttura filtered by IdStruttura, plus an extra row with IdMedico 0. The OK
''' handler reads the check states, writes the filter, and closes with DialogResult.OK. Select-all
''' and deselect-all only change check states, so nothing is stored until OK is pressed.
''' </summary>
Public Class XfrmselezionaMedici
    Private Sub CaricaLista()
        Dim m_Conn As New SqlClient.SqlConnection(GetConnectionString)
        Dim sSql As String = ""
        Dim mAdapter As SqlClient.SqlDataAdapter
        Dim ds As New DataSet

        Try
            m_Conn.Open()
            ' The union adds a placeholder row with IdMedico 0. ORDER BY sorts the whole union, so
            ' where the placeholder lands depends on how '+++' sorts against the names.
            sSql = "Select 0 as IdMedico,'+++ Nessun Medico Selezionato' As Nominativo Union All Select idMedico ,Nominativo from MediciStruttura Where IdStruttura=@IdStruttura"
            sSql = sSql & " order by Nominativo"
            mAdapter = New SqlClient.SqlDataAdapter(sSql, m_Conn)
            mAdapter.SelectCommand.Parameters.AddWithValue("@IdStruttura", IdStruttura)
            mAdapter.Fill(ds, "Medici")
            With lstMedici
                .DataSource = ds.Tables("Medici")
                .DisplayMember = "Nominativo"
                .ValueMember = "IdMedico"
            End With
        Catch ex As Exception
            ' A failed load disables OK, so the filter cannot be written from an empty or partial
            ' list.
            btnOk.Enabled = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            If m_Conn.State = ConnectionState.Open Then m_Conn.Close()
            m_Conn = Nothing
        End Try
    End Sub
    Private Sub XfrmselezionaMedici_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaLista()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        FiltroMediciSelezionati = ""
        For i As Integer = 0 To lstMedici.ItemCount - 1
            If lstMedici.GetItemChecked(i) Then
                FiltroMediciSelezionati = FiltroMediciSelezionati & lstMedici.GetItemValue(i).ToString & ","
            End If
        Next
        If FiltroMediciSelezionati.Length > 0 Then
            ' Drops the trailing comma. For example, checked values 3 and 7 build "3,7," and
            ' become "3,7". With nothing checked, the filter stays empty.
            FiltroMediciSelezionati = Mid(FiltroMediciSelezionati, 1, FiltroMediciSelezionati.Length - 1)
        End If

        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnSelezionaTutto_Click(sender As Object, e As EventArgs) Handles btnSelezionaTutto.Click
        ' Starts at index 1, so the first displayed row stays unchecked.
        For i As Integer = 1 To lstMedici.ItemCount - 1
            lstMedici.SetItemCheckState(i, CheckState.Checked)
        Next
    End Sub

    Private Sub btnDeselezionaTutto_Click(sender As Object, e As EventArgs) Handles btnDeselezionaTutto.Click
        For i As Integer = 0 To lstMedici.ItemCount - 1
            lstMedici.SetItemCheckState(i, CheckState.Unchecked)
        Next
    End Sub
End Class
