Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Eccezioni

''' <summary>
''' Gestione del dataset
''' </summary>
''' <remarks></remarks>
''' <history>
''' [mb]    [data]          [descrizione]
''' </history>
''' <revision></revision>
Public Class GestioneDataSet

    ''' <summary>
    ''' This field is filled lazily by _ChangeStringEmpyorZero and never reset.
    ''' </summary>
    Private Shared _objDbConfig As DbConfig

    ''' <summary>
    ''' This picks the default bound used by _GetIndexDatacolumn when no column name is given.
    ''' </summary>
    Private Enum PositionDatacolumn
        First = 0
        Last = 1
    End Enum

    ''' <summary>
    ''' Enumerazione che comprende i diversi tipi di modifiche apportate
    ''' ad un dataset.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum TipoModifiche As Integer

        ''' <summary>
        ''' I dati sono nuovi.
        ''' </summary>
        Nuove

        ''' <summary>
        ''' I dati sono modificati.
        ''' </summary>
        Modificate

        ''' <summary>
        ''' I dati sono cancellati.
        ''' </summary>
        Cancellate
    End Enum

    ''' <summary>
    ''' All members are shared, so instances are not created.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Ritorna le modifiche del dataset.
    ''' </summary>
    ''' <param name="ds">Dataset.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks>Metto in Delete verso il dbo e siccome in ogni tabella esiste una colonna di riferimento (non esposta, ma configurata nel file Config)
    ''' Mettendo in Delete il padre, non 
    ''' </remarks>
    Public Shared Function RitornaModifiche(ByVal ds As DataSetBase) As DataSetBase

        Try
            ' A null ds fails on HasChanges and reaches the caller as a ServiziException wrapping
            ' a NullReferenceException.
            If Not DirectCast(ds, DataSet).HasChanges() Then Return Nothing

            Dim dsReturn As DataSetBase

            ' GetChanges returns a copy, so every AcceptChanges that follows acts only on that
            ' copy. The caller's dataset keeps all bridator pending changes.
            dsReturn = DirectCast(ds, DataSet).GetChanges
            ' This pass drops modified rows whose only differences are in display columns, removes
            ' child deletes covered by a parent delete, and normalises blank and zero values.
            dsReturn = _GetChangesNoDelete(dsReturn)
            If dsReturn Is Nothing Then
                Return dsReturn
            End If
            ' A second GetChanges is needed because rows accepted in the previous pass are now
            ' Unchanged and would otherwise still travel with the result.
            dsReturn = DirectCast(dsReturn, DataSet).GetChanges
            If dsReturn Is Nothing Then
                Return dsReturn
            End If
            ' Nothing comes back whenever no changes remain after any of the passes.
            Return _GetChanges(dsReturn)

        Catch ex As Exception
            ' Every failure, including those from the helper passes, is wrapped in one
            ' ServiziException with the original as the inner exception.
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.RitornaModificheError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Ritorna le modifiche del dataset (case Delete).
    ''' </summary>
    ''' <returns>Dataset Base altrimenti <c>null</c>.</returns>
    ''' <remarks>Si ritorna un <c>Dataset</c> per ogni tipo di modifica (Added, Changed, Deleted)</remarks>
    Public Shared Function RitornaModifiche(ByVal ds As DataSetBase, ByVal TipoModifiche As TipoModifiche) As DataSetBase

        Try
            If Not DirectCast(ds, DataSet).HasChanges() Then Return Nothing

            Dim drsst As DataRowState

            Select Case TipoModifiche
                Case GestioneDataSet.TipoModifiche.Cancellate
                    drsst = DataRowState.Deleted
                Case GestioneDataSet.TipoModifiche.Modificate
                    drsst = DataRowState.Modified
                Case GestioneDataSet.TipoModifiche.Nuove
                    drsst = DataRowState.Added
            End Select
            Dim dsReturn As DataSetBase

            ' Only rows in the requested state are copied. The copy is Nothing when there are
            ' none, and _GetChanges passes that on.
            dsReturn = DirectCast(ds, DataSet).GetChanges(drsst)

            ' For Nuove and Modificate nothing more happens. For Cancellate, child deletes under a
            ' deleted parent are removed from the copy.
            Return _GetChanges(dsReturn)

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.RitornaModificheError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Ritorna le modifiche da salvare sul data base, senza le DELETE delle R.I.
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <returns>per eliminazione nelle tabelle madre, cancello nelle tabelle figlie.</returns>
    ''' <remarks></remarks>
    Private Shared Function _GetChangesNoDelete(ByVal ds As DataSetBase) As DataSetBase

        If ds Is Nothing Then Return Nothing
        Dim oDT As DataTableBase
        Dim drw As DataRow
        Dim i As Integer
        For Each oDT In ds.Tables
            i = 0
            While i <= oDT.Rows.Count - 1
                drw = oDT.Rows(i)
                If drw.RowState = DataRowState.Modified Then
                    ' A modified row whose changed columns are all display columns is accepted,
                    ' and the second GetChanges then drops it.
                    If _IsRowChangeOnlyDcDisplay(oDT, drw) Then
                        drw.AcceptChanges()
                    End If
                Else
                    If drw.RowState = DataRowState.Deleted Then
                        _GestRIDB(oDT, _GetValuePrimaryKeys(oDT, drw))
                    Else
                        If drw.RowState = DataRowState.Added Then
                            Dim dc As DataColumn
                            For Each dc In oDT.Columns
                                ' Added rows get the same blank and zero normalisation that
                                ' modified rows receive in _IsRowChangeOnlyDcDisplay.
                                _ChangeStringEmpyorZero(drw, dc)
                            Next
                        End If
                    End If
                End If
                i += 1
            End While
        Next
        ' If every row was accepted, the result is Nothing rather than an empty dataset.
        If Not ds.HasChanges() Then ds = Nothing
        Return ds

    End Function

    ''' <summary>
    ''' Ritorna le modifiche del dataset (Add, Delete, Modified).
    ''' </summary>
    ''' <param name="ds">Dataset.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks>Si ritorna un <c>Dataset</c> solo con modifiche aggiunte.</remarks>
    Private Shared Function _GetChanges(ByVal ds As DataSetBase) As DataSetBase

        If ds Is Nothing Then Return Nothing
        Dim oDT As DataTableBase
        Dim drw As DataRow
        For Each oDT In ds.Tables
            Dim i As Integer = 0
            While i <= oDT.Rows.Count - 1
                drw = oDT.Rows(i)
                ' Modified rows pass through unchanged here. They were already filtered in the
                ' first pass.
                If drw.RowState = DataRowState.Modified Then
                Else
                    If drw.RowState = DataRowState.Deleted Then
                        _GestRIDB(oDT, _GetValuePrimaryKeys(oDT, drw))
                    End If
                End If
                i += 1
            End While
        Next
        If Not ds.HasChanges() Then ds = Nothing
        Return ds

    End Function

    Private Shared Sub _GestRIDB(ByVal dtParent As DataTable, ByVal colValuePrimaryKeys As Hashtable)

        ' Deleted child rows whose original key columns equal the deleted parent's key are taken
        ' out of the change set, so only the parent's delete remains. The recursion repeats this
        ' down every level of relations.
        Dim drRels As DataRelationCollection = dtParent.ChildRelations
        Dim i As Integer
        Dim dr As DataRelation
        Dim drw As DataRow
        For i = 0 To drRels.Count - 1
            dr = drRels(i)
            Dim iRowdtChild As Integer = 0
            While iRowdtChild <= dr.ChildKeyConstraint.Table.Rows.Count - 1
                drw = dr.ChildKeyConstraint.Table.Rows(iRowdtChild)
                ' Only rows that are themselves Deleted are touched. Added, modified and unchanged
                ' child rows stay in the change set.
                If drw.RowState = DataRowState.Deleted AndAlso _IsMatchPrimaryKeys(colValuePrimaryKeys, drw) Then
                    _GestRIDB(drw.Table, _GetValuePrimaryKeys(drw.Table, drw))

                    'sono cancellate, quindi le marco come non cancellate anche se verrabbro cancellate dopo (così ci ritroviamo la tabella piena) 
                    If drw.RowState = DataRowState.Deleted Then
                        ' AcceptChanges on a Deleted row removes it from the table, so the next
                        ' row shifts into this index and the counter must not advance.
                        ' Grandchildren are handled first by the recursive call, using the child's
                        ' own key.
                        drw.AcceptChanges()
                    Else
                        ' The row is no longer Deleted after the recursion, so it stays in the
                        ' table and the loop moves past it.
                        iRowdtChild += 1
                    End If
                Else
                    iRowdtChild += 1
                End If
            End While
        Next

    End Sub

    Private Shared Function _IsRowChangeOnlyDcDisplay(ByVal dt As DataTableBase, ByVal drw As DataRow) As Boolean

        Dim IsRowChangeOnlyDcDisplay As Boolean = True
        Dim dc As DataColumn
        For Each dc In dt.Columns
            ' Columns ending in _UV are ignored, so changes to them alone never make a row count
            ' as modified.
            If dc.ColumnName.EndsWith("_UV") Then Continue For
            ' Equals compares boxed values, so DBNull against DBNull counts as unchanged.
            If Not drw(dc, DataRowVersion.Current).Equals(drw(dc, DataRowVersion.Original)) Then
                If Not dt.ColonnaDisplay(dc) Then IsRowChangeOnlyDcDisplay = False
            End If
            ' Normalisation runs after this column has been compared, so the values it changes do
            ' not count as user edits.
            _ChangeStringEmpyorZero(drw, dc)

        Next
        Return IsRowChangeOnlyDcDisplay

    End Function

    ''' <summary>
    ''' Se stringa è vuota o numero è zero, lascio Valori Db a DbNull
    ''' </summary>
    ''' <param name="drw"></param>
    ''' <param name="dc"></param>
    ''' <remarks></remarks>
    Private Shared Sub _ChangeStringEmpyorZero(ByVal drw As DataRow, ByVal dc As DataColumn)

        ' Columns named with the PK_ prefix are never altered.
        If dc.ColumnName.ToUpper.StartsWith("PK_") Then Exit Sub
        If Not drw.IsNull(dc) Then
            If dc.DataType Is GetType(Decimal) Or dc.DataType Is GetType(Integer) Then
                ' Decimal and Integer values that Val reads as 0 are stored as DBNull.
                If Val(drw(dc)) = 0 Then
                    drw(dc) = Convert.DBNull
                    Exit Sub
                End If
            End If
            If dc.DataType Is GetType(String) Then
                ' Empty or whitespace-only strings are stored as DBNull.
                If drw(dc).ToString = String.Empty Or drw(dc).ToString.Trim = String.Empty Then
                    drw(dc) = Convert.DBNull
                    Exit Sub
                Else
                    ' The configuration is read once and then cached in the shared field for the
                    ' rest of the process.
                    If _objDbConfig Is Nothing Then _objDbConfig = DbConfig.ReadDbSetting
                    If _objDbConfig.FiscaliDBSql Then
                        If Not dc.ExtendedProperties.ContainsKey("PK") Then
                            ' Without FiscaliDBSql, or for columns without the PK extended
                            ' property, trailing spaces are trimmed.
                            drw(dc) = drw(dc).ToString.TrimEnd
                        Else
                            If drw(dc).ToString.Length < dc.MaxLength Then
                                ' Columns with the PK extended property are right-padded with
                                ' spaces to MaxLength. For example, MaxLength 5 and "AB" give "AB
                                ' ".
                                drw(dc) = Mid(drw(dc).ToString & Space(dc.MaxLength), 1, dc.MaxLength)
                            End If
                        End If
                    Else
                        drw(dc) = drw(dc).ToString.TrimEnd
                    End If
                End If
            End If
        Else
            If _objDbConfig Is Nothing Then _objDbConfig = DbConfig.ReadDbSetting
            If _objDbConfig.FiscaliDBSql Then
                ' With FiscaliDBSql, a null key-like column is filled with 0 or with MaxLength
                ' spaces instead of staying DBNull.
                If dc.ExtendedProperties.ContainsKey("PK") Then
                    If dc.DataType Is GetType(Decimal) Or dc.DataType Is GetType(Integer) Or dc.DataType Is GetType(Short) Then
                        drw(dc) = 0
                    Else
                        If dc.DataType Is GetType(String) Then
                            drw(dc) = Space(dc.MaxLength)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ritorna l'Hashtable che contine i valori della (o delle) chiave primaria presi dalla DataRowVersion.Original
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="drw"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function _GetValuePrimaryKeys(ByVal dt As DataTable, ByVal drw As DataRow) As Hashtable

        Dim colChiavePrimaria As New Hashtable
        Dim dcPrimaryKey() As DataColumn = dt.PrimaryKey
        Dim i As Integer

        For i = 0 To dcPrimaryKey.GetUpperBound(0)
            ' The Original version is required because reading the Current version of a Deleted
            ' row throws. For Added rows, which have no Original version, this would throw as
            ' well.
            colChiavePrimaria.Add(dcPrimaryKey(i).ColumnName, drw(dcPrimaryKey(i).ColumnName, DataRowVersion.Original))
        Next
        Return colChiavePrimaria

    End Function


    Private Shared Function _IsMatchPrimaryKeys(ByVal colValuePrimaryKeys As Hashtable, ByVal drwChild As DataRow) As Boolean

        Dim enmr As IDictionaryEnumerator = colValuePrimaryKeys.GetEnumerator
        While enmr.MoveNext = True
            ' The child must have a column named like each parent key column, or the lookup
            ' throws. The Original version is read because Deleted rows have no Current version.
            If Not drwChild(enmr.Key.ToString, DataRowVersion.Original).Equals(enmr.Value) Then Return False
        End While
        ' An empty key table matches every row, so a parent table without a primary key pairs with
        ' every deleted child row.
        Return True

    End Function

    ''' <summary>
    ''' Esegue il Merge tra due dataset e Ritorna il dataset appena modificato.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno.</param>
    ''' <param name="dsTmp">Dataset Esterno.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks></remarks>
    Public Shared Function EseguiMerge(ByVal dsReturn As DataSetBase, ByVal dsTmp As DataSetBase) As DataSetBase

        Try
            ' This exception is raised inside the Try, so the Catch below wraps it. Callers see an
            ' outer MergeError whose inner exception carries the null-parameter detail.
            If dsReturn Is Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError), .TextMessaggioById(ServMessaggi.ParametroNullo, "dsReturn"))
                End With
            End If
            If dsTmp Is Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError), .TextMessaggioById(ServMessaggi.ParametroNullo, "dsTmp"))
                End With
            End If

            ' Merging a dataset into itself is skipped when both arguments are the same instance.
            If Object.Equals(dsReturn, dsTmp) Then
                Return dsReturn
            Else
                dsReturn.Merge(dsTmp)
                Return dsReturn
            End If

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Esegue il Merge tra dataset e datatable e Ritorna il dataset appena modificato.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno.</param>
    ''' <param name="dtTmp">DataTable Esterna.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks></remarks>
    Public Shared Function EseguiMerge(ByVal dsReturn As DataSetBase, ByVal dtTmp As DataTableBase) As DataSetBase

        Try
            If dsReturn Is Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError), .TextMessaggioById(ServMessaggi.ParametroNullo, "dsReturn"))
                End With
            End If
            If dtTmp Is Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError), .TextMessaggioById(ServMessaggi.ParametroNullo, "dtTmp"))
                End With
            End If

            dsReturn.Merge(dtTmp)
            Return dsReturn

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Esegue il Merge tra dataset e lista di datarow e Ritorna il dataset appena modificato.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno.</param>
    ''' <param name="adrRighe">Lista di DataRow.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks></remarks>
    Public Shared Function EseguiMerge(ByVal dsReturn As DataSetBase, ByVal adrRighe() As DataRow) As DataSetBase

        Try
            If dsReturn Is Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError), .TextMessaggioById(ServMessaggi.ParametroNullo, "dsReturn"))
                End With
            End If
            If adrRighe Is Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError), .TextMessaggioById(ServMessaggi.ParametroNullo, "adrRighe"))
                End With
            End If

            dsReturn.Merge(adrRighe)
            Return dsReturn

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Questa procedura attribuisce al dataset principale (obj...Princ) tutte 
    ''' le modifiche apportate a tutti i dataset passatigli
    ''' </summary>
    ''' <param name="objdsPrinc">Dataset principale</param>
    ''' <param name="objdsMod">Dataset secondario che contiene tutte le modifiche apportate</param>
    ''' <returns></returns>
    ''' <revision>
    ''' </revision>
    ''' <remarks></remarks>
    Public Shared Function RiportaModifiche(ByVal objdsPrinc As DataSetBase, _
                    ByVal objdsMod As DataSetBase) As DataSetBase

        ' Each non-unchanged row of objdsMod is applied to the table of the same name in
        ' objdsPrinc, matched by primary key. A missing table in objdsPrinc throws.
        Dim objdt As DataTableBase, objDtPrinc As DataTable
        Dim objDR As DataRow
        For Each objdt In objdsMod.Tables
            objDtPrinc = objdsPrinc.Tables(objdt.TableName)
            For Each objDR In objdt.Rows
                If objDR.RowState <> DataRowState.Unchanged Then
                    '--N.B Solo i valori Changed sono attribuibili orginali sono presi per cancellazione
                    Dim objdrFound As DataRow = Nothing
                    If objDR.RowState = DataRowState.Deleted Then
                        ' Deleted rows are located through their Original key values, because
                        ' their Current version cannot be read.
                        Dim objValARR(objdt.PrimaryKey.Length - 1) As Object
                        Dim i As Integer = 0, objDC As DataColumn
                        For Each objDC In objdt.PrimaryKey
                            objValARR(i) = GestioneDataTable.ReadColumn(objDR, objDC.ColumnName, DataRowVersion.Original)
                            i = i + 1
                        Next

                        ' With no primary key the key array is empty, Find is skipped and no row
                        ' is deleted.
                        If objValARR.Length > 0 Then objdrFound = objDtPrinc.Rows.Find(objValARR)

                        If Not objdrFound Is Nothing Then objdrFound.Delete()
                    Else
                        Dim objValARR(objdt.PrimaryKey.Length - 1) As Object
                        Dim i As Integer = 0, objDC As DataColumn
                        For Each objDC In objdt.PrimaryKey
                            objValARR(i) = GestioneDataTable.ReadColumn(objDR, objDC.ColumnName, DataRowVersion.Current)
                            i = i + 1
                        Next

                        ' With no primary key objdrFound stays Nothing, so every added or modified
                        ' row is appended as a new row.
                        If objValARR.Length > 0 Then objdrFound = objDtPrinc.Rows.Find(objValARR)

                        Dim blnAggiunta As Boolean = False, blnModifica As Boolean = False
                        If objdrFound Is Nothing Then
                            blnAggiunta = True
                        Else
                            ' A row that is already deleted in objdsPrinc is not revived; a new
                            ' row is added instead.
                            If objdrFound.RowState = DataRowState.Deleted Then
                                blnAggiunta = True
                            Else
                                blnModifica = True
                            End If
                        End If

                        If blnAggiunta Then
                            objdrFound = objDtPrinc.NewRow
                            ' New rows receive every column, PK_ prefixed ones included.
                            objdrFound = CopiaRiga(objdrFound, objDR, True)
                            objDtPrinc.Rows.Add(objdrFound)
                        End If
                        If blnModifica Then
                            ' Existing rows keep their PK_ prefixed columns, and only the other
                            ' columns are overwritten.
                            objdrFound = CopiaRiga(objdrFound, objDR, False)
                        End If
                    End If
                End If
            Next
        Next

        ' The same objdsPrinc instance is returned after being changed in place.
        Return objdsPrinc

    End Function

    Private Shared Sub _GenerateEventsColumnChanged(ByVal dsReturn As DataSetBase)

        Dim objDSAdd As DataSet = dsReturn.GetChanges(DataRowState.Added)

        Dim dt As DataTableBase, dr As DataRow, dc As DataColumn
        If Not objDSAdd Is Nothing Then
            For Each dt In objDSAdd.Tables
                For Each dr In dt.Rows
                    For Each dc In dt.ColonneRiferimento
                        dsReturn.Column_Changed(dsReturn, New DataColumnChangeEventArgs(dr, dc, Nothing))
                    Next
                Next
            Next
        End If

        objDSAdd = dsReturn.GetChanges(DataRowState.Modified)

        If Not objDSAdd Is Nothing Then
            For Each dt In objDSAdd.Tables
                For Each dr In dt.Rows
                    For Each dc In dt.ColonneRiferimento
                        dsReturn.Column_Changed(dsReturn, New DataColumnChangeEventArgs(dr, dc, Nothing))
                    Next
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Esegue il Merge tra dataset e Collection di datatable.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno.</param>
    ''' <param name="dtTmp">Datatable Esterna.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks></remarks>
    Public Shared Function AggiungiTabella(ByVal dsReturn As DataSetBase, ByVal dtTmp As DataTableBase) As DataSetBase

        Return AggiungiTabella(dsReturn, dtTmp, False)

    End Function

    ''' <summary>
    ''' Esegue il Merge tra dataset e Collection di datatable.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno</param>
    ''' <param name="dtTmp">Datatable Esterna</param>
    ''' <param name="bolCopiaDati">false se si vuole fare il clone()</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AggiungiTabella(ByVal dsReturn As DataSetBase, ByVal dtTmp As DataTableBase, ByVal bolCopiaDati As Boolean) As DataSetBase

        Try
            Dim dtClone As DataTableBase
            If bolCopiaDati Then
                dtClone = dtTmp.Copy()
            Else
                ' Clone copies only the schema, so with bolCopiaDati False the table is added
                ' empty. Copy brings the rows as well. In both cases dtTmp itself is not modified.
                dtClone = dtTmp.Clone()
            End If

            Return _AggiungiTabella(dsReturn, dtClone)

        Catch exBase As ServiziException
            Throw exBase

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function


    'NOTA: Il merge soprastante, in aggiunta di datatable ha un funzionamento poco corretto vedi in normativa= non passava la primary key
    Private Shared Function _AggiungiTabella(ByVal ds As DataSetBase, ByVal dtToMerge As DataTableBase) As DataSetBase

        Try
            ' A table with the same name must not already exist. Merge would otherwise fold rows
            ' into it instead of adding a table.
            If ds.Tables(dtToMerge.TableName) IsNot Nothing Then
                With DbConfig.ReadDbSetting
                    Throw New ServiziException(.TextMessaggioById(ServMessaggi.MergeError),
                              .TextMessaggioById(ServMessaggi.MergeDtGiaPresente, dtToMerge.TableName))
                End With
            End If
            ds.Merge(dtToMerge)
            Return ds

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Esegue il Merge tra dataset e Collection di dataset.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno.</param>
    ''' <param name="dsTmp">Dataset Esterno.</param>
    ''' <returns>Dataset Base.</returns>
    ''' <remarks></remarks>
    Public Shared Function AggiungiDataset(ByVal dsReturn As DataSetBase, ByVal dsTmp As DataSetBase) As DataSetBase

        Return AggiungiDataset(dsReturn, dsTmp, False)

    End Function

    ''' <summary>
    ''' Esegue il Merge tra dataset e Collection di dataset.
    ''' </summary>
    ''' <param name="dsReturn">Dataset di Ritorno</param>
    ''' <param name="dsTmp">Dataset Esterno</param>
    ''' <param name="bolCopiaDati">False se si vuole fare il clone()</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AggiungiDataset(ByVal dsReturn As DataSetBase, ByVal dsTmp As DataSetBase, ByVal bolCopiaDati As Boolean) As DataSetBase

        Try
            Dim dsClone As DataSetBase
            If bolCopiaDati Then
                dsClone = dsTmp.Copy()
            Else
                dsClone = dsTmp.Clone()
            End If

            Return _AggiungiDataset(dsReturn, dsClone)

        Catch exBase As ServiziException
            Throw exBase

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function

    Private Shared Function _AggiungiDataset(ByVal ds As DataSetBase, ByVal dsMerge As DataSetBase) As DataSetBase

        Try
            Dim dt As DataTable
            Dim objException As ServiziException = Nothing
            ' Every name clash is collected into one exception before anything is merged, so the
            ' caller sees all duplicate tables at once and ds is left untouched.
            For Each dt In ds.Tables
                If dsMerge.Tables(dt.TableName) IsNot Nothing Then
                    If objException Is Nothing Then
                        objException = New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError))
                    End If
                    objException.AggiungiDettaglio(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeDtGiaPresente, dt.TableName))
                End If
            Next
            If objException IsNot Nothing Then Throw objException

            ds.Merge(dsMerge)
            Return ds

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.MergeError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Ritorna il nome della tabella
    ''' </summary>
    ''' <param name="dsDataSetBase">Dataset.</param>
    ''' <param name="strPrefissoTabella">Prefisso della tabella.</param>
    ''' <returns>string</returns>
    ''' <remarks></remarks>
    Public Shared Function RitornaNomeTabella(ByVal dsDataSetBase As DataSetBase, ByVal strPrefissoTabella As String) As String

        Try
            Dim dt As DataTable
            For Each dt In dsDataSetBase.Tables
                ' This returns the first table in collection order whose name starts with the
                ' prefix. Mid on a shorter name returns the whole name, so no exception occurs. An
                ' empty prefix matches the first table.
                If Mid(dt.TableName, 1, strPrefissoTabella.Length) = strPrefissoTabella Then
                    Return dt.TableName
                End If
            Next
        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.RitornaNomeTabellaError), ex)

        End Try

        ' Nothing is returned when no table matches.
        Return Nothing

    End Function


    ''' <summary>
    ''' Cancella delle righe.
    ''' </summary>
    ''' <param name="dsDataSetBase">Dataset da cui verranno cancellate le righe</param>
    ''' <param name="strNomeTabella">Nome della tabella da cui verranno cancellate le righe</param>
    ''' <remarks></remarks>
    Public Shared Function CancellaRighe(ByVal dsDataSetBase As DataSetBase, ByVal strNomeTabella As String) As DataSetBase

        Try
            Dim drw As DataRow
            Dim intConta As Integer = 0
            ' Select returns an array snapshot, so deleting rows does not disturb the loop.
            Dim rows() As DataRow = dsDataSetBase.Tables(strNomeTabella).Select
            For intConta = 0 To rows.Length - 1
                drw = rows(intConta)
                If drw.RowState = DataRowState.Deleted Then
                    drw.AcceptChanges()
                    drw = Nothing
                Else
                    ' Delete marks existing rows as Deleted, so they travel in the change set.
                    ' Rows that were only Added are removed outright.
                    drw.Delete()
                End If
            Next
            Return dsDataSetBase
        Catch nE As NullReferenceException
            Dim dfc As DbConfig = DbConfig.ReadDbSetting
            Throw New ServiziException(dfc.TextMessaggioById(ServMessaggi.CancellaRigheError),
                    dfc.TextMessaggioById(ServMessaggi.CancellaRigheNoTab, strNomeTabella), nE)

        Catch ex As Exception
            Throw New ServiziException(DbConfig.ReadDbSetting.TextMessaggioById(ServMessaggi.CancellaRigheError), ex)

        End Try

    End Function

    ''' <summary>
    ''' Cancella delle righe.
    ''' </summary>
    ''' <param name="dsDataSetBase">Dataset da cui verranno cancellate le righe</param>
    ''' <remarks></remarks>
    Public Shared Function CancellaRigheDetached(ByVal dsDataSetBase As DataSetBase) As DataSetBase

        Dim dt As DataTable = Nothing
        Dim drw As DataRow = Nothing
        For Each dt In dsDataSetBase.Tables
            For Each drw In dt.Rows
                If drw.RowState = DataRowState.Detached Then
                    drw = Nothing
                End If
            Next
        Next
        Return dsDataSetBase

    End Function

    ''' <summary>
    ''' Ritorna le righe.
    ''' </summary>
    ''' <param name="colDrw">Row Collection.</param>
    ''' <returns>Lista di DataRow (Array).</returns>
    ''' <remarks></remarks>
    Public Shared Function RitornaRighe(ByVal colDrw As DataRowCollection) As DataRow()

        Dim drs() As DataRow = New DataRow() {}
        If colDrw.Count = 0 Then
            'tabella senza rows
            Return drs

        Else
            Dim intConta As Integer
            For intConta = 0 To colDrw.Count - 1
                ' Deleted and Detached rows are left out. The array grows by one for each kept
                ' row.
                If colDrw(intConta).RowState = DataRowState.Added Or colDrw(intConta).RowState = DataRowState.Modified Or colDrw(intConta).RowState = DataRowState.Unchanged Then
                    ReDim Preserve drs(drs.Length)
                    drs(drs.Length - 1) = colDrw(intConta)
                End If
            Next
            Return drs

        End If

    End Function

    ''' <summary>
    ''' Ritorna un valore del mucro
    ''' </summary>
    ''' <param name="dtTabella">Datatable.</param>
    ''' <param name="strNomeColonna">Nome della colonna del quale deve esserne ritornato il valore Max.</param>
    ''' <returns>Integer.</returns>
    ''' <remarks></remarks>
    Public Shared Function ProssimoNumero(ByVal dtTabella As DataTableBase, ByVal strNomeColonna As String) As Integer

        ' Every row in the table counts, whatever bridator filter state.
        Return Prossimo(dtTabella.Select, strNomeColonna)

    End Function

    ''' <summary>
    ''' Questa Function ritorna l'intero successivo a quello passato
    ''' La tabella in qustione NON si deve chiamare ANAGRAFICA_DC
    ''' altrimenti il test su SYSTEM.STRING non va bene yyy dd
    ''' </summary>
    ''' <param name="dtTabella"></param>
    ''' <param name="colChiavePadre"></param>
    ''' <param name="strNomeColonna"></param>
    ''' <returns></returns>
    '''<revision>
    ''' (copia)  [01/02/2011]    aggiunta 
    '''</revision>
    ''' <remarks></remarks>
    Public Shared Function ProssimoNumero(ByVal dtTabella As DataTableBase, ByVal colChiavePadre As Hashtable, _
                                                ByVal strNomeColonna As String) As Integer


        Dim strCriteri As String = ""
        Dim strAND As String = ""
        Dim strKeyName As String = ""
        Dim strKeyValue As String = ""

        ' For example, CODICE "A'B" and ANNO 2020 give CODICE = 'A''B' AND ANNO = 2020. Hashtable
        ' order decides the order of the terms, which does not change the result.
        For Each strKeyName In colChiavePadre.Keys
            Dim objKeyValue As Object = colChiavePadre.Item(strKeyName)
            Select Case objKeyValue.GetType.ToString.ToUpper()
                Case "SYSTEM.STRING"
                    ' Apostrophes are doubled so the value stays a single string literal in the
                    ' Select filter.
                    strKeyValue = "'" & objKeyValue.ToString.Replace("'", "''") & "'"
                Case "SYSTEM.DATETIME"
                    strKeyValue = CType(objKeyValue, DateTime).ToShortDateString
                Case Else
                    strKeyValue = objKeyValue.ToString
            End Select
            strCriteri = strCriteri & strAND & strKeyName & " = " & strKeyValue
            strAND = " AND "
        Next

        ' An empty hashtable gives an empty filter, and Select then returns all rows.
        Dim dr() As DataRow = dtTabella.Select(strCriteri)
        Return Prossimo(dr, strNomeColonna)

    End Function

    Private Shared Function Prossimo(ByVal adrRighi() As DataRow, ByVal strNomeColonna As String) As Integer

        ' The maximum starts at 0, so negative values are ignored and an empty or all-null set
        ' gives 1. For example, values 3, 7 and null give 8.
        Dim intMaxAttuale As Integer = 0
        Dim dr As DataRow
        For Each dr In adrRighi
            If Not dr.IsNull(strNomeColonna) Then
                ' CInt rounds non-integer values and throws on values outside the Integer range.
                Dim intNumColonna As Integer = CInt(dr.Item(strNomeColonna))
                If intNumColonna > intMaxAttuale Then intMaxAttuale = intNumColonna
            End If
        Next
        If intMaxAttuale = Integer.MaxValue Then
            Dim intNumColBefore As Integer = 0
            Dim intNumColonna As Integer = 0
            For Each dr In adrRighi
                If Not dr.IsNull(strNomeColonna) Then
                    intNumColonna = CInt(dr.Item(strNomeColonna))
                    If intNumColonna - intNumColBefore > 1 Then
                        intMaxAttuale = intNumColBefore + 1
                        Exit For
                    End If
                End If
            Next
        End If
        ' -1 means no number could be found, and callers must check for it.
        If intMaxAttuale = Integer.MaxValue Then
            intMaxAttuale = -1
        Else
            intMaxAttuale = intMaxAttuale + 1
        End If
        Return intMaxAttuale

    End Function

    Public Shared Function CopiaRiga(ByVal drwDest As DataRow, ByVal drwOrigin As DataRow) As DataRow

        Return CopiaRiga(drwDest, drwOrigin, Nothing, Nothing, False)

    End Function

    Public Shared Function CopiaRiga(ByVal drwDest As DataRow, ByVal drwOrigin As DataRow, ByVal bolCopyPK_ As Boolean, Optional ByVal bolValueNotDbNull As Boolean = False) As DataRow

        Return CopiaRiga(drwDest, drwOrigin, Nothing, Nothing, bolCopyPK_, bolValueNotDbNull)

    End Function


    ''' <summary>
    ''' Ritorna una DataRow sulla quale sono stati ricopiati tutti i valori della DataRow di origine
    ''' </summary>
    ''' <param name="drwDest">DataRow di destinazione.</param>
    ''' <param name="drwOrigin">DataRow sorgente</param>
    ''' <param name="strcolStart">il nome della colonna dove iniziare la copia.</param>
    ''' <param name="strcolEnd">il nome della colonna dove Terminare la copia.</param>
    ''' <returns>DataRow</returns>
    ''' <remarks>
    '''  in questa ed in altre procedure che gestiscono le colonne
    '''  è stato sostituito:  drwDest.Table.Columns.IndexOf(Column)
    '''  con:                 drwDest.Table.Columns(colonnacol.ColumnName)
    '''  in quanto si interrompeva il ciclo senza copiare niente,
    '''  con la destinazione in _DUV
    ''' </remarks>
    Public Shared Function CopiaRiga(ByVal drwDest As DataRow, ByVal drwOrigin As DataRow, _
            ByVal strcolStart As String, ByVal strcolEnd As String, ByVal bolCopyPK_ As Boolean, _
            Optional ByVal bolValueNotDbNull As Boolean = False) As DataRow

        Dim intConta As Integer
        Dim colonna As DataColumn
        Dim valore As Object

        ' An unknown or Nothing start column name gives index 0. An unknown end name also gives 0,
        ' because the function falls through to the Integer default.
        Dim intColIndexStart As Integer = _GetIndexDatacolumn(drwOrigin, PositionDatacolumn.First, strcolStart)
        Dim intColIndexEnd As Integer = _GetIndexDatacolumn(drwOrigin, PositionDatacolumn.Last, strcolEnd)

        For intConta = intColIndexStart To intColIndexEnd
            Dim strNomeAttributo As String = drwOrigin.Table.Columns(intConta).ColumnName
            ' PK_ prefixed columns are copied only when bolCopyPK_ is True.
            If bolCopyPK_ OrElse Not strNomeAttributo.StartsWith("PK_") Then
                ' Columns are matched by name, not by position, so source and destination may
                ' order them differently. Columns missing from the destination are skipped.
                If drwDest.Table.Columns.Contains(strNomeAttributo) Then
                    colonna = drwDest.Table.Columns.Item(strNomeAttributo)
                    ' Read-only destination columns are skipped rather than raising on assignment.
                    If Not colonna.ReadOnly Then
                        valore = drwOrigin(strNomeAttributo)

                        If bolValueNotDbNull And drwOrigin.IsNull(strNomeAttributo) Then
                            valore = GestioneDataTable.ReadColumn(drwOrigin, strNomeAttributo)
                        End If

                        ' A MaxLength of -1 means unlimited and is skipped by the > 0 test.
                        ' Otherwise strings are cut to fit; for example, MaxLength 3 and "ABCDE"
                        ' give "ABC".
                        If drwDest.Table.Columns(strNomeAttributo).DataType Is GetType(String) AndAlso drwDest.Table.Columns(strNomeAttributo).MaxLength > 0 Then
                            If valore.ToString.Length > drwDest.Table.Columns(strNomeAttributo).MaxLength Then
                                valore = valore.ToString.Substring(0, drwDest.Table.Columns(strNomeAttributo).MaxLength)
                            End If
                        End If
                        drwDest(strNomeAttributo) = valore
                    End If
                End If
            End If
        Next
        Return drwDest

    End Function

    Private Shared Function _GetIndexDatacolumn(ByVal drw As DataRow, ByVal PositionDatacolumn As PositionDatacolumn, ByVal strNameDc As String) As Integer

        ' Nothing selects the whole column range, from 0 to Count - 1.
        If strNameDc Is Nothing Then
            Select Case PositionDatacolumn
                Case GestioneDataSet.PositionDatacolumn.First
                    Return 0
                Case GestioneDataSet.PositionDatacolumn.Last
                    Return drw.Table.Columns.Count - 1
            End Select
        End If
        For i As Integer = 0 To drw.Table.Columns.Count - 1
            If drw.Table.Columns(i).ColumnName = strNameDc Then Return i
        Next

    End Function


    ''' <summary>
    ''' Ritorna la data più recente della lista della colonna _DUV.
    ''' </summary>
    ''' <param name="dsForm">DataSet.</param>
    ''' <param name="colTabelle">Lista dei nomi delle tabelle.</param>
    ''' <returns>Stringa.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetRecentDuv(ByVal dsForm As DataSetBase, ByVal colTabelle As ArrayList) As String

        Dim strNomeTabella As String
        Dim objData As Object, objData_DUV As Object = ""

        For Each strNomeTabella In colTabelle
            If dsForm.Tables(strNomeTabella).Rows.Count > 0 Then
                ' The date column is named from the first 4 characters of the table name; for
                ' example, CLIE_ANAG gives CLIE_DUV. Only the first row is read, and names shorter
                ' than 4 characters throw.
                objData = dsForm.Tables.Item(strNomeTabella).Rows.Item(0).Item(strNomeTabella.Substring(0, 4) & "_DUV")
                If Not TypeOf objData Is DBNull Then
                    ' Values are compared as text, so the result is the most recent date only if
                    ' the stored text sorts chronologically.
                    If String.Compare(objData.ToString, objData_DUV.ToString) > 0 Then objData_DUV = objData
                End If
            End If
        Next
        ' An empty string is returned when no table has a non-null value.
        Return objData_DUV.ToString

    End Function

    ''' <summary>
    ''' Gestione del salvataggio delle modifiche in R.G. 
    ''' </summary>
    ''' <param name="objdsBase"></param>
    ''' <param name="strNomeTab"></param>
    ''' <param name="strNomeFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RetDsScriptInsertSqlServer(ByVal objdsBase As DataSetBase, ByVal strNomeTab As String, _
         ByVal strNomeFile As String) As DataSetBase

        Return _RetDsScriptInsert(objdsBase, strNomeTab, strNomeFile)

    End Function

    ''' <summary>
    ''' Estrae da un file di insert i dati inseriti per impostare correttamente il dataset base.
    ''' Attenzione! Non viene ritornato il dataset valorizzato, ma in virtù dell'aggiunta dei record
    ''' nella tabella del dataset vegono eliminati i valori originali e le tabelle restano in stato di 'Aggiunto'
    ''' </summary>
    ''' <param name="objdsBase">Dataset base da configurare</param>
    ''' <param name="strNomeTab">Nome tabella sulla quale effettuare l'inserimento</param>
    ''' <param name="strNomeFile">File di insert contenente gli inserimenti da effettuare</param>
    ''' <returns>Dataset base configurato .Added</returns>
    ''' <remarks>Nelle versioni successive verrà esteso il metodo alle strutture padre/figlio</remarks>
    Public Shared Function RetDsScriptInsert(ByVal objdsBase As DataSetBase, ByVal strNomeTab As String, _
        ByVal strNomeFile As String) As DataSetBase

        Dim objConfig As DbConfig = DbConfig.ReadDbSetting
        ' MySQL files use the MySQL syntax reader, and every other server uses the bracketed SQL
        ' Server reader.
        If objConfig.TipoSql = DbConfig.enSupportedSql.MYSQL Then
            Return _RetDsScriptInsertMysql(objdsBase, strNomeTab, strNomeFile)
        Else
            Return _RetDsScriptInsert(objdsBase, strNomeTab, strNomeFile)
        End If

    End Function

    Private Shared Function _RetDsScriptInsert(ByVal objdsBase As DataSetBase, ByVal strNomeTab As String, _
        ByVal strNomeFile As String) As DataSetBase

        '--Metodo generico per lettura di file di insert da cancellare e mettere
        '--nella cartella di file errati per l'importazione dei dati
        Dim colDati As New ArrayList, colErrRiga As ArrayList = Nothing
        ' Lines that cannot be parsed are simply left out of colDati.
        colDati = RetDatiInsert(colDati, strNomeFile, strNomeTab, colErrRiga)

        If Not colDati Is Nothing AndAlso colDati.Count > 0 Then
            Dim objHTTab As Hashtable
            For Each objHTTab In colDati
                Dim drwNew As DataRow = Nothing
                drwNew = objdsBase.Tables(strNomeTab).NewRow

                Dim objDC As DataColumn
                For Each objDC In objdsBase.Tables(strNomeTab).Columns
                    If objHTTab.ContainsKey(objDC.ColumnName) Then
                        Dim strCheckData As String = objHTTab.Item(objDC.ColumnName).ToString
                        ' NULL in any letter case leaves the column as DBNull.
                        If strCheckData.ToUpper = "NULL" Then
                            '--Lasciamo il valore del campo null
                        Else
                            ' Columns of any other type are not filled from the file.
                            Select Case objDC.DataType
                                Case GetType(String)
                                    drwNew.Item(objDC.ColumnName) = strCheckData
                                Case GetType(DateTime)
                                    drwNew.Item(objDC.ColumnName) = CDate(strCheckData)
                                Case GetType(Integer)
                                    drwNew.Item(objDC.ColumnName) = CInt(strCheckData)
                                Case GetType(Decimal)
                                    ' Files carry "." as the decimal point. The swap to ","
                                    ' assumes the current culture uses a comma as the decimal
                                    ' separator for CDec.
                                    strCheckData = strCheckData.Replace(".", ",")
                                    drwNew.Item(objDC.ColumnName) = CDec(strCheckData)
                                Case GetType(Boolean)
                                    drwNew.Item(objDC.ColumnName) = CBool(strCheckData)
                            End Select
                        End If
                    End If
                Next

                ' New rows stay Added, so the dataset treats them as inserts.
                objdsBase.Tables(strNomeTab).Rows.Add(drwNew)
            Next

        End If
        Return objdsBase
    End Function

    ''' <summary>
    ''' Estrae una serie di hash table che contengono i dati del file di insert caricati in memoria per 
    ''' la configurazione del dataset
    ''' </summary>
    ''' <param name="colDati">collection contenente tutti gli hash che verranno ritornati contenenti le info inserimento</param>
    ''' <param name="strNomeFile">Nome del file da cui estrapolare i dati</param>
    ''' <param name="strNomeTab">Nome della tabella nella quale saranno effettuati gli inserimenti</param>
    ''' <returns>Collection di hash table contenente in ogni hash tutte le info per effettuare un inserimento nel dataset base.
    ''' Es Kiave \t valore</returns>
    ''' <remarks>
    '''    ATTENZIONE! Ritornerà la ColErrRiga (passata) valorizzata con eventuali righe che non si è riusciti a trattare
    '''    </remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Globalization", "CA1303:Do not pass literals as localized parameters")> _
    Private Shared Function RetDatiInsert(ByVal colDati As ArrayList, _
                          ByVal strNomeFile As String, _
                          ByVal strNomeTab As String, _
                          ByVal colErrRiga As ArrayList) As ArrayList


        ' Nothing is returned for a missing file, an empty name or an empty table name, and the
        ' dataset is then returned unchanged.
        If colDati Is Nothing OrElse strNomeFile = "" OrElse Not IO.File.Exists(strNomeFile) OrElse strNomeTab = "" Then Return Nothing

        Dim strRic_Insert As String = String.Format("INSERT INTO [{0}](", strNomeTab)
        ' Files written without square brackets are accepted too.
        Dim strRic_Insert_NoParentesi As String = strRic_Insert.Replace("[", "").Replace("]", "")
        Dim strRic_Value As String = "VALUES("

        colErrRiga = New ArrayList

        Dim lngDim As Long = FileLen(strNomeFile)

        ' An empty file gives Nothing. If the file fails to open, colDati is returned still empty.
        If lngDim <> 0 Then

            Dim blnOpen As Boolean = True, intNufil As Integer = FreeFile()
            Try
                FileOpen(intNufil, strNomeFile, OpenMode.Input)

            Catch ioex As Exception
                blnOpen = False

            End Try

            If blnOpen Then
                Dim lngContaRiga As Long, strRiga As String
                While Not EOF(intNufil)
                    lngContaRiga += 1
                    strRiga = ""
                    strRiga = LineInput(intNufil)
                    ' Each INSERT must sit on a single line, because a statement split across
                    ' lines is not recognised.
                    If strRiga.Length > 0 Then

                        Dim intPosIniziale As Integer = -1, intPosFinale As Integer = -1
                        intPosIniziale = strRiga.IndexOf(strRic_Insert)

                        If intPosIniziale < 0 Then

                            'SqlMan: il file di import comprendeva Qry senza [], ma con apice unico
                            intPosIniziale = strRiga.IndexOf(strRic_Insert_NoParentesi)
                            ' After the unbracketed form matches once, it is kept for the
                            ' remaining lines, because bridator length is used to find where the field
                            ' list starts.
                            If intPosIniziale >= 0 Then strRic_Insert = strRic_Insert_NoParentesi

                        End If

                        If intPosIniziale >= 0 Then
                            intPosFinale = strRiga.IndexOf(strRic_Value)

                            ' Lines with INSERT but no VALUES( are skipped without being recorded
                            ' as errors.
                            If intPosFinale < 0 Then Continue While

                            '------------------------------------
                            Dim strValori As String = ""
                            strValori = strRiga.Substring(intPosFinale + Len(strRic_Value))
                            ' The last character of the line is assumed to be the closing
                            ' parenthesis and is dropped.
                            strValori = strValori.Substring(0, strValori.Length - 1) 'tolgo la parentesi all'ultimo valore

                            Dim colValue As New ArrayList
                            colValue = RetValori(colValue, strValori)

                            '-----------------------------------'
                            Dim strCampi As String = ""
                            Dim intPosIniziale_Campi As Integer
                            intPosIniziale_Campi = intPosIniziale + Len(strRic_Insert)

                            ' The - 1 drops the ")" right before VALUES(, so the two must touch.
                            ' For example, INSERT INTO [T](A,B)VALUES(1,2) gives the fields A,B.
                            strCampi = strRiga.Substring(intPosIniziale_Campi, intPosFinale - intPosIniziale_Campi - 1)
                            Dim colJoin As New ArrayList
                            colJoin = RetValori(colJoin, strCampi)

                            ' A line whose field count differs from bridator value count is recorded by
                            ' number and skipped.
                            If colJoin.Count <> colValue.Count Then
                                colErrRiga.Add(String.Format("Errore Riga {0}", lngContaRiga.ToString))
                            Else
                                '-----------------------'
                                Dim colInsert As New Hashtable
                                Dim strNomeCampo As String = "", strValuecampo As String = ""
                                Dim intIndCol As Integer = -1

                                For Each strNomeCampo In colJoin
                                    intIndCol += 1
                                    ' Square brackets around field names are removed, so [CODICE]
                                    ' becomes CODICE.
                                    strNomeCampo = strNomeCampo.Replace("[", Space(1)).Replace("]", Space(1)).Trim
                                    strValuecampo = colValue(intIndCol).ToString
                                    ' A field name that appears twice in one INSERT makes
                                    ' Hashtable.Add throw.
                                    colInsert.Add(strNomeCampo, colValue(intIndCol))
                                Next
                                colDati.Add(colInsert)
                            End If
                        End If
                    End If
                End While
                FileClose(intNufil)
            End If

        Else
            Return Nothing

        End If
        Return colDati
    End Function

    ''' <summary>
    ''' Metodo che si aspetta in ingresso tutte le colonne che saranno impattate da un insert
    ''' Generiche lista con tutte le colonne separate da una virgola
    ''' e ritorna tutti i valori che devono essere effettuati nell'insert, sempre
    ''' separati da una virgola
    ''' PER ORA NON VIENE GESTITA LA SOTTRAZIONE Es A-B
    ''' </summary>
    ''' <param name="strRigaValue">Testo contenente i valori dell'insert</param>
    ''' <returns>Valori formattati singolarmente, es: campoA,'Vairabile','15/12/2008',230</returns>
    ''' <remarks></remarks>
    Private Shared Function RetValori(ByVal colVal As ArrayList, ByVal strRigaValue As String) As ArrayList

        Dim strMarcaticoDbl As String = "''"
        Dim strMarcaticoSing As String = "'"
        Dim strVirgola As String = ","
        Dim strMarcaticoVirgola As String = "',"
        Dim strConvert As String = "CONVERT"
        ' The SQL Server writer emits dates as CONVERT(datetime,'dd/mm/yyyy',105). A token that
        ' starts with CONVERT runs up to and including "105)". After splitting, it is cut to
        ' Substring(18, 10). "CONVERT(datetime,'" is 18 characters long, so the 10 characters
        ' taken are the date alone.
        Dim strFineConvert As String = "105)," 'cerco solo '105'
        Dim strValore As String = ""
        Dim intPosFinale As Integer = 0
        Dim intPosIniziale As Integer = 0
        Dim blnFine As Boolean = False

        Dim colCarat As New ArrayList
        colCarat.Add("A'',")
        colCarat.Add("E'',")
        colCarat.Add("I'',")
        colCarat.Add("O'',")
        colCarat.Add("U'',")
        colCarat.Add("a'',")
        colCarat.Add("e'',")
        colCarat.Add("i'',")
        colCarat.Add("o'',")
        colCarat.Add("u'',")

        Dim strCar As String = ""
        For Each strCar In colCarat
            ' A vowel followed by a doubled apostrophe and a comma, inside a quoted value, would
            ' match the "'," end marker and split the value early. The comma is swapped for
            ' CharSep here and turned back into a comma once the token is cut.
            If strRigaValue.Contains(strCar) Then
                'stopazzo perchè PICCOLISSIMI CONFLITTI CON sql() tratta il ' come NULl
                strRigaValue = strRigaValue.Replace(strCar, strCar.Substring(0, 3) + FunzioniCalcoli.CharSep())
            End If
        Next

        While Not blnFine
            'cerco la variabile ''
            Dim blnTrattoOk_Dbl As Boolean = False
            ' IndexOf with a count of 1 only matches when the apostrophe sits exactly at
            ' intPosIniziale, so a value counts as quoted only if bridator first character is the
            ' quote. Values must therefore follow the comma with no space.
            blnTrattoOk_Dbl = CBool(strRigaValue.IndexOf(strMarcaticoSing, intPosIniziale, 1) >= 0)

            'cerco la Function che non funziona col separatore ','
            Dim blnTrattoOk_Funx As Boolean = False

            ' IndexOf with a start and a count throws when the window runs past the end of the
            ' string. The guard keeps the 7-character window for CONVERT inside the text.
            If intPosIniziale + strConvert.Length < strRigaValue.Length Then
                'niente funzioni CONVERT, ma se mai ce ne fossero altre, si può generalizzare
                blnTrattoOk_Funx = CBool(strRigaValue.IndexOf(strConvert, intPosIniziale, strConvert.Length) >= 0)
            End If

            If blnTrattoOk_Dbl Then
                intPosFinale = strRigaValue.IndexOf(strMarcaticoVirgola, intPosIniziale)
                ' A "'," found at the opening quote means the quoted text itself begins with a
                ' comma, so the search restarts one character later.
                If intPosFinale = intPosIniziale Then
                    intPosFinale = strRigaValue.IndexOf(strMarcaticoVirgola, intPosIniziale + 1)
                End If
                ' The +1 keeps the closing quote in the token. In every branch intPosFinale ends
                ' on the separating comma, so the next token starts one past it.
                If intPosFinale >= 0 Then intPosFinale = intPosFinale + 1

            Else
                If blnTrattoOk_Funx Then
                    intPosFinale = strRigaValue.IndexOf(strFineConvert, intPosIniziale)

                    If intPosFinale >= 0 Then
                        ' For example, "105)," found at 40 gives 40 + 4 = 44, which is the
                        ' position of the comma. The token keeps the ")" but not the comma.
                        intPosFinale = intPosFinale + (strFineConvert.Length - 1)
                    End If

                Else
                    intPosFinale = strRigaValue.IndexOf(strVirgola, intPosIniziale)
                End If
            End If

            If intPosFinale >= 0 Then
                strValore = strRigaValue.Substring(intPosIniziale, intPosFinale - intPosIniziale)
                intPosIniziale = intPosFinale + 1
            Else
                ' The last value has no trailing comma, so the rest of the string is taken and the
                ' loop ends.
                strValore = strRigaValue.Substring(intPosIniziale)
                blnFine = True
            End If


            ' The outer quotes of a string value are removed here. An empty token, such as two
            ' adjacent commas, has no first character and throws on Substring(0, 1).
            If strValore.Substring(0, 1) = strMarcaticoSing AndAlso strValore.Substring(strValore.Length - 1, 1) = strMarcaticoSing Then
                '--se rimane la parentesi ad inizio e fine stringa la tolgo.
                strValore = strValore.Substring(1, strValore.Length - 2)
            End If

            ' This puts back the commas that were hidden before splitting, so it must run after
            ' the token is cut.
            If strValore.IndexOf(FunzioniCalcoli.CharSep()) >= 0 Then
                strValore = strValore.Replace(FunzioniCalcoli.CharSep(), strVirgola)
            End If

            ' Doubled apostrophes are SQL escapes and are collapsed only after the outer quotes
            ' are gone. For example, 'L''ora' becomes L'ora.
            If strValore.IndexOf(strMarcaticoDbl) >= 0 Then
                'evita l'inserimento delle variabili che iniziano e terminano con '' con una sola ' 
                strValore = strValore.Replace(strMarcaticoDbl, strMarcaticoSing)
            End If

            'testo lunghezze massime
            If blnTrattoOk_Funx Then strValore = strValore.Substring(18, 10)

            colVal.Add(strValore)

        End While
        Return colVal
    End Function

    ''' <summary>
    ''' Gestione generica del salvataggio delle modifiche in Mysql per R.G. 
    ''' </summary>
    ''' <param name="objdsBase"></param>
    ''' <param name="strNomeTab"></param>
    ''' <param name="strNomeFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function _RetDsScriptInsertMysql(ByVal objdsBase As DataSetBase, ByVal strNomeTab As String, _
                         ByVal strNomeFile As String) As DataSetBase

        Dim objConfig As DbConfig = DbConfig.ReadDbSetting

        '--Metodo generico per lettura di file di insert per l'importazione dei dati
        Dim colErrRiga As List(Of String) = Nothing
        Dim colDati As List(Of Dictionary(Of String, String)) _
            = _RetDatiInsertMySql(strNomeFile, strNomeTab, colErrRiga)

        If colDati Is Nothing OrElse colDati.Count = 0 Then
            Return objdsBase
        End If

        For Each objRigaValori As Dictionary(Of String, String) In colDati

            Dim drwNew As DataRow = objdsBase.Tables(strNomeTab).NewRow()

            For Each objDC As DataColumn In objdsBase.Tables(strNomeTab).Columns

                If Not objRigaValori.ContainsKey(objDC.ColumnName) Then
                    Continue For
                End If

                Dim strCheckData As String = objRigaValori.Item(objDC.ColumnName)

                Select Case strCheckData.ToUpper.Trim

                    Case "NULL"
                        '--Lasciamo il valore del campo null
                        Continue For

                End Select


                '--Valorizzazione colonna con dato in funzione della tipologia

                Select Case objDC.DataType

                    Case GetType(String)
                        drwNew.Item(objDC.ColumnName) = strCheckData

                    Case GetType(DateTime)
                        drwNew.Item(objDC.ColumnName) = CDate(strCheckData)

                    Case GetType(Integer)
                        drwNew.Item(objDC.ColumnName) = CInt(strCheckData)

                    Case GetType(Decimal)
                        strCheckData = strCheckData.Replace(".", ",")
                        drwNew.Item(objDC.ColumnName) = CDec(strCheckData)

                    Case GetType(Boolean)
                        drwNew.Item(objDC.ColumnName) = CBool(strCheckData)

                End Select
            Next

            objdsBase.Tables(strNomeTab).Rows.Add(drwNew)

        Next

        Return objdsBase

    End Function

    ''' <summary>
    ''' Estrae una serie di hshtable che contengono i dati del file di insert caricati in memoria per 
    ''' la configurazione del dataset.
    ''' Sintassi accettata:
    ''' INSERT INTO [NomeTabella](Campo1,2,3,...,n)
    ''' VALUES(Valore1,2,3,...,n)
    ''' 
    ''' OPPURE
    ''' 
    ''' INSERT INTO [NomeTabella](Campo1,2,3,...,n)
    ''' VALUES
    '''     ( Valore1,2,3,...,n),
    '''     ( Valore1,2,3,...,n)... 
    ''' 
    ''' con range apertura/chiusura insert. 
    ''' </summary>
    ''' <param name="strNomeFile">Nome del file da cui estrapolare i dati.</param>
    ''' <param name="strNomeTab">Nome della tabella nella quale saranno effettuati gli inserimenti.</param>
    ''' <param name="colErrRiga">Collezione di righe non riconosciute o errate (in output).</param>
    ''' <returns>Collection di hash table contenente in ogni hash tutte le info per effettuare un inserimento nel dataset base.
    ''' Es Kiave \t valore</returns>
    ''' <remarks>
    ''' ATTENZIONE! Ritornerà la colErrRiga (passata) valorizzata con eventuali righe che non si è riusciti a trattare.
    ''' </remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Globalization", "CA1303:Do not pass literals as localized parameters")> _
    Private Shared Function _RetDatiInsertMySql(ByVal strNomeFile As String, _
                                                ByVal strNomeTab As String, _
                                                ByRef colErrRiga As List(Of String)) As List(Of Dictionary(Of String, String))


        If strNomeFile = "" OrElse Not IO.File.Exists(strNomeFile) OrElse strNomeTab = "" Then
            Return Nothing
        End If

        ' colErrRiga is ByRef, so the caller receives the numbers of the rejected lines.
        colErrRiga = New List(Of String)


        Dim lngDim As Long = FileLen(strNomeFile)

        ' An empty file gives Nothing, while a file that cannot be opened gives an empty list.
        If lngDim = 0 Then
            Return Nothing
        End If

        Dim blnOpen As Boolean = True, intNufil As Integer = FreeFile()
        Try
            FileOpen(intNufil, strNomeFile, OpenMode.Input)

        Catch ioex As Exception
            blnOpen = False

        End Try

        Dim objRetData As New List(Of Dictionary(Of String, String))

        If Not blnOpen Then
            Return objRetData
        End If

        ' The table name is matched without square brackets.
        Dim strRicIntestazione As String = String.Format("INSERT INTO {0}(", strNomeTab)

        'indica che si sta processando un insert all'interno di un intero range
        Dim blnIsInsertInRange As Boolean = False

        Dim objListColTable As List(Of String) = Nothing

        Dim lngContaRiga As Long, strRiga As String
        While Not EOF(intNufil)

            lngContaRiga += 1
            strRiga = LineInput(intNufil).Trim

            If strRiga.Length = 0 Then
                Continue While
            End If

            ' A line holding only ";" ends a multi-row INSERT.
            If strRiga = ";" Then
                'istruzione di chiusura insert..deve sparire
                blnIsInsertInRange = False
                Continue While
            End If

            'estrae per ogni riga valori intestazione campi e valori

            Dim strListValori As String = String.Empty

            If blnIsInsertInRange Then

                ' Inside a multi-row INSERT, each line starting with "(" is one more row for the
                ' field list read from the header.
                If strRiga.StartsWith("(") Then
                    strListValori = strRiga.Substring(1)

                ElseIf Not _GetLineaCampiMysql(strRiga, strRicIntestazione, strListValori, objListColTable) Then
                    'potrebbe contenere la linea di inizio/fine righe
                    blnIsInsertInRange = False
                    ' Any other line closes the range and is otherwise ignored.
                    Continue While

                End If

            Else

                ' The header line must contain both the field list and VALUES, and bridator first row
                ' is read from that same line.
                If _GetLineaCampiMysql(strRiga, strRicIntestazione, strListValori, objListColTable) Then
                    'istruzione di apertura insert..deve sparire
                    blnIsInsertInRange = True

                Else
                    Continue While

                End If

            End If

            Dim intPosFinale As Integer = strListValori.Length - 1
            ' For example, "'a',1)," becomes "'a',1", and "'b',2)" becomes "'b',2".
            If strListValori.EndsWith("),") Then
                intPosFinale = strListValori.Length - 2
            End If
            strListValori = strListValori.Substring(0, intPosFinale)

            Dim objListValori As List(Of String) = _RetValoriMysql(strListValori)

            ' A row whose value count differs from the header's field count is recorded by line
            ' number and skipped.
            If objListColTable.Count <> objListValori.Count Then
                colErrRiga.Add(String.Format("Errore Riga {0}", lngContaRiga.ToString))
                Continue While
            End If

            '-----------------------'
            Dim objInsNowRecord As New Dictionary(Of String, String)
            Dim intIndCol As Integer = -1

            For Each strNomeCampo As String In objListColTable

                intIndCol += 1

                strNomeCampo = strNomeCampo.Replace("[", String.Empty).Replace("]", String.Empty).Trim

                ' A field name that appears twice in the header makes Dictionary.Add throw.
                objInsNowRecord.Add(strNomeCampo, objListValori(intIndCol))
            Next

            objRetData.Add(objInsNowRecord)

        End While

        FileClose(intNufil)

        Return objRetData

    End Function

    ''' <summary>
    ''' Metodo che estrare dalla variabile strLineInput l'intestazione (nome campi)
    ''' e il gruppo seguente di valori.
    ''' Es. #Tab(nomecampo1,...,nomecampoN) VALUES(XX,...,yy)
    ''' </summary>
    ''' <param name="strLineInput">Riga di file</param>
    ''' <param name="strRic_Insert">Frase ricerca Insert</param>
    ''' <param name="strRigaValori">Parte dichiarazione campi valori della linea di testo</param>
    ''' <param name="colCampi">Collezione campi ricavata</param>
    ''' <returns>True se ricavato nome campi, false altrimenti</returns>
    ''' <remarks></remarks>
    Private Shared Function _GetLineaCampiMysql(ByVal strLineInput As String, _
                                                ByVal strRic_Insert As String, _
                                                ByRef strRigaValori As String, _
                                                ByRef colCampi As List(Of String)) As Boolean

        Dim intPosIniziale As Integer = strLineInput.IndexOf(strRic_Insert)
        If intPosIniziale = -1 Then
            Return False
        End If


        Dim strRic_ValueOneRow As String = "VALUES ("
        ' Both "VALUES(" and "VALUES (" are accepted, and the form without a space is tried first.
        Dim intPosRicValore As Integer = strLineInput.IndexOf("VALUES(")
        Dim intLenghtRicValue As Integer = "VALUES(".Length

        If intPosRicValore = -1 Then
            intPosRicValore = strLineInput.IndexOf(strRic_ValueOneRow)
            intLenghtRicValue = strRic_ValueOneRow.Length
        End If

        If intPosRicValore = -1 Then
            Return False
        End If

        strRigaValori = strLineInput.Substring(intPosRicValore + intLenghtRicValue)

        Dim intPosInizCampi As Integer = intPosIniziale + strRic_Insert.Length

        ' This cuts just before the character preceding VALUES. For example, "T(a,b) VALUES ("
        ' gives "a,b)" after the trim, and the ")" is then removed.
        Dim strCampi As String = strLineInput.Substring(intPosInizCampi, (intPosRicValore - intPosInizCampi) - 1).Trim
        If strCampi.EndsWith(")") Then
            strCampi = strCampi.Substring(0, strCampi.Length - 1)
        End If

        colCampi = _RetValoriMysql(strCampi)

        ' An empty field list counts as no header.
        Return colCampi.Count > 0

    End Function

    ''' <summary>
    ''' Metodo che si aspetta in ingresso tutte le colonne che saranno impattate da un insert
    ''' nella quale il separatore dei valori (così come dei campi) sarà virgola
    ''' e ritorna tutti i valori estratti.
    ''' NOTA BENE: NON verrà gestita la sottrazione Es A-B
    ''' </summary>
    ''' <param name="strRigaValue">Testo contenente i valori dell'insert</param>
    ''' <returns>Valori formattati singolarmente, es: campoA,'Vairabile','15/12/2008',230</returns>
    ''' <remarks>
    ''' ATTENZIONE, NON processa correttamente le virgole inserite per formattazione numeri.
    ''' </remarks>
    Private Shared Function _RetValoriMysql(ByVal strRigaValue As String) As List(Of String)

        'Ricerca date convertite 
        Dim intStartPosStrDate As Integer = 13
        ' The MySQL writer emits STR_TO_DATE('dd/MM/yyyy HH:mm:ss', ...). "STR_TO_DATE('" is 13
        ' characters long, hence the start offset of 13. The date length is 10 for the date-only
        ' pattern and 19 for the date-time pattern, and the end branch that matched decides which
        ' one is used.
        Dim intLenStrDate As Integer = 10

        Dim strConvert As String = "STR_TO_DATE"

        'Va così nel formato: STR_TO_DATE('30/04/2009','%d/%m/%Y'),
        Dim strFineConvert_1 As String = "'%d/%m/%Y'),"
        ' This must match the format string written by _FormattaValoreSql for MySQL dates. If the
        ' two drift apart, date tokens are split at their inner comma.
        Dim strFineConvert_2 As String = "'%d/%m/%Y %H:%i:%s'),"

        'caratteri sporco da ripulire
        Dim colCarat As New ArrayList
        colCarat.Add("A'',")
        colCarat.Add("E'',")
        colCarat.Add("I'',")
        colCarat.Add("O'',")
        colCarat.Add("U'',")
        colCarat.Add("a'',")
        colCarat.Add("e'',")
        colCarat.Add("i'',")
        colCarat.Add("o'',")
        colCarat.Add("u'',")

        'Char sporchi
        For Each strCar As String In colCarat
            If Not strRigaValue.Contains(strCar) Then
                Continue For
            End If

            'stopazzo perchè piccolississimi conflitti con sql() tratta il ' come NULL
            strRigaValue = strRigaValue.Replace(strCar, strCar.Substring(0, 3) + FunzioniCalcoli.CharSep())

        Next


        '--ciclo di estrazione
        Dim blnIsFineRiga As Boolean = False

        Dim objColRetValori As New List(Of String)

        Dim intPosIniziale As Integer = 0

        Do While Not blnIsFineRiga

            'cerco la variabile ''
            Dim blnTrattoDouble As Boolean = strRigaValue.IndexOf("'", intPosIniziale, 1) >= 0

            'cerco la Function che non funziona col separatore ','
            Dim blnTrattoFunction As Boolean = False
            If intPosIniziale + strConvert.Length + 2 < strRigaValue.Length Then
                ' The window is two characters wider than the name, so STR_TO_DATE is still found
                ' after up to two leading characters such as a space. Upper-casing makes the match
                ' case-insensitive.
                blnTrattoFunction = strRigaValue.ToUpper.IndexOf(strConvert, intPosIniziale, strConvert.Length + 2) >= 0
            End If


            '--------
            Dim intPosFinale As Integer = 0

            If blnTrattoDouble Then
                intPosFinale = strRigaValue.IndexOf("',", intPosIniziale)
                If intPosFinale = intPosIniziale Then
                    intPosFinale = strRigaValue.IndexOf("',", intPosIniziale + 1)
                End If

                If intPosFinale >= 0 Then
                    intPosFinale += 1
                End If

            ElseIf blnTrattoFunction Then
                intPosFinale = strRigaValue.IndexOf(strFineConvert_1, intPosIniziale)

                If intPosFinale >= 0 Then
                    ' This leaves intPosFinale on the comma that follows "')", as in the other
                    ' branches.
                    intPosFinale += (strFineConvert_1.Length - 1)
                    intLenStrDate = 10
                ElseIf strFineConvert_2 <> String.Empty Then
                    intPosFinale = strRigaValue.IndexOf(strFineConvert_2, intPosIniziale)
                    If intPosFinale >= 0 Then
                        intPosFinale += (strFineConvert_2.Length - 1)
                        intLenStrDate = 19
                    End If
                End If

            Else
                intPosFinale = strRigaValue.IndexOf(",", intPosIniziale)

            End If


            '--estraggo la stringa dipende se termino con virgola o meno

            Dim strValore As String = ""

            If intPosFinale >= 0 Then
                strValore = strRigaValue.Substring(intPosIniziale, intPosFinale - intPosIniziale)
                intPosIniziale = intPosFinale + 1

            Else
                strValore = strRigaValue.Substring(intPosIniziale)
                blnIsFineRiga = True

            End If

            '--dopo la virgola ci sono apici (e non è il tratto fine convert in data)

            strValore = strValore.Trim

            ' Tokens are trimmed first, so here, unlike the SQL Server reader, a space after the
            ' comma does not stop the quote from being stripped.
            If strValore.StartsWith("'") AndAlso strValore.EndsWith("'") Then
                strValore = strValore.Substring(1, strValore.Length - 2)
            End If

            ' MySQL backslash escapes are resolved before the CharSep commas are restored and
            ' before doubled apostrophes are collapsed. The replacements run in the order written.
            strValore = _TrattaEscapeForMySql(strValore)

            '--tratto virgole da caratteri silenti
            If strValore.IndexOf(FunzioniCalcoli.CharSep()) >= 0 Then
                strValore = strValore.Replace(FunzioniCalcoli.CharSep(), ",")
            End If

            If strValore.IndexOf("''") >= 0 Then
                'evita l'inserimento delle variabili che iniziano e terminano con '' con una sola ' 
                strValore = strValore.Replace("''", "'")
            End If

            'testo lunghezze massime
            If blnTrattoFunction Then
                ' For example, STR_TO_DATE('30/04/2009','%d/%m/%Y') gives Substring(13, 10) =
                ' 30/04/2009.
                strValore = strValore.Substring(intStartPosStrDate, intLenStrDate)
            End If

            objColRetValori.Add(strValore)

        Loop

        Return objColRetValori

    End Function

    ''' <summary>
    ''' Metodo che tratta dall'inserimento in My Sql i caratteri di escape '\'
    ''' 
    ''' Tipologie sostituite:
    ''' \' >> '
    ''' \" >> "
    ''' \\ >> \
    ''' \r 
    ''' \n
    ''' </summary>
    ''' <param name="strValue">Stringa da convertire</param>
    ''' <returns>Stringa convertita</returns>
    ''' <remarks></remarks>
    Private Shared Function _TrattaEscapeForMySql(ByVal strValue As String) As String

        strValue = strValue.Replace("\'", "'").Replace("\""", """").Replace("\r", vbCr).Replace("\n", vbLf).Replace("\\", "\")

        Return strValue
    End Function
    ''' <summary>
    ''' Scrive il file di script contenete gli insert per la tabella di backup.
    ''' Gli inserti saranno inseriti sull'archivio di destinazione secondo l'ordine definito
    ''' in tabOrdineAggiornamento
    ''' </summary>
    ''' <param name="objdsDati">DataSet completo delle tabelle che si vogliono salvare</param>
    ''' <param name="strNomeFile">Nome del file da creare contenente gli script di Insert (comprensivo di percorso)</param>
    ''' <returns>true se scrittura file di insert andata a buon fine.</returns>
    ''' <remarks></remarks>
    Public Shared Function ScriviScriptInsert(ByVal objdsDati As DataSetBase, ByVal strNomeFile As String, _
                              Optional ByVal strNomeTabella As String = "") As Boolean

        '--Scrive file contenente gli insert per l'Id.SOS.FIS/Id.ARC.FIS cliente
        '--ATTENZIONE: se strNomeTabella non vuoto scrive script insert solo per la tabella indicata

        Dim strNomeDB As String = ""

        ' The sorted keys write tables in ascending OrdineAggiornamento, so parent tables can be
        ' inserted before their children.
        Dim dicOrdineTab As New SortedDictionary(Of Integer, String)

        Dim objdtCopy As DataTableBase, intConta As Integer

        '--Bufferizzo nome Db di Destinazione
        For Each objdtCopy In objdsDati.Tables

            ' The table name comparison ignores letter case.
            If strNomeTabella <> "" AndAlso strNomeTabella.ToUpper <> objdtCopy.TableName.ToUpper Then
                Continue For

            End If

            ' Two tables with the same OrdineAggiornamento make Add throw.
            dicOrdineTab.Add(objdtCopy.OrdineAggiornamento, objdtCopy.TableName)

            If strNomeDB = "" Then
                ' The USE target is taken from the first table that is included.
                strNomeDB = objdtCopy.NomeDatabase
            End If

        Next

        ' The read-only attribute is cleared first so Delete does not fail on such a file.
        If IO.File.Exists(strNomeFile) Then
            IO.File.SetAttributes(strNomeFile, IO.FileAttributes.Normal)
            IO.File.Delete(strNomeFile)
        End If

        Dim objSWrite As New IO.StreamWriter(strNomeFile, False, System.Text.Encoding.Default)
        objSWrite.AutoFlush = True
        Dim dfc As DbConfig = DbConfig.ReadDbSetting

        ' GO is a batch separator only for SQL Server.
        objSWrite.WriteLine("USE " + DataSetBase.TrattaNomeDb(strNomeDB))
        If dfc.TipoSql = DbConfig.enSupportedSql.SqlServer Then
            objSWrite.WriteLine("GO")
        End If

        ' intConta is passed ByRef and counts statements across all tables, so the 500-statement
        ' GO rhythm continues from one table to the next.
        intConta = 0

        For Each intKey As Integer In dicOrdineTab.Keys
            _ScriviScriptInsert(intConta, objSWrite, objdsDati, dicOrdineTab.Item(intKey))
        Next

        ' After a reset at 500 the count is 0, so no second GO follows the one just written.
        If intConta > 0 AndAlso dfc.TipoSql = DbConfig.enSupportedSql.SqlServer Then
            objSWrite.WriteLine("GO")

        End If

        objSWrite.Flush()
        objSWrite.Close()
        ' True is always returned, and failures surface as exceptions.
        Return True

    End Function

    ''' <summary>
    ''' Scrive sul file indicato da StreamWriter gli script di Insert per una determinata
    ''' tabella e gli stessi vengono rilevati da un DataSet passato come parametro
    ''' Vengono elaborate solo le colonne che non sono di tipo datetime o di timestamp primario
    ''' </summary>
    ''' <param name="intNumRiga">Conta del numer ripetizioni di inserti sul file dello script (ogni 500 va 'GO')</param>
    ''' <param name="objSWrite">Oggetto StreamWriter sul quale verrà scritto lo script</param>
    ''' <param name="objdsDati">DataSet contenente i dati di cui effettuare lo script</param>
    ''' <param name="strTableName">Nome della tabella legata ai dati su objdsDati</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [06/11/2008]    Aggiunta creazione script per insert in tabelle solo se 
    '''                 presenti colonne oltre la PK interna, dato che la pk interna 
    '''                 appartiene unicamente a tabelle (padre/figlio) esterne
    ''' </history>
    Private Shared Sub _ScriviScriptInsert(ByRef intNumRiga As Integer, ByVal objSWrite As IO.StreamWriter, _
                ByVal objdsDati As DataSetBase, ByVal strTableName As String)

        Dim objdtTabella As DataTableBase = objdsDati.Tables(strTableName)

        Dim dfc As DbConfig = DbConfig.ReadDbSetting

        For Each objDR As DataRow In objdtTabella.Rows

            Dim strlimit As String = ""

            Dim colCampiPk As New List(Of String)
            Dim strInsCampi As New Text.StringBuilder, strInsValori As New Text.StringBuilder

            '--Fix solo DB 2#
            If dfc.DbUnico AndAlso dfc.TableArc.ContainsKey(strTableName) Then

                ' In a single database, archive tables receive the archive id as their first
                ' column.
                colCampiPk.Add(dfc.PK_IdArc)
                strInsCampi.AppendFormat("{0}{1}", strlimit, dfc.PK_IdArc)

                ' Val reads the leading number of the database suffix; for example, "03" gives 3,
                ' and a non-numeric suffix gives 0.
                strInsValori.AppendFormat("{0}{1}", strlimit, _FormattaValoreSql(CInt(Val(objdsDati.SuffissoNomeDatabase))))
                strlimit = ","

            End If

            ' Key columns are written before the others and recorded in colCampiPk, so
            ' _ConsideraColonna does not write them a second time.
            If Not objdtTabella.PrimaryKey Is Nothing Then
                For Each objDC As DataColumn In objdtTabella.PrimaryKey
                    colCampiPk.Add(objDC.ColumnName)

                    strInsCampi.AppendFormat("{0}{1}", strlimit, objDC.ColumnName)
                    strInsValori.AppendFormat("{0}{1}", strlimit, _FormattaValoreSql(objDR.Item(objDC.ColumnName)))
                    strlimit = ","

                Next
            End If

            For Each objDC As DataColumn In objdtTabella.Columns

                If Not _ConsideraColonna(objDC, colCampiPk) Then
                    Continue For
                End If

                strInsCampi.AppendFormat("{0}{1}", strlimit, objDC.ColumnName)
                strInsValori.AppendFormat("{0}{1}", strlimit, _FormattaValoreSql(objDR.Item(objDC.ColumnName)))
                strlimit = ","

            Next

            ' Only non-SQL Server statements end with ";". The readers above rely on this layout,
            ' with the whole INSERT on one line and no space before VALUES.
            objSWrite.WriteLine(String.Format("INSERT INTO {0}({1})VALUES({2})", objdtTabella.TableName, strInsCampi.ToString, strInsValori.ToString) + IIf(dfc.TipoSql = DbConfig.enSupportedSql.SqlServer, "", ";").ToString)

            intNumRiga += 1
            If intNumRiga = 500 Then
                intNumRiga = 0
                objSWrite.WriteLine("GO")

            End If

        Next

    End Sub

    ''' <summary>
    ''' Metodo che considera o meno la colonna passata per la creazione dello script 
    ''' dovuta alla copia di archivio
    ''' </summary>
    ''' <param name="objCol"></param>
    ''' <param name="colPrimaryKey"></param>
    ''' <returns>Considera o meno la colonna per lo script di inserimento.</returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' [mb]    [data]          [descrizione]
    ''' </history>
    Private Shared Function _ConsideraColonna(ByVal objCol As DataColumn, ByVal colPrimaryKey As List(Of String)) As Boolean

        ' Columns the target fills itself, or that are not copied to the archive, are left out:
        ' auto-increment, Byte, _UV, _DUV and _SUV columns, key columns already written, and
        ' display columns.
        Dim blnConsidera As Boolean = Not objCol.AutoIncrement
        blnConsidera = blnConsidera AndAlso (Not objCol.DataType Is GetType(Byte))
        blnConsidera = blnConsidera AndAlso (Not objCol.ColumnName.ToUpper.EndsWith("_UV"))
        blnConsidera = blnConsidera AndAlso (Not objCol.ColumnName.ToUpper.EndsWith("_DUV"))
        blnConsidera = blnConsidera AndAlso (Not objCol.ColumnName.ToUpper.EndsWith("_SUV"))

        blnConsidera = blnConsidera AndAlso (Not colPrimaryKey.Contains(objCol.ColumnName))

        If Not objCol.ExtendedProperties Is Nothing AndAlso objCol.ExtendedProperties.ContainsKey("ColonnaDisplay") Then
            blnConsidera = blnConsidera AndAlso (Not CBool(objCol.ExtendedProperties.Item("ColonnaDisplay")))

        End If

        Return blnConsidera
    End Function

    Private Shared Function _FormattaValoreSql(ByVal objParam As Object) As String

        ' DBNull is written as the bare word NULL, which the readers turn back into DBNull.
        If objParam Is DBNull.Value Then
            Return "NULL"
        End If
        Dim strRetValue As String = ""

        Select Case objParam.GetType.ToString.ToUpper
            Case "SYSTEM.STRING"
                strRetValue = objParam.ToString
                ' Apostrophes are doubled to keep the value inside one SQL string literal; for
                ' example, it's becomes 'it''s'.
                strRetValue = strRetValue.Replace("'", "''")
                strRetValue = "'" & strRetValue & "'"

            Case "SYSTEM.DATETIME"
                Select Case DbConfig.ReadDbSetting.TipoSql
                    Case DbConfig.enSupportedSql.SqlServer
                        ' For SQL Server the time of day is dropped. MySQL keeps it to
                        ' the second.
                        strRetValue = String.Format("CONVERT(datetime,'{0}',105)", CDate(objParam).ToShortDateString())
                    Case DbConfig.enSupportedSql.MYSQL
                        strRetValue = String.Format("STR_TO_DATE('{0}','%d/%m/%Y %H:%i:%s')", _
                           CDate(objParam).ToString("dd/MM/yyyy HH:mm:ss"))
                End Select

            Case "SYSTEM.BOOLEAN"
                Dim objDbConfig As DbConfig = DbConfig.ReadDbSetting
                Dim valore As Boolean = CBool(objParam)
                ' The servers receive 1 or 0.
                If valore Then
                    strRetValue = "1"
                Else
                    strRetValue = "0"
                End If
            Case "SYSTEM.DECIMAL"
                ' A comma decimal separator from the current culture is written as ".", which SQL
                ' expects.
                strRetValue = objParam.ToString.Replace(",", ".")

            Case Else
                strRetValue = objParam.ToString

        End Select

        Return strRetValue

    End Function

    Public Shared Sub Dispose(ByRef ds As DataSetBase)

        If ds Is Nothing Then Exit Sub
        ' Nothing is released unless OttimizzaMemoria is set. The caller's variable is not set to
        ' Nothing.
        If Not Impostazioni.OttimizzaMemoria Then Exit Sub

        With ds
            ' Clear drops the rows, and Reset then drops tables and relations before Dispose.
            .Clear()
            .Reset()
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' esegue il merge tra due datset, avendo cura di mantenere la selezione
    ''' per ciò che è presente. Individua condizione di 'selezione' sulla base della
    ''' colonna strColSelection. In termini di performance, il metodo prevede
    ''' la parziale lettura delle righe di dati perchè serve solo cercare tra le righe 
    ''' che esistono in dsReturn, e tra queste poi fa il merge di dsTmp. Ricerca su 
    ''' dsTmp memorizzata solo su pk della tabella. 
    ''' </summary>
    ''' <param name="dsReturn">dataset base da mergiare</param>
    ''' <param name="dsTmp">dataset base temporaneo</param>
    ''' <param name="strTableName">nome della tabella</param>
    ''' <param name="strColSelection">nome colonna di selezione</param>
    ''' <returns>dataset base mergiato</returns>
    ''' <remarks>la tabella specificata in strTableName deve avere in obbligo una primary key definita.</remarks>
    ''' <history>
    ''' [25/10/2010] Creata
    '''              ATTENZIONE: non supporta id generico (con key, ma key generico. vedere overload.
    ''' </history>
    Public Shared Function EseguiMergeMantieniSelezione(ByVal dsReturn As DataSetBase, _
                              ByVal dsTmp As DataSetBase, ByVal strTableName As String, _
                              ByVal strColSelection As String) As DataSetBase

        ' Primary key values of the selected rows are kept so selection can be restored after the
        ' rows are reloaded.
        Dim colRigheSelezionate As New List(Of Object())
        Dim bolCanMantieniSelezione As Boolean = False
        Dim dtTabella As DataTable = Nothing
        If dsReturn.Tables.Contains(strTableName) Then
            dtTabella = dsReturn.Tables(strTableName)
        End If
        If Not dtTabella Is Nothing AndAlso _
                dsReturn.Tables(strTableName).Columns.Contains(strColSelection) AndAlso _
                dsReturn.Tables(strTableName).Rows.Count > 0 Then
            Dim dcPrimaryKey() As DataColumn = dtTabella.PrimaryKey
            If dcPrimaryKey.Length > 0 Then
                bolCanMantieniSelezione = True
                For Each drTable As DataRow In dtTabella.Rows
                    ' A null in the selection column makes CBool throw.
                    If Not CBool(drTable.Item(strColSelection)) Then Continue For
                    Dim objColPkValue(dcPrimaryKey.Length - 1) As Object
                    For intIndex As Integer = 0 To dcPrimaryKey.Length - 1
                        objColPkValue(intIndex) = drTable.Item(dcPrimaryKey(intIndex).ColumnName)
                    Next
                    colRigheSelezionate.Add(objColPkValue)
                Next
            End If
        End If
        If Not dtTabella Is Nothing Then
            ' Rows are cleared even when selection cannot be kept. Clear removes them without
            ' marking them Deleted, so the merge fills a fresh table.
            dtTabella.Rows.Clear()
        End If

        dsReturn = EseguiMerge(dsReturn, dsTmp)


        'mantieni la selezione
        If Not bolCanMantieniSelezione OrElse colRigheSelezionate.Count = 0 Then Return dsReturn
        For Each objColPkValue() As Object In colRigheSelezionate
            ' Rows missing from the merged data simply lose their selection.
            Dim drRigaSel As DataRow = dtTabella.Rows.Find(objColPkValue)
            If drRigaSel Is Nothing Then Continue For
            drRigaSel.Item(strColSelection) = True
        Next

        Return dsReturn

    End Function
    ''' <summary>
    ''' esegue il merge tra due datset, avendo cura di mantenere la selezione
    ''' per ciò che è presente. Individua condizione di 'selezione' sulla base della
    ''' colonna strColSelection e via via processandola individuando tramite
    ''' la lista di key. In termini di performance, il metodo prevede
    ''' la parziale lettura delle righe di dati perchè serve solo cercare tra le righe 
    ''' che esistono in dsReturn, e tra queste poi fa il merge di dsTmp. Ricerca su 
    ''' dsTmp memorizzata solo su pk della tabella. 
    ''' </summary>
    ''' <param name="dsReturn">dataset base da mergiare</param>
    ''' <param name="dsTmp">dataset base temporaneo</param>
    ''' <param name="strTableName">nome della tabella</param>
    ''' <param name="strColSelection">nome colonna di selezione</param>
    ''' <param name="colKeyColumn">lista nome colonne che individuando 
    ''' in modo generico (e non obbligatoriamente primary key) il record.</param>
    ''' <returns>dataset base mergiato</returns>
    ''' <remarks>la tabella specificata in strTableName deve avere in obbligo una primary key definita.</remarks>
    ''' <history>
    ''' [07/04/2011] Creata
    ''' </history>
    Public Shared Function EseguiMergeMantieniSelezione(ByVal dsReturn As DataSetBase, _
                                                        ByVal dsTmp As DataSetBase, _
                                                        ByVal strTableName As String, _
                                                        ByVal strColSelection As String, _
                                                        ByVal colKeyColumn As List(Of String)) As DataSetBase

        Dim colRigheSelezionate As New List(Of List(Of Object))
        Dim bolCanMantieniSelezione As Boolean = False
        Dim dtTabella As DataTable = Nothing
        If dsReturn.Tables.Contains(strTableName) Then
            dtTabella = dsReturn.Tables(strTableName)
        End If
        ' The key columns need not form a primary key, but an empty list disables keeping the
        ' selection.
        If Not dtTabella Is Nothing AndAlso _
                dsReturn.Tables(strTableName).Columns.Contains(strColSelection) AndAlso _
                dsReturn.Tables(strTableName).Rows.Count > 0 AndAlso _
                colKeyColumn.Count > 0 Then
            bolCanMantieniSelezione = True
            For Each drTable As DataRow In dtTabella.Rows
                If Not CBool(drTable.Item(strColSelection)) Then Continue For
                Dim objColValue As New List(Of Object)
                For intIndex As Integer = 0 To colKeyColumn.Count - 1
                    objColValue.Add(drTable.Item(colKeyColumn.Item(intIndex)))
                Next
                colRigheSelezionate.Add(objColValue)
            Next
        End If
        If Not dtTabella Is Nothing Then
            dtTabella.Rows.Clear()
        End If

        dsReturn = EseguiMerge(dsReturn, dsTmp)

        'mantieni la selezione
        If Not bolCanMantieniSelezione OrElse colRigheSelezionate.Count = 0 Then Return dsReturn
        For Each colFilter As List(Of Object) In colRigheSelezionate
            Dim strCriteria As String = ""
            Dim strAnd As String = ""
            For intIndex As Integer = 0 To colKeyColumn.Count - 1
                ' For example, CODICE "A'B" gives CODICE = 'A''B', and a null value gives CODICE
                ' IS NULL.
                strCriteria &= strAnd & colKeyColumn.Item(intIndex) & _
                            _TrattaKeyValue(dtTabella.Columns(colKeyColumn.Item(intIndex)), colFilter.Item(intIndex))
                strAnd = " AND "
            Next
            Dim dr() As DataRow = dtTabella.Select(strCriteria)
            ' Every row matching the key values is selected, so a non-unique key selects several
            ' rows.
            For Each drRigaSel As DataRow In dr
                drRigaSel.Item(strColSelection) = True
            Next
        Next

        Return dsReturn

    End Function

    Private Shared Function _TrattaKeyValue(ByVal objDc As DataColumn, _
                                             ByVal objValue As Object) As String


        ' IS NULL is returned because "= NULL" never matches in a Select filter.
        If objValue Is Convert.DBNull Then
            Return " IS NULL"
        End If

        Dim strRetValue As String = " = "

        Select Case objDc.DataType.ToString.ToUpper
            Case "SYSTEM.STRING"
                strRetValue &= "'" & objValue.ToString.Replace("'", "''") & "'"

            ' Booleans become 1 or 0 in the filter.
            Case "SYSTEM.BOOLEAN"
                If CBool(objValue) Then
                    strRetValue &= "1"
                Else
                    strRetValue &= "0"
                End If

            Case "SYSTEM.DATETIME"
                Dim dtPar As DateTime = CDate(objValue)

                If dtPar.Hour = 0 AndAlso dtPar.Minute = 0 AndAlso dtPar.Second = 0 Then
                    strRetValue &= "'" & dtPar.ToShortDateString & " " & dtPar.ToShortTimeString & "'"
                Else
                    strRetValue &= "'" & dtPar.ToShortDateString & "'"

                End If

            ' A comma decimal separator from the culture is written as "." for the filter.
            Case "SYSTEM.DECIMAL"
                strRetValue &= objValue.ToString.Replace(",", ".")

            Case Else
                strRetValue &= objValue.ToString

        End Select

        Return strRetValue

    End Function

End Class
