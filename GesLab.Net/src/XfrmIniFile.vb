' Provides a settings form for the server name, user, four folder paths and a room number. On load
' it fills its controls from shared globals. On OK it writes the values to two text files in the
' startup folder, reads them back through the shared readers, and closes only when a connection
' test passes. Each folder button fills one path box from a single shared folder dialog.
Imports DevExpress.XtraEditors.Repository
Imports System.IO
Imports Media.Base.Framework


Public Class XfrmIniFile

#Region " Event HANDLERS "

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The reads run after both writes, so whatever they load comes from the files just saved. If
    ''' the test fails, the form stays open so the user can correct the values and press OK again.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Each writer catches and reports its own exceptions, so a failed write does not stop the
        ' other write, the reads or the connection test.
        Scrivi_File_Ini()
        Scrivi_File_Ini_Stanza()

        Leggi_File_Ini()
        Leggi_File_Ini_Stanza()

        If Not MasterTestConnessione() Then
            Messaggi.Critico("Attenzione! Parametri connessione errati.", "Messaggio...")
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Scrivi_File_Ini()
        Try
            ' The StreamWriter overwrites the whole file on every save and writes one key=value
            ' line per setting.
            Using outputFile As New StreamWriter(Application.StartupPath & "\GesLab.Ini")
                outputFile.WriteLine("Server=" & txtNomeServer.Text)
                outputFile.WriteLine("User=" & txtNomeUser.Text)
                outputFile.WriteLine("Report=" & txtPercorsoReport.Text)
                outputFile.WriteLine("Backup=" & txtPercorsoBackup.Text)
                outputFile.WriteLine("Export=" & txtPercorsoExport.Text)
                outputFile.WriteLine("DocCartella=" & txtPercorsoCartella.Text)
            End Using
            Messaggi.Info("Salvataggio file ini eseguito con successo", "Messaggio...")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    Private Sub Scrivi_File_Ini_Stanza()
        Try
            ' The file name includes NomeComputer, so each value of it keeps bridator own room number
            ' beside GesLab.Ini.
            Using outputFile As New StreamWriter(Application.StartupPath & "\" & NomeComputer & "_Stanza.Ini")
                ' The file holds only this single Stanza line.
                outputFile.WriteLine("Stanza=" & numStanza.Value.ToString)
            End Using
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    Private Sub frmIniFile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close caused by the MDI parent shutting down skips the counter. When the count reaches
        ' zero, Struttura is replaced with a fresh instance.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            '-- decremento contatore maschere;
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then
                Struttura = New strStruttura
            End If
        End If
    End Sub

    ''' <summary>
    ''' The controls start from the current global values, so saving without edits rewrites the same
    ''' settings.
    ''' </summary>
    Private Sub frmIniFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtNomeServer.Text = Serverdb
        txtNomeUser.Text = Userdb
        txtPercorsoReport.Text = PercorsoReport
        txtPercorsoBackup.Text = PercorsoBackup
        txtPercorsoExport.Text = PercorsoExport
        txtPercorsoCartella.Text = PercorsoDocCartella

        numStanza.Value = NumeroStanza
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Cancelling the dialog leaves the text box unchanged. All four folder buttons share the same
    ''' FolderBrowser instance.
    ''' </summary>
    Private Sub btnFolder_Click(sender As Object, e As EventArgs) Handles btnFolder.Click
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then
            txtPercorsoReport.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    Private Sub btnFolderBackup_Click(sender As Object, e As EventArgs) Handles btnFolderBackup.Click
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then
            txtPercorsoBackup.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    Private Sub btnFolderExport_Click(sender As Object, e As EventArgs) Handles btnFolderExport.Click
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then
            txtPercorsoExport.Text = FolderBrowser.SelectedPath
        End If
    End Sub

    Private Sub btnFolderCartella_Click(sender As Object, e As EventArgs) Handles btnFolderCartella.Click
        If FolderBrowser.ShowDialog(Me) = DialogResult.OK Then
            txtPercorsoCartella.Text = FolderBrowser.SelectedPath
        End If
    End Sub

#End Region

End Class
