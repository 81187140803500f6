' Defines a typed DataSet holding one typed table of eight columns, with a typed row class whose
' properties read and write those columns. The DataSet either builds the table from code or, when
' deserialized, rebuilds it from a stored XML schema and then calls InitVars so the cached column
' and table fields point at the new objects. Every path that creates a new table or column set
' (deserialization, Clone) must call InitVars afterwards, or the typed accessors keep pointing at
' old or missing columns. Row getters turn a null cell into "" or 0, and string setters cut values
' to each column's MaxLength.
Imports System.Data
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.Text
Imports System.Runtime.Serialization
Imports System.Diagnostics


<Serializable(), DebuggerStepThrough()> _
Public Class dsS513ConCat
    Inherits DataSetBase

    ''' <summary>
    ''' Cached reference to the table named "S513ConCat", set by InitClass or InitVars; it stays
    ''' Nothing if no table with that name exists.
    ''' </summary>
    Private dtS513ConCat As S513ConCatDataTable

    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    'Costruttore protected per la deserializzazione
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Deserialization path: a stored schema rebuilds the table from it, and no schema falls
        ' back to the code-built layout.
        MyBase.New()
        'legge lo schema
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(System.String))
        If (Not strSchema Is Nothing) Then
            Dim dsTemp As New DataSet
            dsTemp.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))

            ' The typed table is added before Merge, so Merge matches it by name and fills this
            ' instance with the schema's columns instead of adding a plain DataTable.
            If (Not dsTemp.Tables.Item("S513ConCat") Is Nothing) Then
                Me.Tables.Add(New S513ConCatDataTable(dsTemp.Tables.Item("S513ConCat")))
            End If
            Me.DataSetName = dsTemp.DataSetName
            Me.EnforceConstraints = dsTemp.EnforceConstraints

            'aggiunge tutto
            Me.Merge(dsTemp, False, System.Data.MissingSchemaAction.Add)
            ' The columns only exist after the Merge above, so binding the typed fields must come
            ' after it.
            InitVars()
        Else
            InitClass()
        End If
        ' Loads the row data carried in info into the tables now in place.
        GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Binds fields by table and column name; any name not found leaves its field Nothing.
    ''' </summary>
    Friend Sub InitVars()
        dtS513ConCat = Me.Tables.Item("S513ConCat")
        If Not dtS513ConCat Is Nothing Then
            dtS513ConCat.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds the layout from code for the parameterless constructor; the deserialization
    ''' constructor reaches it only when no schema was stored.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsS513ConCat"
        Me.EnforceConstraints = True
        dtS513ConCat = New S513ConCatDataTable()
        Me.Tables.Add(dtS513ConCat)
    End Sub

    ''' <summary>
    ''' Returning False keeps the Tables collection out of property serialization; the table is
    ''' recreated by InitClass or from the stored schema instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Matches the exact runtime type, so a subclass of objtype is not found; returns the first
    ''' match, or Nothing if none.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dt As DataTable
        For Each dt In Me.Tables
            If Object.Equals(dt.GetType, objtype) Then
                Return dt
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S513ConCat() As S513ConCatDataTable
        Get
            Return dtS513ConCat
        End Get
    End Property

    ''' <summary>
    ''' The copy gets new table and column objects, so bridator typed fields are rebound by name.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim dsTemp As dsS513ConCat = CType(MyBase.Clone, dsS513ConCat)
        ' Without this the copy's S513ConCat property and its table's column fields would not
        ' refer to the copy's own objects.
        dsTemp.InitVars()

        Return dsTemp
    End Function


    ''' <summary>
    ''' Typed table for the eight columns, exposing typed column accessors, row factories, key
    ''' lookup and row enumeration.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S513ConCatDataTable
        Inherits DataTableBase
        Implements IEnumerable

        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_TableName As DataColumn
        Private dcPK_ColName As DataColumn
        Private dcPK_Prog As DataColumn
        Private dcS513_Campo As DataColumn
        Private dcS513_Type As DataColumn

        ''' <summary>
        ''' Builds the columns itself through InitClass; the base properties set after it are the
        ''' same in both constructors.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S513ConCat")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub
        ''' <summary>
        ''' Creates no columns; the caller must supply them (the DataSet does so through Merge) and
        ''' then call InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Column lookup by name returns Nothing for a missing column, so the matching accessor and
        ''' row property would then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            Me.dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            Me.dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            Me.dcPK_TableName = MyBase.Columns("PK_TableName")
            Me.dcPK_ColName = MyBase.Columns("PK_ColName")
            Me.dcPK_Prog = MyBase.Columns("PK_Prog")
            Me.dcS513_Campo = MyBase.Columns("S513_Campo")
            Me.dcS513_Type = MyBase.Columns("S513_Type")
        End Sub


        ''' <summary>
        ''' MaxLength makes the table reject longer strings, which is why the row setters truncate
        ''' with Left to the same lengths.
        ''' </summary>
        Private Sub InitClass()
            Me.dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_IdentificatoZoom.MaxLength = 40
            Me.dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_IdentificatoZoom)
            Me.dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_SubCodiceZoom.MaxLength = 5
            Me.dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_SubCodiceZoom)
            Me.dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_SiglaUtente.MaxLength = 10
            Me.dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_SiglaUtente)
            Me.dcPK_TableName = New DataColumn("PK_TableName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_TableName.MaxLength = 100
            Me.dcPK_TableName.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_TableName)
            Me.dcPK_ColName = New DataColumn("PK_ColName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_ColName.MaxLength = 200
            Me.dcPK_ColName.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_ColName)
            Me.dcPK_Prog = New DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Prog)
            ' The last two columns allow nulls; their row setters store DBNull for an empty
            ' string.
            Me.dcS513_Campo = New DataColumn("S513_Campo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS513_Campo.MaxLength = 40
            MyBase.Columns.Add(Me.dcS513_Campo)
            Me.dcS513_Type = New DataColumn("S513_Type", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS513_Type.MaxLength = 5
            MyBase.Columns.Add(Me.dcS513_Type)
            ' True makes these six columns the primary key, in this order. Rows.Find in FindByKey
            ' depends on that key, and bridator values must follow the same order.
            Me.Constraints.Add(New UniqueConstraint("UqcS513ConCat", New DataColumn() {Me.dcPK_IdentificatoZoom, Me.dcPK_SubCodiceZoom, Me.dcPK_SiglaUtente, Me.dcPK_TableName, Me.dcPK_ColName, Me.dcPK_Prog}, True))
        End Sub

        Public ReadOnly Property PK_IdentificatoZoomColumn() As DataColumn
            Get
                Return Me.dcPK_IdentificatoZoom
            End Get
        End Property

        Public ReadOnly Property PK_SubCodiceZoomColumn() As DataColumn
            Get
                Return Me.dcPK_SubCodiceZoom
            End Get
        End Property

        Public ReadOnly Property PK_SiglaUtenteColumn() As DataColumn
            Get
                Return Me.dcPK_SiglaUtente
            End Get
        End Property

        Public ReadOnly Property PK_TableNameColumn() As DataColumn
            Get
                Return Me.dcPK_TableName
            End Get
        End Property

        Public ReadOnly Property PK_ColNameColumn() As DataColumn
            Get
                Return Me.dcPK_ColName
            End Get
        End Property

        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return Me.dcPK_Prog
            End Get
        End Property

        Public ReadOnly Property S513_CampoColumn() As DataColumn
            Get
                Return Me.dcS513_Campo
            End Get
        End Property

        Public ReadOnly Property S513_TypeColumn() As DataColumn
            Get
                Return Me.dcS513_Type
            End Get
        End Property

        Public Overloads ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder creates every row as S513ConCatRow; an
        ''' out-of-range index throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S513ConCatRow
            Get
                Return CType(Me.Rows(index), S513ConCatRow)
            End Get
        End Property

        Public Overrides Function Clone() As System.Data.DataTable
            Dim dt As S513ConCatDataTable = CType(MyBase.Clone, S513ConCatDataTable)
            dt.InitVars()
            Return dt
        End Function

        ''' <summary>
        ''' Returns a detached row with every cell DBNull; it joins the table only through
        ''' AddS513ConCatRow.
        ''' </summary>
        Public Function NewS513ConCatRow() As S513ConCatRow
            Return CType(MyBase.NewRow, S513ConCatRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once rather than marking it Deleted, so RowState no
        ''' longer records it.
        ''' </summary>
        Public Sub RemoveS513ConCatRow(ByVal row As S513ConCatRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS513ConCatRow(ByVal row As S513ConCatRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates the rows as DataRow objects, each of which can be cast to S513ConCatRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Together with GetRowType, this makes the DataTable produce typed rows from NewRow and
        ''' during loading.
        ''' </summary>
        Protected Overloads Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New S513ConCatRow(builder)
        End Function

        Protected Overloads Overrides Function GetRowType() As System.Type
            Return GetType(S513ConCatRow)
        End Function

        ''' <summary>
        ''' The values must follow the primary-key order set in InitClass; returns Nothing when no
        ''' row matches. String comparison follows the table's CaseSensitive setting, which is off
        ''' by default.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_TableName As String, ByVal PK_ColName As String, ByVal PK_Prog As Integer) As S513ConCatRow
            Return CType(Me.Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_TableName, PK_ColName, PK_Prog}), S513ConCatRow)
        End Function

    End Class

    <DebuggerStepThrough()> _
    Public Class S513ConCatRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table, cached at construction so each property reads through the typed column
        ''' fields.
        ''' </summary>
        Private dtS513ConCat As S513ConCatDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The table is cached so each property reaches bridator typed column directly.
            Me.dtS513ConCat = CType(Me.Table, S513ConCatDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                ' A DBNull cell cannot be cast to String, so the InvalidCastException path returns
                ' "", as for a new row whose key is not yet set.
                Try
                    Return CType(Me(Me.dtS513ConCat.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Left keeps the first 40 characters, and Nothing becomes "". The key column
                ' therefore never receives a null through this setter. For example, a 12-character
                ' value in PK_SiglaUtente is stored as bridator first 10 characters.
                Me(Me.dtS513ConCat.PK_IdentificatoZoomColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Me(Me.dtS513ConCat.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS513ConCat.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Me(Me.dtS513ConCat.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS513ConCat.PK_SiglaUtenteColumn) = Left(Value, 10)
            End Set
        End Property

        Public Property PK_TableName() As String
            Get
                Try
                    Return CType(Me(Me.dtS513ConCat.PK_TableNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' A 120-character table name is stored as its first 100 characters, matching the
                ' column's MaxLength.
                Me(Me.dtS513ConCat.PK_TableNameColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property PK_ColName() As String
            Get
                Try
                    Return CType(Me(Me.dtS513ConCat.PK_ColNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS513ConCat.PK_ColNameColumn) = Left(Value, 200)
            End Set
        End Property

        Public Property PK_Prog() As Integer
            Get
                ' DBNull gives 0 here, so an unset value and a stored 0 read the same.
                Try
                    Return CType(Me(Me.dtS513ConCat.PK_ProgColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Stored as given; the Integer type allows no null, unlike the nullable last two
                ' columns.
                Me(Me.dtS513ConCat.PK_ProgColumn) = Value
            End Set
        End Property

        Public Property S513_Campo() As String
            Get
                Try
                    Return CType(Me(Me.dtS513ConCat.S513_CampoColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Value = "" is also True for Nothing, so both store DBNull; the getter then gives
                ' back "", and a longer value keeps its first 40 characters.
                If Value = "" Then
                    Me(Me.dtS513ConCat.S513_CampoColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS513ConCat.S513_CampoColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S513_Type() As String
            Get
                Try
                    Return CType(Me(Me.dtS513ConCat.S513_TypeColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Same rule as S513_Campo: "" or Nothing becomes DBNull, and a value such as
                ' "ABCDEFG" is stored as "ABCDE".
                If Value = "" Then
                    Me(Me.dtS513ConCat.S513_TypeColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS513ConCat.S513_TypeColumn) = Left(Value, 5)
                End If
            End Set
        End Property

    End Class

End Class
