''' <summary>
''' Lets the user pick a record from the Proprietari table and shows the choice in the txtAzienda
''' editor. Pressing the editor's button builds a SELECT over that table and registers the grid
''' columns, one per field. It then passes the query, a connection string and a layout name to the
''' shared frmGriglia dialog and shows it modally. When the dialog closes, the handler reads the
''' chosen row back from RigaGriglia.
''' </summary>
Public Class frmSelezionaStruttura

    Public Event queryChanged As EventHandler
    

    ''' <summary>
    ''' The column indexes run 0 to 13 in the order the grid will show them, which is not the order
    ''' of the SELECT list. idProprietario is selected first but is registered last, as column 13
    ''' with a width of 0.
    ''' </summary>
    Private Sub txtAzienda_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim query As String = ""
        query = "SELECT [idProprietario],[Codice],[RagioneSociale],[Indirizzo],[Cap],[Localita],[Pr],[PIva],[CFProprietario],[NomeTitolare],[CFTitolare],"
        query += "[CodiceRegione],[CodiceAsl],[CodiceSSA],[TipoProprietario]"
        query += " FROM [Proprietari]"
        AddColumnsGridRicerca(0, "Codice", "Codice", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(1, "RagioneSociale", "RagioneSociale", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(2, "Indirizzo", "Indirizzo", 300, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(3, "Cap", "Cap", 50, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(4, "Località", "Localita", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(5, "Pr", "Pr", 50, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(6, "P. Iva", "PIva", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0)
        AddColumnsGridRicerca(7, "C.F.Struttura", "CFProprietario", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)
        AddColumnsGridRicerca(8, "Nome Titolare", "NomeTitolare", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)
        AddColumnsGridRicerca(9, "Cod.Fisc.Tit.", "CFTitolare", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)
        AddColumnsGridRicerca(10, "C.Reg.", "CodiceRegione", 90, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)
        AddColumnsGridRicerca(11, "Cod.ASL", "CodiceAsl", 90, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)
        AddColumnsGridRicerca(12, "Cod.SSA", "CodiceSSA", 90, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)
        AddColumnsGridRicerca(13, "Id", "idProprietario", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0)


        ' All three frmGriglia settings are assigned before ShowDialog, which blocks until the
        ' dialog closes. RigaGriglia is therefore read only after the user has finished choosing.
        frmGriglia.nomefileVisualizzazione = "lstStrutture"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = query
        frmGriglia.ShowDialog()
        ' A zero in element 0 is taken as "nothing chosen", and the editor keeps its previous Text
        ' and Tag. Integer.Parse throws if that element is not a numeric string.
        If Integer.Parse(RigaGriglia(0)) = 0 Then
        Else
            ' Element 2 becomes the visible text, and the nonzero element 0 is kept in Tag for
            ' later lookups.
            txtAzienda.Text = RigaGriglia(2)
            txtAzienda.Tag = RigaGriglia(0)

        End If
    End Sub
    ''' <summary>
    ''' Loading only sets the prompt label; the selection itself happens only through the button
    ''' click.
    ''' </summary>
    Private Sub frmSelezionaStruttura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl.Text = "Selezionare la struttura "
    End Sub

    Private Sub txtAzienda_EditValueChanged(sender As Object, e As EventArgs) Handles txtAzienda.EditValueChanged

    End Sub
End Class
