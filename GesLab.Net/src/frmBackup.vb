' Backs up and restores the dbGesLab SQL Server database from a small form. The radio buttons pick
' the mode and set up the path label: a destination folder for backup, or a .dat file chosen
' through the browse button for restore. The OK button then runs the matching routine. Each
' routine opens its own connection from MasterConnectionString and shows success or failure
' through Messaggi. Closing the form decrements the shared child-form counter.
Imports System.IO
Imports System.Data.SqlClient
Imports Media.Base.Framework

Public Class frmBackup
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The backup radio button decides the mode, so any state other than backup runs a restore.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If rdOperazioneB.Checked Then
            Call BackupServiceSQL()
        Else
            Call RestoreServiceSQL()
        End If
    End Sub

    ''' <summary>
    ''' When the MDI parent is closing, the handler exits early and leaves the counter alone.
    ''' Otherwise, the form that brings the counter down to zero clears Struttura.
    ''' </summary>
    Private Sub frmBackup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        m_ChildFormNumber -= 1
        If m_ChildFormNumber = 0 Then
            Struttura = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shrinks the database first and then backs it up, using one connection and one command
    ''' object. The parameter is added only before the second statement, so the shrink runs without
    ''' parameters.
    ''' </summary>
    Private Sub BackupServiceSQL()
        Dim mySqlConnection As New SqlConnection(MasterConnectionString)
        Dim myCommand As New SqlCommand
        Dim myParam As SqlParameter
        Try
            Cursor.Current = Cursors.WaitCursor
            mySqlConnection.Open()
            ' ComprimeDB
            myCommand.CommandType = CommandType.Text
            myCommand.CommandText = "DBCC SHRINKDATABASE (dbGesLab)"
            myCommand.Connection = mySqlConnection
            myCommand.ExecuteNonQuery()

            ' EeseguiBackup
            myCommand.CommandType = CommandType.Text
            ' The target path is passed as the @Percorso parameter rather than built into the SQL
            ' text.
            myCommand.CommandText = "BACKUP DATABASE dbGesLab TO DISK = @Percorso"
            myParam = New SqlParameter("@Percorso", SqlDbType.NVarChar, 4000)
            ' The file name is the chosen folder plus a 24-hour timestamp. For example, a backup
            ' at 14:05 gives a name ending in "_1405.DAT", so two runs in the same minute produce
            ' the same name.
            myParam.Value = lblPercorso.Text + "\dbGesLab_" + DateTime.Now.ToString("yyyyMMdd_HHmm") + ".DAT"
            myCommand.Parameters.Add(myParam)
            myCommand.Connection = mySqlConnection
            myCommand.ExecuteNonQuery()

            mySqlConnection.Close()
            Cursor.Current = Cursors.Default
            Messaggi.Info("Operazione di backup eseguita con successo.", "Messaggio...")
        Catch mySqlException As SqlException
            ' Any SqlException with this number is shown as a permission refusal for
            ' backup/restore; every other number is shown raw with bridator message.
            If mySqlException.Number = 262 OrElse mySqlException.Number = 2571 Then
                Messaggi.Critico("Autorizzazione negata." + vbCrLf + "Le operazioni di backup/restore sono concesse solo" + vbCrLf + "al system administrator o al backup administrator." + vbCrLf + "Non si hanno i diritti necessari per effettuare quest'operazione", "Messaggio...")
            Else
                Messaggi.Critico(mySqlException.Number & " --- " & mySqlException.Message, "Messaggio...")
            End If
            mySqlConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Restores dbGesLab from the single file in lblPercorso. WITH REPLACE lets the restore
    ''' overwrite the existing database.
    ''' </summary>
    Private Sub RestoreServiceSQL()
        Dim mySqlConnection As New SqlConnection(MasterConnectionString)
        Dim myCommand As New SqlCommand
        Dim myParam As SqlParameter
        Try
            Cursor.Current = Cursors.WaitCursor
            mySqlConnection.Open()

            ' EseguiRipristino
            myCommand.CommandType = CommandType.Text
            myCommand.CommandText = "RESTORE DATABASE [dbGesLab] FROM DISK = @Percorso WITH REPLACE"
            myParam = New SqlParameter("@Percorso", SqlDbType.NVarChar, 4000)
            myParam.Value = lblPercorso.Text
            myCommand.Parameters.Add(myParam)
            myCommand.Connection = mySqlConnection
            myCommand.ExecuteNonQuery()

            mySqlConnection.Close()
            Cursor.Current = Cursors.Default
            Messaggi.Info("Operazione di ripristino eseguita con successo.", "Messaggio...")
        Catch mySqlException As SqlException
            ' Errors 3110 and 262 get the same permission-refusal text as a backup. Any other
            ' number is shown with the server message.
            If mySqlException.Number = 3110 OrElse mySqlException.Number = 262 Then
                Messaggi.Critico("Autorizzazione negata." + vbCrLf + "Le operazioni di backup/restore sono concesse solo" + vbCrLf + "al system administrator o al backup administrator." + vbCrLf + "Non si hanno i diritti necessari per effettuare quest'operazione", "Messaggio...")
            Else
                Messaggi.Critico(mySqlException.Number & " --- " & mySqlException.Message, "Messaggio...")
            End If
            mySqlConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The file is opened and closed once to check that it can be read. Its path is copied to
    ''' lblPercorso only if it also still exists, so a restore path comes only from this dialog.
    ''' </summary>
    Private Sub btnCerca_Click(sender As Object, e As System.EventArgs) Handles btnCerca.Click
        ' Displays an OpenFileDialog so the user can select a backup file.
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.InitialDirectory = PercorsoLayout
        openFileDialog1.Filter = "File Backup SQL (*.dat)|*.dat"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                    If System.IO.File.Exists(openFileDialog1.FileName) Then
                        lblPercorso.Text = openFileDialog1.FileName
                    End If
                End If
            Catch ex As Exception
                ' A read failure leaves lblPercorso unchanged and reports the exception message.
                Messaggi.Errore("Impossibile leggere il file dal disco. Errore Originale : " & ex.Message, "Attenzione!")
            Finally
                If myStream IsNot Nothing Then myStream.close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' In backup mode, the label shows the PercorsoBackup folder and the browse button is hidden.
    ''' In restore mode, the path is cleared until a file is chosen.
    ''' </summary>
    Private Sub rdOperazione_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdOperazioneB.CheckedChanged
        If rdOperazioneB.Checked = True Then
            lbl.Text = "Cartella di destinazione"
            lblPercorso.Text = PercorsoBackup
            btnCerca.Visible = False
        Else
            lbl.Text = "File da ripristinare"
            lblPercorso.Text = ""
            btnCerca.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the same label and button state as the backup handler, but its backup folder is the
    ''' Backup subfolder of the application startup path.
    ''' </summary>
    Private Sub rdOperazioneR_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdOperazioneR.CheckedChanged
        If rdOperazioneR.Checked = False Then
            lbl.Text = "Cartella di destinazione"
            lblPercorso.Text = Application.StartupPath & "\Backup"
            btnCerca.Visible = False
        Else
            lbl.Text = "File da ripristinare"
            lblPercorso.Text = ""
            btnCerca.Visible = True
        End If
    End Sub

    Private Sub frmBackup_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' The form is positioned at the top-left corner, then closed at once if the connection
        ' test fails.
        If ModPrivato.TestConnessione = False Then Me.Close()
    End Sub
End Class
