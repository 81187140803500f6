' Defines a typed ADO.NET DataSet holding one "Versioning" table, whose rows carry a string key, a
' read-only byte-array stamp, two dates, a short string, an update flag and a major/minor/revision
' version triple. The dataset constructor builds the table with its columns and unique key. The
' typed table keeps each DataColumn in a field so the row class can read and write by column. Row
' getters turn DBNull or failed casts into type defaults, and setters turn those same defaults
' back into DBNull. After Clone or deserialization, InitVars must run so the cached table and
' column fields point at the new objects rather than the source ones.
Option Strict Off
Option Explicit On 

<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsVersioning
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

    ' ************************** 
    ' Dichiarazione della tabella Versioning
#Region " TabellaVersioning "
    ''' <summary>
    ''' Typed view of the "Versioning" table, set by InitClass or InitVars; it stays Nothing if a
    ''' deserialized schema had no table of that name.
    ''' </summary>
    Private dtVersioning As VersioningDataTable

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class VersioningDataTable
        Inherits Bridator.Framework.Base.Serv_DefBase.DataTableBase
        Implements IEnumerable

        ''' <summary>
        ''' Builds all nine columns through InitClass before setting the base-class settings, so a
        ''' table made this way is ready to hold rows at once.
        ''' </summary>
        Friend Sub New()
            MyBase.New("Versioning")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKALLDB"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Copies only the table name and the base-class settings, and creates no columns; the
        ''' deserializing constructor fills the columns later through Merge and then binds the
        ''' fields with InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKALLDB"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds the column fields by name to columns already in the table. A missing name leaves
        ''' its field Nothing, and every row property using that field then fails, so this must run
        ''' after the columns exist.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_ID = MyBase.Columns("PK_ID")
            Me.dcVers_UV = MyBase.Columns("Vers_UV")
            Me.dcVers_DUV = MyBase.Columns("Vers_DUV")
            Me.dcVers_SUV = MyBase.Columns("Vers_SUV")
            Me.dcVers_UpdateState = MyBase.Columns("Vers_UpdateState")
            Me.dcVers_UpdateDate = MyBase.Columns("Vers_UpdateDate")
            Me.dcVers_Major = MyBase.Columns("Vers_Major")
            Me.dcVers_Minor = MyBase.Columns("Vers_Minor")
            Me.dcVers_Revision = MyBase.Columns("Vers_Revision")
        End Sub

        Private Sub InitClass()
            Me.dcPK_ID = New DataColumn("PK_ID", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_ID.MaxLength = 20
            Me.dcPK_ID.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_ID)
            ' ReadOnly makes DataRow reject writes to this column once the row has been added to a
            ' table; a detached new row can still take a value.
            Me.dcVers_UV = New DataColumn("Vers_UV", GetType(System.Byte()), Nothing, System.Data.MappingType.Element)
            Me.dcVers_UV.ReadOnly = True
            MyBase.Columns.Add(Me.dcVers_UV)
            Me.dcVers_DUV = New DataColumn("Vers_DUV", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcVers_DUV)
            Me.dcVers_SUV = New DataColumn("Vers_SUV", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcVers_SUV.MaxLength = 10
            MyBase.Columns.Add(Me.dcVers_SUV)
            ' With DefaultValue False, a new row satisfies the non-null rule without the caller
            ' ever setting the flag.
            Me.dcVers_UpdateState = New DataColumn("Vers_UpdateState", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            Me.dcVers_UpdateState.DefaultValue = False
            Me.dcVers_UpdateState.AllowDBNull = False
            MyBase.Columns.Add(Me.dcVers_UpdateState)
            Me.dcVers_UpdateDate = New DataColumn("Vers_UpdateDate", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            Me.dcVers_UpdateDate.AllowDBNull = False
            MyBase.Columns.Add(Me.dcVers_UpdateDate)
            Me.dcVers_Major = New DataColumn("Vers_Major", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcVers_Major)
            Me.dcVers_Minor = New DataColumn("Vers_Minor", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcVers_Minor)
            Me.dcVers_Revision = New DataColumn("Vers_Revision", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.dcVers_Revision)
            ' Passing True makes PK_ID the table's primary key, which Rows.Find in FindByKey
            ' depends on; adding a second row with the same PK_ID throws while constraints are
            ' enforced.
            Me.Constraints.Add(New UniqueConstraint("UqcVersioning", New DataColumn() {Me.dcPK_ID}, True))
        End Sub

        Private dcPK_ID As DataColumn

        Public ReadOnly Property PK_IDColumn() As DataColumn
            Get
                Return dcPK_ID
            End Get
        End Property

        Private dcVers_UV As DataColumn

        Public ReadOnly Property Vers_UVColumn() As DataColumn
            Get
                Return dcVers_UV
            End Get
        End Property

        Private dcVers_DUV As DataColumn

        Public ReadOnly Property Vers_DUVColumn() As DataColumn
            Get
                Return dcVers_DUV
            End Get
        End Property

        Private dcVers_SUV As DataColumn

        Public ReadOnly Property Vers_SUVColumn() As DataColumn
            Get
                Return dcVers_SUV
            End Get
        End Property

        Private dcVers_UpdateState As DataColumn

        Public ReadOnly Property Vers_UpdateStateColumn() As DataColumn
            Get
                Return dcVers_UpdateState
            End Get
        End Property

        Private dcVers_UpdateDate As DataColumn

        Public ReadOnly Property Vers_UpdateDateColumn() As DataColumn
            Get
                Return dcVers_UpdateDate
            End Get
        End Property

        Private dcVers_Major As DataColumn

        Public ReadOnly Property Vers_MajorColumn() As DataColumn
            Get
                Return dcVers_Major
            End Get
        End Property

        Private dcVers_Minor As DataColumn

        Public ReadOnly Property Vers_MinorColumn() As DataColumn
            Get
                Return dcVers_Minor
            End Get
        End Property

        Private dcVers_Revision As DataColumn

        Public ReadOnly Property Vers_RevisionColumn() As DataColumn
            Get
                Return dcVers_Revision
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows directly, so an index outside 0 to Count-1 throws rather than returning
        ''' Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As VersioningRow
            Get
                Return CType(MyBase.Rows(index), VersioningRow)
            End Get
        End Property

        ''' <summary>
        ''' The base clone copies structure, not rows; InitVars rebinds the copy's column fields to
        ''' its own columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As VersioningDataTable = CType(MyBase.Clone, VersioningDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returns a detached row built through NewRowFromBuilder; it joins the table only when
        ''' passed to AddVersioningRow.
        ''' </summary>
        Public Function NewVersioningRow() As VersioningRow
            Return CType(Me.NewRow, VersioningRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so the removal leaves
        ''' no deleted row behind to report on a later update.
        ''' </summary>
        Public Sub RemoveVersioningRow(ByVal row As VersioningRow)
            MyBase.Rows.Remove(row)
        End Sub

        Public Sub AddVersioningRow(ByVal row As VersioningRow)
            MyBase.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates the DataRow objects in Rows; each one is a VersioningRow because
        ''' NewRowFromBuilder creates every row.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' DataTable calls this for every row it creates, including rows loaded by Merge or
        ''' deserialization, so all rows get the typed properties.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New VersioningRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(VersioningRow)
        End Function

        ''' <summary>
        ''' Looks up by the primary key set in InitClass and returns Nothing when no row matches.
        ''' The argument is not truncated, so a 25-character id never matches a key stored by the
        ''' PK_ID setter.
        ''' </summary>
        Public Function FindByKey(ByVal PK_ID As String) As VersioningRow
            Return CType(Me.Rows.Find(New Object() {PK_ID}), VersioningRow)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class VersioningRow
        Inherits DataRow

        ''' <summary>
        ''' Cached typed table used by every property to reach its column.
        ''' </summary>
        Private dtVersioning As VersioningDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the typed table so the properties can reach bridator column fields. Rows
            ' created by any other table type fail this cast.
            Me.dtVersioning = CType(Me.Table, VersioningDataTable)
        End Sub

        ''' <summary>
        ''' Reading a DBNull key fails the String cast and yields "" instead of an exception.
        ''' </summary>
        Public Property PK_ID() As String
            Get
                Dim ret As String
                Try
                    ret = CType(Me(Me.dtVersioning.PK_IDColumn), String)
                Catch e As InvalidCastException
                    ret = ""
                End Try
                Return ret
            End Get
            Set(ByVal Value As String)
                ' Cuts the value to the column's MaxLength of 20, so a 25-character id keeps
                ' bridator first 20. Two ids that share their first 20 characters then collide on
                ' the unique constraint.
                Me(Me.dtVersioning.PK_IDColumn) = Left(Value, 20)
            End Set
        End Property

        ''' <summary>
        ''' A DBNull stamp fails the array cast, so the getter returns Nothing.
        ''' </summary>
        Public Property Vers_UV() As Byte()
            Get
                Dim ret As Byte()
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_UVColumn), Byte())
                Catch e As InvalidCastException
                    ret = Nothing
                End Try
                Return ret
            End Get
            Set(ByVal Value As Byte())
                Me(Me.dtVersioning.Vers_UVColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' New Date() (00:00 on 1 January 0001) stands for null both ways: the getter returns it
        ''' for DBNull and the setter stores DBNull for it, so that exact date cannot be kept as a
        ''' real value.
        ''' </summary>
        Public Property Vers_DUV() As Date
            Get
                Dim ret As Date
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_DUVColumn), Date)
                Catch e As InvalidCastException
                    ret = New Date()
                End Try
                Return ret
            End Get
            Set(ByVal Value As Date)
                If Value = New Date() Then
                    Me(Me.dtVersioning.Vers_DUVColumn) = Convert.DBNull
                Else
                    Me(Me.dtVersioning.Vers_DUVColumn) = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same convention as the dates, with "" standing for null.
        ''' </summary>
        Public Property Vers_SUV() As String
            Get
                Dim ret As String
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_SUVColumn), String)
                Catch e As InvalidCastException
                    ret = ""
                End Try
                Return ret
            End Get
            Set(ByVal Value As String)
                ' VB string comparison treats Nothing as equal to "", so both store DBNull; any
                ' other value is cut to the column's 10-character limit, e.g. a 12-character
                ' string keeps its first 10.
                If Value = "" Then
                    Me(Me.dtVersioning.Vers_SUVColumn) = Convert.DBNull
                Else
                    Me(Me.dtVersioning.Vers_SUVColumn) = Left(Value, 10)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Returns False if the cell holds DBNull; the column's default also gives False, so an
        ''' unset flag and a cleared one read the same.
        ''' </summary>
        Public Property Vers_UpdateState() As Boolean
            Get
                Dim ret As Boolean
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_UpdateStateColumn), Boolean)
                Catch e As InvalidCastException
                    ret = False
                End Try
                Return ret
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtVersioning.Vers_UpdateStateColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns New Date() when the cell cannot be cast; the setter writes DBNull for
        ''' that value.
        ''' </summary>
        Public Property Vers_UpdateDate() As Date
            Get
                Dim ret As Date
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_UpdateDateColumn), Date)
                Catch e As InvalidCastException
                    ret = New Date()
                End Try
                Return ret
            End Get
            Set(ByVal Value As Date)
                If Value = New Date() Then
                    Me(Me.dtVersioning.Vers_UpdateDateColumn) = Convert.DBNull
                Else
                    Me(Me.dtVersioning.Vers_UpdateDateColumn) = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Zero stands for null: setting version 2.0.5 stores Vers_Minor as DBNull, and reading it
        ''' back yields 0 through the failed cast.
        ''' </summary>
        Public Property Vers_Major() As Integer
            Get
                Dim ret As Integer
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_MajorColumn), Integer)
                Catch e As InvalidCastException
                    ret = 0
                End Try
                Return ret
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtVersioning.Vers_MajorColumn) = Convert.DBNull
                Else
                    Me(Me.dtVersioning.Vers_MajorColumn) = Value
                End If
            End Set
        End Property

        Public Property Vers_Minor() As Integer
            Get
                Dim ret As Integer
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_MinorColumn), Integer)
                Catch e As InvalidCastException
                    ret = 0
                End Try
                Return ret
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtVersioning.Vers_MinorColumn) = Convert.DBNull
                Else
                    Me(Me.dtVersioning.Vers_MinorColumn) = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same zero-as-null convention as Vers_Major and Vers_Minor.
        ''' </summary>
        Public Property Vers_Revision() As Integer
            Get
                Dim ret As Integer
                Try
                    ret = CType(Me(Me.dtVersioning.Vers_RevisionColumn), Integer)
                Catch e As InvalidCastException
                    ret = 0
                End Try
                Return ret
            End Get
            Set(ByVal Value As Integer)
                If Value = 0 Then
                    Me(Me.dtVersioning.Vers_RevisionColumn) = Convert.DBNull
                Else
                    Me(Me.dtVersioning.Vers_RevisionColumn) = Value
                End If
            End Set
        End Property
    End Class
#End Region

    ' ************************** 
    ' Dichiarazione Del DataSet

#Region " Dichiarazione Del DataSet "
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Rebuilds the dataset from a serialized XmlSchema string when one is present, or builds the
    ''' default table otherwise, then loads the serialized data with GetSerializationData.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New()
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not (strSchema) Is Nothing Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' The typed table is added before Merge so the merge fills this table, and its rows
            ' are created as VersioningRow, instead of a plain DataTable being added.
            If Not (ds.Tables("Versioning")) Is Nothing Then _
                Me.Tables.Add(New VersioningDataTable(ds.Tables("Versioning")))
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add copies the columns and constraints from the schema into the
            ' empty typed table; InitVars must follow so the column fields find them.
            Me.Merge(ds, False, MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.InitClass()
        End If
        Me.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Also called by Clone; when no "Versioning" table exists, dtVersioning stays Nothing and the
    ''' Versioning property returns Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtVersioning = CType(Me.Tables("Versioning"), VersioningDataTable)
        If Not (Me.dtVersioning Is Nothing) Then Me.dtVersioning.InitVars()
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsVersioning"
        ' Enforcing constraints makes the PK_ID unique key throw on duplicates as rows are added.
        Me.EnforceConstraints = True
        Me.dtVersioning = New VersioningDataTable()
        Me.Tables.Add(Me.dtVersioning)

    End Sub

    ''' <summary>
    ''' Returning False stops Tables from being serialized as a property; the schema travels in the
    ''' XmlSchema entry that the deserializing constructor reads.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function


    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares exact runtime types, so a subclass of objtype does not match; e.g.
    ''' GetType(VersioningDataTable) returns the Versioning table, and any type not in Tables
    ''' returns Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As Bridator.Framework.Base.Serv_DefBase.DataTableBase
        Dim dt As DataTable
        For Each dt In Me.Tables
            If Equals(dt.GetType, objtype) Then Return CType(dt, Bridator.Framework.Base.Serv_DefBase.DataTableBase)
        Next
        Return Nothing
    End Function

    Public ReadOnly Property Versioning() As VersioningDataTable
        Get
            Return Me.dtVersioning
        End Get
    End Property

    ''' <summary>
    ''' The base clone copies the schema without rows.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsVersioning = CType(MyBase.Clone, dsVersioning)
        ' Rebinds dtVersioning and bridator column fields to the cloned tables rather than the
        ' source ones.
        cln.InitVars()
        Return cln
    End Function

#End Region

End Class
