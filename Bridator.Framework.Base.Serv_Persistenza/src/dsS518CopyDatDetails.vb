' Defines a typed DataSet with one typed table of eight columns and a typed row class, so callers
' reach cells through properties instead of column names. The outer set owns the table and caches
' a reference to it, and the table caches its column objects. Each row caches its table and reads
' and writes through those cached columns, so each layer depends on the one above it being bound.
' New instances build their columns and a five-column primary key in code, while deserialization
' rebuilds them from a schema string and then calls InitVars to bind the caches. String setters
' cut values to each column's length, and getters turn DBNull into an empty string or zero.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase
Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

''' <summary>
''' Typed dataset holding one table, S518CopyDatDetails. It is rebuilt from the serialized schema on
''' deserialization, and bridator typed fields must be rebound through InitVars after any rebuild or
''' clone.
''' </summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS518CopyDatDetails
    Inherits DataSetBase

    ''' <summary>
    ''' Cached typed table reference, set by InitClass for a new set or by InitVars after a rebuild
    ''' or clone; it is Nothing if no table of that name exists.
    ''' </summary>
    Private dtS518CopyDatDetails As S518CopyDatDetailsDataTable

    ''' <summary>
    ''' Builds the schema in code through InitClass, unlike the deserialization constructor, which
    ''' can take the structure from a stored schema.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Reads the "XmlSchema" entry: when present the structure comes from that schema, otherwise
    ''' InitClass builds it; in both cases GetSerializationData runs last.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If strSchema IsNot Nothing Then
            Dim ds As DataSet = New DataSet()
            Dim schemaReader As XmlTextReader = New XmlTextReader(New System.IO.StringReader(strSchema))
            ' With DtdProcessing.Prohibit the reader throws on a DOCTYPE, and with no resolver it
            ' fetches no external resources while the schema is read.
            schemaReader.DtdProcessing = DtdProcessing.Prohibit
            schemaReader.XmlResolver = Nothing
            ds.ReadXmlSchema(schemaReader)
            ' The typed table is added empty before Merge so that Merge, which matches tables by
            ' name, puts the schema's columns and constraints into this typed instance instead of
            ' adding a plain DataTable.
            If ds.Tables("S518CopyDatDetails") IsNot Nothing Then
                Tables.Add(New S518CopyDatDetailsDataTable(ds.Tables("S518CopyDatDetails")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges is False, and MissingSchemaAction.Add lets Merge create any columns
            ' or tables this set lacks.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' The columns created by Merge are not yet referenced by the cached fields, so the
            ' caches must be rebound here before any typed accessor is used.
            Me.InitVars()
        Else
            InitClass()
        End If
        Me.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Looks the table up by name and then rebinds its column cache; if no table has that name the
    ''' field becomes Nothing and the column step is skipped.
    ''' </summary>
    Friend Sub InitVars()
        dtS518CopyDatDetails = CType(Tables("S518CopyDatDetails"), S518CopyDatDetailsDataTable)
        If Not dtS518CopyDatDetails Is Nothing Then
            dtS518CopyDatDetails.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsS518CopyDatDetails"
        Me.EnforceConstraints = True
        dtS518CopyDatDetails = New S518CopyDatDetailsDataTable()
        Tables.Add(dtS518CopyDatDetails)
    End Sub

    ''' <summary>
    ''' Tables and relations aren't written as separate serialized properties; the protected
    ''' constructor recreates them from the "XmlSchema" entry.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares the exact runtime type with Is, so a table of a derived class does not match its
    ''' base type. It returns the first match in collection order, or Nothing when there is none.
    ''' With Option Strict Off, the DataTable is converted implicitly to DataTableBase on return.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim objtab As DataTable
        For Each objtab In Tables
            If objtab.GetType() Is objtype Then
                Return objtab
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S518CopyDatDetails() As S518CopyDatDetailsDataTable
        Get
            Return dtS518CopyDatDetails
        End Get
    End Property

    ''' <summary>
    ''' MyBase.Clone copies the structure without rows, and InitVars then points the clone's caches
    ''' at its own table and columns.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS518CopyDatDetails = CType(MyBase.Clone, dsS518CopyDatDetails)
        cln.InitVars()
        Return cln
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S518CopyDatDetailsDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column objects, filled by InitClass for a new table or by InitVars after a
        ''' rebuild or clone; the column properties and every row property read through them.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_Field As DataColumn
        Private dcPK_Prog As DataColumn
        Private dcS518_FieldRead As DataColumn
        Private dcS518_FieldWrite As DataColumn
        Private dcS518_Routine As DataColumn

        ''' <summary>
        ''' Creates the columns and key first, then sets the four base-class properties to the
        ''' values this table always uses.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S518CopyDatDetails")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Takes only the name from the given table and copies no columns; they arrive when the
        ''' owning set merges the schema, and InitVars binds them afterwards.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds by column name; a name missing from the table leaves that field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Field = MyBase.Columns("PK_Field")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcS518_FieldRead = MyBase.Columns("S518_FieldRead")
            dcS518_FieldWrite = MyBase.Columns("S518_FieldWrite")
            dcS518_Routine = MyBase.Columns("S518_Routine")
        End Sub

        Private Sub InitClass()
            ' MaxLength on a String column makes ADO.NET reject longer values. The row setters
            ' truncate to the same lengths (40, 5, 10, 24, 24, 24, 5), so assignments through them
            ' stay within those limits.
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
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
            dcPK_Field = New DataColumn("PK_Field", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_Field.MaxLength = 24
            dcPK_Field.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Field)
            ' PK_Prog is the only numeric key part and has no length limit.
            dcPK_Prog = New DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)
            ' The three S518_ columns keep AllowDBNull at its default, which lets the row setters
            ' store DBNull for empty values.
            dcS518_FieldRead = New DataColumn("S518_FieldRead", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS518_FieldRead.MaxLength = 24
            MyBase.Columns.Add(dcS518_FieldRead)
            dcS518_FieldWrite = New DataColumn("S518_FieldWrite", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS518_FieldWrite.MaxLength = 24
            MyBase.Columns.Add(dcS518_FieldWrite)
            dcS518_Routine = New DataColumn("S518_Routine", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS518_Routine.MaxLength = 5
            MyBase.Columns.Add(dcS518_Routine)
            ' The True argument makes the five key columns the primary key, which Rows.Find in
            ' FindByKey relies on. While EnforceConstraints is set, a second row with the same
            ' five values raises a ConstraintException.
            Me.Constraints.Add(New UniqueConstraint("UqcS518CopyDatDetails", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Field, dcPK_Prog}, True))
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

        Public ReadOnly Property PK_FieldColumn() As DataColumn
            Get
                Return dcPK_Field
            End Get
        End Property

        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property

        Public ReadOnly Property S518_FieldReadColumn() As DataColumn
            Get
                Return dcS518_FieldRead
            End Get
        End Property

        Public ReadOnly Property S518_FieldWriteColumn() As DataColumn
            Get
                Return dcS518_FieldWrite
            End Get
        End Property

        Public ReadOnly Property S518_RoutineColumn() As DataColumn
            Get
                Return dcS518_Routine
            End Get
        End Property

        ''' <summary>
        ''' Mirrors Rows.Count, which includes rows marked deleted until changes are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Int32
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Zero-based over Rows; an index outside the collection throws IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Int32) As S518CopyDatDetailsRow
            Get
                Return CType(Rows(index), S518CopyDatDetailsRow)
            End Get
        End Property

        ''' <summary>
        ''' MyBase.Clone copies the structure without rows; InitVars rebinds the column cache to the
        ''' clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As S518CopyDatDetailsDataTable = CType(MyBase.Clone, S518CopyDatDetailsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The row stays detached until
        ''' it is passed to AddS518CopyDatDetailsRow.
        ''' </summary>
        Public Function NewS518CopyDatDetailsRow() As S518CopyDatDetailsRow
            Return CType(Me.NewRow, S518CopyDatDetailsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once, unlike DataRow.Delete, which
        ''' only marks it.
        ''' </summary>
        Public Sub RemoveS518CopyDatDetailsRow(ByVal row As S518CopyDatDetailsRow)
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS518CopyDatDetailsRow(ByVal row As S518CopyDatDetailsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Yields DataRow objects, so For Each callers must cast them to S518CopyDatDetailsRow
        ''' themselves.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' ADO.NET calls this for every row it creates, including during loads and merges, so every
        ''' row in this table is of the typed class.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S518CopyDatDetailsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S518CopyDatDetailsRow)
        End Function

        ''' <summary>
        ''' Values must be given in key order. For example, FindByKey("Z1","01","USR","CODE",3)
        ''' returns only a row whose five key cells are all equal to these values, and Nothing when
        ''' no row matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As System.String, ByVal PK_SubCodiceZoom As System.String, ByVal PK_SiglaUtente As System.String, ByVal PK_Field As System.String, ByVal PK_Prog As System.Int32) As S518CopyDatDetailsRow
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Field, PK_Prog}), S518CopyDatDetailsRow)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S518CopyDatDetailsRow
        Inherits DataRow

        ''' <summary>
        ''' Set once from Me.Table, so every property resolves its column through the owning table's
        ''' cache.
        ''' </summary>
        Private dtS518CopyDatDetails As S518CopyDatDetailsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            dtS518CopyDatDetails = CType(Me.Table, S518CopyDatDetailsDataTable)
        End Sub

        ''' <summary>
        ''' CType on a DBNull cell throws InvalidCastException, which is caught here, so a null
        ''' reads as "". The setter cuts input to 40 characters before storing it.
        ''' </summary>
        Public Property PK_IdentificatoZoom() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.PK_IdentificatoZoomColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                Me(dtS518CopyDatDetails.PK_IdentificatoZoomColumn) = Left(Value, 40)
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as PK_IdentificatoZoom with a 5-character limit.
        ''' </summary>
        Public Property PK_SubCodiceZoom() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.PK_SubCodiceZoomColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                Me(dtS518CopyDatDetails.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property

        ''' <summary>
        ''' Same pattern with a 10-character limit.
        ''' </summary>
        Public Property PK_SiglaUtente() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.PK_SiglaUtenteColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                Me(dtS518CopyDatDetails.PK_SiglaUtenteColumn) = Left(Value, 10)
            End Set
        End Property

        ''' <summary>
        ''' Same pattern with a 24-character limit.
        ''' </summary>
        Public Property PK_Field() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.PK_FieldColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                Me(dtS518CopyDatDetails.PK_FieldColumn) = Left(Value, 24)
            End Set
        End Property

        ''' <summary>
        ''' A cell that is still DBNull, as in a new row before assignment, reads as 0, so this
        ''' property can't tell it from a stored 0.
        ''' </summary>
        Public Property PK_Prog() As System.Int32
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.PK_ProgColumn), System.Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As System.Int32)
                Me(dtS518CopyDatDetails.PK_ProgColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' In Visual Basic, Value = "" is also true for Nothing, so both store DBNull, and reading
        ''' that cell back returns "" through the caught cast.
        ''' </summary>
        Public Property S518_FieldRead() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.S518_FieldReadColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If Value = "" Then
                    Me(dtS518CopyDatDetails.S518_FieldReadColumn) = System.Convert.DBNull
                Else
                    ' Example: a 30-character name is stored as bridator first 24 characters.
                    Me(dtS518CopyDatDetails.S518_FieldReadColumn) = Left(Value, 24)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Empty or Nothing input stores DBNull; any other value is cut to 24 characters.
        ''' </summary>
        Public Property S518_FieldWrite() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.S518_FieldWriteColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If Value = "" Then
                    Me(dtS518CopyDatDetails.S518_FieldWriteColumn) = System.Convert.DBNull
                Else
                    Me(dtS518CopyDatDetails.S518_FieldWriteColumn) = Left(Value, 24)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Empty or Nothing input stores DBNull; a value such as "ABCDEFG" is stored as "ABCDE" to
        ''' fit the 5-character column.
        ''' </summary>
        Public Property S518_Routine() As System.String
            Get
                Try
                    Return CType(Me(dtS518CopyDatDetails.S518_RoutineColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                If Value = "" Then
                    Me(dtS518CopyDatDetails.S518_RoutineColumn) = System.Convert.DBNull
                Else
                    Me(dtS518CopyDatDetails.S518_RoutineColumn) = Left(Value, 5)
                End If
            End Set
        End Property
    End Class
End Class
