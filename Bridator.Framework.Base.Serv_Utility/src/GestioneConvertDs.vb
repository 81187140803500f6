Imports System.Collections.Specialized
Imports System.Text
Imports System.IO
Imports System.Data.SqlClient
Imports System.Management
Imports Bridator.Framework.Base.Serv_Persistenza
Imports Bridator.Framework.Base.Serv_DefBase
Imports Syncfusion.XlsIO
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports ZipForge
Imports Bridator.Framework.Base.Serv_Messaggi

''' <summary>
''' Converts a DataSetBase to and from a Hashtable of row arrays, and to and from fixed-width
''' Tracont files. Exports return a padded text report of every field written.
''' </summary>
Public Class GestioneConvertDs

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Converte un dataset (e le tabelle) in un hashtable
    ''' </summary>
    ''' <param name="objds">dataset base</param>
    ''' <remarks></remarks>
    Public Function DsToHashtable(ByVal objds As DataSetBase) As Hashtable
        Dim objHashtable As New Hashtable
        Return DsToHashtable(objHashtable, objds)
    End Function
    ''' <summary>
    ''' Converte un dataset (e le tabelle) in un hashtable
    ''' </summary>
    ''' <param name="objHashtable">hashtable in cui vengono inseriti i dati</param>
    ''' <param name="objds">dataset di origine</param>
    ''' <remarks></remarks>
    Public Function DsToHashtable(ByVal objHashtable As Hashtable, ByVal objds As DataSetBase) As Hashtable
        ' A Nothing argument is replaced locally, so callers must use the returned hashtable.
        If objHashtable Is Nothing Then objHashtable = New Hashtable
        Dim objrwData As DataRow
        Dim objdt As DataTable
        Dim nRow As Integer
        For Each objdt In objds.Tables
            ' Each table becomes an array of bridator rows' ItemArray values in row order. An empty
            ' table gives a zero-length array.
            Dim arrRow(objdt.Rows.Count - 1) As Object
            For nRow = 0 To objdt.Rows.Count - 1
                arrRow(nRow) = objdt.Rows(nRow).ItemArray
            Next
            ' Add throws if the hashtable already holds a key equal to this table name.
            objHashtable.Add(objdt.TableName, arrRow)
        Next
        ' These entries are added only when absent. Values already in a passed-in hashtable, or a
        ' table with one of these names, take precedence over the dataset's own properties.
        If objHashtable.ContainsKey("SiglaUtente") = False Then
            objHashtable.Add("SiglaUtente", objds.SiglaUtente)
        End If
        If objHashtable.ContainsKey("SuffissoNomeDatabase") = False Then
            objHashtable.Add("SuffissoNomeDatabase", objds.SuffissoNomeDatabase)
        End If
        Return objHashtable
    End Function
    ''' <summary>
    ''' da un hashtable al dataset
    ''' </summary>
    ''' <param name="objHashtable">hashtable contenente il dataset</param>
    ''' <param name="objds">dataset da ricaricare (Non viene cancellato)</param>
    ''' <remarks></remarks>
    Public Function HashtableToDs(ByVal objHashtable As HashTable, ByVal objds As DataSetBase) As DataSetBase
        Dim dic As IDictionaryEnumerator
        Dim objdt As DataTable
        Dim objrwData As DataRow
        Dim arrRow As Object()
        Dim nRow As Integer
        dic = objHashtable.GetEnumerator
        ' Constraints are off while loading because Hashtable enumeration order is unspecified, so
        ' child tables may load before their parents.
        objds.EnforceConstraints = False
        Do While dic.MoveNext
            If dic.Key.ToString = "SiglaUtente" Then
                objds.SiglaUtente = dic.Value.ToString
            ElseIf dic.Key.ToString = "SuffissoNomeDatabase" Then
                objds.SuffissoNomeDatabase = dic.Value.ToString
            Else
                objdt = objds.Tables(dic.Key.ToString)
                If objdt Is Nothing = False Then
                    objdt.BeginLoadData()
                    arrRow = dic.Value
                    For nRow = 0 To arrRow.Length - 1
                        ' With True each row is accepted at once. A row whose primary key matches
                        ' an existing row overwrites it instead of being added. Keys that name no
                        ' table are ignored.
                        objdt.LoadDataRow(arrRow(nRow), True)
                    Next
                    objdt.EndLoadData()
                End If
            End If
        Loop
        'attiva i vincoli e controlla i dati
        Try
            ' Re-enabling constraints validates everything loaded. On failure, every row error is
            ' collected into one message, and the original exception is kept as the inner one.
            objds.EnforceConstraints = True
        Catch ex As Exception
            Dim objrow As DataRow
            Dim msgErr As String = "Errore in HashtableToDs" & vbCrLf
            For Each objdt In objds.Tables
                If objdt.HasErrors Then
                    For Each objrow In objdt.Rows
                        If objrow.HasErrors Then
                            msgErr &= objrow.RowError & vbCrLf
                        End If
                    Next
                End If
            Next
            Throw New Exception(msgErr, ex)
        End Try
        Return objds
    End Function
    ''' <summary>
    ''' da un hashtable al dataset , inserisce i dati dalla riga 0 poi va sequenziale, 
    '''                            quindi i dati vecchi dalla riga 0 vengono spostati in coda
    ''' </summary>
    ''' <param name="objHashtable">hashtable contenente il dataset</param>
    ''' <param name="objds">dataset da ricaricare (Non viene cancellato)</param>
    ''' <remarks></remarks>
    Public Function HashtableToDsInsertAtzero(ByVal objHashtable As HashTable, ByVal objds As DataSetBase) As DataSetBase
        Dim dic As IDictionaryEnumerator
        Dim objdt As DataTable
        Dim objrwData As DataRow
        Dim arrRow As Object()
        Dim nRow As Integer
        dic = objHashtable.GetEnumerator
        objds.EnforceConstraints = False
        Do While dic.MoveNext
            If dic.Key.ToString = "SiglaUtente" Then
                objds.SiglaUtente = dic.Value.ToString
            ElseIf dic.Key.ToString = "SuffissoNomeDatabase" Then
                objds.SuffissoNomeDatabase = dic.Value.ToString
            Else
                objdt = objds.Tables(dic.Key.ToString)
                If Not (objdt Is Nothing) Then
                    objdt.BeginLoadData()
                    arrRow = dic.Value
                    For nRow = 0 To arrRow.Length - 1
                        Dim objRowNew As DataRow
                        objRowNew = objdt.NewRow
                        objRowNew.ItemArray = arrRow(nRow)
                        ' Inserting at nRow keeps the incoming order at the top and pushes
                        ' existing rows after them. Unlike HashtableToDs, new rows stay Added, and
                        ' a matching key is not merged into an existing row.
                        objdt.Rows.InsertAt(objRowNew, nRow)
                    Next
                    objdt.EndLoadData()
                End If
            End If
        Loop
        ' A constraint failure here surfaces as the raw exception, without the collected row
        ' errors.
        objds.EnforceConstraints = True
        Return objds
    End Function
    ''' <summary>
    ''' Passo da formato Tracont a Dataset
    ''' </summary>
    ''' <param name="objds">DataSet base</param>
    ''' <param name="strNomeFileDef">Nome ile file definizione</param>
    ''' <param name="strNomeTab">Nome tab DS</param>
    ''' <returns>Data set riempito con le informazioni di Tracont</returns>
    ''' <remarks></remarks>
    Public Function TracontToDs(ByVal objds As DataSetBase, ByVal strNomeFileDef As String, ByVal strNomeTab As String) As DataSetBase
        Dim objRowData As DataRow                   'Row Data
        Dim objCol As DataColumn                    'generica colonna
        Dim objColKey As DataColumn                 'colonna chiave
        Dim strPropTipoCampo As String, strPropLenCampo As String
        Dim intLen As Integer                       'lunghezza della tabella
        Dim intPosCar As Integer                    'posizioen del carattere
        Dim intCampoPos As Integer, intCampoLen As Integer
        Dim strRigo As String, strCampoVal As String                'riga corrente
        Dim objFile As System.IO.StreamReader       'stream di uscita
        Dim bolKeyVal As Boolean                    'è vero se c'è un valora da inserire come KEY
        Dim bolOpenFile As Boolean                  'Imposta a False se il file non è aperto
        Dim ex As Exception                         'Oggetto di errore
        Dim intNRigoTracont As Integer              'Indice del rigo Tracont che si sta scrivendo

        'apre il file di definizione
        If System.IO.File.Exists(strNomeFileDef) Then
            objFile = Nothing
            bolOpenFile = True
            Try
                objFile = New System.IO.StreamReader(strNomeFileDef, System.Text.Encoding.Default)
            Catch ex
                bolOpenFile = False
            End Try

            'Test se ho avuti problemi di apertura del file
            If bolOpenFile Then
                Try
                'Ricava le informazioni dalla Data Table
                intLen = CObj(objds.Tables(strNomeTab)).RetLenTab        'lunghezza derivante dalla riga della tabella metainfo
                strPropTipoCampo = CObj(objds).RetExtPropTipoCampoOrg
                strPropLenCampo = CObj(objds).RetExtPropLenCampoOrg

                'va a leggere le varie righe
                intNRigoTracont = 0                                                                 'indice del Rigo dentro Tracont
                strRigo = ""
                Do While objFile.Peek >= 0
                    strRigo = objFile.ReadLine                                                      'riga corrente
                    intNRigoTracont += 1                                                            'Rigo Corrente Tracont
                    If strRigo = "" Then Continue Do                                                'salta le righe vuote
                    ' Only lines exactly RetLenTab characters long are parsed; others are skipped
                    ' without notice. A missing or unreadable file returns the dataset unchanged.
                    If strRigo.Length <> intLen Then Continue Do                                    'scarta eventualmente le righe corrotte
                    'Ho Verificato che il rigo ha la stessa Len della Tab quindi lo leggo

                    'Inseriro il rrigo del DS
                    Dim objrwNewData As DataRow = Nothing                                           'Riga nuova senza collegarla subito alla DataTable
                    objrwNewData = objds.Tables(strNomeTab).NewRow()                               'Crea il rigo DS
                    'una volta trovata la chiave primaria inserisce la riga

                    'Test dove devo convertire e leggere il tipo corretto
                    intPosCar = 0
                    Dim intKey As Integer
                    For intKey = 0 To objds.Tables(strNomeTab).Columns.Count - 1
                        objCol = DirectCast(objds.Tables(strNomeTab).Columns(intKey), DataColumn)
                        intCampoPos = objCol.ExtendedProperties.Item(strPropTipoCampo)
                        intCampoLen = objCol.ExtendedProperties.Item(strPropLenCampo)

                        If intCampoLen > 0 Then
                            'inizio a settare di valori
                            strCampoVal = ""
                            strCampoVal = strRigo.Substring(intPosCar, intCampoLen)             'estrapola dal rigo il campo

                            'setto se il Campo è una PK
                            Dim bolPkCol As Boolean = False
                            For Each objColKey In objds.Tables(strNomeTab).PrimaryKey
                                If objColKey.ColumnName = objCol.ColumnName Then bolPkCol = True
                            Next

                            'Iniza il casting del tipo
                            If objCol.DataType Is GetType(System.String) Then
                                If bolPkCol Then
                                    ' Key strings lose only trailing spaces, so leading spaces
                                    ' stay part of the key. Other strings are trimmed on both
                                    ' sides, and a blank one leaves the column DBNull.
                                    objrwNewData(objCol.ColumnName) = strCampoVal.TrimEnd
                                Else
                                    strCampoVal = Trim(strCampoVal)
                                    If strCampoVal.Length > 0 Then objrwNewData(objCol.ColumnName) = strCampoVal.TrimEnd
                                End If

                            End If

                            If objCol.DataType Is GetType(System.Int32) Then
                                Dim intValue As Integer
                                ' Val reads the leading numeric part and gives 0 for blank or
                                ' non-numeric text. A value outside the Int32 range throws on
                                ' assignment. A non-key 0 is left DBNull, so a written 0 reads
                                ' back as null.
                                intValue = Microsoft.VisualBasic.Val(strCampoVal)
                                If bolPkCol Then
                                    objrwNewData(objCol.ColumnName) = intValue
                                Else
                                    If intValue <> 0 Then
                                        objrwNewData(objCol.ColumnName) = intValue
                                    End If
                                End If
                            End If
                            If objCol.DataType Is GetType(System.Decimal) Then
                                Dim decValue As Decimal
                                ' Val accepts only a dot as decimal separator, so commas are
                                ' converted first: "  12,50" becomes 12.5. A non-key zero stays
                                ' DBNull.
                                decValue = Microsoft.VisualBasic.Val(strCampoVal.Replace(",", "."))
                                If bolPkCol Then
                                    objrwNewData(objCol.ColumnName) = decValue
                                Else
                                    If decValue <> 0 Then objrwNewData(objCol.ColumnName) = decValue
                                End If
                            End If
                            If objCol.DataType Is GetType(System.Boolean) Then
                                objrwNewData(objCol.ColumnName) = False
                                ' Only "X", with any trailing spaces, means True; a blank field
                                ' gives False rather than DBNull.
                                If strCampoVal.TrimEnd = "X" Then objrwNewData(objCol.ColumnName) = True
                            End If
                            If objCol.DataType Is GetType(DateTime) Then
                                Dim intAnno As Integer
                                Dim intMese As Integer
                                Dim intGiorno As Integer
                                ' The layout is DDMMYYYY at the start of the field, and a field
                                ' shorter than 8 characters throws. A zero day, month or year
                                ' leaves the column null, while an impossible value such as month
                                ' 13 throws.
                                intAnno = Microsoft.VisualBasic.Val(strCampoVal.Substring(4, 4))
                                intMese = Microsoft.VisualBasic.Val(strCampoVal.Substring(2, 2))
                                intGiorno = Microsoft.VisualBasic.Val(strCampoVal.Substring(0, 2))
                                'Controllo se valori maggiori di zeri altrimenti non inserisce la data
                                If intAnno <> 0 And intMese <> 0 And intGiorno <> 0 Then
                                    objrwNewData(objCol.ColumnName) = New DateTime(intAnno, intMese, intGiorno)
                                End If
                            End If
                        End If
                        ' A field starts at the running sum of the preceding columns' lengths in
                        ' column order, so columns must be declared in file order. Columns with
                        ' length 0 consume no characters.
                        intPosCar += intCampoLen
                    Next
                    'verifica se il rigo è una chiave o no
                    bolKeyVal = False
                    ' A row is kept when at least one key column has text, so a table with no
                    ' primary key never receives rows. A key equal to an existing row's key can
                    ' make Add throw.
                    For Each objColKey In objds.Tables(strNomeTab).PrimaryKey
                        If objrwNewData.Item(objColKey.ColumnName).ToString.Length > 0 Then
                            'il campo è in chiave
                            bolKeyVal = True
                        End If
                    Next

                    'Attacca la riga dentro il DS
                    If bolKeyVal Then
                        'se era una riga chiave allora l'aggiunge
                        objds.Tables(strNomeTab).Rows.Add(objrwNewData)
                    Else
                        'il campo non è considerabile valido
                    End If
                Loop

                Finally
                'chiude il file
                objFile.Close()
                End Try
            End If
        End If
        'ok
        Return objds
    End Function
    ''' <summary>
    ''' Passa da un Dataset a un file in formato Tracont
    ''' </summary>
    ''' <param name="objds">Dataset Base</param>
    ''' <param name="objFile">nome compreso di path del file di uscita</param>
    ''' <param name="strNomeFileDef">nome compreso di path del file di definizione</param>
    ''' <param name="strNomeTab">Nome della tabella da usare</param>
    ''' <returns>rigo e campo che hanno determinato l'errore</returns>
    ''' <remarks></remarks>
    Public Function DsToTracont(ByVal objds As DataSetBase, ByRef objFile As System.IO.StreamWriter, ByVal strNomeFileDef As String, ByVal strNomeTab As String) As StringCollection
        Return ConvDsToTracont(objds, objFile, strNomeFileDef, strNomeTab, Nothing)
    End Function
    ''' <summary>
    ''' Passa da un Dataset a un file in formato Tracont
    ''' </summary>
    ''' <param name="objds">Dataset Base</param>
    ''' <param name="objFile">nome compreso di path del file di uscita</param>
    ''' <param name="strNomeFileDef">nome compreso di path del file di definizione</param>
    ''' <param name="strNomeTab">Nome della tabella da usare</param>
    ''' <returns>rigo e campo che hanno determinato l'errore</returns>
    ''' <remarks></remarks>
    Public Function DsToTracont(ByVal objds As DataSetBase, ByRef objFile As System.IO.StreamWriter, ByVal strNomeFileDef As String, ByVal strNomeTab As String, ByVal colCampiOrd As System.Collections.ArrayList) As StringCollection
        Return ConvDsToTracont(objds, objFile, strNomeFileDef, strNomeTab, colCampiOrd)
    End Function

    ''' <summary>
    ''' Passa da un Dataset a un file in formato Tracont
    ''' </summary>
    ''' <param name="objds">Dataset Base</param>
    ''' <param name="strNomeFileDef">nome compreso di path del file di definizione</param>
    ''' <param name="strNomeTab">Nome della tabella da usare</param>
    ''' <returns>rigo e campo che hanno determinato l'errore</returns>
    ''' <remarks></remarks>
    Public Function DsToTracont(ByVal objds As DataSetBase, ByVal strNomeFileDef As String, ByVal strNomeTab As String) As StringCollection
        Return ConvDsToTracont(objds, strNomeFileDef, strNomeTab, Nothing)
    End Function
    ''' <summary>
    ''' Passa da un Dataset a un file in formato Tracont
    ''' </summary>
    ''' <param name="objds">Dataset Base</param>
    ''' <param name="strNomeFileDef">nome compreso di path del file di definizione</param>
    ''' <param name="strNomeTab">Nome della tabella da usare</param>
    ''' <returns>rigo e campo che hanno determinato l'errore</returns>
    ''' <remarks></remarks>
    Public Function DsToTracont(ByVal objds As DataSetBase, ByVal strNomeFileDef As String, ByVal strNomeTab As String, ByVal colCampiOrd As System.Collections.ArrayList) As StringCollection
        Return ConvDsToTracont(objds, strNomeFileDef, strNomeTab, colCampiOrd)
    End Function
    ''' <summary>
    ''' Passa da un Dataset a un file in formato Tracont
    ''' </summary>
    ''' <param name="objds">Dataset Base</param>
    ''' <param name="objFile">stream del file di uscita</param>
    ''' <param name="strNomeFileDef">nome compreso di path del file di definizione</param>
    ''' <param name="strNomeTab">Nome della tabella da usare</param>
    ''' <returns>rigo e campo che hanno determinato l'errore</returns>
    ''' <remarks></remarks>
    Private Function ConvDsToTracont(ByVal objds As DataSetBase, ByRef objFile As System.IO.StreamWriter, ByVal strNomeFileDef As String, ByVal strNomeTab As String, ByVal colCampiOrd As System.Collections.ArrayList) As StringCollection
        Dim colResult As StringCollection
        Dim objRowData As DataRow                   'Row Data
        Dim objCol As DataColumn                    'generica colonna
        Dim intLen As Integer                       'lunghezza della tabella
        Dim strPropTipoCampo As String, strPropLenCampo As String, strPropLenDec As String
        Dim intCampoPos As Integer, intCampoLen As Integer, intCampoDec As Integer
        Dim bolWrFile As Boolean
        Dim strSort As String
        Dim strValCol As String
        Dim nRigo As Integer
        Dim objStrRigo As StringBuilder

        colResult = New StringCollection

        Dim ex As Exception                         'Oggetto di errore


        'ottiene i dati dal dataset
        colResult = ResDsToTracont(colResult, strNomeFileDef, strNomeTab, "", "", "", "", "")
        'Ricava le informazioni dalla Data Table
        intLen = CObj(objds.Tables(strNomeTab)).RetLenTab        'lunghezza derivante dalla riga della tabella metainfo

        strPropTipoCampo = CObj(objds).RetExtPropTipoCampoOrg
        strPropLenCampo = CObj(objds).RetExtPropLenCampoOrg
        strPropLenDec = CObj(objds).RetExtPropLenDec
        'va a scrivere le varie righe
        bolWrFile = False

        strSort = ""
        If colCampiOrd Is Nothing = False AndAlso colCampiOrd.Count > 0 Then
            Dim strcol As String
            Dim strcomma As String

            strcomma = ""
            For Each strcol In colCampiOrd
                strSort = strSort & strcomma & strcol
                strcomma = ", "
            Next
        End If


        nRigo = 0
        ' An empty sort keeps the table's default order. Otherwise the listed column names are
        ' joined as "A, B", so each entry may carry bridator own ASC or DESC.
        Dim objRows() As DataRow = objds.Tables(strNomeTab).Select("", strSort)
        Dim objData As DataRow
        For Each objData In objRows
            nRigo = nRigo + 1
            Dim intPosCar As Integer = 0
            objStrRigo = New StringBuilder
            'Test dove devo convertire e leggere il tipo corretto
            Dim intKey As Integer
            For intKey = 0 To objds.Tables(strNomeTab).Columns.Count - 1
                objCol = DirectCast(objds.Tables(strNomeTab).Columns(intKey), DataColumn)
                intCampoPos = objCol.ExtendedProperties.Item(strPropTipoCampo)
                intCampoLen = objCol.ExtendedProperties.Item(strPropLenCampo)
                intCampoDec = objCol.ExtendedProperties.Item(strPropLenDec)
                'inizio a settare di valori
                strValCol = ""
                If intCampoLen > 0 Then
                    ' Nulls and dates not after DateTime.MinValue are written as a blank field.
                    ' This matches the import, which leaves blank or zero dates null.
                    If objData.IsNull(objCol.ColumnName) = False AndAlso _
                        (objCol.DataType IsNot GetType(DateTime) OrElse _
                        GestioneDataTable.ReadColumn(objData, objCol.ColumnName) > DateTime.MinValue) Then
                        Dim objTipoCol As Type = objCol.DataType
                        If objTipoCol Is GetType(System.String) Then
                            strValCol = objData.Item(objCol.ColumnName).ToString
                        End If
                        If objTipoCol Is GetType(System.Int32) Then
                            Dim intValue As Integer
                            intValue = 0
                            intValue = CType(objData.Item(objCol.ColumnName), Integer)
                            strValCol = intValue.ToString
                        End If
                        If objTipoCol Is GetType(System.Decimal) Then
                            Dim decValue As Decimal
                            decValue = 0
                            decValue = CType(objData.Item(objCol.ColumnName), Decimal)
                            Dim strValV As String

                            ' Decimal text follows the current culture, so a comma separator is
                            ' turned into a dot before splitting on it.
                            strValV = decValue.ToString.Replace(",", ".")
                            Dim intMaxDec As Integer
                            intMaxDec = 6
                            Dim strIntVal As String
                            Dim strDecVal As String
                            strIntVal = ""
                            strDecVal = "".PadRight(intMaxDec, "0"c)

                            Dim arrStr(1) As String
                            arrStr = strValV.Split("."c)

                            strIntVal = arrStr(0)
                            ' The fraction is padded to 6 places, then cut (not rounded) to the
                            ' defined decimal count, capped at 6. For example 12.3456 with 2
                            ' decimals gives "12.34", and with 0 decimals gives "12".
                            If arrStr.Length = 2 Then strDecVal = arrStr(1).PadRight(intMaxDec, "0"c)

                            If intCampoDec = 0 Then
                                strDecVal = ""
                            Else
                                If intCampoDec > strDecVal.Length Then intCampoDec = strDecVal.Length
                                strDecVal = "." & strDecVal.Substring(0, intCampoDec)
                            End If

                            ' An all-zero fraction is dropped, so 5.00 with 2 decimals writes "5".
                            ' The import reads either form back as 5.
                            If Microsoft.VisualBasic.Val(strDecVal) = 0 Then strDecVal = ""

                            strValCol = strIntVal & strDecVal
                        End If
                        If objTipoCol Is GetType(System.Boolean) Then
                            Dim bolCaColValue As Boolean = False
                            bolCaColValue = CType(objData.Item(objCol.ColumnName), Boolean)
                            If bolCaColValue Then strValCol = "X"
                        End If
                        If objTipoCol Is GetType(System.DateTime) Then
                            Dim dateCurr As DateTime = Nothing
                            dateCurr = CType(objData.Item(objCol.ColumnName), DateTime)
                            'splitta il valore
                            strValCol = dateCurr.Day.ToString.PadLeft(2, "0"c) & dateCurr.Month.ToString.PadLeft(2, "0"c) & dateCurr.Year.ToString.PadLeft(4, "0"c)
                        End If
                    End If
                    strValCol = strValCol.PadRight(intCampoLen)
                    'aggiunge il valore al rigo Tracont
                    objStrRigo.Append(strValCol)
                End If

                ' Runs for every column, including zero-length ones that add nothing to the file.
                ' The position is 1-based: a field after fields of 10 and 5 characters is reported
                ' at 16.
                colResult = ResDsToTracont(colResult, strNomeFileDef, strNomeTab, nRigo.ToString, objCol.ColumnName, (intPosCar + 1).ToString, intCampoLen.ToString, strValCol)

                intPosCar = intPosCar + intCampoLen
            Next
            objStrRigo.Append(vbCrLf)
            'Inserisce la Stringa del Rigo Tracont dentro file
            If objStrRigo.ToString.Length = intLen + 2 Then
                bolWrFile = True
                objFile.Write(objStrRigo.ToString)
            End If

        Next
        'chiude il file
        If bolWrFile Then
            Try
                objFile.Flush()
            Catch ex
            End Try
        End If
        Return colResult
    End Function


    ''' <summary>
    ''' Passa da un Dataset a un file in formato Tracont
    ''' </summary>
    ''' <param name="objds">Dataset Base</param>
    ''' <param name="strNomeFileDef">nome compreso di path del file di uscita</param>
    ''' <param name="strNomeTab">Nome della tabella da usare</param>
    ''' <returns>rigo e campo che hanno determinato l'errore</returns>
    ''' <remarks></remarks>
    Private Function ConvDsToTracont(ByVal objds As DataSetBase, ByVal strNomeFileDef As String, ByVal strNomeTab As String, ByVal colCampiOrd As System.Collections.ArrayList) As StringCollection
        Dim colResult As New StringCollection
        Dim bolError As Boolean

        bolError = False
        'cancella il file per riscriverlo
        If System.IO.File.Exists(strNomeFileDef) Then
            Try
                ' Here the path is the output file, which is deleted and rewritten. If deleting or
                ' opening fails, an empty report is returned and nothing is written.
                System.IO.File.Delete(strNomeFileDef)
            Catch ex As Exception
                bolError = True
            End Try
        End If
        'apre lo stream di scrittura
        If bolError = False Then
            Dim objStreamWriter As System.IO.StreamWriter = Nothing
            Dim bolOpenFile As Boolean = True

            Try
                objStreamWriter = New System.IO.StreamWriter(strNomeFileDef, False, System.Text.Encoding.Default)
            Catch ex As Exception
                bolOpenFile = False
            End Try
            If bolOpenFile Then
                Try
                ' The path is passed on only for the report title.
                colResult = ConvDsToTracont(objds, objStreamWriter, strNomeFileDef, strNomeTab, colCampiOrd)
                Finally
                objStreamWriter.Close()
                End Try
            End If
        End If
        'fine
        Return colResult
    End Function
    Private Function ResDsToTracont(ByVal colResult As StringCollection, ByVal strNomeFileDef As String, ByVal strNomeTab As String, ByVal strRigo As String, ByVal strCampo As String, ByVal strPos As String, ByVal strLen As String, ByVal strVal As String) As StringCollection
        Dim strMaskGenerico As String
        Dim c As Char
        Dim lenRigo As Integer = 4
        Dim lenCampo As Integer = 25
        Dim lenPos As Integer = 6
        Dim lenLen As Integer = 4
        Dim lenVal As Integer = 100
        Dim strCampoReport As String

        strMaskGenerico = "|{0}|{1}|{2}|{3}|{4}"

        c = " "c
        strCampoReport = ""

        ' An empty collection means this is the first call. It gets a blank line, the file and
        ' table title, a blank line and the column headings, and the row and field arguments are
        ' ignored. That is why the first call passes empty strings.
        If colResult.Count = 0 Then
            colResult.Add("")
            colResult.Add(String.Format("*** File: {0} - Tab: {1} ***", strNomeFileDef, strNomeTab))
            colResult.Add("")
            '    Tabella Campo
            colResult.Add(String.Format(strMaskGenerico, "Rigo".PadRight(lenRigo, c), "Campo".PadRight(lenCampo, c), "Posiz.".PadRight(lenPos, c), "Len.".PadRight(lenLen, c), "Valore".PadRight(lenVal, c)))
        Else
            'analizzo il campo e prendo solo la parte tante utile
            If strCampo.Length > 0 Then
                ' Column names must either start with "PK_" or carry a five-character prefix.
                ' "PK_" is cut off; otherwise the first 5 characters are dropped. A name shorter
                ' than those lengths makes Substring throw.
                If strCampo.Substring(0, 3).ToUpper = "PK_" Then
                    strCampo = strCampo.Substring(3)
                Else
                    strCampo = strCampo.Substring(5)
                End If
            End If
            'estendo tutti i valori
            strRigo = strRigo.PadRight(lenRigo, c)
            strCampo = strCampo.PadRight(lenCampo, c)
            strPos = strPos.PadRight(lenPos, c)
            strLen = strLen.PadRight(lenLen, c)
            strVal = strVal.PadRight(lenVal, c)
            colResult.Add(String.Format(strMaskGenerico, strRigo, strCampo, strPos, strLen, strVal))
        End If

        Return colResult
    End Function

End Class
