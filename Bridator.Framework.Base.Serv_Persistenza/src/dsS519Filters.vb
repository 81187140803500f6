' A strongly typed DataSet that holds one table, S519Filters, with nine columns keyed by the four
' PK_ columns. The table class defines the columns, exposes them through typed properties and
' looks rows up by key. The row class reads and writes each column through properties that turn a
' null value into an empty value and cut strings to the column length. Columns are cached in
' fields by InitVars, so after any cloning or deserialization InitVars must run before row
' properties are used. The dataset builds its table from scratch in InitClass or, when
' deserialized, from the XML schema stored in the serialization data.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime

''' <summary>
''' Serializable so the dataset can travel by binary serialization; the protected constructor that
''' takes SerializationInfo is the matching read path.
''' </summary>
<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS519Filters
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

#Region " Code generated "

#Region " Table S519Filters "

    ''' <summary>
    ''' Holds the column definitions and the DataColumn fields that every S519FiltersRow property
    ''' reads through.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S519FiltersDataTable
        Inherits Bridator.Framework.Base.Serv_DefBase.DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Set by InitClass when the table is built, or by InitVars when the columns already exist
        ''' after a clone or merge.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_Prog As DataColumn
        Private dcS519_IsDes As DataColumn
        Private dcS519_Ilin As DataColumn
        Private dcS519_NKey As DataColumn
        Private dcS519_Routine As DataColumn
        Private dcS519_Field As DataColumn


        ''' <summary>
        ''' Builds the columns itself through InitClass, so a table made this way is ready for use
        ''' at once.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S519Filters")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub
        ''' <summary>
        ''' Takes only the name of the given table and adds no columns. The dataset's deserializing
        ''' constructor adds the columns afterwards through Merge and binds the fields through
        ''' InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Looks each column up by name in the existing collection; a name that is not present
        ''' leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcS519_IsDes = MyBase.Columns("S519_IsDes")
            dcS519_Ilin = MyBase.Columns("S519_Ilin")
            dcS519_NKey = MyBase.Columns("S519_NKey")
            dcS519_Routine = MyBase.Columns("S519_Routine")
            dcS519_Field = MyBase.Columns("S519_Field")
        End Sub

        ''' <summary>
        ''' The order of the Add calls sets the column ordinals, from 0 for PK_IdentificatoZoom
        ''' through 8 for S519_Field.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength matches the Left cut in the PK_IdentificatoZoom setter, so values written
            ' through the row property never exceed it.
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            dcPK_Prog = New DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)

            dcS519_IsDes = New DataColumn("S519_IsDes", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' Gives new rows False instead of DBNull, so the getter returns a stored False rather
            ' than the fallback from its catch block.
            dcS519_IsDes.DefaultValue = False
            MyBase.Columns.Add(dcS519_IsDes)

            dcS519_Ilin = New DataColumn("S519_Ilin", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS519_Ilin.MaxLength = 3
            MyBase.Columns.Add(dcS519_Ilin)

            dcS519_NKey = New DataColumn("S519_NKey", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS519_NKey.MaxLength = 2
            MyBase.Columns.Add(dcS519_NKey)

            dcS519_Routine = New DataColumn("S519_Routine", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS519_Routine.MaxLength = 5
            MyBase.Columns.Add(dcS519_Routine)

            dcS519_Field = New DataColumn("S519_Field", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS519_Field.MaxLength = 25
            MyBase.Columns.Add(dcS519_Field)


            ' The last argument True makes these four columns the table's primary key, which
            ' FindByKey relies on. With constraints enforced, adding a second row with the same
            ' four values, such as ("Z1","A","USR",1) twice, raises a ConstraintException.
            Me.Constraints.Add(New System.Data.UniqueConstraint("UqcS519Filters", New System.Data.DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Prog}, True))


        End Sub

        Public ReadOnly Property PK_IdentificatoZoomColumn() As DataColumn
            Get
                Return dcPK_IdentificatoZoom
            End Get
        End Property

        Public ReadOnly Property PK_SubCodiceZoomColumn() As DataColumn
            Get
                Return dcPK_SubCodiceZoom
            End Get
        End Property

        Public ReadOnly Property PK_SiglaUtenteColumn() As DataColumn
            Get
                Return dcPK_SiglaUtente
            End Get
        End Property

        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property

        Public ReadOnly Property S519_IsDesColumn() As DataColumn
            Get
                Return dcS519_IsDes
            End Get
        End Property

        Public ReadOnly Property S519_IlinColumn() As DataColumn
            Get
                Return dcS519_Ilin
            End Get
        End Property

        Public ReadOnly Property S519_NKeyColumn() As DataColumn
            Get
                Return dcS519_NKey
            End Get
        End Property

        Public ReadOnly Property S519_RoutineColumn() As DataColumn
            Get
                Return dcS519_Routine
            End Get
        End Property

        Public ReadOnly Property S519_FieldColumn() As DataColumn
            Get
                Return dcS519_Field
            End Get
        End Property

        ''' <summary>
        ''' Rows.Count also counts rows marked deleted until their changes are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As S519FiltersRow
            Get
                Return CType(Me.Rows(index), S519FiltersRow)
            End Get
        End Property

        ''' <summary>
        ''' MyBase.Clone produces the copy; InitVars then points its column fields at the copy's own
        ''' columns by name.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable
            Dim dt As S519FiltersDataTable = CType(MyBase.Clone, S519FiltersDataTable)
            dt.InitVars()
            Return dt
        End Function

        Public Function NewS519FiltersRow() As S519FiltersRow
            Return CType(Me.NewRow, S519FiltersRow)
        End Function

        Public Sub RemoveS519FiltersRow(ByVal row As S519FiltersRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS519FiltersRow(ByVal row As S519FiltersRow)
            Me.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Makes the DataTable create S519FiltersRow instances, so NewS519FiltersRow and Item can
        ''' cast their rows without failure.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New S519FiltersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S519FiltersRow)
        End Function

        ''' <summary>
        ''' Values must be passed in the key order defined in InitClass. Returns Nothing when no row
        ''' matches.
        ''' </summary>
        Public Overloads Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Prog As Integer) As S519FiltersRow
            Return CType(Me.Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Prog}), S519FiltersRow)
        End Function
    End Class

    ''' <summary>
    ''' Each property goes through the owning table's cached column fields, so the table's InitVars
    ''' must have run first.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S519FiltersRow
        Inherits DataRow

        Private dtS519Filters As S519FiltersDataTable

        ''' <summary>
        ''' Caches the owning table, cast to the typed table, so the properties can reach its column
        ''' fields.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.dtS519Filters = CType(Me.Table, S519FiltersDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                ' A DBNull value fails the cast with InvalidCastException, which is turned into an
                ' empty string. The PK columns forbid DBNull, so this covers a new row whose key
                ' has not been set yet.
                Try
                    Return CType(Me(Me.dtS519Filters.PK_IdentificatoZoomColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Left cuts the value to the column's MaxLength of 40, so the assignment does not
                ' throw for longer input. Unlike the optional columns, an empty string is stored
                ' as is, because this column forbids DBNull.
                Me(Me.dtS519Filters.PK_IdentificatoZoomColumn) = Microsoft.VisualBasic.Left(Value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.PK_SubCodiceZoomColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS519Filters.PK_SubCodiceZoomColumn) = Microsoft.VisualBasic.Left(Value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.PK_SiglaUtenteColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.dtS519Filters.PK_SiglaUtenteColumn) = Microsoft.VisualBasic.Left(Value, 10)
            End Set
        End Property

        Public Property PK_Prog() As Integer
            Get
                Try
                    ' DBNull gives 0 here, the same value as a real key of 0, so the two cannot be
                    ' told apart through this property.
                    Return CType(Me(Me.dtS519Filters.PK_ProgColumn), System.Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.dtS519Filters.PK_ProgColumn) = Value
            End Set
        End Property

        Public Property S519_IsDes() As Boolean
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.S519_IsDesColumn), System.Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.dtS519Filters.S519_IsDesColumn) = Value
            End Set
        End Property

        Public Property S519_Ilin() As String
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.S519_IlinColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic, Nothing compares equal to "", so both store DBNull. For
                ' example, "ABCD" stores "ABC", while "" stores DBNull, which the getter reads
                ' back as "".
                If Value = "" Then
                    Me(Me.dtS519Filters.S519_IlinColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS519Filters.S519_IlinColumn) = Microsoft.VisualBasic.Left(Value, 3)
                End If
            End Set
        End Property

        Public Property S519_NKey() As String
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.S519_NKeyColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Same pattern with a length of 2: "123" is stored as "12".
                If Value = "" Then
                    Me(Me.dtS519Filters.S519_NKeyColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS519Filters.S519_NKeyColumn) = Microsoft.VisualBasic.Left(Value, 2)
                End If
            End Set
        End Property

        Public Property S519_Routine() As String
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.S519_RoutineColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS519Filters.S519_RoutineColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS519Filters.S519_RoutineColumn) = Microsoft.VisualBasic.Left(Value, 5)
                End If
            End Set
        End Property

        Public Property S519_Field() As String
            Get
                Try
                    Return CType(Me(Me.dtS519Filters.S519_FieldColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(Me.dtS519Filters.S519_FieldColumn) = System.Convert.DBNull
                Else
                    Me(Me.dtS519Filters.S519_FieldColumn) = Microsoft.VisualBasic.Left(Value, 25)
                End If
            End Set
        End Property
    End Class
#End Region

#End Region

    ''' <summary>
    ''' Cached reference to the single table, set by InitClass or InitVars and returned by the
    ''' S519Filters property.
    ''' </summary>
    Private dtS519Filters As S519FiltersDataTable


    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Read path for binary serialization. When a stored XML schema is present, it rebuilds the
    ''' typed table; otherwise InitClass builds the table fresh. GetSerializationData then loads the
    ''' serialized data into the tables.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not (strSchema Is Nothing) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not (ds.Tables("S519Filters") Is Nothing) Then
                ' The typed table starts with no columns here; Merge with MissingSchemaAction.Add
                ' then adds the schema's columns to it.
                MyBase.Tables.Add(New S519FiltersDataTable(ds.Tables("S519Filters")))

            End If
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow Merge, since the columns that InitVars looks up only exist after it.
            InitVars()
        Else
            InitClass()
        End If
        GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Reads the table by name and casts it. If the table is absent, the field stays Nothing and no
    ''' columns are bound.
    ''' </summary>
    Friend Sub InitVars()
        dtS519Filters = CType(MyBase.Tables("S519Filters"), S519FiltersDataTable)
        If Not (dtS519Filters Is Nothing) Then
            dtS519Filters.InitVars()
        End If

    End Sub

    ''' <summary>
    ''' Turns constraints on, so the primary key defined in the table's InitClass is checked
    ''' whenever a row is added or changed.
    ''' </summary>
    Private Sub InitClass()
        MyBase.DataSetName = "dsS519Filters"
        Me.EnforceConstraints = True
        dtS519Filters = New S519FiltersDataTable()
        MyBase.Tables.Add(dtS519Filters)

    End Sub


    ''' <summary>
    ''' Returning False keeps the Tables and Relations properties out of the DataSet's property
    ''' serialization; the typed class rebuilds its table itself.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares the exact runtime type with Is, so a subclass of objtype does not match. Returns
    ''' Nothing when no table has that type.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As Type) As Bridator.Framework.Base.Serv_DefBase.DataTableBase
        Dim tabella As DataTable
        For Each tabella In MyBase.Tables
            If tabella.GetType Is objtype Then
                Return tabella
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S519Filters() As S519FiltersDataTable
        Get
            Return Me.dtS519Filters
        End Get
    End Property

    ''' <summary>
    ''' DataSet.Clone copies the structure but none of the rows.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim dsDataset As dsS519Filters
        dsDataset = CType(MyBase.Clone, dsS519Filters)
        ' Rebinds the table field and bridator columns on the copy. Otherwise it would keep this
        ' dataset's table reference.
        dsDataset.InitVars()
        Return dsDataset
    End Function

End Class
