Imports System.IO
Imports Bridator.Framework.Base.Serv_DefBase.mdlDefBase
Imports Bridator.Framework.Base.Serv_Eccezioni.Errori

'classe per decodificare file INI
Public Class GestFileIni

    Public Enum OpIniManage
        Read
        Write
    End Enum

    ''' <summary>
    ''' Reads one key through the Windows profile API. intSize is the buffer length in
    ''' characters, so a longer value comes back cut to intSize - 1. Because the default passed
    ''' is "", a missing key and a key with an empty value both return Nothing.
    ''' </summary>
    Public Shared Function GetFileINI(ByVal strSezione As String, ByVal strId As String, ByVal strFileIni As String, ByVal intSize As Integer) As String
        Dim strBuffer As String
        Dim lngLenght As Integer
        Dim strReadVal As String
        strBuffer = New String(ControlChars.NullChar, intSize) 'strBuffer è il valore ritornato
        strReadVal = ""
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Sotto Mono le API dei profili di kernel32 mancano: il file viene letto con IniManagerOnStr.
            If IniManagerOnStr(_TestoIni(strFileIni), strSezione, strId, strReadVal) Then strBuffer = Microsoft.VisualBasic.Left(strReadVal, intSize - 1)
            lngLenght = If(strReadVal = "", 0, strBuffer.Length)
        Else
            lngLenght = mdlDeclareApi.GetPrivateProfileString(strSezione, strId, strReadVal, strBuffer, intSize, strFileIni)
        End If
        If lngLenght > 0 Then
            strBuffer = Microsoft.VisualBasic.Left(strBuffer, lngLenght)
        Else
            strBuffer = Nothing
        End If
        GetFileINI = strBuffer
    End Function

    Public Shared Function PutFileINI(ByVal strSezione As String, ByVal strId As String, ByVal strFileIni As String, ByVal strValore As String) As Boolean
        ' The API reports failure with 0; any other result counts as success.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Dim strNewIni As String = ""
            If Not IniManagerOnStr(_TestoIni(strFileIni), strSezione, strId, strValore, OpIniManage.Write, strNewIni) Then Return False
            File.WriteAllText(strFileIni, strNewIni, System.Text.Encoding.Default)
            Return True
        End If
        If mdlDeclareApi.WritePrivateProfileString(strSezione, strId, strValore, strFileIni) = 0 Then
            PutFileINI = False
        Else
            PutFileINI = True
        End If
    End Function

    ''' <summary>
    ''' Testo del file INI con righe terminate da CRLF, come lo tratta IniManagerOnStr; vuoto se il file manca.
    ''' </summary>
    Private Shared Function _TestoIni(ByVal strFileIni As String) As String
        If Not File.Exists(strFileIni) Then Return ""
        Return File.ReadAllText(strFileIni, System.Text.Encoding.Default).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
    End Function

    Public Shared Function IniManagerOnStr( _
                          ByVal strIniStr As String, ByVal strSection As String, ByVal strKeyName As String _
                          , Optional ByRef strKeyValue As String = "" _
                          , Optional ByVal intOpMode As OpIniManage = OpIniManage.Read _
                          , Optional ByRef strNewIniStr As String = "") As Boolean

        'gestisce file ini come serie di stringhe. Non utilizza le api di windows (che necessitano del nome del file).
        'Serve per gestire i pacchetti di trasferimento che sono costituiti da file ini.

        'Precondizioni: stringa strIniStr riempita con stringa di testo contenente informazioni key-value organizzate in sezioni (file ini)
        ' strIniStr è la semplice stringa da gestire anche suddivisa in più linee
        ' strSection (INI: section):  nome sezione che racchiude dei valori
        ' strKeyName (INI: key):  chiave che definisce un valore
        ' strKeyValue (INI: default value): usato come parametro in entrata come default value
        '             e in uscita come valore relativo alla strKeyName.
        '             ATTENZIONE: In scrittura mette solo senza spazi prima e dopo il valore
        '             quindi usare trim sul campo per recuperarlo
        ' intOpMode: indica il tipo di mode di operazione:
        '           READ (come INI: get, restituisce in output il valore trovato o se non presente quello di default)
        '           WRITE (come INI: set, scrive nuovo valore o lo aggiunge)

        'ATTENZIONE:
        ' - strKeyValue in READ ritrova solo le "solo prima linea" del valore
        '    cioè se ho chiave su più linee non ritrova tutto il testo ma solo fino a capoverso
        ' - In WRITE può voler dire anche aggiungere sezione o chiave se non c'è

        'Post condizioni: in WRITE il nuovo valore viene riscritto (a parte capoversi) o eventualmente aggiunto o con sezione
        '                 in strNewIniStr mentre in READ il valore viene riscritto in strKeyValue
        ' OUTPUT: la funzione ritorna true se l'operazione è andata a buon fine, false altrimenti

        'GESTIONE ERRORI: gli errori non vengono segnalati, la funzione ritorna false:
        '                 esempi gestiti => stringa vuota, sezione non trovata, chiave non trovata

        Dim blnSectionFound As Boolean
        Dim blnKeyFound As Boolean
        Dim lngNextEqual As Integer
        'LineText è la stringa splittata con l'inizio di riga (contiene key/value, a parte il caso della sua prima linea)
        Dim linetext As String
        Dim LineTextFind As String
        Dim linetextResiduals As String
        linetextResiduals = ""
        LineTextFind = ""
        ' Any exception ends in the False result and is never rethrown. For example, strIniStr
        ' being Nothing fails on .Length.
        Try
            blnSectionFound = False
            blnKeyFound = False

            If intOpMode = OpIniManage.Write Then
                ' strKeyValue is ByRef, so the caller's variable is trimmed too.
                strKeyValue = strKeyValue.Trim
                'In scrittura deve verificare se esiste la sezione e tutto il resto
                ' la prima verifica è la lettura della chiave su tutto il testo
                blnKeyFound = IniManagerOnStr(strIniStr, strSection, strKeyName, LineTextFind, OpIniManage.Read, "")
                If Not blnKeyFound Then
                    'check anche su tutta la sezione in generale
                    'verifica case insensitive e senza spazi prima e dopo l'intestazione
                    If Not SectionExists(strIniStr, strSection) Then
                        'sezione non presente
                        strNewIniStr = strIniStr
                        ' With an empty value nothing is appended, yet the call still reports
                        ' True.
                        If Not strKeyValue = "" Then
                            If Not strIniStr.EndsWith(vbCrLf) And strIniStr.Length > 0 Then
                                strNewIniStr = strNewIniStr & vbCrLf
                            End If
                            strNewIniStr = strNewIniStr & "[" & strSection & "]" & vbCrLf
                            strNewIniStr = strNewIniStr & strKeyName & "=" & strKeyValue & vbCrLf
                        End If
                        IniManagerOnStr = True
                        Exit Function
                    End If
                End If
                ' This is an untouched copy of the input. Bridator length minus what remains
                ' of strIniStr is the consumed part, which is used to cut out the rewritten
                ' prefix.
                linetextResiduals = strIniStr
            End If

            Do While strIniStr.Length > 0
                Dim posLinea As Integer = -1
                While posLinea = -1
                    posLinea = strIniStr.IndexOf(vbCrLf) 'fine prima linea
                    If posLinea = -1 Then
                        ' Appending the same CRLF to both strings keeps their length
                        ' difference equal to the consumed part.
                        strIniStr &= vbCrLf
                        linetextResiduals &= vbCrLf 'compensa il caso senza capoverso nell'ultima linea (su strIniStr)
                    End If
                End While
                linetext = strIniStr.Substring(0, posLinea)
                linetext = linetext.Trim
                ' The next line starts at posLinea + 2, after the CRLF. For example, "a=1"
                ' plus CRLF has posLinea 3 and length 5, so nothing is left.
                If posLinea + 2 > strIniStr.Length - 1 Then
                    strIniStr = ""
                Else
                    strIniStr = strIniStr.Substring(posLinea + 2) 'passa alla linea dopo il capoverso
                End If

                ' Any other header resets blnSectionFound, so keys are only matched inside the
                ' target section. The header compare ignores case.
                If linetext.StartsWith("[") AndAlso linetext.EndsWith("]") Then
                    'ha trovato qualcosa che sicuramente è una nuova sezione
                    blnSectionFound = (linetext.ToUpper = ("[" & strSection & "]").ToUpper)
                End If

                'Se è in scrittura, la chiave non esiste e la sezione è stata trovata inserisce il valore
                'subito dopo l'intestazione della sezione e chiude il ciclo.
                If intOpMode = OpIniManage.Write And blnKeyFound = False And blnSectionFound = True Then
                    'add new line (uguale a quella di prima dopo inserisce la chiave)
                    strNewIniStr = linetextResiduals.Substring(0, linetextResiduals.Length - strIniStr.Length)
                    If Not strKeyValue = "" Then
                        strNewIniStr &= strKeyName & "=" & strKeyValue & vbCrLf
                    End If
                    strNewIniStr &= strIniStr
                    IniManagerOnStr = True
                    Exit Function
                End If

                lngNextEqual = linetext.IndexOf("=")
                If blnSectionFound AndAlso lngNextEqual > -1 Then
                    'il nome della chiave viene confrontato senza spazi (trim) e senza distinzione maiuscole/minuscole
                    If linetext.Substring(0, lngNextEqual).Trim.ToUpper = strKeyName.ToUpper Then
                        'trovata linea richiesta
                        If intOpMode = OpIniManage.Write Then
                            ' The prefix ends where the matched line starts: the consumed
                            ' length minus this line and bridator CRLF.
                            strNewIniStr = linetextResiduals.Substring(0, linetextResiduals.Length - strIniStr.Length - posLinea - 2) '-2 è per ctrl
                            ' An empty value drops the key line, so writing "" removes the
                            ' key.
                            If Not strKeyValue = "" Then strNewIniStr &= strKeyName & "=" & strKeyValue & vbCrLf
                            strNewIniStr &= strIniStr
                            IniManagerOnStr = True
                            Exit Function
                        Else 'read
                            ' Only the text after the first "=" on this line is returned,
                            ' trimmed. A later repeat of the key in the section is never
                            ' reached.
                            strKeyValue = linetext.Substring(lngNextEqual + 1).Trim
                            IniManagerOnStr = True
                            Exit Function
                        End If 'SCRIVI O LEGGI?
                    End If 'chiave richiesta?
                End If 'se siamo in sezione
            Loop 'fino alla fine della stringa
        Catch ex As System.Exception
        End Try
        'se non ha trovato sezione/chiave ritorna false

        'una nota: strKeyValue in lettura mantiene il valore di default se il campo non c'è.
    End Function

    Private Shared Function SectionExists(ByVal strIniStr As String, ByVal strSection As String) As Boolean
        For Each strLine As String In ("" & strIniStr).Split(New String() {vbCrLf}, StringSplitOptions.None)
            If strLine.Trim.ToUpper = ("[" & strSection & "]").ToUpper Then Return True
        Next
        Return False
    End Function


End Class
