' Defines a typed DataSet with one table listing script names, each keyed by a database name and a
' number taken together. The outer class owns and caches the table. The nested table class builds
' the three required columns and the two-column primary key. The nested row class exposes typed
' properties that read DBNull as a default value. The parameterless constructor binds the cached
' fields through InitClass, while deserialization and Clone rebind them by name through InitVars.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports Bridator.Framework.Base.Serv_DefBase

<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS555ElencoArcStandard
    Inherits DataSetBase

    ''' <summary>
    ''' Cached typed table behind the S555ElencoArcStandard property; it is Nothing until InitClass
    ''' or InitVars assigns it.
    ''' </summary>
    Private dtS555ElencoArcStandard As S555ElencoArcStandardDataTable

#Region "Costruttori"
    ''' <summary>
    ''' Builds the fixed schema through InitClass, so a new instance already has its empty table,
    ''' columns and key.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ' This section is required for Dataset serialization
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim strSchema As String

        ' The schema is stored as an XML string under the key XmlSchema; without it the fixed
        ' schema from InitClass is used.
        strSchema = CStr(info.GetValue("XmlSchema", GetType(System.String)))
        If Not (strSchema Is Nothing) Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' The typed table is added before Merge so the incoming rows land in it rather than in
            ' a plain DataTable. This table is created without columns of bridator own.
            If Not (ds.Tables("S555ElencoArcStandard") Is Nothing) Then Tables.Add(New S555ElencoArcStandardDataTable(ds.Tables("S555ElencoArcStandard")))
            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets the incoming content overwrite, and
            ' MissingSchemaAction.Add supplies the columns the typed table was created without.
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow Merge, since the columns the fields point to exist only after it.
            InitVars()
        Else
            InitClass()
        End If
        ' Loads the serialized data once the tables exist, in both branches.
        GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Looks up the table and bridator columns again by name. A missing table leaves the field Nothing
    ''' and skips the column lookup.
    ''' </summary>
    Friend Sub InitVars()
        dtS555ElencoArcStandard = CType(Tables("S555ElencoArcStandard"), S555ElencoArcStandardDataTable)
        If Not (dtS555ElencoArcStandard Is Nothing) Then dtS555ElencoArcStandard.InitVars()
    End Sub

    ''' <summary>
    ''' Sets the DataSet name, turns constraint checking on and adds one new typed table whose
    ''' InitClass creates its columns.
    ''' </summary>
    Private Sub InitClass()
        DataSetName = "dsS555ElencoArcStandard"
        EnforceConstraints = True

        dtS555ElencoArcStandard = New S555ElencoArcStandardDataTable()
        Tables.Add(dtS555ElencoArcStandard)
    End Sub
#End Region

#Region "Non serializzo Table e Relations"
    ''' <summary>
    ''' Returning False keeps Tables out of design-time property serialization; the constructors
    ''' rebuild the table instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns the first table whose runtime type equals objtype exactly; with no match the loop
    ''' ends without a Return and the function yields Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim duo As Data.DataTable

        For Each duo In Tables
            If (duo.GetType.Equals(objtype)) Then
                Return duo
            End If
        Next
    End Function
#End Region

    Public ReadOnly Property S555ElencoArcStandard() As S555ElencoArcStandardDataTable
        Get
            Return dtS555ElencoArcStandard
        End Get
    End Property

    ''' <summary>
    ''' InitVars points the cached table and column fields at the copy's own objects, so the copy's
    ''' typed properties are bound to bridator table.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim ds As dsS555ElencoArcStandard

        ds = CType(MyBase.Clone(), dsS555ElencoArcStandard)
        ds.InitVars()
        Return ds
    End Function

    ''' <summary>
    ''' Typed table whose columns come either from InitClass, for a fresh table, or from a merge
    ''' followed by InitVars.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S555ElencoArcStandardDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column objects handed out by the ...Column properties; Clone and InitVars re-read
        ''' them by name so they belong to this table.
        ''' </summary>
        Private dcPK_NomeDb As DataColumn
        Private dcPK_NumArc As DataColumn
        Private dcS555_NomeScript As DataColumn

        Friend Sub New()
            MyBase.New("S555ElencoArcStandard")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Copies only the table name and creates no columns; the caller merges them in and then
        ''' calls InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' A column name that is absent leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_NomeDb = Columns("PK_NomeDb")
            dcPK_NumArc = Columns("PK_NumArc")
            dcS555_NomeScript = Columns("S555_NomeScript")
        End Sub

        Private Sub InitClass()
            dcPK_NomeDb = New DataColumn("PK_NomeDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength 128 matches the Left(Value, 128) in the row's PK_NomeDb setter.
            dcPK_NomeDb.MaxLength = 128
            dcPK_NomeDb.AllowDBNull = False
            Columns.Add(dcPK_NomeDb)
            dcPK_NumArc = New DataColumn("PK_NumArc", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' The column has no default and refuses DBNull, so a row needs a number set before it
            ' is added.
            dcPK_NumArc.AllowDBNull = False
            Columns.Add(dcPK_NumArc)
            dcS555_NomeScript = New DataColumn("S555_NomeScript", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS555_NomeScript.MaxLength = 255
            ' Also refuses DBNull, so a row must carry a script name before it is added.
            dcS555_NomeScript.AllowDBNull = False
            Columns.Add(dcS555_NomeScript)
            ' Both key columns together form the primary key, in the same order FindByKey passes
            ' them. For example, ("A", 1) and ("A", 2) can both exist, but a second ("A", 1) is
            ' refused.
            Constraints.Add(New UniqueConstraint("UqcS555ElencoArcStandard", New DataColumn() {dcPK_NomeDb, dcPK_NumArc}, True))
        End Sub

        Public ReadOnly Property PK_NomeDbColumn() As DataColumn
            Get
                Return dcPK_NomeDb
            End Get
        End Property

        Public ReadOnly Property PK_NumArcColumn() As DataColumn
            Get
                Return dcPK_NumArc
            End Get
        End Property

        Public ReadOnly Property S555_NomeScriptColumn() As DataColumn
            Get
                Return dcS555_NomeScript
            End Get
        End Property

        Public ReadOnly Property Count() As Int32
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position; an index outside 0 to Count-1 throws.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Int32) As S555ElencoArcStandardRow
            Get
                Return CType(Rows(index), S555ElencoArcStandardRow)
            End Get
        End Property

        ''' <summary>
        ''' The base copy keeps stale column fields, so InitVars rebinds them to the copy's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim dt As S555ElencoArcStandardDataTable

            dt = CType(MyBase.Clone(), S555ElencoArcStandardDataTable)
            dt.InitVars()
            Return dt
        End Function

        ''' <summary>
        ''' The row is typed through NewRowFromBuilder and stays detached until
        ''' AddS555ElencoArcStandardRow.
        ''' </summary>
        Public Function NewS555ElencoArcStandardRow() As S555ElencoArcStandardRow
            Return CType(NewRow(), S555ElencoArcStandardRow)
        End Function

        Public Sub RemoveS555ElencoArcStandardRow(ByVal row As S555ElencoArcStandardRow)
            Rows.Remove(row)
        End Sub

        Public Sub AddS555ElencoArcStandardRow(ByVal row As S555ElencoArcStandardRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Called by NewRow and during loading, so every row is an S555ElencoArcStandardRow and the
        ''' casts in Item and FindByKey hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S555ElencoArcStandardRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S555ElencoArcStandardRow)
        End Function

        ''' <summary>
        ''' Looks the pair up through the primary key and returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_NomeDb As System.String, ByVal PK_NumArc As System.Int32) As S555ElencoArcStandardRow
            Return CType(Rows.Find(New Object() {PK_NomeDb, PK_NumArc}), S555ElencoArcStandardRow)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S555ElencoArcStandardRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table, cached so the properties can reach its column objects.
        ''' </summary>
        Private dtS555ElencoArcStandard As S555ElencoArcStandardDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            dtS555ElencoArcStandard = CType(Table, S555ElencoArcStandardDataTable)
        End Sub

        Public Property PK_NomeDb() As System.String
            Get
                Try
                    ' DBNull makes CType throw InvalidCastException, which is turned into an empty
                    ' string; the other getters return 0 or "" in the same way.
                    Return CType(Me(dtS555ElencoArcStandard.PK_NomeDbColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' A 200-character name is stored as bridator first 128 characters. Two names sharing
                ' those 128 characters then collide on the key.
                Me(dtS555ElencoArcStandard.PK_NomeDbColumn) = Left(Value, 128)
            End Set
        End Property

        Public Property PK_NumArc() As System.Int32
            Get
                Try
                    Return CType(Me(dtS555ElencoArcStandard.PK_NumArcColumn), System.Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As System.Int32)
                ' Stored as given, so 0 is a real key value here; nothing maps it to DBNull.
                Me(dtS555ElencoArcStandard.PK_NumArcColumn) = Value
            End Set
        End Property

        Public Property S555_NomeScript() As System.String
            Get
                Try
                    Return CType(Me(dtS555ElencoArcStandard.S555_NomeScriptColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' Nothing also compares equal to "" in VB, so both become DBNull rather than an
                ' empty string; any other value is cut to the 255-character limit.
                If Value = "" Then
                    Me(dtS555ElencoArcStandard.S555_NomeScriptColumn) = System.Convert.DBNull
                Else
                    Me(dtS555ElencoArcStandard.S555_NomeScriptColumn) = Left(Value, 255)
                End If
            End Set
        End Property

    End Class

End Class
