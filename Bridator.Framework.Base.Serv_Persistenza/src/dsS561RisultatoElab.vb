' Defines a typed DataSet of three tables, S561RisultatoElab, S562InfoSistema and
' S564RisultatoCanc, each with a typed table class that builds its columns and key and a typed row
' class whose properties read and write those columns. The dataset's private fields point at its
' tables, and each table's private fields point at its columns. InitClass creates all of these
' fresh, while InitVars rebinds them by name whenever the tables or columns were built another
' way, as after deserialization or cloning. Row getters turn DBNull into 0, "" or False, and
' string setters store empty text as DBNull and cut text to each column's MaxLength.
Imports Bridator.Framework.Base.Serv_DefBase

<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS561RisultatoElab
    Inherits DataSetBase

#Region " Codice generato dalla Creazione guidata DataSet tipizzato "

    ''' <summary>
    ''' Each field points at the table of the same name inside Tables. InitClass sets it to a new
    ''' table, InitVars rebinds it by name, and the read-only properties below return it as it
    ''' stands.
    ''' </summary>
    Private dtS561RisultatoElab As S561RisultatoElabDataTable
    Private dtS562InfoSistema As S562InfoSistemaDataTable
    Private dtS564RisultatoCanc As S564RisultatoCancDataTable


    Public Sub New()
        MyBase.New()
        ' Builds the three tables with their columns and keys, so a dataset created this way is
        ' ready for rows at once.
        InitClass()
    End Sub


    ''' <summary>
    ''' Rebuilds the dataset on deserialization. When a schema was stored, each known table is
    ''' created empty with bridator typed class, the schema is merged in to supply the columns, and
    ''' only then are the column fields bound. The row data is read last by GetSerializationData in
    ''' either branch.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                      ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Reads the schema text stored under the XmlSchema key. When it is Nothing, the default
        ' structure is built instead and only the row data is restored.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If Not (strSchema Is Nothing) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ' The schema is loaded into a separate DataSet so its table definitions can be looked
            ' up by name before anything is added to this instance.
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))

            ' A table missing from the stored schema is not added. Bridator field then stays
            ' Nothing after InitVars, and the matching property returns Nothing.
            If Not (ds.Tables("S561RisultatoElab") Is Nothing) Then Tables.Add( _
                        New S561RisultatoElabDataTable(ds.Tables("S561RisultatoElab")))

            ' The typed tables are added before the Merge below, so Merge finds a table of each
            ' name already present and fills it instead of adding a plain DataTable. A plain
            ' DataTable would make the CType in InitVars fail.
            If Not (ds.Tables("S562InfoSistema") Is Nothing) Then Tables.Add( _
                        New S562InfoSistemaDataTable(ds.Tables("S562InfoSistema")))

            ' Only the table name is passed on here; the columns arrive from the schema in the
            ' Merge call.
            If Not (ds.Tables("S564RisultatoCanc") Is Nothing) Then Tables.Add( _
                        New S564RisultatoCancDataTable(ds.Tables("S564RisultatoCanc")))


            ' Takes the name and the constraint setting from the stored schema instead of the
            ' defaults InitClass would set, so both survive a round trip.
            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints
            ' Merges structure only, because ds holds no rows. MissingSchemaAction.Add lets it add
            ' every column and constraint the typed tables still lack, and it adds any further
            ' table in the schema as a plain DataTable.
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Binds the table and column fields only now, because before the merge the typed
            ' tables had no columns for the lookups to find.
            InitVars()

        Else
            ' No schema was stored, so the tables are built exactly as the public constructor
            ' builds them.
            InitClass()
        End If

        ' Runs after the structure exists in both branches, so restored rows land in the typed
        ' tables and are created as typed rows.
        GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Binds the table fields by name after the tables already exist. A missing table leaves
    ''' bridator field Nothing. CType throws if a table with that name exists but is not of the
    ''' typed class.
    ''' </summary>
    Friend Sub InitVars()

        ' Tables returns Nothing for a missing name and CType passes Nothing through, which is why
        ' the next line checks before calling the table's own InitVars.
        dtS561RisultatoElab = CType(Tables("S561RisultatoElab"), S561RisultatoElabDataTable)
        If Not (dtS561RisultatoElab Is Nothing) Then dtS561RisultatoElab.InitVars()

        dtS562InfoSistema = CType(Tables("S562InfoSistema"), S562InfoSistemaDataTable)
        If Not (dtS562InfoSistema Is Nothing) Then dtS562InfoSistema.InitVars()

        dtS564RisultatoCanc = CType(Tables("S564RisultatoCanc"), S564RisultatoCancDataTable)
        If Not (dtS564RisultatoCanc Is Nothing) Then dtS564RisultatoCanc.InitVars()

    End Sub


    Private Sub InitClass()

        ' These defaults are what the deserializing constructor replaces with the stored values
        ' when a schema is present.
        DataSetName = "dsS561RisultatoElab"
        ' With constraints enforced, each table's key constraint and non-null key columns are
        ' checked as rows are added or changed, and a duplicate or null key raises an exception at
        ' that point.
        EnforceConstraints = True

        dtS561RisultatoElab = New S561RisultatoElabDataTable()
        ' Adding in this order gives the tables positions 0, 1 and 2 in Tables, which is the order
        ' GetTabellaByType walks.
        Tables.Add(dtS561RisultatoElab)

        dtS562InfoSistema = New S562InfoSistemaDataTable()
        Tables.Add(dtS562InfoSistema)

        dtS564RisultatoCanc = New S564RisultatoCancDataTable()
        Tables.Add(dtS564RisultatoCanc)

    End Sub

    ''' <summary>
    ''' Reports the Tables collection as not needing to be serialized as a property, since the typed
    ''' fields already fix which tables exist.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reports the Relations collection as not needing to be serialized as a property; InitClass
    ''' creates no relations.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Walks Tables in order and returns the first table whose runtime type equals objtype exactly.
    ''' A base type such as DataTableBase matches nothing, and an unknown type returns Nothing.
    ''' Example: GetType(S564RisultatoCancDataTable) returns the third table.
    ''' </summary>
    Public Overloads Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
        Dim tb As Data.DataTable
        For Each tb In Tables
            If Object.Equals(tb.GetType, objtype) Then Return CType(tb, DataTableBase)
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S561RisultatoElab() As S561RisultatoElabDataTable
        Get
            Return dtS561RisultatoElab
        End Get
    End Property

    Public ReadOnly Property S562InfoSistema() As S562InfoSistemaDataTable
        Get
            Return dtS562InfoSistema
        End Get
    End Property

    Public ReadOnly Property S564RisultatoCanc() As S564RisultatoCancDataTable
        Get
            Return dtS564RisultatoCanc
        End Get
    End Property

#Region "S561RisultatoElab"
    ''' <summary>
    ''' Typed table for S561RisultatoElab, keyed on PK_Salvataggio, PK_KeyProc and PK_NumRigo
    ''' together, with text, flag and message columns. Its rows are S561RisultatoElabRow.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S561RisultatoElabDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The row accessors read these column fields through the Column properties. They are set
        ''' either by InitClass or, after deserialization and cloning, by InitVars.
        ''' </summary>
        Private dcPK_Salvataggio As DataColumn
        Private dcPK_KeyProc As DataColumn
        Private dcPK_NumRigo As DataColumn
        Private dcS561_Descrizione As DataColumn
        Private dcS561_Completato As DataColumn
        Private dcS561_TipoErrore As DataColumn
        Private dcS561_DesrcTipoMessaggio As DataColumn
        Private dcS561_Messaggio As DataColumn
        Private dcS561_Dettaglio As DataColumn
        Private dcS561_DescrSalvataggio As DataColumn


        Friend Sub New()
            MyBase.New("S561RisultatoElab")
            ' Creates the columns and the key so that every column field is bound before any row
            ' is built.
            InitClass()
            ' These properties belong to the DataTableBase base. This table gets
            ' OrdineAggiornamento 0, while S562InfoSistema gets 1 and S564RisultatoCanc gets 2.
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Uses only the given table's name and creates no columns. The table stays without
            ' columns until the dataset's Merge adds them and InitVars binds the fields.
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds each column field by name. A column absent from the table leaves bridator field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()

            dcPK_Salvataggio = Columns("PK_Salvataggio")
            dcPK_KeyProc = Columns("PK_KeyProc")
            dcPK_NumRigo = Columns("PK_NumRigo")
            dcS561_Descrizione = Columns("S561_Descrizione")
            dcS561_Completato = Columns("S561_Completato")
            dcS561_TipoErrore = Columns("S561_TipoErrore")
            dcS561_DesrcTipoMessaggio = Columns("S561_DesrcTipoMessaggio")
            dcS561_Messaggio = Columns("S561_Messaggio")
            dcS561_Dettaglio = Columns("S561_Dettaglio")
            dcS561_DescrSalvataggio = Columns("S561_DescrSalvataggio")

        End Sub


        Private Sub InitClass()

            dcPK_Salvataggio = New DataColumn("PK_Salvataggio", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' With AllowDBNull False on all three key columns, each key must be set before the row
            ' is added, or the add throws while constraints are enforced.
            dcPK_Salvataggio.AllowDBNull = False
            Columns.Add(dcPK_Salvataggio)

            dcPK_KeyProc = New DataColumn("PK_KeyProc", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' Writing a longer string straight through the row indexer, without the row's setter,
            ' is rejected by this MaxLength.
            dcPK_KeyProc.MaxLength = 50
            dcPK_KeyProc.AllowDBNull = False
            Columns.Add(dcPK_KeyProc)

            dcPK_NumRigo = New DataColumn("PK_NumRigo", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_NumRigo.AllowDBNull = False
            Columns.Add(dcPK_NumRigo)

            dcS561_Descrizione = New DataColumn("S561_Descrizione", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS561_Descrizione.MaxLength = 120
            Columns.Add(dcS561_Descrizione)

            dcS561_Completato = New DataColumn("S561_Completato", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' New rows start with False here rather than DBNull, so S561_Completato reads False
            ' without reaching its catch branch.
            dcS561_Completato.DefaultValue = False
            Columns.Add(dcS561_Completato)

            dcS561_TipoErrore = New DataColumn("S561_TipoErrore", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength 1 pairs with the row setter, which keeps only the first character, so "AB"
            ' is stored as "A".
            dcS561_TipoErrore.MaxLength = 1
            Columns.Add(dcS561_TipoErrore)

            dcS561_DesrcTipoMessaggio = New DataColumn("S561_DesrcTipoMessaggio", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS561_DesrcTipoMessaggio.MaxLength = 20
            Columns.Add(dcS561_DesrcTipoMessaggio)

            ' No MaxLength is set, so messages of any length are kept, and the row setter does not
            ' cut them.
            dcS561_Messaggio = New DataColumn("S561_Messaggio", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Columns.Add(dcS561_Messaggio)

            dcS561_Dettaglio = New DataColumn("S561_Dettaglio", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Columns.Add(dcS561_Dettaglio)

            dcS561_DescrSalvataggio = New DataColumn("S561_DescrSalvataggio", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS561_DescrSalvataggio.MaxLength = 100
            Columns.Add(dcS561_DescrSalvataggio)

            ' The True argument makes these three columns the primary key, which Rows.Find in
            ' FindByKey requires. Example: keys (1, "X", 1) and (1, "X", 2) can coexist, but
            ' adding a second (1, "X", 1) row throws ConstraintException.
            Constraints.Add(New UniqueConstraint("UqcS561RisultatoElab", New DataColumn() {dcPK_Salvataggio, dcPK_KeyProc, dcPK_NumRigo}, True))

        End Sub


        ''' <summary>
        ''' These properties hand out the bound column fields that the row class reads and writes
        ''' through. Each one returns Nothing if InitVars found no column of that name.
        ''' </summary>
        Public ReadOnly Property PK_SalvataggioColumn() As DataColumn
            Get
                Return dcPK_Salvataggio
            End Get
        End Property

        Public ReadOnly Property PK_KeyProcColumn() As DataColumn
            Get
                Return dcPK_KeyProc
            End Get
        End Property

        Public ReadOnly Property PK_NumRigoColumn() As DataColumn
            Get
                Return dcPK_NumRigo
            End Get
        End Property

        Public ReadOnly Property S561_DescrizioneColumn() As DataColumn
            Get
                Return dcS561_Descrizione
            End Get
        End Property

        Public ReadOnly Property S561_CompletatoColumn() As DataColumn
            Get
                Return dcS561_Completato
            End Get
        End Property

        Public ReadOnly Property S561_TipoErroreColumn() As DataColumn
            Get
                Return dcS561_TipoErrore
            End Get
        End Property

        Public ReadOnly Property S561_DesrcTipoMessaggioColumn() As DataColumn
            Get
                Return dcS561_DesrcTipoMessaggio
            End Get
        End Property

        Public ReadOnly Property S561_MessaggioColumn() As DataColumn
            Get
                Return dcS561_Messaggio
            End Get
        End Property

        Public ReadOnly Property S561_DettaglioColumn() As DataColumn
            Get
                Return dcS561_Dettaglio
            End Get
        End Property

        Public ReadOnly Property S561_DescrSalvataggioColumn() As DataColumn
            Get
                Return dcS561_DescrSalvataggio
            End Get
        End Property


        ''' <summary>
        ''' Counts every row in Rows, including rows marked deleted whose changes have not yet been
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder makes every row of this table an
        ''' S561RisultatoElabRow. An index outside 0 to Count minus 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As S561RisultatoElabRow
            Get
                Return CType(Rows(index), S561RisultatoElabRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' The base clone copies columns and constraints but no rows. InitVars then rebinds the
            ' copy's fields by name to the columns the copy holds.
            Dim cln As S561RisultatoElabDataTable = CType(MyBase.Clone(), S561RisultatoElabDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS561RisultatoElabRow() As S561RisultatoElabRow
            ' NewRow goes through NewRowFromBuilder, so the cast succeeds. The row stays detached
            ' until AddS561RisultatoElabRow puts it in Rows, and its key columns hold DBNull until
            ' they are set.
            Return CType(NewRow(), S561RisultatoElabRow)
        End Function

        Public Sub RemoveS561RisultatoElabRow(ByVal row As S561RisultatoElabRow)
            ' Rows.Remove takes the row out entirely rather than marking it deleted, so the table
            ' keeps no pending deletion for it.
            Rows.Remove(row)
        End Sub

        Public Sub AddS561RisultatoElabRow(ByVal row As S561RisultatoElabRow)
            ' Throws if the key duplicates an existing row's key or a key column is still DBNull,
            ' while constraints are enforced.
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates the rows themselves, so For Each can declare the typed row class as bridator
        ''' loop variable.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base table calls this for each new row, which is what makes every row of this
            ' table typed.
            Return New S561RisultatoElabRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Names the same class NewRowFromBuilder creates, so the two must be changed together.
            Return GetType(S561RisultatoElabRow)
        End Function


        Public Function FindByKey(ByVal PK_Salvataggio As Int32, ByVal PK_KeyProc As String, ByVal PK_NumRigo As Int32) As S561RisultatoElabRow
            ' Key values go in the constraint's column order: PK_Salvataggio, PK_KeyProc,
            ' PK_NumRigo. Returns Nothing when no row matches.
            Return CType(Rows.Find(New Object() {PK_Salvataggio, PK_KeyProc, PK_NumRigo}), S561RisultatoElabRow)
        End Function

    End Class


    ''' <summary>
    ''' Typed row whose properties read and write cells through the column fields of the table that
    ''' created it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S561RisultatoElabRow
        Inherits DataRow

        Private dtS561RisultatoElab As S561RisultatoElabDataTable


        ''' <summary>
        ''' Caches the typed table once, so each accessor reaches bridator column field without a
        ''' lookup by name.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor has already attached the row to its table, so Me.Table can be
            ' cast here.
            dtS561RisultatoElab = CType(Me.Table, S561RisultatoElabDataTable)
        End Sub

        Public Property PK_Salvataggio() As Int32
            Get
                Try
                    ' A DBNull cell cannot be converted to Int32. The resulting
                    ' InvalidCastException is turned into 0, so a missing value and a stored 0
                    ' read the same.
                    Return CType(Me(dtS561RisultatoElab.PK_SalvataggioColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Me(dtS561RisultatoElab.PK_SalvataggioColumn) = Value
            End Set
        End Property

        Public Property PK_KeyProc() As String
            Get
                Try
                    ' DBNull reads as "", so to callers an unset key looks the same as an empty
                    ' one.
                    Return CType(Me(dtS561RisultatoElab.PK_KeyProcColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Left keeps the value within MaxLength 50 instead of letting the column reject
                ' it. A 60-character key is stored as bridator first 50 characters, so two keys
                ' that differ only after character 50 become equal and clash on the unique
                ' constraint. Left returns "" for Nothing, so this key column never receives
                ' DBNull from this setter.
                Me(dtS561RisultatoElab.PK_KeyProcColumn) = Left(Value, 50)
            End Set
        End Property

        Public Property PK_NumRigo() As Int32
            Get
                Try
                    ' DBNull reads as 0 through the catch, the same as for PK_Salvataggio.
                    Return CType(Me(dtS561RisultatoElab.PK_NumRigoColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Me(dtS561RisultatoElab.PK_NumRigoColumn) = Value
            End Set
        End Property

        Public Property S561_Descrizione() As String
            Get
                Try
                    Return CType(Me(dtS561RisultatoElab.S561_DescrizioneColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic, Nothing compares equal to "", so both Nothing and empty text
                ' clear the cell to DBNull, which the getter reads back as "".
                If Value = "" Then
                    Me(dtS561RisultatoElab.S561_DescrizioneColumn) = System.Convert.DBNull
                Else
                    ' Truncates to the column's MaxLength of 120: a 130-character text keeps
                    ' bridator first 120 characters and loses the last 10.
                    Me(dtS561RisultatoElab.S561_DescrizioneColumn) = Left(Value, 120)
                End If
            End Set
        End Property

        Public Property S561_Completato() As Boolean
            Get
                Try
                    ' A DBNull cell reads as False. With the column default of False, a new row
                    ' already reads False before this is set.
                    Return CType(Me(dtS561RisultatoElab.S561_CompletatoColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS561RisultatoElab.S561_CompletatoColumn) = Value
            End Set
        End Property

        Public Property S561_TipoErrore() As String
            Get
                Try
                    Return CType(Me(dtS561RisultatoElab.S561_TipoErroreColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS561RisultatoElab.S561_TipoErroreColumn) = System.Convert.DBNull
                Else
                    ' Truncates to the column's MaxLength of 1, so the cell never exceeds it.
                    Me(dtS561RisultatoElab.S561_TipoErroreColumn) = Left(Value, 1)
                End If
            End Set
        End Property

        Public Property S561_DesrcTipoMessaggio() As String
            Get
                Try
                    Return CType(Me(dtS561RisultatoElab.S561_DesrcTipoMessaggioColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS561RisultatoElab.S561_DesrcTipoMessaggioColumn) = System.Convert.DBNull
                Else
                    ' A 30-character text keeps its first 20 characters, which is the column's
                    ' MaxLength.
                    Me(dtS561RisultatoElab.S561_DesrcTipoMessaggioColumn) = Left(Value, 20)
                End If
            End Set
        End Property

        Public Property S561_Messaggio() As String
            Get
                Try
                    Return CType(Me(dtS561RisultatoElab.S561_MessaggioColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS561RisultatoElab.S561_MessaggioColumn) = System.Convert.DBNull
                Else
                    ' Stored whole, since the column has no MaxLength.
                    Me(dtS561RisultatoElab.S561_MessaggioColumn) = Value
                End If
            End Set
        End Property

        Public Property S561_Dettaglio() As String
            Get
                Try
                    Return CType(Me(dtS561RisultatoElab.S561_DettaglioColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS561RisultatoElab.S561_DettaglioColumn) = System.Convert.DBNull
                Else
                    ' Stored whole, like S561_Messaggio, because this column has no length limit
                    ' either.
                    Me(dtS561RisultatoElab.S561_DettaglioColumn) = Value
                End If
            End Set
        End Property

        Public Property S561_DescrSalvataggio() As String
            Get
                Try
                    Return CType(Me(dtS561RisultatoElab.S561_DescrSalvataggioColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS561RisultatoElab.S561_DescrSalvataggioColumn) = System.Convert.DBNull
                Else
                    ' Cut to 100 characters to match the column's MaxLength.
                    Me(dtS561RisultatoElab.S561_DescrSalvataggioColumn) = Left(Value, 100)
                End If
            End Set
        End Property

    End Class
#End Region

#Region "S562InfoSistema"
    ''' <summary>
    ''' Typed table for S562InfoSistema, keyed by the single Int32 column PK_Chiave, with three text
    ''' columns limited to 25, 100 and 5000 characters. Its rows are S562InfoSistemaRow.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S562InfoSistemaDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        Private dcPK_Chiave As DataColumn
        Private dcS562_MachineDescr As DataColumn
        Private dcS562_MachineName As DataColumn
        Private dcS562_MachineInfo As DataColumn


        Friend Sub New()
            MyBase.New("S562InfoSistema")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            ' This table's OrdineAggiornamento is 1. The other values set here are the same as for
            ' the other two tables.
            OrdineAggiornamento = 1
            ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' As with the S561 table, only the name is used here; the columns come from the
            ' dataset's Merge.
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 1
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds each column field by name. A column missing from the table leaves its field
        ''' Nothing, and the matching Column property then returns Nothing.
        ''' </summary>
        Friend Sub InitVars()

            dcPK_Chiave = Columns("PK_Chiave")
            dcS562_MachineDescr = Columns("S562_MachineDescr")
            dcS562_MachineName = Columns("S562_MachineName")
            dcS562_MachineInfo = Columns("S562_MachineInfo")

        End Sub


        Private Sub InitClass()

            dcPK_Chiave = New DataColumn("PK_Chiave", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' PK_Chiave may not be DBNull, so a row needs it set before it can be added.
            dcPK_Chiave.AllowDBNull = False
            Columns.Add(dcPK_Chiave)

            dcS562_MachineDescr = New DataColumn("S562_MachineDescr", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS562_MachineDescr.MaxLength = 25
            Columns.Add(dcS562_MachineDescr)

            dcS562_MachineName = New DataColumn("S562_MachineName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS562_MachineName.MaxLength = 100
            Columns.Add(dcS562_MachineName)

            dcS562_MachineInfo = New DataColumn("S562_MachineInfo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength 5000 is the largest limit in this dataset. The row setter cuts text to the
            ' same length.
            dcS562_MachineInfo.MaxLength = 5000
            Columns.Add(dcS562_MachineInfo)

            ' Makes PK_Chiave the primary key, so two rows with PK_Chiave 5 cannot both be added,
            ' and FindByKey can search on it.
            Constraints.Add(New UniqueConstraint("UqcS562InfoSistema", New DataColumn() {dcPK_Chiave}, True))

        End Sub


        Public ReadOnly Property PK_ChiaveColumn() As DataColumn
            Get
                Return dcPK_Chiave
            End Get
        End Property

        Public ReadOnly Property S562_MachineDescrColumn() As DataColumn
            Get
                Return dcS562_MachineDescr
            End Get
        End Property

        Public ReadOnly Property S562_MachineNameColumn() As DataColumn
            Get
                Return dcS562_MachineName
            End Get
        End Property

        Public ReadOnly Property S562_MachineInfoColumn() As DataColumn
            Get
                Return dcS562_MachineInfo
            End Get
        End Property


        ''' <summary>
        ''' Includes rows marked deleted whose changes have not yet been accepted, as Rows.Count
        ''' does.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As S562InfoSistemaRow
            Get
                ' The cast holds because NewRowFromBuilder creates only S562InfoSistemaRow
                ' instances.
                Return CType(Rows(index), S562InfoSistemaRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' InitVars rebinds the copy's column fields by name, as the S561 table's Clone does.
            Dim cln As S562InfoSistemaDataTable = CType(MyBase.Clone(), S562InfoSistemaDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS562InfoSistemaRow() As S562InfoSistemaRow
            ' The row is detached, and its PK_Chiave is DBNull until set, so adding it unset fails
            ' the non-null check.
            Return CType(NewRow(), S562InfoSistemaRow)
        End Function

        Public Sub RemoveS562InfoSistemaRow(ByVal row As S562InfoSistemaRow)
            ' Takes the row out of Rows entirely instead of marking it deleted.
            Rows.Remove(row)
        End Sub

        Public Sub AddS562InfoSistemaRow(ByVal row As S562InfoSistemaRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every new row of this table is built here as a typed row, which the casts in Item
            ' and NewS562InfoSistemaRow depend on.
            Return New S562InfoSistemaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S562InfoSistemaRow)
        End Function


        Public Function FindByKey(ByVal PK_Chiave As Int32) As S562InfoSistemaRow
            ' Returns Nothing when no row has that PK_Chiave.
            Return CType(Rows.Find(New Object() {PK_Chiave}), S562InfoSistemaRow)
        End Function

    End Class


    <DebuggerStepThrough()> _
    Public Class S562InfoSistemaRow
        Inherits DataRow

        Private dtS562InfoSistema As S562InfoSistemaDataTable


        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so the accessors reach its column fields without a lookup by
            ' name.
            dtS562InfoSistema = CType(Me.Table, S562InfoSistemaDataTable)
        End Sub

        Public Property PK_Chiave() As Int32
            Get
                Try
                    ' DBNull reads as 0, so this property cannot tell an unset key from key 0.
                    Return CType(Me(dtS562InfoSistema.PK_ChiaveColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Me(dtS562InfoSistema.PK_ChiaveColumn) = Value
            End Set
        End Property

        Public Property S562_MachineDescr() As String
            Get
                Try
                    Return CType(Me(dtS562InfoSistema.S562_MachineDescrColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS562InfoSistema.S562_MachineDescrColumn) = System.Convert.DBNull
                Else
                    ' A 40-character description keeps bridator first 25 characters.
                    Me(dtS562InfoSistema.S562_MachineDescrColumn) = Left(Value, 25)
                End If
            End Set
        End Property

        Public Property S562_MachineName() As String
            Get
                Try
                    Return CType(Me(dtS562InfoSistema.S562_MachineNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS562InfoSistema.S562_MachineNameColumn) = System.Convert.DBNull
                Else
                    ' A name longer than 100 characters keeps only its first 100.
                    Me(dtS562InfoSistema.S562_MachineNameColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S562_MachineInfo() As String
            Get
                Try
                    Return CType(Me(dtS562InfoSistema.S562_MachineInfoColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS562InfoSistema.S562_MachineInfoColumn) = System.Convert.DBNull
                Else
                    ' Text beyond 5000 characters is cut to fit the column's MaxLength.
                    Me(dtS562InfoSistema.S562_MachineInfoColumn) = Left(Value, 5000)
                End If
            End Set
        End Property

    End Class
#End Region

#Region "S564RisultatoCanc"
    ''' <summary>
    ''' Typed table for S564RisultatoCanc, with the same three-column key as S561RisultatoElab and
    ''' description, flag, message and save-description columns. Its rows are S564RisultatoCancRow.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S564RisultatoCancDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        Private dcPK_Salvataggio As DataColumn
        Private dcPK_KeyProc As DataColumn
        Private dcPK_NumRigo As DataColumn
        Private dcS564_Descrizione As DataColumn
        Private dcS564_Completato As DataColumn
        Private dcS564_Messaggio As DataColumn
        Private dcS564_DescrSalvataggio As DataColumn


        Friend Sub New()
            MyBase.New("S564RisultatoCanc")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            ' This table's OrdineAggiornamento is 2, the highest of the three tables.
            OrdineAggiornamento = 2
            ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is taken here; Merge supplies the columns and InitVars binds them.
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 2
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds the seven column fields by name, leaving Nothing for any column the table lacks.
        ''' </summary>
        Friend Sub InitVars()

            dcPK_Salvataggio = Columns("PK_Salvataggio")
            dcPK_KeyProc = Columns("PK_KeyProc")
            dcPK_NumRigo = Columns("PK_NumRigo")
            dcS564_Descrizione = Columns("S564_Descrizione")
            dcS564_Completato = Columns("S564_Completato")
            dcS564_Messaggio = Columns("S564_Messaggio")
            dcS564_DescrSalvataggio = Columns("S564_DescrSalvataggio")

        End Sub


        Private Sub InitClass()

            dcPK_Salvataggio = New DataColumn("PK_Salvataggio", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            ' The three key columns refuse DBNull, so each key part must be set before the row is
            ' added.
            dcPK_Salvataggio.AllowDBNull = False
            Columns.Add(dcPK_Salvataggio)

            dcPK_KeyProc = New DataColumn("PK_KeyProc", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_KeyProc.MaxLength = 50
            dcPK_KeyProc.AllowDBNull = False
            Columns.Add(dcPK_KeyProc)

            dcPK_NumRigo = New DataColumn("PK_NumRigo", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_NumRigo.AllowDBNull = False
            Columns.Add(dcPK_NumRigo)

            dcS564_Descrizione = New DataColumn("S564_Descrizione", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS564_Descrizione.MaxLength = 120
            Columns.Add(dcS564_Descrizione)

            dcS564_Completato = New DataColumn("S564_Completato", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' New rows read False here without going through the getter's catch branch.
            dcS564_Completato.DefaultValue = False
            Columns.Add(dcS564_Completato)

            dcS564_Messaggio = New DataColumn("S564_Messaggio", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Columns.Add(dcS564_Messaggio)

            dcS564_DescrSalvataggio = New DataColumn("S564_DescrSalvataggio", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS564_DescrSalvataggio.MaxLength = 100
            Columns.Add(dcS564_DescrSalvataggio)

            ' Primary key over the three key columns. Example: adding (2, "K", 1) twice throws
            ' ConstraintException on the second add.
            Constraints.Add(New UniqueConstraint("UqcS564RisultatoCanc", New DataColumn() {dcPK_Salvataggio, dcPK_KeyProc, dcPK_NumRigo}, True))

        End Sub


        Public ReadOnly Property PK_SalvataggioColumn() As DataColumn
            Get
                Return dcPK_Salvataggio
            End Get
        End Property

        Public ReadOnly Property PK_KeyProcColumn() As DataColumn
            Get
                Return dcPK_KeyProc
            End Get
        End Property

        Public ReadOnly Property PK_NumRigoColumn() As DataColumn
            Get
                Return dcPK_NumRigo
            End Get
        End Property

        Public ReadOnly Property S564_DescrizioneColumn() As DataColumn
            Get
                Return dcS564_Descrizione
            End Get
        End Property

        Public ReadOnly Property S564_CompletatoColumn() As DataColumn
            Get
                Return dcS564_Completato
            End Get
        End Property

        Public ReadOnly Property S564_MessaggioColumn() As DataColumn
            Get
                Return dcS564_Messaggio
            End Get
        End Property

        Public ReadOnly Property S564_DescrSalvataggioColumn() As DataColumn
            Get
                Return dcS564_DescrSalvataggio
            End Get
        End Property


        ''' <summary>
        ''' Counts rows in any state, including rows marked deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As S564RisultatoCancRow
            Get
                ' The cast relies on NewRowFromBuilder producing only S564RisultatoCancRow
                ' instances; a bad index throws from Rows.
                Return CType(Rows(index), S564RisultatoCancRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' Rebinds the copy's column fields by name after the base clone has copied the
            ' structure without rows.
            Dim cln As S564RisultatoCancDataTable = CType(MyBase.Clone(), S564RisultatoCancDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS564RisultatoCancRow() As S564RisultatoCancRow
            ' Returns a detached row whose key columns hold DBNull until set.
            Return CType(NewRow(), S564RisultatoCancRow)
        End Function

        Public Sub RemoveS564RisultatoCancRow(ByVal row As S564RisultatoCancRow)
            ' The row is taken out of Rows entirely, not marked deleted.
            Rows.Remove(row)
        End Sub

        Public Sub AddS564RisultatoCancRow(ByVal row As S564RisultatoCancRow)
            ' Fails on a duplicate key or on a key column left DBNull, while constraints are
            ' enforced.
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Builds every new row of this table as a typed row.
            Return New S564RisultatoCancRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Must name the same class that NewRowFromBuilder creates.
            Return GetType(S564RisultatoCancRow)
        End Function


        Public Function FindByKey(ByVal PK_Salvataggio As Int32, ByVal PK_KeyProc As String, ByVal PK_NumRigo As Int32) As S564RisultatoCancRow
            ' Arguments go in key order PK_Salvataggio, PK_KeyProc, PK_NumRigo. Returns Nothing
            ' when nothing matches.
            Return CType(Rows.Find(New Object() {PK_Salvataggio, PK_KeyProc, PK_NumRigo}), S564RisultatoCancRow)
        End Function

    End Class


    ''' <summary>
    ''' Typed row for S564RisultatoCanc whose accessors follow the same DBNull and truncation rules
    ''' as S561RisultatoElabRow.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S564RisultatoCancRow
        Inherits DataRow

        Private dtS564RisultatoCanc As S564RisultatoCancDataTable


        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning typed table once for all accessors.
            dtS564RisultatoCanc = CType(Me.Table, S564RisultatoCancDataTable)
        End Sub

        Public Property PK_Salvataggio() As Int32
            Get
                Try
                    ' DBNull raises InvalidCastException on conversion and reads as 0.
                    Return CType(Me(dtS564RisultatoCanc.PK_SalvataggioColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Me(dtS564RisultatoCanc.PK_SalvataggioColumn) = Value
            End Set
        End Property

        Public Property PK_KeyProc() As String
            Get
                Try
                    Return CType(Me(dtS564RisultatoCanc.PK_KeyProcColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Truncates to 50 like the S561 key setter. This setter has no empty-text test, so
                ' an empty key is stored as "" rather than DBNull.
                Me(dtS564RisultatoCanc.PK_KeyProcColumn) = Left(Value, 50)
            End Set
        End Property

        Public Property PK_NumRigo() As Int32
            Get
                Try
                    Return CType(Me(dtS564RisultatoCanc.PK_NumRigoColumn), Int32)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Me(dtS564RisultatoCanc.PK_NumRigoColumn) = Value
            End Set
        End Property

        Public Property S564_Descrizione() As String
            Get
                Try
                    ' DBNull reads as "".
                    Return CType(Me(dtS564RisultatoCanc.S564_DescrizioneColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS564RisultatoCanc.S564_DescrizioneColumn) = System.Convert.DBNull
                Else
                    ' A 130-character description keeps its first 120 characters.
                    Me(dtS564RisultatoCanc.S564_DescrizioneColumn) = Left(Value, 120)
                End If
            End Set
        End Property

        Public Property S564_Completato() As Boolean
            Get
                Try
                    ' DBNull reads as False, matching the column default.
                    Return CType(Me(dtS564RisultatoCanc.S564_CompletatoColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS564RisultatoCanc.S564_CompletatoColumn) = Value
            End Set
        End Property

        Public Property S564_Messaggio() As String
            Get
                Try
                    Return CType(Me(dtS564RisultatoCanc.S564_MessaggioColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS564RisultatoCanc.S564_MessaggioColumn) = System.Convert.DBNull
                Else
                    ' Stored whole, because the column has no MaxLength.
                    Me(dtS564RisultatoCanc.S564_MessaggioColumn) = Value
                End If
            End Set
        End Property

        Public Property S564_DescrSalvataggio() As String
            Get
                Try
                    Return CType(Me(dtS564RisultatoCanc.S564_DescrSalvataggioColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS564RisultatoCanc.S564_DescrSalvataggioColumn) = System.Convert.DBNull
                Else
                    ' Cut to 100 characters to match the column's MaxLength.
                    Me(dtS564RisultatoCanc.S564_DescrSalvataggioColumn) = Left(Value, 100)
                End If
            End Set
        End Property

    End Class
#End Region


#End Region

    ''' <summary>
    ''' The base clone copies the dataset's structure without rows. InitVars then rebinds the copy's
    ''' table fields by name, and through each table's InitVars its column fields as well.
    ''' </summary>
    Public Overrides Function Clone() As Data.DataSet
        Dim cln As dsS561RisultatoElab = CType(MyBase.Clone(), dsS561RisultatoElab)
        cln.InitVars()
        Return cln
    End Function

End Class
