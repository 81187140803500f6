''' <summary>
''' Keeps database metadata (connection, query, database name, schema, update order, program
''' namespace) in ExtendedProperties and builds qualified table names from it using the DbConfig
''' settings read in each constructor. Columns can be flagged as reference or display columns. Value
''' changes on reference columns are forwarded to the owning DataSetBase through OnColumnChanged.
''' Combo lookups and validation are delegated to DbConfig, keyed by program namespace, raw database
''' name and schema-qualified table name. Several members cast DataSet to DataSetBase, so they need
''' the table to belong to one.
''' </summary>
Public Class DataTableBase
    Inherits System.Data.DataTable

    ''' <summary>
    ''' Holds every column passed to the ColonnaRiferimento setter.
    ''' </summary>
    Private _colColonneRiferimento As ArrayList
    Private _colColonneDisplay As ArrayList
    ''' <summary>
    ''' DataRowBase reads this for its MemoText handling.
    ''' </summary>
    Friend _objDbSetting As DbConfig

    Public Sub New()
        AddExtendedProperties()

        _colColonneRiferimento = New ArrayList()
        _colColonneDisplay = New ArrayList()

        _objDbSetting = DbConfig.ReadDbSetting()

        _SetUcaseString()
    End Sub

    Public Sub New(ByVal strNomeTabella As String)
        MyBase.New(strNomeTabella)
        AddExtendedProperties()

        _colColonneRiferimento = New ArrayList()
        _colColonneDisplay = New ArrayList()

        _objDbSetting = DbConfig.ReadDbSetting()

        _SetUcaseString()
    End Sub

    ''' <summary>
    ''' Splits a dotted name as table.schema, so "T.dbo" gives table "T" and schema "dbo", and any
    ''' part after a second dot is dropped. The TableName setter instead takes the first part as the
    ''' schema.
    ''' </summary>
    Public Shared Function NomeTabella(ByVal strNomeDb As String, ByVal strNomeTabella As String) As String
        Dim strSchema As String = ""
        If strNomeTabella.IndexOf(".") > -1 Then
            Dim splitStr() As String = strNomeTabella.Split("."c)
            strNomeTabella = splitStr(0)
            strSchema = splitStr(1)
        End If

        Return NomeTabella(strNomeDb, strNomeTabella, strSchema)
    End Function

    ''' <summary>
    ''' With DbUnico the database name is ignored and the result is "dbo.T", or "T" when the schema
    ''' is empty. Otherwise the name goes through TrattaNomeDb and is joined by TipoSql: MySql gives
    ''' "db.T", SqlServer and Postgree give "db.dbo.T" ("db..T" with an empty schema), and any other
    ''' type adds no separator.
    ''' </summary>
    Public Shared Function NomeTabella(ByVal strNomeDb As String, ByVal strNomeTabella As String, ByVal strSchema As String) As String
        Dim Settings As DbConfig
        Settings = DbConfig.ReadDbSetting()
        If Settings.DbUnico Then
            Dim strTabelle As String = ""
            If strSchema <> "" Then strTabelle = strSchema + "."
            strTabelle = strTabelle + strNomeTabella
            Return strTabelle
        End If

        strNomeDb = DataSetBase.TrattaNomeDb(strNomeDb)

        Select Case Settings.TipoSql
            Case DbConfig.enSupportedSql.MySql
                strNomeDb = strNomeDb + "."
            Case DbConfig.enSupportedSql.SqlServer, DbConfig.enSupportedSql.Postgree
                strNomeDb = strNomeDb + "." + strSchema + "."
        End Select

        Return strNomeDb + strNomeTabella
    End Function

#Region "Extended Properties"
    ''' <summary>
    ''' Seeds every key so the getters' ToString never meets Nothing; Add throws on an existing key,
    ''' so this runs once per table.
    ''' </summary>
    Private Sub AddExtendedProperties()
        Me.ExtendedProperties.Add("Connessione", "")
        Me.ExtendedProperties.Add("QuerySQL", "")
        Me.ExtendedProperties.Add("NomeDatabase", "")
        Me.ExtendedProperties.Add("OrdineAggiornamento", 0)
        Me.ExtendedProperties.Add("Schema", "")
        Me.ExtendedProperties.Add("ProgramNs", "")
    End Sub
    Public Property Connessione() As String
        Get
            Return Me.ExtendedProperties("Connessione").ToString()
        End Get
        Set(ByVal Value As String)
            Me.ExtendedProperties.Item("Connessione") = Value
        End Set
    End Property
    Public Property QuerySQL() As String
        Get
            Return Me.ExtendedProperties("QuerySQL").ToString()
        End Get
        Set(ByVal Value As String)
            Me.ExtendedProperties.Item("QuerySQL") = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the computed name; the setter stores the raw name, which PureNomeDatabase
    ''' returns.
    ''' </summary>
    Public Property NomeDatabase() As String
        Get
            Return _NomeDatabaseCompleto()
        End Get
        Set(ByVal Value As String)
            Me.ExtendedProperties.Item("NomeDatabase") = Value
        End Set
    End Property
    Public ReadOnly Property PureNomeDatabase() As String
        Get
            Return Me.ExtendedProperties("NomeDatabase").ToString()
        End Get
    End Property
    Public Property [Schema]() As String
        Get
            Return Me.ExtendedProperties("Schema").ToString()
        End Get
        Set(ByVal Value As String)
            Me.ExtendedProperties.Item("Schema") = Value
        End Set
    End Property
    Public Property ProgramNs() As String
        Get
            Return Me.ExtendedProperties("ProgramNs").ToString()
        End Get
        Set(ByVal Value As String)
            Me.ExtendedProperties.Item("ProgramNs") = Value
        End Set
    End Property
    ''' <summary>
    ''' Overloads hides the base property only for calls typed as DataTableBase, so code holding a
    ''' DataTable reference gets the bare name. Setting "dbo.T" stores Schema "dbo" and base name
    ''' "T", and the getter then returns "dbo.T".
    ''' </summary>
    Public Overloads Property TableName() As String
        Get
            Dim strTableName As String = ""
            If Schema <> "" Then strTableName &= Schema & "."
            strTableName &= MyBase.TableName
            Return strTableName
        End Get
        Set(ByVal Value As String)
            If Value.IndexOf(".") > -1 Then
                Dim splitStr() As String = Value.Split("."c)
                Schema = splitStr(0)
                MyBase.TableName = splitStr(1)
            Else
                MyBase.TableName = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' MySql has no schema level, so the schema is passed as "" and the result is "db.T".
    ''' </summary>
    Public ReadOnly Property NomeIdentificato() As String
        Get
            Dim strSchema As String = ""
            Dim strNomeDb As String = _NomeDatabaseCompleto()
            If _objDbSetting.TipoSql <> DbConfig.enSupportedSql.MySql Then
                strSchema = Me.ExtendedProperties("Schema").ToString()
            End If

            Return NomeTabella(strNomeDb, MyBase.TableName, strSchema)
        End Get
    End Property

    ''' <summary>
    ''' With DbUnico this returns the single database name. Otherwise a name ending in ARC, in any
    ''' case, gets "-" plus the suffix, so "DatiArc" with suffix "2" becomes "DatiArc-2". This path
    ''' needs the table to belong to a DataSetBase.
    ''' </summary>
    Private Function _NomeDatabaseCompleto() As String
        Dim strNome As String

        If _objDbSetting.DbUnico Then
            Return _objDbSetting.NomeDbUnico
        End If

        strNome = Me.ExtendedProperties("NomeDatabase").ToString()
        Dim strSuff As String = CType(Me.DataSet, DataSetBase).SuffissoNomeDatabase
        If strNome.ToUpper().EndsWith("ARC") AndAlso (strSuff <> "") Then
            strNome = strNome & "-" & strSuff
        End If
        Return (strNome)

    End Function

    'Ordine di Aggiornamento
    Public Property OrdineAggiornamento() As Integer
        Get
            Return (CInt(Me.ExtendedProperties("OrdineAggiornamento")))
        End Get
        Set(ByVal Value As Integer)
            Me.ExtendedProperties.Item("OrdineAggiornamento") = Value
            ' The check uses the schema-qualified name, so with schema "dbo" a table "Stab" reads
            ' "dbo.Stab" and its columns are still adjusted.
            If Not Me.TableName.StartsWith("S") Then
                _Adeguamento_DataType_Column(Me)
            End If
        End Set
    End Property


    'Property ColonnaDiRiferimento
    Default Public Property ColonnaRiferimento(ByVal dcColonna As System.Data.DataColumn) As Boolean
        Get
            ' A column that was never flagged has no entry, and CType of Nothing to Boolean gives
            ' False.
            Return (CType(dcColonna.Table.Columns(dcColonna.ColumnName).ExtendedProperties("ColonnaRiferimento"), Boolean))
        End Get
        Set(ByVal Value As Boolean)
            dcColonna.Table.Columns(dcColonna.ColumnName).ExtendedProperties.Item("ColonnaRiferimento") = Value
            ' Appends on every set, even False, so the list can hold duplicates and unflagged
            ' columns.
            _colColonneRiferimento.Add(dcColonna)
        End Set
    End Property

    'Property ColonnaDiDisplay
    Public Property ColonnaDisplay(ByVal dcColonna As System.Data.DataColumn) As Boolean
        Get
            Return (CType(dcColonna.Table.Columns(dcColonna.ColumnName).ExtendedProperties("ColonnaDisplay"), Boolean))
        End Get
        Set(ByVal bolValue As Boolean)
            dcColonna.Table.Columns(dcColonna.ColumnName).ExtendedProperties.Item("ColonnaDisplay") = bolValue
            ' Appends on every set, like ColonneRiferimento.
            _colColonneDisplay.Add(dcColonna)
        End Set
    End Property

    Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
        MyBase.OnColumnChanged(e)

        If Me._objDbSetting.FiscaliDBSql Then
            'Rollback se il nuovo valore ottenuto con la conversione e' uguale a quello in cache 

            If e.Row.HasVersion(DataRowVersion.Current) Then
                ' This needs a Current version and uses Equals, so the proposed value must match
                ' the current one in type as well as value.
                If e.ProposedValue.Equals(e.Row.Item(e.Column.ColumnName, DataRowVersion.Current)) Then
                    If e.Row.RowState = DataRowState.Unchanged Then
                        e.Row.RejectChanges()
                    End If
                End If
            End If
        End If

        If Not CBool(e.Column.ExtendedProperties("ColonnaRiferimento")) Then Exit Sub
        If Me.DataSet Is Nothing Then Exit Sub
        ' Looks up the row count through the DataSet by the bare name of the column's table.
        If Me.DataSet.Tables(e.Column.Table.TableName).Rows.Count = 0 Then Exit Sub

        If e.Row.RowState = DataRowState.Deleted OrElse e.Row.RowState = DataRowState.Detached Then Exit Sub

        ' Uso il "formattato" perchè potrebbe trattarsi di codice variabile

        If e.Row.Item(e.Column.ColumnName, DataRowVersion.Current).ToString() = e.ProposedValue.ToString() Then Exit Sub

        ' The check above compares text, so an Int32 5 proposed over an Int64 5 is not forwarded.
        CType(Me.DataSet, DataSetBase).Column_Changed(Me, e)
    End Sub

    ''' <summary>
    ''' Returns the live list itself, so callers' changes affect this table.
    ''' </summary>
    Public ReadOnly Property ColonneRiferimento() As ArrayList
        Get
            Return (_colColonneRiferimento)
        End Get
    End Property

    Public ReadOnly Property ColonneDisplay() As ArrayList
        Get
            Return (_colColonneDisplay)
        End Get
    End Property

#End Region 'Extended Properties

#Region "COMBO_FIELD"

    Public Function IsComboColumn(ByVal strColumnName As String) As Boolean
        Return (_objDbSetting.GetComboField(ProgramNs, PureNomeDatabase, TableName, strColumnName) IsNot Nothing)
    End Function

    Public Function GetComboField(ByVal strColumnName As String) As ComboField
        Return (_objDbSetting.GetComboField(ProgramNs, PureNomeDatabase, TableName, strColumnName))
    End Function

    Public Function GetComboDescription(ByVal strColumnName As String, ByVal strValue As String) As String
        Return (_objDbSetting.GetComboDescription(ProgramNs, PureNomeDatabase, TableName, strColumnName, strValue))
    End Function

    Public Function GetComboItems(ByVal strColumnName As String) As Dictionary(Of String, String)
        Return (_objDbSetting.GetComboItems(ProgramNs, PureNomeDatabase, TableName, strColumnName))
    End Function

    ''' <summary>
    ''' Value is left as is when the column has no combo, when it is empty and blanks are allowed,
    ''' when it equals the default, or when it is one of the item keys. Otherwise the method throws
    ''' if Internal is set, or replaces Value with DefaultValue.
    ''' </summary>
    Public Sub CheckComboValue(ByVal strColumnName As String, ByRef Value As String)
        Dim ComboField As ComboField
        ComboField = _objDbSetting.GetComboField(ProgramNs, PureNomeDatabase, TableName, strColumnName)
        If ComboField Is Nothing Then
            Exit Sub
        End If

        ' Nothing is treated as "" so it can match BlankValue or an item key.
        If Value Is Nothing Then
            Value = ""
        End If

        If Value = "" AndAlso ComboField.BlankValue Then
            Exit Sub
        End If

        If Value = ComboField.DefaultValue Then
            Exit Sub
        End If

        Dim Items As Dictionary(Of String, String)
        Items = _objDbSetting.GetComboItems(ProgramNs, PureNomeDatabase, TableName, strColumnName)
        If Items.ContainsKey(Value) Then
            Exit Sub
        End If

        If _objDbSetting.Internal Then
            Throw New InvalidCastException("Il valore " & Value & " non è un valore ammesso nel combo associato alla colonna " & strColumnName & " della tabella " & TableName)
        End If

        Value = ComboField.DefaultValue
    End Sub

#End Region

#Region "TEMPORANEO"

    ''' <summary>
    ''' Matches "_UV" case-sensitively, unlike AzzeraTimestamp. DataColumn refuses a DataType change
    ''' once the column holds data, so this must run before rows are loaded.
    ''' </summary>
    Private Sub _Adeguamento_DataType_Column(ByVal objDt As DataTableBase)
        For Each objcl As System.Data.DataColumn In objDt.Columns
            If objcl.ColumnName.EndsWith("_UV") Then
                If _objDbSetting.TipoSql = DbConfig.enSupportedSql.Postgree OrElse _
                _objDbSetting.TipoSql = DbConfig.enSupportedSql.MySql Then
                    objcl.DataType = GetType(System.DateTime)
                End If
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Sets every column ending in _UV, in any case, to DBNull in every row, lifting ReadOnly
    ''' meanwhile. Afterwards all those columns are ReadOnly, whatever they were before.
    ''' </summary>
    Public Sub AzzeraTimestamp()
        Dim riparti As New List(Of String)

        For Each dc As System.Data.DataColumn In Me.Columns()
            If Not dc.ColumnName.ToUpper().EndsWith("_UV") Then Continue For

            dc.ReadOnly = False
            riparti.Add(dc.ColumnName)
        Next

        If riparti.Count = 0 Then Exit Sub

        ' Each assignment marks an Unchanged row as Modified.
        For Each dr As DataRow In Rows
            For Each st As String In riparti
                dr(st) = Convert.DBNull
            Next
        Next

        For Each st As String In riparti
            Columns(st).ReadOnly = True
        Next

    End Sub


    ''' <summary>
    ''' Turns UcaseString on only with FiscaliDBSql and a DataSetBase that has no tables yet; the
    ''' flag then drives upper-casing in DataRowBase.SetField for that dataset.
    ''' </summary>
    Private Sub _SetUcaseString()
        If _objDbSetting.FiscaliDBSql Then
            If Me.DataSet IsNot Nothing AndAlso Me.DataSet.Tables.Count = 0 Then
                CType(Me.DataSet, DataSetBase).UcaseString = True
            End If
        End If
    End Sub

End Class
