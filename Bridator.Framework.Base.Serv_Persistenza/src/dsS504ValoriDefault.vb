' Defines a typed DataSet with one table of string triples keyed by PK_ControlloName and
' PK_PropertyName, with the optional string S504_PropertyValue. The outer class creates the table
' through InitClass or, when deserialized, rebuilds it from the serialized XML schema by merging
' it into a name-only typed table and then calling InitVars. The table class binds its three
' column fields, makes the two name columns the primary key for FindByKey and creates typed rows.
' The row properties cut every string to 40 characters on write and return "" for DBNull on read,
' while an empty value string is stored as DBNull.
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
Public Class dsS504ValoriDefault
    Inherits DataSetBase

#Region "Dichiarazioni"
    Private dtS504ValoriDefault As S504ValoriDefaultDataTable
#End Region

#Region "Costruttori/Inizializzazioni"
    Public Sub New()
        MyBase.New()
        Call InitClass()
    End Sub

    ''' <summary>
    ''' Same sequence as the default path, except that the schema comes from the serialized text:
    ''' temporary DataSet, typed table added by name, Merge to create the columns, then InitVars to
    ''' bind the fields by name.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim strSchema As String

        strSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not (strSchema Is Nothing) Then
            Dim ds As DataSet
            ds = New DataSet
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' A schema without a table of this name leaves the dataset without the typed table,
            ' and InitVars then leaves the S504ValoriDefault property returning Nothing.
            If Not (ds.Tables("S504ValoriDefault") Is Nothing) Then Me.Tables.Add(New S504ValoriDefaultDataTable(ds.Tables("S504ValoriDefault")))
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must run after Merge, since the column fields are found by name and the columns only
            ' exist once the merge has added them.
            Call Me.InitVars()
        Else
            Call Me.InitClass()
        End If
        Call Me.GetSerializationData(info, context)
    End Sub

    Friend Sub InitVars()
        Me.dtS504ValoriDefault = Tables("S504ValoriDefault")
        If Not Me.dtS504ValoriDefault Is Nothing Then Call Me.dtS504ValoriDefault.InitVars()
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsS504ValoriDefault"
        Me.EnforceConstraints = True

        Me.dtS504ValoriDefault = New S504ValoriDefaultDataTable
        Me.Tables.Add(Me.dtS504ValoriDefault)
    End Sub

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns the first table whose runtime type is exactly objtype; derived types do not match,
    ''' and Nothing comes back when no table matches.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dt As DataTable

        For Each dt In Me.Tables
            If System.Object.Equals(dt.GetType, objtype) Then
                Return dt
            End If
        Next

        Return Nothing
    End Function
#End Region

#Region "Properties"
    Public ReadOnly Property S504ValoriDefault() As S504ValoriDefaultDataTable
        Get
            Return Me.dtS504ValoriDefault
        End Get
    End Property
#End Region

#Region "Clone/Copy"
    ''' <summary>
    ''' InitVars re-points the cached table and column fields at the clone's own objects, since the
    ''' base clone does not copy them.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim obj As dsS504ValoriDefault
        obj = CType(MyBase.Clone(), dsS504ValoriDefault)
        obj.InitVars()
        Return obj
    End Function
#End Region

#Region "Classi Tabelle"
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S504ValoriDefaultDataTable
        Inherits DataTableBase
        Implements IEnumerable

#Region "Dichiarazioni"
        Private dcPK_ControlloName As DataColumn
        Private dcPK_PropertyName As DataColumn
        Private dcS504_PropertyValue As DataColumn
#End Region

#Region "Costruttori/Inizializzazioni"
        Friend Sub New()
            MyBase.New("S504ValoriDefault")

            Call Me.InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' No columns are built here; only the name of the passed table is taken, so the column
        ''' fields stay Nothing until InitVars runs after the schema has been merged in.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Any column missing from the table leaves its field Nothing, and the matching row
        ''' property then fails when used.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_ControlloName = MyBase.Columns("PK_ControlloName")
            Me.dcPK_PropertyName = MyBase.Columns("PK_PropertyName")
            Me.dcS504_PropertyValue = MyBase.Columns("S504_PropertyValue")
        End Sub

        Private Sub InitClass()
            ' All three columns share MaxLength 40, matching the Left(Value, 40) truncation in the
            ' row setters; only the two key columns reject DBNull.
            Me.dcPK_ControlloName = New DataColumn("PK_ControlloName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_ControlloName.MaxLength = 40
            Me.dcPK_ControlloName.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_ControlloName)

            Me.dcPK_PropertyName = New DataColumn("PK_PropertyName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_PropertyName.MaxLength = 40
            Me.dcPK_PropertyName.AllowDBNull = False
            MyBase.Columns.Add(Me.dcPK_PropertyName)

            Me.dcS504_PropertyValue = New DataColumn("S504_PropertyValue", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS504_PropertyValue.MaxLength = 40
            MyBase.Columns.Add(Me.dcS504_PropertyValue)

            ' Marked as primary key, so Rows.Find works on the pair and a second row with an equal
            ' pair is rejected with a ConstraintException while constraints are enforced.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS504ValoriDefault", New DataColumn() {Me.dcPK_ControlloName, Me.dcPK_PropertyName}, True))
        End Sub
#End Region

#Region "Properties"
        Public ReadOnly Property PK_ControlloNameColumn() As DataColumn
            Get
                Return Me.dcPK_ControlloName
            End Get
        End Property

        Public ReadOnly Property PK_PropertyNameColumn() As DataColumn
            Get
                Return Me.dcPK_PropertyName
            End Get
        End Property

        Public ReadOnly Property S504_PropertyValueColumn() As DataColumn
            Get
                Return Me.dcS504_PropertyValue
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S504ValoriDefaultRow
            Get
                Return CType(MyBase.Rows(index), S504ValoriDefaultRow)
            End Get
        End Property
#End Region

#Region "Clone/Copy"
        Public Overrides Function Clone() As DataTable
            Dim obj As S504ValoriDefaultDataTable
            obj = CType(MyBase.Clone(), S504ValoriDefaultDataTable)
            obj.InitVars()
            Return obj
        End Function
#End Region

#Region "Metodi"
        Public Function NewS504ValoriDefaultRow() As S504ValoriDefaultRow
            Return CType(Me.NewRow, S504ValoriDefaultRow)
        End Function

        ''' <summary>
        ''' Rows.Remove deletes and accepts at once, so the row is gone from the table with no
        ''' Deleted state left to track.
        ''' </summary>
        Public Sub RemoveS504ValoriDefaultRow(ByVal row As S504ValoriDefaultRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS504ValoriDefaultRow(ByVal row As S504ValoriDefaultRow)
            Me.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Every row created or loaded into this table passes through here, which is why the typed
        ''' casts in Item and FindByKey hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S504ValoriDefaultRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S504ValoriDefaultRow)
        End Function
#End Region

#Region "Find"
        ''' <summary>
        ''' Returns Nothing when no row matches; since the setters truncate, a name longer than 40
        ''' characters has to be passed in its truncated form to be found.
        ''' </summary>
        Public Function FindByKey(ByVal PK_ControlloName As String, ByVal PK_PropertyName As String) As S504ValoriDefaultRow
            Return CType(MyBase.Rows.Find(New Object() {PK_ControlloName, PK_PropertyName}), S504ValoriDefaultRow)
        End Function
#End Region

    End Class
#End Region

#Region "Classi Righe"
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S504ValoriDefaultRow
        Inherits DataRow

#Region "Dichiarazioni"
        Private dtS504ValoriDefault As S504ValoriDefaultDataTable
#End Region

#Region "Costruttori/Inizializzazioni"
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            ' The typed table reference is cached once at creation; the row properties use it to
            ' reach the column fields.
            Me.dtS504ValoriDefault = CType(Me.Table, S504ValoriDefaultDataTable)
        End Sub
#End Region

#Region "Properties"
        Public Property PK_ControlloName() As String
            Get
                Try
                    ' DBNull raises InvalidCastException on the cast and comes back as "".
                    Return CType(Me(Me.dtS504ValoriDefault.PK_ControlloNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Left returns "" for Nothing, so a Nothing name is stored as an empty string,
                ' which the non-null key column accepts.
                Me(Me.dtS504ValoriDefault.PK_ControlloNameColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_PropertyName() As String
            Get
                Try
                    Return CType(Me(Me.dtS504ValoriDefault.PK_PropertyNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS504ValoriDefault.PK_PropertyNameColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property S504_PropertyValue() As String
            Get
                Try
                    Return CType(Me(Me.dtS504ValoriDefault.S504_PropertyValueColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Nothing and "" both compare equal to "", so either one clears the value to
                ' DBNull, and the getter then reads it back as "".
                If Value = "" Then
                    Me(Me.dtS504ValoriDefault.S504_PropertyValueColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS504ValoriDefault.S504_PropertyValueColumn) = Left(Value, 40)
                End If
            End Set
        End Property
#End Region

    End Class
#End Region

End Class
