' Defines a typed DataSet with one table, S550ElencoDatabase, keyed by the string column PK_NomeDb
' and carrying three Boolean flags, together with its typed table and row classes. The
' parameterless constructor builds the columns in code. The serialization constructor rebuilds
' them from an XML schema string by merging that schema into a name-only table. Both routes must
' end with dtS550ElencoDatabase and the column fields cached, because the row properties reach
' every cell through those references.
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.Runtime.Serialization
Imports System.IO
Imports System.Xml

''' <summary>
''' Serializable routes runtime deserialization through the protected constructor, and
''' DebuggerStepThrough makes the debugger step over this code.
''' </summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS550ElencoDatabase
    Inherits DataSetBase

    Private dtS550ElencoDatabase As S550ElencoDatabaseDataTable

    Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ' serialization constructor
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New()

        ' When the stored schema is Nothing, the else branch builds the layout with InitClass
        ' instead.
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(String))

        If Not strSchema Is Nothing Then
            Dim ds As DataSet = New DataSet()
            ' The schema is loaded into a temporary DataSet only to read its layout and settings;
            ' it holds no rows.
            ds.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))

            ' init contained tables
            If Not ds.Tables("S550ElencoDatabase") Is Nothing Then
                ' This table starts with a name only; the Merge below supplies bridator columns, so
                ' InitVars must come after Merge.
                Tables.Add(New S550ElencoDatabaseDataTable(ds.Tables("S550ElencoDatabase")))
            End If

            ' These settings come from the schema so they match the serialized set, not the
            ' InitClass defaults.
            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints

            ' MissingSchemaAction.Add lets Merge add the columns that the name-only table is
            ' missing.
            Merge(ds, False, MissingSchemaAction.Add)

            ' Without this step, the column fields stay Nothing and every row property fails.
            InitVars()
        Else
            InitClass()
        End If
        ' Called after the tables and columns exist, so whatever it reads from info has somewhere
        ' to go.
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Looks the table up by name; if it is absent, the field becomes Nothing and the column step
    ''' is skipped, while a table of another type makes the CType throw.
    ''' </summary>
    Friend Sub InitVars()
        dtS550ElencoDatabase = CType(Tables("S550ElencoDatabase"), S550ElencoDatabaseDataTable)
        If Not dtS550ElencoDatabase Is Nothing Then dtS550ElencoDatabase.InitVars()
    End Sub

    ''' <summary>
    ''' Builds the set from scratch, with a fixed name, constraints on, and a table carrying its own
    ''' columns and key.
    ''' </summary>
    Private Sub InitClass()
        DataSetName = "dsS550ElencoDatabase"
        EnforceConstraints = True

        dtS550ElencoDatabase = New S550ElencoDatabaseDataTable()
        Tables.Add(dtS550ElencoDatabase)
    End Sub

    ''' <summary>
    ''' False keeps DataSet's property serialization from writing Tables, which the constructors
    ''' rebuild.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Matches on the exact runtime type only, so subclasses do not match; returns Nothing when no
    ''' table matches.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
        For Each tab As DataTable In Tables
            If tab.GetType.Equals(objtype) Then
                Return CType(tab, DataTableBase)
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S550ElencoDatabase() As S550ElencoDatabaseDataTable
        Get
            Return dtS550ElencoDatabase
        End Get
    End Property

    ''' <summary>
    ''' Points the clone's cached fields at its own table and columns.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS550ElencoDatabase = CType(MyBase.Clone, dsS550ElencoDatabase)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The column fields are set by InitClass for a table built in code, or by InitVars after a
    ''' Merge or Clone.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S550ElencoDatabaseDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        Private dcPK_NomeDb As DataColumn
        Private dcS550_MultiDb As DataColumn
        Private dcS550_SetAutoClose As DataColumn
        Private dcS550_DBAnnuale As DataColumn

        Friend Sub New()
            MyBase.New("S550ElencoDatabase")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Takes only the source table's name; its columns and constraints are not copied.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' A column missing from the table leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_NomeDb = Columns("PK_NomeDb")
            dcS550_MultiDb = Columns("S550_MultiDb")
            dcS550_SetAutoClose = Columns("S550_SetAutoClose")
            dcS550_DBAnnuale = Columns("S550_DBAnnuale")
        End Sub

        ''' <summary>
        ''' PK_NomeDb is required and holds at most 128 characters; the three flags are Boolean.
        ''' </summary>
        Private Sub InitClass()
            dcPK_NomeDb = New DataColumn("PK_NomeDb", GetType(String), Nothing, MappingType.Element)
            dcPK_NomeDb.MaxLength = 128
            dcPK_NomeDb.AllowDBNull = False
            Columns.Add(dcPK_NomeDb)
            dcS550_MultiDb = New DataColumn("S550_MultiDb", GetType(Boolean), Nothing, MappingType.Element)
            ' Each flag starts False on a new row, so bridator getter reads False until it is set.
            dcS550_MultiDb.DefaultValue = False
            Columns.Add(dcS550_MultiDb)
            dcS550_SetAutoClose = New DataColumn("S550_SetAutoClose", GetType(Boolean), Nothing, MappingType.Element)
            dcS550_SetAutoClose.DefaultValue = False
            Columns.Add(dcS550_SetAutoClose)
            dcS550_DBAnnuale = New DataColumn("S550_DBAnnuale", GetType(Boolean), Nothing, MappingType.Element)
            dcS550_DBAnnuale.DefaultValue = False
            Columns.Add(dcS550_DBAnnuale)

            ' True makes PK_NomeDb the primary key, which both enables FindByKey and rejects
            ' duplicate names.
            Constraints.Add(New UniqueConstraint("UqcS550ElencoDatabase", New DataColumn() {dcPK_NomeDb}, True))
        End Sub

        Public ReadOnly Property PK_NomeDbColumn() As DataColumn
            Get
                Return dcPK_NomeDb
            End Get
        End Property

        Public ReadOnly Property S550_MultiDbColumn() As DataColumn
            Get
                Return dcS550_MultiDb
            End Get
        End Property

        Public ReadOnly Property S550_SetAutoCloseColumn() As DataColumn
            Get
                Return dcS550_SetAutoClose
            End Get
        End Property

        Public ReadOnly Property S550_DBAnnualeColumn() As DataColumn
            Get
                Return dcS550_DBAnnuale
            End Get
        End Property


        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' Positional access into Rows, from 0 to Count - 1; FindByKey looks a row up by name
        ''' instead.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S550ElencoDatabaseRow
            Get
                Return CType(Rows(index), S550ElencoDatabaseRow)
            End Get
        End Property

        ''' <summary>
        ''' Rebinds the column fields to the copy's columns, as the set's Clone does.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As S550ElencoDatabaseDataTable = CType(MyBase.Clone, S550ElencoDatabaseDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row gets the False defaults but is not part of Rows until AddS550ElencoDatabaseRow
        ''' is called.
        ''' </summary>
        Public Function NewS550ElencoDatabaseRow() As S550ElencoDatabaseRow
            Return CType(Me.NewRow, S550ElencoDatabaseRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it deleted.
        ''' </summary>
        Public Sub RemoveS550ElencoDatabaseRow(ByVal row As S550ElencoDatabaseRow)
            Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The primary key is checked here, so a duplicate PK_NomeDb throws.
        ''' </summary>
        Public Sub AddS550ElencoDatabaseRow(ByVal row As S550ElencoDatabaseRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Every row this table creates comes through here, so the casts to S550ElencoDatabaseRow
        ''' elsewhere hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S550ElencoDatabaseRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S550ElencoDatabaseRow)
        End Function

        ''' <summary>
        ''' Returns Nothing when no row has that PK_NomeDb.
        ''' </summary>
        Public Function FindByKey(ByVal PK_NomeDb As String) As S550ElencoDatabaseRow
            Return CType(Rows.Find(New Object() {PK_NomeDb}), S550ElencoDatabaseRow)
        End Function


    End Class

    ''' <summary>
    ''' The getters never throw on a null cell: the name reads as "" and each flag reads as False.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S550ElencoDatabaseRow
        Inherits DataRow

        Private dtS550ElencoDatabase As S550ElencoDatabaseDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caching the typed table lets each property reach its column without a cast.
            dtS550ElencoDatabase = CType(Me.Table, S550ElencoDatabaseDataTable)
        End Sub

        Public Property PK_NomeDb() As String
            Get
                ' A DBNull cell fails the cast to String, so it reads as "".
                Try
                    Return CType(Me(dtS550ElencoDatabase.PK_NomeDbColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' A 200-character name stores bridator first 128, so MaxLength never trips through
                ' this setter.
                Me(dtS550ElencoDatabase.PK_NomeDbColumn) = Left(Value, 128)
            End Set
        End Property

        Public Property S550_MultiDb() As Boolean
            Get
                ' A DBNull cell fails the cast to Boolean and reads as False, the same as the
                ' column default, so an unset flag and a False flag look alike here.
                Try
                    Return CType(Me(dtS550ElencoDatabase.S550_MultiDbColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                ' Stores the value as given; unlike the string setters, there is no null mapping
                ' or trimming.
                Me(dtS550ElencoDatabase.S550_MultiDbColumn) = Value
            End Set
        End Property

        Public Property S550_SetAutoClose() As Boolean
            Get
                Try
                    Return CType(Me(dtS550ElencoDatabase.S550_SetAutoCloseColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS550ElencoDatabase.S550_SetAutoCloseColumn) = Value
            End Set
        End Property

        Public Property S550_DBAnnuale() As Boolean
            Get
                Try
                    Return CType(Me(dtS550ElencoDatabase.S550_DBAnnualeColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS550ElencoDatabase.S550_DBAnnualeColumn) = Value
            End Set
        End Property

    End Class

End Class
