' Defines two typed ADO.NET datasets, each built around one keyed table and its strongly typed row
' class on top of the framework's DataSetBase and DataTableBase. A dataset made with New builds
' its table and columns in code. A dataset rebuilt from serialization parses the stored schema
' string, adds an empty typed table, and merges the parsed schema into it. It then binds the
' cached column fields with InitVars before the base class loads the rows. Row properties reach
' their columns only through those cached fields, and their setters turn zero or empty values into
' database null, which the getters turn back into zero or empty.
Option Strict Off
Option Explicit On


Imports System.Xml
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Collections
Imports Bridator.Framework.Base.Serv_DefBase
Imports STRING_TYPE = System.String
Imports INTEGER_TYPE = System.Int32
Imports BOOLEAN_TYPE = System.Boolean

''' <summary>
''' Typed dataset holding the single S530Layout table. It is rebuilt from bridator XML schema when
''' deserialized.
''' </summary>
<Serializable(), DebuggerStepThrough()> _
Public Class dsS530Layout : Inherits DataSetBase
    ''' <summary>
    ''' Cached typed table, set by InitClass or InitVars; it stays Nothing when a deserialized
    ''' schema held no S530Layout table.
    ''' </summary>
    Private dtS530Layout As S530LayoutDataTable

#Region " Initialize Dataset "

    Sub New()
        MyBase.New()
        Me.InitClass()
    End Sub

    ''' <summary>
    ''' The table must exist before GetSerializationData at the end runs, because that call loads
    ''' rows and the rows need columns to land in.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim sSchema As String
        ' The schema travels as a string under the XmlSchema entry; when that entry holds Nothing
        ' the dataset is built from code instead.
        sSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not sSchema Is Nothing Then
            Dim ds As DataSet = New DataSet
            Dim schemaReader As New XmlTextReader(New StringReader(sSchema))
            ' With DTD processing prohibited and no resolver, the reader neither expands DTDs nor
            ' fetches external documents named in the schema text.
            schemaReader.DtdProcessing = DtdProcessing.Prohibit
            schemaReader.XmlResolver = Nothing
            ds.ReadXmlSchema(schemaReader)
            If Not ds.Tables("S530Layout") Is Nothing Then
                ' This typed table starts with no columns; the Merge below copies the parsed
                ' S530Layout columns into it, matching tables by name.
                Me.Tables.Add(New S530LayoutDataTable(ds.Tables("S530Layout")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging with preserveChanges False and MissingSchemaAction.Add adds whatever schema
            ' is missing, and any other parsed table arrives as a plain DataTable.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow the Merge, because the column fields can only be bound once the columns
            ' exist.
            Me.InitVars()
        Else
            Me.InitClass()
        End If
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Rebinds the cached table and its column fields by name when the table was built outside
    ''' InitClass; the Nothing check lets it run when no S530Layout table exists.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS530Layout = CType(MyBase.Tables("S530Layout"), S530LayoutDataTable)
        If Me.dtS530Layout IsNot Nothing Then Me.dtS530Layout.InitVars()
    End Sub

    ''' <summary>
    ''' Constraint checking is on from the start, so the unique key on PK_Layout is enforced from
    ''' the first row added.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsS530Layout"
        Me.EnforceConstraints = True
        Me.dtS530Layout = New S530LayoutDataTable
        Me.Tables.Add(Me.dtS530Layout)
    End Sub

    ''' <summary>
    ''' Returning False for both tells property serialization not to persist the Tables and
    ''' Relations collections.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares exact runtime types, so a subclass of objtype does not match. It returns the first
    ''' matching table, or Nothing when none matches; for example, GetType(S530LayoutDataTable)
    ''' yields the S530Layout table.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim oTab As DataTable
        For Each otab In MyBase.Tables
            If Object.Equals(oTab.GetType, objtype) Then
                Return otab
            End If
        Next
        Return Nothing
    End Function

#End Region

    Public ReadOnly Property S530Layout() As S530LayoutDataTable
        Get
            Return Me.dtS530Layout
        End Get
    End Property

    ''' <summary>
    ''' InitVars points the copy's cached table and column fields at the tables the copy itself
    ''' holds, so accessors on the clone work on the clone's own columns.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS530Layout = CType(MyBase.Clone, dsS530Layout)
        cln.InitVars()
        Return cln
    End Function


    ''' <summary>
    ''' Typed table for S530Layout: it keeps DataColumn fields for its four columns, uses the string
    ''' PK_Layout as its key, and has DataTable create S530LayoutRow objects for its rows.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
   Public Class S530LayoutDataTable : Inherits DataTableBase : Implements IEnumerable

        ''' <summary>
        ''' Column fields read by the row properties; they stay Nothing until InitClass or InitVars
        ''' runs.
        ''' </summary>
        Private dcPK_Layout As DataColumn
        Private dcS530_ViewStyle As DataColumn
        Private dcS530_ViewStyleBand As DataColumn
        Private dcS530_ColSizing As DataColumn

        ''' <summary>
        ''' Used by the dataset's InitClass: it builds the columns first, then sets the base table's
        ''' settings.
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
        ''' Used during deserialization: it takes only the name from table and adds no columns,
        ''' which arrive later through the dataset's Merge; its base settings match those of the
        ''' other constructor.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Looks columns up by name; a name absent from the table leaves its field Nothing, and the
        ''' row property for that column then cannot be used.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_Layout = MyBase.Columns("PK_Layout")
            Me.dcS530_ViewStyle = MyBase.Columns("S530_ViewStyle")
            Me.dcS530_ViewStyleBand = MyBase.Columns("S530_ViewStyleBand")
            Me.dcS530_ColSizing = MyBase.Columns("S530_ColSizing")
        End Sub

        Private Sub InitClass()
            Me.dcPK_Layout = New DataColumn("PK_Layout", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength 40 matches the truncation in the PK_Layout setter, and with AllowDBNull
            ' False a row without a key is rejected when it is added.
            Me.dcPK_Layout.MaxLength = 40
            Me.dcPK_Layout.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Layout)
            ' This Int32 column has no default, so new rows hold DBNull here, which the ViewStyle
            ' getter reads as 0.
            Me.dcS530_ViewStyle = New DataColumn("S530_ViewStyle", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS530_ViewStyle)
            Me.dcS530_ViewStyleBand = New DataColumn("S530_ViewStyleBand", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' The 20-character limit matches the Left(Value, 20) calls in the row setters, so
            ' values written through those setters stay within it.
            Me.dcS530_ViewStyleBand.MaxLength = 20
            MyBase.Columns.Add(Me.dcS530_ViewStyleBand)
            Me.dcS530_ColSizing = New DataColumn("S530_ColSizing", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS530_ColSizing.MaxLength = 20
            MyBase.Columns.Add(Me.dcS530_ColSizing)

            ' The True argument makes this constraint the table's primary key, which Rows.Find in
            ' FindByKey relies on; while EnforceConstraints is on, a second row with the same
            ' PK_Layout is rejected.
            Me.Constraints.Add(New UniqueConstraint("UqcS530Layout", New DataColumn() {Me.dcPK_Layout}, True))
        End Sub

        Public ReadOnly Property PK_LayoutColumn() As DataColumn
            Get
                Return Me.dcPK_Layout
            End Get
        End Property

        Public ReadOnly Property S530_ViewStyleColumn() As DataColumn
            Get
                Return Me.dcS530_ViewStyle
            End Get
        End Property

        Public ReadOnly Property S530_ViewStyleBandColumn() As DataColumn
            Get
                Return Me.dcS530_ViewStyleBand
            End Get
        End Property

        Public ReadOnly Property S530_ColSizingColumn() As DataColumn
            Get
                Return Me.dcS530_ColSizing
            End Get
        End Property

        ''' <summary>
        ''' Count and Item give list-style access over Rows; Item only casts, so an index outside 0
        ''' to Count - 1 throws from Rows.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S530LayoutRow
            Get
                Return CType(MyBase.Rows(index), S530LayoutRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            Dim cln As S530LayoutDataTable = CType(MyBase.Clone, S530LayoutDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returns a detached row built through NewRowFromBuilder; it joins the table only in
        ''' AddS530LayoutRow, where the key and uniqueness checks run.
        ''' </summary>
        Public Function NewS530LayoutRow() As S530LayoutRow
            Return CType(MyBase.NewRow, S530LayoutRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out at once rather than marking it Deleted, so it does not
        ''' show up as a deletion among the table's changes.
        ''' </summary>
        Public Sub RemoveS530LayoutRow(ByVal row As S530LayoutRow)
            MyBase.Rows.Remove(row)
        End Sub

        Public Sub AddS530LayoutRow(ByVal row As S530LayoutRow)
            MyBase.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumeration yields S530LayoutRow objects typed as Object, because rows come from
        ''' NewRowFromBuilder.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' DataTable calls this whenever it creates a row, which is how both NewRow and loaded data
        ''' come back as S530LayoutRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S530LayoutRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable the row class, which it uses when building typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S530LayoutRow)
        End Function

        ''' <summary>
        ''' Returns Nothing when no row matches; a 45-character argument never matches, since stored
        ''' keys hold at most 40 characters.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Layout As STRING_TYPE) As S530LayoutRow
            Return CType(MyBase.Rows.Find(New Object() {PK_Layout}), S530LayoutRow)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S530LayoutRow : Inherits DataRow

        ''' <summary>
        ''' Owning typed table, cached so that each property reaches its column object directly.
        ''' </summary>
        Private dtS530Layout As S530LayoutDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the table, so this cast succeeds for rows made
            ' through NewRowFromBuilder.
            Me.dtS530Layout = CType(Me.Table, S530LayoutDataTable)
        End Sub

        Public Property PK_Layout() As STRING_TYPE
            Get
                ' A DBNull key cannot be cast to String; the InvalidCastException is turned into
                ' an empty string.
                Try
                    Return CType(Me(Me.dtS530Layout.PK_LayoutColumn), STRING_TYPE)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As STRING_TYPE)
                ' Left cuts the value to the 40-character column limit, so a 45-character value
                ' stores its first 40; Left turns Nothing into an empty string, so the key is
                ' never set to null here.
                Me(Me.dtS530Layout.PK_LayoutColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property S530_ViewStyle() As INTEGER_TYPE
            Get
                Try
                    ' DBNull fails the cast to Int32 and is read back as 0.
                    Return CType(Me(Me.dtS530Layout.S530_ViewStyleColumn), INTEGER_TYPE)
                Catch ex As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As INTEGER_TYPE)
                ' 0 is stored as DBNull and the getter turns DBNull back into 0, so a literal 0 is
                ' never stored in the column through this setter.
                If Value = 0 Then
                    Me(Me.dtS530Layout.S530_ViewStyleColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS530Layout.S530_ViewStyleColumn) = Value
                End If
            End Set
        End Property

        Public Property S530_ViewStyleBand() As STRING_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS530Layout.S530_ViewStyleBandColumn), STRING_TYPE)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As STRING_TYPE)
                ' Nothing compares equal to an empty string, so both store DBNull; longer values
                ' keep their first 20 characters, so a 25-character value stores 20.
                If Value = "" Then
                    Me(Me.dtS530Layout.S530_ViewStyleBandColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS530Layout.S530_ViewStyleBandColumn) = Left(Value, 20)
                End If
            End Set
        End Property

        Public Property S530_ColSizing() As STRING_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS530Layout.S530_ColSizingColumn), STRING_TYPE)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As STRING_TYPE)
                ' Same mapping as S530_ViewStyleBand: Nothing or an empty string becomes DBNull
                ' and is read back as an empty string, and anything else is cut to 20 characters.
                If Value = "" Then
                    Me(Me.dtS530Layout.S530_ColSizingColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS530Layout.S530_ColSizingColumn) = Left(Value, 20)
                End If
            End Set
        End Property

    End Class

End Class


''' <summary>
''' Typed dataset holding the single S531Band table. It is rebuilt from bridator XML schema when
''' deserialized.
''' </summary>
<Serializable(), DebuggerStepThrough()> _
Public Class dsS531Band : Inherits DataSetBase
    ''' <summary>
    ''' Typed S531Band table, or Nothing when a deserialized schema had no table of that name.
    ''' </summary>
    Private dtS531Band As S531BandDataTable

#Region " Initialize Dataset "

    Sub New()
        MyBase.New()
        Me.InitClass()
    End Sub

    ''' <summary>
    ''' Same order as the layout dataset: parse the schema, add an empty typed table, merge the
    ''' columns in, bind the fields, and only then load rows.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim sSchema As String
        sSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not sSchema Is Nothing Then
            Dim ds As DataSet = New DataSet
            Dim schemaReader As New XmlTextReader(New StringReader(sSchema))
            schemaReader.DtdProcessing = DtdProcessing.Prohibit
            schemaReader.XmlResolver = Nothing
            ds.ReadXmlSchema(schemaReader)
            If Not ds.Tables("S531Band") Is Nothing Then
                Me.Tables.Add(New S531BandDataTable(ds.Tables("S531Band")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add fills the empty S531BandDataTable with the parsed columns
            ' and adds any other parsed table as a plain DataTable.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs after the Merge so that the six column fields can find their columns.
            Me.InitVars()
        Else
            Me.InitClass()
        End If
        MyBase.GetSerializationData(info, context)
    End Sub

    Friend Sub InitVars()
        Me.dtS531Band = CType(MyBase.Tables("S531Band"), S531BandDataTable)
        If Me.dtS531Band IsNot Nothing Then Me.dtS531Band.InitVars()
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsS531Band"
        Me.EnforceConstraints = True
        Me.dtS531Band = New S531BandDataTable
        Me.Tables.Add(Me.dtS531Band)
    End Sub

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Matches exact types only; returns Nothing when no table has that type.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim oTab As DataTable
        For Each otab In MyBase.Tables
            If Object.Equals(oTab.GetType, objtype) Then
                Return otab
            End If
        Next
        Return Nothing
    End Function

#End Region

    Public ReadOnly Property S531Band() As S531BandDataTable
        Get
            Return Me.dtS531Band
        End Get
    End Property

    ''' <summary>
    ''' After the base copy, this rebinds the clone's fields to its own table and columns.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS531Band = CType(MyBase.Clone, dsS531Band)
        cln.InitVars()
        Return cln
    End Function


    ''' <summary>
    ''' Typed table for S531Band: a string key PK_Band of up to 100 characters plus two Boolean and
    ''' three Int32 settings, with each row produced as an S531BandRow.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
   Public Class S531BandDataTable : Inherits DataTableBase : Implements IEnumerable

        Private dcPK_Band As DataColumn
        Private dcS531_CardView As DataColumn
        Private dcS531_Hline As DataColumn
        Private dcS531_Hvisible As DataColumn
        Private dcS531_MRowsIns As DataColumn
        Private dcS531_CardWidth As DataColumn

        Friend Sub New()
            MyBase.New("S531Band")
            Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Name-only constructor used during deserialization; the columns come from the dataset's
        ''' Merge.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds all six column fields by name; any column the table lacks leaves its field
        ''' Nothing.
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
            Me.dcPK_Band.MaxLength = 100
            Me.dcPK_Band.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Band)
            ' DefaultValue False gives new rows False instead of DBNull, so the CardView and
            ' Hvisible getters normally read a stored value.
            Me.dcS531_CardView = New DataColumn("S531_CardView", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS531_CardView.DefaultValue = False
            MyBase.Columns.Add(Me.dcS531_CardView)
            ' Hline, MRowsIns and CardWidth have no default, so new rows hold DBNull there, which
            ' the getters read as 0.
            Me.dcS531_Hline = New DataColumn("S531_Hline", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS531_Hline)
            Me.dcS531_Hvisible = New DataColumn("S531_Hvisible", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS531_Hvisible.DefaultValue = False
            MyBase.Columns.Add(Me.dcS531_Hvisible)
            Me.dcS531_MRowsIns = New DataColumn("S531_MRowsIns", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS531_MRowsIns)
            Me.dcS531_CardWidth = New DataColumn("S531_CardWidth", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcS531_CardWidth)

            ' Primary key on PK_Band, which FindByKey's Rows.Find relies on and which is enforced
            ' while EnforceConstraints is True.
            Me.Constraints.Add(New UniqueConstraint("UqcS531Band", New DataColumn() {Me.dcPK_Band}, True))
        End Sub

        Public ReadOnly Property PK_BandColumn() As DataColumn
            Get
                Return Me.dcPK_Band
            End Get
        End Property

        Public ReadOnly Property S531_CardViewColumn() As DataColumn
            Get
                Return Me.dcS531_CardView
            End Get
        End Property

        Public ReadOnly Property S531_HlineColumn() As DataColumn
            Get
                Return Me.dcS531_Hline
            End Get
        End Property

        Public ReadOnly Property S531_HvisibleColumn() As DataColumn
            Get
                Return Me.dcS531_Hvisible
            End Get
        End Property

        Public ReadOnly Property S531_MRowsInsColumn() As DataColumn
            Get
                Return Me.dcS531_MRowsIns
            End Get
        End Property

        Public ReadOnly Property S531_CardWidthColumn() As DataColumn
            Get
                Return Me.dcS531_CardWidth
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' A plain cast of Rows(index), so an index outside 0 to Count - 1 throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S531BandRow
            Get
                Return CType(MyBase.Rows(index), S531BandRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            Dim cln As S531BandDataTable = CType(MyBase.Clone, S531BandDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row stays detached until AddS531BandRow; the Boolean defaults are already filled in.
        ''' </summary>
        Public Function NewS531BandRow() As S531BandRow
            Return CType(MyBase.NewRow, S531BandRow)
        End Function

        ''' <summary>
        ''' Removes the row immediately rather than leaving it in the Deleted state.
        ''' </summary>
        Public Sub RemoveS531BandRow(ByVal row As S531BandRow)
            MyBase.Rows.Remove(row)
        End Sub

        Public Sub AddS531BandRow(ByVal row As S531BandRow)
            MyBase.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Row factory that makes each row of this table an S531BandRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S531BandRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S531BandRow)
        End Function

        ''' <summary>
        ''' Returns Nothing when no row has the key; a 120-character argument finds nothing, because
        ''' stored keys hold at most 100 characters.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Band As STRING_TYPE) As S531BandRow
            Return CType(MyBase.Rows.Find(New Object() {PK_Band}), S531BandRow)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S531BandRow : Inherits DataRow

        Private dtS531Band As S531BandDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table for the column properties.
            Me.dtS531Band = CType(Me.Table, S531BandDataTable)
        End Sub

        Public Property PK_Band() As STRING_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS531Band.PK_BandColumn), STRING_TYPE)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As STRING_TYPE)
                ' Cuts the key to bridator MaxLength of 100, so keys equal in their first 100
                ' characters collide.
                Me(Me.dtS531Band.PK_BandColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property S531_CardView() As BOOLEAN_TYPE
            Get
                Try
                    ' A DBNull value, as in a loaded row that carries null, fails the cast and
                    ' reads as False.
                    Return CType(Me(Me.dtS531Band.S531_CardViewColumn), BOOLEAN_TYPE)
                Catch ex As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As BOOLEAN_TYPE)
                ' Stored as given; unlike the Int32 setters, False is kept as False and is not
                ' turned into DBNull.
                Me(Me.dtS531Band.S531_CardViewColumn) = Value
            End Set
        End Property

        Public Property S531_Hline() As INTEGER_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_HlineColumn), INTEGER_TYPE)
                Catch ex As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As INTEGER_TYPE)
                ' 0 maps to DBNull here and back to 0 in the getter.
                If Value = 0 Then
                    Me(Me.dtS531Band.S531_HlineColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS531Band.S531_HlineColumn) = Value
                End If
            End Set
        End Property

        Public Property S531_Hvisible() As BOOLEAN_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_HvisibleColumn), BOOLEAN_TYPE)
                Catch ex As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As BOOLEAN_TYPE)
                Me(Me.dtS531Band.S531_HvisibleColumn) = Value
            End Set
        End Property

        Public Property S531_MRowsIns() As INTEGER_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_MRowsInsColumn), INTEGER_TYPE)
                Catch ex As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As INTEGER_TYPE)
                ' Zero clears the column to DBNull, and any other value is stored unchanged.
                If Value = 0 Then
                    Me(Me.dtS531Band.S531_MRowsInsColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS531Band.S531_MRowsInsColumn) = Value
                End If
            End Set
        End Property

        Public Property S531_CardWidth() As INTEGER_TYPE
            Get
                Try
                    Return CType(Me(Me.dtS531Band.S531_CardWidthColumn), INTEGER_TYPE)
                Catch ex As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As INTEGER_TYPE)
                ' Same zero-to-null rule: setting 300 stores 300, while setting 0 stores DBNull,
                ' which the getter then returns as 0.
                If Value = 0 Then
                    Me(Me.dtS531Band.S531_CardWidthColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS531Band.S531_CardWidthColumn) = Value
                End If
            End Set
        End Property

    End Class

End Class
