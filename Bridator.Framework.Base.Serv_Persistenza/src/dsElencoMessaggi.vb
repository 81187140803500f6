' Holds a typed DataSet with one message table, S521Messaggi, whose typed rows expose every column
' as a property. A fresh instance builds the table in code through InitClass, while a deserialized
' one rebuilds it from the serialized schema and data. The table keeps one private field for each
' of its seventeen columns; InitClass creates them, and InitVars looks them up again by name, so
' any path that puts new DataColumn objects in place must end with InitVars. Rows cache their
' owning table and reach cells through its column properties, cutting strings to each column's
' length and storing empty non-key values as DBNull.
Imports Bridator.Framework.Base.Serv_DefBase

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
 Public Class dsElencoMessaggi
    Inherits DataSetBase

    ''' <summary>
    ''' Typed handle on the message table, set by InitClass or InitVars; it stays Nothing when a
    ''' deserialized schema has no table named S521Messaggi, and then the S521Messaggi property
    ''' returns Nothing.
    ''' </summary>
    Private dtS521Messaggi As S521MessaggiDataTable

    ''' <summary>
    ''' A fresh instance gets its table, columns and key constraint from InitClass, not from any
    ''' schema.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        Me.InitClass()

    End Sub

    ''' <summary>
    ''' Rebuilds the dataset from serialization info by reading the XmlSchema entry into a scratch
    ''' DataSet, copying its name and EnforceConstraints, and merging it in with
    ''' MissingSchemaAction.Add so its columns and any other tables are added. GetSerializationData
    ''' then loads the serialized data into the rebuilt tables.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)

        MyBase.New()

        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If Not (strSchema Is Nothing) Then
            Dim ds As New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' The typed table is added before Merge so that Merge matches it by name and fills it
            ' with the schema's columns, rather than adding a plain DataTable that later casts
            ' would reject. The table constructor used here copies only the name, so the columns
            ' come from Merge.
            If Not (ds.Tables("S521Messaggi") Is Nothing) Then Me.Tables.Add(New S521MessaggiDataTable(ds.Tables("S521Messaggi")))
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' The columns exist only after Merge, so InitVars has to run after it to bind the
            ' typed fields.
            Me.InitVars()
        Else
            ' With no schema string, the dataset falls back to the shape built in code.
            Me.InitClass()
        End If
        Me.GetSerializationData(info, context)

    End Sub

    ''' <summary>
    ''' Rebinds the typed field by table name after the Tables collection was filled outside
    ''' InitClass, as in Clone or deserialization. The cast throws if the table with that name is a
    ''' plain DataTable. A missing table leaves the field Nothing and skips the column binding.
    ''' </summary>
    Friend Sub InitVars()

        Me.dtS521Messaggi = CType(Me.Tables("S521Messaggi"), S521MessaggiDataTable)
        If Not (Me.dtS521Messaggi Is Nothing) Then Me.dtS521Messaggi.InitVars()

    End Sub

    ''' <summary>
    ''' EnforceConstraints is set to True here, which keeps the table's unique key active for every
    ''' add and edit.
    ''' </summary>
    Private Sub InitClass()

        Me.DataSetName = "dsElencoMessaggi"
        Me.EnforceConstraints = True

        Me.dtS521Messaggi = New S521MessaggiDataTable
        Me.Tables.Add(Me.dtS521Messaggi)

    End Sub

    ''' <summary>
    ''' Returning False keeps the Tables collection out of property serialization; the
    ''' deserialization constructor rebuilds the tables from the XmlSchema entry instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' Relations are left out for the same reason. The dataset defines none.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean

        Return False

    End Function

    ''' <summary>
    ''' Compares exact runtime types, so a subclass of objtype does not match. Returns the first
    ''' match or Nothing. Passing GetType(S521MessaggiDataTable) returns the message table. The cast
    ''' throws if the matching table does not derive from DataTableBase.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase

        Dim table As DataTable
        For Each table In Me.Tables
            If System.Object.Equals(table.GetType, objtype) Then Return CType(table, DataTableBase)
        Next table
        Return Nothing

    End Function

    Public ReadOnly Property S521Messaggi() As S521MessaggiDataTable

        Get

            Return Me.dtS521Messaggi

        End Get

    End Property

    Public Overrides Function Clone() As System.Data.DataSet

        ' The base copy holds bridator own table, so InitVars rebinds the typed field to that table
        ' by name. Without this, the field would not refer to the copy's table.
        Dim dsCopy As dsElencoMessaggi = CType(MyBase.Clone, dsElencoMessaggi)
        dsCopy.InitVars()
        Return dsCopy

    End Function

    ''' <summary>
    ''' Typed message table. Its six PK_ columns form a unique constraint marked as primary key,
    ''' which FindByKey depends on. The parameterless constructor sets the column fields through
    ''' InitClass, and every other path sets them through InitVars.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S521MessaggiDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' One field per column. Each public ...Column property returns one of them, and every row
        ''' property reads and writes its cell through it.
        ''' </summary>
        Private dcPK_IDMsg As System.Data.DataColumn
        Private dcPK_Type As System.Data.DataColumn
        Private dcPK_FormKey As System.Data.DataColumn
        Private dcPK_Conditions As System.Data.DataColumn
        Private dcPK_ColumnName As System.Data.DataColumn
        Private dcPK_NumRow As System.Data.DataColumn
        Private dcS521_NumInsRow As System.Data.DataColumn
        Private dcS521_Group1 As System.Data.DataColumn
        Private dcS521_Group2 As System.Data.DataColumn
        Private dcS521_Group3 As System.Data.DataColumn
        Private dcS521_Group4 As System.Data.DataColumn
        Private dcS521_Group5 As System.Data.DataColumn
        Private dcS521_Validate As System.Data.DataColumn
        Private dcS521_Code As System.Data.DataColumn
        Private dcS521_Text As System.Data.DataColumn
        Private dcS521_CntName As System.Data.DataColumn
        Private dcS521_aParam As System.Data.DataColumn

        ''' <summary>
        ''' Used by the dataset's InitClass. All columns and the key exist before the base
        ''' properties are set.
        ''' </summary>
        Friend Sub New()

            MyBase.New("S521Messaggi")
            Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"

        End Sub

        ''' <summary>
        ''' Takes only the name of the given table, not its columns or constraints. The column
        ''' fields stay Nothing until columns are added, for example by Merge, and InitVars runs.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)

            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"

        End Sub

        ''' <summary>
        ''' Looks each column up by name. A name that is not in Columns leaves that field Nothing.
        ''' </summary>
        Friend Sub InitVars()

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

        ''' <summary>
        ''' Adds the columns in a fixed order. The six key columns reject DBNull, and the MaxLength
        ''' values on the string columns match the Left cuts in the row setters.
        ''' </summary>
        Private Sub InitClass()

            Me.dcPK_IDMsg = New System.Data.DataColumn("PK_IDMsg", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_IDMsg.MaxLength = 40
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

            ' Unlike the key columns this one accepts DBNull, which its row setter uses to store
            ' 0.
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
            ' New rows start as False, so the getter's False fallback is reached only if the cell
            ' is later set to DBNull.
            Me.dcS521_Validate.DefaultValue = False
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

            ' The final True makes these six columns the primary key, so Rows.Find works. While
            ' constraints are enforced, a second row with the same six values makes the add throw
            ' a ConstraintException.
            Me.Constraints.Add(New System.Data.UniqueConstraint("UqcS521Messaggi", New System.Data.DataColumn() {Me.dcPK_IDMsg, Me.dcPK_Type, Me.dcPK_FormKey, Me.dcPK_Conditions, Me.dcPK_ColumnName, Me.dcPK_NumRow}, True))

        End Sub

        ''' <summary>
        ''' These accessors return the cached fields, so after a clone or deserialization they are
        ''' valid only once InitVars has run.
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
        ''' Counts every row in Rows, including rows marked Deleted that have not been accepted yet.
        ''' </summary>
        Public ReadOnly Property Count() As Integer

            Get

                Return Me.Rows.Count

            End Get

        End Property

        ''' <summary>
        ''' Zero-based over Rows, including Deleted rows. An index outside 0 to Count - 1 throws.
        ''' The cast holds because NewRowFromBuilder creates every row.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As S521MessaggiRow

            Get

                Return CType(Me.Rows(index), S521MessaggiRow)

            End Get

        End Property

        ''' <summary>
        ''' MyBase.Clone returns a new instance of this type with a copy of the schema, and InitVars
        ''' points the column fields at the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable

            Dim dtCopy As S521MessaggiDataTable = CType(MyBase.Clone, S521MessaggiDataTable)
            dtCopy.InitVars()
            Return dtCopy

        End Function

        ''' <summary>
        ''' The new row is detached and its key cells are DBNull, since those columns have no
        ''' default. All six key properties must be set before AddS521MessaggiRow, or the add fails
        ''' on AllowDBNull.
        ''' </summary>
        Public Function NewS521MessaggiRow() As S521MessaggiRow

            Return CType(Me.NewRow, S521MessaggiRow)

        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once instead of leaving it marked
        ''' Deleted, so no pending delete remains among the table's changes.
        ''' </summary>
        Public Sub RemoveS521MessaggiRow(ByVal row As S521MessaggiRow)

            Me.Rows.Remove(row)

        End Sub

        ''' <summary>
        ''' Constraints are checked here. A duplicate six-part key or a DBNull key cell throws, and
        ''' the row is not added.
        ''' </summary>
        Public Sub AddS521MessaggiRow(ByVal row As S521MessaggiRow)

            Me.Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Yields the rows as Object, so callers cast each one to S521MessaggiRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

            Return Me.Rows.GetEnumerator

        End Function

        ''' <summary>
        ''' Every path that creates a row for this table goes through here, which is why each row is
        ''' an S521MessaggiRow and the casts in Item and NewS521MessaggiRow succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

            Return New S521MessaggiRow(builder)

        End Function

        ''' <summary>
        ''' Tells DataTable which row type to use when it builds arrays of its rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type

            Return GetType(S521MessaggiRow)

        End Function

        ''' <summary>
        ''' The values must follow the constraint's column order, and Rows.Find returns Nothing when
        ''' no row matches. Keys are compared as stored. A 45-character PK_IDMsg set through the row
        ''' property is kept as its first 40 characters, so a search with all 45 finds nothing.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IDMsg As System.String, _
            ByVal PK_Type As System.Int32, _
            ByVal PK_FormKey As System.String, _
            ByVal PK_Conditions As System.String, _
            ByVal PK_ColumnName As System.String, _
            ByVal PK_NumRow As System.Int32) As S521MessaggiRow

            Return CType(Me.Rows.Find(New Object() {PK_IDMsg, _
                PK_Type, _
                PK_FormKey, _
                PK_Conditions, _
                PK_ColumnName, _
                PK_NumRow}), S521MessaggiRow)

        End Function

    End Class

    ''' <summary>
    ''' Typed row. Every property maps to one column of its owning table.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S521MessaggiRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Owning table, fixed when the row is built.
        ''' </summary>
        Private dtS521Messaggi As S521MessaggiDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)

            MyBase.New(rb)

            ' The owning table is cached so each property reaches bridator column directly. Rows
            ' are only created by the table through NewRowFromBuilder, so Table is never
            ' Nothing here.
            Me.dtS521Messaggi = CType(Me.Table, S521MessaggiDataTable)

        End Sub

        Public Property PK_IDMsg() As System.String

            Get

                ' A DBNull cell makes the cast throw InvalidCastException, and the getter
                ' returns "" instead. Every getter below follows this pattern with bridator own
                ' fallback, so callers can't tell an unset value from an empty one.
                Try

                    Return CType(Me(Me.dtS521Messaggi.PK_IDMsgColumn), System.String)

                Catch e As System.InvalidCastException

                    Return ""

                End Try

            End Get

            Set(ByVal Value As System.String)

                ' Left cuts the value to 40 characters and turns Nothing into "", so the key cell
                ' gets "" rather than DBNull.
                Me(Me.dtS521Messaggi.PK_IDMsgColumn) = Left(Value, 40)

            End Set

        End Property

        ''' <summary>
        ''' Unlike the nullable columns, 0 is stored as a real 0. A getter result of 0 can therefore
        ''' mean a stored 0 or a cell that was never set.
        ''' </summary>
        Public Property PK_Type() As System.Int32

            Get

                Try

                    Return CType(Me(Me.dtS521Messaggi.PK_TypeColumn), System.Int32)

                Catch e As System.InvalidCastException

                    Return 0

                End Try

            End Get

            Set(ByVal Value As System.Int32)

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

                ' Cut to 50 characters, the column's MaxLength, and the shortened value becomes
                ' part of the key.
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

                ' Cutting to 100 matches the column MaxLength. For example, a 120-character
                ' condition is stored as bridator first 100 characters and still counts as part of
                ' the key.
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

                ' Cut to 100 characters. Nothing becomes "", which is a valid key value.
                Me(Me.dtS521Messaggi.PK_ColumnNameColumn) = Left(Value, 100)

            End Set

        End Property

        Public Property PK_NumRow() As System.Int32

            Get

                Try

                    Return CType(Me(Me.dtS521Messaggi.PK_NumRowColumn), System.Int32)

                Catch e As System.InvalidCastException

                    Return 0

                End Try

            End Get

            Set(ByVal Value As System.Int32)

                ' Stored as given, with no mapping to DBNull, because key cells must never be
                ' DBNull.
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

                ' Here 0 and DBNull are interchangeable. Setting 0 stores DBNull, and the getter
                ' reads DBNull back as 0. Setting 5 and then 0 leaves the cell DBNull.
                If (Value = 0) Then

                    Me(Me.dtS521Messaggi.S521_NumInsRowColumn) = System.Convert.DBNull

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

                ' In VB, Value = "" is also True for Nothing, so both clear the cell to DBNull.
                ' Other values are cut to 100 characters, so a 150-character group keeps its first
                ' 100.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_Group1Column) = System.Convert.DBNull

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

                ' Same clearing and 100-character cut as S521_Group1.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_Group2Column) = System.Convert.DBNull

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

                ' Empty or Nothing clears the cell, and longer values keep their first 100
                ' characters.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_Group3Column) = System.Convert.DBNull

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

                ' Same rule as the other group columns: DBNull for empty, otherwise at most 100
                ' characters.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_Group4Column) = System.Convert.DBNull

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

                ' Empty or Nothing stores DBNull, which the getter returns as "".
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_Group5Column) = System.Convert.DBNull

                Else

                    Me(Me.dtS521Messaggi.S521_Group5Column) = Left(Value, 100)

                End If

            End Set

        End Property

        Public Property S521_Validate() As System.Boolean

            Get

                Try

                    Return CType(Me(Me.dtS521Messaggi.S521_ValidateColumn), System.Boolean)

                Catch e As System.InvalidCastException

                    ' Reached only if the cell was set to DBNull, because the column defaults to
                    ' False.
                    Return False

                End Try

            End Get

            Set(ByVal Value As System.Boolean)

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

                ' Cut to 2 characters, so "ABC" is stored as "AB". Empty or Nothing clears the
                ' cell.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_CodeColumn) = System.Convert.DBNull

                Else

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

                ' Empty or Nothing clears the cell to DBNull, and the getter reads that back as
                ' "".
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_TextColumn) = System.Convert.DBNull

                Else

                    ' For example, a 1200-character text is stored as bridator first 1000
                    ' characters with no error.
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

                ' Empty or Nothing stores DBNull. Other names are cut to 100 characters.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_CntNameColumn) = System.Convert.DBNull

                Else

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

                ' Empty or Nothing stores DBNull, and longer values keep their first 100
                ' characters, matching the column's MaxLength.
                If (Value = "") Then

                    Me(Me.dtS521Messaggi.S521_aParamColumn) = System.Convert.DBNull

                Else

                    Me(Me.dtS521Messaggi.S521_aParamColumn) = Left(Value, 100)

                End If

            End Set

        End Property

    End Class

End Class
