' Defines a typed ADO.NET DataSet with one table, S512ColumnZoom, whose rows are keyed by five
' string columns and hold per-column display settings as Booleans, integers and short strings. The
' DataSet creates or rebuilds the table, the table class defines the columns, the composite key
' and row creation, and the row class exposes each column as a typed property. The table and its
' columns are cached in fields, and these must be rebound by name through InitVars whenever the
' framework builds the tables itself, as after deserialization or Clone. Row getters turn DBNull
' into an empty string, False or 0. Row setters cut strings to the column length and store empty
' strings or zero integers as DBNull.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase
Imports System
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Data.SqlTypes


''' <summary>
''' Serializable lets the DataSet be rebuilt through the protected constructor below, and
''' DebuggerStepThrough makes the debugger step over its code.
''' </summary>
<Serializable(), _
    System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS512ColumnZoom
    Inherits DataSetBase
#Region " Variabili DataTable "
    ''' <summary>
    ''' Cached reference to the single table. InitClass sets it on normal construction, InitVars
    ''' sets it after deserialization or Clone, and the S512ColumnZoom property returns it as is.
    ''' </summary>
    Private dtS512ColumnZoom As S512ColumnZoomDataTable
#End Region
#Region " Costruttore "
    ''' <summary>
    ''' Normal construction path: InitClass builds the table and all its columns.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitClass()
    End Sub
    ''' <summary>
    ''' Rebuilds the DataSet from serialized data. When the info holds a schema string, the table is
    ''' recreated from that schema; otherwise the fixed layout from InitClass is used. In both
    ''' branches GetSerializationData then reads the serialized content into the tables already in
    ''' place.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' GetValue throws a SerializationException when the XmlSchema entry is absent, so the Else
        ' branch runs only when the stored value is Nothing.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (Not (strSchema) Is Nothing) Then
            Dim tempDs As New System.Data.DataSet()
            tempDs.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' If the schema has no table named S512ColumnZoom, none is added. InitVars then leaves
            ' dtS512ColumnZoom as Nothing, and the S512ColumnZoom property returns Nothing.
            If (Not (tempDs.Tables("S512ColumnZoom")) Is Nothing) Then
                ' The table's copy constructor creates no columns; they arrive with the Merge
                ' below, which may add missing schema because of MissingSchemaAction.Add.
                Tables.Add(New S512ColumnZoomDataTable(tempDs.Tables("S512ColumnZoom")))
            End If
            Me.DataSetName = tempDs.DataSetName
            Me.EnforceConstraints = tempDs.EnforceConstraints
            ' tempDs holds only the schema read above and no rows, so this Merge copies column
            ' definitions and constraints into the tables already added. This is what gives the
            ' typed table its columns on this path.
            Me.Merge(tempDs, False, System.Data.MissingSchemaAction.Add)
            ' Must follow Merge: called earlier, every lookup by column name would find nothing
            ' and all column fields would stay Nothing.
            InitVars()
        Else
            InitClass()
        End If
        ' Runs after the table exists in either branch, so the data read here has a table with
        ' columns to go into.
        Me.GetSerializationData(info, context)
    End Sub
#End Region
#Region " Routine di inizializzazione "
    ''' <summary>
    ''' Rebinds the cached table field by name and, when the table exists, its column fields. If a
    ''' table named S512ColumnZoom exists but is not the typed class, the CType throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        dtS512ColumnZoom = CType(Me.Tables("S512ColumnZoom"), S512ColumnZoomDataTable)
        If Not dtS512ColumnZoom Is Nothing Then
            dtS512ColumnZoom.InitVars()
        End If
    End Sub
    ''' <summary>
    ''' Names the DataSet and turns constraint checking on, so the table's unique key is enforced on
    ''' every add or change. It then creates the table through its parameterless constructor, which
    ''' builds all columns.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsS512ColumnZoom"
        Me.EnforceConstraints = True

        dtS512ColumnZoom = New S512ColumnZoomDataTable
        Me.Tables.Add(dtS512ColumnZoom)
    End Sub
#End Region
#Region " Serializzazione delle tabelle "
    ''' <summary>
    ''' Returning False keeps the Tables collection out of property serialization; the table is
    ''' always recreated by InitClass or from the serialized schema instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Same rule for Relations; this DataSet defines none.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Scans the tables in collection order and returns the first whose runtime type equals objtype
    ''' exactly, so a base or derived type does not match. For example,
    ''' GetType(S512ColumnZoomDataTable) returns the table, while GetType(DataTableBase) returns
    ''' Nothing. Returning a plain DataTable as DataTableBase is an implicit narrowing conversion
    ''' allowed by Option Strict Off.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dt As System.Data.DataTable
        For Each dt In Tables
            If Object.Equals(dt.GetType, objtype) Then
                Return dt
            End If
        Next
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' Returns the cached field rather than looking the table up, so it is current only after
    ''' InitClass or InitVars has run.
    ''' </summary>
    Public ReadOnly Property S512ColumnZoom() As S512ColumnZoomDataTable
        Get
            Return dtS512ColumnZoom
        End Get
    End Property

    ''' <summary>
    ''' The base Clone creates a new dsS512ColumnZoom and copies the schema without rows, filling
    ''' the copy's table collection itself. InitVars then points the copy's cached fields, by name,
    ''' at the tables the copy actually holds.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsS512ColumnZoom = CType(MyBase.Clone, dsS512ColumnZoom)
        cln.InitVars()
        Return cln
    End Function

#Region " DataTable definition: S512ColumnZoom "
    ''' <summary>
    ''' Typed table: defines the column set and composite key, makes the DataTable create
    ''' S512ColumnZoomRow instances, and offers key lookup plus row add and remove. Implementing
    ''' IEnumerable lets For Each walk the rows directly.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S512ColumnZoomDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable
#Region " Dichiarazione dei DataColumn "
        ''' <summary>
        ''' Column fields are cached so each row property indexes by DataColumn instead of by name.
        ''' They are set by InitClass, or by InitVars for tables built from a schema.
        ''' </summary>
        Private dcPK_IdentificatoZoom As System.Data.DataColumn
        Private dcPK_SubCodiceZoom As System.Data.DataColumn
        Private dcPK_SiglaUtente As System.Data.DataColumn
        Private dcPK_TableName As System.Data.DataColumn
        Private dcPK_ColName As System.Data.DataColumn
        Private dcS512_Include As System.Data.DataColumn
        Private dcS512_Riporto As System.Data.DataColumn
        Private dcS512_Visible As System.Data.DataColumn
        Private dcS512_Caption As System.Data.DataColumn
        Private dcS512_NumberDigits As System.Data.DataColumn
        Private dcS512_DecimalDigits As System.Data.DataColumn
        Private dcS512_ShowGroupSeparator As System.Data.DataColumn
        Private dcS512_NegativeValue As System.Data.DataColumn
        Private dcS512_Combo As System.Data.DataColumn
        Private dcS512_DateFormat As System.Data.DataColumn
        Private dcS512_Format As System.Data.DataColumn
        Private dcS512_VPosition As System.Data.DataColumn
        Private dcS512_Chars As System.Data.DataColumn
        Private dcS512_MaxLength As System.Data.DataColumn
        Private dcS512_ColonnaDisplay As System.Data.DataColumn
        Private dcS512_GroupBy As System.Data.DataColumn
        Private dcS512_CustomFormat As System.Data.DataColumn
        Private dcS512_AliasForColNameDuplicate As System.Data.DataColumn
#End Region
#Region " Costruttore "
        ''' <summary>
        ''' Normal construction: InitClass builds all columns and the key. The DataTableBase
        ''' properties set next get the same values in both constructors.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S512ColumnZoom")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub
        ''' <summary>
        ''' Schema rebuild path: only the table name is taken from table and no columns are created
        ''' here. The column fields stay Nothing until the DataSet merges the schema and calls
        ''' InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub
#End Region
#Region " Routine di inizializzazione "
        ''' <summary>
        ''' Column lookup is by name. A column missing from a merged schema leaves bridator field
        ''' Nothing, and the matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_TableName = MyBase.Columns("PK_TableName")
            dcPK_ColName = MyBase.Columns("PK_ColName")
            dcS512_Include = MyBase.Columns("S512_Include")
            dcS512_Riporto = MyBase.Columns("S512_Riporto")
            dcS512_Visible = MyBase.Columns("S512_Visible")
            dcS512_Caption = MyBase.Columns("S512_Caption")
            dcS512_NumberDigits = MyBase.Columns("S512_NumberDigits")
            dcS512_DecimalDigits = MyBase.Columns("S512_DecimalDigits")
            dcS512_ShowGroupSeparator = MyBase.Columns("S512_ShowGroupSeparator")
            dcS512_NegativeValue = MyBase.Columns("S512_NegativeValue")
            dcS512_Combo = MyBase.Columns("S512_Combo")
            dcS512_DateFormat = MyBase.Columns("S512_DateFormat")
            dcS512_Format = MyBase.Columns("S512_Format")
            dcS512_VPosition = MyBase.Columns("S512_VPosition")
            dcS512_Chars = MyBase.Columns("S512_Chars")
            dcS512_MaxLength = MyBase.Columns("S512_MaxLength")
            dcS512_ColonnaDisplay = MyBase.Columns("S512_ColonnaDisplay")
            dcS512_GroupBy = MyBase.Columns("S512_GroupBy")
            dcS512_CustomFormat = MyBase.Columns("S512_CustomFormat")
            dcS512_AliasForColNameDuplicate = MyBase.Columns("S512_AliasForColNameDuplicate")
        End Sub
        ''' <summary>
        ''' Columns are added in a fixed order. The five key columns are strings that reject DBNull
        ''' and carry a MaxLength. Boolean columns default to False, so a new row starts with False
        ''' rather than DBNull. Int32 columns have no default, so they start as DBNull and read back
        ''' as 0.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New System.Data.DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength makes the DataTable reject a longer string with an ArgumentException. The
            ' row setters trim with Left to these same lengths, so each pair of numbers must
            ' change together.
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)
            dcPK_SubCodiceZoom = New System.Data.DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)
            dcPK_SiglaUtente = New System.Data.DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)
            dcPK_TableName = New System.Data.DataColumn("PK_TableName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_TableName.MaxLength = 100
            dcPK_TableName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_TableName)
            dcPK_ColName = New System.Data.DataColumn("PK_ColName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_ColName.MaxLength = 200
            dcPK_ColName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_ColName)
            ' The DefaultValue fills this column in rows created by NewRow; rows loaded with nulls
            ' can still hold DBNull here.
            dcS512_Include = New System.Data.DataColumn("S512_Include", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_Include.DefaultValue = False
            MyBase.Columns.Add(dcS512_Include)
            dcS512_Riporto = New System.Data.DataColumn("S512_Riporto", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_Riporto.DefaultValue = False
            MyBase.Columns.Add(dcS512_Riporto)
            dcS512_Visible = New System.Data.DataColumn("S512_Visible", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_Visible.DefaultValue = False
            MyBase.Columns.Add(dcS512_Visible)
            dcS512_Caption = New System.Data.DataColumn("S512_Caption", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS512_Caption.MaxLength = 40
            MyBase.Columns.Add(dcS512_Caption)
            ' No DefaultValue: a new row holds DBNull here, which the row getter reports as 0. The
            ' setter also writes DBNull when given 0.
            dcS512_NumberDigits = New System.Data.DataColumn("S512_NumberDigits", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS512_NumberDigits)
            dcS512_DecimalDigits = New System.Data.DataColumn("S512_DecimalDigits", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS512_DecimalDigits)
            dcS512_ShowGroupSeparator = New System.Data.DataColumn("S512_ShowGroupSeparator", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_ShowGroupSeparator.DefaultValue = False
            MyBase.Columns.Add(dcS512_ShowGroupSeparator)
            dcS512_NegativeValue = New System.Data.DataColumn("S512_NegativeValue", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_NegativeValue.DefaultValue = False
            MyBase.Columns.Add(dcS512_NegativeValue)
            dcS512_Combo = New System.Data.DataColumn("S512_Combo", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_Combo.DefaultValue = False
            MyBase.Columns.Add(dcS512_Combo)
            dcS512_DateFormat = New System.Data.DataColumn("S512_DateFormat", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS512_DateFormat)
            dcS512_Format = New System.Data.DataColumn("S512_Format", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS512_Format.MaxLength = 100
            MyBase.Columns.Add(dcS512_Format)
            dcS512_VPosition = New System.Data.DataColumn("S512_VPosition", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS512_VPosition)
            dcS512_Chars = New System.Data.DataColumn("S512_Chars", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS512_Chars)
            dcS512_MaxLength = New System.Data.DataColumn("S512_MaxLength", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS512_MaxLength)
            dcS512_ColonnaDisplay = New System.Data.DataColumn("S512_ColonnaDisplay", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_ColonnaDisplay.DefaultValue = False
            MyBase.Columns.Add(dcS512_ColonnaDisplay)
            dcS512_GroupBy = New System.Data.DataColumn("S512_GroupBy", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS512_GroupBy.DefaultValue = False
            MyBase.Columns.Add(dcS512_GroupBy)
            dcS512_CustomFormat = New System.Data.DataColumn("S512_CustomFormat", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS512_CustomFormat.MaxLength = 50
            MyBase.Columns.Add(dcS512_CustomFormat)
            dcS512_AliasForColNameDuplicate = New System.Data.DataColumn("S512_AliasForColNameDuplicate", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS512_AliasForColNameDuplicate.MaxLength = 50
            MyBase.Columns.Add(dcS512_AliasForColNameDuplicate)

            ' The final True makes this constraint the table's primary key, which the Rows.Find
            ' call in FindByKey depends on. With EnforceConstraints on, adding a second row with
            ' the same five values throws a ConstraintException. Comparison follows the table's
            ' CaseSensitive setting, False by default, so "abc" and "ABC" in the same key column
            ' collide.
            Me.Constraints.Add(New System.Data.UniqueConstraint("UqcS512ColumnZoom", New System.Data.DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_TableName, dcPK_ColName}, True))
        End Sub
#End Region

        ''' <summary>
        ''' Each Column property returns the cached field set by InitClass or InitVars; the row
        ''' properties index through these accessors.
        ''' </summary>
        Public ReadOnly Property PK_IdentificatoZoomColumn() As System.Data.DataColumn
            Get
                Return dcPK_IdentificatoZoom
            End Get
        End Property
        Public ReadOnly Property PK_SubCodiceZoomColumn() As System.Data.DataColumn
            Get
                Return dcPK_SubCodiceZoom
            End Get
        End Property
        Public ReadOnly Property PK_SiglaUtenteColumn() As System.Data.DataColumn
            Get
                Return dcPK_SiglaUtente
            End Get
        End Property
        Public ReadOnly Property PK_TableNameColumn() As System.Data.DataColumn
            Get
                Return dcPK_TableName
            End Get
        End Property
        Public ReadOnly Property PK_ColNameColumn() As System.Data.DataColumn
            Get
                Return dcPK_ColName
            End Get
        End Property
        Public ReadOnly Property S512_IncludeColumn() As System.Data.DataColumn
            Get
                Return dcS512_Include
            End Get
        End Property
        Public ReadOnly Property S512_RiportoColumn() As System.Data.DataColumn
            Get
                Return dcS512_Riporto
            End Get
        End Property
        Public ReadOnly Property S512_VisibleColumn() As System.Data.DataColumn
            Get
                Return dcS512_Visible
            End Get
        End Property
        Public ReadOnly Property S512_CaptionColumn() As System.Data.DataColumn
            Get
                Return dcS512_Caption
            End Get
        End Property
        Public ReadOnly Property S512_NumberDigitsColumn() As System.Data.DataColumn
            Get
                Return dcS512_NumberDigits
            End Get
        End Property
        Public ReadOnly Property S512_DecimalDigitsColumn() As System.Data.DataColumn
            Get
                Return dcS512_DecimalDigits
            End Get
        End Property
        Public ReadOnly Property S512_ShowGroupSeparatorColumn() As System.Data.DataColumn
            Get
                Return dcS512_ShowGroupSeparator
            End Get
        End Property
        Public ReadOnly Property S512_NegativeValueColumn() As System.Data.DataColumn
            Get
                Return dcS512_NegativeValue
            End Get
        End Property
        Public ReadOnly Property S512_ComboColumn() As System.Data.DataColumn
            Get
                Return dcS512_Combo
            End Get
        End Property
        Public ReadOnly Property S512_DateFormatColumn() As System.Data.DataColumn
            Get
                Return dcS512_DateFormat
            End Get
        End Property
        Public ReadOnly Property S512_FormatColumn() As System.Data.DataColumn
            Get
                Return dcS512_Format
            End Get
        End Property
        Public ReadOnly Property S512_VPositionColumn() As System.Data.DataColumn
            Get
                Return dcS512_VPosition
            End Get
        End Property
        Public ReadOnly Property S512_CharsColumn() As System.Data.DataColumn
            Get
                Return dcS512_Chars
            End Get
        End Property
        Public ReadOnly Property S512_MaxLengthColumn() As System.Data.DataColumn
            Get
                Return dcS512_MaxLength
            End Get
        End Property
        Public ReadOnly Property S512_ColonnaDisplayColumn() As System.Data.DataColumn
            Get
                Return dcS512_ColonnaDisplay
            End Get
        End Property
        Public ReadOnly Property S512_GroupByColumn() As System.Data.DataColumn
            Get
                Return dcS512_GroupBy
            End Get
        End Property
        Public ReadOnly Property S512_CustomFormatColumn() As System.Data.DataColumn
            Get
                Return dcS512_CustomFormat
            End Get
        End Property
        Public ReadOnly Property S512_AliasForColNameDuplicateColumn() As System.Data.DataColumn
            Get
                Return dcS512_AliasForColNameDuplicate
            End Get
        End Property

        ''' <summary>
        ''' Equals Rows.Count, so rows marked Deleted are counted until AcceptChanges removes them.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' The index is zero-based into Rows, and an out-of-range index throws from the collection.
        ''' The CType holds because NewRowFromBuilder makes every row of this table an
        ''' S512ColumnZoomRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As S512ColumnZoomRow
            Get
                Return CType(Me.Rows(index), S512ColumnZoomRow)
            End Get
        End Property
        ''' <summary>
        ''' As with the DataSet, the base Clone copies only the schema and builds the column
        ''' collection itself, so InitVars rebinds the cached column fields by name on the copy.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As S512ColumnZoomDataTable = CType(MyBase.Clone, S512ColumnZoomDataTable)
            cln.InitVars()
            Return cln
        End Function
        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a typed row that is detached: it
        ''' carries the Boolean defaults but belongs to no collection until AddS512ColumnZoomRow.
        ''' Its key columns must be set before adding, because they reject DBNull.
        ''' </summary>
        Public Function NewS512ColumnZoomRow() As S512ColumnZoomRow
            Return CType(Me.NewRow, S512ColumnZoomRow)
        End Function
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once rather than marking it Deleted,
        ''' so no deleted row is left for later change tracking.
        ''' </summary>
        Public Sub RemoveS512ColumnZoomRow(ByVal row As S512ColumnZoomRow)
            Me.Rows.Remove(row)
        End Sub
        ''' <summary>
        ''' Adding checks constraints: a DBNull key column or a duplicate five-column key throws,
        ''' and the row is not added.
        ''' </summary>
        Public Sub AddS512ColumnZoomRow(ByVal row As S512ColumnZoomRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Yields rows as DataRow objects in collection order, including rows marked Deleted;
        ''' callers cast each one to S512ColumnZoomRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        ''' <summary>
        ''' The DataTable calls this whenever it creates a row, through NewRow or while loading,
        ''' which is why every row of this table is typed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New S512ColumnZoomRow(builder)
        End Function
        ''' <summary>
        ''' Reports the row type to the DataTable, which uses it when it builds typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S512ColumnZoomRow)
        End Function
        ''' <summary>
        ''' Arguments must follow the key's column order. Rows.Find returns Nothing when no row
        ''' matches and throws MissingPrimaryKeyException if the table has no primary key. Arguments
        ''' are not trimmed: stored keys were cut by the setters, so a 12-character user code never
        ''' matches a row, whose stored value holds at most 10.
        ''' </summary>
        Public Overloads Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_TableName As String, ByVal PK_ColName As String) As S512ColumnZoomRow
            Return CType(Me.Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_TableName, PK_ColName}), S512ColumnZoomRow)
        End Function
    End Class
#End Region
#Region " DataRow definition: S512ColumnZoom "
    ''' <summary>
    ''' Typed row: each property reads or writes one column through the table's cached DataColumn.
    ''' Getters catch only InvalidCastException, which is what casting DBNull to String, Boolean or
    ''' Integer raises, and return "", False or 0 instead. Other failures, such as reading a deleted
    ''' row, still throw.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S512ColumnZoomRow
        Inherits DataRow

        ''' <summary>
        ''' Cached from the owning table at construction; the cast holds because only
        ''' S512ColumnZoomDataTable creates these rows, through NewRowFromBuilder.
        ''' </summary>
        Private dtS512ColumnZoom As S512ColumnZoomDataTable
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            dtS512ColumnZoom = CType(Me.Table, S512ColumnZoomDataTable)
        End Sub
#Region " Proprieta'... "
        ''' <summary>
        ''' The setter cuts the value to the column's 40-character MaxLength, so a longer value is
        ''' stored shortened instead of throwing.
        ''' </summary>
        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.PK_IdentificatoZoomColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Left returns an empty string for Nothing, so key setters store "" and never trip
                ' the column's DBNull ban.
                Me(dtS512ColumnZoom.PK_IdentificatoZoomColumn) = Left(Value, 40)
            End Set
        End Property
        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.PK_SubCodiceZoomColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Example: "ABCDEFG" is stored as "ABCDE", so two inputs that differ only after
                ' the fifth character produce the same key and collide on add.
                Me(dtS512ColumnZoom.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property
        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.PK_SiglaUtenteColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Cut to 10 characters to match the column length; look-ups through FindByKey must
                ' pass values already within that length.
                Me(dtS512ColumnZoom.PK_SiglaUtenteColumn) = Left(Value, 10)
            End Set
        End Property
        Public Property PK_TableName() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.PK_TableNameColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Cut to 100 characters, the PK_TableName MaxLength.
                Me(dtS512ColumnZoom.PK_TableNameColumn) = Left(Value, 100)
            End Set
        End Property
        Public Property PK_ColName() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.PK_ColNameColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Cut to 200 characters, the PK_ColName MaxLength.
                Me(dtS512ColumnZoom.PK_ColNameColumn) = Left(Value, 200)
            End Set
        End Property
        ''' <summary>
        ''' Boolean setters store the value as given, with no DBNull mapping. The getter's False
        ''' fallback covers rows whose column holds DBNull, such as loaded data with nulls.
        ''' </summary>
        Public Property S512_Include() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_IncludeColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_IncludeColumn) = Value
            End Set
        End Property
        Public Property S512_Riporto() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_RiportoColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_RiportoColumn) = Value
            End Set
        End Property
        Public Property S512_Visible() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_VisibleColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_VisibleColumn) = Value
            End Set
        End Property
        ''' <summary>
        ''' Under VB string comparison Nothing = "" is True, so both Nothing and an empty string
        ''' clear the column to DBNull. The getter turns that back into "", keeping the round trip
        ''' stable.
        ''' </summary>
        Public Property S512_Caption() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_CaptionColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS512ColumnZoom.S512_CaptionColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_CaptionColumn) = Left(Value, 40)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Zero is written as DBNull and DBNull reads back as 0, so a stored 0 cannot be told apart
        ''' from no value. Setting 0 and reading gives 0, but the row itself holds DBNull.
        ''' </summary>
        Public Property S512_NumberDigits() As Integer
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_NumberDigitsColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtS512ColumnZoom.S512_NumberDigitsColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_NumberDigitsColumn) = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same zero-to-DBNull rule; negative values are stored unchanged.
        ''' </summary>
        Public Property S512_DecimalDigits() As Integer
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_DecimalDigitsColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtS512ColumnZoom.S512_DecimalDigitsColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_DecimalDigitsColumn) = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Like the other Boolean properties, both False and DBNull read back as False.
        ''' </summary>
        Public Property S512_ShowGroupSeparator() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_ShowGroupSeparatorColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_ShowGroupSeparatorColumn) = Value
            End Set
        End Property
        Public Property S512_NegativeValue() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_NegativeValueColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_NegativeValueColumn) = Value
            End Set
        End Property
        Public Property S512_Combo() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_ComboColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_ComboColumn) = Value
            End Set
        End Property
        ''' <summary>
        ''' Zero clears the column to DBNull; any other number, negative included, is stored as
        ''' given.
        ''' </summary>
        Public Property S512_DateFormat() As Integer
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_DateFormatColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtS512ColumnZoom.S512_DateFormatColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_DateFormatColumn) = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' An empty or Nothing value clears the column; otherwise the value is cut to 100
        ''' characters.
        ''' </summary>
        Public Property S512_Format() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_FormatColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS512ColumnZoom.S512_FormatColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_FormatColumn) = Left(Value, 100)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same zero-to-DBNull rule as the other integer properties.
        ''' </summary>
        Public Property S512_VPosition() As Integer
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_VPositionColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtS512ColumnZoom.S512_VPositionColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_VPositionColumn) = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same zero-to-DBNull rule; the stored number is not compared with any column length.
        ''' </summary>
        Public Property S512_Chars() As Integer
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_CharsColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtS512ColumnZoom.S512_CharsColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_CharsColumn) = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' This row property is separate from DataColumn.MaxLength: it stores a number, with 0
        ''' written as DBNull.
        ''' </summary>
        Public Property S512_MaxLength() As Integer
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_MaxLengthColumn), Integer)
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(dtS512ColumnZoom.S512_MaxLengthColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_MaxLengthColumn) = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Stored as given; DBNull reads back as False.
        ''' </summary>
        Public Property S512_ColonnaDisplay() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_ColonnaDisplayColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_ColonnaDisplayColumn) = Value
            End Set
        End Property
        Public Property S512_GroupBy() As Boolean
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_GroupByColumn), Boolean)
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS512ColumnZoom.S512_GroupByColumn) = Value
            End Set
        End Property
        ''' <summary>
        ''' Non-empty values longer than 50 characters are cut to 50, so a 60-character string keeps
        ''' its first 50.
        ''' </summary>
        Public Property S512_CustomFormat() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_CustomFormatColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS512ColumnZoom.S512_CustomFormatColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_CustomFormatColumn) = Left(Value, 50)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same rule as S512_CustomFormat: empty or Nothing becomes DBNull, and anything else is
        ''' cut to 50 characters.
        ''' </summary>
        Public Property S512_AliasForColNameDuplicate() As String
            Get
                Try
                    Return CType(Me(dtS512ColumnZoom.S512_AliasForColNameDuplicateColumn), String)
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS512ColumnZoom.S512_AliasForColNameDuplicateColumn) = System.Convert.DBNull
                Else
                    Me(dtS512ColumnZoom.S512_AliasForColNameDuplicateColumn) = Left(Value, 50)
                End If
            End Set
        End Property
#End Region
    End Class
#End Region
End Class
