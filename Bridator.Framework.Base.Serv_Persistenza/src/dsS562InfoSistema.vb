' Defines a typed DataSet with one table, S562InfoSistema, whose rows hold an integer key and
' three text fields of limited length. The outer class builds the table or rebuilds it from a
' serialized schema. The nested table class owns the column objects and creates typed rows, and
' the row class reads and writes each column through the table's cached column fields. A new set
' gets its columns from the table's InitClass; after a schema merge or a clone, InitVars must run
' to bind those fields. Reading an unset column yields 0 or an empty string, and writing an empty
' string stores DBNull.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS562InfoSistema
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

    ''' <summary>
    ''' Cached typed table, read by the S562InfoSistema property. InitClass sets it on a new set,
    ''' and InitVars sets it after deserializing or cloning.
    ''' </summary>
    Private dtS562InfoSistema As S562InfoSistemaDataTable


#Region "Costructori e funzioni di utilità private"
    ''' <summary>
    ''' Costruttore da zero
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' InitClass names the set, turns on constraint checking and adds the typed table with all
        ' its columns, so a set made this way can take rows at once.
        InitClass()
    End Sub

    ''' <summary>
    ''' Costruttore da Serializer
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                        ByVal context As System.Runtime.Serialization.StreamingContext)

        MyBase.New()

        ' The schema string carries the table layout. When it is present the table is rebuilt from
        ' it; otherwise the set gets the same layout as the parameterless constructor.
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(System.String))
        If Not (strSchema Is Nothing) Then
            Dim ds As New DataSet
            Dim rdr As New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
            ' DTDs are rejected and no resolver is set, so parsing the schema does not load
            ' external resources.
            rdr.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            rdr.XmlResolver = Nothing
            ds.ReadXmlSchema(rdr)

            ' The typed table is added before the Merge so the merged columns land in it rather
            ' than in a plain DataTable. This constructor form creates no columns of bridator own.
            If Not (ds.Tables("S562InfoSistema") Is Nothing) Then Me.Tables.Add(New S562InfoSistemaDataTable(ds.Tables("S562InfoSistema")))
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars must come after the Merge, because only then do the columns exist for the
            ' table to bind its fields to.
            Me.InitVars()
        Else
            InitClass()
        End If

        ' Row data is read last, into the tables that the schema steps above have set up.
        Me.GetSerializationData(info, context)

    End Sub

    Friend Sub InitVars()
        ' CType yields Nothing when the set has no table of this name, and the guard then skips
        ' the table's InitVars.
        Me.dtS562InfoSistema = CType(MyBase.Tables.Item("S562InfoSistema"), S562InfoSistemaDataTable)
        If Not (Me.dtS562InfoSistema Is Nothing) Then Me.dtS562InfoSistema.InitVars()
    End Sub

    Private Sub InitClass()
        MyBase.DataSetName = "dsS562InfoSistema"
        ' With constraint checking on, the unique key on PK_Chiave is enforced as rows are added
        ' or changed.
        MyBase.EnforceConstraints = True
        Me.dtS562InfoSistema = New S562InfoSistemaDataTable
        MyBase.Tables.Add(Me.dtS562InfoSistema)
    End Sub

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps design-time serialization from
    ''' writing the Tables and Relations collections out as properties.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Scans the tables in order and returns the first whose exact runtime type equals objtype. A
    ''' base or derived type does not match, and Nothing is returned when no table matches.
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
    Public ReadOnly Property S562InfoSistema() As S562InfoSistemaDataTable
        Get
            Return Me.dtS562InfoSistema
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' MyBase.Clone copies structure without rows. InitVars is rerun so the copy's fields are
        ' bound to the copy's own table and columns.
        Dim cln As dsS562InfoSistema = CType(MyBase.Clone, dsS562InfoSistema)
        cln.InitVars()
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> Public Class S562InfoSistemaDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields used by the row properties and the Column accessors. They stay Nothing
        ''' until InitClass or InitVars runs.
        ''' </summary>
        Private dcPK_Chiave As DataColumn
        Private dcS562_MachineDescr As DataColumn
        Private dcS562_MachineName As DataColumn
        Private dcS562_MachineInfo As DataColumn

        Friend Sub New()
            ' Builds the full column layout and key first, then sets the same base properties as
            ' the other constructor.
            MyBase.New("S562InfoSistema")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Takes only the name from the given table and adds no columns. The columns arrive
            ' later through the owning set's Merge, and InitVars then binds them.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            ' Columns.Item returns Nothing for an unknown name, so a column absent from the schema
            ' leaves bridator field Nothing.
            Me.dcPK_Chiave = Me.Columns.Item("PK_Chiave")
            Me.dcS562_MachineDescr = Me.Columns.Item("S562_MachineDescr")
            Me.dcS562_MachineName = Me.Columns.Item("S562_MachineName")
            Me.dcS562_MachineInfo = Me.Columns.Item("S562_MachineInfo")
        End Sub

        Private Sub InitClass()
            Me.dcPK_Chiave = New DataColumn("PK_Chiave", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' A row cannot be added without a key value, since PK_Chiave rejects DBNull.
            Me.dcPK_Chiave.AllowDBNull = False
            Me.Columns.Add(Me.dcPK_Chiave)
            Me.dcS562_MachineDescr = New DataColumn("S562_MachineDescr", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' The row setters cut values to these same lengths (25, 100 and 5000), so writes
            ' through the typed properties stay within MaxLength.
            Me.dcS562_MachineDescr.MaxLength = 25
            Me.Columns.Add(Me.dcS562_MachineDescr)
            Me.dcS562_MachineName = New DataColumn("S562_MachineName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS562_MachineName.MaxLength = 100
            Me.Columns.Add(Me.dcS562_MachineName)
            Me.dcS562_MachineInfo = New DataColumn("S562_MachineInfo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS562_MachineInfo.MaxLength = 5000
            Me.Columns.Add(Me.dcS562_MachineInfo)
            ' Passing True marks the constraint as the primary key, so duplicate PK_Chiave values
            ' are rejected and Rows.Find in FindByKey can search by it.
            Me.Constraints.Add(New UniqueConstraint("UqcS562InfoSistema", New DataColumn() {Me.dcPK_Chiave}, True))
        End Sub

        Public ReadOnly Property PK_ChiaveColumn() As System.Data.DataColumn
            Get
                Return Me.dcPK_Chiave
            End Get
        End Property

        Public ReadOnly Property S562_MachineDescrColumn() As System.Data.DataColumn
            Get
                Return Me.dcS562_MachineDescr
            End Get
        End Property

        Public ReadOnly Property S562_MachineNameColumn() As System.Data.DataColumn
            Get
                Return Me.dcS562_MachineName
            End Get
        End Property

        Public ReadOnly Property S562_MachineInfoColumn() As System.Data.DataColumn
            Get
                Return Me.dcS562_MachineInfo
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As S562InfoSistemaRow
            Get
                ' Rows(index) throws for an index outside 0 to Count - 1. The cast holds because
                ' NewRowFromBuilder makes every row an S562InfoSistemaRow.
                Return CType(Me.Rows(index), S562InfoSistemaRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' InitVars binds the copy's column fields by name.
            Dim cln As S562InfoSistemaDataTable = CType(MyBase.Clone, S562InfoSistemaDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS562InfoSistemaRow() As S562InfoSistemaRow
            ' NewRow goes through NewRowFromBuilder, so the result is a typed row that stays
            ' outside the table until AddS562InfoSistemaRow is called.
            Return CType(Me.NewRow, S562InfoSistemaRow)
        End Function

        Public Sub RemoveS562InfoSistemaRow(ByVal row As S562InfoSistemaRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS562InfoSistemaRow(ByVal row As S562InfoSistemaRow)
            Me.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields the rows in table order as plain objects, so callers cast each one to
            ' S562InfoSistemaRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S562InfoSistemaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S562InfoSistemaRow)
        End Function

        Public Function FindByKey(ByVal PK_Chiave As Integer) As S562InfoSistemaRow
            ' Returns Nothing when no row has this key; for example, FindByKey(7) on a table
            ' holding keys 1 and 2 gives Nothing.
            Return CType(Me.Rows.Find(New Object() {PK_Chiave}), S562InfoSistemaRow)
        End Function

    End Class

    <System.Diagnostics.DebuggerStepThrough()> Public Class S562InfoSistemaRow
        Inherits DataRow

        Private dtS562InfoSistema As S562InfoSistemaDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached so each property can reach its column through the table's
            ' column fields.
            dtS562InfoSistema = CType(Me.Table, S562InfoSistemaDataTable)
        End Sub

        Public Property PK_Chiave() As Integer
            Get
                ' A DBNull value cannot be cast to Integer, so the caught InvalidCastException
                ' turns an unset key into 0.
                Try
                    Return CType(Me(Me.dtS562InfoSistema.PK_ChiaveColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.dtS562InfoSistema.PK_ChiaveColumn) = Value
            End Set
        End Property

        Public Property S562_MachineDescr() As String
            Get
                Try
                    ' An unset description is DBNull, and casting it to String throws. The catch
                    ' reports it as an empty string, which matches the setter storing an empty
                    ' string as DBNull.
                    Return CType(Me(Me.dtS562InfoSistema.S562_MachineDescrColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic, comparing Nothing with an empty string gives True, so Nothing
                ' is stored as DBNull too.
                If Value = "" Then
                    Me(Me.dtS562InfoSistema.S562_MachineDescrColumn) = System.Convert.DBNull
                Else
                    ' The value is cut to the column MaxLength of 25 so a longer value is stored
                    ' shortened instead of rejected. For example, a 30-character description keeps
                    ' bridator first 25 characters.
                    Me(Me.dtS562InfoSistema.S562_MachineDescrColumn) = Left(Value, 25)
                End If
            End Set
        End Property

        Public Property S562_MachineName() As String
            Get
                Try
                    Return CType(Me(Me.dtS562InfoSistema.S562_MachineNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS562InfoSistema.S562_MachineNameColumn) = System.Convert.DBNull
                Else
                    ' A longer name keeps its first 100 characters; Left returns a shorter string
                    ' unchanged.
                    Me(Me.dtS562InfoSistema.S562_MachineNameColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S562_MachineInfo() As String
            Get
                Try
                    Return CType(Me(Me.dtS562InfoSistema.S562_MachineInfoColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS562InfoSistema.S562_MachineInfoColumn) = System.Convert.DBNull
                Else
                    ' For example, a 6000-character value is stored as its first 5000 characters.
                    Me(Me.dtS562InfoSistema.S562_MachineInfoColumn) = Left(Value, 5000)
                End If
            End Set
        End Property

    End Class


#End Region

End Class
