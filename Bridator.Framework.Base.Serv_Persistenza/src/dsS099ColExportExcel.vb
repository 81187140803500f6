' Defines a typed DataSet holding one table of column entries, each keyed by a column name of up
' to 40 characters, with a selected flag, an ordering number and a description. The outer class
' owns the table and caches it in a field. The nested table class builds the columns and the key.
' The nested row class wraps each column in a typed property that reads DBNull as a default value.
' Every path that creates or copies the DataSet must end by binding the cached table and column
' fields, through InitClass or InitVars, before the typed properties are used.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports Bridator.Framework.Base.Serv_DefBase

<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS099ColExportExcel
    Inherits DataSetBase

    ''' <summary>
    ''' Cached typed table returned by the S099ColExportExcel property; it stays Nothing until
    ''' InitClass or InitVars sets it.
    ''' </summary>
    Private dtS099ColExportExcel As S099ColExportExcelDataTable

#Region "Costruttori"
    ''' <summary>
    ''' Builds the fixed schema through InitClass, so a new instance already holds an empty table
    ''' with its columns and key.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ' This section is required for Dataset serialization
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim strSchema As String

        ' The schema arrives as an XML string stored under the key XmlSchema; when it is present
        ' the tables are rebuilt from it, otherwise the fixed schema of InitClass is used.
        strSchema = CStr(info.GetValue("XmlSchema", GetType(System.String)))
        If Not (strSchema Is Nothing) Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' Registering the typed table first means Merge fills it rather than creating a plain
            ' DataTable; its columns come from the schema, because the table-copy constructor
            ' creates none.
            If Not (ds.Tables("S099ColExportExcel") Is Nothing) Then Tables.Add(New S099ColExportExcelDataTable(ds.Tables("S099ColExportExcel")))
            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets the incoming content overwrite, and
            ' MissingSchemaAction.Add creates every column the empty typed table lacks.
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' The column fields can only be bound once Merge has created the columns, so InitVars
            ' must come after it.
            InitVars()
        Else
            InitClass()
        End If
        ' Runs in both branches and after the tables exist, so the serialized data has a schema to
        ' load into.
        GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Binds the table and bridator four columns by name. A missing table leaves the field Nothing and
    ''' skips the column lookup.
    ''' </summary>
    Friend Sub InitVars()
        dtS099ColExportExcel = CType(Tables("S099ColExportExcel"), S099ColExportExcelDataTable)
        If Not (dtS099ColExportExcel Is Nothing) Then dtS099ColExportExcel.InitVars()
    End Sub

    ''' <summary>
    ''' Sets the fixed schema: the DataSet name, enforced constraints, and one new typed table whose
    ''' own InitClass creates the columns.
    ''' </summary>
    Private Sub InitClass()
        DataSetName = "dsS099ColExportExcel"
        EnforceConstraints = True

        dtS099ColExportExcel = New S099ColExportExcelDataTable()
        Tables.Add(dtS099ColExportExcel)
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
    ''' Scans Tables and returns the first table whose runtime type is exactly objtype; a subclass
    ''' does not match, and when nothing matches the function ends without a Return and yields
    ''' Nothing.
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

    Public ReadOnly Property S099ColExportExcel() As S099ColExportExcelDataTable
        Get
            Return dtS099ColExportExcel
        End Get
    End Property

    ''' <summary>
    ''' MyBase.Clone gives a new instance with the same structure but stale cached fields; InitVars
    ''' looks the table and its columns up by name in the copy.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim ds As dsS099ColExportExcel

        ds = CType(MyBase.Clone(), dsS099ColExportExcel)
        ds.InitVars()
        Return ds
    End Function

    ''' <summary>
    ''' The columns are created by InitClass for a fresh table, or supplied by a merge and then
    ''' bound by InitVars for a table built from another one.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S099ColExportExcelDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column objects returned by the ...Column properties; they must belong to this
        ''' table, which is why Clone and InitVars re-read them by name.
        ''' </summary>
        Private dcPK_NomeColonna As DataColumn
        Private dcS099_Selezionata As DataColumn
        Private dcS099_Ordinamento As DataColumn
        Private dcS099_Descrizione As DataColumn

        Friend Sub New()
            MyBase.New("S099ColExportExcel")
            InitClass()
            ' NomeDatabase, Schema, OrdineAggiornamento and ProgramNs get the same values in both
            ' constructors.
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Takes only the name from the source table and creates no columns, so the caller must
        ''' merge them in and then call InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Columns are looked up by name; a name that is absent leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_NomeColonna = Columns("PK_NomeColonna")
            dcS099_Selezionata = Columns("S099_Selezionata")
            dcS099_Ordinamento = Columns("S099_Ordinamento")
            dcS099_Descrizione = Columns("S099_Descrizione")
        End Sub

        Private Sub InitClass()
            dcPK_NomeColonna = New DataColumn("PK_NomeColonna", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength 40 matches the truncation in the row's PK_NomeColonna setter, so values
            ' set through that property stay within it.
            dcPK_NomeColonna.MaxLength = 40
            dcPK_NomeColonna.AllowDBNull = False
            Columns.Add(dcPK_NomeColonna)
            dcS099_Selezionata = New DataColumn("S099_Selezionata", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' A new row reads False here unless the value is set; S099_Ordinamento and
            ' S099_Descrizione have no default and start as DBNull.
            dcS099_Selezionata.DefaultValue = False
            Columns.Add(dcS099_Selezionata)
            dcS099_Ordinamento = New DataColumn("S099_Ordinamento", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            Columns.Add(dcS099_Ordinamento)
            dcS099_Descrizione = New DataColumn("S099_Descrizione", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS099_Descrizione.MaxLength = 100
            Columns.Add(dcS099_Descrizione)
            ' The True argument makes this column the table's primary key, which Rows.Find in
            ' FindByKey requires; a duplicate column name is refused.
            Constraints.Add(New UniqueConstraint("UqcS099ColExportExcel", New DataColumn() {dcPK_NomeColonna}, True))
        End Sub

        Public ReadOnly Property PK_NomeColonnaColumn() As DataColumn
            Get
                Return dcPK_NomeColonna
            End Get
        End Property

        Public ReadOnly Property S099_SelezionataColumn() As DataColumn
            Get
                Return dcS099_Selezionata
            End Get
        End Property

        Public ReadOnly Property S099_OrdinamentoColumn() As DataColumn
            Get
                Return dcS099_Ordinamento
            End Get
        End Property

        Public ReadOnly Property S099_DescrizioneColumn() As DataColumn
            Get
                Return dcS099_Descrizione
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
        Default Public ReadOnly Property Item(ByVal index As Int32) As S099ColExportExcelRow
            Get
                Return CType(Rows(index), S099ColExportExcelRow)
            End Get
        End Property

        Public Overrides Function Clone() As System.Data.DataTable
            Dim dt As S099ColExportExcelDataTable

            dt = CType(MyBase.Clone(), S099ColExportExcelDataTable)
            dt.InitVars()
            Return dt
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is the typed row; it stays detached
        ''' until it is passed to AddS099ColExportExcelRow.
        ''' </summary>
        Public Function NewS099ColExportExcelRow() As S099ColExportExcelRow
            Return CType(NewRow(), S099ColExportExcelRow)
        End Function

        Public Sub RemoveS099ColExportExcelRow(ByVal row As S099ColExportExcelRow)
            Rows.Remove(row)
        End Sub

        Public Sub AddS099ColExportExcelRow(ByVal row As S099ColExportExcelRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Called by NewRow and during loading, so that every row is an S099ColExportExcelRow and
        ''' the casts in Item and FindByKey succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S099ColExportExcelRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S099ColExportExcelRow)
        End Function

        ''' <summary>
        ''' Searches the primary key set by the unique constraint and returns Nothing when no row
        ''' has that name.
        ''' </summary>
        Public Function FindByKey(ByVal PK_NomeColonna As System.String) As S099ColExportExcelRow
            Return CType(Rows.Find(New Object() {PK_NomeColonna}), S099ColExportExcelRow)
        End Function
    End Class

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S099ColExportExcelRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table, cached so the properties can reach its column objects.
        ''' </summary>
        Private dtS099ColExportExcel As S099ColExportExcelDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            dtS099ColExportExcel = CType(Table, S099ColExportExcelDataTable)
        End Sub

        ''' <summary>
        ''' Reading DBNull makes CType throw InvalidCastException, which the getter turns into an
        ''' empty string; the other getters follow the same pattern and return False or 0.
        ''' </summary>
        Public Property PK_NomeColonna() As System.String
            Get
                Try
                    Return CType(Me(dtS099ColExportExcel.PK_NomeColonnaColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' Left keeps at most 40 characters to fit MaxLength, so a longer name is shortened
                ' rather than refused.
                Me(dtS099ColExportExcel.PK_NomeColonnaColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property S099_Selezionata() As System.Boolean
            Get
                Try
                    Return CType(Me(dtS099ColExportExcel.S099_SelezionataColumn), System.Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As System.Boolean)
                Me(dtS099ColExportExcel.S099_SelezionataColumn) = Value
            End Set
        End Property

        Public Property S099_Ordinamento() As System.Int32
            Get
                Try
                    Return CType(Me(dtS099ColExportExcel.S099_OrdinamentoColumn), System.Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As System.Int32)
                ' Zero is stored as DBNull, and DBNull reads back as 0. Setting 5 stores 5, while
                ' setting 0 leaves the cell empty.
                If Value = 0 Then
                    Me(dtS099ColExportExcel.S099_OrdinamentoColumn) = System.Convert.DBNull
                Else
                    Me(dtS099ColExportExcel.S099_OrdinamentoColumn) = Value
                End If
            End Set
        End Property

        Public Property S099_Descrizione() As System.String
            Get
                Try
                    Return CType(Me(dtS099ColExportExcel.S099_DescrizioneColumn), System.String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As System.String)
                ' A VB = comparison treats Nothing as an empty string, so both Nothing and ""
                ' clear the cell to DBNull; any other value is cut to 100 characters.
                If Value = "" Then
                    Me(dtS099ColExportExcel.S099_DescrizioneColumn) = System.Convert.DBNull
                Else
                    Me(dtS099ColExportExcel.S099_DescrizioneColumn) = Left(Value, 100)
                End If
            End Set
        End Property

    End Class

End Class
