' Shows the rows of the Tariffe table in a DevExpress grid and writes user changes straight back
' to the database. The grid is filled when the form is first shown and refilled after each
' deletion. Pressing key value 46 on a focused row asks for confirmation and then deletes that row
' by codesa. Row updates and cell changes write the row's flgval to the matching codesa. Closing
' the form decrements the shared m_ChildFormNumber counter and resets Struttura when it reaches
' zero.
Imports System.Data.SqlClient

Public Class XfrmTariffarioConvenzione

#Region " PRIVATE "

    ''' <summary>
    ''' Rebuilds the grid's data source on each call. Any query or fill error is shown as a message,
    ''' and the grid keeps its previous data.
    ''' </summary>
    Private Sub CaricaGriglia()
        Dim Conn As New SqlConnection(GetConnectionString())
        Dim Str As String = ""

        Str = "Select [codesa],[desesa],[valtar],[flgval]  " & _
            "From [Tariffe] " & _
            "Where codbra<9999"

        Str &= " Order By codesa"

        Try
            Dim Ds As New DataSet
            Dim Dc As New SqlDataAdapter(Str, Conn)

            Dc.Fill(Ds, "griglia")
            gridVista.DataSource = Ds.Tables("griglia")

            ' Expanding every group shows grouped rows without user clicks.
            grdVista.ExpandAllGroups()

        Catch Ex As Exception
            Media.Base.Framework.Messaggi.Errore(Ex.Message, "Attenzione!")
        End Try

    End Sub

#End Region

    Private Sub XfrmTariffarioConvenzione_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the MDI parent is closing, the counter is left untouched. On any other close, the
        ' last open child form (counter reaching 0) replaces Struttura with a new strStruttura.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then
                Struttura = New strStruttura
            End If
        End If
    End Sub

    Private Sub XfrmTariffarioConvenzione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Sub XfrmTariffarioConvenzione_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CaricaGriglia()
    End Sub

    Private Sub gridVista_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridVista.KeyDown
        Dim Connection As New SqlConnection(GetConnectionString)

        If e.KeyValue = 46 Then
            If grdVista.GetFocusedDataRow() Is Nothing Then Return
            ' The indexes follow the SELECT column order, so 1 is desesa and 3 is flgval.
            ' Answering No leaves the row untouched.
            If Media.Base.Framework.Messaggi.SiNo("Vuoi eliminare la riga con ASL " & grdVista.GetFocusedDataRow(1).ToString & " e data " & grdVista.GetFocusedDataRow(3).ToString & " ?", "Messaggio...", MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            Try
                Connection.Open()
                ' Index 0 is codesa. Doubling single quotes keeps a value like O'Neil inside the
                ' SQL literal.
                Dim StrSql As String = "Delete From [Tariffe] Where codesa='" & grdVista.GetFocusedDataRow(0).ToString.Replace("'", "''") & "'"

                EseguiComandoSql(Connection, StrSql, Nothing)

            Catch ex As Exception
                Media.Base.Framework.Messaggi.Errore(ex.Message, "Attenzione!")
            Finally
                If Connection.State = ConnectionState.Open Then
                    Connection.Close()
                End If
            End Try
            ' The grid is reloaded even if the delete failed, so it always reflects the table.
            CaricaGriglia()
        End If
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    Private Sub grdVista_RowUpdated(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles grdVista.RowUpdated
        Dim Connection As New SqlConnection(GetConnectionString)

        ' Negative handles, such as group or new-item rows, have no data row to save.
        If e.RowHandle < 0 Then Return
        If grdVista.GetDataRow(e.RowHandle).Item("codesa").ToString() = "" Then Return
        Dim Flg As Boolean = False
        Try
            Connection.Open()
            Dim Codice As String = grdVista.GetDataRow(e.RowHandle).Item("codesa").ToString()
            ' CBool accepts "True" or "False". An empty or DBNull flgval gives "", which throws
            ' and is reported by the Catch.
            Flg = CBool(grdVista.GetDataRow(e.RowHandle).Item("flgval").ToString())

            ' Concatenating the Boolean writes the text True or False into the quoted literal.
            Dim Str As String = "Update Tariffe Set flgval='" & Flg & "' Where codesa='" & Codice.Replace("'", "''") & "'"

            EseguiComandoSql(Connection, Str, Nothing)

        Catch Ex As Exception
            Media.Base.Framework.Messaggi.Errore("Errore in fase di salvataggio record" & vbCrLf & Ex.Message, "Attenzione!")
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End Try
        ' After saving, focus moves to the next row down.
        grdVista.FocusedRowHandle = e.RowHandle + 1
        grdVista.Focus()
    End Sub

    Private Sub grdVista_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grdVista.CellValueChanged
        Dim Connection As New SqlConnection(GetConnectionString)

        If e.RowHandle < 0 Then Return
        If grdVista.GetDataRow(e.RowHandle).Item("codesa") = "" Then Return
        Dim Flg As Boolean = False
        Try
            Connection.Open()
            Dim Codice As String = grdVista.GetDataRow(e.RowHandle).Item("codesa").ToString()
            Flg = CBool(grdVista.GetDataRow(e.RowHandle).Item("flgval").ToString())

            Dim Str As String = "Update Tariffe Set flgval='" & Flg & "' Where codesa='" & Codice.Replace("'", "''") & "'"

            EseguiComandoSql(Connection, Str, Nothing)

        Catch Ex As Exception
            Media.Base.Framework.Messaggi.Errore("Errore in fase di salvataggio record" & vbCrLf & Ex.Message, "Attenzione!")
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If
        End Try
    End Sub

End Class
