Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports Media.Base.Framework

Partial Public Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controlli e letture"

    Private Function CTRL_EsistenzaRicetta() As Boolean
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cls As New ClsRicette
        Try
            cn.Open()
            Return cls.CTRL_Esistenza_Ricetta(txtPrecodiceRicetta.Text & txtNumRicetta.Text, cn, Nothing) > 0
        Catch ex As Exception
            Return False
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' The code is passed as a parameter. No match and a null description both give an empty
    ''' string. After an error, a message is shown and an empty string is also returned.
    ''' </summary>
    Private Function LeggiDiagnosi(ByVal Codice As String) As String
        Dim cn As New SqlConnection(GetConnectionString)
        Dim scm As New SqlCommand("SELECT descrizione from [codici_ICD9] Where Codice=@Codice", cn)
        Dim des As String = ""
        scm.Parameters.AddWithValue("@Codice", Codice)
        Try
            cn.Open()
            des = ValoreCampo(Of String).Value(scm.ExecuteScalar, "")
        Catch ex As Exception
            Messaggi.Critico("Errore in fase di lettura diagnosi", "Messaggio...")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return des
    End Function

    ''' <summary>
    ''' No budget row makes ExecuteScalar return Nothing, which becomes 0, and isnull turns a null
    ''' Lordo into 0 as well. Errors return 0 with no message. Val turns a non-numeric AnnoGestione
    ''' into 0, which matches no row.
    ''' </summary>
    Private Function LeggiBudgetAnnuale() As Double
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select isnull(Lordo,0) From [BudgetAnnuale] Where IdProprietario=@IdProprietario And AnnoGestione=@AnnoGestione", cn)
        cmd.Parameters.AddWithValue("@IdProprietario", Struttura.IdStruttura)
        cmd.Parameters.AddWithValue("@AnnoGestione", Val(AnnoGestione))
        Try
            cn.Open()
            Return ValoreCampo(Of Double).Value(cmd.ExecuteScalar, 0)
        Catch ex As Exception
            Return 0
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Importo delle prestazioni della struttura nell'anno di gestione con statoPresc fino a Stato
    ''' (1 in carico, 2 erogate). Con Regione=0 le ricette '150' restano fuori, come nel budget annuale.
    ''' </summary>
    Private Function CalcoloBudget(ByVal Regione As Integer, ByVal Stato As Integer) As Double
        Dim cn As New SqlConnection(GetConnectionString)
        ' Detail rows join to their header on Nre and are filtered by the structure as IdErogatore
        ' and by the year of dataSpedizione. The test statoPresc<=@Stato means Stato=2 counts
        ' states 1 and 2 and any lower value. A null statoPresc never passes that test.
        Dim sql As String = "Select isnull(sum(RicetteErogateDett.prezzo*RicetteErogateDett.qtaErogata),0) From RicetteErogate INNER Join RicetteErogateDett On RicetteErogate.Nre = RicetteErogateDett.Nre"
        sql &= " Where RicetteErogate.IdErogatore=@IdErogatore And RicetteErogateDett.statoPresc<=@Stato And Year(RicetteErogate.dataSpedizione)=@Anno"
        ' Only a Regione of 0 adds this filter. Any other value includes the '150' prescriptions.
        If Regione = 0 Then sql &= " And substring(RicetteErogateDett.Nre,1,3)<>'150'"
        Dim cmd As New SqlCommand(sql, cn)
        cmd.Parameters.AddWithValue("@IdErogatore", Struttura.IdStruttura)
        cmd.Parameters.AddWithValue("@Stato", Stato)
        cmd.Parameters.AddWithValue("@Anno", Val(AnnoGestione))
        Try
            cn.Open()
            Return ValoreCampo(Of Double).Value(cmd.ExecuteScalar, 0)
        Catch ex As Exception
            Return 0
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Function

    ''' <summary>Il rilascio al DEM lo fa la presa in carico, sulla ricetta a video.</summary>
    Private Sub RilascioRicettaInCarico()
        ' The form's default instance gets the three fields copied in before the release runs.
        ' Disposing it afterwards means the next use of XfrmPresaInCarico starts from a new
        ' instance.
        With XfrmPresaInCarico
            .txtPrecodiceRicetta.Text = txtPrecodiceRicetta.Text
            .txtNumRicetta.Text = txtNumRicetta.Text
            .txtCodFiscPaziente.Text = txtCodFiscPaziente.Text
            .RilascioRicettaInCarico()
            .Dispose()
        End With
        ' After the release the prescription is checked again. When it no longer exists, or the
        ' check fails, the form's fields are cleared.
        If Not CTRL_EsistenzaRicetta() Then AzzeraCampi()
    End Sub

#End Region

End Class
