' Shared helpers around ADO.NET tables and rows: building table names, running filtered selects,
' reading columns with defaults for DBNull, testing and clearing column values, finding a row's
' position and checking field-name prefixes. The EseguiSelect overloads fill in an empty filter,
' an empty sort and current rows, then pass to one method that wraps any failure in a
' ServiziException. ReadColumn replaces DBNull with a type default, while IsColumnEmpty treats
' DBNull and blank text, Date.MinValue or zero as empty. A value read back through ReadColumn can
' therefore still test as empty. No state is kept, and the class cannot be instantiated.
Option Explicit On
Option Strict On

Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Messaggi

'*************************************************************
''' <summary>
''' Classe per la gestione generale di DataTable
''' </summary>
'*************************************************************
Public Class GestioneDataTable
    '----------------------------------------------------------------------------
    Private Sub New()
        ' -- Impedisce la creazione diretta di un Oggetto ----
    End Sub
    '-----------------------------------------------------------------------------
    Public Shared Function NomeTabella(ByVal strNomeDb As String, _
                                          ByVal strNomeTabella As String) As String
        ' Forwards to DataTableBase.NomeTabella; the overload below adds a schema argument.
        Return DataTableBase.NomeTabella(strNomeDb, strNomeTabella)
    End Function
    '------------------------------------------------------------------------------
    Public Shared Function NomeTabella(ByVal strNomeDb As String, _
                                        ByVal strNomeTabella As String, _
                                        ByVal strSchema As String) As String
        Return DataTableBase.NomeTabella(strNomeDb, strNomeTabella, strSchema)
    End Function
    '-----------------------------------------------------------------------------
    Public Shared Function EseguiSelect(ByVal dtTable As DataTableBase) As DataRow()
        ' An empty filter and sort with CurrentRows return every row of the table that is not
        ' deleted.
        Return EseguiSelect(dtTable, "", "", Data.DataViewRowState.CurrentRows)
    End Function
    Public Shared Function EseguiSelect(ByVal dtTable As DataTableBase, _
                                         ByVal strFilterExpression As String) As DataRow()
        Return EseguiSelect(dtTable, strFilterExpression, "", Data.DataViewRowState.CurrentRows)
    End Function
    Public Shared Function EseguiSelect(ByVal dtTable As DataTableBase, _
                                         ByVal strFilterExpression As String, _
                                         ByVal strSort As String) As DataRow()
        Return EseguiSelect(dtTable, strFilterExpression, strSort, Data.DataViewRowState.CurrentRows)
    End Function

    Public Shared Function EseguiSelect(ByVal dtTable As DataTableBase, _
                                         ByVal strFilterExpression As String, _
                                         ByVal strSort As String, _
                                         ByVal DataViewRowState As System.Data.DataViewRowState) As DataRow()
        Try
            ' Filter and sort use DataColumn expression syntax; a malformed expression or an
            ' unknown column makes Select throw, which the Catch handles.
            Return DirectCast(dtTable, DataTable).Select(strFilterExpression, strSort, DataViewRowState)
        Catch err As Exception
            ' The message text is looked up by id through DbConfig, and the caught exception is
            ' passed along with it.
            Throw New ServiziException( _
                    DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.EseguiSelectError), _
                    err) 'errore esecuzione select
        End Try

    End Function
    '-----------------------------------------------------------------------------
    Public Shared Function ReadColumn(ByVal objRow As DataRow, _
                                         ByVal strColumnName As String) As Object
        ' A DBNull value becomes the default for bridator column type: "" for String, Date.MinValue
        ' for Date, 0 for Integer and Decimal, False for Boolean. Columns of any other type,
        ' such as Double or Int64, still return DBNull.Value.
        Dim objDest As Object
        objDest = objRow.Item(strColumnName)
        If objDest Is DBNull.Value Then
            'Assegna un valore di default
            Select Case objRow.Table.Columns.Item(strColumnName).DataType
                Case GetType(String) : objDest = ""
                Case GetType(Date) : objDest = Date.MinValue
                Case GetType(Integer), GetType(Decimal) : objDest = 0
                Case GetType(Boolean) : objDest = False
                    'case gestiti se necessari..
            End Select
        End If
        Return objDest
    End Function
    ''' <summary>
    ''' Reads one row version. When the row lacks that version, e.g. Original on a newly added row,
    ''' objDest stays DBNull and the type default is returned instead of an exception.
    ''' </summary>
    Public Shared Function ReadColumn(ByVal objRow As DataRow, _
                                          ByVal strColumnName As String, _
                                          ByVal Version As DataRowVersion) As Object
        Dim objDest As Object = DBNull.Value

        If (objRow.HasVersion(Version)) Then
            objDest = objRow.Item(strColumnName, Version)
        End If
        If objDest Is DBNull.Value Then
            'Assegna un valore di default
            Select Case objRow.Table.Columns.Item(strColumnName).DataType
                Case GetType(String) : objDest = ""
                Case GetType(Date) : objDest = Date.MinValue
                Case GetType(Integer), GetType(Decimal) : objDest = 0
                Case GetType(Boolean) : objDest = False
                    'case gestiti se necessari..
            End Select
        End If
        Return objDest
    End Function
    '-----------------------------------------------------------------------------
    Public Shared Function IsColumnEmpty(ByVal objRow As DataRow, _
                                          ByVal strColumnName As String) As Boolean

        Dim bolVuoto As Boolean = False
        Dim objDest = objRow.Item(strColumnName)
        If objDest Is DBNull.Value Then
            bolVuoto = True
        Else
            'Controlla che non sia vuoto
            Select Case objRow.Table.Columns.Item(strColumnName).DataType
                ' Whitespace-only text counts as empty, e.g. "  " gives True; numeric types are
                ' empty at zero; Boolean and unlisted types count as empty only when DBNull.
                Case GetType(String) : bolVuoto = (objDest.ToString.Trim = "")
                Case GetType(Date) : bolVuoto = (CDate(objDest) = Date.MinValue)
                Case GetType(Decimal) : bolVuoto = (CDec(objDest) = 0)
                Case GetType(Double) : bolVuoto = (CDbl(objDest) = 0)
                Case GetType(Int16) : bolVuoto = (CShort(objDest) = 0)
                Case GetType(Integer) : bolVuoto = (CInt(objDest) = 0)
                Case GetType(Int64) : bolVuoto = (CLng(objDest) = 0)
                Case GetType(Single) : bolVuoto = (CSng(objDest) = 0)
                    'case gestiti se necessari..
            End Select
        End If
        Return bolVuoto
    End Function
    '-----------------------------------------------------------------------------
    Public Shared Function ClearAllColumn(ByVal dsDataset As DataSetBase, _
                                            ByVal strTableName As String, _
                                            ByVal intRowNumber As Integer) As DataSetBase

        ' An unknown table name or a row index out of range makes this line throw; the dataset is
        ' changed in place and the same reference is returned.
        Dim objRow As DataRow = dsDataset.Tables.Item(strTableName). _
                                                Rows.Item(intRowNumber)
        Dim intcol As Integer

        'azzera i campi colonne ReadWrite
        For intcol = 0 To dsDataset.Tables.Item(strTableName).Columns.Count - 1
            ' ReadOnly columns keep their values.
            If Not objRow.Table.Columns.Item(intcol).ReadOnly Then
                Dim objDest As Object = objRow.Item(intcol)
                ' DBNull cells stay DBNull; others become "" for String, Date.MinValue for Date
                ' and 0 for every other type.
                If Not (objDest Is DBNull.Value) Then
                    'Assegna un valore di default
                    Select Case objRow.Table.Columns.Item(intcol).DataType
                        Case GetType(String) : objDest = ""
                        Case GetType(Date) : objDest = Date.MinValue
                            'case gestiti se necessari..

                        Case Else : objDest = 0

                    End Select
                    '---------------------------------------------------------------------
                    objRow.Item(intcol) = objDest
                    '---------------------------------------------------------------------
                End If
            End If
        Next
        '-------------------------------------------------------------------------------------
        Return dsDataset
    End Function
    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------
    Public Shared Function RetPositionRow(ByVal objdt As DataTable, _
                                            ByVal objdrw As DataRow) As Integer
        ' Stays -1 when the row is not found.
        Dim intPosix As Integer = -1
        Dim i As Integer = 0
        For i = 0 To objdt.Rows.Count - 1
            ' DataRow does not override Equals, so only the same row object matches; the index
            ' counts rows marked deleted, since they remain in Rows.
            If objdrw.Equals(objdt.Rows(i)) Then
                intPosix = i
                Exit For
            End If
        Next

        Return intPosix
    End Function
    '-----------------------------------------------------------------------------
    Public Shared Function IsValidPrefix(ByVal strCampo As String) As Boolean
        '-------------------------------------------------------------------------
        'Restituisce VERO se il prefisso "pk_" esiste, oppure se inizia
        'con una lettera seguita da 3 cifre.
        '-------------------------------------------------------------------------
        If strCampo.Length >= 4 Then
            ' A letter followed by three digits at the start, e.g. "A123Nome" gives True and
            ' "A12B" does not; Char.IsNumber also accepts non-ASCII numeric characters.
            Dim strCar As String
            strCar = strCampo(0)
            If Char.IsLetter(CChar(strCar)) Then
                strCar = strCampo(1)
                If Char.IsNumber(CChar(strCar)) Then
                    strCar = strCampo(2)
                    If Char.IsNumber(CChar(strCar)) Then
                        strCar = strCampo(3)
                        If Char.IsNumber(CChar(strCar)) Then
                            Return True
                        End If
                    End If
                End If
            End If
        End If
        '-------------------------------------------------------------------------
        If strCampo.ToUpper.StartsWith("PK_") Then
            ' ToUpper makes the test case-insensitive, so "pk_id" passes; strings failing both
            ' tests fall through and return the Boolean default False.
            Return True
        End If
        '-------------------------------------------------------------------------
    End Function
    '-----------------------------------------------------------------------------
End Class
