#Region "importazioni"

Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms
Imports Media.Base.Framework

#End Region

''' <summary>
''' Gathers the SQL Server lookups, writes and UI helpers used while handling prescriptions: it
''' checks prescriptions already dispensed, resolves municipality and doctor codes, and loads
''' exemption amounts. It also saves a new patient with an empty clinical record, reads CUP
''' notification headers and details, clears the automatic CUP processing table and opens the shared
''' search grid. Most methods open and close their own connection from GetConnectionString, while
''' CTRL_Esistenza_Ricetta and SalvaPaziente run on a connection and transaction the caller already
''' holds. Many results are written into shared objects (sRicetta, Paziente, Esenzione, Notifica,
''' NotificaDettaglio, frmGriglia) rather than returned, so callers read those objects after the
''' call.
''' </summary>
Public Class ClsRicette
#Region "CTRL"

    ''' <summary>
    ''' Counts the RicetteErogate rows whose nre matches. It runs on the caller's connection and
    ''' transaction, so it also sees rows that transaction has inserted but not yet committed. The
    ''' result is 0 when the prescription is new, a positive count when it already exists, and -1
    ''' when the query or conversion fails. A Nothing nre is sent as an empty string instead of
    ''' DBNull.
    ''' </summary>
    Function CTRL_Esistenza_Ricetta(nre As String, cn As SqlClient.SqlConnection, Transazione As SqlClient.SqlTransaction) As Integer
        Dim cmd As New SqlClient.SqlCommand
        Dim ret As Integer
        Try
            cmd.CommandText = "Select isnull(count(*) ,0) from RicetteErogate where nre=@nre"
            cmd.Parameters.AddWithValue("@nre", If(nre, String.Empty))
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            cmd.Transaction = Transazione
            ' ExecuteScalar returns an Object that is converted implicitly to Integer; a failed
            ' conversion lands in the Catch just like a database error.
            ret = cmd.ExecuteScalar
        Catch ex As Exception
            ret = -1
        End Try
        Return ret
    End Function
#End Region


    ''' <summary>
    ''' Trims the PIN, turns it into ASCII bytes (any non-ASCII character becomes '?') and encrypts
    ''' it with the RSA public key of the certificate file under the startup folder. The False
    ''' argument selects PKCS#1 v1.5 padding rather than OAEP, and the result is returned as Base64
    ''' text for storage. Because this padding is random, the same PIN gives a different string on
    ''' every call, so stored values cannot be compared with each other. A missing certificate file
    ''' throws to the caller.
    ''' </summary>
    Function CifraPinCode(ByVal PinCodeInChiaro As String)
        'Inizializzo l'oggetto che emula il "PEM"
        Dim PublicKey As New RSACryptoServiceProvider
        Dim Cert As System.Security.Cryptography.X509Certificates.X509Certificate2
        'Carico il certificato ".cer"
        Cert = New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")
        'Carico la chiave pubblica all'interno dell'oggetto che emula il "PEM"
        PublicKey = Cert.PublicKey.Key
        'Crypto byte del pin in chiaro fornito come parametro in ingresso alla funzione
        Dim PinToEncrypt As Byte() = System.Text.Encoding.ASCII.GetBytes(PinCodeInChiaro.Trim)
        'Genero il pincode criptato
        Dim PinEncrypted As Byte() = PublicKey.Encrypt(PinToEncrypt, False)
        'Converoto il pincode criptato in base64 stringa da poter archiviare su db
        Return Convert.ToBase64String(PinEncrypted)
    End Function
    ''' <summary>
    ''' Takes the same steps as CifraPinCode in reverse order: it reloads the same certificate,
    ''' trims the text and Base64-decodes it, then calls Decrypt with PKCS#1 v1.5 padding. Text that
    ''' is not valid Base64 throws a FormatException to the caller.
    ''' </summary>
    Function DeCifraPinCode(ByVal PinCodeCodificato As String)
        'Inizializzo l'oggetto che emula il "PEM"
        Dim PublicKey As New RSACryptoServiceProvider
        Dim Cert As System.Security.Cryptography.X509Certificates.X509Certificate2
        'Carico il certificato ".cer"
        Cert = New System.Security.Cryptography.X509Certificates.X509Certificate2(Application.StartupPath & "\Cer\SanitelCF.cer")
        'Carico la chiave pubblica all'interno dell'oggetto che emula il "PEM"
        PublicKey = Cert.PublicKey.Key
        'Importo all'interno di un byte il pincode codificato in base64. Il codice codificato in base64 viene così decodificato.
        Dim PinEncrypted As Byte() = Convert.FromBase64String(PinCodeCodificato.Trim)
        'Crypto byte del pin codificato fornito come parametro in ingresso alla funzione
        Dim PinDecrypted As Byte() = PublicKey.Decrypt(PinEncrypted, False)
        'Converto il pincode criptato in byte e lo trasformo in stringa
        Return Convert.ToString(PinDecrypted)
    End Function


    ''' <summary>
    ''' Flag 2 stores the first CodIstat of Comuni that meets Filtro into sRicetta.CodIstat. Any
    ''' other Flag stores the municipality name into Paziente.Localita. Filtro is appended verbatim
    ''' after WHERE, so the caller must pass a complete, correctly quoted SQL condition. On any
    ''' error the target field is set to an empty string, and the connection is always closed and
    ''' disposed in Finally.
    ''' </summary>
    Sub RilevaCodiceISTAT(ByVal Flag As Integer, ByVal Filtro As String)
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        Dim sql As String = ""
        If Flag = 2 Then
            ' TOP 1 has no ORDER BY, so when the filter matches several municipalities the server
            ' decides which CodIstat is returned.
            sql = "Select Top 1 CodIstat FROM Comuni WHERE " & Filtro
            Try
                cn.Open()
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                cmd.Connection = cn
                sRicetta.CodIstat = cmd.ExecuteScalar()
            Catch ex As Exception
                sRicetta.CodIstat = ""
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cmd.Dispose()
                cn.Dispose()
            End Try
        Else
            sql = "SELECT Comune FROM [Comuni] Where " & Filtro
            Try
                cn.Open()
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                cmd.Connection = cn
                Paziente.Localita = cmd.ExecuteScalar()
            Catch ex As Exception
                Paziente.Localita = ""
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
                cmd.Dispose()
                cn.Dispose()
            End Try
        End If
    End Sub

    Function CTRL_CodiceASLMedico(ByVal CFMedico As String) As String
        Dim sql As String
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        Try
            'Apro La connessione
            cn.Open()
            'Assegno All'oggetto Command il SQL da eseguire con La connessione
            cmd.Connection = cn

            ' Builds a seven-character code from six digits of CodMed followed by the one-digit
            ' ChkMed. For example, CodMed '123' with ChkMed 4 gives '000123' + '4' = '0001234'.
            ' Only records that are not obsolete and whose fiscal code matches are considered, and
            ' CodMed must be castable to an integer.
            sql = "SELECT Top 1 format(cast([CodMed] as integer),'000000')+format([ChkMed],'0') FROM [MediciASL] Where Obsoleto=0 And isnull(CodFisc,'')=@cf"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@cf", If(CFMedico, String.Empty))
            cmd.CommandType = CommandType.Text

            ' Returning from inside Try still runs Finally, which closes the connection. When no
            ' doctor matches, ExecuteScalar yields Nothing and that is what the function returns.
            ' "999999" comes back only when an exception is swallowed by the empty Catch.
            Return cmd.ExecuteScalar

        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
        Return "999999"
    End Function

    ''' <summary>
    ''' Loads the exemption sRicetta.codEsenzione from Esenzioni and derives two prescription fields
    ''' from it. quotaFissa is QNazionale + QRegionale; for example, 10 + 5.5 gives "15.5", written
    ''' with the current culture's decimal separator. Franchigia is Struttura.ImportoFranchigia when
    ''' the exemption's Ticket flag is set, otherwise "0". On an error only Franchigia is reset, and
    ''' quotaFissa keeps whatever value it had before.
    ''' </summary>
    Sub CTRL_Esenzione()
        'Azzero le variabili settate in precedenza. Ogni volta
        ' che cambio la prestazione le variabili sotto seguenti
        ' vengono compilate, quindi nnon avranno mai valori precedenti.
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand

        Try
            'Apro la connessione
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "Select * From Esenzioni Where Obsoleto=0 And Codice=@codice"
            cmd.Parameters.AddWithValue("@codice", If(sRicetta.codEsenzione, String.Empty))
            cmd.CommandType = CommandType.Text
            Dim lettoreDati As SqlDataReader = cmd.ExecuteReader

            ' Reset before reading. If the code matches no row, the loop never runs, and these
            ' defaults give quotaFissa "0" and Franchigia "0".
            With Esenzione
                .IdEsenzione = 0
                .Ticket = False
                .Codice = String.Empty
                .Quota = 0
            End With

            ' If several rows match, each one overwrites Esenzione, so the last row read decides
            ' the amounts.
            While lettoreDati.Read

                With Esenzione
                    .IdEsenzione = ValoreCampo(Of Integer).Value(lettoreDati.Item("IdEsenzione"), 0)
                    .Ticket = ValoreCampo(Of Boolean).Value(lettoreDati.Item("Ticket"), False)
                    .Codice = ValoreCampo(Of String).Value(lettoreDati.Item("Codice"), String.Empty)
                    .Quota = ValoreCampo(Of Decimal).Value(lettoreDati.Item("QNazionale"), 0) + ValoreCampo(Of Decimal).Value(lettoreDati.Item("QRegionale"), 0)
                End With
            End While


            sRicetta.quotaFissa = Esenzione.Quota.ToString
            If Esenzione.Ticket = True Then
                sRicetta.Franchigia = Struttura.ImportoFranchigia.ToString
            Else
                sRicetta.Franchigia = "0"
            End If

        Catch ex As Exception
            'azzero franchigia quota fissa
            sRicetta.Franchigia = "0"
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the patient from Paziente and then a clinical record keyed by the same fiscal code,
    ''' both inside the caller's transaction. A rollback by the caller therefore removes both rows,
    ''' but not the image folder created on disk. IdPaziente is returned ByRef, and any exception is
    ''' rethrown unchanged so the caller can roll back.
    ''' </summary>
    Sub SalvaPaziente(ByVal cn As SqlClient.SqlConnection, ByVal tr As SqlClient.SqlTransaction, ByRef IdPaziente As Integer)
        Dim sql As String = ""
        Try
            'COSTRUISCO SQL
            sql = "INSERT INTO [Pazienti]([Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[Obsoleto])"
            sql += " Values("
            sql += ValQ(Paziente.Nominativo.ToString) & ","
            sql += ValQ(Paziente.Indirizzo.ToString) & ","
            sql += ValQ(Paziente.Cap) & ","
            sql += ValQ(Paziente.Localita.ToString) & ","
            sql += ValQ(Paziente.Pr) & ","
            sql += ValQ(Paziente.CodFisc) & ",0);"


            'RECUPERO E SALVO IL NUMERO DI PAZIENTE
            sql += "SELECT @@IDENTITY;"
            IdPaziente = EseguiScalarSql(cn, sql, tr)
            ' Values are positional. The facility id, the fiscal code and the creation timestamp
            ' come first, followed by 0 for Peso and Altezza, empty strings for every text and
            ' tooth column, and finally PercorsoImmagini. Adding or removing a column means
            ' changing both lists together.
            sql = "INSERT INTO [CartellaClinica_Anagrafica]([IdErogatore],[CfPaziente],[DataCreazione],[Peso],[Altezza],[GruppoSanguigno],[PressioneArteriosa],[FrequenzaCardiaca],[ASL],[Disfunzioni],"
            sql += " [Protesi],[Handicap],[Interventi],[Vaccinazioni],[Infettive],[Patologie],[Terapia1],[Farmaci],[Allergie],[Raccomandazioni],"
            sql += " [Terapia2],[Terapia3],[Terapia4],[Terapia5],[Terapia6],Diagnosi,AnamnesiFamiliare,"
            sql += " [Dente11],[Dente12],[Dente13],[Dente14],[Dente15],[Dente16],[Dente17],[Dente18],"
            sql += " [Dente21],[Dente22],[Dente23],[Dente24],[Dente25],[Dente26],[Dente27],[Dente28],"
            sql += " [Dente31],[Dente32],[Dente33],[Dente34],[Dente35],[Dente36],[Dente37],[Dente38],"
            sql += " [Dente41],[Dente42],[Dente43],[Dente44],[Dente45],[Dente46],[Dente47],[Dente48],"
            sql += " [PercorsoImmagini]) Values("
            sql += Struttura.IdStruttura & ","
            sql += ValQ(Paziente.CodFisc) & ","
            sql += "current_timestamp,0,0,'','','','','','','','','','','','','','','','','','','','','','','',"
            sql += "'','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','',"
            ' When a documents root is configured, the image path is that root plus "\" plus the
            ' fiscal code. The folder is created at once, and CreateDirectory does nothing if it
            ' already exists. This happens before the INSERT runs, so a failed insert still leaves
            ' the folder behind.
            If PercorsoDocCartella <> "" Then
                sql += ValQ(PercorsoDocCartella & "\" & Paziente.CodFisc)
                'CREO LA DIRECTORY PER IL PAZIENTE PER EVENTUALI IMMAGINI
                Directory.CreateDirectory(PercorsoDocCartella & "\" & Paziente.CodFisc)
            Else
                sql += "''"
            End If
            sql += ");"
            EseguiComandoSql(cn, sql, tr)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The count only decides whether to act. It looks at rows for this IdUtente, but TRUNCATE then
    ''' empties the whole LavorazioneAutomaticaCUP table, including rows of other users. The method
    ''' returns True even when nothing was found. It returns False after showing an error message if
    ''' any step fails, and Using disposes the connection either way.
    ''' </summary>
    Function EliminaAutomatismoCUP(ByVal Id As Integer) As Boolean
        Using cn As New SqlConnection(GetConnectionString)
            Try
                Dim cmd As New SqlCommand
                With cmd
                    .Connection = cn
                    .Connection.Open()
                    .CommandText = "Select count(*) From LavorazioneAutomaticaCUP  Where IdUtente=" & Id.ToString
                    .CommandType = CommandType.Text
                End With
                If CInt(cmd.ExecuteScalar) > 0 Then
                    With cmd
                        .Connection = cn
                        .CommandText = "Truncate table LavorazioneAutomaticaCUP;"
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                    End With
                End If
                cmd.Connection.Close()
                Return True
            Catch ex As Exception
                Messaggi.Errore("Errore in fase di cancellazione lavorazione automatica notifiche CUP", "Errore...")
                Return False
            End Try
        End Using
    End Function


#Region "Notifiche CUP"
    ''' <summary>
    ''' Loads the CUP notification header with IdProg equal to the argument into Notifica. It
    ''' returns True even when no row matches, and in that case Notifica keeps the values from the
    ''' previous read. It returns False without any message on an exception. NOLOCK lets the read
    ''' proceed without waiting on locks held by concurrent writers, and CommandTimeout 0 removes
    ''' the time limit.
    ''' </summary>
    Function LeggiTestaNotifica(IdNotificaScelta As Integer) As Boolean
        Dim Str As String
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        '*************************CERCO LE NOTIFICHE DEL GIORNO*****************************
        Str = "Select NotificheCUPTestata.idProg, NotificheCUPTestata.TipoMovimento, NotificheCUPTestata.bookingCode, NotificheCUPTestata.oldBookingCode, NotificheCUPTestata.oldBookingMovingReason, "
        Str = Str & " NotificheCUPTestata.contactEmail, NotificheCUPTestata.contactphoneNumber, NotificheCUPTestata.externalDiaryId,isnull(NotificheCUPTestata.preBookingCode,'') as preBookingCode,"
        ' Strips a leading STP or ENI prefix from the identifier and exposes the prefix separately
        ' as precodice. For example, 'STP123' becomes personIdentifier '123' with precodice 'STP',
        ' while an identifier without a prefix is returned whole with an empty precodice.
        ' precodice is not copied into Notifica.
        Str = Str & "(CASE WHEN SUBSTRING(NotificheCUPTestata.personIdentifier, 1, 3)='STP' THEN SUBSTRING(NotificheCUPTestata.personIdentifier,4,LEN(NotificheCUPTestata.personIdentifier)) ELSE"
        Str = Str & " Case WHEN SUBSTRING(NotificheCUPTestata.personIdentifier,1,3)='ENI'THEN SUBSTRING(NotificheCUPTestata.personIdentifier,4,LEN(NotificheCUPTestata.personIdentifier)) ELSE NotificheCUPTestata.personIdentifier END END) AS personIdentifier,"
        Str = Str & " (CASE WHEN SUBSTRING(NotificheCUPTestata.personIdentifier,1,3)='STP' THEN 'STP'ELSE "
        Str = Str & " Case WHEN SUBSTRING(NotificheCUPTestata.personIdentifier,1,3)='ENI'THEN 'ENI' ELSE '' end end) AS precodice,isnull(Pazienti.Nominativo,'') as NomePaziente,isnull(Pazienti.IdPaziente,0) as IdPaziente, "
        Str = Str & " NotificheCUPTestata.supplyModeId, NotificheCUPTestata.DataNotifica,NotificheCUPTestata.NotificaLavorata"
        ' The join uses the raw identifier, still carrying any prefix. When no patient matches,
        ' the ISNULL wrappers give NomePaziente '' and IdPaziente 0.
        Str = Str & " From NotificheCUPTestata with (nolock) LEFT Join Pazienti On NotificheCUPTestata.personIdentifier = Pazienti.CFPaziente"
        Str = Str & " Where IdProg=" & IdNotificaScelta.ToString
        '*********************************************************************************
        Try
            cn.Open()
            With cmd
                .CommandText = Str
                .CommandType = CommandType.Text
                .CommandTimeout = 0
                .Connection = cn
                Dim LettoreDati As SqlDataReader = .ExecuteReader()
                While LettoreDati.Read
                    With Notifica
                        ._DataNotifica = ValoreCampo(Of DateTime).Value(LettoreDati.Item("DataNotifica"), DateTime.MinValue)
                        ._TipoMovimento = ValoreCampo(Of Integer).Value(LettoreDati.Item("TipoMovimento"), 0)
                        ._bookingCode = ValoreCampo(Of String).Value(LettoreDati.Item("bookingCode"), String.Empty)
                        ._personIdentifier = ValoreCampo(Of String).Value(LettoreDati.Item("personIdentifier"), String.Empty)
                        ._NomePaziente = ValoreCampo(Of String).Value(LettoreDati.Item("NomePaziente"), String.Empty)
                        ._IdPaziente = ValoreCampo(Of Integer).Value(LettoreDati.Item("IdPaziente"), 0)
                        ._contactEmail = ValoreCampo(Of String).Value(LettoreDati.Item("contactemail"), String.Empty)
                        ._contactphoneNumber = ValoreCampo(Of String).Value(LettoreDati.Item("contactphoneNumber"), String.Empty)
                        ._supplyModeId = ValoreCampo(Of String).Value(LettoreDati.Item("supplyModeId"), String.Empty)
                        ._oldBookingCode = ValoreCampo(Of String).Value(LettoreDati.Item("OldBookingCode"), String.Empty)
                        ._oldBookingMovingReason = ValoreCampo(Of String).Value(LettoreDati.Item("oldBookingMovingReason"), String.Empty)
                        ._externalDiaryId = ValoreCampo(Of String).Value(LettoreDati.Item("externalDiaryId"), String.Empty)
                        ._preBooking = ValoreCampo(Of String).Value(LettoreDati.Item("preBookingCode"), String.Empty)
                    End With
                End While
            End With
            Return True
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Loads the body row with this IdProg (its own key, not idTestata) into NotificaDettaglio,
    ''' with the exam description taken from Tariffe through curCode. A missing tariff leaves the
    ''' description empty. Like the header read, it returns True even when no row matches. On
    ''' failure it shows the exception text and returns False.
    ''' </summary>
    Function LeggiDettaglioNotifica(IdDettaglio As Integer) As Boolean
        Dim Str As String
        Dim cn As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As New SqlClient.SqlCommand
        '*************************CERCO LE NOTIFICHE DEL GIORNO*****************************
        Str = "Select [idProg],[idTestata],[bookingCode],[admissionCode],[curCode],[prescriptionNumber],[scheduledDateTime] , Tariffe.desesa"
        Str = Str & " From NotificheCUPCorpo LEFT Join Tariffe On NotificheCUPCorpo.curCode = Tariffe.codesa"
        Str = Str & " Where IdProg=" & IdDettaglio.ToString
        '*********************************************************************************
        Try
            cn.Open()
            With cmd
                .CommandText = Str
                .CommandType = CommandType.Text
                .CommandTimeout = 0
                .Connection = cn
                Dim LettoreDati As SqlDataReader = .ExecuteReader()
                While LettoreDati.Read
                    With NotificaDettaglio
                        ._bookingCode = ValoreCampo(Of String).Value(LettoreDati.Item("bookingCode"), String.Empty)
                        ._admissionCode = ValoreCampo(Of String).Value(LettoreDati.Item("admissionCode"), String.Empty)
                        ._curCode = ValoreCampo(Of String).Value(LettoreDati.Item("curCode"), String.Empty)
                        ._descEsame = ValoreCampo(Of String).Value(LettoreDati.Item("desesa"), String.Empty)
                        ._prescriptionNumber = ValoreCampo(Of String).Value(LettoreDati.Item("prescriptionNumber"), String.Empty)
                        ' The default passed is Nothing, which for a DateTime in VB is
                        ' DateTime.MinValue, so a null appointment becomes 01/01/0001.
                        ._dataAppuntamento = Convert.ToDateTime(ValoreCampo(Of DateTime).Value(LettoreDati.Item("scheduledDateTime"), Nothing))
                    End With
                End While
            End With
            Return True
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura notifica dettaglio:" & ex.Message, "Errore...")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Empties LavorazioneAutomaticaCUP only after the user answers Yes. It returns True after the
    ''' truncation and False when the user declines or an error occurs; an error also shows a
    ''' message.
    ''' </summary>
    Function BloccLavorazioneAutomaticaCUP() As Boolean
        If Messaggi.SiNo("Attenzione!" & vbNewLine & "Sei sicuro di bloccare la lavorazione delle notifiche CUP?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.Yes Then
            Using cn As New SqlConnection(GetConnectionString)
                Try
                    Dim cmd As New SqlCommand
                    With cmd
                        .Connection = cn
                        .Connection.Open()
                        .CommandText = "Truncate table LavorazioneAutomaticaCUP;"
                        .CommandType = CommandType.Text
                        .ExecuteNonQuery()
                        .Connection.Close()
                    End With
                    Return True
                Catch ex As Exception
                    Messaggi.Errore("Errore in fase di cancellazione lavorazione automatica notifiche CUP", "Errore...")
                    Return False
                End Try
            End Using
        End If
        Return False
    End Function

    ''' <summary>
    ''' Performs the same truncation without asking for confirmation and without checking for rows
    ''' first. It returns False, with a message, only when the command fails.
    ''' </summary>
    Function AzzeraTabellaLavorazioneAutomaticaCUP() As Boolean
        Using cn As New SqlConnection(GetConnectionString)
            Try
                Dim cmd As New SqlCommand
                With cmd
                    .Connection = cn
                    .Connection.Open()
                    .CommandText = "Truncate table LavorazioneAutomaticaCUP;"
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                    .Connection.Close()
                End With
                Return True
            Catch ex As Exception
                Messaggi.Errore("Errore in fase di cancellazione lavorazione automatica notifiche CUP", "Errore...")
                Return False
            End Try
        End Using
    End Function

#End Region

#Region "Ricerca generica"
    ''' <summary>
    ''' Lists the doctors of a facility in the shared search grid as a modal dialog. The inner join
    ''' on Proprietari drops every doctor whose facility has no matching owner row. The name and
    ''' fiscal code columns are 280 wide, and idMedico is registered with width 0 so it stays in
    ''' each row without taking space on screen.
    ''' </summary>
    Sub WinSearchMedici(IdStruttura As Long)
        Dim sql As String = ""
        '*******************CREO QUERY*************************
        sql = "SELECT [idMedico],[Nominativo],CodiceFiscale FROM [MediciStruttura] inner join Proprietari on MediciStruttura.IdStruttura=Proprietari.IdProprietario"
        sql &= " Where MediciStruttura.IdStruttura=" & IdStruttura.ToString
        '******************************************************
        'AGGIUNGO LE COLONNE VISIBILI*************************************************
        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "CodiceFiscale", "CodiceFiscale", 280, FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Id", "idMedico", 0, FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        '***********************************************************************************************************
        frmGriglia.nomefileVisualizzazione = "lstMedici"
        ' The grid receives a connection string and the query text rather than data, so it runs
        ' the query itself when it is shown.
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = sql
        frmGriglia.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lists the report-sending managers of a facility together with their role value. The inner
    ''' join on FSE_Ruoli leaves out any manager whose idRuolo has no matching role. The unqualified
    ''' IdStruttura in the WHERE clause only works as long as FSE_Ruoli has no column with the same
    ''' name.
    ''' </summary>
    Sub WinSearchResponsabiliInvio(IdStruttura As Long)
        Dim Str As String = ""
        '*******************CREO QUERY*************************
        Str = "Select ResponsabiliInvioReferto.idResponsabile, ResponsabiliInvioReferto.Nominativo, FSE_Ruoli.Valore "
        Str &= " From ResponsabiliInvioReferto INNER Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"
        Str &= " Where IdStruttura=" & IdStruttura.ToString
        '******************************************************
        'AGGIUNGO LE COLONNE VISIBILI*************************************************
        AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Ruolo", "Valore", 80, FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "idResponsabile", "idResponsabile", 0, FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        '***********************************************************************************************************
        frmGriglia.nomefileVisualizzazione = "lstResponsabili"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = Str
        frmGriglia.ShowDialog()
    End Sub
#End Region

End Class
