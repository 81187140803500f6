' Holds one typed table of rows, each with an integer key, a version text of up to 10 characters
' and an update-folder text of up to 256 characters, all three required. The set owns the table,
' the table caches its columns and creates typed rows, and each row reaches those columns through
' its cached table. A set built with the default constructor has its layout created in code. After
' deserialization or Clone, the layout comes from the source structure and InitVars must rebind
' the cached column fields before typed row access works.
Imports Bridator.Framework.Base.Serv_DefBase

'''<summary>
'''Definisce Version e proprietà delle Release.
'''</summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS554VersioniApplicativo
    Inherits DataSetBase
#Region " Variabili private "
    ''' <summary>
    ''' Set by InitClass, or by InitVars after deserialization or Clone. It stays Nothing when the
    ''' schema contains no table with this name.
    ''' </summary>
    Private dtS554VersioniApplicativo As S554VersioniApplicativoDataTable
#End Region

#Region " New "
    Public Sub New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Takes the layout from the serialized schema string when present and falls back to the coded
    ''' layout otherwise. Rows are loaded at the end by GetSerializationData.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(String))
        If Not strSchema Is Nothing Then
            Dim ds As New DataSet
            Dim reader As New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
            ' Prohibiting DTDs and clearing the resolver keeps schema reading from expanding DTDs
            ' or fetching outside resources.
            reader.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            reader.XmlResolver = Nothing
            ds.ReadXmlSchema(reader)
            ' The table arrives with a name only. The following Merge copies the schema's columns
            ' and key into it, and only then can InitVars bind the column fields.
            If Not ds.Tables("S554VersioniApplicativo") Is Nothing Then Tables.Add(New S554VersioniApplicativoDataTable(ds.Tables("S554VersioniApplicativo")))
            DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            InitVars()
        Else
            InitClass()
        End If
        GetSerializationData(info, context)
    End Sub
#End Region

#Region " InitVars / InitClass "
    ''' <summary>
    ''' Rebinds the table by name and then its column fields. This step is needed after Merge and
    ''' Clone, whose tables are not built by InitClass.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS554VersioniApplicativo = Tables("S554VersioniApplicativo")
        If Not Me.dtS554VersioniApplicativo Is Nothing Then Me.dtS554VersioniApplicativo.InitVars()
    End Sub

    Private Sub InitClass()
        DataSetName = "dsS554VersioniApplicativo"
        Me.EnforceConstraints = True
        Me.dtS554VersioniApplicativo = New S554VersioniApplicativoDataTable
        Tables.Add(Me.dtS554VersioniApplicativo)
    End Sub
#End Region

#Region " ShouldSerialize "
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
#End Region

#Region " Public methods "
    ''' <summary>
    ''' Matches the exact runtime type only. GetType(S554VersioniApplicativoDataTable) finds the
    ''' table, while a base type returns Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim tabella As DataTable
        For Each tabella In Me.Tables
            If Object.Equals(tabella.GetType(), objtype) Then Return CType(tabella, DataTableBase)
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S554VersioniApplicativo() As S554VersioniApplicativoDataTable
        Get
            Return Me.dtS554VersioniApplicativo
        End Get
    End Property

    ''' <summary>
    ''' The clone has structure only; InitVars points the typed fields at bridator own table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim ds As dsS554VersioniApplicativo = CType(MyBase.Clone(), dsS554VersioniApplicativo)
        ds.InitVars()
        Return ds
    End Function
#End Region

#Region " Classe S554VersioniApplicativoDataTable "
    '''<summary>
    '''Definisce Version e proprietà delle Release.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S554VersioniApplicativoDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

#Region " Variabili private "
        ''' <summary>
        ''' Cached column references used by the row properties. InitClass creates them and InitVars
        ''' rebinds them by name.
        ''' </summary>
        Private dcPK_Ordine As DataColumn
        Private dcS554_Versione As DataColumn
        Private dcS554_CartellaUpdate As DataColumn
#End Region

#Region " New "
        Friend Sub New()
            MyBase.New("S554VersioniApplicativo")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Creates no columns. It depends on the set's Merge and InitVars, and gives the base-class
        ''' properties the same values as the default constructor.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub
#End Region

#Region " InitVars / InitClass "
        ''' <summary>
        ''' A missing column leaves bridator field Nothing, and row access through it then fails.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_Ordine = Columns("PK_Ordine")
            dcS554_Versione = Columns("S554_Versione")
            dcS554_CartellaUpdate = Columns("S554_CartellaUpdate")
        End Sub

        Private Sub InitClass()
            ' The key column has no default, so a row must have PK_Ordine set before it can be
            ' added.
            dcPK_Ordine = New DataColumn("PK_Ordine", GetType(Integer), Nothing, System.Data.MappingType.Element)
            dcPK_Ordine.AllowDBNull = False
            Columns.Add(dcPK_Ordine)
            dcS554_Versione = New DataColumn("S554_Versione", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS554_Versione.MaxLength = 10
            dcS554_Versione.AllowDBNull = False
            Columns.Add(dcS554_Versione)
            dcS554_CartellaUpdate = New DataColumn("S554_CartellaUpdate", GetType(String), Nothing, System.Data.MappingType.Element)
            ' The 256 limit matches the setter's truncation, so values written through
            ' S554_CartellaUpdate always fit.
            dcS554_CartellaUpdate.MaxLength = 256
            dcS554_CartellaUpdate.AllowDBNull = False
            Columns.Add(dcS554_CartellaUpdate)
            ' True makes PK_Ordine the primary key, which FindByKey needs and which rejects
            ' duplicate keys.
            Constraints.Add(New UniqueConstraint("UqcS554VersioniApplicativo", New DataColumn() {dcPK_Ordine}, True))
        End Sub
#End Region

#Region " Ambient Properties "
        Public ReadOnly Property PK_OrdineColumn() As DataColumn
            Get
                Return dcPK_Ordine
            End Get
        End Property

        Public ReadOnly Property S554_VersioneColumn() As DataColumn
            Get
                Return dcS554_Versione
            End Get
        End Property

        Public ReadOnly Property S554_CartellaUpdateColumn() As DataColumn
            Get
                Return dcS554_CartellaUpdate
            End Get
        End Property
#End Region

#Region " Righe nella tabella "
        ''' <summary>
        ''' Counts every row in the collection, including rows marked Deleted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Valid indexes run from 0 to Count - 1. The cast holds because NewRowFromBuilder makes
        ''' every row typed.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S554VersioniApplicativoRow
            Get
                Return CType(Rows(index), S554VersioniApplicativoRow)
            End Get
        End Property
#End Region

#Region " Clone "
        Public Overrides Function Clone() As DataTable
            ' The copy has structure only, so InitVars binds its column fields to its own columns.
            Dim dt As S554VersioniApplicativoDataTable = CType(MyBase.Clone(), S554VersioniApplicativoDataTable)
            dt.InitVars()
            Return dt
        End Function
#End Region

#Region " New / Remove / Add "
        Public Function NewS554VersioniApplicativoRow() As S554VersioniApplicativoRow
            Return CType(NewRow(), S554VersioniApplicativoRow)
        End Function

        ''' <summary>
        ''' Removes the row outright instead of marking it Deleted, so no pending deletion remains.
        ''' </summary>
        Public Sub RemoveS554VersioniApplicativoRow(ByVal row As S554VersioniApplicativoRow)
            Rows.Remove(row)
        End Sub

        Public Sub AddS554VersioniApplicativoRow(ByVal row As S554VersioniApplicativoRow)
            ' Checks the not-null and unique-key rules. A row whose key is missing or repeated is
            ' refused.
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function
#End Region

#Region " NewRowFromBuilder / GetRowType "
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S554VersioniApplicativoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S554VersioniApplicativoRow)
        End Function
#End Region

#Region " FindBy... "
        ''' <summary>
        ''' Returns Nothing when no row has this key. It relies on the primary key created by the
        ''' unique constraint.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Ordine As Integer) As S554VersioniApplicativoRow
            Return CType(Rows.Find(New Object() {PK_Ordine}), S554VersioniApplicativoRow)
        End Function
#End Region

    End Class
#End Region

#Region " Classe S554VersioniApplicativoRow "
    '''<summary>
    '''Definisce Version e proprietà delle Release.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S554VersioniApplicativoRow
        Inherits DataRow

#Region " Variabili private "
        Private dtS554VersioniApplicativo As S554VersioniApplicativoDataTable
#End Region

#Region " New "
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already tied the row to its table, so the typed table reference can
            ' be cached here.
            dtS554VersioniApplicativo = CType(Me.Table, S554VersioniApplicativoDataTable)
        End Sub
#End Region

#Region " Ambient Properties "
        Public Property PK_Ordine() As Integer
            Get
                ' A null key fails the cast and reads as 0, which looks the same as a stored key
                ' of 0.
                Try
                    Return CType(Me(dtS554VersioniApplicativo.PK_OrdineColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtS554VersioniApplicativo.PK_OrdineColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Null reads back as "". Writing "" or Nothing stores null, which the not-null rule
        ''' rejects. Text is cut to 10 characters, so an 11-character version loses bridator last
        ''' character.
        ''' </summary>
        Public Property S554_Versione() As String
            Get
                Try
                    Return CType(Me(dtS554VersioniApplicativo.S554_VersioneColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS554VersioniApplicativo.S554_VersioneColumn) = Convert.DBNull
                Else
                    Me(dtS554VersioniApplicativo.S554_VersioneColumn) = Left(Value, 10)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Null reads as "". Assigning "" stores null, which this column's not-null rule rejects.
        ''' Text longer than 256 characters keeps only its first 256; for example, a 300-character
        ''' path loses its last 44 characters.
        ''' </summary>
        Public Property S554_CartellaUpdate() As String
            Get
                Try
                    Return CType(Me(dtS554VersioniApplicativo.S554_CartellaUpdateColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS554VersioniApplicativo.S554_CartellaUpdateColumn) = Convert.DBNull
                Else
                    Me(dtS554VersioniApplicativo.S554_CartellaUpdateColumn) = Left(Value, 256)
                End If
            End Set
        End Property
#End Region

    End Class
#End Region

End Class
