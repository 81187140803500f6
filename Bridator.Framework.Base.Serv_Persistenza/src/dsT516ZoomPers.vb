' Defines a typed ADO.NET DataSet that holds one table, T516ZoomPers, with a typed table class and
' a typed row class. The parameterless constructor builds the schema in code, while the
' serialization constructor rebuilds it from the "XmlSchema" entry and then loads the serialized
' data. Typed access relies on cached column and table fields, so each path that creates or copies
' the schema (deserialization, Clone) must call InitVars afterwards. Row properties convert DBNull
' to default values on read, and for several columns they write a default value back as DBNull.
Imports Bridator.Framework.Base.Serv_DefBase

<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsT516ZoomPers
    Inherits DataSetBase

    Public Sub New()
        MyBase.New()
        ' InitClass creates the typed table and stores it in dtT516ZoomPers, so the T516ZoomPers
        ' property returns a usable table right after construction.
        InitClass()
    End Sub

    ''' <summary>
    ''' Runs when the DataSet is deserialized. If a schema string is present, the tables come from
    ''' that schema. Otherwise the fixed schema from InitClass is used. In both cases the row data
    ''' is read afterwards by GetSerializationData.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
        If Not strSchema Is Nothing Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not ds.Tables("T516ZoomPers") Is Nothing Then
                ' The typed table built from the schema table copies only the name. It has no
                ' columns until the Merge below adds them, so InitClass's column definitions are
                ' not used on this path.
                MyBase.Tables.Add(New T516ZoomPersDataTable(ds.Tables("T516ZoomPers")))
            End If
            MyBase.DataSetName = ds.DataSetName
            MyBase.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add copies the schema table's columns and constraints into the
            ' typed table created above. The False argument means existing changes are not
            ' preserved during the merge.
            MyBase.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must run after the Merge. Before that, the columns do not exist yet and the cached
            ' column fields would stay Nothing.
            InitVars()
        Else
            InitClass()
        End If
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Rebinds the cached table field, and through it the cached column fields, to the objects now
    ''' in Tables. If the table is missing, the field becomes Nothing and the table's InitVars is
    ''' skipped.
    ''' </summary>
    Friend Sub InitVars()
        dtT516ZoomPers = CType(MyBase.Tables("T516ZoomPers"), T516ZoomPersDataTable)
        If Not (dtT516ZoomPers Is Nothing) Then
            dtT516ZoomPers.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        MyBase.DataSetName = "dsT516ZoomPers"
        MyBase.EnforceConstraints = True
        dtT516ZoomPers = New T516ZoomPersDataTable()
        Me.Tables.Add(dtT516ZoomPers)
    End Sub

    ''' <summary>
    ''' Returning False for both this and ShouldSerializeRelations keeps Tables and Relations out of
    ''' property serialization. The schema is carried through the serialization info instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares exact runtime types, so a subclass of objtype does not match. Returns Nothing when
    ''' no table matches. The cast throws if a table matches but is not a DataTableBase.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dt As System.Data.DataTable
        For Each dt In Me.Tables
            If dt.GetType.Equals(objtype) Then
                Return CType(dt, DataTableBase)
            End If
        Next
        Return Nothing
    End Function


    '*** Tabella T516ZoomPers
    Private dtT516ZoomPers As T516ZoomPersDataTable
    Public ReadOnly Property T516ZoomPers() As T516ZoomPersDataTable
        Get
            Return dtT516ZoomPers
        End Get
    End Property

    ''' <summary>
    ''' The clone's typed field would otherwise not refer to the table in the clone's own Tables
    ''' collection, so InitVars rebinds it.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim objClone As dsT516ZoomPers = CType(MyBase.Clone(), dsT516ZoomPers)
        objClone.InitVars()
        Return objClone
    End Function

    '*** Definizione Tabella T516ZoomPers
    <System.Diagnostics.DebuggerStepThrough()> Public Class T516ZoomPersDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Used by the dataset's InitClass. Columns and the key are built here, and the base-class
        ''' settings are then assigned in the same way as in the schema-based constructor.
        ''' </summary>
        Friend Sub New()
            MyBase.New("T516ZoomPers")
            InitClass()
            NomeDatabase = "ITFRAMEWORKTAB"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Takes only the name of the given table. Columns are expected to arrive later, by merge,
        ''' followed by InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKTAB"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        '*** InitVars
        Friend Sub InitVars()
            'inizializzazione variabili
            dcPK_IdentificativoZoom = MyBase.Columns("PK_IdentificativoZoom")
            ' Lookups by name return Nothing for any column that is not in the table, so the
            ' matching typed property would then fail when used. This sub must run again after the
            ' columns change, as Clone and deserialization do.
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_UserId = MyBase.Columns("PK_UserId")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcT516_UV = MyBase.Columns("T516_UV")
            dcT516_DUV = MyBase.Columns("T516_DUV")
            dcT516_SUV = MyBase.Columns("T516_SUV")
            dcT516_Default = MyBase.Columns("T516_Default")
            dcT516_Top = MyBase.Columns("T516_Top")
            dcT516_Left = MyBase.Columns("T516_Left")
            dcT516_Width = MyBase.Columns("T516_Width")
            dcT516_Height = MyBase.Columns("T516_Height")
        End Sub

        ''' <summary>
        ''' Builds the fixed schema: four required key columns, a read-only byte-array column, and
        ''' optional audit and layout columns.
        ''' </summary>
        Private Sub InitClass()
            'definizione colonne
            dcPK_IdentificativoZoom = New System.Data.DataColumn("PK_IdentificativoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' The row setters cut values to these same limits (40, 5, 10), so the length checks of
            ' the column are not hit through the typed properties.
            dcPK_IdentificativoZoom.MaxLength = 40
            dcPK_IdentificativoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificativoZoom)
            dcPK_SubCodiceZoom = New System.Data.DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)
            dcPK_UserId = New System.Data.DataColumn("PK_UserId", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_UserId.AllowDBNull = False
            MyBase.Columns.Add(dcPK_UserId)
            dcPK_Prog = New System.Data.DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)
            dcT516_UV = New System.Data.DataColumn("T516_UV", GetType(System.Byte()), Nothing, System.Data.MappingType.Element)
            ' Marked read-only, so once a row belongs to the table this value is expected to
            ' arrive through loads rather than through the property setter.
            dcT516_UV.ReadOnly = True
            MyBase.Columns.Add(dcT516_UV)
            dcT516_DUV = New System.Data.DataColumn("T516_DUV", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT516_DUV)
            dcT516_SUV = New System.Data.DataColumn("T516_SUV", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcT516_SUV.MaxLength = 10
            MyBase.Columns.Add(dcT516_SUV)
            dcT516_Default = New System.Data.DataColumn("T516_Default", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' New rows start with False here, while the other optional columns start as DBNull.
            dcT516_Default.DefaultValue = False
            MyBase.Columns.Add(dcT516_Default)
            dcT516_Top = New System.Data.DataColumn("T516_Top", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT516_Top)
            dcT516_Left = New System.Data.DataColumn("T516_Left", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT516_Left)
            dcT516_Width = New System.Data.DataColumn("T516_Width", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT516_Width)
            dcT516_Height = New System.Data.DataColumn("T516_Height", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcT516_Height)
            '*** Definizione Constraint
            Dim uk As System.Data.UniqueConstraint
            ' True makes these four columns the primary key. Rows.Find in FindByKey needs that
            ' key, and the key column order here is the order FindByKey passes bridator values.
            uk = New System.Data.UniqueConstraint("UqcT516ZoomPers", New System.Data.DataColumn() {dcPK_IdentificativoZoom, dcPK_SubCodiceZoom, dcPK_UserId, dcPK_Prog}, True)
            MyBase.Constraints.Add(uk)
        End Sub


        Private dcPK_IdentificativoZoom As System.Data.DataColumn
        ReadOnly Property PK_IdentificativoZoomColumn() As System.Data.DataColumn
            Get
                Return dcPK_IdentificativoZoom
            End Get
        End Property
        Private dcPK_SubCodiceZoom As System.Data.DataColumn
        ReadOnly Property PK_SubCodiceZoomColumn() As System.Data.DataColumn
            Get
                Return dcPK_SubCodiceZoom
            End Get
        End Property
        Private dcPK_UserId As System.Data.DataColumn
        ReadOnly Property PK_UserIdColumn() As System.Data.DataColumn
            Get
                Return dcPK_UserId
            End Get
        End Property
        Private dcPK_Prog As System.Data.DataColumn
        ReadOnly Property PK_ProgColumn() As System.Data.DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property
        Private dcT516_UV As System.Data.DataColumn
        ReadOnly Property T516_UVColumn() As System.Data.DataColumn
            Get
                Return dcT516_UV
            End Get
        End Property
        Private dcT516_DUV As System.Data.DataColumn
        ReadOnly Property T516_DUVColumn() As System.Data.DataColumn
            Get
                Return dcT516_DUV
            End Get
        End Property
        Private dcT516_SUV As System.Data.DataColumn
        ReadOnly Property T516_SUVColumn() As System.Data.DataColumn
            Get
                Return dcT516_SUV
            End Get
        End Property
        Private dcT516_Default As System.Data.DataColumn
        ReadOnly Property T516_DefaultColumn() As System.Data.DataColumn
            Get
                Return dcT516_Default
            End Get
        End Property
        Private dcT516_Top As System.Data.DataColumn
        ReadOnly Property T516_TopColumn() As System.Data.DataColumn
            Get
                Return dcT516_Top
            End Get
        End Property
        Private dcT516_Left As System.Data.DataColumn
        ReadOnly Property T516_LeftColumn() As System.Data.DataColumn
            Get
                Return dcT516_Left
            End Get
        End Property
        Private dcT516_Width As System.Data.DataColumn
        ReadOnly Property T516_WidthColumn() As System.Data.DataColumn
            Get
                Return dcT516_Width
            End Get
        End Property
        Private dcT516_Height As System.Data.DataColumn
        ReadOnly Property T516_HeightColumn() As System.Data.DataColumn
            Get
                Return dcT516_Height
            End Get
        End Property

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been
        ''' accepted.
        ''' </summary>
        ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder makes every row of this table a
        ''' T516ZoomPersRow. An index outside 0 to Count-1 throws.
        ''' </summary>
        Default ReadOnly Property Item(ByVal index As Integer) As T516ZoomPersRow
            Get
                Return CType(MyBase.Rows(index), T516ZoomPersRow)
            End Get
        End Property

        ''' <summary>
        ''' Same pattern as the dataset's Clone: the copied table's cached column fields are rebound
        ''' to its own columns.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim objClone As T516ZoomPersDataTable = CType(MyBase.Clone(), T516ZoomPersDataTable)
            objClone.InitVars()
            Return objClone
        End Function
        '*** NewRow
        Function NewT516ZoomPersRow() As T516ZoomPersRow
            ' The returned row is detached. It gets the column defaults (T516_Default is False)
            ' and must be passed to AddT516ZoomPersRow to join the table.
            Return CType(MyBase.NewRow(), T516ZoomPersRow)
        End Function

        '*** RemoveRow
        Sub RemoveT516ZoomPersRow(ByVal row As T516ZoomPersRow)
            ' Rows.Remove drops the row outright instead of marking it Deleted, so no delete is
            ' left pending for a later update.
            MyBase.Rows.Remove(row)
        End Sub

        '*** AddRow
        Sub AddT516ZoomPersRow(ByVal row As T516ZoomPersRow)
            ' Adding a row whose four key values match an existing row breaks UqcT516ZoomPers and
            ' throws. So does leaving a non-nullable key column as DBNull.
            MyBase.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates the underlying DataRow objects, deleted ones included. Callers must cast them
        ''' to T516ZoomPersRow.
        ''' </summary>
        Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Called whenever the table creates a row, whether through NewRow or through loading, so
        ''' every row is typed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New T516ZoomPersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(T516ZoomPersRow)
        End Function

        '*** FindByKey
        Function FindByKey(ByVal PK_IdentificativoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_UserId As Integer, ByVal PK_Prog As Integer) As T516ZoomPersRow
            ' Returns Nothing when no row has all four values. For example, ("Z1", "A", 7, 1)
            ' matches only a row with exactly those key values.
            Return CType(MyBase.Rows.Find(New Object() {PK_IdentificativoZoom, PK_SubCodiceZoom, PK_UserId, PK_Prog}), T516ZoomPersRow)
        End Function


    End Class

    '*** Definizione Riga T516ZoomPers
    <System.Diagnostics.DebuggerStepThrough()> Public Class T516ZoomPersRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Set once in the constructor. All property accessors go through it to reach their column
        ''' objects.
        ''' </summary>
        Private dtT516ZoomPers As T516ZoomPersDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the typed table so the properties can reach bridator columns. The cast fails if
            ' the row is built for another table type.
            dtT516ZoomPers = CType(Me.Table, T516ZoomPersDataTable)
        End Sub

        ''' <summary>
        ''' Reading a DBNull value makes the String cast throw InvalidCastException, so the getter
        ''' returns "" instead. The other getters follow the same pattern with their own default
        ''' values.
        ''' </summary>
        Property PK_IdentificativoZoom() As String
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.PK_IdentificativoZoomColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Truncates to the column's MaxLength of 40, so a 45-character value keeps bridator
                ' first 40 characters instead of failing the length check.
                Me(dtT516ZoomPers.PK_IdentificativoZoomColumn) = Left(Value, 40)
            End Set
        End Property
        Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.PK_SubCodiceZoomColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Keeps at most 5 characters. For example, "ABCDEFG" is stored as "ABCDE".
                Me(dtT516ZoomPers.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property
        Property PK_UserId() As Integer
            Get
                Try
                    ' A DBNull here cannot occur in a row that is in the table, because the column
                    ' disallows nulls. The 0 fallback matters for detached rows that have not been
                    ' filled in.
                    Return CType(Me(dtT516ZoomPers.PK_UserIdColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtT516ZoomPers.PK_UserIdColumn) = Value
            End Set
        End Property
        Property PK_Prog() As Integer
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.PK_ProgColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtT516ZoomPers.PK_ProgColumn) = Value
            End Set
        End Property
        Property T516_UV() As Byte()
            Get
                Try
                    ' Returns Nothing for DBNull, so callers cannot tell an empty value from a
                    ' missing one.
                    Return CType(Me(dtT516ZoomPers.T516_UVColumn), Byte())
                Catch e As System.InvalidCastException
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Byte())
                Me(dtT516ZoomPers.T516_UVColumn) = Value
            End Set
        End Property
        Property T516_DUV() As Date
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_DUVColumn), Date)
                Catch e As System.InvalidCastException
                    ' Returns zero ticks (the same value as Date.MinValue) when the column is
                    ' DBNull. The setter below maps that same value back to DBNull, so the two
                    ' round-trip.
                    Return New Date(0)
                End Try
            End Get
            Set(ByVal Value As Date)
                ' Writing zero ticks stores DBNull, so Date.MinValue itself can never be stored as
                ' a real date.
                If Value = New Date(0) Then
                    Me(dtT516ZoomPers.T516_DUVColumn) = System.Convert.DBNull
                Else
                    Me(dtT516ZoomPers.T516_DUVColumn) = Value
                End If
            End Set
        End Property
        Property T516_SUV() As String
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_SUVColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In VB, Nothing compares equal to "", so both Nothing and "" clear the column to
                ' DBNull. Other values are cut to 10 characters.
                If Value = "" Then
                    Me(dtT516ZoomPers.T516_SUVColumn) = System.Convert.DBNull
                Else
                    Me(dtT516ZoomPers.T516_SUVColumn) = Left(Value, 10)
                End If
            End Set
        End Property
        Property T516_Default() As Boolean
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_DefaultColumn), Boolean)
                Catch e As System.InvalidCastException
                    ' A DBNull here reads as False, the same as the column's default value.
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Written as given, with no mapping to DBNull, unlike the layout setters below.
                Me(dtT516ZoomPers.T516_DefaultColumn) = Value
            End Set
        End Property
        Property T516_Top() As Integer
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_TopColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Zero is stored as DBNull and DBNull reads back as 0, so 0 can never be stored as
                ' a real coordinate. Left, Width and Height behave the same way.
                If Value = 0 Then
                    Me(dtT516ZoomPers.T516_TopColumn) = System.Convert.DBNull
                Else
                    Me(dtT516ZoomPers.T516_TopColumn) = Value
                End If
            End Set
        End Property
        Property T516_Left() As Integer
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_LeftColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtT516ZoomPers.T516_LeftColumn) = System.Convert.DBNull
                Else
                    Me(dtT516ZoomPers.T516_LeftColumn) = Value
                End If
            End Set
        End Property
        Property T516_Width() As Integer
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_WidthColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtT516ZoomPers.T516_WidthColumn) = System.Convert.DBNull
                Else
                    Me(dtT516ZoomPers.T516_WidthColumn) = Value
                End If
            End Set
        End Property
        Property T516_Height() As Integer
            Get
                Try
                    Return CType(Me(dtT516ZoomPers.T516_HeightColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' For example, setting Height to 0 stores DBNull, and the getter returns 0 again.
                ' Setting it to 300 stores 300.
                If Value = 0 Then
                    Me(dtT516ZoomPers.T516_HeightColumn) = System.Convert.DBNull
                Else
                    Me(dtT516ZoomPers.T516_HeightColumn) = Value
                End If
            End Set
        End Property

    End Class

End Class
