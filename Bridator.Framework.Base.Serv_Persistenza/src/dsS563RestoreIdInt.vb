' Defines a typed DataSet with one table, S563RestoreIdInt, whose rows pair an old integer id (the
' key) with a new id, a Boolean flag and another integer id. The outer class builds the table or
' rebuilds it from a serialized schema. The nested table class owns the column objects and creates
' typed rows, and the row class reads and writes each column through the table's cached columns. A
' new set gets its columns from the table's InitClass; after a schema merge or a clone, InitVars
' must run to bind the column fields. The integer setters store 0 as DBNull and the getters read
' DBNull back as 0, so 0 is never kept as a real value in the non-key integer columns.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS563RestoreIdInt
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

    ''' <summary>
    ''' Cached typed table returned by the S563RestoreIdInt property. InitClass sets it on a new
    ''' set, and InitVars sets it after deserializing or cloning.
    ''' </summary>
    Private dtS563RestoreIdInt As S563RestoreIdIntDataTable


#Region "Costructori e funzioni di utilità private"
    ''' <summary>
    ''' Costruttore da zero
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Gives a set whose table already has every column and the primary key, with constraint
        ' checking on.
        InitClass()
    End Sub

    ''' <summary>
    ''' Costruttore da Serializer
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                        ByVal context As System.Runtime.Serialization.StreamingContext)

        MyBase.New()

        ' When the XmlSchema value is present, the table is rebuilt from it; otherwise the set
        ' gets the default layout from InitClass.
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(System.String))
        If Not (strSchema Is Nothing) Then
            Dim ds As New DataSet
            Dim rdr As New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
            ' DTDs are rejected and no resolver is set, so parsing the schema does not load
            ' external resources.
            rdr.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            rdr.XmlResolver = Nothing
            ds.ReadXmlSchema(rdr)

            ' The typed table is added before the Merge so the merged columns go into it and not
            ' into a plain DataTable.
            If Not (ds.Tables("S563RestoreIdInt") Is Nothing) Then Me.Tables.Add(New S563RestoreIdIntDataTable(ds.Tables("S563RestoreIdInt")))
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars has to follow the Merge, since the columns it binds exist only after it.
            Me.InitVars()
        Else
            InitClass()
        End If

        ' Rows are loaded last, into the layout built above.
        Me.GetSerializationData(info, context)

    End Sub

    Friend Sub InitVars()
        Me.dtS563RestoreIdInt = CType(MyBase.Tables.Item("S563RestoreIdInt"), S563RestoreIdIntDataTable)
        ' When the set has no table of this name the field is Nothing, and the guard skips the
        ' table's InitVars.
        If Not (Me.dtS563RestoreIdInt Is Nothing) Then Me.dtS563RestoreIdInt.InitVars()
    End Sub

    Private Sub InitClass()
        MyBase.DataSetName = "dsS563RestoreIdInt"
        MyBase.EnforceConstraints = True
        Me.dtS563RestoreIdInt = New S563RestoreIdIntDataTable
        MyBase.Tables.Add(Me.dtS563RestoreIdInt)
    End Sub

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps design-time serialization from
    ''' writing these collections out as properties.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only an exact runtime type match counts; the first matching table is returned, or Nothing
    ''' when none matches.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dt As DataTable

        For Each dt In MyBase.Tables
            If Object.Equals(dt.GetType, objtype) Then Return dt
        Next

        Return Nothing
    End Function
#End Region

#Region "Metodi generati in fase di schema design"
    Public ReadOnly Property S563RestoreIdInt() As S563RestoreIdIntDataTable
        Get
            Return Me.dtS563RestoreIdInt
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' InitVars rebinds the copy's fields to its own table and columns, since MyBase.Clone
        ' copies structure without rows.
        Dim cln As dsS563RestoreIdInt = CType(MyBase.Clone, dsS563RestoreIdInt)
        cln.InitVars()
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> Public Class S563RestoreIdIntDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields read by the row properties; they stay Nothing until InitClass or InitVars
        ''' fills them.
        ''' </summary>
        Private dcPK_NumIdIntOld As DataColumn
        Private dcS563_NumIdIntNew As DataColumn
        Private dcS563_Transitorio As DataColumn
        Private dcS563_NumIdTransitorio As DataColumn

        ''' <summary>
        ''' Builds columns and key first, then sets the same base properties as the constructor
        ''' below.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S563RestoreIdInt")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Only the name is taken from the given table, and no columns are created here. They come
        ''' from the owning set's Merge, followed by InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            ' A column missing from the schema leaves bridator field Nothing.
            Me.dcPK_NumIdIntOld = Me.Columns.Item("PK_NumIdIntOld")
            Me.dcS563_NumIdIntNew = Me.Columns.Item("S563_NumIdIntNew")
            Me.dcS563_Transitorio = Me.Columns.Item("S563_Transitorio")
            Me.dcS563_NumIdTransitorio = Me.Columns.Item("S563_NumIdTransitorio")
        End Sub

        Private Sub InitClass()
            Me.dcPK_NumIdIntOld = New DataColumn("PK_NumIdIntOld", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' The old id is required and, through the constraint below, must be unique.
            Me.dcPK_NumIdIntOld.AllowDBNull = False
            Me.Columns.Add(Me.dcPK_NumIdIntOld)
            Me.dcS563_NumIdIntNew = New DataColumn("S563_NumIdIntNew", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.dcS563_NumIdIntNew)
            Me.dcS563_Transitorio = New DataColumn("S563_Transitorio", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' A new row reads False for S563_Transitorio until it is set.
            Me.dcS563_Transitorio.DefaultValue = False
            Me.Columns.Add(Me.dcS563_Transitorio)
            Me.dcS563_NumIdTransitorio = New DataColumn("S563_NumIdTransitorio", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.dcS563_NumIdTransitorio)
            ' The True argument makes PK_NumIdIntOld the primary key, which Rows.Find in FindByKey
            ' needs.
            Me.Constraints.Add(New UniqueConstraint("UqcS563RestoreIdInt", New DataColumn() {Me.dcPK_NumIdIntOld}, True))
        End Sub

        Public ReadOnly Property PK_NumIdIntOldColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_NumIdIntOld
            End Get
        End Property

        Public ReadOnly Property S563_NumIdIntNewColumn() As System.Data.DataColumn
            Get
                Return Me.dcS563_NumIdIntNew
            End Get
        End Property

        Public ReadOnly Property S563_TransitorioColumn() As System.Data.DataColumn
            Get
                Return Me.dcS563_Transitorio
            End Get
        End Property

        Public ReadOnly Property S563_NumIdTransitorioColumn() As System.Data.DataColumn
            Get
                Return Me.dcS563_NumIdTransitorio
            End Get
        End Property

        ''' <summary>
        ''' Recupera il numero di righe presenti nella tabella
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As S563RestoreIdIntRow
            Get
                ' An index outside 0 to Count - 1 throws. The cast holds because every row is
                ' created by NewRowFromBuilder.
                Return CType(Me.Rows(index), S563RestoreIdIntRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            Dim cln As S563RestoreIdIntDataTable = CType(MyBase.Clone, S563RestoreIdIntDataTable)
            ' InitVars rebinds the copy's column fields by name.
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS563RestoreIdIntRow() As S563RestoreIdIntRow
            ' The new row is typed but stays outside the table until AddS563RestoreIdIntRow adds
            ' it.
            Return CType(Me.NewRow, S563RestoreIdIntRow)
        End Function

        Public Sub RemoveS563RestoreIdIntRow(ByVal row As S563RestoreIdIntRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS563RestoreIdIntRow(ByVal row As S563RestoreIdIntRow)
            ' With constraints enforced, adding a row whose PK_NumIdIntOld is already present
            ' fails.
            Me.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Row creation is routed here so each row the table makes is an S563RestoreIdIntRow.
            Return New S563RestoreIdIntRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S563RestoreIdIntRow)
        End Function

        Public Function FindByKey(ByVal PK_NumIdIntOld As Integer) As S563RestoreIdIntRow
            ' Returns Nothing when no row has this old id.
            Return CType(Me.Rows.Find(New Object() {PK_NumIdIntOld}), S563RestoreIdIntRow)
        End Function

    End Class

    <System.Diagnostics.DebuggerStepThrough()> Public Class S563RestoreIdIntRow
        Inherits DataRow

        Private dtS563RestoreIdInt As S563RestoreIdIntDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cached table lets each property reach its column through the table's fields.
            dtS563RestoreIdInt = CType(Me.Table, S563RestoreIdIntDataTable)
        End Sub

        Public Property PK_NumIdIntOld() As Integer
            Get
                Try
                    ' An unset key is DBNull, and the failed cast is reported as 0.
                    Return CType(Me(Me.dtS563RestoreIdInt.PK_NumIdIntOldColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.dtS563RestoreIdInt.PK_NumIdIntOldColumn) = Value
            End Set
        End Property

        Public Property S563_NumIdIntNew() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS563RestoreIdInt.S563_NumIdIntNewColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Writing 0 stores DBNull, and the getter's caught cast turns DBNull back into 0.
                ' For example, setting 0 and reading it back gives 0, while the column itself
                ' holds DBNull.
                If Value = 0 Then
                    Me(Me.dtS563RestoreIdInt.S563_NumIdIntNewColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS563RestoreIdInt.S563_NumIdIntNewColumn) = Value
                End If
            End Set
        End Property

        Public Property S563_Transitorio() As Boolean
            Get
                Try
                    ' The catch covers DBNull written directly into the column, which the property
                    ' then reads as False.
                    Return CType(Me(Me.dtS563RestoreIdInt.S563_TransitorioColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' There is no empty check here, so both True and False are stored as real values.
                Me(Me.dtS563RestoreIdInt.S563_TransitorioColumn) = Value
            End Set
        End Property

        Public Property S563_NumIdTransitorio() As Integer
            Get
                Try
                    Return CType(Me(Me.dtS563RestoreIdInt.S563_NumIdTransitorioColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' As with S563_NumIdIntNew, 0 is stored as DBNull and reads back as 0.
                If Value = 0 Then
                    Me(Me.dtS563RestoreIdInt.S563_NumIdTransitorioColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS563RestoreIdInt.S563_NumIdTransitorioColumn) = Value
                End If
            End Set
        End Property

    End Class


#End Region

End Class
