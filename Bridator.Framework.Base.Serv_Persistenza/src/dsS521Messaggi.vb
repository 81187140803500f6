' Defines a typed ADO.NET DataSet holding one message table keyed by six columns, with its typed
' table and typed row classes nested inside. The DataSet either builds the table in InitClass or
' rebuilds it from a serialized XML schema. InitVars must run whenever the table object is
' replaced, so that the cached table and column fields point at the live objects. The table
' creates its columns, length limits and a six-column primary key, and it produces typed rows
' through NewRowFromBuilder. Every row property reads and writes through the table's cached column
' fields, mapping DBNull to an empty string, zero or False on read and cutting strings to their
' column length on write.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Serializable lets the DataSet travel through binary serialization, and the protected constructor
''' below receives that data on the other side.
''' </summary>
<System.Serializable(), System.Diagnostics.DebuggerStepThrough()> Public Class dsS521Messaggi
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase


    ''' <summary>
    ''' Builds the schema from scratch; the deserialization constructor reaches the same InitClass
    ''' only when no serialized schema is present.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Called by the serializer. When the data carries an "XmlSchema" string, the table and the
    ''' DataSet settings are rebuilt from it; otherwise the schema is built exactly as the
    ''' parameterless constructor does.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim sc As String = CType(info.GetValue("XmlSchema", GetType(System.String)), System.String)
        If Not (sc Is Nothing) Then
            ' A scratch DataSet parses the schema text so that its table name, columns and
            ' settings can be copied into this instance.
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(sc)))
            ' The table constructor used here copies only the table name. Bridator columns arrive with
            ' the Merge below, so nothing may touch the column fields until InitVars has run.
            If Not (ds.Tables("S521Messaggi") Is Nothing) Then Me.Tables.Add(New S521MessaggiDataTable(ds.Tables("S521Messaggi")))
            ' The name and constraint setting come from the serialized schema, so they match the
            ' sending side rather than the InitClass defaults.
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add creates in the typed table the columns it lacks, which here
            ' is all of them, because the table constructor used above adds none.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Only now do the columns exist, so only now can InitVars bind the table field and the
            ' table's column fields by name.
            InitVars()
        Else
            InitClass()
        End If
        ' Runs in both branches, after the table is in place.
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Rebinds the field to whatever table named S521Messaggi is in Tables now. If the schema held
    ''' no such table, the field stays Nothing and the table-level binding is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS521Messaggi = CType(Tables("S521Messaggi"), S521MessaggiDataTable)
        If Not (Me.dtS521Messaggi Is Nothing) Then Me.dtS521Messaggi.InitVars()
    End Sub

    Private Sub InitClass()
        MyBase.DataSetName = "dsS521Messaggi"
        ' With constraints enforced, adding a row that repeats the six-column key or leaves a key
        ' column null raises an exception at once, not at a later check.
        MyBase.EnforceConstraints = True
        Me.dtS521Messaggi = New S521MessaggiDataTable()
        Tables.Add(Me.dtS521Messaggi)
    End Sub

    ''' <summary>
    ''' Returning False keeps the Tables collection from being serialized as bridator own property.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' InitClass adds no relations, and like Tables they are kept out of the separate property
    ''' serialization.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares each table's runtime type to objtype for exact equality, so a table whose type only
    ''' derives from objtype does not match. Returns Nothing when no table matches; on a DataSet
    ''' built by InitClass, only GetType(S521MessaggiDataTable) finds a table.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim objTable As System.Data.DataTable
        For Each objTable In MyBase.Tables
            If Object.Equals(objTable.GetType, objtype) Then
                Return CType(objTable, DataTableBase)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Cached typed reference to the single table. InitClass and InitVars set it, and the
    ''' S521Messaggi property returns it.
    ''' </summary>
    Private dtS521Messaggi As S521MessaggiDataTable

    ''' <summary>
    ''' Returns Nothing when the deserialized schema contained no S521Messaggi table.
    ''' </summary>
    Public ReadOnly Property S521Messaggi() As S521MessaggiDataTable
        Get
            Return Me.dtS521Messaggi
        End Get
    End Property

    ''' <summary>
    ''' The clone gets bridator own table instance. InitVars points the typed field at the clone's table
    ''' rather than leaving it unbound.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsS521Messaggi = CType(MyBase.Clone, dsS521Messaggi)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Typed table whose column fields are filled either by InitClass, for a new table, or by
    ''' InitVars, for columns that already exist after a merge or clone. Enumerating it yields its
    ''' rows, which NewRowFromBuilder makes S521MessaggiRow instances.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S521MessaggiDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The trailing notes give the database type of each column. The MaxLength values set in
        ''' InitClass match the varchar sizes, and the six PK_ columns form the key.
        ''' </summary>
        Private dcPK_IDMsg As System.Data.DataColumn      '(PK, varchar(40), not null)
        Private dcPK_Type As System.Data.DataColumn      '(PK, int, not null)
        Private dcPK_FormKey As System.Data.DataColumn      '(PK, varchar(50), not null)
        Private dcPK_Conditions As System.Data.DataColumn      '(PK, varchar(100), not null)
        Private dcPK_ColumnName As System.Data.DataColumn      '(PK, varchar(100), not null)
        Private dcPK_NumRow As System.Data.DataColumn      '(PK, int, not null)
        Private dcS521_NumInsRow As System.Data.DataColumn      '(int)
        Private dcS521_Group1 As System.Data.DataColumn      '(varchar(100))
        Private dcS521_Group2 As System.Data.DataColumn      '(varchar(100))
        Private dcS521_Group3 As System.Data.DataColumn      '(varchar(100))
        Private dcS521_Group4 As System.Data.DataColumn      '(varchar(100))
        Private dcS521_Group5 As System.Data.DataColumn      '(varchar(100))
        Private dcS521_Validate As System.Data.DataColumn      '(bit)
        Private dcS521_Code As System.Data.DataColumn      '(varchar(2))
        Private dcS521_Text As System.Data.DataColumn      '(varchar(1000))
        Private dcS521_CntName As System.Data.DataColumn      '(varchar(100))
        Private dcS521_aParam As System.Data.DataColumn      '(varchar(100))

        ''' <summary>
        ''' Used by the DataSet's InitClass. It creates all columns and the key before setting the
        ''' base properties.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S521Messaggi")
            InitClass()
            ' The other constructor sets the same four base values, so a table rebuilt from a
            ' serialized schema carries identical settings.
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Takes only the name from table, and no columns or constraints are created. The caller
        ''' must merge the columns in and then call InitVars before any typed accessor is used.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds fields by column name. A column missing from the table leaves bridator field Nothing,
        ''' and the matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            ' Binding by name means the column order in a merged or cloned table does not matter,
            ' only the names.
            Me.dcPK_IDMsg = MyBase.Columns("PK_IDMsg")
            Me.dcPK_Type = MyBase.Columns("PK_Type")
            Me.dcPK_FormKey = MyBase.Columns("PK_FormKey")
            Me.dcPK_Conditions = MyBase.Columns("PK_Conditions")
            Me.dcPK_ColumnName = MyBase.Columns("PK_ColumnName")
            Me.dcPK_NumRow = MyBase.Columns("PK_NumRow")
            Me.dcS521_NumInsRow = MyBase.Columns("S521_NumInsRow")
            Me.dcS521_Group1 = MyBase.Columns("S521_Group1")
            Me.dcS521_Group2 = MyBase.Columns("S521_Group2")
            Me.dcS521_Group3 = MyBase.Columns("S521_Group3")
            Me.dcS521_Group4 = MyBase.Columns("S521_Group4")
            Me.dcS521_Group5 = MyBase.Columns("S521_Group5")
            Me.dcS521_Validate = MyBase.Columns("S521_Validate")
            Me.dcS521_Code = MyBase.Columns("S521_Code")
            Me.dcS521_Text = MyBase.Columns("S521_Text")
            Me.dcS521_CntName = MyBase.Columns("S521_CntName")
            Me.dcS521_aParam = MyBase.Columns("S521_aParam")
        End Sub

        Private Sub InitClass()
            Me.dcPK_IDMsg = New System.Data.DataColumn("PK_IDMsg", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength makes the column reject longer strings with an exception. The row setters
            ' cut values with Left first, so writes through the typed properties do not trip it.
            Me.dcPK_IDMsg.MaxLength = 40
            ' AllowDBNull False on all six key columns means a row cannot be added until each key
            ' column holds a value. None of them has a default, so all six must be assigned
            ' explicitly.
            Me.dcPK_IDMsg.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_IDMsg)
            Me.dcPK_Type = New System.Data.DataColumn("PK_Type", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Type.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Type)
            Me.dcPK_FormKey = New System.Data.DataColumn("PK_FormKey", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_FormKey.MaxLength = 50
            Me.dcPK_FormKey.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_FormKey)
            Me.dcPK_Conditions = New System.Data.DataColumn("PK_Conditions", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Conditions.MaxLength = 100
            Me.dcPK_Conditions.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Conditions)
            Me.dcPK_ColumnName = New System.Data.DataColumn("PK_ColumnName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_ColumnName.MaxLength = 100
            Me.dcPK_ColumnName.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_ColumnName)
            Me.dcPK_NumRow = New System.Data.DataColumn("PK_NumRow", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.dcPK_NumRow.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_NumRow)
            ' Non-key columns accept DBNull, which the row setters store for 0 or for an empty
            ' string.
            Me.dcS521_NumInsRow = New System.Data.DataColumn("S521_NumInsRow", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS521_NumInsRow)
            Me.dcS521_Group1 = New System.Data.DataColumn("S521_Group1", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Group1.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_Group1)
            Me.dcS521_Group2 = New System.Data.DataColumn("S521_Group2", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Group2.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_Group2)
            Me.dcS521_Group3 = New System.Data.DataColumn("S521_Group3", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Group3.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_Group3)
            Me.dcS521_Group4 = New System.Data.DataColumn("S521_Group4", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Group4.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_Group4)
            Me.dcS521_Group5 = New System.Data.DataColumn("S521_Group5", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Group5.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_Group5)
            Me.dcS521_Validate = New System.Data.DataColumn("S521_Validate", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' The only column with a default. A new row reads False here before it is set, while
            ' other unset columns hold DBNull.
            Me.dcS521_Validate.DefaultValue = CType(False, System.Boolean)
            MyBase.Columns.Add(Me.dcS521_Validate)
            Me.dcS521_Code = New System.Data.DataColumn("S521_Code", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Code.MaxLength = 2
            MyBase.Columns.Add(Me.dcS521_Code)
            Me.dcS521_Text = New System.Data.DataColumn("S521_Text", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_Text.MaxLength = 1000
            MyBase.Columns.Add(Me.dcS521_Text)
            Me.dcS521_CntName = New System.Data.DataColumn("S521_CntName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_CntName.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_CntName)
            Me.dcS521_aParam = New System.Data.DataColumn("S521_aParam", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS521_aParam.MaxLength = 100
            MyBase.Columns.Add(Me.dcS521_aParam)
            ' pk(5) declares six elements, indexes 0 to 5, one per key column. This order is also
            ' the order in which FindByKey must pass its values.
            Dim pk(5) As System.Data.DataColumn
            pk(0) = Me.dcPK_IDMsg
            pk(1) = Me.dcPK_Type
            pk(2) = Me.dcPK_FormKey
            pk(3) = Me.dcPK_Conditions
            pk(4) = Me.dcPK_ColumnName
            pk(5) = Me.dcPK_NumRow
            ' The True argument makes this constraint the table's primary key, which Rows.Find in
            ' FindByKey requires. A second row with the same six values fails when it is added.
            MyBase.Constraints.Add(New System.Data.UniqueConstraint("UqcS521Messaggi", pk, True))
        End Sub

        ''' <summary>
        ''' The column accessors only return the cached fields and do no lookup by name, so they
        ''' reflect whatever InitClass or InitVars last bound.
        ''' </summary>
        Public ReadOnly Property PK_IDMsgColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_IDMsg
            End Get
        End Property

        Public ReadOnly Property PK_TypeColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_Type
            End Get
        End Property

        Public ReadOnly Property PK_FormKeyColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_FormKey
            End Get
        End Property

        Public ReadOnly Property PK_ConditionsColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_Conditions
            End Get
        End Property

        Public ReadOnly Property PK_ColumnNameColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_ColumnName
            End Get
        End Property

        Public ReadOnly Property PK_NumRowColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_NumRow
            End Get
        End Property

        Public ReadOnly Property S521_NumInsRowColumn() As System.Data.DataColumn
            Get
                Return Me.dcS521_NumInsRow
            End Get
        End Property

        Public ReadOnly Property S521_Group1Column() As System.Data.DataColumn
            Get
                Return Me.dcS521_Group1
            End Get
        End Property

        Public ReadOnly Property S521_Group2Column() As System.Data.DataColumn
            Get
                Return Me.dcS521_Group2
            End Get
        End Property

        Public ReadOnly Property S521_Group3Column() As System.Data.DataColumn
            Get
                Return Me.dcS521_Group3
            End Get
        End Property

        Public ReadOnly Property S521_Group4Column() As System.Data.DataColumn
            Get
                Return Me.dcS521_Group4
            End Get
        End Property

        Public ReadOnly Property S521_Group5Column() As System.Data.DataColumn
            Get
                Return Me.dcS521_Group5
            End Get
        End Property

        Public ReadOnly Property S521_ValidateColumn() As System.Data.DataColumn
            Get
                Return Me.dcS521_Validate
            End Get
        End Property

        Public ReadOnly Property S521_CodeColumn() As System.Data.DataColumn
            Get
                Return Me.dcS521_Code
            End Get
        End Property

        Public ReadOnly Property S521_TextColumn() As System.Data.DataColumn
            Get
                Return Me.dcS521_Text
            End Get
        End Property

        Public ReadOnly Property S521_CntNameColumn() As System.Data.DataColumn
            Get
                Return Me.dcS521_CntName
            End Get
        End Property

        Public ReadOnly Property S521_aParamColumn() As System.Data.DataColumn
            Get
                Return Me.dcS521_aParam
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count includes rows marked deleted but not yet accepted, so Count does too.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at index. An index outside 0 to Count-1 throws from Rows, and a row marked
        ''' deleted is still returned.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S521MessaggiRow
            Get
                Return CType(Rows(index), S521MessaggiRow)
            End Get
        End Property

        ''' <summary>
        ''' InitVars rebinds the clone's column fields by name to the columns the clone itself
        ''' holds, instead of leaving them unset.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As S521MessaggiDataTable = CType(MyBase.Clone, S521MessaggiDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The row is detached: it is not
        ''' in Rows until AddS521MessaggiRow, and its key columns are still DBNull.
        ''' </summary>
        Public Function NewS521MessaggiRow() As S521MessaggiRow
            Return CType(Me.NewRow, S521MessaggiRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection outright rather than marking it deleted,
        ''' so no Deleted row state is left behind.
        ''' </summary>
        Public Sub RemoveS521MessaggiRow(ByVal row As S521MessaggiRow)
            Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The null and unique-key rules are checked here. A duplicate key or an unset key column
        ''' throws, and the row stays detached.
        ''' </summary>
        Public Sub AddS521MessaggiRow(ByVal row As S521MessaggiRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates the underlying DataRowCollection, so each item can be cast to
        ''' S521MessaggiRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The table's single row factory, used for NewRow and for rows loaded into the table,
        ''' which is why Item and NewS521MessaggiRow can cast without failing.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New S521MessaggiRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S521MessaggiRow)
        End Function

        ''' <summary>
        ''' Values must follow the key order set in InitClass. For example, FindByKey("M1", 2, "F",
        ''' "C1", "Col", 0) returns the row whose six key columns hold exactly those values, or
        ''' Nothing if no row does.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IDMsg As System.String, ByVal PK_Type As System.Int32, ByVal PK_FormKey As System.String, ByVal PK_Conditions As System.String, ByVal PK_ColumnName As System.String, ByVal PK_NumRow As System.Int32) As S521MessaggiRow
            Return CType(Rows.Find(New Object() {PK_IDMsg, PK_Type, PK_FormKey, PK_Conditions, PK_ColumnName, PK_NumRow}), S521MessaggiRow)
        End Function

    End Class

    ''' <summary>
    ''' Typed row: each property wraps one column, turning DBNull into a neutral value on read and
    ''' enforcing length limits on write.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S521MessaggiRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Set once in the constructor from the builder's table and used by every property to reach
        ''' its column.
        ''' </summary>
        Private dtS521Messaggi As S521MessaggiDataTable

        ''' <summary>
        ''' Caches the owning table so every property can reach bridator typed column.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.dtS521Messaggi = CType(Me.Table, S521MessaggiDataTable)
        End Sub

        Public Property PK_IDMsg() As System.String
            Get
                ' A DBNull value, as in a new row before the key is set, fails the cast with
                ' InvalidCastException, so the getter returns an empty string instead. Other
                ' exceptions from the row are not caught.
                Try
                    Return CType(Me(Me.dtS521Messaggi.PK_IDMsgColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' Trims to the column's MaxLength. For example, a 45-character value is stored as
                ' bridator first 40 characters.
                Me(Me.dtS521Messaggi.PK_IDMsgColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_Type() As System.Int32
            Get
                Try
                    ' DBNull reads as 0, so an unset PK_Type and a stored 0 look the same through
                    ' this property.
                    Return CType(Me(Me.dtS521Messaggi.PK_TypeColumn), System.Int32)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As System.Int32)
                ' Integer keys need no truncation and are stored as given, including 0.
                Me(Me.dtS521Messaggi.PK_TypeColumn) = Value
            End Set
        End Property

        Public Property PK_FormKey() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.PK_FormKeyColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' Cut at 50 characters, the column's MaxLength; a shorter value is stored
                ' unchanged.
                Me(Me.dtS521Messaggi.PK_FormKeyColumn) = Left(Value, 50)
            End Set
        End Property

        Public Property PK_Conditions() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.PK_ConditionsColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' Cut at 100 characters, so a value of 120 characters keeps only its first 100.
                Me(Me.dtS521Messaggi.PK_ConditionsColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property PK_ColumnName() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.PK_ColumnNameColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                Me(Me.dtS521Messaggi.PK_ColumnNameColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property PK_NumRow() As System.Int32
            Get
                Try
                    ' Like PK_Type, DBNull reads as 0 here.
                    Return CType(Me(Me.dtS521Messaggi.PK_NumRowColumn), System.Int32)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As System.Int32)
                Me(Me.dtS521Messaggi.PK_NumRowColumn) = Value
            End Set
        End Property

        Public Property S521_NumInsRow() As System.Int32
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_NumInsRowColumn), System.Int32)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As System.Int32)
                ' 0 and DBNull are one value through this property: setting 0 stores DBNull, and
                ' the getter returns 0 for DBNull. Setting 5 stores 5.
                If (Value = 0) Then
                    Me(Me.dtS521Messaggi.S521_NumInsRowColumn) = Convert.DBNull
                Else
                    Me(Me.dtS521Messaggi.S521_NumInsRowColumn) = Value
                End If
            End Set
        End Property

        Public Property S521_Group1() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_Group1Column), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' VB's = treats Nothing and "" alike, so both clear the column to DBNull, and the
                ' getter turns DBNull back into "". Any other value is cut to 100 characters.
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_Group1Column) = Convert.DBNull
                Else
                    Me(Me.dtS521Messaggi.S521_Group1Column) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S521_Group2() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_Group2Column), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' The same empty-to-DBNull rule applies to Group2 through Group5, each with a
                ' 100-character limit.
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_Group2Column) = Convert.DBNull
                Else
                    Me(Me.dtS521Messaggi.S521_Group2Column) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S521_Group3() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_Group3Column), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_Group3Column) = Convert.DBNull
                Else
                    Me(Me.dtS521Messaggi.S521_Group3Column) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S521_Group4() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_Group4Column), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_Group4Column) = Convert.DBNull
                Else
                    Me(Me.dtS521Messaggi.S521_Group4Column) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S521_Group5() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_Group5Column), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_Group5Column) = Convert.DBNull
                Else
                    Me(Me.dtS521Messaggi.S521_Group5Column) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S521_Validate() As System.Boolean
            Get
                Try
                    ' DBNull reads as False, so an unset value and a stored False look the same
                    ' here.
                    Return CType(Me(Me.dtS521Messaggi.S521_ValidateColumn), System.Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As System.Boolean)
                ' Unlike the string and S521_NumInsRow setters, False is written as a real value
                ' rather than DBNull.
                Me(Me.dtS521Messaggi.S521_ValidateColumn) = Value
            End Set
        End Property

        Public Property S521_Code() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_CodeColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_CodeColumn) = Convert.DBNull
                Else
                    ' Cut to 2 characters, so "ABC" is stored as "AB".
                    Me(Me.dtS521Messaggi.S521_CodeColumn) = Left(Value, 2)
                End If
            End Set
        End Property

        Public Property S521_Text() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_TextColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_TextColumn) = Convert.DBNull
                Else
                    ' The 1000-character limit matches the column's MaxLength, so a 1200-character
                    ' text keeps its first 1000 characters.
                    Me(Me.dtS521Messaggi.S521_TextColumn) = Left(Value, 1000)
                End If
            End Set
        End Property

        Public Property S521_CntName() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_CntNameColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_CntNameColumn) = Convert.DBNull
                Else
                    ' Empty or Nothing clears the column to DBNull; otherwise the value is cut to
                    ' 100 characters.
                    Me(Me.dtS521Messaggi.S521_CntNameColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S521_aParam() As System.String
            Get
                Try
                    Return CType(Me(Me.dtS521Messaggi.S521_aParamColumn), System.String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If (Value = "") Then
                    Me(Me.dtS521Messaggi.S521_aParamColumn) = Convert.DBNull
                Else
                    ' Same rule as S521_CntName: an empty value becomes DBNull and a longer one is
                    ' cut to 100 characters.
                    Me(Me.dtS521Messaggi.S521_aParamColumn) = Left(Value, 100)
                End If
            End Set
        End Property

    End Class

End Class
