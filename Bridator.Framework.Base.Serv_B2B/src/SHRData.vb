Imports System.IO
Imports System.Threading

Public Class SHRData

#Region " File Local usato per la sicronizzazione dei dati sul server "
    Private Const _strFILE_INFOLOGIN As String = "CacheInfoData_V2.xml"
    Private Const _strFILE_STATI As String = "CacheStatiPDS_V2.xml"
    Private Shared _dsDatiInfoLogin As dsInfoLogin
    Private Shared _dsStati As dsStatiPDS
#End Region

    'NEGATO il costruttore (classe statica) 
    Private Sub New()
    End Sub

    'LOAD
    Friend Shared Sub Load()
        ' The file is read only once per process, and later calls keep the data already in
        ' memory.
        If _dsDatiInfoLogin Is Nothing Then
            _dsDatiInfoLogin = New dsInfoLogin
            Dim blnSelezionati As Boolean = False
            Try
                If File.Exists(_FullPathFileName(_strFILE_INFOLOGIN)) Then
                    _dsDatiInfoLogin.ReadXml(_FullPathFileName(_strFILE_INFOLOGIN))
                    blnSelezionati = True
                End If
            Catch ex As Exception
                ' An unreadable login file is deleted after a single attempt, unlike the
                ' retries used for the status cache.
                Try
                    File.Delete(_FullPathFileName(_strFILE_INFOLOGIN))
                Catch ex1 As Exception
                End Try
            End Try
            If Not blnSelezionati Then
                DirectCast(_dsDatiInfoLogin, System.ComponentModel.ISupportInitialize).BeginInit()
                _dsDatiInfoLogin.DataSetName = "dsInfoLogin"
                _dsDatiInfoLogin.Locale = New System.Globalization.CultureInfo("en-US")
                DirectCast(_dsDatiInfoLogin, System.ComponentModel.ISupportInitialize).EndInit()
            End If
        End If
    End Sub

    'ADD
    ''' <summary>
    ''' Registra i dati relativi a un Login sulla cache.
    ''' </summary>
    ''' <param name="strUser">username utilizzato per il login</param>
    ''' <param name="strPassword">password utilizzata per il login</param>
    ''' <param name="strLoginResponse">risultato del login</param>
    ''' <param name="dtmLoginDate">data login eseguito</param>
    ''' <param name="intExpireIn">numero di secondi di validità del token registrato</param>
    ''' <param name="strTokenStatiPDS">Token per la consultazione sul server degli stati</param>
    ''' <remarks>controllare i parametri prima di chiamare questa operazione</remarks>
    Friend Shared Sub Add(ByVal strUser As String, ByVal strPassword As String, ByVal strLoginResponse As String, ByVal dtmLoginDate As Date, ByVal intExpireIn As Integer, ByVal strTokenStatiPDS As String)
        ' Load must have run first, or the dataset is Nothing. Because UserAndPwd is the table
        ' key, adding a key that is already present is rejected.
        Dim nrow As dsInfoLogin.InfoLoginRow = _dsDatiInfoLogin.InfoLogin.NewInfoLoginRow
        With nrow
            .UserAndPwd = SHRCrypt.EncryptUserAndPassword(strUser, strPassword)
            .LoginResponse = strLoginResponse
            .LoginDate = dtmLoginDate
            .ExpireIn = intExpireIn
            .TokenStatiPDS = strTokenStatiPDS
        End With
        _dsDatiInfoLogin.InfoLogin.AddInfoLoginRow(nrow)
    End Sub

    'FIND
    ''' <summary>
    ''' Cerca sulla cache se è presente un login già eseguito. Controlla, in caso affermativo che il login non sia scaduto
    ''' </summary>
    ''' <param name="strUser">username dell'utente</param>
    ''' <param name="strPassword">pwd dell'utente</param>
    ''' <returns>riga che corrisponde al login</returns>
    Friend Shared Function Find(ByVal strUser As String, ByVal strPassword As String) As dsInfoLogin.InfoLoginRow
        ' Rows are keyed by the encrypted user and password, so lookups must use the same
        ' encryption as Add.
        Dim drwInfoLogin As dsInfoLogin.InfoLoginRow = _dsDatiInfoLogin.InfoLogin.FindByUserAndPwd(SHRCrypt.EncryptUserAndPassword(strUser, strPassword))
        If drwInfoLogin IsNot Nothing Then
            If _IsTokenExpired(drwInfoLogin) Then
                ' The expired row is only marked deleted in memory, and the file changes only
                ' when WriteToFile is called.
                drwInfoLogin.Delete()
                drwInfoLogin = Nothing
            End If
        End If
        Return drwInfoLogin
    End Function

    'WRITE TO FILE
    Friend Shared Sub WriteToFile()
        ' If nothing was loaded, the file on disk is left as it is.
        If _dsDatiInfoLogin Is Nothing Then Exit Sub
        _dsDatiInfoLogin.WriteXml(_FullPathFileName(_strFILE_INFOLOGIN))
    End Sub


#Region " Cache Stati Pratica "

    'LOAD
    Friend Shared Sub LoadStati()
        If _dsStati Is Nothing Then
            _dsStati = New dsStatiPDS
            Dim blnSelezionati As Boolean = False
            Dim ii As Integer = 0
            ' Reading is tried up to 10 times, 100 ms apart, so about 1 second in all. A
            ' missing file ends the loop at once with no retry.
            While ii < 10
                Try
                    If File.Exists(_FullPathFileName(_strFILE_STATI)) Then
                        _dsStati.ReadXml(_FullPathFileName(_strFILE_STATI))
                        blnSelezionati = True
                    End If
                Catch ex As Exception
                    ii += 1
                    Thread.Sleep(100)
                    Continue While
                End Try
                Exit While
            End While
            ' If every attempt failed, the file is deleted so the next load starts from an
            ' empty cache.
            If Not blnSelezionati Then
                Try
                    File.Delete(_FullPathFileName(_strFILE_STATI))
                Catch ex As Exception
                End Try
            End If
            If Not blnSelezionati Then
                DirectCast(_dsStati, System.ComponentModel.ISupportInitialize).BeginInit()
                _dsStati.DataSetName = "dsStatiPDS"
                _dsStati.Locale = New System.Globalization.CultureInfo("en-US")
                DirectCast(_dsStati, System.ComponentModel.ISupportInitialize).EndInit()
            End If
        End If
    End Sub

    'ADD
    ''' <param name="strUser">username utilizzato per le request</param>
    ''' <param name="strPassword">password utilizzata per le request</param>
    ''' <param name="dtmRequestDate">data request di stato eseguita</param>
    ''' <param name="strResponse">stato ultima response</param>
    ''' <remarks>controllare i parametri prima di chiamare questa operazione</remarks>
    Friend Shared Sub AddStati(ByVal strUser As String, ByVal strPassword As String, ByVal dtmRequestDate As Date, ByVal strResponse As String)
        ' LoadStati must have run first, or _dsStati is Nothing.
        Dim nrow As dsStatiPDS.StatiPDSRow = _dsStati.StatiPDS.NewStatiPDSRow
        With nrow
            .UserAndPwd = SHRCrypt.EncryptUserAndPassword(strUser, strPassword)
            .RequestDate = dtmRequestDate
            ' The response is stored encrypted, so readers of Response must decrypt it.
            .Response = SHRCrypt.EncryptValue(strResponse)
            ' ExpireIn here is in minutes, because _IsStatiExpired compares it with
            ' TotalMinutes. Next(0, 180) excludes 180, so a status reply lives from 180 to 359
            ' minutes, about 3 to 6 hours.
            .ExpireIn = 180 + New Random().Next(0, 180)
        End With
        _dsStati.StatiPDS.AddStatiPDSRow(nrow)
    End Sub

    'FIND
    Friend Shared Function FindStati(ByVal strUser As String, ByVal strPassword As String) As dsStatiPDS.StatiPDSRow
        Dim drwStatiPDS As dsStatiPDS.StatiPDSRow = _dsStati.StatiPDS.FindByUserAndPwd(SHRCrypt.EncryptUserAndPassword(strUser, strPassword))
        If drwStatiPDS IsNot Nothing Then
            If _IsStatiExpired(drwStatiPDS) Then
                drwStatiPDS.Delete()
                drwStatiPDS = Nothing
            End If
        End If
        Return drwStatiPDS
    End Function

    'WRITE TO FILE
    Friend Shared Sub WriteToFileStati()
        If _dsStati Is Nothing Then Exit Sub
        Dim ii As Integer = 0
        ' Writing is retried up to 10 times. After the last failure it gives up without an
        ' error, and the cache stays only in memory.
        While ii < 10
            Try
                _dsStati.WriteXml(_FullPathFileName(_strFILE_STATI))
            Catch ex As Exception
                ii += 1
                Thread.Sleep(100)
                Continue While
            End Try
            Exit While
        End While
    End Sub

#End Region

    Private Shared Function _FullPathFileName(ByVal strFileName As String) As String
        Return Path.Combine(Path.GetTempPath, strFileName)
    End Function

    Private Shared Function _IsTokenExpired(ByVal drw As dsInfoLogin.InfoLoginRow) As Boolean
        ' A row with no login date or a zero lifetime is always treated as expired.
        If drw.LoginDate = Date.MinValue OrElse drw.ExpireIn = 0 Then
            Return True
        Else
            Dim intFrammento As Integer = 300 'controlla che il token sia ancora valido per almeno 300 sec.
            ' The token counts as expired 300 seconds early. For example, with ExpireIn 3600
            ' and a login 3300 seconds ago, 3300 + 300 >= 3600 makes it expired.
            Return (Date.Now - drw.LoginDate).TotalSeconds + intFrammento >= drw.ExpireIn
        End If
    End Function

    Private Shared Function _IsStatiExpired(ByVal drw As dsStatiPDS.StatiPDSRow) As Boolean
        If drw.RequestDate = Date.MinValue Then
            Return True
        Else
            ' ExpireIn here is in minutes, while the login table uses seconds.
            Return (Date.Now - drw.RequestDate).TotalMinutes >= drw.ExpireIn
        End If
    End Function

End Class
