' Holds one in-memory table, StatiPDS, with a required unique text key UserAndPwd plus
' RequestDate, Response and ExpireIn columns, and supports typed reading, writing and XML or
' binary serialization. The outer dataset builds the table in InitClass and keeps a field pointing
' at it. Whenever tables are rebuilt (deserialization, XML reading, cloning, removal from Tables),
' InitVars looks the table up again by name and the table's own InitVars rebinds its column
' fields. Typed accessors depend on that rebinding. Rows are StatiPDSRow objects made through
' NewRowFromBuilder, and row events are re-raised as typed events carrying a
' StatiPDSRowChangeEvent.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsStatiPDS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsStatiPDS
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached typed table returned by the StatiPDS property. It is set by InitClass and refreshed
    ''' by InitVars, so it is Nothing when a deserialized schema has no table named StatiPDS.
    ''' </summary>
    Private tableStatiPDS As StatiPDSDataTable

    ''' <summary>
    ''' Backs the overridden SchemaSerializationMode property. InitClass sets it to IncludeSchema
    ''' and Clone copies it to the copy.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        ' InitClass runs inside BeginInit/EndInit, so the table and its key constraint are added
        ' as one initialization step.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached after InitClass, so adding the table there does not trigger it.
        ' From here on, a removal from Tables or Relations makes SchemaChanged refresh the cached
        ' table field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' False for the base's schema flag leaves building the schema to the two branches below.
        MyBase.New(info, context, false)
        ' In the binary form the table is restored through its own serialization constructor,
        ' which already calls the table's InitVars. So only the dataset field is rebound here,
        ' with InitVars(False).
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML form the schema text is stored in the serialization info under the key
        ' "XmlSchema".
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the schema is first read into a plain DataSet, so the StatiPDS table
        ' can be recreated as a typed StatiPDSDataTable instead of a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("StatiPDS")) Is Nothing) Then
                ' The copy constructor takes only table-level settings, not columns. The columns
                ' and key arrive through the Merge below.
                MyBase.Tables.Add(New StatiPDSDataTable(ds.Tables("StatiPDS")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add adds the plain table's columns and constraints to
            ' the typed table of the same name. InitVars then binds the column fields to them.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists, because GetSerializationData fills the
        ' tables just built.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property StatiPDS() As StatiPDSDataTable
        Get
            ' Returns the cached field, not a lookup, so it is correct only while InitVars has
            ' been run after the last change to Tables.
            Return Me.tableStatiPDS
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the table the way the public constructor does, but without attaching the
        ' SchemaChanged handler.
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' Base Clone copies the schema without rows. InitVars then points the copy's StatiPDS
        ' property and column fields at the copy's own table, and the serialization mode is
        ' carried over by hand.
        Dim cln As dsStatiPDS = CType(MyBase.Clone, dsStatiPDS)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' False keeps the Tables collection from being written as a property value; the table
        ' always comes from InitClass or from the schema.
        Return false
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Same as ShouldSerializeTables, for the Relations collection.
        Return false
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Chooses between the same two reading paths as the serialization constructor, based on
        ' the mode found in the XML.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the table made by InitClass. Without it, adding the typed table from
            ' the stream would clash with the existing table named StatiPDS.
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("StatiPDS")) Is Nothing) Then
                MyBase.Tables.Add(New StatiPDSDataTable(ds.Tables("StatiPDS")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Without an embedded schema, the XML is read into the existing typed schema and the
            ' fields are rebound afterwards.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' A Nothing encoding gives the writer its default encoding. The schema is written to
        ' memory only so it can be parsed back as an XmlSchema object.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is needed because the writer left the position at the end; reading from there
        ' would find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        ' Rebinds both the dataset field and the table's column fields.
        Me.InitVars(true)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' A missing table gives Nothing. A table with this name that is not a StatiPDSDataTable
        ' makes the cast throw InvalidCastException.
        Me.tableStatiPDS = CType(MyBase.Tables("StatiPDS"), StatiPDSDataTable)
        If (initTable = true) Then
            ' Skipping the table's InitVars when the table is absent avoids a null dereference
            ' after a schema without StatiPDS.
            If (Not (Me.tableStatiPDS) Is Nothing) Then
                Me.tableStatiPDS.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        ' The namespace set here is what both schema provider functions read through a fresh
        ' instance.
        Me.DataSetName = "dsStatiPDS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsStatiPDS.xsd"
        ' EnforceConstraints True makes the UserAndPwd key constraint apply to every row added.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableStatiPDS = New StatiPDSDataTable()
        MyBase.Tables.Add(Me.tableStatiPDS)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeStatiPDS() As Boolean
        ' False keeps the typed StatiPDS property out of designer serialization, which the table
        ' itself already covers.
        Return false
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a refresh. A table added to Tables later is not bound until
        ' InitVars is called.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A new instance is built only to read bridator namespace and produce bridator schema.
        Dim ds As dsStatiPDS = New dsStatiPDS()
        ' The returned type is a sequence with one any-element limited to this dataset's
        ' namespace, so XML serialization treats the content as the dataset's own schema.
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' When the schema set already holds schemas for this target namespace, each is compared
        ' byte by byte with this dataset's serialized schema before deciding whether to add it.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' A length mismatch skips the byte loop for that schema, since the two cannot
                    ' match.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' The loop advances both streams together and stops at the end of s1 or at
                        ' the first differing pair read.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Reaching the end of s1 is taken as a match, and the type is returned
                        ' without adding the schema again.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                Loop
            Finally
                ' Runs on every exit, including the early Return, so both memory streams are
                ' closed.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' No match was found, or the namespace was not present, so the schema is added before the
        ' type is returned.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Signature of the four typed row events, whose argument carries the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub StatiPDSRowChangeEventHandler(ByVal sender As Object, ByVal e As StatiPDSRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class StatiPDSDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields read by every StatiPDSRow property. InitClass creates them and InitVars
        ''' rebinds them by name after deserialization or cloning.
        ''' </summary>
        Private columnUserAndPwd As Global.System.Data.DataColumn

        Private columnRequestDate As Global.System.Data.DataColumn

        Private columnResponse As Global.System.Data.DataColumn

        Private columnExpireIn As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' The name is set before InitClass, because the dataset's InitVars finds the table by
            ' this exact name.
            Me.TableName = "StatiPDS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            ' Used only to turn a plain deserialized table into a typed one. It copies table-level
            ' settings and no columns or rows.
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the
            ' source's dataset, so otherwise they follow the dataset this table joins. The source
            ' must belong to a DataSet, or table.DataSet is Nothing here.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names through ToString, not by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' The base constructor restores the columns; InitVars then binds the fields to them by
            ' name.
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UserAndPwdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserAndPwd
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RequestDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRequestDate
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ResponseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResponse
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ExpireInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpireIn
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As StatiPDSRow
            Get
                ' The cast holds because this table creates its rows through NewRowFromBuilder. An
                ' out-of-range index throws from Rows.
                Return CType(Me.Rows(index), StatiPDSRow)
            End Get
        End Property

        ''' <summary>
        ''' These events are raised only from the On* overrides below, after the base handlers, and
        ''' only when there are subscribers.
        ''' </summary>
        Public Event StatiPDSRowChanging As StatiPDSRowChangeEventHandler

        Public Event StatiPDSRowChanged As StatiPDSRowChangeEventHandler

        Public Event StatiPDSRowDeleting As StatiPDSRowChangeEventHandler

        Public Event StatiPDSRowDeleted As StatiPDSRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddStatiPDSRow(ByVal row As StatiPDSRow)
            ' The row should come from NewStatiPDSRow on this table. Adding fails on a null or
            ' duplicate UserAndPwd because of the key constraint.
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddStatiPDSRow(ByVal UserAndPwd As String, ByVal RequestDate As Date, ByVal Response As String, ByVal ExpireIn As Integer) As StatiPDSRow
            Dim rowStatiPDSRow As StatiPDSRow = CType(Me.NewRow, StatiPDSRow)
            ' ItemArray assigns by position, so this array must follow the column order of
            ' InitClass: UserAndPwd, RequestDate, Response, ExpireIn. For example, ("k", Now,
            ' "ok", 60) gives ExpireIn 60, and a second call with "k" throws ConstraintException.
            Dim columnValuesArray() As Object = New Object() {UserAndPwd, RequestDate, Response, ExpireIn}
            rowStatiPDSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowStatiPDSRow)
            Return rowStatiPDSRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByUserAndPwd(ByVal UserAndPwd As String) As StatiPDSRow
            ' Rows.Find searches the primary key, which InitClass sets to UserAndPwd. It returns
            ' Nothing when no row has that value.
            Return CType(Me.Rows.Find(New Object() {UserAndPwd}), StatiPDSRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Yields DataRow items from Rows, so callers cast each one to StatiPDSRow.
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' InitVars rebinds the column fields to the clone's own columns; otherwise they would
            ' be empty after the base Clone.
            Dim cln As StatiPDSDataTable = CType(MyBase.Clone, StatiPDSDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base uses this when copying the table, so clones are StatiPDSDataTable and not
            ' plain DataTable.
            Return New StatiPDSDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' Columns(name) returns Nothing for a missing column. That field stays Nothing, and
            ' the matching row accessors fail.
            Me.columnUserAndPwd = Me.Columns("UserAndPwd")
            Me.columnRequestDate = Me.Columns("RequestDate")
            Me.columnResponse = Me.Columns("Response")
            Me.columnExpireIn = Me.Columns("ExpireIn")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnUserAndPwd = New Global.System.Data.DataColumn("UserAndPwd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnUserAndPwd)
            Me.columnRequestDate = New Global.System.Data.DataColumn("RequestDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnRequestDate)
            Me.columnResponse = New Global.System.Data.DataColumn("Response", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnResponse)
            Me.columnExpireIn = New Global.System.Data.DataColumn("ExpireIn", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnExpireIn)
            ' True makes this unique constraint the table's primary key, which FindByUserAndPwd
            ' depends on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("StatiPDSKey1", New Global.System.Data.DataColumn() {Me.columnUserAndPwd}, true))
            ' Rows added without a UserAndPwd value are rejected. The other three columns accept
            ' DBNull.
            Me.columnUserAndPwd.AllowDBNull = false
            Me.columnUserAndPwd.Unique = true
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewStatiPDSRow() As StatiPDSRow
            ' The new row is detached, with all columns DBNull, until it is passed to
            ' AddStatiPDSRow.
            Return CType(Me.NewRow, StatiPDSRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row this table creates goes through here, which makes the StatiPDSRow casts in
            ' this class hold.
            Return New StatiPDSRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(StatiPDSRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handlers run first; the typed event is then raised only when something is
            ' subscribed.
            MyBase.OnRowChanged(e)
            If (Not (Me.StatiPDSRowChangedEvent) Is Nothing) Then
                RaiseEvent StatiPDSRowChanged(Me, New StatiPDSRowChangeEvent(CType(e.Row, StatiPDSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.StatiPDSRowChangingEvent) Is Nothing) Then
                RaiseEvent StatiPDSRowChanging(Me, New StatiPDSRowChangeEvent(CType(e.Row, StatiPDSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.StatiPDSRowDeletedEvent) Is Nothing) Then
                RaiseEvent StatiPDSRowDeleted(Me, New StatiPDSRowChangeEvent(CType(e.Row, StatiPDSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.StatiPDSRowDeletingEvent) Is Nothing) Then
                RaiseEvent StatiPDSRowDeleting(Me, New StatiPDSRowChangeEvent(CType(e.Row, StatiPDSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveStatiPDSRow(ByVal row As StatiPDSRow)
            ' Rows.Remove takes the row out at once instead of marking it Deleted, so no Deleted
            ' state is left to accept or reject.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The type is a sequence of any number of lax XML Schema elements followed by one
            ' diffgram element, with fixed attributes naming the dataset namespace and this table
            ' type.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsStatiPDS = New dsStatiPDS()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "StatiPDSDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same add-once check as in GetTypedDataSetSchema: each serialized schema in the set
            ' is compared with this dataset's schema before adding it.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no existing schema in the set compared equal, or the namespace was
            ' absent.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class StatiPDSRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Row accessors read the column fields of this cached table, not those of whatever Table
        ''' returns later.
        ''' </summary>
        Private tableStatiPDS As StatiPDSDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached once. A row keeps using that table's column fields for
            ' bridator whole lifetime.
            Me.tableStatiPDS = CType(Me.Table, StatiPDSDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property UserAndPwd() As String
            Get
                ' No DBNull handling here, because the column disallows nulls for added rows. On a
                ' detached row not yet given a key, the cast throws InvalidCastException.
                Return CType(Me(Me.tableStatiPDS.UserAndPwdColumn), String)
            End Get
            Set
                Me(Me.tableStatiPDS.UserAndPwdColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RequestDate() As Date
            Get
                Try
                    ' A DBNull value makes the cast throw InvalidCastException, which is rethrown
                    ' as StrongTypingException. Check IsRequestDateNull first.
                    Return CType(Me(Me.tableStatiPDS.RequestDateColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RequestDate' in table 'StatiPDS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatiPDS.RequestDateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Response() As String
            Get
                Try
                    ' Same DBNull handling as RequestDate. Test with IsResponseNull before
                    ' reading.
                    Return CType(Me(Me.tableStatiPDS.ResponseColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Response' in table 'StatiPDS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatiPDS.ResponseColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ExpireIn() As Integer
            Get
                Try
                    ' Same DBNull handling as RequestDate. Test with IsExpireInNull before
                    ' reading.
                    Return CType(Me(Me.tableStatiPDS.ExpireInColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpireIn' in table 'StatiPDS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableStatiPDS.ExpireInColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsRequestDateNull() As Boolean
            ' This is the only way to read the nullable state without risking
            ' StrongTypingException from the property getter.
            Return Me.IsNull(Me.tableStatiPDS.RequestDateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetRequestDateNull()
            ' Stores DBNull, which the column allows; the getter will then throw until a value is
            ' set.
            Me(Me.tableStatiPDS.RequestDateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsResponseNull() As Boolean
            Return Me.IsNull(Me.tableStatiPDS.ResponseColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetResponseNull()
            Me(Me.tableStatiPDS.ResponseColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsExpireInNull() As Boolean
            Return Me.IsNull(Me.tableStatiPDS.ExpireInColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetExpireInNull()
            Me(Me.tableStatiPDS.ExpireInColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class StatiPDSRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Set once in the constructor and exposed read-only, so handlers all see the same row and
        ''' action.
        ''' </summary>
        Private eventRow As StatiPDSRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As StatiPDSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As StatiPDSRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
