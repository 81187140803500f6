' Shows and saves the agenda's application parameters. When shown, the form reloads the parameters
' file through PRIVATO and copies each value into its control. Save rewrites the file in the
' startup folder as KEY=value lines. The form closes with OK only if writing succeeds; after a
' failure it stays open with the values still entered.
Imports System.IO
Imports DevExpress.XtraScheduler

Public Class XfrmParametri
    ''' <summary>
    ''' Set by Write_File_Parametri when the Try block fails and checked by btnSalva_Click right
    ''' after the call.
    ''' </summary>
    Private mErroreScrittura As Boolean
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click

        '
        ' SCRIVE IL FILE PARAMETRI APPLICATIVI
        '
        Write_File_Parametri()
        ' After a failure the error has already been shown, so the form stays open without a
        ' DialogResult.
        If mErroreScrittura Then Return

        '
        ' AGGIORNA L'AGENDA
        '

        Me.DialogResult = DialogResult.OK
        ' OK tells the caller to refresh the agenda; Esci returns Cancel through bridator
        ' DialogResult.
        Me.Close()
    End Sub
    '
    Private Sub Write_File_Parametri()
        '
        System.IO.File.Delete(Application.StartupPath + "\" + PRIVATO.NomeFileParametri)
        '
        mErroreScrittura = False
        Try
            Using sw As New StreamWriter(Application.StartupPath + "\" + PRIVATO.NomeFileParametri)
                '
                sw.Write("")
                '
                sw.WriteLine("ORAINIZIOGIORNATA" + "=" + OraInizio.Text)
                sw.WriteLine("ORAFINEGIORNATA" + "=" + OraFine.Text)
                ' IIf returns Object, so ToString turns it into "1" or "0". For example, a checked
                ' box writes VISUALDAYWORK=1.
                sw.WriteLine("VISUALDAYWORK" + "=" + IIf(chkOreLavorative.Checked, "1", "0").ToString)
                ' The view type is stored as the combo index, not bridator text, and -1 is written
                ' when nothing is selected.
                sw.WriteLine("VISUALWEEKWORK" + "=" + cmbVisualizzazione.SelectedIndex.ToString)
                sw.WriteLine("VISUALMINUTITEMPO" + "=" + IIf(chkVisualizzaMinuti.Checked, "1", "0").ToString)
                ' The control's text is written as it is, without any numeric check.
                sw.WriteLine("VISUALMEDICIPERPAGINA" + "=" + numMedicixPagina.Text)
                sw.WriteLine("VISUALSTARTTIMEAPP" + "=" + IIf(chkOraInizioApp.Checked, "1", "0").ToString)
                sw.WriteLine("VISUALENDTIMEAPP" + "=" + IIf(chkOraFineApp.Checked, "1", "0").ToString)
                sw.WriteLine("INPUTENDTIME" + "=" + IIf(chkInputEndTime.Checked, "1", "0").ToString)
                sw.WriteLine("DURATAAPPUNTAMENTO" + "=" + DurataAppuntamento.Text)
                '
                sw.Close()
            End Using
            '
            '
        Catch ex As Exception
            ' The exception is reported to the user and not rethrown.
            mErroreScrittura = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio...")
        End Try

    End Sub

    Private Sub XfrmParametri_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The file is read again on every show, so the controls reflect what was last saved.
        PRIVATO.Leggi_File_Parametri()

        OraInizio.Text = PRIVATO.OraInizioGiornata.ToString
        OraFine.Text = PRIVATO.OraFineGiornata.ToString
        DurataAppuntamento.Text = PRIVATO.OraDurataAppuntamento.ToString
        chkOreLavorative.Checked = PRIVATO.VisualDayWork
        chkVisualizzaMinuti.Checked = PRIVATO.VisualizzaMinutiTempo
        ' The stored value is used directly as the combo index, matching the SelectedIndex written
        ' on save.
        cmbVisualizzazione.SelectedIndex = PRIVATO.VisualAgenda
        chkOraInizioApp.Checked = PRIVATO.VisualStartTimeApp
        chkOraFineApp.Checked = PRIVATO.VisualEndTimeApp
        chkInputEndTime.Checked = PRIVATO.InputEndTime
        numMedicixPagina.Text = PRIVATO.VisualMediciXPagina
    End Sub
End Class
