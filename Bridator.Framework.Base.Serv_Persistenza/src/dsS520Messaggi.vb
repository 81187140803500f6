' Defines a typed DataSet with one message table, whose rows hold a string key of up to 40
' characters, three integer settings and a text of up to 1000 characters. The outer dataset builds
' that table from scratch, or rebuilds it from an XML schema found in the serialization data, and
' then calls InitVars. InitVars points the cached table field and the table's cached column fields
' at the live objects. The nested table creates typed rows, looks them up by key and enumerates
' them. The row properties turn DBNull into zero or an empty string, and store zero or an empty
' string as DBNull.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS520Messaggi
    Inherits DataSetBase
    ''' <summary>
    ''' Used for a fresh dataset, so InitClass creates the table, its columns and its key
    ''' constraint.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub
    ''' <summary>
    ''' Deserialization constructor, used when the dataset is restored from serialized data.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' With Option Strict Off, the Object returned by GetValue is converted to String
        ' implicitly.
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(String))
        If Not (strSchema Is Nothing) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("S520Messaggi")) Is Nothing) Then
                ' This table constructor copies only the name and creates no columns, so the
                ' columns must come from the Merge below.
                MyBase.Tables.Add(New S520MessaggiDataTable(ds.Tables("S520Messaggi")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add copies the schema's columns into the typed table, and
            ' InitVars can cache them only after this step.
            Me.Merge(ds, False, Data.MissingSchemaAction.Add)
            InitVars()
        Else
            ' If the serialized data has no schema entry, the standard schema is built in its
            ' place.
            InitClass()
        End If
        ' Loads the row data on both paths, so the schema must be in place before this call.
        MyBase.GetSerializationData(info, context)
    End Sub
    ''' <summary>
    ''' Friend, so that deserialization and Clone can re-cache the table. The field stays Nothing if
    ''' no table with this name exists.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS520Messaggi = CType(MyBase.Tables("S520Messaggi"), S520MessaggiDataTable)
        If Not (Me.dtS520Messaggi Is Nothing) Then
            Me.dtS520Messaggi.InitVars()
        End If
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "dsS520Messaggi"
        Me.EnforceConstraints = True
        Me.dtS520Messaggi = New S520MessaggiDataTable()
        MyBase.Tables.Add(Me.dtS520Messaggi)
    End Sub
    ''' <summary>
    ''' Returning False keeps the table and relation collections from being persisted on their own,
    ''' because the constructors rebuild them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Matches the exact runtime type only, so a subclass of objtype does not match. It returns the
    ''' first match or Nothing. Under Option Strict Off, the match is narrowed to DataTableBase
    ''' implicitly and fails at runtime if it does not derive from it.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim myObj As Data.DataTable
        For Each myObj In MyBase.Tables
            If (myObj.GetType() Is objtype) Then
                Return myObj
            End If
        Next
        Return Nothing
    End Function

    Private dtS520Messaggi As S520MessaggiDataTable
    Public ReadOnly Property S520Messaggi() As S520MessaggiDataTable
        Get
            Return Me.dtS520Messaggi
        End Get
    End Property
    ''' <summary>
    ''' InitVars makes the cached field refer to the clone's own table, so the clone's S520Messaggi
    ''' property does not point at some other table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS520Messaggi = CType(MyBase.Clone, dsS520Messaggi)
        cln.InitVars()
        Return cln
    End Function
#Region "S520Messaggi"
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S520MessaggiDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields are filled either by InitClass or, on the schema-copy path, by InitVars.
        ''' Until then the column properties return Nothing.
        ''' </summary>
        Private dcPK_ID As System.Data.DataColumn
        Private dcS520_Buttons As System.Data.DataColumn
        Private dcS520_Icon As System.Data.DataColumn
        Private dcS520_ButtonsDefault As System.Data.DataColumn
        Private dcS520_Text As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("S520Messaggi")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub
        ''' <summary>
        ''' Leaves the table without columns. The caller must merge a schema and then call InitVars
        ''' before rows or column properties are used.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub
        ''' <summary>
        ''' Finds columns by name, so a column missing from a merged schema leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_ID = MyBase.Columns("PK_ID")
            Me.dcS520_Buttons = MyBase.Columns("S520_Buttons")
            Me.dcS520_Icon = MyBase.Columns("S520_Icon")
            Me.dcS520_ButtonsDefault = MyBase.Columns("S520_ButtonsDefault")
            Me.dcS520_Text = MyBase.Columns("S520_Text")
        End Sub
        Private Sub InitClass()
            Me.dcPK_ID = New DataColumn("PK_ID", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' Matches the 40-character truncation in the PK_ID setter, so the setter never exceeds
            ' MaxLength.
            Me.dcPK_ID.MaxLength = 40
            Me.dcPK_ID.AllowDBNull = False
            MyBase.Columns.Add(dcPK_ID)
            Me.dcS520_Buttons = New DataColumn("S520_Buttons", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS520_Buttons)
            Me.dcS520_Icon = New DataColumn("S520_Icon", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS520_Icon)
            Me.dcS520_ButtonsDefault = New DataColumn("S520_ButtonsDefault", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(dcS520_ButtonsDefault)
            Me.dcS520_Text = New DataColumn("S520_Text", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS520_Text.MaxLength = 1000
            MyBase.Columns.Add(dcS520_Text)
            ' Passing True makes PK_ID the table's primary key, which Rows.Find in FindByKey
            ' needs.
            Me.Constraints.Add(New UniqueConstraint("UqcS520Messaggi", New DataColumn() {dcPK_ID}, True))
        End Sub
        Public ReadOnly Property PK_IDColumn() As DataColumn
            Get
                Return Me.dcPK_ID
            End Get
        End Property
        Public ReadOnly Property S520_ButtonsColumn() As DataColumn
            Get
                Return Me.dcS520_Buttons
            End Get
        End Property
        Public ReadOnly Property S520_IconColumn() As DataColumn
            Get
                Return Me.dcS520_Icon
            End Get
        End Property
        Public ReadOnly Property S520_ButtonsDefaultColumn() As DataColumn
            Get
                Return Me.dcS520_ButtonsDefault
            End Get
        End Property
        Public ReadOnly Property S520_TextColumn() As DataColumn
            Get
                Return Me.dcS520_Text
            End Get
        End Property
        ''' <summary>
        ''' Rows.Count also includes rows marked deleted that have not yet been accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Int32
            Get
                Return MyBase.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the row to the typed class, which works because every row is created through
        ''' NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Int32) As S520MessaggiRow
            Get
                Return CType(MyBase.Rows(index), S520MessaggiRow)
            End Get
        End Property
        Public Overrides Function Clone() As DataTable
            Dim cln As S520MessaggiDataTable = CType(MyBase.Clone, S520MessaggiDataTable)
            cln.InitVars()
            Return cln
        End Function
        ''' <summary>
        ''' Returns a detached row that becomes part of the table only after AddS520MessaggiRow.
        ''' </summary>
        Public Function NewS520MessaggiRow() As S520MessaggiRow
            Return CType(MyBase.NewRow, S520MessaggiRow)
        End Function
        Public Sub RemoveS520MessaggiRow(ByVal row As S520MessaggiRow)
            MyBase.Rows.Remove(row)
        End Sub
        Public Sub AddS520MessaggiRow(ByVal row As S520MessaggiRow)
            MyBase.Rows.Add(row)
        End Sub
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function
        ''' <summary>
        ''' Override that makes NewRow and data loading produce S520MessaggiRow objects in place of
        ''' plain DataRow objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New S520MessaggiRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S520MessaggiRow)
        End Function
        ''' <summary>
        ''' Searches the primary key and returns Nothing when no row has this PK_ID.
        ''' </summary>
        Public Overloads Function FindByKey(ByVal PK_ID As String) As S520MessaggiRow
            Return CType(MyBase.Rows.Find(New Object() {PK_ID}), S520MessaggiRow)
        End Function
    End Class
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S520MessaggiRow
        Inherits DataRow
        Private dtS520Messaggi As S520MessaggiDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning typed table so the properties can reach bridator column objects.
            Me.dtS520Messaggi = CType(Me.Table, S520MessaggiDataTable)
        End Sub
        Public Property PK_ID() As String
            Get
                ' A DBNull value fails the cast with InvalidCastException, which is turned into an
                ' empty string.
                Try
                    Return CType(Me(dtS520Messaggi.PK_IDColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Only the first 40 characters are kept, so a 50-character value stores characters
                ' 1 to 40. Empty is not mapped to DBNull here because the column rejects nulls.
                Me(dtS520Messaggi.PK_IDColumn) = Strings.Left(Value, 40)
            End Set
        End Property
        Public Property S520_Buttons() As Int32
            Get
                Try
                    ' DBNull makes the cast throw, so a missing value reads as 0.
                    Return CType(Me(dtS520Messaggi.S520_ButtonsColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                ' Zero is stored as DBNull, so a stored 0 and a null cannot be told apart. Setting
                ' 0 stores DBNull, and the getter then returns 0 again.
                If Value = 0 Then
                    Me(dtS520Messaggi.S520_ButtonsColumn) = DBNull.Value
                Else
                    Me(dtS520Messaggi.S520_ButtonsColumn) = Value
                End If
            End Set
        End Property
        Public Property S520_Icon() As Int32
            Get
                Try
                    Return CType(Me(dtS520Messaggi.S520_IconColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                ' Same zero-to-DBNull mapping as S520_Buttons.
                If Value = 0 Then
                    Me(dtS520Messaggi.S520_IconColumn) = DBNull.Value
                Else
                    Me(dtS520Messaggi.S520_IconColumn) = Value
                End If
            End Set
        End Property
        Public Property S520_ButtonsDefault() As Int32
            Get
                Try
                    Return CType(Me(dtS520Messaggi.S520_ButtonsDefaultColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                ' Same zero-to-DBNull mapping as S520_Buttons.
                If Value = 0 Then
                    Me(dtS520Messaggi.S520_ButtonsDefaultColumn) = DBNull.Value
                Else
                    Me(dtS520Messaggi.S520_ButtonsDefaultColumn) = Value
                End If
            End Set
        End Property
        Public Property S520_Text() As String
            Get
                Try
                    ' DBNull reads back as an empty string through the caught cast failure.
                    Return CType(Me(dtS520Messaggi.S520_TextColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic, Nothing compares equal to "", so both become DBNull. Otherwise
                ' a 1200-character text keeps its first 1000 characters.
                If Value = "" Then
                    Me(dtS520Messaggi.S520_TextColumn) = DBNull.Value
                Else
                    Me(dtS520Messaggi.S520_TextColumn) = Strings.Left(Value, 1000)
                End If
            End Set
        End Property
    End Class
#End Region
End Class
