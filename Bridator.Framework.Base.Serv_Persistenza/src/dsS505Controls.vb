' Defines a typed ADO.NET DataSet that holds one table, S505Controls, whose rows carry an integer
' key PK_Tabindex plus text, flag and integer position and size columns. The outer dsS505Controls
' builds its table either from scratch in InitClass or from an XML schema during deserialization,
' then binds its typed field through InitVars. The nested table class defines the columns, the
' unique key and typed row creation, and the row class exposes typed properties that turn DBNull
' into default values. Any path that creates the table without InitClass, such as deserialization
' or Clone, must run InitVars afterwards, or the typed column and table fields stay Nothing.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Serializable so that the set can be rebuilt by the serialization constructor below, which reads
''' its schema from an "XmlSchema" entry.
''' </summary>
<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS505Controls
    Inherits DataSetBase

#Region "Variabili"
    ''' <summary>
    ''' Typed reference to the table inside Tables, set by InitClass or InitVars and returned by the
    ''' S505Controls property.
    ''' </summary>
    Private dtS505Controls As S505ControlsDataTable

#End Region

#Region "Costruttori e funzioni Custom"
    Public Sub New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Rebuilds the set from serialized data: the schema string is parsed into a temporary DataSet,
    ''' the typed table is created and filled through Merge, and then the row data is read last.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
    ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If Not (strSchema Is Nothing) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ' Parsing only the schema gives a temporary DataSet with table structure but no rows.
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("S505Controls")) Is Nothing) Then
                ' This constructor passes only the table name on, and the schema's columns then
                ' reach the table through the Merge below, whose MissingSchemaAction.Add adds any
                ' columns the table lacks.
                Tables.Add(New S505ControlsDataTable(ds.Tables("S505Controls")))
            End If
            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints
            ' The merge copies the schema's columns into the already added typed table, so that
            ' table keeps its typed class instead of being replaced by a plain DataTable.
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars must run after Merge, because the columns it looks up by name only exist
            ' once the merge has added them.
            InitVars()
        Else
            ' With no schema in the serialization info, the default table layout from InitClass is
            ' used.
            InitClass()
        End If
        ' Row data is loaded only after either branch above has set up the tables it must fill.
        GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' If the set has no table named S505Controls, the field stays Nothing and the table's own
    ''' InitVars is skipped, so the S505Controls property then returns Nothing.
    ''' </summary>
    Friend Sub InitVars()
        dtS505Controls = CType(Me.Tables("S505Controls"), S505ControlsDataTable)
        If Not (dtS505Controls) Is Nothing Then dtS505Controls.InitVars()
    End Sub

    ''' <summary>
    ''' EnforceConstraints is True, so the unique key on PK_Tabindex is checked as rows are added.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsS505Controls"
        Me.EnforceConstraints = True

        dtS505Controls = New S505ControlsDataTable
        Me.Tables.Add(dtS505Controls)
    End Sub

    ''' <summary>
    ''' Both overrides return False, which reports that the Tables and Relations collections need
    ''' not be persisted as properties, since the set recreates its table itself.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Compares each table's exact runtime type and returns the first match, or Nothing when none
    ''' matches. For example, GetType(dsS505Controls.S505ControlsDataTable) returns the S505Controls
    ''' table, while GetType(DataTableBase) returns Nothing because a base type is never equal to
    ''' the derived type.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As Type) As Serv_DefBase.DataTableBase
        Dim dt As System.Data.DataTable
        For Each dt In Me.Tables
            If Object.Equals(dt.GetType, objtype) Then Return dt
        Next
        Return Nothing
    End Function

#End Region

#Region "Dichiarazione delle tabelle"

    Public ReadOnly Property S505Controls() As dsS505Controls.S505ControlsDataTable
        Get
            Return dtS505Controls
        End Get
    End Property
#End Region


    ''' <summary>
    ''' After the base copy, InitVars looks the table up by name again, so the clone's S505Controls
    ''' property returns the clone's own table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS505Controls
        cln = CType(MyBase.Clone(), dsS505Controls)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Rappresenta la tabella S505Controls.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S505ControlsDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

#Region "Dichiarazione delle Columns e Properties"
        ''' <summary>
        ''' Column fields are filled by InitClass for a new table and by InitVars for a table built
        ''' from a schema or cloned.
        ''' </summary>
        Private dcPK_Tabindex As DataColumn

        Private dcS505_Control As DataColumn

        Private dcS505_EditUser As DataColumn

        Private dcS505_ParentContainer As DataColumn

        Private dcS505_Static As DataColumn

        Private dcS505_X As DataColumn

        Private dcS505_Y As DataColumn

        Private dcS505_Height As DataColumn

        Private dcS505_Width As DataColumn

        Private dcS505_ColumnName As DataColumn

        Private dcS505_IdDisable As DataColumn
#End Region
        ''' <summary>
        ''' Builds the full column set and key first, then sets the DataTableBase values that both
        ''' constructors give the same.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S505Controls")
            InitClass()

            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"

        End Sub

        ''' <summary>
        ''' Takes only the name of the given table, so the new table gets no columns and no key from
        ''' InitClass; these must come from a later Merge followed by InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)

            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"

        End Sub

        ''' <summary>
        ''' Columns are looked up by name. A field stays Nothing if bridator column is absent, and the
        ''' typed row properties would then fail.
        ''' </summary>
        Friend Sub InitVars()

            dcPK_Tabindex = MyBase.Columns("PK_Tabindex")

            dcS505_Control = MyBase.Columns("S505_Control")

            dcS505_EditUser = MyBase.Columns("S505_EditUser")

            dcS505_ParentContainer = MyBase.Columns("S505_ParentContainer")

            dcS505_Static = MyBase.Columns("S505_Static")

            dcS505_X = MyBase.Columns("S505_X")

            dcS505_Y = MyBase.Columns("S505_Y")

            dcS505_Height = MyBase.Columns("S505_Height")

            dcS505_Width = MyBase.Columns("S505_Width")

            dcS505_ColumnName = MyBase.Columns("S505_ColumnName")

            dcS505_IdDisable = MyBase.Columns("S505_IdDisable")

        End Sub

        Private Sub InitClass()

            dcPK_Tabindex = New DataColumn("PK_Tabindex", GetType(Integer), Nothing, System.Data.MappingType.Element)

            ' PK_Tabindex cannot hold DBNull, so a row must be given a key before it is added to
            ' the table.
            dcPK_Tabindex.AllowDBNull = False

            MyBase.Columns.Add(dcPK_Tabindex)
            dcS505_Control = New DataColumn("S505_Control", GetType(String), Nothing, System.Data.MappingType.Element)

            dcS505_Control.MaxLength = 40

            MyBase.Columns.Add(dcS505_Control)
            dcS505_EditUser = New DataColumn("S505_EditUser", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            ' With a default of False, a new row reads False for this flag instead of DBNull.
            dcS505_EditUser.DefaultValue = False

            MyBase.Columns.Add(dcS505_EditUser)
            dcS505_ParentContainer = New DataColumn("S505_ParentContainer", GetType(String), Nothing, System.Data.MappingType.Element)

            dcS505_ParentContainer.MaxLength = 40

            MyBase.Columns.Add(dcS505_ParentContainer)
            dcS505_Static = New DataColumn("S505_Static", GetType(Boolean), Nothing, System.Data.MappingType.Element)

            dcS505_Static.DefaultValue = False

            MyBase.Columns.Add(dcS505_Static)
            ' The four integer columns have no default and allow DBNull, which the row setters
            ' store when the value is 0.
            dcS505_X = New DataColumn("S505_X", GetType(Integer), Nothing, System.Data.MappingType.Element)

            MyBase.Columns.Add(dcS505_X)
            dcS505_Y = New DataColumn("S505_Y", GetType(Integer), Nothing, System.Data.MappingType.Element)

            MyBase.Columns.Add(dcS505_Y)
            dcS505_Height = New DataColumn("S505_Height", GetType(Integer), Nothing, System.Data.MappingType.Element)

            MyBase.Columns.Add(dcS505_Height)
            dcS505_Width = New DataColumn("S505_Width", GetType(Integer), Nothing, System.Data.MappingType.Element)

            MyBase.Columns.Add(dcS505_Width)
            dcS505_ColumnName = New DataColumn("S505_ColumnName", GetType(String), Nothing, System.Data.MappingType.Element)

            dcS505_ColumnName.MaxLength = 40

            MyBase.Columns.Add(dcS505_ColumnName)
            dcS505_IdDisable = New DataColumn("S505_IdDisable", GetType(String), Nothing, System.Data.MappingType.Element)

            dcS505_IdDisable.MaxLength = 40

            MyBase.Columns.Add(dcS505_IdDisable)

            ' The True argument makes PK_Tabindex the table's primary key, which FindByKey depends
            ' on, and a second row with the same key is rejected with a ConstraintException.
            Constraints.Add(New UniqueConstraint("UqcS505Controls", New DataColumn() {dcPK_Tabindex}, True))

        End Sub

        Public ReadOnly Property PK_TabindexColumn() As DataColumn
            Get
                Return dcPK_Tabindex
            End Get
        End Property

        Public ReadOnly Property S505_ControlColumn() As DataColumn
            Get
                Return dcS505_Control
            End Get
        End Property

        Public ReadOnly Property S505_EditUserColumn() As DataColumn
            Get
                Return dcS505_EditUser
            End Get
        End Property

        Public ReadOnly Property S505_ParentContainerColumn() As DataColumn
            Get
                Return dcS505_ParentContainer
            End Get
        End Property

        Public ReadOnly Property S505_StaticColumn() As DataColumn
            Get
                Return dcS505_Static
            End Get
        End Property

        Public ReadOnly Property S505_XColumn() As DataColumn
            Get
                Return dcS505_X
            End Get
        End Property

        Public ReadOnly Property S505_YColumn() As DataColumn
            Get
                Return dcS505_Y
            End Get
        End Property

        Public ReadOnly Property S505_HeightColumn() As DataColumn
            Get
                Return dcS505_Height
            End Get
        End Property

        Public ReadOnly Property S505_WidthColumn() As DataColumn
            Get
                Return dcS505_Width
            End Get
        End Property

        Public ReadOnly Property S505_ColumnNameColumn() As DataColumn
            Get
                Return dcS505_ColumnName
            End Get
        End Property

        Public ReadOnly Property S505_IdDisableColumn() As DataColumn
            Get
                Return dcS505_IdDisable
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds because every row of this table is built through NewRowFromBuilder,
        ''' and an index outside 0 to Count - 1 throws from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As S505ControlsRow
            Get
                Return CType(MyBase.Rows(index), S505ControlsRow)
            End Get
        End Property


        ''' <summary>
        ''' The base clone copies columns but not the typed fields, so InitVars rebinds them to the
        ''' copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As S505ControlsDataTable
            cln = CType(MyBase.Clone, S505ControlsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Returns a detached row that already holds the column defaults; PK_Tabindex must be set
        ''' before AddS505ControlsRow, because the column does not allow DBNull.
        ''' </summary>
        Public Function NewS505ControlsRow() As S505ControlsRow

            Return CType(MyBase.NewRow, S505ControlsRow)

        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out entirely rather than marking it Deleted, so no deletion is
        ''' kept among the table's pending changes.
        ''' </summary>
        Public Sub RemoveS505ControlsRow(ByVal row As S505ControlsRow)

            MyBase.Rows.Remove(row)

        End Sub

        Public Sub AddS505ControlsRow(ByVal row As S505ControlsRow)

            MyBase.Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Yields the rows as Object, and each one is an S505ControlsRow that a For Each loop can
        ''' cast.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

            Return MyBase.Rows.GetEnumerator()

        End Function

        ''' <summary>
        ''' The table calls this override for every new row, so each row it holds is an
        ''' S505ControlsRow with its table field set.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S505ControlsRow(builder)
        End Function

        ''' <summary>
        ''' Declares the row class to the base table, for example when it builds arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(dsS505Controls.S505ControlsRow)
        End Function

        ''' <summary>
        ''' Looks the key up through the primary key set by the unique constraint in InitClass, and
        ''' returns Nothing when no row has that value.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Tabindex As Integer) As S505ControlsRow
            Return CType(MyBase.Rows.Find(New Object() {PK_Tabindex}), S505ControlsRow)
        End Function


    End Class

    ''' <summary>
    ''' Rappresenta una riga della tabella S505Controls.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S505ControlsRow
        Inherits DataRow

        Dim dtS505Controls As S505ControlsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            ' The typed table is cached so that the properties can reach bridator column fields, so
            ' rows must be built through this table.
            dtS505Controls = CType(Me.Table, S505ControlsDataTable)

        End Sub

        Public Property PK_Tabindex() As Integer
            Get
                ' Converting DBNull to Integer throws InvalidCastException, so a row whose key was
                ' never assigned reads 0.
                Try
                    Return CType(Me(dtS505Controls.PK_TabindexColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtS505Controls.PK_TabindexColumn) = Value
            End Set
        End Property

        Public Property S505_Control() As String
            Get
                ' DBNull cannot be converted to String, so a null value is read back as "", which
                ' matches what the setter stores for "".
                Try
                    Return CType(Me(dtS505Controls.S505_ControlColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic, Nothing compares equal to "", so both are stored as DBNull.
                ' Longer values are cut to the column's MaxLength of 40. For example, a
                ' 45-character name keeps bridator first 40 characters.
                If Value = "" Then
                    Me(dtS505Controls.S505_ControlColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_ControlColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S505_EditUser() As Boolean
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_EditUserColumn), Boolean)
                Catch e As InvalidCastException
                    ' Nothing converts to False, so a null flag reads the same as the column
                    ' default.
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS505Controls.S505_EditUserColumn) = Value
            End Set
        End Property

        Public Property S505_ParentContainer() As String
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_ParentContainerColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Uses the same DBNull and 40-character rule as S505_Control, so a value never
                ' exceeds the column's MaxLength, which would otherwise reject it.
                If Value = "" Then
                    Me(dtS505Controls.S505_ParentContainerColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_ParentContainerColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S505_Static() As Boolean
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_StaticColumn), Boolean)
                Catch e As InvalidCastException
                    ' As with S505_EditUser, a null flag reads as False.
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS505Controls.S505_StaticColumn) = Value
            End Set
        End Property

        Public Property S505_X() As Integer
            Get
                Try
                    ' A DBNull value raises InvalidCastException and is read back as 0.
                    Return CType(Me(dtS505Controls.S505_XColumn), Integer)
                Catch e As InvalidCastException
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' For an Integer, Nothing equals 0, so setting X to 0 stores DBNull; reading it
                ' back gives 0 again, but the stored value is null rather than zero.
                If Value = Nothing Then
                    Me(dtS505Controls.S505_XColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_XColumn) = Value
                End If
            End Set
        End Property

        Public Property S505_Y() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_YColumn), Integer)
                Catch e As InvalidCastException
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same rule as S505_X: 0 is stored as DBNull and read back as 0.
                If Value = Nothing Then
                    Me(dtS505Controls.S505_YColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_YColumn) = Value
                End If
            End Set
        End Property

        Public Property S505_Height() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_HeightColumn), Integer)
                Catch e As InvalidCastException
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same rule as S505_X: a height of 0 is stored as DBNull.
                If Value = Nothing Then
                    Me(dtS505Controls.S505_HeightColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_HeightColumn) = Value
                End If
            End Set
        End Property

        Public Property S505_Width() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_WidthColumn), Integer)
                Catch e As InvalidCastException
                    Return Nothing
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same rule as S505_X: a width of 0 is stored as DBNull.
                If Value = Nothing Then
                    Me(dtS505Controls.S505_WidthColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_WidthColumn) = Value
                End If
            End Set
        End Property

        Public Property S505_ColumnName() As String
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_ColumnNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Same DBNull and 40-character rule as S505_Control, matching this column's
                ' MaxLength of 40.
                If Value = "" Then
                    Me(dtS505Controls.S505_ColumnNameColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_ColumnNameColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S505_IdDisable() As String
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_IdDisableColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Same DBNull and 40-character rule as S505_Control, so "" and Nothing are stored
                ' as DBNull and read back as "".
                If Value = "" Then
                    Me(dtS505Controls.S505_IdDisableColumn) = System.Convert.DBNull
                Else
                    Me(dtS505Controls.S505_IdDisableColumn) = Left(Value, 40)
                End If
            End Set
        End Property

    End Class

End Class
