' Holds six typed tables and their typed rows: database names (S550), scripts per database (S551),
' standard archives per database (S555), table version declarations (S552), components with up to
' five parameters (S553) and numbered versions with a folder (S554). The outer class builds the
' schema in code, or rebuilds it from a serialized schema, and caches one field per table and per
' relation. Each table class creates its columns and primary key, sets the same base properties in
' both constructors, and makes every row a typed row whose properties read DBNull as an empty or
' zero value and cut text to the column length. S551 and S555 depend on S550 through two cascading
' foreign keys on PK_NomeDb, so S550 must exist before they are linked. Whenever the tables come
' from outside, as after deserialization or Clone, InitVars must run before any typed property is
' used.
Imports System
Imports System.Collections
Imports System.Data
Imports System.Diagnostics
Imports System.Xml

Imports Bridator.Framework.Base.Serv_DefBase


''' <summary>
'''GESTISCE L'ELENCO DEGLI SCRIPT DA INSTALLARE NEL DB DEL CLIENTE
''' </summary>
<System.Serializable(), _
 DebuggerStepThrough()> _
Public Class dsElencoScript
	Inherits DataSetBase

#Region " Codice generato da Visual Studio "

       ''' <summary>
       ''' Each field caches one typed table so the public properties return it without a lookup;
       ''' InitClass sets them on a new instance, InitVars rebinds them by name otherwise, and a
       ''' field stays Nothing when the schema lacks that table.
       ''' </summary>
       Private dtS550ElencoDatabase As S550ElencoDatabaseDataTable
       Private dtS551ElencoScript As S551ElencoScriptDataTable
       Private dtS555ElencoArcStandard As S555ElencoArcStandardDataTable
       Private dtS552TabVersArc As S552TabVersArcDataTable
       ''' <summary>
       ''' S552, S553 and S554 take part in no relation or foreign key, so their rows are checked
       ''' only against their own keys and required columns.
       ''' </summary>
       Private dtS553ComponentiApplicativo As S553ComponentiApplicativoDataTable
       Private dtS554VersioniApplicativo As S554VersioniApplicativoDataTable

       ''' <summary>
       ''' Both relation fields use S550.PK_NomeDb as parent key, one toward S551 and one toward
       ''' S555; they stay Nothing on an instance whose schema arrived without these relations.
       ''' </summary>
       Private drlS550ElencoDatabaseS551ElencoScript As DataRelation
       Private drlS550ElencoDatabaseS555ElencoArcStandard As DataRelation

	''' <summary>
	''' A new instance builds bridator schema from code, not from XML.
	''' </summary>
	Public Sub New()
		' InitClass creates all six tables with their columns, primary keys and the two cascading
		' foreign keys, so a new instance can take rows at once.
		InitClass()
	End Sub

	''' <summary>
	''' Deserialization constructor: the stored XmlSchema, when present, gives the schema the sender
	''' had, and GetSerializationData at the end loads the rows into whichever schema the branch
	''' below produced.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)


		' A stream without this entry gives Nothing, and the Else branch then builds the schema
		' from code instead.
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
		If (Not (strSchema) Is Nothing) Then
			' A scratch DataSet holds only the schema read back; its tables serve for their names
			' here and are then merged into this instance.
			Dim ds As DataSet = New DataSet()
			ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
               ' Each typed table is added while still empty, before the Merge below, so Merge
               ' fills these typed instances instead of creating plain DataTable objects under
               ' the same names. A table the schema lacks is not added, and bridator property later
               ' returns Nothing.
               If (Not (ds.Tables("S550ElencoDatabase")) Is Nothing) Then _
                   Me.Tables.Add(New S550ElencoDatabaseDataTable(ds.Tables("S550ElencoDatabase")))
               If (Not (ds.Tables("S551ElencoScript")) Is Nothing) Then _
                   Me.Tables.Add(New S551ElencoScriptDataTable(ds.Tables("S551ElencoScript")))
               If (Not (ds.Tables("S555ElencoArcStandard")) Is Nothing) Then _
                   Me.Tables.Add(New S555ElencoArcStandardDataTable(ds.Tables("S555ElencoArcStandard")))
               If (Not (ds.Tables("S552TabVersArc")) Is Nothing) Then _
                   Me.Tables.Add(New S552TabVersArcDataTable(ds.Tables("S552TabVersArc")))
               If (Not (ds.Tables("S553ComponentiApplicativo")) Is Nothing) Then _
                   Me.Tables.Add(New S553ComponentiApplicativoDataTable(ds.Tables("S553ComponentiApplicativo")))
               If (Not (ds.Tables("S554VersioniApplicativo")) Is Nothing) Then _
                   Me.Tables.Add(New S554VersioniApplicativoDataTable(ds.Tables("S554VersioniApplicativo")))
               ' Name and constraint setting are copied from the sender so they survive the round
               ' trip.
               Me.DataSetName = ds.DataSetName
			' Set before Merge and before GetSerializationData, so the rows loaded afterwards are
			' checked under the same constraint setting the sender used.
			Me.EnforceConstraints = ds.EnforceConstraints
			' Merge with preserveChanges False and MissingSchemaAction.Add copies the columns,
			' keys, constraints and relations of the read schema into the typed tables added
			' above, which until now had only a name.
			Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
			' Nothing in this branch has set the table or relation fields yet, so they are bound
			' now from the merged collections.
			InitVars()
		Else
               ' No schema in the stream: build it from code, the same as the public constructor
               ' does.
               InitClass()
		End If
           ' Runs on both branches and fills the rows from the serialized data into the schema
           ' just set up.
           GetSerializationData(info, context)
	End Sub
	''' <summary>
	''' Rebinds the typed table and relation fields by name after the collections were filled
	''' from outside, as after deserialization or Clone. A name that is not found yields
	''' Nothing. That is why each table is checked before bridator own InitVars is called, and why
	''' the relation fields stay Nothing when the schema has no relations.
	''' </summary>
	Friend Overloads Sub InitVars()
           ' tabelle
           dtS550ElencoDatabase = CType(Me.Tables("S550ElencoDatabase"), S550ElencoDatabaseDataTable)
           If (Not dtS550ElencoDatabase Is Nothing) Then _
               dtS550ElencoDatabase.InitVars()
           ' CType succeeds only when the table stored under this name is an
           ' S551ElencoScriptDataTable; the deserialization constructor and Clone both put typed
           ' tables in place before this runs.
           dtS551ElencoScript = CType(Me.Tables("S551ElencoScript"), S551ElencoScriptDataTable)
           If (Not dtS551ElencoScript Is Nothing) Then _
               dtS551ElencoScript.InitVars()
           dtS555ElencoArcStandard = CType(Me.Tables("S555ElencoArcStandard"), S555ElencoArcStandardDataTable)
           If (Not dtS555ElencoArcStandard Is Nothing) Then _
               dtS555ElencoArcStandard.InitVars()
           dtS552TabVersArc = CType(Me.Tables("S552TabVersArc"), S552TabVersArcDataTable)
           If (Not dtS552TabVersArc Is Nothing) Then _
               dtS552TabVersArc.InitVars()
           dtS553ComponentiApplicativo = CType(Me.Tables("S553ComponentiApplicativo"), S553ComponentiApplicativoDataTable)
           If (Not dtS553ComponentiApplicativo Is Nothing) Then _
               dtS553ComponentiApplicativo.InitVars()
           dtS554VersioniApplicativo = CType(Me.Tables("S554VersioniApplicativo"), S554VersioniApplicativoDataTable)
           If (Not dtS554VersioniApplicativo Is Nothing) Then _
               dtS554VersioniApplicativo.InitVars()

           ' relazioni
           drlS550ElencoDatabaseS551ElencoScript = Me.Relations("S550ElencoDatabaseS551ElencoScript")
           ' Relations are found only by the names InitClass gives them, so a schema that stores
           ' the same links under other names leaves both fields Nothing.
           drlS550ElencoDatabaseS555ElencoArcStandard = Me.Relations("S550ElencoDatabaseS555ElencoArcStandard")
	End Sub

	''' <summary>
	''' Builds the whole schema in code. Order matters: every table, and above all S550 with its
	''' primary key, must be in the collection before the foreign keys below refer to its PK_NomeDb
	''' column.
	''' </summary>
	Private Sub InitClass()
		' DataSetName is also the root element name when the data set is written as XML.
		Me.DataSetName = "dsElencoScript"
		' With constraints enforced, adding a row with a duplicate key, a missing required value
		' or, in S551 and S555, a PK_NomeDb that no S550 row has, throws at the moment of the add.
		Me.EnforceConstraints = True

           ' tabelle
           dtS550ElencoDatabase = New S550ElencoDatabaseDataTable()
           ' Each table constructor has already run that table's own InitClass, so its columns and
           ' primary key exist when it is added here.
           Me.Tables.Add(dtS550ElencoDatabase)
           dtS551ElencoScript = New S551ElencoScriptDataTable()
           Me.Tables.Add(dtS551ElencoScript)
           dtS555ElencoArcStandard = New S555ElencoArcStandardDataTable()
           Me.Tables.Add(dtS555ElencoArcStandard)
           dtS552TabVersArc = New S552TabVersArcDataTable()
           Me.Tables.Add(dtS552TabVersArc)
           dtS553ComponentiApplicativo = New S553ComponentiApplicativoDataTable()
           Me.Tables.Add(dtS553ComponentiApplicativo)
           dtS554VersioniApplicativo = New S554VersioniApplicativoDataTable()
           Me.Tables.Add(dtS554VersioniApplicativo)

           ' relazioni
           Dim tmpForeignKeyConstraint As ForeignKeyConstraint
           ' Parent columns come first and child columns second: S550.PK_NomeDb is the referenced
           ' key and S551.PK_NomeDb the foreign key; the constraint then goes into the child
           ' table's collection.
           tmpForeignKeyConstraint = New ForeignKeyConstraint("S550ElencoDatabaseS551ElencoScript", New DataColumn() {Me.S550ElencoDatabase.PK_NomeDbColumn}, New DataColumn() {Me.S551ElencoScript.PK_NomeDbColumn})
           dtS551ElencoScript.Constraints.Add(tmpForeignKeyConstraint)
           ' AcceptChanges and RejectChanges on a parent row do not cascade to bridator child rows.
           tmpForeignKeyConstraint.AcceptRejectRule = AcceptRejectRule.None
           ' Deleting an S550 row deletes bridator S551 scripts, and changing bridator PK_NomeDb writes the
           ' new value into every child row.
           tmpForeignKeyConstraint.DeleteRule = Rule.Cascade
           tmpForeignKeyConstraint.UpdateRule = Rule.Cascade
           ' The relation shares the foreign key's column pair. GetS551ElencoScriptRows and the
           ' S551 row's S550ElencoDatabaseRowParent look it up by this exact name, so renaming it
           ' here breaks both.
           drlS550ElencoDatabaseS551ElencoScript = New DataRelation("S550ElencoDatabaseS551ElencoScript", New DataColumn() {Me.S550ElencoDatabase.PK_NomeDbColumn}, New DataColumn() {Me.S551ElencoScript.PK_NomeDbColumn})
           ' Once added, S550 rows reach their scripts through GetChildRows and S551 rows reach
           ' their database through GetParentRow.
           Me.Relations.Add(drlS550ElencoDatabaseS551ElencoScript)
           ' Same rules for the standard archives: deleting or renaming an S550 row cascades to
           ' bridator S555 rows, and an S555 row needs an existing parent.
           tmpForeignKeyConstraint = New ForeignKeyConstraint("S550ElencoDatabaseS555ElencoArcStandard", New DataColumn() {Me.S550ElencoDatabase.PK_NomeDbColumn}, New DataColumn() {Me.S555ElencoArcStandard.PK_NomeDbColumn})
           dtS555ElencoArcStandard.Constraints.Add(tmpForeignKeyConstraint)
           tmpForeignKeyConstraint.AcceptRejectRule = AcceptRejectRule.None
           tmpForeignKeyConstraint.DeleteRule = Rule.Cascade
           tmpForeignKeyConstraint.UpdateRule = Rule.Cascade
           ' Looked up by this name in GetS555ElencoArcStandardRows and in the S555 row's parent
           ' property, so the string must stay in step with them.
           drlS550ElencoDatabaseS555ElencoArcStandard = New DataRelation("S550ElencoDatabaseS555ElencoArcStandard", New DataColumn() {Me.S550ElencoDatabase.PK_NomeDbColumn}, New DataColumn() {Me.S555ElencoArcStandard.PK_NomeDbColumn})
           Me.Relations.Add(drlS550ElencoDatabaseS555ElencoArcStandard)
	End Sub

       ''' <summary>
       ''' Returning False keeps the Tables collection out of property-based serialization such as
       ''' designer code; the tables are recreated by InitClass or from the stored schema instead.
       ''' </summary>
       Protected Overrides Function ShouldSerializeTables() As Boolean
           Return False
       End Function

       ''' <summary>
       ''' Same for Relations: they are rebuilt together with the tables rather than written out.
       ''' </summary>
       Protected Overrides Function ShouldSerializeRelations() As Boolean
           Return False
       End Function

	''' <summary>
	''' Finds a table by its exact runtime type, since Object.Equals on two Type objects matches
	''' only the same type, not a subclass or base type. The first match in collection order is
	''' returned; none gives Nothing.
	''' </summary>
	Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase

           For Each dt As DataTable In Me.Tables
               If Object.Equals(dt.GetType, objtype) Then
                   Return CType(dt, DataTableBase)
               End If
           Next

           Return Nothing
	End Function


#Region " TABELLE "
       '-- TABELLE ------------------------------------------------

#Region " S550ElencoDatabase"
       ''' <summary>
       ''' elenco dei database che vengono aggiornati con questo script
       ''' </summary>
       Public ReadOnly Property S550ElencoDatabase() As S550ElencoDatabaseDataTable
           Get
               ' Returns the cached field, not a fresh lookup, so it reflects the last InitClass
               ' or InitVars and is Nothing when the schema had no such table.
               Return dtS550ElencoDatabase
           End Get
       End Property
#End Region
#Region " S551ElencoScript"
       ''' <summary>
       ''' vengono inseriti gli script giganti da chiamare durante l attualizzazione di un db
       ''' </summary>
       Public ReadOnly Property S551ElencoScript() As S551ElencoScriptDataTable
           Get
               ' One row per script, keyed by database name and PK_OrdAggiornamento, and a child
               ' of S550.
               Return dtS551ElencoScript
           End Get
       End Property
#End Region
#Region " S555ElencoArcStandard"
       ''' <summary>
       ''' elenco degli archivi standard di un dataset
       ''' </summary>
       Public ReadOnly Property S555ElencoArcStandard() As S555ElencoArcStandardDataTable
           Get
               ' One row per standard archive, keyed by database name and PK_NumArc, and like S551
               ' a child of S550.
               Return dtS555ElencoArcStandard
           End Get
       End Property
#End Region
#Region " S552TabVersArc"
       ''' <summary>
       ''' dichiarazioni delle tabelle e della versione dell archivio
       ''' </summary>
       Public ReadOnly Property S552TabVersArc() As S552TabVersArcDataTable
           Get
               ' Independent of S550: PK_NomeTabella alone is the key, and S552_NomeDb is a plain
               ' column with no relation behind it.
               Return dtS552TabVersArc
           End Get
       End Property
#End Region
#Region " S553ComponentiApplicativo"
       ''' <summary>
       ''' tabella che contiene la lista dei componenti a cui va inviato il comando Update da eseguire durante l'installazione di uno script
       ''' </summary>
       Public ReadOnly Property S553ComponentiApplicativo() As S553ComponentiApplicativoDataTable
           Get
               ' Keyed by PK_OrdAggiornamento alone, with no relation to S551 even though both
               ' tables have a column of that name.
               Return dtS553ComponentiApplicativo
           End Get
       End Property
#End Region
#Region " S554VersioniApplicativo"
       ''' <summary>
       ''' tabella che contiene il dettaglio delle versioni di un prodotto
       ''' </summary>
       Public ReadOnly Property S554VersioniApplicativo() As S554VersioniApplicativoDataTable
           Get
               ' Keyed by PK_Ordine alone and linked to no other table.
               Return dtS554VersioniApplicativo
           End Get
       End Property
#End Region
#End Region

       ''' <summary>
       ''' The base clone builds the copy's tables and relations by itself, so InitVars points the
       ''' copy's fields at the tables and relations it actually holds before the copy is returned.
       ''' </summary>
       Public Overrides Function Clone() As DataSet

           ' Only the schema is copied, not the rows, as DataSet.Clone does.
           Dim oNew As dsElencoScript = CType(MyBase.Clone(), dsElencoScript)
           oNew.InitVars()
           Return oNew
       End Function

#End Region

#Region " TABELLE "
#Region " S550ElencoDatabaseDataTable "
       ''' <summary>
       ''' elenco dei database che vengono aggiornati con questo script
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S550ElencoDatabaseDataTable
           Inherits DataTableBase
           Implements IEnumerable

           ''' <summary>
           ''' Column fields are set by InitClass on a new table or by InitVars after the columns
           ''' came from elsewhere; the public Column properties and the typed row read them.
           ''' </summary>
           Private dcPK_NomeDb As DataColumn
           ''' <summary>
           ''' Three Boolean flags, each defaulting to False in a new row.
           ''' </summary>
           Private dcS550_MultiDb As DataColumn
           Private dcS550_SetAutoClose As DataColumn
           Private dcS550_DBAnnuale As DataColumn

           ''' <summary>
           ''' Builds bridator own columns. Both constructors set the same NomeDatabase, Schema,
           ''' OrdineAggiornamento and ProgramNs, so a table rebuilt from a schema matches a new
           ''' one. Keep the two in step.
           ''' </summary>
           Friend Sub New()
               ' The name passed here is the one the data set, InitVars and the relations look up,
               ' so it must match those strings.
               MyBase.New("S550ElencoDatabase")
               InitClass()
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               ' OrdineAggiornamento runs from 0 here to 5 on S554VersioniApplicativo, the same
               ' order in which the data set adds the tables. This parent table has a lower value
               ' than bridator children S551 (1) and S555 (2).
               MyBase.OrdineAggiornamento = 0
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Used when the schema comes from serialization: it copies only the name and adds no
           ''' columns, because Merge adds them afterwards and the data set's InitVars then binds
           ''' the fields.
           ''' </summary>
           Friend Sub New(ByVal table As DataTable)
               MyBase.New(table.TableName)
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 0
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Binds the fields to columns already present. A column the schema lacks leaves bridator
           ''' field Nothing.
           ''' </summary>
           Friend Sub InitVars()
               Me.dcPK_NomeDb = MyBase.Columns("PK_NomeDb")
               Me.dcS550_MultiDb = MyBase.Columns("S550_MultiDb")
               Me.dcS550_SetAutoClose = MyBase.Columns("S550_SetAutoClose")
               Me.dcS550_DBAnnuale = MyBase.Columns("S550_DBAnnuale")
           End Sub

           ''' <summary>
           ''' Builds the four columns and makes PK_NomeDb the primary key: the True in the
           ''' UniqueConstraint sets PrimaryKey, which Rows.Find in FindByKey and the parent side of
           ''' both foreign keys rely on.
           ''' </summary>
           Private Sub InitClass()
               ' Required text of at most 128 characters; a longer value written straight through
               ' the column indexer throws, which is why the row setter cuts to 128.
               Me.dcPK_NomeDb = New DataColumn("PK_NomeDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcPK_NomeDb.MaxLength = 128
               Me.dcPK_NomeDb.AllowDBNull = False
               MyBase.Columns.Add(Me.dcPK_NomeDb)
               Me.dcS550_MultiDb = New DataColumn("S550_MultiDb", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
               ' DefaultValue fills the flag in each row NewRow makes, so a new row is valid
               ' without setting it; unlike PK_NomeDb the flags accept DBNull.
               Me.dcS550_MultiDb.DefaultValue = CType(False, Boolean)
               MyBase.Columns.Add(Me.dcS550_MultiDb)
               Me.dcS550_SetAutoClose = New DataColumn("S550_SetAutoClose", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
               Me.dcS550_SetAutoClose.DefaultValue = CType(False, Boolean)
               MyBase.Columns.Add(Me.dcS550_SetAutoClose)
               Me.dcS550_DBAnnuale = New DataColumn("S550_DBAnnuale", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
               Me.dcS550_DBAnnuale.DefaultValue = CType(False, Boolean)
               MyBase.Columns.Add(Me.dcS550_DBAnnuale)

               ' vincoli
               Me.Constraints.Add(New UniqueConstraint("UqcS550ElencoDatabase", New DataColumn() {Me.dcPK_NomeDb}, True))

           End Sub

           ''' <summary>
           ''' Read by the data set's InitClass to build both foreign keys and both relations, and
           ''' by every row accessor of PK_NomeDb.
           ''' </summary>
           Public ReadOnly Property PK_NomeDbColumn() As DataColumn
               Get
                   Return Me.dcPK_NomeDb
               End Get
           End Property

           Public ReadOnly Property S550_MultiDbColumn() As DataColumn
               Get
                   Return Me.dcS550_MultiDb
               End Get
           End Property

           Public ReadOnly Property S550_SetAutoCloseColumn() As DataColumn
               Get
                   Return Me.dcS550_SetAutoClose
               End Get
           End Property

           Public ReadOnly Property S550_DBAnnualeColumn() As DataColumn
               Get
                   Return Me.dcS550_DBAnnuale
               End Get
           End Property


           ''' <summary>
           ''' Count and Item give list-style access over Rows; Item throws when index is outside 0
           ''' to Count - 1 and casts to the typed row, which holds for every row because of
           ''' NewRowFromBuilder.
           ''' </summary>
           Public ReadOnly Property Count() As Integer
               Get
                   Return Me.Rows.Count
               End Get
           End Property

           Public Default ReadOnly Property Item(ByVal index As Integer) As S550ElencoDatabaseRow
               Get
                   Return CType(Me.Rows(index), S550ElencoDatabaseRow)
               End Get
           End Property

           ''' <summary>
           ''' The base clone copies the schema only; InitVars binds the copy's fields to the copy's
           ''' own columns, so its accessors do not reach into this table.
           ''' </summary>
           Public Overrides Function Clone() As DataTable
               Dim t As S550ElencoDatabaseDataTable = CType(MyBase.Clone, S550ElencoDatabaseDataTable)
               t.InitVars()
               Return t
           End Function

           ''' <summary>
           ''' Creates a detached row with the three flags already False; it is in no collection and
           ''' checked against no constraint until AddS550ElencoDatabaseRow.
           ''' </summary>
           Public Function NewS550ElencoDatabaseRow() As S550ElencoDatabaseRow

               Return CType(Me.NewRow, S550ElencoDatabaseRow)
           End Function

           ''' <summary>
           ''' Rows.Remove is Delete followed by AcceptChanges, so the row leaves no Deleted trace;
           ''' the cascade deletes its S551 and S555 rows, which stay in Deleted state because the
           ''' AcceptRejectRule is None.
           ''' </summary>
           Public Sub RemoveS550ElencoDatabaseRow(ByVal row As S550ElencoDatabaseRow)
               Me.Rows.Remove(row)
           End Sub

           ''' <summary>
           ''' Adding checks the primary key and required columns: a duplicate PK_NomeDb throws
           ''' ConstraintException, and a row that never got one throws NoNullAllowedException.
           ''' </summary>
           Public Sub AddS550ElencoDatabaseRow(ByVal row As S550ElencoDatabaseRow)
               Me.Rows.Add(row)
           End Sub

           ''' <summary>
           ''' For Each over the table walks Rows in collection order, yielding each row typed as
           ''' Object.
           ''' </summary>
           Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
               Return Me.Rows.GetEnumerator()
           End Function

           ''' <summary>
           ''' DataTable calls this for every new row, so all rows of this table, including those
           ''' loaded by Merge or deserialization, are S550ElencoDatabaseRow and the casts in Item
           ''' and FindByKey hold.
           ''' </summary>
           Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

               Return New S550ElencoDatabaseRow(builder)
           End Function

           ''' <summary>
           ''' Tells DataTable which element type to use when it builds arrays of this table's rows,
           ''' so arrays such as those Select returns cast to S550ElencoDatabaseRow().
           ''' </summary>
           Protected Overrides Function GetRowType() As System.Type

               Return GetType(S550ElencoDatabaseRow)
           End Function

           ''' <summary>
           ''' Rows.Find works only because InitClass set a primary key; it returns Nothing when no
           ''' row matches.
           ''' </summary>
           Public Function FindByKey(ByVal PK_NomeDb As System.String) As S550ElencoDatabaseRow
               Return CType(Me.Rows.Find(New Object() {PK_NomeDb}), S550ElencoDatabaseRow)
           End Function
       End Class
#End Region

#Region "-- S550ElencoDatabaseRow --"
       ''' <summary>
       ''' elenco dei database che vengono aggiornati con questo script
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S550ElencoDatabaseRow
           Inherits DataRow

           ''' <summary>
           ''' Typed parent table, cached once in the constructor so every accessor reaches the
           ''' column objects without a cast.
           ''' </summary>
           Private dtS550ElencoDatabase As S550ElencoDatabaseDataTable

           Friend Sub New(ByVal rb As DataRowBuilder)
               MyBase.New(rb)
               ' The builder has already attached the row to its table, so Me.Table is this typed
               ' table for every row NewRowFromBuilder creates.
               Me.dtS550ElencoDatabase = CType(Me.Table, S550ElencoDatabaseDataTable)
           End Sub

           Public Property PK_NomeDb() As String
               Get
                   Try
                       ' A DBNull value makes CType throw InvalidCastException, which the Catch
                       ' turns into an empty string; other failures, such as reading a deleted
                       ' row, still throw.
                       Return CType(Me(Me.dtS550ElencoDatabase.PK_NomeDbColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   ' Left cuts to the column's 128-character limit: a 140-character name is stored
                   ' as its first 128. There is no empty branch, so an empty string is stored as
                   ' it is.
                   Me(Me.dtS550ElencoDatabase.PK_NomeDbColumn) = Left(Value, 128)
               End Set
           End Property

           Public Property S550_MultiDb() As Boolean
               Get
                   Try
                       ' DBNull in the flag reads as False, the same value a new row gets by
                       ' default.
                       Return CType(Me(Me.dtS550ElencoDatabase.S550_MultiDbColumn), Boolean)
                   Catch e As InvalidCastException
                       Return False
                   End Try
               End Get
               Set(ByVal Value As Boolean)
                   ' The value is stored as given; there is no DBNull path for the flags, so once
                   ' set they stay non-null through this property.
                   Me(Me.dtS550ElencoDatabase.S550_MultiDbColumn) = Value
               End Set
           End Property

           Public Property S550_SetAutoClose() As Boolean
               Get
                   Try
                       Return CType(Me(Me.dtS550ElencoDatabase.S550_SetAutoCloseColumn), Boolean)
                   Catch e As InvalidCastException
                       Return False
                   End Try
               End Get
               Set(ByVal Value As Boolean)
                   Me(Me.dtS550ElencoDatabase.S550_SetAutoCloseColumn) = Value
               End Set
           End Property

           Public Property S550_DBAnnuale() As Boolean
               Get
                   Try
                       Return CType(Me(Me.dtS550ElencoDatabase.S550_DBAnnualeColumn), Boolean)
                   Catch e As InvalidCastException
                       Return False
                   End Try
               End Get
               Set(ByVal Value As Boolean)
                   Me(Me.dtS550ElencoDatabase.S550_DBAnnualeColumn) = Value
               End Set
           End Property

#Region " relazioni "
           ''' <summary>
           ''' Looks the relation up by name on every call; the array casts to S551ElencoScriptRow()
           ''' because GetChildRows builds it with the child table's row type, and it is empty
           ''' rather than Nothing when the database has no scripts.
           ''' </summary>
           Public Function GetS551ElencoScriptRows() As S551ElencoScriptRow()
               Return CType(Me.GetChildRows(Me.Table.ChildRelations("S550ElencoDatabaseS551ElencoScript")), S551ElencoScriptRow())
           End Function

           Public Function GetS555ElencoArcStandardRows() As S555ElencoArcStandardRow()
               ' Same for standard archives; since the update rule cascades, changing this row's
               ' PK_NomeDb keeps these children attached.
               Return CType(Me.GetChildRows(Me.Table.ChildRelations("S550ElencoDatabaseS555ElencoArcStandard")), S555ElencoArcStandardRow())
           End Function

#End Region
       End Class

#End Region

#Region " S551ElencoScriptDataTable "
       ''' <summary>
       ''' vengono inseriti gli script giganti da chiamare durante l attualizzazione di un db
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S551ElencoScriptDataTable
           Inherits DataTableBase
           Implements IEnumerable

           ''' <summary>
           ''' PK_NomeDb is both half of this table's key and the foreign key to S550.
           ''' </summary>
           Private dcPK_NomeDb As DataColumn
           ''' <summary>
           ''' With PK_NomeDb it forms the two-column primary key: database A may hold scripts with
           ''' ordinals 1 and 2, but a second (A, 1) row is refused.
           ''' </summary>
           Private dcPK_OrdAggiornamento As DataColumn
           Private dcS551_NomeScript As DataColumn
           Private dcS551_ScriptFramework As DataColumn
           ''' <summary>
           ''' Integer that may be DBNull; the row property maps DBNull and 0 onto each other.
           ''' </summary>
           Private dcS551_OverwriteTables As DataColumn
           Private dcS551_TablesName As DataColumn

           Friend Sub New()
               MyBase.New("S551ElencoScript")
               InitClass()
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 1
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Schema-only constructor: it must set the same base properties as the one above but no
           ''' columns, since the later Merge supplies them.
           ''' </summary>
           Friend Sub New(ByVal table As DataTable)
               MyBase.New(table.TableName)
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 1
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Binds all six column fields by name; each name must match the one InitClass uses, or
           ''' the field and its row accessor lose the column.
           ''' </summary>
           Friend Sub InitVars()
               Me.dcPK_NomeDb = MyBase.Columns("PK_NomeDb")
               Me.dcPK_OrdAggiornamento = MyBase.Columns("PK_OrdAggiornamento")
               Me.dcS551_NomeScript = MyBase.Columns("S551_NomeScript")
               Me.dcS551_ScriptFramework = MyBase.Columns("S551_ScriptFramework")
               Me.dcS551_OverwriteTables = MyBase.Columns("S551_OverwriteTables")
               Me.dcS551_TablesName = MyBase.Columns("S551_TablesName")
           End Sub

           ''' <summary>
           ''' The True in the UniqueConstraint makes PK_NomeDb then PK_OrdAggiornamento the primary
           ''' key, in that order, which is the order FindByKey passes its values in.
           ''' </summary>
           Private Sub InitClass()
               ' Same 128-character limit as S550.PK_NomeDb, so a name cascaded down from the
               ' parent always fits here.
               Me.dcPK_NomeDb = New DataColumn("PK_NomeDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcPK_NomeDb.MaxLength = 128
               Me.dcPK_NomeDb.AllowDBNull = False
               MyBase.Columns.Add(Me.dcPK_NomeDb)
               ' Required integer with no default: a new row holds DBNull here and needs a value
               ' before it can be added.
               Me.dcPK_OrdAggiornamento = New DataColumn("PK_OrdAggiornamento", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
               Me.dcPK_OrdAggiornamento.AllowDBNull = False
               MyBase.Columns.Add(Me.dcPK_OrdAggiornamento)
               ' Required script name of up to 255 characters, also without a default.
               Me.dcS551_NomeScript = New DataColumn("S551_NomeScript", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS551_NomeScript.MaxLength = 255
               Me.dcS551_NomeScript.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS551_NomeScript)
               Me.dcS551_ScriptFramework = New DataColumn("S551_ScriptFramework", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
               Me.dcS551_ScriptFramework.DefaultValue = CType(False, Boolean)
               MyBase.Columns.Add(Me.dcS551_ScriptFramework)
               ' No AllowDBNull setting, so DBNull is allowed, which is what lets the row setter
               ' store DBNull for 0.
               Me.dcS551_OverwriteTables = New DataColumn("S551_OverwriteTables", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
               MyBase.Columns.Add(Me.dcS551_OverwriteTables)
               ' Optional text; the row setter cuts values to this 500-character limit.
               Me.dcS551_TablesName = New DataColumn("S551_TablesName", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS551_TablesName.MaxLength = 500
               MyBase.Columns.Add(Me.dcS551_TablesName)

               ' vincoli
               Me.Constraints.Add(New UniqueConstraint("UqcS551ElencoScript", New DataColumn() {Me.dcPK_NomeDb, Me.dcPK_OrdAggiornamento}, True))

           End Sub

           Public ReadOnly Property PK_NomeDbColumn() As DataColumn
               Get
                   Return Me.dcPK_NomeDb
               End Get
           End Property

           Public ReadOnly Property PK_OrdAggiornamentoColumn() As DataColumn
               Get
                   Return Me.dcPK_OrdAggiornamento
               End Get
           End Property

           Public ReadOnly Property S551_NomeScriptColumn() As DataColumn
               Get
                   Return Me.dcS551_NomeScript
               End Get
           End Property

           Public ReadOnly Property S551_ScriptFrameworkColumn() As DataColumn
               Get
                   Return Me.dcS551_ScriptFramework
               End Get
           End Property

           Public ReadOnly Property S551_OverwriteTablesColumn() As DataColumn
               Get
                   Return Me.dcS551_OverwriteTables
               End Get
           End Property

           Public ReadOnly Property S551_TablesNameColumn() As DataColumn
               Get
                   Return Me.dcS551_TablesName
               End Get
           End Property


           Public ReadOnly Property Count() As Integer
               Get
                   Return Me.Rows.Count
               End Get
           End Property

           Public Default ReadOnly Property Item(ByVal index As Integer) As S551ElencoScriptRow
               Get
                   Return CType(Me.Rows(index), S551ElencoScriptRow)
               End Get
           End Property

           ''' <summary>
           ''' Schema-only copy; InitVars ties the copy's fields to its own columns.
           ''' </summary>
           Public Overrides Function Clone() As DataTable
               Dim t As S551ElencoScriptDataTable = CType(MyBase.Clone, S551ElencoScriptDataTable)
               t.InitVars()
               Return t
           End Function

           Public Function NewS551ElencoScriptRow() As S551ElencoScriptRow

               Return CType(Me.NewRow, S551ElencoScriptRow)
           End Function

           ''' <summary>
           ''' Removing a script leaves its S550 row untouched; the foreign key acts only from
           ''' parent to child.
           ''' </summary>
           Public Sub RemoveS551ElencoScriptRow(ByVal row As S551ElencoScriptRow)
               Me.Rows.Remove(row)
           End Sub

           ''' <summary>
           ''' Besides key and required columns, the add checks the foreign key: with constraints
           ''' on, a PK_NomeDb that matches no S550 row throws InvalidConstraintException.
           ''' </summary>
           Public Sub AddS551ElencoScriptRow(ByVal row As S551ElencoScriptRow)
               Me.Rows.Add(row)
           End Sub

           Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
               Return Me.Rows.GetEnumerator()
           End Function

           Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

               Return New S551ElencoScriptRow(builder)
           End Function

           ''' <summary>
           ''' Arrays of this table's rows, including the one
           ''' S550ElencoDatabaseRow.GetS551ElencoScriptRows receives, are built with this type, so
           ''' the cast to S551ElencoScriptRow() there holds.
           ''' </summary>
           Protected Overrides Function GetRowType() As System.Type

               Return GetType(S551ElencoScriptRow)
           End Function

           ''' <summary>
           ''' Values go in key order: FindByKey("A", 2) returns the row with PK_NomeDb A and
           ''' PK_OrdAggiornamento 2, or Nothing.
           ''' </summary>
           Public Function FindByKey(ByVal PK_NomeDb As System.String, ByVal PK_OrdAggiornamento As System.Int32) As S551ElencoScriptRow
               Return CType(Me.Rows.Find(New Object() {PK_NomeDb, PK_OrdAggiornamento}), S551ElencoScriptRow)
           End Function

       End Class

#End Region

#Region " S551ElencoScriptRow "
       ''' <summary>
       ''' vengono inseriti gli script giganti da chiamare durante l attualizzazione di un db
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S551ElencoScriptRow
           Inherits DataRow

           Private dtS551ElencoScript As S551ElencoScriptDataTable

           Friend Sub New(ByVal rb As DataRowBuilder)
               MyBase.New(rb)
               Me.dtS551ElencoScript = CType(Me.Table, S551ElencoScriptDataTable)
           End Sub

           Public Property PK_NomeDb() As String
               Get
                   Try
                       Return CType(Me(Me.dtS551ElencoScript.PK_NomeDbColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   ' Writing a different name moves the script to another database; with
                   ' constraints on, the new name must already exist in S550.
                   Me(Me.dtS551ElencoScript.PK_NomeDbColumn) = Left(Value, 128)
               End Set
           End Property

           Public Property PK_OrdAggiornamento() As Integer
               Get
                   Try
                       ' DBNull reads as 0, so a row not yet given an ordinal reports 0 rather
                       ' than failing.
                       Return CType(Me(Me.dtS551ElencoScript.PK_OrdAggiornamentoColumn), Integer)
                   Catch e As InvalidCastException
                       Return 0
                   End Try
               End Get
               Set(ByVal Value As Integer)
                   Me(Me.dtS551ElencoScript.PK_OrdAggiornamentoColumn) = Value
               End Set
           End Property

           Public Property S551_NomeScript() As String
               Get
                   Try
                       Return CType(Me(Me.dtS551ElencoScript.S551_NomeScriptColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS551ElencoScript.S551_NomeScriptColumn) = System.Convert.DBNull
                   Else
                       ' A 300-character name keeps only bridator first 255 characters.
                       Me(Me.dtS551ElencoScript.S551_NomeScriptColumn) = Left(Value, 255)
                   End If
               End Set
           End Property

           Public Property S551_ScriptFramework() As Boolean
               Get
                   Try
                       Return CType(Me(Me.dtS551ElencoScript.S551_ScriptFrameworkColumn), Boolean)
                   Catch e As InvalidCastException
                       Return False
                   End Try
               End Get
               Set(ByVal Value As Boolean)
                   Me(Me.dtS551ElencoScript.S551_ScriptFrameworkColumn) = Value
               End Set
           End Property

           Public Property S551_OverwriteTables() As Integer
               Get
                   Try
                       ' DBNull reads back as 0, matching the setter below, so to callers 0 and an
                       ' empty value are the same.
                       Return CType(Me(Me.dtS551ElencoScript.S551_OverwriteTablesColumn), Integer)
                   Catch e As InvalidCastException
                       Return 0
                   End Try
               End Get
               Set(ByVal Value As Integer)
                   ' 0 is stored as DBNull rather than as a number: setting 0 and reading it back
                   ' gives 0, while the stored value tests as null.
                   If Value = 0 Then
                       Me(Me.dtS551ElencoScript.S551_OverwriteTablesColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS551ElencoScript.S551_OverwriteTablesColumn) = Value
                   End If
               End Set
           End Property

           Public Property S551_TablesName() As String
               Get
                   Try
                       ' DBNull reads as an empty string, matching the setter's empty-to-DBNull
                       ' rule.
                       Return CType(Me(Me.dtS551ElencoScript.S551_TablesNameColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   ' Empty or Nothing stores DBNull, which this nullable column accepts. A longer
                   ' list keeps bridator first 500 characters.
                   If Value = "" Then
                       Me(Me.dtS551ElencoScript.S551_TablesNameColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS551ElencoScript.S551_TablesNameColumn) = Left(Value, 500)
                   End If
               End Set
           End Property

           ''' <summary>
           ''' Returns the S550 row whose PK_NomeDb equals this row's, or Nothing when there is
           ''' none.
           ''' </summary>
           Public Property S550ElencoDatabaseRowParent() As S550ElencoDatabaseRow
               Get
                   Return CType(Me.GetParentRow(Me.Table.ParentRelations("S550ElencoDatabaseS551ElencoScript")), S550ElencoDatabaseRow)
               End Get
               Set(ByVal Value As S550ElencoDatabaseRow)
                   ' Setting copies the given parent's PK_NomeDb into this row through the named
                   ' relation; the parent must belong to the same data set.
                   Me.SetParentRow(Value, Me.Table.ParentRelations("S550ElencoDatabaseS551ElencoScript"))
               End Set
           End Property

	End Class

#End Region

#Region " S555ElencoArcStandardDataTable "
	''' <summary>
	''' elenco degli archivi standard di un dataset
	''' </summary>
	<DebuggerStepThrough()> _
	Public Class S555ElencoArcStandardDataTable
		Inherits DataTableBase
		Implements IEnumerable

		''' <summary>
		''' Half of the two-column key and the foreign key to S550.
		''' </summary>
		Private dcPK_NomeDb As DataColumn
           ''' <summary>
           ''' Distinguishes a database's standard archives; with PK_NomeDb it forms the primary
           ''' key, so (A, 3) may appear only once.
           ''' </summary>
           Private dcPK_NumArc As DataColumn
		Private dcS555_NomeScript As DataColumn

		Friend Sub New()
               MyBase.New("S555ElencoArcStandard")
			InitClass()
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 2
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Same schema-only path as the other tables: name and base properties now, columns from
           ''' the later Merge.
           ''' </summary>
           Friend Sub New(ByVal table As DataTable)
               MyBase.New(table.TableName)
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 2
               MyBase.ProgramNs = "Framework"
           End Sub

           Friend Sub InitVars()
               Me.dcPK_NomeDb = MyBase.Columns("PK_NomeDb")
               Me.dcPK_NumArc = MyBase.Columns("PK_NumArc")
               Me.dcS555_NomeScript = MyBase.Columns("S555_NomeScript")
           End Sub

		''' <summary>
		''' Same key rules as S551: a required 128-character name and a required integer, plus a
		''' required script name of up to 255; the True in the UniqueConstraint makes PK_NomeDb then
		''' PK_NumArc the primary key.
		''' </summary>
		Private Sub InitClass()
			Me.dcPK_NomeDb = New DataColumn("PK_NomeDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
			Me.dcPK_NomeDb.MaxLength = 128
			Me.dcPK_NomeDb.AllowDBNull = False
			MyBase.Columns.Add(Me.dcPK_NomeDb)
			' No default, so a new row holds DBNull here until PK_NumArc is set.
			Me.dcPK_NumArc = New DataColumn("PK_NumArc", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			Me.dcPK_NumArc.AllowDBNull = False
			MyBase.Columns.Add(Me.dcPK_NumArc)
			Me.dcS555_NomeScript = New DataColumn("S555_NomeScript", GetType(System.String), Nothing, System.Data.MappingType.Element)
			Me.dcS555_NomeScript.MaxLength = 255
			Me.dcS555_NomeScript.AllowDBNull = False
			MyBase.Columns.Add(Me.dcS555_NomeScript)

			' vincoli
               Me.Constraints.Add(New UniqueConstraint("UqcS555ElencoArcStandard", New DataColumn() {Me.dcPK_NomeDb, Me.dcPK_NumArc}, True))

           End Sub

           Public ReadOnly Property PK_NomeDbColumn() As DataColumn
               Get
                   Return Me.dcPK_NomeDb
               End Get
           End Property

           Public ReadOnly Property PK_NumArcColumn() As DataColumn
               Get
                   Return Me.dcPK_NumArc
               End Get
           End Property

           Public ReadOnly Property S555_NomeScriptColumn() As DataColumn
               Get
                   Return Me.dcS555_NomeScript
               End Get
           End Property


           Public ReadOnly Property Count() As Integer
               Get
                   Return Me.Rows.Count
               End Get
           End Property

           Public Default ReadOnly Property Item(ByVal index As Integer) As S555ElencoArcStandardRow
               Get
                   Return CType(Me.Rows(index), S555ElencoArcStandardRow)
               End Get
           End Property

           Public Overrides Function Clone() As DataTable
               Dim t As S555ElencoArcStandardDataTable = CType(MyBase.Clone, S555ElencoArcStandardDataTable)
               t.InitVars()
               Return t
           End Function

		''' <summary>
		''' Detached row; all three columns are required and none has a default, so each must be set
		''' before the add.
		''' </summary>
		Public Function NewS555ElencoArcStandardRow() As S555ElencoArcStandardRow

			Return CType(Me.NewRow, S555ElencoArcStandardRow)
		End Function

		Public Sub RemoveS555ElencoArcStandardRow(ByVal row As S555ElencoArcStandardRow)
			Me.Rows.Remove(row)
		End Sub

		''' <summary>
		''' Checks the key pair, the required columns and, with constraints on, that PK_NomeDb names
		''' an existing S550 row.
		''' </summary>
		Public Sub AddS555ElencoArcStandardRow(ByVal row As S555ElencoArcStandardRow)
			Me.Rows.Add(row)
		End Sub

		Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return Me.Rows.GetEnumerator()
		End Function

		Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

			Return New S555ElencoArcStandardRow(builder)
		End Function

		''' <summary>
		''' Lets GetS555ElencoArcStandardRows cast the child array to S555ElencoArcStandardRow().
		''' </summary>
		Protected Overrides Function GetRowType() As System.Type

			Return GetType(S555ElencoArcStandardRow)
		End Function

           ''' <summary>
           ''' FindByKey("A", 3) looks for PK_NomeDb A with PK_NumArc 3; the argument order follows
           ''' the key order set in InitClass.
           ''' </summary>
           Public Function FindByKey(ByVal PK_NomeDb As System.String, ByVal PK_NumArc As System.Int32) As S555ElencoArcStandardRow
			Return CType(Me.Rows.Find(New Object() {PK_NomeDb, PK_NumArc}), S555ElencoArcStandardRow)
		End Function

	End Class

#End Region

#Region "-- S555ElencoArcStandardRow --"
	''' <summary>
	''' elenco degli archivi standard di un dataset
	''' </summary>
	<DebuggerStepThrough()> _
	Public Class S555ElencoArcStandardRow
		Inherits DataRow

		Private dtS555ElencoArcStandard As S555ElencoArcStandardDataTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			Me.dtS555ElencoArcStandard = CType(Me.Table, S555ElencoArcStandardDataTable)
		End Sub

		Public Property PK_NomeDb() As String
			Get
				Try
					Return CType(Me(Me.dtS555ElencoArcStandard.PK_NomeDbColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Cut to 128, like the parent's key, so any name the parent holds fits here too.
				Me(Me.dtS555ElencoArcStandard.PK_NomeDbColumn) = Left(Value, 128)
			End Set
		End Property

           Public Property PK_NumArc() As Integer
               Get
                   Try
                       ' A row whose PK_NumArc was never set reads as 0 here, though 0 is not what
                       ' is stored.
                       Return CType(Me(Me.dtS555ElencoArcStandard.PK_NumArcColumn), Integer)
                   Catch e As InvalidCastException
                       Return 0
                   End Try
               End Get
               Set(ByVal Value As Integer)
                   Me(Me.dtS555ElencoArcStandard.PK_NumArcColumn) = Value
               End Set
           End Property

		Public Property S555_NomeScript() As String
			Get
				Try
					Return CType(Me(Me.dtS555ElencoArcStandard.S555_NomeScriptColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				If Value = "" Then
					Me(Me.dtS555ElencoArcStandard.S555_NomeScriptColumn) = System.Convert.DBNull
				Else
					Me(Me.dtS555ElencoArcStandard.S555_NomeScriptColumn) = Left(Value, 255)
				End If
			End Set
           End Property

           Public Property S550ElencoDatabaseRowParent() As S550ElencoDatabaseRow
               Get
                   ' Uses the same named relation the data set builds; Nothing when no S550 row
                   ' has this PK_NomeDb.
                   Return CType(Me.GetParentRow(Me.Table.ParentRelations("S550ElencoDatabaseS555ElencoArcStandard")), S550ElencoDatabaseRow)
               End Get
               Set(ByVal Value As S550ElencoDatabaseRow)
                   Me.SetParentRow(Value, Me.Table.ParentRelations("S550ElencoDatabaseS555ElencoArcStandard"))
               End Set
           End Property

       End Class

#End Region

#Region " S552TabVersArcDataTable "
       ''' <summary>
       ''' dichiarazioni delle tabelle e della versione dell archivio
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S552TabVersArcDataTable
           Inherits DataTableBase
           Implements IEnumerable

           ''' <summary>
           ''' The table name is the key on its own; no constraint ties this table to S550, not even
           ''' through S552_NomeDb.
           ''' </summary>
           Private dcPK_NomeTabella As DataColumn
           ''' <summary>
           ''' Required text of up to 128 characters.
           ''' </summary>
           Private dcS552_NomeDb As DataColumn
           ''' <summary>
           ''' Nullable, unlike S552_NomeDb and S552_NomeElencoDbArc beside it.
           ''' </summary>
           Private dcS552_NomeNumeroDb As DataColumn
           Private dcS552_NomeElencoDbArc As DataColumn
           ''' <summary>
           ''' Major, minor and revision are each required text of up to 30 characters; nothing here
           ''' checks that they hold numbers.
           ''' </summary>
           Private dcS552_NomeVersMajor As DataColumn
           Private dcS552_NomeVersMinor As DataColumn
           Private dcS552_NomeVersRevision As DataColumn
           ''' <summary>
           ''' The update date is text too, nullable and up to 30 characters; nothing here parses
           ''' it.
           ''' </summary>
           Private dcS552_NomeVersUpdateDate As DataColumn
           Private dcS552_NomeVersUpdateState As DataColumn
           ''' <summary>
           ''' Optional script name of up to 255 characters.
           ''' </summary>
           Private dcS552_NomeScriptAggTab As DataColumn

           Friend Sub New()
               MyBase.New("S552TabVersArc")
               InitClass()
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 3
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Schema-only constructor; columns arrive through the data set's Merge.
           ''' </summary>
           Friend Sub New(ByVal table As DataTable)
               MyBase.New(table.TableName)
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 3
               MyBase.ProgramNs = "Framework"
           End Sub

           Friend Sub InitVars()
               Me.dcPK_NomeTabella = MyBase.Columns("PK_NomeTabella")
               Me.dcS552_NomeDb = MyBase.Columns("S552_NomeDb")
               Me.dcS552_NomeNumeroDb = MyBase.Columns("S552_NomeNumeroDb")
               Me.dcS552_NomeElencoDbArc = MyBase.Columns("S552_NomeElencoDbArc")
               Me.dcS552_NomeVersMajor = MyBase.Columns("S552_NomeVersMajor")
               Me.dcS552_NomeVersMinor = MyBase.Columns("S552_NomeVersMinor")
               Me.dcS552_NomeVersRevision = MyBase.Columns("S552_NomeVersRevision")
               Me.dcS552_NomeVersUpdateDate = MyBase.Columns("S552_NomeVersUpdateDate")
               Me.dcS552_NomeVersUpdateState = MyBase.Columns("S552_NomeVersUpdateState")
               Me.dcS552_NomeScriptAggTab = MyBase.Columns("S552_NomeScriptAggTab")
           End Sub

           ''' <summary>
           ''' Six of the ten columns are required and none has a default, so a new row needs all
           ''' six before it can be added; the True in the UniqueConstraint makes PK_NomeTabella the
           ''' primary key.
           ''' </summary>
           Private Sub InitClass()
               Me.dcPK_NomeTabella = New DataColumn("PK_NomeTabella", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcPK_NomeTabella.MaxLength = 128
               Me.dcPK_NomeTabella.AllowDBNull = False
               MyBase.Columns.Add(Me.dcPK_NomeTabella)
               Me.dcS552_NomeDb = New DataColumn("S552_NomeDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeDb.MaxLength = 128
               Me.dcS552_NomeDb.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS552_NomeDb)
               Me.dcS552_NomeNumeroDb = New DataColumn("S552_NomeNumeroDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeNumeroDb.MaxLength = 128
               MyBase.Columns.Add(Me.dcS552_NomeNumeroDb)
               Me.dcS552_NomeElencoDbArc = New DataColumn("S552_NomeElencoDbArc", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeElencoDbArc.MaxLength = 128
               Me.dcS552_NomeElencoDbArc.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS552_NomeElencoDbArc)
               Me.dcS552_NomeVersMajor = New DataColumn("S552_NomeVersMajor", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeVersMajor.MaxLength = 30
               Me.dcS552_NomeVersMajor.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS552_NomeVersMajor)
               Me.dcS552_NomeVersMinor = New DataColumn("S552_NomeVersMinor", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeVersMinor.MaxLength = 30
               Me.dcS552_NomeVersMinor.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS552_NomeVersMinor)
               Me.dcS552_NomeVersRevision = New DataColumn("S552_NomeVersRevision", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeVersRevision.MaxLength = 30
               Me.dcS552_NomeVersRevision.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS552_NomeVersRevision)
               Me.dcS552_NomeVersUpdateDate = New DataColumn("S552_NomeVersUpdateDate", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeVersUpdateDate.MaxLength = 30
               MyBase.Columns.Add(Me.dcS552_NomeVersUpdateDate)
               Me.dcS552_NomeVersUpdateState = New DataColumn("S552_NomeVersUpdateState", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeVersUpdateState.MaxLength = 30
               MyBase.Columns.Add(Me.dcS552_NomeVersUpdateState)
               Me.dcS552_NomeScriptAggTab = New DataColumn("S552_NomeScriptAggTab", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS552_NomeScriptAggTab.MaxLength = 255
               MyBase.Columns.Add(Me.dcS552_NomeScriptAggTab)

               ' vincoli
               Me.Constraints.Add(New UniqueConstraint("UqcS552TabVersArc", New DataColumn() {Me.dcPK_NomeTabella}, True))

           End Sub

           Public ReadOnly Property PK_NomeTabellaColumn() As DataColumn
               Get
                   Return Me.dcPK_NomeTabella
               End Get
           End Property

           Public ReadOnly Property S552_NomeDbColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeDb
               End Get
           End Property

           Public ReadOnly Property S552_NomeNumeroDbColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeNumeroDb
               End Get
           End Property

           Public ReadOnly Property S552_NomeElencoDbArcColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeElencoDbArc
               End Get
           End Property

           Public ReadOnly Property S552_NomeVersMajorColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeVersMajor
               End Get
           End Property

           Public ReadOnly Property S552_NomeVersMinorColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeVersMinor
               End Get
           End Property

           Public ReadOnly Property S552_NomeVersRevisionColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeVersRevision
               End Get
           End Property

           Public ReadOnly Property S552_NomeVersUpdateDateColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeVersUpdateDate
               End Get
           End Property

           Public ReadOnly Property S552_NomeVersUpdateStateColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeVersUpdateState
               End Get
           End Property

           Public ReadOnly Property S552_NomeScriptAggTabColumn() As DataColumn
               Get
                   Return Me.dcS552_NomeScriptAggTab
               End Get
           End Property


           Public ReadOnly Property Count() As Integer
               Get
                   Return Me.Rows.Count
               End Get
           End Property

           Public Default ReadOnly Property Item(ByVal index As Integer) As S552TabVersArcRow
               Get
                   Return CType(Me.Rows(index), S552TabVersArcRow)
               End Get
           End Property

           Public Overrides Function Clone() As DataTable
               Dim t As S552TabVersArcDataTable = CType(MyBase.Clone, S552TabVersArcDataTable)
               t.InitVars()
               Return t
           End Function

           ''' <summary>
           ''' Detached row with all ten columns DBNull, since no column here has a default.
           ''' </summary>
           Public Function NewS552TabVersArcRow() As S552TabVersArcRow

               Return CType(Me.NewRow, S552TabVersArcRow)
           End Function

           Public Sub RemoveS552TabVersArcRow(ByVal row As S552TabVersArcRow)
               Me.Rows.Remove(row)
           End Sub

           ''' <summary>
           ''' A duplicate PK_NomeTabella throws ConstraintException; with no foreign key, no other
           ''' table is consulted.
           ''' </summary>
           Public Sub AddS552TabVersArcRow(ByVal row As S552TabVersArcRow)
               Me.Rows.Add(row)
           End Sub

           Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
               Return Me.Rows.GetEnumerator()
           End Function

           Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

               Return New S552TabVersArcRow(builder)
           End Function

           Protected Overrides Function GetRowType() As System.Type

               Return GetType(S552TabVersArcRow)
           End Function

           ''' <summary>
           ''' Single-value key lookup; Nothing when the table name is not present.
           ''' </summary>
           Public Function FindByKey(ByVal PK_NomeTabella As System.String) As S552TabVersArcRow
               Return CType(Me.Rows.Find(New Object() {PK_NomeTabella}), S552TabVersArcRow)
           End Function

       End Class

#End Region

#Region "-- S552TabVersArcRow --"
       ''' <summary>
       ''' dichiarazioni delle tabelle e della versione dell archivio
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S552TabVersArcRow
           Inherits DataRow

           Private dtS552TabVersArc As S552TabVersArcDataTable

           Friend Sub New(ByVal rb As DataRowBuilder)
               MyBase.New(rb)
               Me.dtS552TabVersArc = CType(Me.Table, S552TabVersArcDataTable)
           End Sub

           Public Property PK_NomeTabella() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.PK_NomeTabellaColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   ' The key setter has no empty branch: an empty name is stored as an empty
                   ' string, and a longer name keeps its first 128 characters.
                   Me(Me.dtS552TabVersArc.PK_NomeTabellaColumn) = Left(Value, 128)
               End Set
           End Property

           Public Property S552_NomeDb() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeDbColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS552TabVersArc.S552_NomeDbColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeDbColumn) = Left(Value, 128)
                   End If
               End Set
           End Property

           Public Property S552_NomeNumeroDb() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeNumeroDbColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   ' Empty or Nothing stores DBNull, which this nullable column holds, and the
                   ' getter turns it back into an empty string.
                   If Value = "" Then
                       Me(Me.dtS552TabVersArc.S552_NomeNumeroDbColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeNumeroDbColumn) = Left(Value, 128)
                   End If
               End Set
           End Property

           Public Property S552_NomeElencoDbArc() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeElencoDbArcColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS552TabVersArc.S552_NomeElencoDbArcColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeElencoDbArcColumn) = Left(Value, 128)
                   End If
               End Set
           End Property

           Public Property S552_NomeVersMajor() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeVersMajorColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS552TabVersArc.S552_NomeVersMajorColumn) = System.Convert.DBNull
                   Else
                       ' A 35-character major version keeps its first 30 characters.
                       Me(Me.dtS552TabVersArc.S552_NomeVersMajorColumn) = Left(Value, 30)
                   End If
               End Set
           End Property

           Public Property S552_NomeVersMinor() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeVersMinorColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS552TabVersArc.S552_NomeVersMinorColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeVersMinorColumn) = Left(Value, 30)
                   End If
               End Set
           End Property

           Public Property S552_NomeVersRevision() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeVersRevisionColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS552TabVersArc.S552_NomeVersRevisionColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeVersRevisionColumn) = Left(Value, 30)
                   End If
               End Set
           End Property

           Public Property S552_NomeVersUpdateDate() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeVersUpdateDateColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   ' A longer date text keeps bridator first 30 characters.
                   If Value = "" Then
                       ' Empty clears the date to DBNull, which reads back as an empty string.
                       Me(Me.dtS552TabVersArc.S552_NomeVersUpdateDateColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeVersUpdateDateColumn) = Left(Value, 30)
                   End If
               End Set
           End Property

           Public Property S552_NomeVersUpdateState() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeVersUpdateStateColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       ' Empty clears the state to DBNull; a longer state keeps its first 30
                       ' characters.
                       Me(Me.dtS552TabVersArc.S552_NomeVersUpdateStateColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeVersUpdateStateColumn) = Left(Value, 30)
                   End If
               End Set
           End Property

           Public Property S552_NomeScriptAggTab() As String
               Get
                   Try
                       Return CType(Me(Me.dtS552TabVersArc.S552_NomeScriptAggTabColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       ' Empty clears the name to DBNull; a longer name keeps its first 255
                       ' characters.
                       Me(Me.dtS552TabVersArc.S552_NomeScriptAggTabColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS552TabVersArc.S552_NomeScriptAggTabColumn) = Left(Value, 255)
                   End If
               End Set
           End Property

       End Class

#End Region

#Region " S553ComponentiApplicativoDataTable "
       ''' <summary>
       ''' tabella che contiene la lista dei componenti a cui va inviato il comando Update da eseguire durante l'installazione di uno script
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S553ComponentiApplicativoDataTable
           Inherits DataTableBase
           Implements IEnumerable

           ''' <summary>
           ''' Sole primary key column: ordinals 1, 2 and 3 may each appear once in the table.
           ''' </summary>
           Private dcPK_OrdAggiornamento As DataColumn
           ''' <summary>
           ''' Component, class and method names are required text of up to 100, 100 and 50
           ''' characters.
           ''' </summary>
           Private dcS553_Componente As DataColumn
           Private dcS553_Classe As DataColumn
           Private dcS553_Metodo As DataColumn
           ''' <summary>
           ''' Five optional parameters, each at most five characters long.
           ''' </summary>
           Private dcS553_Param1 As DataColumn
           Private dcS553_Param2 As DataColumn
           Private dcS553_Param3 As DataColumn
           Private dcS553_Param4 As DataColumn
           Private dcS553_Param5 As DataColumn

           Friend Sub New()
               MyBase.New("S553ComponentiApplicativo")
               InitClass()
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 4
               MyBase.ProgramNs = "Framework"
           End Sub

           ''' <summary>
           ''' Schema-only constructor; columns arrive through the data set's Merge.
           ''' </summary>
           Friend Sub New(ByVal table As DataTable)
               MyBase.New(table.TableName)
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 4
               MyBase.ProgramNs = "Framework"
           End Sub

           Friend Sub InitVars()
               Me.dcPK_OrdAggiornamento = MyBase.Columns("PK_OrdAggiornamento")
               Me.dcS553_Componente = MyBase.Columns("S553_Componente")
               Me.dcS553_Classe = MyBase.Columns("S553_Classe")
               Me.dcS553_Metodo = MyBase.Columns("S553_Metodo")
               Me.dcS553_Param1 = MyBase.Columns("S553_Param1")
               Me.dcS553_Param2 = MyBase.Columns("S553_Param2")
               Me.dcS553_Param3 = MyBase.Columns("S553_Param3")
               Me.dcS553_Param4 = MyBase.Columns("S553_Param4")
               Me.dcS553_Param5 = MyBase.Columns("S553_Param5")
           End Sub

           ''' <summary>
           ''' Four required columns without defaults and five nullable parameters; the True in the
           ''' UniqueConstraint makes PK_OrdAggiornamento the primary key.
           ''' </summary>
           Private Sub InitClass()
               Me.dcPK_OrdAggiornamento = New DataColumn("PK_OrdAggiornamento", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
               Me.dcPK_OrdAggiornamento.AllowDBNull = False
               MyBase.Columns.Add(Me.dcPK_OrdAggiornamento)
               Me.dcS553_Componente = New DataColumn("S553_Componente", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Componente.MaxLength = 100
               Me.dcS553_Componente.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS553_Componente)
               Me.dcS553_Classe = New DataColumn("S553_Classe", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Classe.MaxLength = 100
               Me.dcS553_Classe.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS553_Classe)
               Me.dcS553_Metodo = New DataColumn("S553_Metodo", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Metodo.MaxLength = 50
               Me.dcS553_Metodo.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS553_Metodo)
               ' MaxLength 5 matches the Left(Value, 5) in the row setters, so values set through
               ' them always fit.
               Me.dcS553_Param1 = New DataColumn("S553_Param1", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Param1.MaxLength = 5
               MyBase.Columns.Add(Me.dcS553_Param1)
               Me.dcS553_Param2 = New DataColumn("S553_Param2", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Param2.MaxLength = 5
               MyBase.Columns.Add(Me.dcS553_Param2)
               Me.dcS553_Param3 = New DataColumn("S553_Param3", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Param3.MaxLength = 5
               MyBase.Columns.Add(Me.dcS553_Param3)
               Me.dcS553_Param4 = New DataColumn("S553_Param4", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Param4.MaxLength = 5
               MyBase.Columns.Add(Me.dcS553_Param4)
               Me.dcS553_Param5 = New DataColumn("S553_Param5", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS553_Param5.MaxLength = 5
               MyBase.Columns.Add(Me.dcS553_Param5)

               ' vincoli
               Me.Constraints.Add(New UniqueConstraint("UqcS553ComponentiApplicativo", New DataColumn() {Me.dcPK_OrdAggiornamento}, True))

           End Sub

           Public ReadOnly Property PK_OrdAggiornamentoColumn() As DataColumn
               Get
                   Return Me.dcPK_OrdAggiornamento
               End Get
           End Property

           Public ReadOnly Property S553_ComponenteColumn() As DataColumn
               Get
                   Return Me.dcS553_Componente
               End Get
           End Property

           Public ReadOnly Property S553_ClasseColumn() As DataColumn
               Get
                   Return Me.dcS553_Classe
               End Get
           End Property

           Public ReadOnly Property S553_MetodoColumn() As DataColumn
               Get
                   Return Me.dcS553_Metodo
               End Get
           End Property

           Public ReadOnly Property S553_Param1Column() As DataColumn
               Get
                   Return Me.dcS553_Param1
               End Get
           End Property

           Public ReadOnly Property S553_Param2Column() As DataColumn
               Get
                   Return Me.dcS553_Param2
               End Get
           End Property

           Public ReadOnly Property S553_Param3Column() As DataColumn
               Get
                   Return Me.dcS553_Param3
               End Get
           End Property

           Public ReadOnly Property S553_Param4Column() As DataColumn
               Get
                   Return Me.dcS553_Param4
               End Get
           End Property

           Public ReadOnly Property S553_Param5Column() As DataColumn
               Get
                   Return Me.dcS553_Param5
               End Get
           End Property


           Public ReadOnly Property Count() As Integer
               Get
                   Return Me.Rows.Count
               End Get
           End Property

           Public Default ReadOnly Property Item(ByVal index As Integer) As S553ComponentiApplicativoRow
               Get
                   Return CType(Me.Rows(index), S553ComponentiApplicativoRow)
               End Get
           End Property

           Public Overrides Function Clone() As DataTable
               Dim t As S553ComponentiApplicativoDataTable = CType(MyBase.Clone, S553ComponentiApplicativoDataTable)
               t.InitVars()
               Return t
           End Function

           Public Function NewS553ComponentiApplicativoRow() As S553ComponentiApplicativoRow

               Return CType(Me.NewRow, S553ComponentiApplicativoRow)
           End Function

           Public Sub RemoveS553ComponentiApplicativoRow(ByVal row As S553ComponentiApplicativoRow)
               Me.Rows.Remove(row)
           End Sub

           ''' <summary>
           ''' A second row with the same PK_OrdAggiornamento throws ConstraintException.
           ''' </summary>
           Public Sub AddS553ComponentiApplicativoRow(ByVal row As S553ComponentiApplicativoRow)
               Me.Rows.Add(row)
           End Sub

           Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
               Return Me.Rows.GetEnumerator()
           End Function

           Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

               Return New S553ComponentiApplicativoRow(builder)
           End Function

           Protected Overrides Function GetRowType() As System.Type

               Return GetType(S553ComponentiApplicativoRow)
           End Function

           ''' <summary>
           ''' FindByKey(2) returns the row with ordinal 2, or Nothing.
           ''' </summary>
           Public Function FindByKey(ByVal PK_OrdAggiornamento As System.Int32) As S553ComponentiApplicativoRow
               Return CType(Me.Rows.Find(New Object() {PK_OrdAggiornamento}), S553ComponentiApplicativoRow)
           End Function

       End Class

#End Region

#Region " S553ComponentiApplicativoRow "
       ''' <summary>
       ''' tabella che contiene la lista dei componenti a cui va inviato il comando Update da eseguire durante l'installazione di uno script
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S553ComponentiApplicativoRow
           Inherits DataRow

           Private dtS553ComponentiApplicativo As S553ComponentiApplicativoDataTable

           Friend Sub New(ByVal rb As DataRowBuilder)
               MyBase.New(rb)
               Me.dtS553ComponentiApplicativo = CType(Me.Table, S553ComponentiApplicativoDataTable)
           End Sub

           Public Property PK_OrdAggiornamento() As Integer
               Get
                   Try
                       ' DBNull reads as 0, so an unset ordinal and ordinal 0 look alike to
                       ' callers.
                       Return CType(Me(Me.dtS553ComponentiApplicativo.PK_OrdAggiornamentoColumn), Integer)
                   Catch e As InvalidCastException
                       Return 0
                   End Try
               End Get
               Set(ByVal Value As Integer)
                   Me(Me.dtS553ComponentiApplicativo.PK_OrdAggiornamentoColumn) = Value
               End Set
           End Property

           Public Property S553_Componente() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_ComponenteColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_ComponenteColumn) = System.Convert.DBNull
                   Else
                       ' A component name longer than 100 characters keeps its first 100.
                       Me(Me.dtS553ComponentiApplicativo.S553_ComponenteColumn) = Left(Value, 100)
                   End If
               End Set
           End Property

           Public Property S553_Classe() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_ClasseColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_ClasseColumn) = System.Convert.DBNull
                   Else
                       Me(Me.dtS553ComponentiApplicativo.S553_ClasseColumn) = Left(Value, 100)
                   End If
               End Set
           End Property

           Public Property S553_Metodo() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_MetodoColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_MetodoColumn) = System.Convert.DBNull
                   Else
                       ' A method name longer than 50 characters keeps its first 50.
                       Me(Me.dtS553ComponentiApplicativo.S553_MetodoColumn) = Left(Value, 50)
                   End If
               End Set
           End Property

           Public Property S553_Param1() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_Param1Column), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_Param1Column) = System.Convert.DBNull
                   Else
                       ' A parameter "ABCDEFG" is stored as "ABCDE"; empty or Nothing stores
                       ' DBNull, which these nullable columns accept.
                       Me(Me.dtS553ComponentiApplicativo.S553_Param1Column) = Left(Value, 5)
                   End If
               End Set
           End Property

           Public Property S553_Param2() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_Param2Column), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_Param2Column) = System.Convert.DBNull
                   Else
                       Me(Me.dtS553ComponentiApplicativo.S553_Param2Column) = Left(Value, 5)
                   End If
               End Set
           End Property

           Public Property S553_Param3() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_Param3Column), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_Param3Column) = System.Convert.DBNull
                   Else
                       Me(Me.dtS553ComponentiApplicativo.S553_Param3Column) = Left(Value, 5)
                   End If
               End Set
           End Property

           Public Property S553_Param4() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_Param4Column), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_Param4Column) = System.Convert.DBNull
                   Else
                       Me(Me.dtS553ComponentiApplicativo.S553_Param4Column) = Left(Value, 5)
                   End If
               End Set
           End Property

           Public Property S553_Param5() As String
               Get
                   Try
                       Return CType(Me(Me.dtS553ComponentiApplicativo.S553_Param5Column), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS553ComponentiApplicativo.S553_Param5Column) = System.Convert.DBNull
                   Else
                       Me(Me.dtS553ComponentiApplicativo.S553_Param5Column) = Left(Value, 5)
                   End If
               End Set
           End Property

	End Class

#End Region

#Region " S554VersioniApplicativoDataTable "
       ''' <summary>
       ''' tabella che contiene il dettaglio delle versioni di un prodotto
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S554VersioniApplicativoDataTable
           Inherits DataTableBase
           Implements IEnumerable

           ''' <summary>
           ''' Version history. PK_Ordine is the key and sets the sequence. Each row pairs a
           ''' version of up to 10 characters with bridator update folder of up to 256.
           ''' </summary>
           Private dcPK_Ordine As DataColumn
           Private dcS554_Versione As DataColumn
           Private dcS554_CartellaUpdate As DataColumn

           Friend Sub New()
               MyBase.New("S554VersioniApplicativo")
               InitClass()
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 5
               MyBase.ProgramNs = "Framework"
           End Sub

           Friend Sub New(ByVal table As DataTable)
               MyBase.New(table.TableName)
               MyBase.NomeDatabase = "ITFRAMEWORKSYS"
               MyBase.Schema = ""
               MyBase.OrdineAggiornamento = 5
               MyBase.ProgramNs = "Framework"
           End Sub

           Friend Sub InitVars()
               Me.dcPK_Ordine = MyBase.Columns("PK_Ordine")
               Me.dcS554_Versione = MyBase.Columns("S554_Versione")
               Me.dcS554_CartellaUpdate = MyBase.Columns("S554_CartellaUpdate")
           End Sub

           ''' <summary>
           ''' All three columns are required and none has a default; the True in the
           ''' UniqueConstraint makes PK_Ordine the primary key.
           ''' </summary>
           Private Sub InitClass()
               Me.dcPK_Ordine = New DataColumn("PK_Ordine", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
               Me.dcPK_Ordine.AllowDBNull = False
               MyBase.Columns.Add(Me.dcPK_Ordine)
               Me.dcS554_Versione = New DataColumn("S554_Versione", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS554_Versione.MaxLength = 10
               Me.dcS554_Versione.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS554_Versione)
               Me.dcS554_CartellaUpdate = New DataColumn("S554_CartellaUpdate", GetType(System.String), Nothing, System.Data.MappingType.Element)
               Me.dcS554_CartellaUpdate.MaxLength = 256
               Me.dcS554_CartellaUpdate.AllowDBNull = False
               MyBase.Columns.Add(Me.dcS554_CartellaUpdate)

               ' vincoli
               Me.Constraints.Add(New UniqueConstraint("UqcS554VersioniApplicativo", New DataColumn() {Me.dcPK_Ordine}, True))

           End Sub

           Public ReadOnly Property PK_OrdineColumn() As DataColumn
               Get
                   Return Me.dcPK_Ordine
               End Get
           End Property

           Public ReadOnly Property S554_VersioneColumn() As DataColumn
               Get
                   Return Me.dcS554_Versione
               End Get
           End Property

           Public ReadOnly Property S554_CartellaUpdateColumn() As DataColumn
               Get
                   Return Me.dcS554_CartellaUpdate
               End Get
           End Property


           Public ReadOnly Property Count() As Integer
               Get
                   Return Me.Rows.Count
               End Get
           End Property

           Public Default ReadOnly Property Item(ByVal index As Integer) As S554VersioniApplicativoRow
               Get
                   Return CType(Me.Rows(index), S554VersioniApplicativoRow)
               End Get
           End Property

           Public Overrides Function Clone() As DataTable
               Dim t As S554VersioniApplicativoDataTable = CType(MyBase.Clone, S554VersioniApplicativoDataTable)
               t.InitVars()
               Return t
           End Function

           ''' <summary>
           ''' Detached row with all three columns DBNull until they are set.
           ''' </summary>
           Public Function NewS554VersioniApplicativoRow() As S554VersioniApplicativoRow

               Return CType(Me.NewRow, S554VersioniApplicativoRow)
           End Function

           Public Sub RemoveS554VersioniApplicativoRow(ByVal row As S554VersioniApplicativoRow)
               Me.Rows.Remove(row)
           End Sub

           Public Sub AddS554VersioniApplicativoRow(ByVal row As S554VersioniApplicativoRow)
               Me.Rows.Add(row)
           End Sub

           Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
               Return Me.Rows.GetEnumerator()
           End Function

           Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow

               Return New S554VersioniApplicativoRow(builder)
           End Function

           Protected Overrides Function GetRowType() As System.Type

               Return GetType(S554VersioniApplicativoRow)
           End Function

           ''' <summary>
           ''' Lookup by PK_Ordine alone; Nothing when no row has that number.
           ''' </summary>
           Public Function FindByKey(ByVal PK_Ordine As System.Int32) As S554VersioniApplicativoRow
               Return CType(Me.Rows.Find(New Object() {PK_Ordine}), S554VersioniApplicativoRow)
           End Function

       End Class

#End Region

#Region " S554VersioniApplicativoRow "
       ''' <summary>
       ''' tabella che contiene il dettaglio delle versioni di un prodotto
       ''' </summary>
       <DebuggerStepThrough()> _
       Public Class S554VersioniApplicativoRow
           Inherits DataRow

           Private dtS554VersioniApplicativo As S554VersioniApplicativoDataTable

           Friend Sub New(ByVal rb As DataRowBuilder)
               MyBase.New(rb)
               Me.dtS554VersioniApplicativo = CType(Me.Table, S554VersioniApplicativoDataTable)
           End Sub

           Public Property PK_Ordine() As Integer
               Get
                   Try
                       ' DBNull reads as 0, so an unset order number reports 0.
                       Return CType(Me(Me.dtS554VersioniApplicativo.PK_OrdineColumn), Integer)
                   Catch e As InvalidCastException
                       Return 0
                   End Try
               End Get
               Set(ByVal Value As Integer)
                   Me(Me.dtS554VersioniApplicativo.PK_OrdineColumn) = Value
               End Set
           End Property

           Public Property S554_Versione() As String
               Get
                   Try
                       Return CType(Me(Me.dtS554VersioniApplicativo.S554_VersioneColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS554VersioniApplicativo.S554_VersioneColumn) = System.Convert.DBNull
                   Else
                       ' A longer version keeps bridator first 10 characters: "1.2.3.4567890" becomes
                       ' "1.2.3.4567".
                       Me(Me.dtS554VersioniApplicativo.S554_VersioneColumn) = Left(Value, 10)
                   End If
               End Set
           End Property

           Public Property S554_CartellaUpdate() As String
               Get
                   Try
                       Return CType(Me(Me.dtS554VersioniApplicativo.S554_CartellaUpdateColumn), String)
                   Catch e As InvalidCastException
                       Return ""
                   End Try
               End Get
               Set(ByVal Value As String)
                   If Value = "" Then
                       Me(Me.dtS554VersioniApplicativo.S554_CartellaUpdateColumn) = System.Convert.DBNull
                   Else
                       ' A folder text longer than 256 characters keeps its first 256.
                       Me(Me.dtS554VersioniApplicativo.S554_CartellaUpdateColumn) = Left(Value, 256)
                   End If
               End Set
           End Property

       End Class

#End Region
#End Region


End Class
