' Defines a typed DataSet with one table whose rows are keyed by the pair PK_TipoCtrl and
' PK_Identificativo and carry two optional strings, S503_BackColorArg and S503_ForeColorArg, plus
' the Boolean S503_BrightnessAdjust. The outer class owns the table and builds it in one of two
' ways: from scratch through InitClass, or on deserialization from a serialized XML schema
' followed by InitVars. The nested table class defines the columns, the two-column primary key and
' typed row creation. The nested row class wraps each column in a property that truncates strings
' on write and maps DBNull to "" or False on read. Any path that rebuilds Tables must end in
' InitVars so the cached table and column fields refer to the live objects.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Runtime.Serialization
Imports System.Xml


Imports Bridator.Framework.Base.Serv_DefBase

<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS503ValoriColore
    Inherits DataSetBase

#Region "Dichiarazioni"
    ''' <summary>
    ''' Cached reference returned by the S503ValoriColore property; it is not updated automatically
    ''' when Tables changes, so every rebuild path re-binds it through InitClass or InitVars.
    ''' </summary>
    Private dtS503ValoriColore As S503ValoriColoreDataTable
#End Region

#Region "Costruttori/Inizializzazioni"
    ''' <summary>
    ''' Creates an empty dataset with the default schema from InitClass; no rows are added.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Call InitClass()
    End Sub

    ''' <summary>
    ''' Deserialization constructor: the presence of the "XmlSchema" entry decides whether the
    ''' schema is rebuilt from the serialized text or falls back to the default InitClass schema.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim strSchema As String

        strSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not (strSchema Is Nothing) Then
            Dim ds As DataSet
            ds = New DataSet
            ' Only the schema is read into a temporary DataSet, so ds has tables and constraints
            ' but no rows at this point.
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' The typed table is added with its name only and no columns; the Merge below fills
            ' it, because tables with matching names are merged into the existing one and
            ' MissingSchemaAction.Add creates the absent columns and constraints.
            If Not (ds.Tables("S503ValoriColore") Is Nothing) Then Me.Tables.Add(New S503ValoriColoreDataTable(ds.Tables("S503ValoriColore")))
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets the incoming schema win where it differs; since ds holds
            ' no rows, only structure is copied here.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow Merge, because InitVars binds the cached fields by column name and the
            ' columns exist only after the merge.
            Call Me.InitVars()
        Else
            Call Me.InitClass()
        End If
        ' This runs only once the typed table and bridator columns are in place, so that the serialized
        ' rows load into S503ValoriColoreRow objects.
        Call Me.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Tables lookup by name yields Nothing when the table is absent, for example after a schema
    ''' without it was deserialized; the guard skips column binding in that case and leaves the
    ''' property returning Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS503ValoriColore = Tables("S503ValoriColore")
        If Not Me.dtS503ValoriColore Is Nothing Then Call Me.dtS503ValoriColore.InitVars()
    End Sub

    ''' <summary>
    ''' Sets EnforceConstraints True, so the table's unique key rejects a duplicate key pair as soon
    ''' as a row is added.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsS503ValoriColore"
        Me.EnforceConstraints = True

        Me.dtS503ValoriColore = New S503ValoriColoreDataTable
        Me.Tables.Add(Me.dtS503ValoriColore)
    End Sub

    ''' <summary>
    ''' Returning False keeps the Tables collection out of property-based serialization; the typed
    ''' table is always recreated by InitClass or the serialization constructor instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Linear scan of Tables that returns the first table whose runtime type equals objtype
    ''' exactly, or Nothing if none matches or objtype is Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dt As DataTable

        For Each dt In Me.Tables
            ' Type equality, not assignability: a table of a type derived from objtype is not
            ' matched.
            If System.Object.Equals(dt.GetType, objtype) Then
                Return dt
            End If
        Next

        Return Nothing
    End Function
#End Region

#Region "Properties"
    Public ReadOnly Property S503ValoriColore() As S503ValoriColoreDataTable
        Get
            Return Me.dtS503ValoriColore
        End Get
    End Property
#End Region

#Region "Clone/Copy"
    ''' <summary>
    ''' The base clone copies structure but not the cached fields, so InitVars re-binds the table
    ''' and column fields against the clone's own Tables collection.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim obj As dsS503ValoriColore
        obj = CType(MyBase.Clone(), dsS503ValoriColore)
        obj.InitVars()
        Return obj
    End Function
#End Region

#Region "Classi Tabelle"
    ''' <summary>
    ''' Typed table whose column fields are bound either by InitClass, which creates them, or by
    ''' InitVars, which looks them up by name in an existing schema.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S503ValoriColoreDataTable
        Inherits DataTableBase
        Implements IEnumerable

#Region "Dichiarazioni"
        Private dcPK_TipoCtrl As DataColumn
        Private dcPK_Identificativo As DataColumn
        Private dcS503_BackColorArg As DataColumn
        Private dcS503_ForeColorArg As DataColumn
        Private dcS503_BrightnessAdjust As DataColumn
#End Region

#Region "Costruttori/Inizializzazioni"
        ''' <summary>
        ''' Default constructor: builds the columns and key first, then sets the DataTableBase
        ''' properties, which hold the same values in both constructors.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S503ValoriColore")

            Call Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Only the name of the passed table is used; no columns are created here, and the caller
        ''' must supply them, as the dataset's serialization constructor does through Merge followed
        ''' by InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds the column fields by name. A column missing from the table leaves bridator field
        ''' Nothing, and the matching row property then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_TipoCtrl = MyBase.Columns("PK_TipoCtrl")
            Me.dcPK_Identificativo = MyBase.Columns("PK_Identificativo")
            Me.dcS503_BackColorArg = MyBase.Columns("S503_BackColorArg")
            Me.dcS503_ForeColorArg = MyBase.Columns("S503_ForeColorArg")
            Me.dcS503_BrightnessAdjust = MyBase.Columns("S503_BrightnessAdjust")
        End Sub

        Private Sub InitClass()
            ' The two key columns are non-nullable strings; MaxLength 40 and 10 are the same
            ' limits the row setters apply with Left, so a value set through a row property never
            ' exceeds the column length.
            Me.dcPK_TipoCtrl = New DataColumn("PK_TipoCtrl", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_TipoCtrl.MaxLength = 40
            Me.dcPK_TipoCtrl.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_TipoCtrl)

            Me.dcPK_Identificativo = New DataColumn("PK_Identificativo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_Identificativo.MaxLength = 10
            Me.dcPK_Identificativo.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_Identificativo)

            ' The colour argument columns allow DBNull; the row setter stores DBNull for an empty
            ' string.
            Me.dcS503_BackColorArg = New DataColumn("S503_BackColorArg", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS503_BackColorArg.MaxLength = 20
            MyBase.Columns.Add(Me.dcS503_BackColorArg)

            Me.dcS503_ForeColorArg = New DataColumn("S503_ForeColorArg", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS503_ForeColorArg.MaxLength = 20
            MyBase.Columns.Add(Me.dcS503_ForeColorArg)

            ' New rows start with False here, so the Boolean getter only meets DBNull if a caller
            ' writes it explicitly.
            Me.dcS503_BrightnessAdjust = New DataColumn("S503_BrightnessAdjust", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcS503_BrightnessAdjust.DefaultValue = False
            MyBase.Columns.Add(Me.dcS503_BrightnessAdjust)

            ' The final True makes this constraint the table's PrimaryKey, which Rows.Find in
            ' FindByKey requires; adding a second row with the same key pair throws a
            ' ConstraintException.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS503ValoriColore", New DataColumn() {Me.dcPK_TipoCtrl, Me.dcPK_Identificativo}, True))
        End Sub
#End Region

#Region "Properties"
        Public ReadOnly Property PK_TipoCtrlColumn() As DataColumn
            Get
                Return Me.dcPK_TipoCtrl
            End Get
        End Property

        Public ReadOnly Property PK_IdentificativoColumn() As DataColumn
            Get
                Return Me.dcPK_Identificativo
            End Get
        End Property

        Public ReadOnly Property S503_BackColorArgColumn() As DataColumn
            Get
                Return Me.dcS503_BackColorArg
            End Get
        End Property

        Public ReadOnly Property S503_ForeColorArgColumn() As DataColumn
            Get
                Return Me.dcS503_ForeColorArg
            End Get
        End Property

        Public ReadOnly Property S503_BrightnessAdjustColumn() As DataColumn
            Get
                Return Me.dcS503_BrightnessAdjust
            End Get
        End Property

        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S503ValoriColoreRow
            Get
                Return CType(MyBase.Rows(index), S503ValoriColoreRow)
            End Get
        End Property
#End Region

#Region "Clone/Copy"
        Public Overrides Function Clone() As DataTable
            Dim obj As S503ValoriColoreDataTable
            obj = CType(MyBase.Clone(), S503ValoriColoreDataTable)
            obj.InitVars()
            Return obj
        End Function
#End Region

#Region "Metodi"
        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast always succeeds; the row is detached
        ''' until passed to AddS503ValoriColoreRow.
        ''' </summary>
        Public Function NewS503ValoriColoreRow() As S503ValoriColoreRow
            Return CType(Me.NewRow, S503ValoriColoreRow)
        End Function

        ''' <summary>
        ''' Rows.Remove deletes and accepts in one step, so the removal leaves no Deleted row behind
        ''' to be seen as a pending change.
        ''' </summary>
        Public Sub RemoveS503ValoriColoreRow(ByVal row As S503ValoriColoreRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS503ValoriColoreRow(ByVal row As S503ValoriColoreRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The enumerator yields the rows as S503ValoriColoreRow instances, because
        ''' NewRowFromBuilder creates every row.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Called by the DataTable machinery for every new row, including rows loaded by Merge or
        ''' deserialization, which is what makes the typed casts elsewhere valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S503ValoriColoreRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S503ValoriColoreRow)
        End Function
#End Region

#Region "Find"
        ''' <summary>
        ''' Returns Nothing when no row matches. Stored keys are truncated by the row setters, so
        ''' pass the truncated value: a 12-char identifier is stored as bridator first 10 chars and will
        ''' not be found by the full 12 chars.
        ''' </summary>
        Public Function FindByKey(ByVal PK_TipoCtrl As String, ByVal PK_Identificativo As String) As S503ValoriColoreRow
            Return CType(MyBase.Rows.Find(New Object() {PK_TipoCtrl, PK_Identificativo}), S503ValoriColoreRow)
        End Function
#End Region

    End Class
#End Region

#Region "Classi Righe"
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S503ValoriColoreRow
        Inherits DataRow

#Region "Dichiarazioni"
        Private dtS503ValoriColore As S503ValoriColoreDataTable
#End Region

#Region "Costruttori/Inizializzazioni"
        ''' <summary>
        ''' Caches the owning table as its typed class so the properties can reach the column
        ''' fields; the cast relies on rows being created only through this table's
        ''' NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            Me.dtS503ValoriColore = CType(Me.Table, S503ValoriColoreDataTable)
        End Sub
#End Region

#Region "Properties"
        Public Property PK_TipoCtrl() As String
            Get
                ' DBNull cannot be converted to String, so the InvalidCastException is turned into
                ' ""; a key column is never null once the row is added, but a fresh detached row
                ' can still hold DBNull.
                Try
                    Return CType(Me(Me.dtS503ValoriColore.PK_TipoCtrlColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Left truncates to the column limit and returns "" for Nothing, so a Nothing key
                ' is stored as "", not as a null.
                Me(Me.dtS503ValoriColore.PK_TipoCtrlColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_Identificativo() As String
            Get
                Try
                    Return CType(Me(Me.dtS503ValoriColore.PK_IdentificativoColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS503ValoriColore.PK_IdentificativoColumn) = Left(Value, 10)
            End Set
        End Property

        Public Property S503_BackColorArg() As String
            Get
                Try
                    Return CType(Me(Me.dtS503ValoriColore.S503_BackColorArgColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Value = "" is also True for Nothing, so both become DBNull; a 25-character value
                ' is stored as its first 20 characters.
                If Value = "" Then
                    Me(Me.dtS503ValoriColore.S503_BackColorArgColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS503ValoriColore.S503_BackColorArgColumn) = Left(Value, 20)
                End If
            End Set
        End Property

        Public Property S503_ForeColorArg() As String
            Get
                Try
                    Return CType(Me(Me.dtS503ValoriColore.S503_ForeColorArgColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS503ValoriColore.S503_ForeColorArgColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS503ValoriColore.S503_ForeColorArgColumn) = Left(Value, 20)
                End If
            End Set
        End Property

        Public Property S503_BrightnessAdjust() As Boolean
            Get
                Try
                    ' A DBNull value raises InvalidCastException and is reported as False, the
                    ' same as the column default.
                    Return CType(Me(Me.dtS503ValoriColore.S503_BrightnessAdjustColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS503ValoriColore.S503_BrightnessAdjustColumn) = Value
            End Set
        End Property
#End Region

    End Class
#End Region

End Class
