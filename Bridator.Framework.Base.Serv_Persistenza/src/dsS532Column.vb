' Defines a typed ADO.NET DataSet that holds a single table, S532Column, and a row class that
' gives typed, null-tolerant access to that table's 31 columns. A fresh instance builds the table
' and its columns through InitClass. A deserialized instance rebuilds them from the schema string
' stored under "XmlSchema". In both cases the cached column fields must be bound, through
' InitVars, only after the columns exist. Rows are keyed by the pair PK_Band and PK_Col, which
' FindByKey uses. Row setters cut strings to each column's MaxLength and store DBNull for "" or 0,
' and getters turn DBNull back into "", 0 or False.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase
Imports System.Data

''' <summary>
''' DebuggerStepThrough makes the debugger step over this class's code. Serializable, together with
''' the protected (info, context) constructor, lets the whole DataSet go through runtime
''' serialization.
''' </summary>
<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> Public Class dsS532Column
    Inherits DataSetBase

    ''' <summary>
    ''' Cached reference to the typed table, set by InitClass or InitVars and returned by the
    ''' S532Column property. It stays Nothing when a deserialized schema had no table named
    ''' S532Column.
    ''' </summary>
    Private dtS532Column As S532ColumnDataTable

    Public Sub New()
        ' InitClass fills both this field and the table's own column fields, so no InitVars call
        ' is needed on this path.
        InitClass()
    End Sub

    Friend Sub InitVars()
        ' The lookup is by table name, and the cast throws InvalidCastException if a table of that
        ' name is not an S532ColumnDataTable. A missing table gives Nothing, which the check below
        ' skips.
        dtS532Column = CType(MyBase.Tables("S532Column"), S532ColumnDataTable)

        If Not dtS532Column Is Nothing Then
            ' Lets the table rebind its column fields as well; without this, every row accessor
            ' would read through Nothing columns.
            dtS532Column.InitVars()
        End If
    End Sub 'InitVars


    ''' <summary>
    ''' Restores state in two stages: first the schema, so that the typed table and its columns
    ''' exist, then GetSerializationData at the end for the rest of the serialized state. Without a
    ''' schema entry it falls back to the same layout a new instance gets.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
        ByVal context As System.Runtime.Serialization.StreamingContext)

        Dim strSchema As String
        Dim dsTmp As DataSet
        Dim xtrSchema As Xml.XmlTextReader

        ' A Nothing value here selects the InitClass branch below.
        strSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)

        If strSchema Is Nothing = False Then
            dsTmp = New DataSet
            xtrSchema = New Xml.XmlTextReader(New IO.StringReader(strSchema))
            ' Clearing XmlResolver stops the reader from resolving external resources that the
            ' schema text refers to, so only the string itself is read.
            xtrSchema.XmlResolver = Nothing
            dsTmp.ReadXmlSchema(xtrSchema)

            If dsTmp.Tables("S532Column") Is Nothing = False Then
                ' Only the table name is taken from the temporary table; the typed table starts
                ' with no columns at this point.
                MyBase.Tables.Add(New S532ColumnDataTable(dsTmp.Tables("S532Column")))
            End If

            ' Name and constraint enforcement come from the serialized schema, not from the
            ' defaults that InitClass would set.
            Me.DataSetName = dsTmp.DataSetName
            Me.EnforceConstraints = dsTmp.EnforceConstraints

            ' MissingSchemaAction.Add copies the temporary schema's columns and constraints into
            ' the table of the same name, which turns the empty typed table into a complete one.
            ' The temporary DataSet was filled from a schema only, so no rows come across here.
            Me.Merge(dsTmp, False, System.Data.MissingSchemaAction.Add)
            ' Must follow Merge, because before it the typed table has no columns and every cached
            ' column field would remain Nothing.
            InitVars()
        Else
            InitClass()
        End If

        ' Runs on both branches and only after the tables exist, so the remaining serialized state
        ' has tables to land in.
        GetSerializationData(info, context)

    End Sub

    Private Sub InitClass()
        ' Default layout: the DataSet name, constraint enforcement on, and one new typed table.
        ' With enforcement on, adding a row whose key pair already exists throws.
        Me.DataSetName = "dsS532Column"
        Me.EnforceConstraints = True

        dtS532Column = New S532ColumnDataTable()
        MyBase.Tables.Add(dtS532Column)
    End Sub 'InitClass

    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False here and in ShouldSerializeRelations marks these collections as not
        ' persisted as properties. The deserializing constructor rebuilds the layout from the
        ' schema string instead.
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function 'ShouldSerializeRelations

    'Metodo del Framework per individuare la tabella a partire
    'dal tipo dell'oggetto.
    Public Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
        ' Compares each table's exact runtime type with objtype, in Tables order, and returns the
        ' first match. A subclass of objtype does not match, and when nothing matches the result
        ' is Nothing. Passing GetType(S532ColumnDataTable) returns the same table the S532Column
        ' property gives.
        Dim dt As DataTable

        For Each dt In Me.Tables
            If Object.Equals(dt.GetType, objtype) Then Return DirectCast(dt, DataTableBase)
        Next

        Return Nothing
    End Function 'GetTabellaByType

    Public ReadOnly Property S532Column() As S532ColumnDataTable
        Get
            ' Returns the cached field rather than looking the table up, so the result is right
            ' only after InitClass or InitVars has run.
            Return dtS532Column
        End Get
    End Property

    Public Overrides Function Clone() As System.Data.DataSet
        ' The base clone resets the copy's tables, so the field the copy's own constructor set no
        ' longer points at one of bridator tables.
        Dim result As dsS532Column = CType(MyBase.Clone, dsS532Column)
        ' Rebind the copy's field to bridator own S532Column table.
        result.InitVars()
        Return result
    End Function

    ''' <summary>
    ''' Typed table for S532Column rows. InitClass declares the columns and the key, the private
    ''' fields cache those columns for the row class, and NewRowFromBuilder makes each new row an
    ''' S532ColumnRow. Implementing IEnumerable lets callers loop over the rows with For Each.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S532ColumnDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' One cached column object per column; the *Column properties return them and every row
        ''' accessor reads through those properties. They must point at this table's own DataColumn
        ''' instances, which is why InitVars rebinds them whenever the columns are recreated.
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

        Friend Sub New()
            MyBase.New("S532Column")
            ' Columns are added first; the framework settings below are assigned after them.
            InitClass()

            ' The same four settings are also assigned in the copying constructor, so a change
            ' here must be made in both places.
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub 'New

        ''' <summary>
        ''' Takes only the name of the given table and copies none of bridator columns. The deserializing
        ''' constructor adds the columns afterwards through Merge, and InitVars binds the fields
        ''' only after that.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub 'New

        ''' <summary>
        ''' Looks columns up by name. A column absent from the schema leaves bridator field Nothing, and
        ''' bridator typed accessors then fail.
        ''' </summary>
        Friend Sub InitVars()
            ' Each name must match the one InitClass gives the column; a renamed column would
            ' leave its field Nothing.
            dcPK_Band = MyBase.Columns("PK_Band")
            dcPK_Col = MyBase.Columns("PK_Col")
            dcS532_Hidden = MyBase.Columns("S532_Hidden")
            dcS532_Caption = MyBase.Columns("S532_Caption")
            dcS532_Position = MyBase.Columns("S532_Position")
            dcS532_ColSystem = MyBase.Columns("S532_ColSystem")
            dcS532_Combo = MyBase.Columns("S532_Combo")
            dcS532_Appearance = MyBase.Columns("S532_Appearance")
            dcS532_Format = MyBase.Columns("S532_Format")
            dcS532_NumInt = MyBase.Columns("S532_NumInt")
            dcS532_NumDec = MyBase.Columns("S532_NumDec")
            dcS532_Negative = MyBase.Columns("S532_Negative")
            dcS532_MaxLen = MyBase.Columns("S532_MaxLen")
            dcS532_Display = MyBase.Columns("S532_Display")
            dcS532_Calculated = MyBase.Columns("S532_Calculated")
            dcS532_ReadOnly = MyBase.Columns("S532_ReadOnly")
            dcS532_Enabled = MyBase.Columns("S532_Enabled")
            dcS532_Zoom = MyBase.Columns("S532_Zoom")
            dcS532_DClosed = MyBase.Columns("S532_DClosed")
            dcS532_DOpen = MyBase.Columns("S532_DOpen")
            dcS532_AChars = MyBase.Columns("S532_AChars")
            dcS532_UpCase = MyBase.Columns("S532_UpCase")
            dcS532_SGSeparator = MyBase.Columns("S532_SGSeparator")
            dcS532_US = MyBase.Columns("S532_US")
            dcS532_FixedCol = MyBase.Columns("S532_FixedCol")
            dcS532_IdValidate = MyBase.Columns("S532_IdValidate")
            dcS532_IdDisable = MyBase.Columns("S532_IdDisable")
            dcS532_SND00 = MyBase.Columns("S532_SND00")
            dcS532_Width = MyBase.Columns("S532_Width")
            dcS532_DateType = MyBase.Columns("S532_DateType")
            dcS532_FormatDate = MyBase.Columns("S532_FormatDate")
        End Sub 'InitVars

        Private Sub InitClass()
            ' Declares all 31 columns in a fixed order and then the key. String columns get a
            ' MaxLength, which matches the Left truncation in the row setters. Boolean columns
            ' default to False. Integer columns and non-key string columns have no default, so new
            ' rows hold DBNull there and the getters read it as 0 or "".
            dcPK_Band = New DataColumn("PK_Band", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_Band.MaxLength = 100
            ' The two key columns reject DBNull, so a row cannot be added to the table until both
            ' are set. Their lengths, 100 and 200, are the limits the PK_Band and PK_Col setters
            ' cut to.
            dcPK_Band.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Band)
            dcPK_Col = New DataColumn("PK_Col", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_Col.MaxLength = 200
            dcPK_Col.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Col)
            dcS532_Hidden = New DataColumn("S532_Hidden", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' With a DefaultValue of False, a new row already reads False without falling back on
            ' the getter; the same holds for every Boolean column below.
            dcS532_Hidden.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Hidden)
            dcS532_Caption = New DataColumn("S532_Caption", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS532_Caption.MaxLength = 40
            MyBase.Columns.Add(dcS532_Caption)
            dcS532_Position = New DataColumn("S532_Position", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' Has no default, so a new row holds DBNull here until set, and S532_Position reads
            ' that as 0.
            MyBase.Columns.Add(dcS532_Position)
            dcS532_ColSystem = New DataColumn("S532_ColSystem", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_ColSystem.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_ColSystem)
            dcS532_Combo = New DataColumn("S532_Combo", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_Combo.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Combo)
            dcS532_Appearance = New DataColumn("S532_Appearance", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS532_Appearance.MaxLength = 40
            MyBase.Columns.Add(dcS532_Appearance)
            dcS532_Format = New DataColumn("S532_Format", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS532_Format.MaxLength = 40
            MyBase.Columns.Add(dcS532_Format)
            dcS532_NumInt = New DataColumn("S532_NumInt", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_NumInt)
            dcS532_NumDec = New DataColumn("S532_NumDec", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_NumDec)
            dcS532_Negative = New DataColumn("S532_Negative", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_Negative.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Negative)
            dcS532_MaxLen = New DataColumn("S532_MaxLen", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_MaxLen)
            dcS532_Display = New DataColumn("S532_Display", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_Display.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Display)
            dcS532_Calculated = New DataColumn("S532_Calculated", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_Calculated.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Calculated)
            dcS532_ReadOnly = New DataColumn("S532_ReadOnly", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_ReadOnly.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_ReadOnly)
            dcS532_Enabled = New DataColumn("S532_Enabled", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_Enabled.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Enabled)
            dcS532_Zoom = New DataColumn("S532_Zoom", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_Zoom.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_Zoom)
            dcS532_DClosed = New DataColumn("S532_DClosed", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_DClosed)
            dcS532_DOpen = New DataColumn("S532_DOpen", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_DOpen)
            dcS532_AChars = New DataColumn("S532_AChars", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_AChars)
            dcS532_UpCase = New DataColumn("S532_UpCase", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_UpCase.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_UpCase)
            dcS532_SGSeparator = New DataColumn("S532_SGSeparator", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_SGSeparator.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_SGSeparator)
            dcS532_US = New DataColumn("S532_US", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_US)
            dcS532_FixedCol = New DataColumn("S532_FixedCol", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_FixedCol.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_FixedCol)
            dcS532_IdValidate = New DataColumn("S532_IdValidate", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS532_IdValidate.MaxLength = 40
            MyBase.Columns.Add(dcS532_IdValidate)
            dcS532_IdDisable = New DataColumn("S532_IdDisable", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS532_IdDisable.MaxLength = 40
            MyBase.Columns.Add(dcS532_IdDisable)
            dcS532_SND00 = New DataColumn("S532_SND00", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS532_SND00.DefaultValue = CType(False, Boolean)
            MyBase.Columns.Add(dcS532_SND00)
            dcS532_Width = New DataColumn("S532_Width", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_Width)
            dcS532_DateType = New DataColumn("S532_DateType", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS532_DateType.MaxLength = 40
            MyBase.Columns.Add(dcS532_DateType)
            dcS532_FormatDate = New DataColumn("S532_FormatDate", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS532_FormatDate)

            ' The final True makes the pair (PK_Band, PK_Col) the table's primary key, which
            ' Rows.Find in FindByKey requires. Adding a second row with the same pair, for example
            ' ("B1", "C1") twice, throws ConstraintException while constraints are enforced.
            MyBase.Constraints.Add(New Data.UniqueConstraint("UqcS532Column", New DataColumn() {dcPK_Band, dcPK_Col}, True))

        End Sub 'InitClass

        Public ReadOnly Property PK_BandColumn() As DataColumn
            Get
                ' These *Column properties return the cached fields, so each is Nothing until
                ' InitClass or InitVars has bound it.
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

        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted whose change has not yet been accepted.
                Return MyBase.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S532ColumnRow
            Get
                ' Index is zero-based, as in Rows; anything outside 0 to Count - 1 throws from the
                ' Rows collection.
                Return CType(MyBase.Rows(index), S532ColumnRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' The copy has bridator own DataColumn objects, and bridator fields must be rebound to them.
            Dim result As S532ColumnDataTable = CType(MyBase.Clone, S532ColumnDataTable)
            result.InitVars()
            Return result
        End Function

        ''' <summary>
        ''' The new row is detached and has bridator boolean defaults of False. Both key columns disallow
        ''' null, so set them before AddS532ColumnRow.
        ''' </summary>
        Public Function NewS532ColumnRow() As S532ColumnRow
            ' NewRow goes through NewRowFromBuilder, which is what makes this cast succeed.
            Return CType(Me.NewRow, S532ColumnRow)
        End Function

        Public Sub RemoveS532ColumnRow(ByVal row As S532ColumnRow)
            ' Rows.Remove takes the row out of the collection at once rather than marking it
            ' Deleted.
            MyBase.Rows.Remove(row)
        End Sub

        Public Sub AddS532ColumnRow(ByVal row As S532ColumnRow)
            ' Adding checks the row against the table: DBNull in PK_Band or PK_Col, or a key pair
            ' that is already present, throws here.
            MyBase.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Items come out typed as Object; each one is an S532ColumnRow and can be cast to it.
            Return MyBase.Rows.GetEnumerator
        End Function 'GetEnumerator
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Called whenever the table creates a row; returning the typed row is what makes every
            ' cast to S532ColumnRow in this table valid.
            Return New S532ColumnRow(builder)
        End Function 'NewRowFromBuilder
        Protected Overrides Function GetRowType() As System.Type
            ' Names the row class the table creates, and must agree with NewRowFromBuilder.
            Return GetType(S532ColumnRow)
        End Function 'GetRowType

        Public Function FindByKey(ByVal PK_Band As String, ByVal PK_Col As String) As S532ColumnRow
            ' Key values go in key-column order, band first and then column; when no row matches,
            ' the result is Nothing.
            Return CType(MyBase.Rows.Find(New Object() {PK_Band, PK_Col}), S532ColumnRow)
        End Function

    End Class 'S532ColumnDataTable

    ''' <summary>
    ''' Typed row: each property reads or writes one column through the owning table's cached column
    ''' fields, and turns DBNull into a default value when reading.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S532ColumnRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table, cached at construction so that accessors reach its column fields without
        ''' casting Me.Table on each call.
        ''' </summary>
        Private dtS532Column As S532ColumnDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set by the builder. It is an S532ColumnDataTable because only
            ' that table's NewRowFromBuilder creates these rows.
            dtS532Column = CType(Me.Table, S532ColumnDataTable)
        End Sub 'New

        Public Property PK_Band() As String
            Get
                Try
                    ' DBNull fails this CType with InvalidCastException, and the catch turns that
                    ' into "". Since the column rejects DBNull, this mostly applies to a new
                    ' detached row whose key is not yet set.
                    Return CType(Me(dtS532Column.PK_BandColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Unlike the other string setters, "" is stored as given rather than as DBNull,
                ' which this column does not allow. A 250-character value keeps its first 100
                ' characters.
                Me(dtS532Column.PK_BandColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property PK_Col() As String
            Get
                Try
                    Return CType(Me(dtS532Column.PK_ColColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Cut to 200 to match the column's MaxLength: a 250-character value is stored as
                ' its first 200 characters, so the length check on the column is never exceeded.
                Me(dtS532Column.PK_ColColumn) = Left(Value, 200)
            End Set
        End Property

        Public Property S532_Hidden() As Boolean
            Get
                Try
                    ' Boolean getters fall back to False only on DBNull; a new row already holds
                    ' False through the column default.
                    Return CType(Me(dtS532Column.S532_HiddenColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Boolean setters store the value directly, so False is kept as False and never
                ' turned into DBNull.
                Me(dtS532Column.S532_HiddenColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' In VB both Nothing and "" compare equal to "", and either is stored as DBNull, which the
        ''' getter turns back into "". A 45-character caption keeps bridator first 40 characters.
        ''' </summary>
        Public Property S532_Caption() As String
            Get
                Try
                    Return CType(Me(dtS532Column.S532_CaptionColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS532Column.S532_CaptionColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_CaptionColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S532_Position() As Integer
            Get
                Try
                    ' Integer getters return 0 for DBNull, because the CType from DBNull throws
                    ' and the catch supplies 0.
                    Return CType(Me(dtS532Column.S532_PositionColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Zero is stored as DBNull and read back as 0, so a stored 0 and an unset value
                ' look the same. For example, setting 5 stores 5, while both setting 0 and never
                ' setting give DBNull, which reads as 0.
                If Value = 0 Then
                    Me(dtS532Column.S532_PositionColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_PositionColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_ColSystem() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_ColSystemColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS532Column.S532_ColSystemColumn) = Value
            End Set
        End Property

        Public Property S532_Combo() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_ComboColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS532Column.S532_ComboColumn) = Value
            End Set
        End Property

        Public Property S532_Appearance() As String
            Get
                Try
                    Return CType(Me(dtS532Column.S532_AppearanceColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Same mapping as S532_Caption: "" becomes DBNull, and longer text is cut to the
                ' column's 40 characters.
                If Value = "" Then
                    Me(dtS532Column.S532_AppearanceColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_AppearanceColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S532_Format() As String
            Get
                Try
                    Return CType(Me(dtS532Column.S532_FormatColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS532Column.S532_FormatColumn) = System.Convert.DBNull
                Else
                    ' A value of exactly 40 characters is stored unchanged; at 41 characters the
                    ' last one is dropped.
                    Me(dtS532Column.S532_FormatColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S532_NumInt() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_NumIntColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Any nonzero value, negative ones included, is stored unchanged, for example -3
                ' stays -3; only 0 becomes DBNull.
                If Value = 0 Then
                    Me(dtS532Column.S532_NumIntColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_NumIntColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_NumDec() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_NumDecColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Clearing is done by writing 0, which stores DBNull; the getter then reports 0
                ' again.
                If Value = 0 Then
                    Me(dtS532Column.S532_NumDecColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_NumDecColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_Negative() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_NegativeColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Whatever Boolean is written is stored; there is no value here that clears the
                ' column to DBNull.
                Me(dtS532Column.S532_NegativeColumn) = Value
            End Set
        End Property

        Public Property S532_MaxLen() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_MaxLenColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' A caller cannot store 0 itself here: writing 0 always leaves DBNull, which the
                ' getter reads as 0.
                If Value = 0 Then
                    Me(dtS532Column.S532_MaxLenColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_MaxLenColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_Display() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_DisplayColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Writing False stores False, not DBNull, unlike the Integer properties, where 0
                ' becomes DBNull.
                Me(dtS532Column.S532_DisplayColumn) = Value
            End Set
        End Property

        Public Property S532_Calculated() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_CalculatedColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Same direct store as the other Boolean setters; reading back returns exactly
                ' what was written.
                Me(dtS532Column.S532_CalculatedColumn) = Value
            End Set
        End Property

        Public Property S532_ReadOnly() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_ReadOnlyColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Stores the given Boolean in the column unchanged; a new row reads False here
                ' until it is set.
                Me(dtS532Column.S532_ReadOnlyColumn) = Value
            End Set
        End Property

        Public Property S532_Enabled() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_EnabledColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Stores the value directly; the getter's False fallback applies only if DBNull
                ' reaches the column some other way.
                Me(dtS532Column.S532_EnabledColumn) = Value
            End Set
        End Property

        Public Property S532_Zoom() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_ZoomColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Stored directly; any True or False written here reads back unchanged.
                Me(dtS532Column.S532_ZoomColumn) = Value
            End Set
        End Property

        Public Property S532_DClosed() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_DClosedColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' For example, writing 12 stores 12, and writing 0 afterwards replaces it with
                ' DBNull.
                If Value = 0 Then
                    Me(dtS532Column.S532_DClosedColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_DClosedColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_DOpen() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_DOpenColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same zero-to-DBNull rule as the other Integer properties, so 0 and "unset"
                ' cannot be told apart when reading.
                If Value = 0 Then
                    Me(dtS532Column.S532_DOpenColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_DOpenColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_AChars() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_ACharsColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Negative numbers are kept as they are; only 0 is turned into DBNull.
                If Value = 0 Then
                    Me(dtS532Column.S532_ACharsColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_ACharsColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_UpCase() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_UpCaseColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Direct Boolean store, with False as the column default for new rows.
                Me(dtS532Column.S532_UpCaseColumn) = Value
            End Set
        End Property

        Public Property S532_SGSeparator() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_SGSeparatorColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Written as given; the column's False default covers rows that never set it.
                Me(dtS532Column.S532_SGSeparatorColumn) = Value
            End Set
        End Property

        Public Property S532_US() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_USColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    ' Writing 0 clears the column to DBNull; any other value, for example 7, is
                    ' stored and read back as 7.
                    Me(dtS532Column.S532_USColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_USColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_FixedCol() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_FixedColColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Direct Boolean store; the getter returns the stored value or False for DBNull.
                Me(dtS532Column.S532_FixedColColumn) = Value
            End Set
        End Property

        Public Property S532_IdValidate() As String
            Get
                Try
                    Return CType(Me(dtS532Column.S532_IdValidateColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' "" and Nothing both store DBNull; anything longer than 40 characters keeps only
                ' its first 40.
                If Value = "" Then
                    Me(dtS532Column.S532_IdValidateColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_IdValidateColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S532_IdDisable() As String
            Get
                Try
                    Return CType(Me(dtS532Column.S532_IdDisableColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' For example, a 50-character value is stored as its first 40 characters, and ""
                ' clears the column to DBNull.
                If Value = "" Then
                    Me(dtS532Column.S532_IdDisableColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_IdDisableColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S532_SND00() As Boolean
            Get
                Try
                    Return CType(Me(dtS532Column.S532_SND00Column), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Stored directly, with False as the default a new row starts with.
                Me(dtS532Column.S532_SND00Column) = Value
            End Set
        End Property

        Public Property S532_Width() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_WidthColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' A value of 0 cannot be kept and is stored as DBNull; nonzero values, including
                ' negatives, are stored as given.
                If Value = 0 Then
                    Me(dtS532Column.S532_WidthColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_WidthColumn) = Value
                End If
            End Set
        End Property

        Public Property S532_DateType() As String
            Get
                Try
                    Return CType(Me(dtS532Column.S532_DateTypeColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Same 40-character cut and empty-to-DBNull mapping as the other non-key string
                ' columns.
                If Value = "" Then
                    Me(dtS532Column.S532_DateTypeColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_DateTypeColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S532_FormatDate() As Integer
            Get
                Try
                    Return CType(Me(dtS532Column.S532_FormatDateColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' 0 becomes DBNull and reads back as 0; every other value is stored unchanged.
                If Value = 0 Then
                    Me(dtS532Column.S532_FormatDateColumn) = System.Convert.DBNull
                Else
                    Me(dtS532Column.S532_FormatDateColumn) = Value
                End If
            End Set
        End Property

    End Class 'S532ColumnRow


End Class 'dsS532Column
