''' <summary>
''' Avvia un processo: un eseguibile (anche con gli argomenti nella stessa stringa), un documento
''' aperto con il programma associato o un indirizzo web. Tutto avviene nel costruttore.
''' </summary>
Public Class CreateProcess

    Private _objProcess As Process

    Public Sub New(ByVal strFileName As String, ByVal frmOwner As Form, ByVal strArguments As String, ByVal enWindowStyle As ProcessWindowStyle, ByVal bolWaitForExit As Boolean)
        Me.New(strFileName, frmOwner, True, True, strArguments, enWindowStyle, bolWaitForExit)
    End Sub

    ''' <param name="bolUseShellExecute">True: il file e' aperto dalla shell (documenti, indirizzi)</param>
    ''' <param name="bolShowError">True: un errore di avvio e' mostrato all'utente; False: e' rilanciato</param>
    Public Sub New(ByVal strFileName As String, ByVal frmOwner As Form, ByVal bolUseShellExecute As Boolean, ByVal bolShowError As Boolean, _
                   ByVal strArguments As String, ByVal enWindowStyle As ProcessWindowStyle, ByVal bolWaitForExit As Boolean)
        Dim objInfo As New ProcessStartInfo
        Dim intPos As Integer = strFileName.ToUpper.IndexOf(".EXE ")

        ' "programma.exe arg1 arg2": gli argomenti scritti dopo l'eseguibile precedono strArguments.
        If Not IO.File.Exists(strFileName) AndAlso intPos > -1 Then
            strArguments = (strFileName.Substring(intPos + 5) & " " & strArguments).Trim
            strFileName = strFileName.Substring(0, intPos + 4)
        End If

        objInfo.FileName = strFileName
        objInfo.Arguments = strArguments
        objInfo.WindowStyle = enWindowStyle
        objInfo.UseShellExecute = bolUseShellExecute
        If IO.File.Exists(strFileName) Then objInfo.WorkingDirectory = IO.Path.GetDirectoryName(IO.Path.GetFullPath(strFileName))

        Try
            _objProcess = Process.Start(objInfo)
            If bolWaitForExit AndAlso _objProcess IsNot Nothing Then _objProcess.WaitForExit()
        Catch ex As Exception
            If Not bolShowError Then Throw
            MessageBox.Show(frmOwner, "Impossibile avviare " & strFileName & ControlChars.NewLine & ex.Message, _
                            If(frmOwner Is Nothing, " ", frmOwner.Text), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Il processo avviato (Nothing se la shell non ne ha creato uno o l'avvio e' fallito).</summary>
    Public ReadOnly Property Process() As Process
        Get
            Return _objProcess
        End Get
    End Property

End Class
