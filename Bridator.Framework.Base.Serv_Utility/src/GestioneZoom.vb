' Helpers for zoom lookups described by a dsZoom design dataset. They build an empty result table
' from the columns flagged for carry-over and copy a chosen row into it. They also resolve a zoom
' table's database-qualified SQL Server name and numeric suffix, and merge two condition lists.
' The design dataset is always entered through its first S510Zoom row, whose keys plus a table
' name locate the S511TableZoom row. The NomeIdentificato and GetSuffisso overloads funnel into
' string-based versions that parse a "[#n]" marker into a 1-based index into
' strSuffissiNomeDatabases.
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Persistenza
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Messaggi

Public Class GestioneZoom
    Private Sub New()

    End Sub
    ''' <summary>
    ''' Builds a dataset holding one table named strTableName. Its columns are the S512 columns
    ''' marked S512_Riporto, across every table of the first S510Zoom row, each copied by name and
    ''' type from objdsDatiZoom's table of the same name. No data rows are copied; if two flagged
    ''' entries share a PK_ColName, Columns.Add throws DuplicateNameException.
    ''' </summary>
    Public Shared Function CreateDsForAfterZoom(ByVal objdsDesignZoom As dsZoom, _
                ByVal objdsDatiZoom As DataSetBase, ByVal strTableName As String) As DataSetBase

        Dim dsRet As New DataSetBase
        Dim dtRet As DataTableBase
        Dim dcRet As DataColumn

        ' 1) Leggo la tabella
        ' Creo la DataTable dei dati
        dtRet = New DataTableBase(strTableName)

        ' Aggiungo la table al dataset
        dsRet.Tables.Add(dtRet)

        Dim drwS510Zoom As dsZoom.S510ZoomRow
        ' Only the first S510Zoom row is used; an empty S510Zoom table makes Rows(0) throw.
        drwS510Zoom = CType(objdsDesignZoom.S510Zoom.Rows(0), dsZoom.S510ZoomRow)

        Dim drwS511TableZoom As dsZoom.S511TableZoomRow
        For Each drwS511TableZoom In drwS510Zoom.GetS511TableZoomRows
            Dim drwS512ColumnZoom As dsZoom.S512ColumnZoomRow

            For Each drwS512ColumnZoom In drwS511TableZoom.GetS512ColumnZoomRows
                ' Se è riportato
                If drwS512ColumnZoom.S512_Riporto Then
                    ' Copio i dati della colonna
                    dcRet = _CloneDataColumn(objdsDatiZoom.Tables(strTableName).Columns(drwS512ColumnZoom.PK_ColName))
                    dtRet.Columns.Add(dcRet)
                End If
            Next
        Next

        Return dsRet
    End Function

    ''' <summary>
    ''' The row is built with dtRet.NewRow so it has dtRet's schema, filled by
    ''' GestioneDataSet.CopiaRiga from drwZoom, then added to dtRet; the row returned is the one
    ''' CopiaRiga gives back, which is also the one added.
    ''' </summary>
    Public Shared Function CreateDrwForAfterZoom(ByVal dtRet As DataTable, ByVal drwZoom As DataRow) As DataRow
        Dim drwR As DataRow
        drwR = dtRet.NewRow()

        'copio i dati
        drwR = GestioneDataSet.CopiaRiga(drwR, drwZoom, True, True)

        dtRet.Rows.Add(drwR)

        Return drwR
    End Function

    ''' <summary>
    ''' Only name and type are carried over; the expression is set to Nothing and the mapping to
    ''' Element, so the source column's defaults, captions and constraints are not kept.
    ''' </summary>
    Private Shared Function _CloneDataColumn(ByVal dcRif As DataColumn) As DataColumn
        Return New DataColumn(dcRif.ColumnName, dcRif.DataType, Nothing, MappingType.Element)
    End Function

    ' Ritorna il nome della Tabella per eseguire la query lato SQLSERVER
    Public Shared Function NomeIdentificato(ByVal drwTableZoom As dsZoom.S511TableZoomRow, _
                ByVal strSuffissiNomeDatabases() As String) As String
        Return NomeIdentificato(drwTableZoom.S511_DB, drwTableZoom.S511_SufDB, _
            drwTableZoom.PK_TableName, strSuffissiNomeDatabases)
    End Function

    ''' <summary>
    ''' When DbConfig reports a single database, returns the bare table name. Otherwise returns
    ''' "[DB]..[Table]", or "[DB-suffix]..[Table]" when a suffix marker is present; the empty schema
    ''' part between the two dots lets SQL Server use the default schema. Example: DB "MAIN", SufDB
    ''' "[#2]", suffixes {"01","02"}, table "T" gives "[MAIN-02]..[T]".
    ''' </summary>
    Public Shared Function NomeIdentificato(ByVal strS511_DB As String, ByVal strS511_SufDB As String, _
                    ByVal strPK_TableName As String, ByVal strSuffissiNomeDatabases() As String) As String
        Dim strDB As String = ""
        Dim strSufDB As String = ""
        Dim intSD As Integer
        Dim configDb As DbConfig = DbConfig.ReadDbSetting()


        If configDb.DbUnico Then
            Return strPK_TableName
        End If

        ' DB
        strDB = "[" & strS511_DB

        ' SufDB
        ' puo essere
        ' 1) [#1], [#2]
        ' 2) []
        ' estraggo poi l'estensione dal vettore
        strSufDB = strS511_SufDB
        If strS511_SufDB <> "" Then
            strSufDB = strSufDB.Replace("[#", "")
            strSufDB = strSufDB.Replace("]", "")

            ' Val parses the leading number ("2" gives 2, non-numeric text gives 0). The marker is
            ' 1-based, so n reads element n-1, and 0 or a number past the array length raises
            ' IndexOutOfRangeException.
            intSD = Val(strSufDB)

            strDB &= "-" & strSuffissiNomeDatabases(intSD - 1) & "]"
        Else
            strDB &= "]"
        End If

        Return strDB & ".." & "[" & strPK_TableName & "]"
    End Function

    ''' <summary>
    ''' Finds the S511TableZoom row by the first S510Zoom row's identifier, sub-code and user code
    ''' plus strTableName, then qualifies it as above.
    ''' </summary>
    Public Shared Function NomeIdentificato(ByVal dsZoom As dsZoom, ByVal strTableName As String, _
            ByVal strSuffissiNomeDatabases() As String) As String
        Dim strDB As String = ""

        Dim drwS510Zoom As dsZoom.S510ZoomRow
        Dim drwS511TableZoom As dsZoom.S511TableZoomRow
        drwS510Zoom = CType(dsZoom.S510Zoom.Rows(0), dsZoom.S510ZoomRow)
        drwS511TableZoom = dsZoom.S511TableZoom.FindByKey(drwS510Zoom.PK_IdentificatoZoom, drwS510Zoom.PK_SubCodiceZoom, _
                                drwS510Zoom.PK_SiglaUtente, strTableName)
        strDB = NomeIdentificato(drwS511TableZoom, strSuffissiNomeDatabases)

        Return strDB
    End Function

    ''' <summary>
    ''' Splits a "prefix.field" string into {qualified name of the prefix table, field name}, e.g.
    ''' "T1.Code" gives {"[DB]..[T1]", "Code"}. Without a valid prefix it returns {"", strCampo}. If
    ''' the prefix check passes but the dot is missing or at position 0, both elements stay empty.
    ''' </summary>
    Public Shared Function NomeIdentificato(ByVal dsZoom As dsZoom, ByVal strSuffissiNomeDatabases() As String, _
                ByVal strCampo As String) As String()

        Dim strPrefisso As String = ""
        Dim strNCampo As String = ""
        Dim i As Integer = -1
        Dim strNomeIdent As String = ""
        Dim drwS510Zoom As dsZoom.S510ZoomRow
        Dim drwS511TableZoom As dsZoom.S511TableZoomRow

        If GestioneDataTable.IsValidPrefix(strCampo) Then
            i = strCampo.IndexOf(".")
            If i > 0 Then
                strPrefisso = strCampo.Substring(0, strCampo.IndexOf("."))
                strNCampo = strCampo.Substring(strCampo.IndexOf(".") + 1)


                drwS510Zoom = CType(dsZoom.S510Zoom.Rows(0), dsZoom.S510ZoomRow)
                drwS511TableZoom = dsZoom.S511TableZoom.FindByKey(drwS510Zoom.PK_IdentificatoZoom, drwS510Zoom.PK_SubCodiceZoom, _
                                     drwS510Zoom.PK_SiglaUtente, strPrefisso)
                strNomeIdent = NomeIdentificato(drwS511TableZoom, strSuffissiNomeDatabases)

            End If
        Else
            strPrefisso = ""
            strNCampo = strCampo

        End If

        Return New String() {strNomeIdent, strNCampo}

    End Function


    ' Ritorna il suffisso per la getQuery
    Public Overloads Shared Function GetSuffisso(ByVal drwTableZoom As dsZoom.S511TableZoomRow, _
        ByVal strSuffissiNomeDatabases() As String) As Integer
        Return GetSuffisso(drwTableZoom.S511_DB, drwTableZoom.S511_SufDB, _
               drwTableZoom.PK_TableName, strSuffissiNomeDatabases)
    End Function

    ''' <summary>
    ''' Returns 0 when there is no suffix marker; otherwise the numeric value of the selected suffix
    ''' entry, e.g. "[#1]" with suffixes {"05"} gives Val("05") = 5. Index rules match
    ''' NomeIdentificato.
    ''' </summary>
    Public Overloads Shared Function GetSuffisso(ByVal strS511_DB As String, ByVal strS511_SufDB As String, _
                   ByVal strPK_TableName As String, ByVal strSuffissiNomeDatabases() As String) As Integer
        Dim strSufDB As String = ""
        Dim intSD As Integer

        strSufDB = strS511_SufDB
        If strS511_SufDB = "" Then
            Return 0
        End If

        strSufDB = strSufDB.Replace("[#", "")
        strSufDB = strSufDB.Replace("]", "")

        intSD = Val(strSufDB)

        Return Val(strSuffissiNomeDatabases(intSD - 1))

    End Function

    ''' <summary>
    ''' Uses the same S510Zoom/S511TableZoom lookup as the table-name overload of NomeIdentificato.
    ''' </summary>
    Public Overloads Shared Function GetSuffisso(ByVal dsZoom As dsZoom, ByVal strTableName As String, ByVal strSuffissiNomeDatabases() As String) As Integer
        Dim drwS510Zoom As dsZoom.S510ZoomRow
        Dim drwS511TableZoom As dsZoom.S511TableZoomRow
        drwS510Zoom = CType(dsZoom.S510Zoom.Rows(0), dsZoom.S510ZoomRow)
        drwS511TableZoom = dsZoom.S511TableZoom.FindByKey(drwS510Zoom.PK_IdentificatoZoom, drwS510Zoom.PK_SubCodiceZoom, _
                                drwS510Zoom.PK_SiglaUtente, strTableName)
        Return GetSuffisso(drwS511TableZoom, strSuffissiNomeDatabases)

    End Function

    ''' <summary>
    ''' Yields a clone of the first list, grouped in parentheses when it has more than one item,
    ''' followed by every item of the second list joined with AND; e.g. [a, b] and [c] read as "(a
    ''' AND b) AND c". Items of the second list are re-added with only Tabella, Campo, Confronto and
    ''' Valore, so their own Operatore and OpChiusura are not kept.
    ''' </summary>
    Public Shared Function CombineConditions(ByVal obj1Conditions As Conditions, ByVal obj2Conditions As Conditions) As Conditions
        Dim i As Integer
        Dim WCondOp As Conditions
        Dim ObjCondAdd As ConditionsItem
        Dim strOperatoreOpFunctions As String = ""


        If Not obj1Conditions Is Nothing AndAlso obj1Conditions.Count > 0 Then
            ' The first appended item gets an empty operator only when the first list is Nothing
            ' or empty, so the result never opens with a leading AND.
            strOperatoreOpFunctions = "AND"
            'clono i dati post OpFunctions
            WCondOp = _CloneWhereConditions(obj1Conditions)
        Else
            WCondOp = New Conditions
        End If

        If Not obj2Conditions Is Nothing Then
            For i = 0 To obj2Conditions.Count - 1
                ObjCondAdd = obj2Conditions.Item(i)
                WCondOp.AddNewCondition(strOperatoreOpFunctions, ObjCondAdd.Tabella, ObjCondAdd.Campo, _
                    ObjCondAdd.Confronto, ObjCondAdd.Valore)
                strOperatoreOpFunctions = "AND"
            Next i
        End If
        Return WCondOp
    End Function

    ''' <summary>
    ''' When there is more than one item, "(" is prefixed to the first item's Operatore and ")" to
    ''' the last item's OpChiusura, so the whole list acts as one term before further AND
    ''' conditions. A single item is copied unchanged, and an empty list gives an empty Conditions.
    ''' </summary>
    Private Shared Function _CloneWhereConditions(ByVal objWhereConditions As Conditions) As Conditions
        Dim WCond As New Conditions
        Dim ObjCond As ConditionsItem
        Dim i As Integer
        Dim strOpPrima As String = ""
        Dim strOpDopo As String = ""

        If objWhereConditions.Count > 1 Then
            strOpPrima = "("
            strOpDopo = ""
        End If

        For i = 0 To objWhereConditions.Count - 1
            If i = objWhereConditions.Count - 1 And objWhereConditions.Count > 1 Then
                strOpDopo = ")"
            End If

            ObjCond = objWhereConditions.Item(i)
            With ObjCond
                WCond.AddNewCondition(strOpPrima & .Operatore, .Tabella, .Campo, _
                    .Confronto, .Valore, strOpDopo & .OpChiusura)
            End With
            strOpPrima = ""
        Next

        Return WCond
    End Function

    ''' <summary>
    ''' Replaces the last three characters with "TAB", e.g. "ABCSYS" gives "ABCTAB"; a string
    ''' shorter than three characters makes Substring throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Shared Function NameDBTab(ByVal strNameDBSys As String) As String
        Return strNameDBSys.Substring(0, strNameDBSys.Length - 3) & "TAB"
    End Function

End Class
