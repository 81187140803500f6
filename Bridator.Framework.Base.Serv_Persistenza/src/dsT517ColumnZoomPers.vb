' Wraps a single DataTable named T517ColumnZoomPers in a typed DataSet. Each row carries a
' six-part key (two text codes, two integers, a table name and a column name) plus width,
' position, visibility, sort and selection values. The outer dataset creates or rebuilds the
' table. The nested table class defines the columns and a primary-key constraint and caches each
' DataColumn in a field, and the nested row class reads and writes those cached columns through
' typed properties. Column fields are filled either by the table's InitClass at creation or by
' InitVars after a schema has been merged in, so InitVars must run whenever the table is obtained
' any other way. Row properties turn database nulls into empty strings, zero, False or a zero-tick
' date on read, and most setters turn those same values back into nulls on write.
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Serializable and stepped over by the debugger. The deserializing constructor expects the schema
''' as an XML string under the XmlSchema entry and the rows through GetSerializationData.
''' </summary>
<Serializable(), DebuggerStepThrough()> _
Public Class dsT517ColumnZoomPers
    Inherits DataSetBase

    ''' <summary>
    ''' Cached reference to the dataset's only table, set by InitClass or InitVars and returned by
    ''' the T517ColumnZoomPers property. It is Nothing if InitVars finds no table of that name.
    ''' </summary>
    Private dtT517ColumnZoomPers As T517ColumnZoomPersDataTable


#Region " Costruttore "

    Public Sub New()
        ' Builds the table from scratch, with all its columns and its key.
        InitClass()
    End Sub

    '--------------------------------------------------
    Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)

        ' Deserializing constructor. When the XmlSchema string is missing, the dataset is built as
        ' new instead of from the schema.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)

        If (Not strSchema Is Nothing) Then
            Dim ds As DataSet = New DataSet()
            ' Reads the schema into a throwaway plain DataSet so its tables and settings can be
            ' copied into this typed one.
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not (ds.Tables("T517ColumnZoomPers") Is Nothing) Then
                ' Adds a typed table that takes only the name from the schema table. That table
                ' constructor builds no columns; they are supplied by the Merge below.
                Me.Tables.Add(New T517ColumnZoomPersDataTable(ds.Tables("T517ColumnZoomPers")))
            End If
            ' Name and constraint setting come from the schema rather than from the fixed values
            ' InitClass would set.
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add copies the columns the schema defines into the
            ' matching tables here, filling the typed table's empty column set; preserveChanges is
            ' False.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Binds the table and column fields only now, after Merge has created the columns.
            ' Called earlier, every column field would still be Nothing.
            InitVars()
        Else
            ' No schema string: build the table and columns exactly as the public constructor
            ' does.
            InitClass()
        End If

        ' Loads the serialized row data into the tables set up above, so the schema steps must
        ' come first.
        GetSerializationData(info, context)

    End Sub

    '--------------------------------------------------
    Friend Sub InitVars()
        ' Looks the table up by name. If a deserialized schema had no such table, the field stays
        ' Nothing and column binding is skipped.
        dtT517ColumnZoomPers = CType(MyBase.Tables("T517ColumnZoomPers"), dsT517ColumnZoomPers.T517ColumnZoomPersDataTable)
        If Not dtT517ColumnZoomPers Is Nothing Then
            dtT517ColumnZoomPers.InitVars()
        End If
    End Sub

    '--------------------------------------------------
    Private Sub InitClass()
        MyBase.DataSetName = "dsT517ColumnZoomPers"
        ' With constraints enforced, the unique key on the six PK columns rejects duplicate or
        ' null keys as rows are added.
        MyBase.EnforceConstraints = True

        dtT517ColumnZoomPers = New T517ColumnZoomPersDataTable()
        MyBase.Tables.Add(dtT517ColumnZoomPers)
    End Sub

    '--------------------------------------------------
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps the Tables collection from being serialized as a property; the
        ' constructors recreate the table themselves.
        Return False
    End Function

    '--------------------------------------------------
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Same for Relations; this dataset defines none.
        Return False
    End Function

    '--------------------------------------------------
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        ' Scans the tables in collection order and returns the first whose runtime type equals
        ' objtype exactly. A subclass or base type does not match, and Nothing is returned when no
        ' table matches.
        For Each t As DataTable In MyBase.Tables
            If Equals(t.GetType, objtype) Then
                Return CType(t, DataTableBase)
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region " Tabella [T517ColumnZoomPers] "
    Public ReadOnly Property T517ColumnZoomPers() As T517ColumnZoomPersDataTable
        Get
            ' Nothing when a deserialized schema lacked this table.
            Return dtT517ColumnZoomPers
        End Get
    End Property

#End Region

    '--------------------------------------------------
    Public Overrides Function Clone() As DataSet
        ' The base clone copies the schema into a new instance of this type. InitVars then points
        ' the clone's table and column fields at the clone's own table.
        Dim cln As dsT517ColumnZoomPers = CType(MyBase.Clone, dsT517ColumnZoomPers)
        cln.InitVars()
        Return cln
    End Function

# Region "Class T517ColumnZoomPersDataTable "

    '--------------------------------------------------
    <DebuggerStepThrough()> _
    Public Class T517ColumnZoomPersDataTable
        Inherits DataTableBase
        Implements IEnumerable


        ''' <summary>
        ''' Cached column objects, filled by InitClass or InitVars and handed out by the Column
        ''' properties; the row class reads and writes values through them. The first six form the
        ''' primary key.
        ''' </summary>
        Private dcPK_IdentificativoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_UserId As DataColumn
        Private dcPK_Prog As DataColumn
        Private dcPK_TableName As DataColumn
        Private dcPK_ColName As DataColumn
        ''' <summary>
        ''' Byte-array column marked read-only, with no length limit or null rule set.
        ''' </summary>
        Private dcT517_UV As DataColumn
        Private dcT517_DUV As DataColumn
        Private dcT517_SUV As DataColumn
        Private dcT517_Width As DataColumn
        Private dcT517_VPosition As DataColumn
        Private dcT517_Visible As DataColumn
        Private dcT517_Sort As DataColumn
        Private dcT517_Selection As DataColumn

        '--------------------------------------------------
        Friend Sub New()
            ' Used for a fresh dataset: builds every column first, then sets the base-class
            ' values.
            MyBase.New("T517ColumnZoomPers")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKTAB"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        '--------------------------------------------------
        Friend Sub New(ByVal table As DataTable)
            ' Used during deserialization. It copies only the name and sets the same base values;
            ' no columns are built, so they must come from a later Merge followed by InitVars.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKTAB"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        '--------------------------------------------------
        Friend Sub InitVars()
            ' Binds fields to columns already in the collection by name. A name that is absent
            ' yields Nothing for that field and for its Column property.
            dcPK_IdentificativoZoom = MyBase.Columns("PK_IdentificativoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_UserId = MyBase.Columns("PK_UserId")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcPK_TableName = MyBase.Columns("PK_TableName")
            dcPK_ColName = MyBase.Columns("PK_ColName")
            dcT517_UV = MyBase.Columns("T517_UV")
            dcT517_DUV = MyBase.Columns("T517_DUV")
            dcT517_SUV = MyBase.Columns("T517_SUV")
            dcT517_Width = MyBase.Columns("T517_Width")
            dcT517_VPosition = MyBase.Columns("T517_VPosition")
            dcT517_Visible = MyBase.Columns("T517_Visible")
            dcT517_Sort = MyBase.Columns("T517_Sort")
            dcT517_Selection = MyBase.Columns("T517_Selection")
        End Sub

        '--------------------------------------------------
        Private Sub InitClass()
            ' Key strings get MaxLength limits that match the Left truncation in the row setters,
            ' so setter input never exceeds them.
            dcPK_IdentificativoZoom = New DataColumn("PK_IdentificativoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_IdentificativoZoom.MaxLength = 40
            dcPK_IdentificativoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificativoZoom)
            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)
            dcPK_UserId = New DataColumn("PK_UserId", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_UserId.AllowDBNull = False
            MyBase.Columns.Add(dcPK_UserId)
            dcPK_Prog = New DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)
            dcPK_TableName = New DataColumn("PK_TableName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_TableName.MaxLength = 40
            dcPK_TableName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_TableName)
            dcPK_ColName = New DataColumn("PK_ColName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_ColName.MaxLength = 40
            dcPK_ColName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_ColName)
            dcT517_UV = New DataColumn("T517_UV", GetType(System.Byte()), Nothing, System.Data.MappingType.Element)
            dcT517_UV.ReadOnly = True
            MyBase.Columns.Add(dcT517_UV)
            ' The non-key columns allow null, and the row setters store null for a zero-tick date,
            ' empty text or a zero integer.
            dcT517_DUV = New DataColumn("T517_DUV", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT517_DUV)
            dcT517_SUV = New DataColumn("T517_SUV", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcT517_SUV.MaxLength = 10
            MyBase.Columns.Add(dcT517_SUV)
            dcT517_Width = New DataColumn("T517_Width", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT517_Width)
            dcT517_VPosition = New DataColumn("T517_VPosition", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT517_VPosition)
            dcT517_Visible = New DataColumn("T517_Visible", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' Visible defaults to False, so a new row reads False without being set.
            dcT517_Visible.DefaultValue = False
            MyBase.Columns.Add(dcT517_Visible)
            dcT517_Sort = New DataColumn("T517_Sort", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' Sort holds at most one character, matching Left(Value, 1) in its setter.
            dcT517_Sort.MaxLength = 1
            MyBase.Columns.Add(dcT517_Sort)
            dcT517_Selection = New DataColumn("T517_Selection", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcT517_Selection.MaxLength = 100
            MyBase.Columns.Add(dcT517_Selection)

            ' The True flag makes this unique constraint the table's primary key, which Rows.Find
            ' in FindByKey needs. The column order here is the order FindByKey's values must
            ' follow, and a second row with the same six values is rejected while constraints are
            ' enforced.
            MyBase.Constraints.Add(New UniqueConstraint("UqcT517ColumnZoomPers", New DataColumn() {dcPK_IdentificativoZoom, dcPK_SubCodiceZoom, dcPK_UserId, dcPK_Prog, dcPK_TableName, dcPK_ColName}, True))
        End Sub

        '--------------------------------------------------
        Public ReadOnly Property PK_IdentificativoZoomColumn() As DataColumn
            Get
                ' Each Column property returns its cached field; it is Nothing if InitVars found
                ' no column of that name.
                Return dcPK_IdentificativoZoom
            End Get
        End Property	'PK_IdentificativoZoomColumn

        '--------------------------------------------------
        Public ReadOnly Property PK_SubCodiceZoomColumn() As DataColumn
            Get
                Return dcPK_SubCodiceZoom
            End Get
        End Property	'PK_SubCodiceZoomColumn

        '--------------------------------------------------
        Public ReadOnly Property PK_UserIdColumn() As DataColumn
            Get
                Return dcPK_UserId
            End Get
        End Property	'PK_UserIdColumn

        '--------------------------------------------------
        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property	'PK_ProgColumn

        '--------------------------------------------------
        Public ReadOnly Property PK_TableNameColumn() As DataColumn
            Get
                Return dcPK_TableName
            End Get
        End Property	'PK_TableNameColumn

        '--------------------------------------------------
        Public ReadOnly Property PK_ColNameColumn() As DataColumn
            Get
                Return dcPK_ColName
            End Get
        End Property	'PK_ColNameColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_UVColumn() As DataColumn
            Get
                Return dcT517_UV
            End Get
        End Property	'T517_UVColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_DUVColumn() As DataColumn
            Get
                Return dcT517_DUV
            End Get
        End Property	'T517_DUVColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_SUVColumn() As DataColumn
            Get
                Return dcT517_SUV
            End Get
        End Property	'T517_SUVColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_WidthColumn() As DataColumn
            Get
                Return dcT517_Width
            End Get
        End Property	'T517_WidthColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_VPositionColumn() As DataColumn
            Get
                Return dcT517_VPosition
            End Get
        End Property	'T517_VPositionColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_VisibleColumn() As DataColumn
            Get
                Return dcT517_Visible
            End Get
        End Property	'T517_VisibleColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_SortColumn() As DataColumn
            Get
                Return dcT517_Sort
            End Get
        End Property	'T517_SortColumn

        '--------------------------------------------------
        Public ReadOnly Property T517_SelectionColumn() As DataColumn
            Get
                Return dcT517_Selection
            End Get
        End Property	'T517_SelectionColumn


#Region " IEnumerable "


        '--------------------------------------------------
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in the collection, including rows marked deleted, since
                ' DataRowCollection keeps those until changes are accepted.
                Return MyBase.Rows.Count
            End Get
        End Property	'Count
        '--------------------------------------------------
        Default Public ReadOnly Property Item(ByVal index As Integer) As dsT517ColumnZoomPers.T517ColumnZoomPersRow
            Get
                ' Indexes the row collection directly. An index outside 0 to Count minus 1 throws
                ' from the collection rather than returning Nothing.
                Return CType(MyBase.Rows(index), dsT517ColumnZoomPers.T517ColumnZoomPersRow)
            End Get
        End Property	'Item
        '--------------------------------------------------
        Public Overrides Function Clone() As DataTable
            ' Same rebinding as the dataset's Clone: after the base copies the schema, InitVars
            ' points the fields at the clone's columns.
            Dim cln As T517ColumnZoomPersDataTable = CType(MyBase.Clone, T517ColumnZoomPersDataTable)
            cln.InitVars()
            Return cln
        End Function
        '--------------------------------------------------
        Public Function NewT517ColumnZoomPersRow() As T517ColumnZoomPersRow
            ' NewRow goes through NewRowFromBuilder, so the cast holds. The row stays detached
            ' until it is passed to AddT517ColumnZoomPersRow.
            Return CType(NewRow(), dsT517ColumnZoomPers.T517ColumnZoomPersRow)
        End Function
        '--------------------------------------------------
        Public Sub RemoveT517ColumnZoomPersRow(ByVal row As T517ColumnZoomPersRow)
            ' Rows.Remove takes the row out entirely instead of marking it deleted, so no pending
            ' deletion is left for an update to send.
            MyBase.Rows.Remove(row)
        End Sub	'RemoveT517ColumnZoomPersRow
        '--------------------------------------------------
        Public Sub AddT517ColumnZoomPersRow(ByVal row As T517ColumnZoomPersRow)
            ' Add checks the column rules and the key: a null key column or a duplicate six-part
            ' key raises an exception and the row is not added.
            MyBase.Rows.Add(row)
        End Sub	'AddT517ColumnZoomPersRow
        '--------------------------------------------------
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' Enumerates the underlying DataRow objects; callers cast each one to
            ' T517ColumnZoomPersRow.
            Return MyBase.Rows.GetEnumerator
        End Function	'GetEnumerator


#End Region

        '--------------------------------------------------
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Called whenever the base table creates a row, so every row in this table is the
            ' typed row class.
            Return New T517ColumnZoomPersRow(builder)
        End Function

        '--------------------------------------------------
        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base table which row type to use when it builds typed row arrays.
            Return GetType(dsT517ColumnZoomPers.T517ColumnZoomPersRow)
        End Function

        'Ricerche per Chiave Primaria	
        '--------------------------------------------------
        Public Function FindByKey(ByVal PK_IdentificativoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_UserId As Integer, ByVal PK_Prog As Integer, ByVal PK_TableName As String, ByVal PK_ColName As String) As T517ColumnZoomPersRow
            ' Values go in the constraint's column order; for example, FindByKey(id, sub, 7, 1,
            ' tbl, col) matches only a row holding all six values. Nothing comes back when no row
            ' matches.
            Return CType(MyBase.Rows.Find(New Object() {PK_IdentificativoZoom, PK_SubCodiceZoom, PK_UserId, PK_Prog, PK_TableName, PK_ColName}), dsT517ColumnZoomPers.T517ColumnZoomPersRow)
        End Function

    End Class	'class T517ColumnZoomPersDataTable

#End Region

#Region "Class T517ColumnZoomPersRow "


    '--------------------------------------------------
    <DebuggerStepThrough()> _
    Public Class T517ColumnZoomPersRow
        Inherits DataRow

        ''' <summary>
        ''' Typed table of this row, cached at construction so each property can reach its column
        ''' fields.
        ''' </summary>
        Private dtT517ColumnZoomPers As T517ColumnZoomPersDataTable


        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so Me.Table is the typed
            ' table and the cast holds.
            dtT517ColumnZoomPers = CType(Me.Table, dsT517ColumnZoomPers.T517ColumnZoomPersDataTable)
        End Sub	'New


        '--------------------------------------------------
        Public Property PK_IdentificativoZoom() As String

            Get
                Try
                    ' A null value makes CStr throw InvalidCastException, which is turned into an
                    ' empty string. A new row whose key was never set reads the same way.
                    Return CStr(Me(dtT517ColumnZoomPers.PK_IdentificativoZoomColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Left keeps at most the first 40 characters, matching MaxLength. A 45-character
                ' value stores only bridator first 40. Left also turns Nothing into "", so this key
                ' column never receives null from here.
                Me(dtT517ColumnZoomPers.PK_IdentificativoZoomColumn) = Left(Value, 40)
            End Set

        End Property

        '--------------------------------------------------
        Public Property PK_SubCodiceZoom() As String

            Get
                Try
                    ' Null reads as "", like the other key strings.
                    Return CStr(Me(dtT517ColumnZoomPers.PK_SubCodiceZoomColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Left keeps the first five characters, matching MaxLength 5, so "ABCDEFG" stores
                ' "ABCDE".
                Me(dtT517ColumnZoomPers.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set

        End Property

        '--------------------------------------------------
        Public Property PK_UserId() As Integer

            Get
                Try
                    ' CInt on a null value throws InvalidCastException, read here as 0, so an
                    ' unset user id and a stored 0 look alike.
                    Return CInt(Me(dtT517ColumnZoomPers.PK_UserIdColumn))
                Catch e As InvalidCastException
                    Return 0
                End Try

            End Get

            Set(Value As Integer)
                ' Stored as given, even 0, unlike the non-key integer setters, which turn 0 into
                ' null.
                Me(dtT517ColumnZoomPers.PK_UserIdColumn) = Value
            End Set

        End Property

        '--------------------------------------------------
        Public Property PK_Prog() As Integer

            Get
                Try
                    ' Null reads as 0, as for PK_UserId.
                    Return CInt(Me(dtT517ColumnZoomPers.PK_ProgColumn))
                Catch e As InvalidCastException
                    Return 0
                End Try

            End Get

            Set(Value As Integer)
                ' Stored as given; 0 stays 0 because this key column rejects null.
                Me(dtT517ColumnZoomPers.PK_ProgColumn) = Value
            End Set

        End Property

        '--------------------------------------------------
        Public Property PK_TableName() As String

            Get
                Try
                    Return CStr(Me(dtT517ColumnZoomPers.PK_TableNameColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Same 40-character cut as the other key strings, so a 50-character table name
                ' keeps the first 40.
                Me(dtT517ColumnZoomPers.PK_TableNameColumn) = Left(Value, 40)
            End Set

        End Property

        '--------------------------------------------------
        Public Property PK_ColName() As String

            Get
                Try
                    Return CStr(Me(dtT517ColumnZoomPers.PK_ColNameColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Same 40-character cut; Nothing becomes "" through Left, never null.
                Me(dtT517ColumnZoomPers.PK_ColNameColumn) = Left(Value, 40)
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_UV() As Byte()

            Get
                Try
                    ' A null value makes the cast throw, and the catch returns Nothing. Otherwise
                    ' the array held by the row is returned.
                    Return CType(Me(dtT517ColumnZoomPers.T517_UVColumn), Byte())
                Catch e As InvalidCastException
                    Return Nothing
                End Try

            End Get

            Set(Value As Byte())
                Me(dtT517ColumnZoomPers.T517_UVColumn) = Value
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_DUV() As DateTime

            Get
                Try
                    ' A null date makes CDate throw, and the catch returns New DateTime(0), the
                    ' same value the setter writes as null, so reading back a null-written date
                    ' yields what was set.
                    Return CDate(Me(dtT517ColumnZoomPers.T517_DUVColumn))
                Catch e As InvalidCastException
                    Return New DateTime(0)
                End Try

            End Get

            Set(Value As DateTime)
                ' New DateTime(0) is the zero-tick value; setting it stores null, and any other
                ' date is stored unchanged.
                If Value = New DateTime(0) Then
                    Me(dtT517ColumnZoomPers.T517_DUVColumn) = System.Convert.DBNull
                Else
                    Me(dtT517ColumnZoomPers.T517_DUVColumn) = Value
                End If
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_SUV() As String

            Get
                Try
                    Return CStr(Me(dtT517ColumnZoomPers.T517_SUVColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Nothing and "" both compare equal to "" in Visual Basic, so both store null.
                ' Other text is cut to 10 characters, so a 12-character value keeps its first 10.
                If value = "" Then
                    Me(dtT517ColumnZoomPers.T517_SUVColumn) = System.Convert.DBNull
                Else
                    Me(dtT517ColumnZoomPers.T517_SUVColumn) = Left(Value, 10)
                End If
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_Width() As Integer

            Get
                Try
                    ' Null reads as 0.
                    Return CInt(Me(dtT517ColumnZoomPers.T517_WidthColumn))
                Catch e As InvalidCastException
                    Return 0
                End Try

            End Get

            Set(Value As Integer)
                ' Zero is stored as null, so a width of 0 cannot be told apart from an unset
                ' width: setting 0 and reading it back gives 0 through the catch branch.
                If value = 0 Then
                    Me(dtT517ColumnZoomPers.T517_WidthColumn) = System.Convert.DBNull
                Else
                    Me(dtT517ColumnZoomPers.T517_WidthColumn) = Value
                End If
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_VPosition() As Integer

            Get
                Try
                    Return CInt(Me(dtT517ColumnZoomPers.T517_VPositionColumn))
                Catch e As InvalidCastException
                    Return 0
                End Try

            End Get

            Set(Value As Integer)
                ' As with Width, 0 means null: a position of 3 is stored as 3, and a position of 0
                ' leaves the column null.
                If value = 0 Then
                    Me(dtT517ColumnZoomPers.T517_VPositionColumn) = System.Convert.DBNull
                Else
                    Me(dtT517ColumnZoomPers.T517_VPositionColumn) = Value
                End If
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_Visible() As Boolean

            Get
                Try
                    ' Null reads as False, the same as the column default.
                    Return CBool(Me(dtT517ColumnZoomPers.T517_VisibleColumn))
                Catch e As InvalidCastException
                    Return False
                End Try

            End Get

            Set(Value As Boolean)
                ' Stored directly, so False is written as False rather than null, unlike the other
                ' non-key setters.
                Me(dtT517ColumnZoomPers.T517_VisibleColumn) = Value
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_Sort() As String

            Get
                Try
                    ' Null reads as "", which is what the setter stores for an empty value.
                    Return CStr(Me(dtT517ColumnZoomPers.T517_SortColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Nothing and "" both store null. Any longer text keeps only bridator first character,
                ' so a three-character value stores one.
                If value = "" Then
                    Me(dtT517ColumnZoomPers.T517_SortColumn) = System.Convert.DBNull
                Else
                    Me(dtT517ColumnZoomPers.T517_SortColumn) = Left(Value, 1)
                End If
            End Set

        End Property

        '--------------------------------------------------
        Public Property T517_Selection() As String

            Get
                Try
                    ' Returns the stored text, or "" when the column holds null.
                    Return CStr(Me(dtT517ColumnZoomPers.T517_SelectionColumn))
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get

            Set(Value As String)
                ' Same equality rule as the other optional strings: Nothing and "" both take this
                ' branch.
                If value = "" Then
                    Me(dtT517ColumnZoomPers.T517_SelectionColumn) = System.Convert.DBNull
                Else
                    ' Nothing and "" store null. Non-empty text is cut to 100 characters, so a
                    ' 120-character value keeps bridator first 100.
                    Me(dtT517ColumnZoomPers.T517_SelectionColumn) = Left(Value, 100)
                End If
            End Set

        End Property


    End Class	'class T517ColumnZoomPersRow

#End Region

End Class	'class dsT517ColumnZoomPers
