' Defines a typed DataSet with three tables: layouts, bands, and per-band column settings. Bands
' and columns are linked on PK_Band, and band deletes and key changes cascade to the column rows.
' A new instance builds the whole schema in code through InitClass. The serialization constructor
' instead rebuilds the schema from the stored XML and then loads the rows. Both routes, and Clone,
' depend on the cached table, column and relation fields being rebound to the live objects, which
' is what the InitVars methods do by name. Each nested table class hands out its own typed row
' class, whose properties turn DBNull into an empty string, zero or False on read, and store empty
' strings and zero back as DBNull.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization
Imports System.Xml


Imports Bridator.Framework.Base.Serv_DefBase


''' <summary>
''' Serializable with the SerializationInfo constructor lets the dataset travel as an XML schema
''' plus its rows. DebuggerStepThrough makes the debugger step over its members, and each nested
''' class repeats the attribute for itself.
''' </summary>
<Serializable(), DebuggerStepThrough()> _
Public Class dsLyt
    Inherits DataSetBase


    ''' <summary>
    ''' Cached references returned by the public table properties. They must be reassigned whenever
    ''' the dataset's tables are replaced, as after deserialization or Clone, or the properties
    ''' would hand out tables the dataset no longer holds.
    ''' </summary>
    Private dtS530Layout As S530LayoutDataTable
    Private dtS531Band As S531BandDataTable
    Private dtS532Column As S532ColumnDataTable
    Private drlS531BandS532Column As DataRelation


    ''' <summary>
    ''' Builds an empty dataset with the full code-defined schema. InitClass assigns the cached
    ''' fields as it creates each object, so no InitVars call is needed on this path.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub


    ''' <summary>
    ''' Deserialization path. When the payload carries a schema, the tables are recreated from it
    ''' rather than from InitClass, so the result follows the stored structure, including any column
    ''' the stored schema lists beyond those InitClass defines.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New()


        ' Read XML Schema
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' A Nothing schema falls back to the code-built schema in the Else branch.
        If Not strSchema Is Nothing Then
            ' The schema is read into a scratch DataSet first. It holds structure only and no
            ' rows, so the Merge below moves only tables, columns, keys and relations.
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not ds.Tables("S530Layout") Is Nothing Then
                ' The copy constructor of a typed table does not call InitClass. Bridator columns, keys
                ' and MaxLength values all come from the schema merged in below.
                Me.Tables.Add(New S530LayoutDataTable(ds.Tables("S530Layout")))
            End If
            ' Each typed table is added only when the schema names it. A schema without one leaves
            ' that table absent, and InitVars then leaves its field and public property Nothing.
            If Not ds.Tables("S531Band") Is Nothing Then
                Me.Tables.Add(New S531BandDataTable(ds.Tables("S531Band")))
            End If
            If Not ds.Tables("S532Column") Is Nothing Then
                Me.Tables.Add(New S532ColumnDataTable(ds.Tables("S532Column")))
            End If
            ' The name and enforcement flag come from the stored schema, not from the values
            ' InitClass would set.
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging a row-free dataset with MissingSchemaAction.Add fills the still-empty typed
            ' tables with every column, unique key, foreign key and relation the schema describes.
            ' That includes the primary keys FindByKey needs for Rows.Find.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs only after Merge, because the columns and the relation it looks up by name
            ' exist only from this point on.
            Me.InitVars()
        Else
            ' Without a schema, the rows read next must fit the code-built columns and keys.
            InitClass()
        End If
        ' Rows are loaded last, once the tables and constraints that receive them are in place.
        Me.GetSerializationData(info, context)
    End Sub


    ''' <summary>
    ''' Looks up every cached table, column and relation again by name. A name that is missing
    ''' leaves bridator field Nothing, so any rename in InitClass must be repeated here.
    ''' </summary>
    Friend Sub InitVars()
        ' A table that is not in the collection gives Nothing. The Is Nothing checks keep InitVars
        ' from calling into a table that is not there.
        Me.dtS530Layout = CType(Me.Tables("S530Layout"), S530LayoutDataTable)
        If Not Me.dtS530Layout Is Nothing Then
            Me.dtS530Layout.InitVars()
        End If
        Me.dtS531Band = CType(Me.Tables("S531Band"), S531BandDataTable)
        If Not Me.dtS531Band Is Nothing Then
            Me.dtS531Band.InitVars()
        End If
        ' Same lookup for the column table. Its own InitVars rebinds the thirty-one column fields
        ' the row properties use.
        Me.dtS532Column = CType(Me.Tables("S532Column"), S532ColumnDataTable)
        If Not Me.dtS532Column Is Nothing Then
            Me.dtS532Column.InitVars()
        End If


        ' Gives Nothing when no relation has this name. GetS532ColumnRows and S531BandRowParent
        ' look up the same name through the tables, so they would fail in that case as well.
        Me.drlS531BandS532Column = Me.Relations("S531BandS532Column")
    End Sub


    Private Sub InitClass()
        ' Name and enforcement set here apply only to instances built in code; deserialized
        ' instances take both from the stored schema.
        Me.DataSetName = "dsLyt"
        ' With enforcement on, the unique keys and the foreign key below are checked on every add
        ' and key change, not deferred.
        Me.EnforceConstraints = True
        ' Each table constructor runs its own InitClass, so the columns and primary keys exist
        ' before the foreign key below refers to PK_BandColumn on both tables.
        Me.dtS530Layout = New S530LayoutDataTable()
        Me.Tables.Add(Me.dtS530Layout)
        Me.dtS531Band = New S531BandDataTable()
        Me.Tables.Add(Me.dtS531Band)
        Me.dtS532Column = New S532ColumnDataTable()
        Me.Tables.Add(Me.dtS532Column)

        Dim fkS531BandS532Column As ForeignKeyConstraint
        ' The foreign key pairs the band table's PK_Band with the column table's PK_Band. While
        ' enforcement is on, a column row can be added only when some band already carries the
        ' same PK_Band value.
        fkS531BandS532Column = New ForeignKeyConstraint("S531BandS532Column", New DataColumn() {Me.S531Band.PK_BandColumn}, New DataColumn() {Me.S532Column.PK_BandColumn})
        ' The constraint belongs to the child table's collection. Its accept, delete and update
        ' rules are set after it has been added.
        CType(Me.dtS532Column.Constraints, ConstraintCollection).Add(fkS531BandS532Column)
        ' AcceptChanges or RejectChanges on a band does not cascade to bridator column rows. Each table
        ' keeps bridator own change state.
        fkS531BandS532Column.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Deleting a band deletes every column row that carries bridator PK_Band.
        fkS531BandS532Column.DeleteRule = System.Data.Rule.Cascade
        ' Changing a band's PK_Band rewrites PK_Band in bridator column rows. They stay linked instead
        ' of breaking the constraint.
        fkS531BandS532Column.UpdateRule = System.Data.Rule.Cascade


        ' The relation uses the same name and the same two columns as the constraint. The row
        ' classes find it by this name for child and parent navigation, so any rename must be made
        ' in both places and in InitVars.
        Me.drlS531BandS532Column = New DataRelation("S531BandS532Column", New DataColumn() {Me.S531Band.PK_BandColumn}, New DataColumn() {Me.S532Column.PK_BandColumn})
        Me.Relations.Add(Me.drlS531BandS532Column)
    End Sub


    ''' <summary>
    ''' Returning False tells design-time code serialization not to persist the Tables collection,
    ''' because the constructors recreate it.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Same for Relations: InitClass or the stored schema recreates the single relation.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Finds a table by its exact runtime type. The Is comparison matches only that type and not a
    ''' subclass, and the first match in collection order wins. For example,
    ''' GetType(S531BandDataTable) returns the band table, and a type that no table has gives
    ''' Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim tbl As Data.DataTable


        For Each tbl In Me.Tables
            If tbl.GetType Is objtype Then
                ' Option Strict Off lets this DataTable be returned as DataTableBase without an
                ' explicit cast. The conversion holds for the three typed tables, which all derive
                ' from DataTableBase.
                Return tbl
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the cached field, which is Nothing after deserializing a schema that lacks this
    ''' table.
    ''' </summary>
    Public ReadOnly Property S530Layout() As S530LayoutDataTable
        Get
            Return Me.dtS530Layout
        End Get
    End Property


    Public ReadOnly Property S531Band() As S531BandDataTable
        Get
            Return Me.dtS531Band
        End Get
    End Property


    Public ReadOnly Property S532Column() As S532ColumnDataTable
        Get
            Return Me.dtS532Column
        End Get
    End Property


    ''' <summary>
    ''' The base Clone copies structure without rows. InitVars then points the clone's cached
    ''' fields, found by name, at the tables and relation the clone actually contains.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsLyt
        cln = CType(MyBase.Clone, dsLyt)
        cln.InitVars()
        Return cln
    End Function


    ''' <summary>
    ''' Typed table for layout rows keyed by PK_Layout. NewRowFromBuilder and GetRowType make each
    ''' row it creates an S530LayoutRow, which the casts in Item, NewS530LayoutRow and FindByKey
    ''' rely on.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S530LayoutDataTable
        Inherits DataTableBase
        Implements IEnumerable


        ''' <summary>
        ''' Column references read by each S530LayoutRow property. They are set in InitClass for
        ''' code-built tables and in InitVars for tables whose columns were created elsewhere.
        ''' </summary>
        Private dcPK_Layout As DataColumn
        Private dcS530_ViewStyle As DataColumn
        Private dcS530_ViewStyleBand As DataColumn
        Private dcS530_ColSizing As DataColumn


        ''' <summary>
        ''' InitClass runs before the DataTableBase properties are set. The three tables share the
        ''' database, schema and ProgramNs values and differ only in OrdineAggiornamento: 0 here, 1
        ''' for bands, 2 for columns.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S530Layout")
            Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub


        ''' <summary>
        ''' Takes only the name of the given table, not its columns, so this table stays empty until
        ''' the dataset merges the schema in. It repeats the base property assignments because it
        ''' does not chain to the parameterless constructor.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub


        ''' <summary>
        ''' Rebinds each column field by name after columns were created outside InitClass, as by
        ''' Merge or Clone. A name missing from the table leaves its field Nothing, and the matching
        ''' row property then fails when it indexes the row with it.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_Layout = MyBase.Columns("PK_Layout")
            Me.dcS530_ViewStyle = MyBase.Columns("S530_ViewStyle")
            Me.dcS530_ViewStyleBand = MyBase.Columns("S530_ViewStyleBand")
            Me.dcS530_ColSizing = MyBase.Columns("S530_ColSizing")
        End Sub


        Private Sub InitClass()
            ' PK_Layout is required and limited to 40 characters, and the row setter cuts values
            ' to the same length.
            Me.dcPK_Layout = New DataColumn("PK_Layout", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Layout.MaxLength = 40
            Me.dcPK_Layout.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Layout)

            ' No default value, so a new row holds DBNull in this column until set, and the row
            ' property reads that as 0.
            Me.dcS530_ViewStyle = New DataColumn("S530_ViewStyle", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS530_ViewStyle)

            ' String limits of 20 here and below match the Left calls in the row setters.
            Me.dcS530_ViewStyleBand = New DataColumn("S530_ViewStyleBand", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS530_ViewStyleBand.MaxLength = 20
            MyBase.Columns.Add(Me.dcS530_ViewStyleBand)

            Me.dcS530_ColSizing = New DataColumn("S530_ColSizing", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS530_ColSizing.MaxLength = 20
            MyBase.Columns.Add(Me.dcS530_ColSizing)

            ' The True argument makes this unique constraint the table's primary key, which
            ' Rows.Find in FindByKey depends on.
            Dim pk(0) As DataColumn
            pk(0) = Me.dcPK_Layout
            CType(MyBase.Constraints, ConstraintCollection).Add( _
                New UniqueConstraint("UqcS530Layout", pk, True))
        End Sub


        Public ReadOnly Property PK_LayoutColumn() As DataColumn
            Get
                Return dcPK_Layout
            End Get
        End Property


        Public ReadOnly Property S530_ViewStyleColumn() As DataColumn
            Get
                Return dcS530_ViewStyle
            End Get
        End Property


        Public ReadOnly Property S530_ViewStyleBandColumn() As DataColumn
            Get
                Return dcS530_ViewStyleBand
            End Get
        End Property


        Public ReadOnly Property S530_ColSizingColumn() As DataColumn
            Get
                Return dcS530_ColSizing
            End Get
        End Property


        ''' <summary>
        ''' Counts every row in the collection, including rows marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' The cast holds because this table creates only S530LayoutRow objects. An index outside 0
        ''' to Count minus one throws from the underlying collection.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As S530LayoutRow
            Get
                Return CType(MyBase.Rows(index), S530LayoutRow)
            End Get
        End Property


        ''' <summary>
        ''' Clones structure without rows. InitVars makes the clone's cached fields refer to the
        ''' clone's own columns, found by name.
        ''' </summary>
        Public Overrides Function Clone() As Data.DataTable
            Dim cln As S530LayoutDataTable
            cln = CType(MyBase.Clone, S530LayoutDataTable)
            cln.InitVars()
            Return cln
        End Function


        ''' <summary>
        ''' Returns a detached row with column defaults applied. It becomes part of the table only
        ''' through AddS530LayoutRow.
        ''' </summary>
        Public Function NewS530LayoutRow() As S530LayoutRow
            Return CType(MyBase.NewRow, S530LayoutRow)
        End Function


        ''' <summary>
        ''' Rows.Remove deletes the row and drops it at once, so no Deleted row is left behind for a
        ''' later change pass to find.
        ''' </summary>
        Public Sub RemoveS530LayoutRow(ByVal row As S530LayoutRow)
            MyBase.Rows.Remove(row)
        End Sub


        ''' <summary>
        ''' Adding checks the primary key: a row with no PK_Layout raises a null error, and a
        ''' repeated key raises a constraint error.
        ''' </summary>
        Public Sub AddS530LayoutRow(ByVal row As S530LayoutRow)
            MyBase.Rows.Add(row)
        End Sub


        ''' <summary>
        ''' Enumerates the base Rows collection. Rows marked deleted are included, and reading their
        ''' properties throws DeletedRowInaccessibleException, which the getters do not catch.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function


        ''' <summary>
        ''' Called by DataTable whenever it creates a row for this table, so every row here,
        ''' including new and loaded ones, is an S530LayoutRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S530LayoutRow(builder)
        End Function


        ''' <summary>
        ''' Reports the typed row class, so arrays of rows that DataTable builds for this table use
        ''' S530LayoutRow as their element type.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S530LayoutRow)
        End Function


        ''' <summary>
        ''' Gives Nothing when no row has the key. The setter truncates keys to 40 characters on
        ''' write but this lookup does not, so a longer search value never matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Layout As String) As S530LayoutRow
            Return CType(MyBase.Rows.Find(New Object() {PK_Layout}), S530LayoutRow)
        End Function
    End Class


    ''' <summary>
    ''' Typed row over S530LayoutDataTable. Each getter catches the InvalidCastException that CType
    ''' raises on DBNull and returns a blank value instead, and each optional setter stores a blank
    ''' value as DBNull, so blanks round-trip either way.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S530LayoutRow
        Inherits DataRow


        ''' <summary>
        ''' Owning table, fixed at construction. Each property reaches its column through this
        ''' field.
        ''' </summary>
        Private dtS530Layout As S530LayoutDataTable


        ''' <summary>
        ''' Caches the owning typed table so that every property can reach bridator column objects.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS530Layout = CType(Me.Table, S530LayoutDataTable)
        End Sub


        ''' <summary>
        ''' Once the row is in the table the column cannot hold DBNull, so the Catch serves a
        ''' detached new row whose key is still unset; such a row reads as an empty string.
        ''' </summary>
        Public Property PK_Layout() As String
            Get
                Try
                    Return CType(Me(Me.dtS530Layout.PK_LayoutColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Keys longer than 40 characters are cut. Two keys alike in their first 40
                ' characters then become equal, and adding the second row fails the unique key.
                ' Unlike the optional string setters, an empty value is stored as is, not as
                ' DBNull.
                Me(Me.dtS530Layout.PK_LayoutColumn) = Left(Value, 40)
            End Set
        End Property


        ''' <summary>
        ''' DBNull in this column makes CType throw, and the Catch turns that into 0.
        ''' </summary>
        Public Property S530_ViewStyle() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS530Layout.S530_ViewStyleColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Zero and DBNull are one state here: setting 0 stores DBNull and reading gives 0
                ' again, while setting 3 stores and returns 3.
                If Value = 0 Then
                    Me(Me.dtS530Layout.S530_ViewStyleColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS530Layout.S530_ViewStyleColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' An unset band style reads as an empty string, the same value the setter turns into
        ''' DBNull.
        ''' </summary>
        Public Property S530_ViewStyleBand() As String
            Get
                Try
                    Return CType(Me(Me.dtS530Layout.S530_ViewStyleBandColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Nothing compares equal to an empty string in Visual Basic, so both are stored as
                ' DBNull.
                If Value = "" Then
                    Me(Me.dtS530Layout.S530_ViewStyleBandColumn) = System.Convert.DBNull
                Else
                    ' A longer value keeps only bridator first 20 characters. A 25-character value
                    ' loses bridator last 5.
                    Me(Me.dtS530Layout.S530_ViewStyleBandColumn) = Left(Value, 20)
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same blank-to-DBNull rule and 20-character limit as S530_ViewStyleBand: a 30-character
        ''' value keeps its first 20.
        ''' </summary>
        Public Property S530_ColSizing() As String
            Get
                Try
                    Return CType(Me(Me.dtS530Layout.S530_ColSizingColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS530Layout.S530_ColSizingColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS530Layout.S530_ColSizingColumn) = Left(Value, 20)
                End If
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Band table. Bridator PK_Band is the parent key that column rows refer to.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S531BandDataTable
        Inherits DataTableBase
        Implements IEnumerable


        ''' <summary>
        ''' Column references for the band table, bound in InitClass or InitVars and read by every
        ''' S531BandRow property.
        ''' </summary>
        Private dcPK_Band As DataColumn
        Private dcS531_CardView As DataColumn
        Private dcS531_Hline As DataColumn
        Private dcS531_Hvisible As DataColumn
        Private dcS531_MRowsIns As DataColumn
        Private dcS531_CardWidth As DataColumn


        ''' <summary>
        ''' As in the layout table, InitClass defines the columns and primary key before the
        ''' DataTableBase properties are set.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S531Band")
            Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 1
            Me.ProgramNs = "Framework"
        End Sub


        ''' <summary>
        ''' Only the name is taken from the given table. Columns, the PK_Band key and the relation
        ''' arrive later from the schema merge in the dataset's deserialization constructor.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 1
            Me.ProgramNs = "Framework"
        End Sub


        ''' <summary>
        ''' Rebinds the six band column fields by name. A missing PK_Band column would also leave
        ''' the dataset's relation without its parent column.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_Band = MyBase.Columns("PK_Band")
            Me.dcS531_CardView = MyBase.Columns("S531_CardView")
            Me.dcS531_Hline = MyBase.Columns("S531_Hline")
            Me.dcS531_Hvisible = MyBase.Columns("S531_Hvisible")
            Me.dcS531_MRowsIns = MyBase.Columns("S531_MRowsIns")
            Me.dcS531_CardWidth = MyBase.Columns("S531_CardWidth")
        End Sub


        Private Sub InitClass()
            Me.dcPK_Band = New DataColumn("PK_Band", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' PK_Band is required and holds up to 100 characters. The column table's PK_Band uses
            ' the same limit, so any band key fits in its column rows.
            Me.dcPK_Band.MaxLength = 100
            Me.dcPK_Band.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Band)

            Me.dcS531_CardView = New DataColumn("S531_CardView", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' Boolean columns default to False, so a new band reads False without a value being
            ' set. The integer columns have no default and read as 0 from DBNull.
            Me.dcS531_CardView.DefaultValue = False
            MyBase.Columns.Add(Me.dcS531_CardView)

            Me.dcS531_Hline = New DataColumn("S531_Hline", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS531_Hline)

            Me.dcS531_Hvisible = New DataColumn("S531_Hvisible", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS531_Hvisible.DefaultValue = False
            MyBase.Columns.Add(Me.dcS531_Hvisible)

            Me.dcS531_MRowsIns = New DataColumn("S531_MRowsIns", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS531_MRowsIns)

            Me.dcS531_CardWidth = New DataColumn("S531_CardWidth", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS531_CardWidth)

            Dim pk(0) As DataColumn
            pk(0) = Me.dcPK_Band
            ' Primary key on PK_Band alone. It is the parent key of the cascading link defined in
            ' the dataset's InitClass.
            CType(MyBase.Constraints, ConstraintCollection).Add( _
                New UniqueConstraint("UqcS531Band", pk, True))
        End Sub


        Public ReadOnly Property PK_BandColumn() As DataColumn
            Get
                Return dcPK_Band
            End Get
        End Property


        Public ReadOnly Property S531_CardViewColumn() As DataColumn
            Get
                Return dcS531_CardView
            End Get
        End Property


        Public ReadOnly Property S531_HlineColumn() As DataColumn
            Get
                Return dcS531_Hline
            End Get
        End Property


        Public ReadOnly Property S531_HvisibleColumn() As DataColumn
            Get
                Return dcS531_Hvisible
            End Get
        End Property


        Public ReadOnly Property S531_MRowsInsColumn() As DataColumn
            Get
                Return dcS531_MRowsIns
            End Get
        End Property


        Public ReadOnly Property S531_CardWidthColumn() As DataColumn
            Get
                Return dcS531_CardWidth
            End Get
        End Property


        ''' <summary>
        ''' Includes bands marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes each band row an S531BandRow.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As S531BandRow
            Get
                Return CType(MyBase.Rows(index), S531BandRow)
            End Get
        End Property


        ''' <summary>
        ''' After the base Clone, InitVars binds the clone's six column fields by name.
        ''' </summary>
        Public Overrides Function Clone() As Data.DataTable
            Dim cln As S531BandDataTable
            cln = CType(MyBase.Clone, S531BandDataTable)
            cln.InitVars()
            Return cln
        End Function


        ''' <summary>
        ''' A new band is detached. Column rows naming its PK_Band fail the foreign key until the
        ''' band has been added with AddS531BandRow.
        ''' </summary>
        Public Function NewS531BandRow() As S531BandRow
            Return CType(MyBase.NewRow, S531BandRow)
        End Function


        ''' <summary>
        ''' Bridator column rows are deleted through the cascade delete rule.
        ''' </summary>
        Public Sub RemoveS531BandRow(ByVal row As S531BandRow)
            MyBase.Rows.Remove(row)
        End Sub


        ''' <summary>
        ''' A second band with the same PK_Band fails the primary key under EnforceConstraints.
        ''' </summary>
        Public Sub AddS531BandRow(ByVal row As S531BandRow)
            MyBase.Rows.Add(row)
        End Sub


        ''' <summary>
        ''' Deleted bands are still enumerated until their changes are accepted.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function


        ''' <summary>
        ''' Makes each band row an S531BandRow, so the casts in Item and FindByKey hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S531BandRow(builder)
        End Function


        ''' <summary>
        ''' Gives DataTable the typed row class for arrays it builds for this table.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S531BandRow)
        End Function


        ''' <summary>
        ''' Gives Nothing when no band has the key. Search with at most 100 characters, the most the
        ''' PK_Band setter stores.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Band As String) As S531BandRow
            Return CType(MyBase.Rows.Find(New Object() {PK_Band}), S531BandRow)
        End Function
    End Class


    ''' <summary>
    ''' Typed band row. Its setters follow the same DBNull rules as the layout row, and
    ''' GetS532ColumnRows reaches its column rows through the named relation.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S531BandRow
        Inherits DataRow


        Private dtS531Band As S531BandDataTable


        ''' <summary>
        ''' Caches the owning band table so each property can reach its column objects. The cast
        ''' holds because only S531BandDataTable builds these rows.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS531Band = CType(Me.Table, S531BandDataTable)
        End Sub


        ''' <summary>
        ''' Reads an empty string when the key is still DBNull on a detached new band.
        ''' </summary>
        Public Property PK_Band() As String
            Get
                Try
                    Return CType(Me(Me.dtS531Band.PK_BandColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Renaming an attached band cascades the new value to bridator column rows.
                Me(Me.dtS531Band.PK_BandColumn) = Left(Value, 100)
            End Set
        End Property


        ''' <summary>
        ''' Booleans are stored as given, so False is kept as False and not as DBNull. The False
        ''' fallback in the getter covers a DBNull written into the column by other code.
        ''' </summary>
        Public Property S531_CardView() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_CardViewColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS531Band.S531_CardViewColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Zero means unset: setting 0 stores DBNull, and reading DBNull gives 0 again.
        ''' </summary>
        Public Property S531_Hline() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_HlineColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS531Band.S531_HlineColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS531Band.S531_HlineColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same Boolean handling as S531_CardView, with False as the column default.
        ''' </summary>
        Public Property S531_Hvisible() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_HvisibleColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS531Band.S531_HvisibleColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Setting 7 stores and returns 7, while setting 0 stores DBNull and still reads back as 0.
        ''' </summary>
        Public Property S531_MRowsIns() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_MRowsInsColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS531Band.S531_MRowsInsColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS531Band.S531_MRowsInsColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same zero-to-DBNull rule as the other integer band properties.
        ''' </summary>
        Public Property S531_CardWidth() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_CardWidthColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS531Band.S531_CardWidthColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS531Band.S531_CardWidthColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Returns the column rows whose PK_Band equals this band's, or an empty array when there
        ''' are none. The array cast holds because the column table's GetRowType makes GetChildRows
        ''' build an S532ColumnRow array.
        ''' </summary>
        Public Function GetS532ColumnRows() As S532ColumnRow()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("S531BandS532Column")), S532ColumnRow())
        End Function
    End Class


    ''' <summary>
    ''' Typed table of column settings keyed by the pair PK_Band and PK_Col. It is the child side of
    ''' the band relation: each row must name an existing band, and band deletes and key changes
    ''' cascade into it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S532ColumnDataTable
        Inherits DataTableBase
        Implements IEnumerable


        ''' <summary>
        ''' Cached references to the thirty-one columns, bound in InitClass or InitVars and read by
        ''' each S532ColumnRow property.
        ''' </summary>
        Private dcPK_Band As DataColumn
        Private dcPK_Col As DataColumn
        Private dcS532_Hidden As DataColumn
        Private dcS532_Caption As DataColumn
        Private dcS532_Position As DataColumn
        Private dcS532_ColSystem As DataColumn
        Private dcS532_Combo As DataColumn
        Private dcS532_Appearance As DataColumn
        Private dcS532_Format As DataColumn
        Private dcS532_NumInt As DataColumn
        Private dcS532_NumDec As DataColumn
        Private dcS532_Negative As DataColumn
        Private dcS532_MaxLen As DataColumn
        Private dcS532_Display As DataColumn
        Private dcS532_Calculated As DataColumn
        Private dcS532_ReadOnly As DataColumn
        Private dcS532_Enabled As DataColumn
        Private dcS532_Zoom As DataColumn
        Private dcS532_DClosed As DataColumn
        Private dcS532_DOpen As DataColumn
        Private dcS532_AChars As DataColumn
        Private dcS532_UpCase As DataColumn
        Private dcS532_SGSeparator As DataColumn
        Private dcS532_US As DataColumn
        Private dcS532_FixedCol As DataColumn
        Private dcS532_IdValidate As DataColumn
        Private dcS532_IdDisable As DataColumn
        Private dcS532_SND00 As DataColumn
        Private dcS532_Width As DataColumn
        Private dcS532_DateType As DataColumn
        Private dcS532_FormatDate As DataColumn


        ''' <summary>
        ''' InitClass runs first; OrdineAggiornamento is 2, one above the band table's value.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S532Column")
            Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 2
            Me.ProgramNs = "Framework"
        End Sub


        ''' <summary>
        ''' Builds an empty named table. The columns and the composite key come from the dataset's
        ''' schema merge, followed by the dataset's InitVars call.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 2
            Me.ProgramNs = "Framework"
        End Sub


        ''' <summary>
        ''' Rebinds every column field by name. A column added to InitClass also needs a line here,
        ''' or its row property indexes with Nothing after deserialization or Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_Band = MyBase.Columns("PK_Band")
            Me.dcPK_Col = MyBase.Columns("PK_Col")
            Me.dcS532_Hidden = MyBase.Columns("S532_Hidden")
            Me.dcS532_Caption = MyBase.Columns("S532_Caption")
            Me.dcS532_Position = MyBase.Columns("S532_Position")
            Me.dcS532_ColSystem = MyBase.Columns("S532_ColSystem")
            Me.dcS532_Combo = MyBase.Columns("S532_Combo")
            Me.dcS532_Appearance = MyBase.Columns("S532_Appearance")
            Me.dcS532_Format = MyBase.Columns("S532_Format")
            Me.dcS532_NumInt = MyBase.Columns("S532_NumInt")
            Me.dcS532_NumDec = MyBase.Columns("S532_NumDec")
            Me.dcS532_Negative = MyBase.Columns("S532_Negative")
            Me.dcS532_MaxLen = MyBase.Columns("S532_MaxLen")
            Me.dcS532_Display = MyBase.Columns("S532_Display")
            Me.dcS532_Calculated = MyBase.Columns("S532_Calculated")
            Me.dcS532_ReadOnly = MyBase.Columns("S532_ReadOnly")
            Me.dcS532_Enabled = MyBase.Columns("S532_Enabled")
            Me.dcS532_Zoom = MyBase.Columns("S532_Zoom")
            Me.dcS532_DClosed = MyBase.Columns("S532_DClosed")
            Me.dcS532_DOpen = MyBase.Columns("S532_DOpen")
            Me.dcS532_AChars = MyBase.Columns("S532_AChars")
            Me.dcS532_UpCase = MyBase.Columns("S532_UpCase")
            Me.dcS532_SGSeparator = MyBase.Columns("S532_SGSeparator")
            Me.dcS532_US = MyBase.Columns("S532_US")
            Me.dcS532_FixedCol = MyBase.Columns("S532_FixedCol")
            Me.dcS532_IdValidate = MyBase.Columns("S532_IdValidate")
            Me.dcS532_IdDisable = MyBase.Columns("S532_IdDisable")
            Me.dcS532_SND00 = MyBase.Columns("S532_SND00")
            Me.dcS532_Width = MyBase.Columns("S532_Width")
            Me.dcS532_DateType = MyBase.Columns("S532_DateType")
            Me.dcS532_FormatDate = MyBase.Columns("S532_FormatDate")
        End Sub


        Private Sub InitClass()
            ' Child side of the band foreign key, with the same 100-character limit as the band
            ' key.
            Me.dcPK_Band = New DataColumn("PK_Band", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Band.MaxLength = 100
            Me.dcPK_Band.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Band)

            ' PK_Col allows 200 characters and, with PK_Band, forms the key, so the same PK_Col
            ' may appear under different bands but only once within a band.
            Me.dcPK_Col = New DataColumn("PK_Col", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Col.MaxLength = 200
            Me.dcPK_Col.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Col)

            ' Each Boolean column in this table defaults to False, so a new row reads False for
            ' all of them before anything is set.
            Me.dcS532_Hidden = New DataColumn("S532_Hidden", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Hidden.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Hidden)

            Me.dcS532_Caption = New DataColumn("S532_Caption", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Caption.MaxLength = 40
            MyBase.Columns.Add(Me.dcS532_Caption)

            ' Integer columns have no default. A new row holds DBNull in them, which the row
            ' properties read as 0.
            Me.dcS532_Position = New DataColumn("S532_Position", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_Position)

            Me.dcS532_ColSystem = New DataColumn("S532_ColSystem", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_ColSystem.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_ColSystem)

            Me.dcS532_Combo = New DataColumn("S532_Combo", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Combo.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Combo)

            Me.dcS532_Appearance = New DataColumn("S532_Appearance", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Appearance.MaxLength = 40
            MyBase.Columns.Add(Me.dcS532_Appearance)

            Me.dcS532_Format = New DataColumn("S532_Format", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Format.MaxLength = 40
            MyBase.Columns.Add(Me.dcS532_Format)

            Me.dcS532_NumInt = New DataColumn("S532_NumInt", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_NumInt)

            Me.dcS532_NumDec = New DataColumn("S532_NumDec", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_NumDec)

            Me.dcS532_Negative = New DataColumn("S532_Negative", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Negative.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Negative)

            Me.dcS532_MaxLen = New DataColumn("S532_MaxLen", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_MaxLen)

            Me.dcS532_Display = New DataColumn("S532_Display", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Display.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Display)

            Me.dcS532_Calculated = New DataColumn("S532_Calculated", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Calculated.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Calculated)

            Me.dcS532_ReadOnly = New DataColumn("S532_ReadOnly", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_ReadOnly.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_ReadOnly)

            Me.dcS532_Enabled = New DataColumn("S532_Enabled", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Enabled.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Enabled)

            Me.dcS532_Zoom = New DataColumn("S532_Zoom", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_Zoom.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_Zoom)

            Me.dcS532_DClosed = New DataColumn("S532_DClosed", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_DClosed)

            Me.dcS532_DOpen = New DataColumn("S532_DOpen", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_DOpen)

            Me.dcS532_AChars = New DataColumn("S532_AChars", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_AChars)

            Me.dcS532_UpCase = New DataColumn("S532_UpCase", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_UpCase.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_UpCase)

            Me.dcS532_SGSeparator = New DataColumn("S532_SGSeparator", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_SGSeparator.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_SGSeparator)

            Me.dcS532_US = New DataColumn("S532_US", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_US)

            Me.dcS532_FixedCol = New DataColumn("S532_FixedCol", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_FixedCol.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_FixedCol)

            ' The 40-character limit on the string columns matches the Left calls in their
            ' setters.
            Me.dcS532_IdValidate = New DataColumn("S532_IdValidate", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS532_IdValidate.MaxLength = 40
            MyBase.Columns.Add(Me.dcS532_IdValidate)

            Me.dcS532_IdDisable = New DataColumn("S532_IdDisable", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS532_IdDisable.MaxLength = 40
            MyBase.Columns.Add(Me.dcS532_IdDisable)

            Me.dcS532_SND00 = New DataColumn("S532_SND00", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS532_SND00.DefaultValue = False
            MyBase.Columns.Add(Me.dcS532_SND00)

            Me.dcS532_Width = New DataColumn("S532_Width", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_Width)

            Me.dcS532_DateType = New DataColumn("S532_DateType", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS532_DateType.MaxLength = 40
            MyBase.Columns.Add(Me.dcS532_DateType)

            Me.dcS532_FormatDate = New DataColumn("S532_FormatDate", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS532_FormatDate)

            ' Composite primary key in the order PK_Band, PK_Col. FindByKey passes its values in
            ' the same order.
            Dim pk(1) As DataColumn
            pk(0) = Me.dcPK_Band
            pk(1) = Me.dcPK_Col
            CType(MyBase.Constraints, ConstraintCollection).Add( _
                New UniqueConstraint("UqcS532Column", pk, True))
        End Sub


        Public ReadOnly Property PK_BandColumn() As DataColumn
            Get
                Return dcPK_Band
            End Get
        End Property


        Public ReadOnly Property PK_ColColumn() As DataColumn
            Get
                Return dcPK_Col
            End Get
        End Property


        Public ReadOnly Property S532_HiddenColumn() As DataColumn
            Get
                Return dcS532_Hidden
            End Get
        End Property


        Public ReadOnly Property S532_CaptionColumn() As DataColumn
            Get
                Return dcS532_Caption
            End Get
        End Property


        Public ReadOnly Property S532_PositionColumn() As DataColumn
            Get
                Return dcS532_Position
            End Get
        End Property


        Public ReadOnly Property S532_ColSystemColumn() As DataColumn
            Get
                Return dcS532_ColSystem
            End Get
        End Property


        Public ReadOnly Property S532_ComboColumn() As DataColumn
            Get
                Return dcS532_Combo
            End Get
        End Property


        Public ReadOnly Property S532_AppearanceColumn() As DataColumn
            Get
                Return dcS532_Appearance
            End Get
        End Property


        Public ReadOnly Property S532_FormatColumn() As DataColumn
            Get
                Return dcS532_Format
            End Get
        End Property


        Public ReadOnly Property S532_NumIntColumn() As DataColumn
            Get
                Return dcS532_NumInt
            End Get
        End Property


        Public ReadOnly Property S532_NumDecColumn() As DataColumn
            Get
                Return dcS532_NumDec
            End Get
        End Property


        Public ReadOnly Property S532_NegativeColumn() As DataColumn
            Get
                Return dcS532_Negative
            End Get
        End Property


        Public ReadOnly Property S532_MaxLenColumn() As DataColumn
            Get
                Return dcS532_MaxLen
            End Get
        End Property


        Public ReadOnly Property S532_DisplayColumn() As DataColumn
            Get
                Return dcS532_Display
            End Get
        End Property


        Public ReadOnly Property S532_CalculatedColumn() As DataColumn
            Get
                Return dcS532_Calculated
            End Get
        End Property


        Public ReadOnly Property S532_ReadOnlyColumn() As DataColumn
            Get
                Return dcS532_ReadOnly
            End Get
        End Property


        Public ReadOnly Property S532_EnabledColumn() As DataColumn
            Get
                Return dcS532_Enabled
            End Get
        End Property


        Public ReadOnly Property S532_ZoomColumn() As DataColumn
            Get
                Return dcS532_Zoom
            End Get
        End Property


        Public ReadOnly Property S532_DClosedColumn() As DataColumn
            Get
                Return dcS532_DClosed
            End Get
        End Property


        Public ReadOnly Property S532_DOpenColumn() As DataColumn
            Get
                Return dcS532_DOpen
            End Get
        End Property


        Public ReadOnly Property S532_ACharsColumn() As DataColumn
            Get
                Return dcS532_AChars
            End Get
        End Property


        Public ReadOnly Property S532_UpCaseColumn() As DataColumn
            Get
                Return dcS532_UpCase
            End Get
        End Property


        Public ReadOnly Property S532_SGSeparatorColumn() As DataColumn
            Get
                Return dcS532_SGSeparator
            End Get
        End Property


        Public ReadOnly Property S532_USColumn() As DataColumn
            Get
                Return dcS532_US
            End Get
        End Property


        Public ReadOnly Property S532_FixedColColumn() As DataColumn
            Get
                Return dcS532_FixedCol
            End Get
        End Property


        Public ReadOnly Property S532_IdValidateColumn() As DataColumn
            Get
                Return dcS532_IdValidate
            End Get
        End Property


        Public ReadOnly Property S532_IdDisableColumn() As DataColumn
            Get
                Return dcS532_IdDisable
            End Get
        End Property


        Public ReadOnly Property S532_SND00Column() As DataColumn
            Get
                Return dcS532_SND00
            End Get
        End Property


        Public ReadOnly Property S532_WidthColumn() As DataColumn
            Get
                Return dcS532_Width
            End Get
        End Property


        Public ReadOnly Property S532_DateTypeColumn() As DataColumn
            Get
                Return dcS532_DateType
            End Get
        End Property


        Public ReadOnly Property S532_FormatDateColumn() As DataColumn
            Get
                Return dcS532_FormatDate
            End Get
        End Property


        ''' <summary>
        ''' Counts all rows, including those marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' An index outside 0 to Count minus one throws from the underlying collection.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As S532ColumnRow
            Get
                Return CType(MyBase.Rows(index), S532ColumnRow)
            End Get
        End Property


        ''' <summary>
        ''' After the base Clone, InitVars binds the clone's thirty-one column fields by name.
        ''' </summary>
        Public Overrides Function Clone() As Data.DataTable
            Dim cln As S532ColumnDataTable
            cln = CType(MyBase.Clone, S532ColumnDataTable)
            cln.InitVars()
            Return cln
        End Function


        ''' <summary>
        ''' The new row is detached. PK_Band and PK_Col must be set before it is added, since both
        ''' disallow DBNull.
        ''' </summary>
        Public Function NewS532ColumnRow() As S532ColumnRow
            Return CType(MyBase.NewRow, S532ColumnRow)
        End Function


        ''' <summary>
        ''' Dropping a column row does not affect its band.
        ''' </summary>
        Public Sub RemoveS532ColumnRow(ByVal row As S532ColumnRow)
            MyBase.Rows.Remove(row)
        End Sub


        ''' <summary>
        ''' Fails the foreign key when no band carries this row's PK_Band, and the composite key
        ''' when the pair already exists in the table.
        ''' </summary>
        Public Sub AddS532ColumnRow(ByVal row As S532ColumnRow)
            MyBase.Rows.Add(row)
        End Sub


        ''' <summary>
        ''' Deleted column rows remain in the enumeration until their changes are accepted.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function


        ''' <summary>
        ''' Makes each column row an S532ColumnRow, including the rows filled in by the schema-merge
        ''' and deserialization path.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S532ColumnRow(builder)
        End Function


        ''' <summary>
        ''' This typed row type lets GetS532ColumnRows cast the GetChildRows result to
        ''' S532ColumnRow().
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S532ColumnRow)
        End Function


        Public Function FindByKey(ByVal PK_Band As String, _
                                  ByVal PK_Col As String) As S532ColumnRow
            ' Values go in key order, band first and column second. The result is Nothing when the
            ' pair is absent, for example a known PK_Col under the wrong band.
            Return CType(MyBase.Rows.Find(New Object() {PK_Band, PK_Col}), S532ColumnRow)
        End Function
    End Class


    ''' <summary>
    ''' Typed column-settings row with the same getter and setter rules as the other row classes,
    ''' plus S531BandRowParent for navigating to its band.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S532ColumnRow
        Inherits DataRow


        Private dtS532Column As S532ColumnDataTable


        ''' <summary>
        ''' Caches the owning column table for the property accessors. The cast holds because only
        ''' S532ColumnDataTable builds these rows.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS532Column = CType(Me.Table, S532ColumnDataTable)
        End Sub


        ''' <summary>
        ''' Writing a PK_Band that no band has fails the foreign key once the row is in the table. A
        ''' band rename reaches this column through the cascade update rule, not through this
        ''' setter.
        ''' </summary>
        Public Property PK_Band() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.PK_BandColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS532Column.PK_BandColumn) = Left(Value, 100)
            End Set
        End Property


        ''' <summary>
        ''' Cut to 200 characters: a 210-character name keeps its first 200, so two names alike in
        ''' those 200 characters collide within one band.
        ''' </summary>
        Public Property PK_Col() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.PK_ColColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS532Column.PK_ColColumn) = Left(Value, 200)
            End Set
        End Property


        ''' <summary>
        ''' Stored as given. Reads False for a new row through the column default.
        ''' </summary>
        Public Property S532_Hidden() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_HiddenColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_HiddenColumn) = Value
            End Set
        End Property


        Public Property S532_Caption() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_CaptionColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' An empty or Nothing caption is stored as DBNull. A caption of more than 40
                ' characters keeps bridator first 40.
                If Value = "" Then
                    Me(Me.dtS532Column.S532_CaptionColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_CaptionColumn) = Left(Value, 40)
                End If
            End Set
        End Property


        ''' <summary>
        ''' Zero is stored as DBNull, so position 0 and no position read back the same, both as 0.
        ''' </summary>
        Public Property S532_Position() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_PositionColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_PositionColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_PositionColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Booleans are kept as given and are never turned into DBNull by the setter.
        ''' </summary>
        Public Property S532_ColSystem() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_ColSystemColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_ColSystemColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Same Boolean handling as S532_Hidden.
        ''' </summary>
        Public Property S532_Combo() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_ComboColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_ComboColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' An empty value or Nothing is stored as DBNull, and longer values keep their first 40
        ''' characters.
        ''' </summary>
        Public Property S532_Appearance() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_AppearanceColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS532Column.S532_AppearanceColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_AppearanceColumn) = Left(Value, 40)
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same empty-to-DBNull rule and 40-character limit as S532_Appearance.
        ''' </summary>
        Public Property S532_Format() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_FormatColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS532Column.S532_FormatColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_FormatColumn) = Left(Value, 40)
                End If
            End Set
        End Property


        ''' <summary>
        ''' Setting 5 stores and returns 5, while setting 0 stores DBNull and reads back as 0.
        ''' </summary>
        Public Property S532_NumInt() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_NumIntColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_NumIntColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_NumIntColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' A value set to 0 is indistinguishable from one never set; both read as 0.
        ''' </summary>
        Public Property S532_NumDec() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_NumDecColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_NumDecColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_NumDecColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' False default from InitClass applies until set.
        ''' </summary>
        Public Property S532_Negative() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_NegativeColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_NegativeColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Zero is stored as DBNull, not as the number 0.
        ''' </summary>
        Public Property S532_MaxLen() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_MaxLenColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_MaxLenColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_MaxLenColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Stored as given and read as False when DBNull.
        ''' </summary>
        Public Property S532_Display() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_DisplayColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_DisplayColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Same Boolean handling as the other flag columns of this table.
        ''' </summary>
        Public Property S532_Calculated() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_CalculatedColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_CalculatedColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Stored as given. Its column defaults to False.
        ''' </summary>
        Public Property S532_ReadOnly() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_ReadOnlyColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_ReadOnlyColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Same Boolean handling as S532_ReadOnly.
        ''' </summary>
        Public Property S532_Enabled() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_EnabledColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_EnabledColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Stored as given and read as False when DBNull.
        ''' </summary>
        Public Property S532_Zoom() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_ZoomColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_ZoomColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Zero-to-DBNull rule as for the other integer columns.
        ''' </summary>
        Public Property S532_DClosed() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_DClosedColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_DClosedColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_DClosedColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same zero-to-DBNull rule as S532_DClosed.
        ''' </summary>
        Public Property S532_DOpen() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_DOpenColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_DOpenColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_DOpenColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Zero is stored as DBNull and read back as 0.
        ''' </summary>
        Public Property S532_AChars() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_ACharsColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_ACharsColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_ACharsColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Stored as given. The column default of False applies to new rows.
        ''' </summary>
        Public Property S532_UpCase() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_UpCaseColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_UpCaseColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Same Boolean handling as S532_UpCase.
        ''' </summary>
        Public Property S532_SGSeparator() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_SGSeparatorColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_SGSeparatorColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Zero-to-DBNull rule as for the other integer columns.
        ''' </summary>
        Public Property S532_US() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_USColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_USColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_USColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Stored as given and read as False when DBNull.
        ''' </summary>
        Public Property S532_FixedCol() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_FixedColColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_FixedColColumn) = Value
            End Set
        End Property


        ''' <summary>
        ''' Empty text and Nothing are stored as DBNull, and text longer than 40 characters keeps
        ''' its first 40.
        ''' </summary>
        Public Property S532_IdValidate() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_IdValidateColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS532Column.S532_IdValidateColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_IdValidateColumn) = Left(Value, 40)
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same empty-to-DBNull rule and 40-character limit as S532_IdValidate.
        ''' </summary>
        Public Property S532_IdDisable() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_IdDisableColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS532Column.S532_IdDisableColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_IdDisableColumn) = Left(Value, 40)
                End If
            End Set
        End Property


        ''' <summary>
        ''' Stored as given. Its column defaults to False.
        ''' </summary>
        Public Property S532_SND00() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_SND00Column), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS532Column.S532_SND00Column) = Value
            End Set
        End Property


        ''' <summary>
        ''' Setting 120 stores and returns 120, while setting 0 stores DBNull and reads back as 0.
        ''' </summary>
        Public Property S532_Width() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_WidthColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_WidthColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_WidthColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Same empty-to-DBNull rule and 40-character limit as the other optional string columns.
        ''' </summary>
        Public Property S532_DateType() As String
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_DateTypeColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS532Column.S532_DateTypeColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_DateTypeColumn) = Left(Value, 40)
                End If
            End Set
        End Property


        ''' <summary>
        ''' An integer column, so it follows the zero-to-DBNull rule rather than the empty-string
        ''' rule of S532_DateType.
        ''' </summary>
        Public Property S532_FormatDate() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS532Column.S532_FormatDateColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtS532Column.S532_FormatDateColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS532Column.S532_FormatDateColumn) = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Get returns the band whose PK_Band equals this row's, or Nothing when none matches. Set
        ''' copies the given band's PK_Band into this row through the relation. Both look the
        ''' relation up by its name on each call.
        ''' </summary>
        Public Property S531BandRowParent() As S531BandRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S531BandS532Column")), S531BandRow)
            End Get
            Set(ByVal Value As S531BandRow)
                Me.SetParentRow(Value, Me.Table.ParentRelations("S531BandS532Column"))
            End Set
        End Property

    End Class


End Class
