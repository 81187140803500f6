Imports System.Data.SqlClient

Partial Public Class xfrmDocumentiFiscali
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Controllo numerazione documenti: propone il numero successivo all'ultimo documento del
    ''' reparto per la struttura e l'anno di gestione.
    ''' </summary>
    Private Sub CTRL_NumerazioneDocumenti(ByVal Reparto As String)
        Try
            ' Reads the highest numDocumento among the documents of the current structure and of
            ' the given department whose dataEmissione falls in the management year; isnull turns
            ' an empty result into 0, so the first document of a year is proposed as number 1.
            Using cn As New SqlConnection(GetConnectionString), cmd As New SqlCommand("Select isnull(max(numDocumento),0) From DocumentiFiscali Where IdStruttura=@IdStruttura And repartoDoc=@Reparto And Year(dataEmissione)=@AnnoGestione", cn)
                cmd.Parameters.AddWithValue("@IdStruttura", Struttura.IdStruttura)
                cmd.Parameters.AddWithValue("@Reparto", Reparto)
                ' Val yields 0 for non-numeric text, which matches no year, so the proposal falls
                ' back to 1.
                cmd.Parameters.AddWithValue("@AnnoGestione", Val(AnnoGestione))
                cn.Open()
                Dim Ultimo As Long = ValoreCampo(Of Long).Value(cmd.ExecuteScalar(), 0)
                ' The number is only proposed in the field, not reserved in the database: with
                ' last number 41 the field shows 42.
                txtProgressivo.EditValue = Ultimo + 1
                Messaggi.Info("Ultimo documento del reparto " & Reparto & ": " & Ultimo.ToString, "Messaggio...")
            End Using
        Catch ex As Exception
            ' On any failure txtProgressivo keeps its previous value.
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

End Class
