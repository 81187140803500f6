' Defines a typed DataSet of two tables joined by a four-column key. T516ZoomPers holds one row
' per key. T517ColumnZoomPers holds any number of rows under each T516ZoomPers row, told apart by
' PK_TableName and PK_ColName. A fresh instance builds columns, primary keys, the cascading
' foreign key and the relation in code through InitClass. A deserialized instance rebuilds them
' from an XML schema through Merge, and then InitVars must run so the cached table, column and
' relation fields point at the objects actually in the collections; Clone follows the same rule.
' The row classes read and write through those cached column fields, turning DBNull into type
' defaults on read and some sentinel values back into DBNull on write.
Imports System.Runtime.Serialization
Imports System.Xml
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' The same attribute on each nested class makes the debugger step over the table and row code as
''' well.
''' </summary>
<Serializable(), DebuggerStepThrough()> _
Public Class dsZoomPers
	Inherits DataSetBase

#Region "DataTables"
	''' <summary>
	''' Cached typed tables, set by InitClass or rebound by InitVars, so that callers do not look
	''' tables up by name.
	''' </summary>
	Private dtT516ZoomPers As T516ZoomPersDataTable
	Private dtT517ColumnZoomPers As T517ColumnZoomPersDataTable
#End Region

#Region "DataRelations"
	''' <summary>
	''' Relation from the four T516ZoomPers key columns to the same four columns in
	''' T517ColumnZoomPers; it has the same name as the foreign-key constraint built in InitClass.
	''' </summary>
	Private drlT516ZoomPersT517ColumnZoomPers As DataRelation
#End Region

	''' <summary>
	''' Fresh instance: the whole schema is built in code and no data is loaded.
	''' </summary>
	Public Sub New()
		' Inizializza la Class
		InitClass()
	End Sub

	''' <summary>
	''' Deserialization path. When the stored state carries an XmlSchema string, the schema comes
	''' from that string and the typed tables are created with a name only, so their columns, keys
	''' and relation arrive through Merge. Otherwise the schema is built in code, as in the
	''' parameterless constructor. In both cases the data is read last, once the tables and
	''' constraints exist to receive it.
	''' </summary>
	Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
		Dim S As String

		' Recupera la definizione dello schema
		S = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
		If Not S Is Nothing Then
			' Legge lo schema della DataSet
			Dim DS As New DataSet
			' ReadXmlSchema fills the temporary DataSet with tables, columns, constraints and
			' relations but no rows.
			DS.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(S)))

			' Crea tutte le Tabelle 
			If Not DS.Tables("T516ZoomPers") Is Nothing Then Tables.Add(New T516ZoomPersDataTable(DS.Tables("T516ZoomPers")))
			' The typed tables are added before the Merge so that Merge, which matches tables by
			' name, fills these instances rather than adding plain DataTable objects. A table
			' absent from the schema is skipped.
			If Not DS.Tables("T517ColumnZoomPers") Is Nothing Then Tables.Add(New T517ColumnZoomPersDataTable(DS.Tables("T517ColumnZoomPers")))

			' Imposta le Proprieta' della DataSet
			DataSetName = DS.DataSetName
			' Copied from the schema so that the serialized instance's setting is kept rather than
			' forced to True.
			EnforceConstraints = DS.EnforceConstraints

			' Fonde lo Schema
			Merge(DS, False, System.Data.MissingSchemaAction.Add)

			' Inizializza le Variabili di accesso alle Tabelle
			InitVars()
		Else
			' Inizializza la Class
			InitClass()
		End If

		' Legge i Dati
		GetSerializationData(info, context)
	End Sub

	' ritorna le variabile di accesso alle Tabelle
	Friend Sub InitVars()
		' Each lookup is by table name. If a table is missing, its field stays Nothing and its
		' column fields are not rebound.
		dtT516ZoomPers = CType(Tables("T516ZoomPers"), T516ZoomPersDataTable)
		If Not dtT516ZoomPers Is Nothing Then dtT516ZoomPers.InitVars()
		dtT517ColumnZoomPers = CType(Tables("T517ColumnZoomPers"), T517ColumnZoomPersDataTable)
		If Not dtT517ColumnZoomPers Is Nothing Then dtT517ColumnZoomPers.InitVars()

		' Ricostruisce le Relazioni
		drlT516ZoomPersT517ColumnZoomPers = Relations.Item("T516ZoomPersT517ColumnZoomPers")
	End Sub

	' Inizializza la Class
	Private Sub InitClass()
		' Built before the relation so its delete, update and accept-reject rules are in place
		' when the relation is added.
		Dim CKdrlT516ZoomPersT517ColumnZoomPers As ForeignKeyConstraint

		'Imposta le Proprieta' della DataSet
		DataSetName = "dsZoomPers"
		' With constraints enforced, adding a T517ColumnZoomPers row whose four key values match
		' no T516ZoomPers row fails, so parent rows must be added first.
		EnforceConstraints = True

		' Crea tutte le Tabelle 
		dtT516ZoomPers = New T516ZoomPersDataTable()
		Tables.Add(dtT516ZoomPers)
		' Each table's parameterless constructor creates its columns, so the column properties
		' used by the constraint and relation below are already set.
		dtT517ColumnZoomPers = New T517ColumnZoomPersDataTable()
		Tables.Add(dtT517ColumnZoomPers)

		' Crea tutte le Relazioni
		CKdrlT516ZoomPersT517ColumnZoomPers = New ForeignKeyConstraint( _
		 "T516ZoomPersT517ColumnZoomPers", _
			New DataColumn() {dtT516ZoomPers.PK_IdentificativoZoomColumn, _
							  dtT516ZoomPers.PK_SubCodiceZoomColumn, _
							  dtT516ZoomPers.PK_UserIdColumn, _
							  dtT516ZoomPers.PK_ProgColumn}, _
			New DataColumn() {dtT517ColumnZoomPers.PK_IdentificativoZoomColumn, _
							  dtT517ColumnZoomPers.PK_SubCodiceZoomColumn, _
							  dtT517ColumnZoomPers.PK_UserIdColumn, _
							  dtT517ColumnZoomPers.PK_ProgColumn})
		' The constraint goes on the child table, and its parent columns must already be unique,
		' which the T516ZoomPers primary key ensures. Position matters: the first parent column
		' pairs with the first child column, and so on.
		dtT517ColumnZoomPers.Constraints.Add(CKdrlT516ZoomPersT517ColumnZoomPers)
		' None keeps AcceptChanges and RejectChanges on a window row from being applied to bridator
		' column rows.
		CKdrlT516ZoomPersT517ColumnZoomPers.AcceptRejectRule = AcceptRejectRule.None
		' Deleting a T516ZoomPers row also deletes every T517ColumnZoomPers row that holds the
		' same four key values.
		CKdrlT516ZoomPersT517ColumnZoomPers.DeleteRule = Rule.Cascade
		' Changing any of the four key values on a window row rewrites them on bridator column
		' rows.
		CKdrlT516ZoomPersT517ColumnZoomPers.UpdateRule = Rule.Cascade
		' Uses the same name and the same column arrays, in the same order, as the constraint
		' above. InitVars and both row classes find the relation by this name, so renaming it
		' means changing all those strings together.
		drlT516ZoomPersT517ColumnZoomPers = New DataRelation( _
		  "T516ZoomPersT517ColumnZoomPers", _
			New DataColumn() {dtT516ZoomPers.PK_IdentificativoZoomColumn, _
							  dtT516ZoomPers.PK_SubCodiceZoomColumn, _
							  dtT516ZoomPers.PK_UserIdColumn, _
							  dtT516ZoomPers.PK_ProgColumn}, _
			New DataColumn() {dtT517ColumnZoomPers.PK_IdentificativoZoomColumn, _
							  dtT517ColumnZoomPers.PK_SubCodiceZoomColumn, _
							  dtT517ColumnZoomPers.PK_UserIdColumn, _
							  dtT517ColumnZoomPers.PK_ProgColumn})
		Relations.Add(drlT516ZoomPersT517ColumnZoomPers)
	End Sub

	' Ritorna il flag di Serialize delle Tabelle
	Protected Overrides Function ShouldSerializeTables() As Boolean
		' Returning False tells the base DataSet not to serialize the Tables property, since
		' InitClass or the schema recreates the tables.
		Return False
	End Function

	' Ritorna il flag di Serialize delle Relazioni
	Protected Overrides Function ShouldSerializeRelations() As Boolean
		' Same reasoning as for Tables: the relation is rebuilt rather than serialized.
		Return False
	End Function

	' Ritorna i DataTable in base al tipo
	Public Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
		Dim dt As DataTable

		' Compares exact runtime types, so a subclass of the requested type does not match.
		' Returns the first table that matches, or Nothing. For example,
		' GetType(T517ColumnZoomPersDataTable) returns the T517ColumnZoomPers table.
		For Each dt In Tables
			If dt.GetType.Equals(objtype) Then
				Return CType(dt, DataTableBase)
			End If
		Next
		Return Nothing
	End Function

	''' <summary>
	''' These accessors return the cached fields, so they reflect whatever InitClass or the latest
	''' InitVars bound.
	''' </summary>
	Public ReadOnly Property T516ZoomPers() As T516ZoomPersDataTable
		Get
			Return dtT516ZoomPers
		End Get
	End Property
	Public ReadOnly Property T517ColumnZoomPers() As T517ColumnZoomPersDataTable
		Get
			Return dtT517ColumnZoomPers
		End Get
	End Property

	Public Overrides Function Clone() As System.Data.DataSet
		' The base clone copies the schema into a new instance; InitVars then rebinds that copy's
		' fields by name to its own tables and relation.
		Dim cln As dsZoomPers = CType(MyBase.Clone, dsZoomPers)
		cln.InitVars()
		Return cln
	End Function

	''' <summary>
	''' Typed table for T516ZoomPers: four key columns, a read-only byte-array column, a Date, a
	''' short string, a Boolean and four Integer columns. Rows are reachable by index, by
	''' enumeration and by full key.
	''' </summary>
	<DebuggerStepThrough()> _
	Public Class T516ZoomPersDataTable
		Inherits DataTableBase
		Implements System.Collections.IEnumerable

#Region "Columns Variables"
		''' <summary>
		''' Set by InitClass for a new table, or rebound by name in InitVars for a deserialized or
		''' cloned one.
		''' </summary>
		Private dcPK_IdentificativoZoom As DataColumn
		Private dcPK_SubCodiceZoom As DataColumn
		Private dcPK_UserId As DataColumn
		Private dcPK_Prog As DataColumn
		Private dcT516_UV As DataColumn
		Private dcT516_DUV As DataColumn
		Private dcT516_SUV As DataColumn
		Private dcT516_Default As DataColumn
		Private dcT516_Top As DataColumn
		Private dcT516_Left As DataColumn
		Private dcT516_Width As DataColumn
		Private dcT516_Height As DataColumn
#End Region

		''' <summary>
		''' Builds the columns and the primary key in code.
		''' </summary>
		Friend Sub New()
			MyBase.New("T516ZoomPers")

			' Inizializza la Class
			InitClass()

			' These are base-class properties. This table gets OrdineAggiornamento 1 and its child
			' table gets 2.
			NomeDatabase = "ITFRAMEWORKTAB"
			Schema = ""
			OrdineAggiornamento = 1
			ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Takes only the name of the given table. Columns and key come later through the dataset's
		''' Merge, so the column fields stay Nothing until InitVars runs.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			MyBase.New(table.TableName)

			NomeDatabase = "ITFRAMEWORKTAB"
			Schema = ""
			OrdineAggiornamento = 1
			ProgramNs = "Framework"
		End Sub

		' ritorna le variabile di accesso alle Colonne
		Friend Sub InitVars()
			' Each lookup is by column name and yields Nothing for a name that is not present.
			dcPK_IdentificativoZoom = MyBase.Columns.Item("PK_IdentificativoZoom")
			dcPK_SubCodiceZoom = MyBase.Columns.Item("PK_SubCodiceZoom")
			dcPK_UserId = MyBase.Columns.Item("PK_UserId")
			dcPK_Prog = MyBase.Columns.Item("PK_Prog")
			dcT516_UV = MyBase.Columns.Item("T516_UV")
			dcT516_DUV = MyBase.Columns.Item("T516_DUV")
			dcT516_SUV = MyBase.Columns.Item("T516_SUV")
			dcT516_Default = MyBase.Columns.Item("T516_Default")
			dcT516_Top = MyBase.Columns.Item("T516_Top")
			dcT516_Left = MyBase.Columns.Item("T516_Left")
			dcT516_Width = MyBase.Columns.Item("T516_Width")
			dcT516_Height = MyBase.Columns.Item("T516_Height")
		End Sub

		' Inizializza la Class
		Private Sub InitClass()
			dcPK_IdentificativoZoom = New DataColumn("PK_IdentificativoZoom", GetType(String), Nothing, System.Data.MappingType.Element)
			' The column rejects longer strings; the row setter truncates values to this limit
			' before storing them.
			dcPK_IdentificativoZoom.MaxLength = 40
			dcPK_IdentificativoZoom.AllowDBNull = False
			MyBase.Columns.Add(dcPK_IdentificativoZoom)
			dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, System.Data.MappingType.Element)
			dcPK_SubCodiceZoom.MaxLength = 5
			dcPK_SubCodiceZoom.AllowDBNull = False
			MyBase.Columns.Add(dcPK_SubCodiceZoom)
			dcPK_UserId = New DataColumn("PK_UserId", GetType(Integer), Nothing, System.Data.MappingType.Element)
			dcPK_UserId.AllowDBNull = False
			MyBase.Columns.Add(dcPK_UserId)
			dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, System.Data.MappingType.Element)
			dcPK_Prog.AllowDBNull = False
			MyBase.Columns.Add(dcPK_Prog)
			dcT516_UV = New DataColumn("T516_UV", GetType(System.Byte()), Nothing, System.Data.MappingType.Element)
			' Read-only, so once a row is in the table the column refuses edits to this value.
			dcT516_UV.ReadOnly = True
			MyBase.Columns.Add(dcT516_UV)
			dcT516_DUV = New DataColumn("T516_DUV", GetType(Date), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT516_DUV)
			dcT516_SUV = New DataColumn("T516_SUV", GetType(String), Nothing, System.Data.MappingType.Element)
			dcT516_SUV.MaxLength = 10
			MyBase.Columns.Add(dcT516_SUV)
			dcT516_Default = New DataColumn("T516_Default", GetType(Boolean), Nothing, System.Data.MappingType.Element)
			' New rows start with False instead of DBNull.
			dcT516_Default.DefaultValue = CType(False, Boolean)
			MyBase.Columns.Add(dcT516_Default)
			dcT516_Top = New DataColumn("T516_Top", GetType(Integer), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT516_Top)
			dcT516_Left = New DataColumn("T516_Left", GetType(Integer), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT516_Left)
			dcT516_Width = New DataColumn("T516_Width", GetType(Integer), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT516_Width)
			dcT516_Height = New DataColumn("T516_Height", GetType(Integer), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT516_Height)
			Dim PK As UniqueConstraint
			' The final True makes these four columns the primary key. FindByKey and the dataset's
			' foreign key both depend on it, and a second row with the same four values is
			' rejected.
			PK = New UniqueConstraint("UqcT516ZoomPers", New DataColumn() {dcPK_IdentificativoZoom, dcPK_SubCodiceZoom, dcPK_UserId, dcPK_Prog}, True)
			MyBase.Constraints.Add(PK)

		End Sub

		Public ReadOnly Property PK_IdentificativoZoomColumn() As DataColumn
			Get
				Return dcPK_IdentificativoZoom
			End Get
		End Property
		Public ReadOnly Property PK_SubCodiceZoomColumn() As DataColumn
			Get
				Return dcPK_SubCodiceZoom
			End Get
		End Property
		Public ReadOnly Property PK_UserIdColumn() As DataColumn
			Get
				Return dcPK_UserId
			End Get
		End Property
		Public ReadOnly Property PK_ProgColumn() As DataColumn
			Get
				Return dcPK_Prog
			End Get
		End Property
		Public ReadOnly Property T516_UVColumn() As DataColumn
			Get
				Return dcT516_UV
			End Get
		End Property
		Public ReadOnly Property T516_DUVColumn() As DataColumn
			Get
				Return dcT516_DUV
			End Get
		End Property
		Public ReadOnly Property T516_SUVColumn() As DataColumn
			Get
				Return dcT516_SUV
			End Get
		End Property
		Public ReadOnly Property T516_DefaultColumn() As DataColumn
			Get
				Return dcT516_Default
			End Get
		End Property
		Public ReadOnly Property T516_TopColumn() As DataColumn
			Get
				Return dcT516_Top
			End Get
		End Property
		Public ReadOnly Property T516_LeftColumn() As DataColumn
			Get
				Return dcT516_Left
			End Get
		End Property
		Public ReadOnly Property T516_WidthColumn() As DataColumn
			Get
				Return dcT516_Width
			End Get
		End Property
		Public ReadOnly Property T516_HeightColumn() As DataColumn
			Get
				Return dcT516_Height
			End Get
		End Property

		''' <summary>
		''' Row count, the same as Rows.Count.
		''' </summary>
		Public ReadOnly Property Count() As Integer
			Get
				Return Rows.Count
			End Get
		End Property
		''' <summary>
		''' Casts the row at the index; an out-of-range index throws from the Rows collection.
		''' </summary>
		Public Default ReadOnly Property Item(ByVal index As Integer) As T516ZoomPersRow
			Get
				Return CType(Rows(index), T516ZoomPersRow)
			End Get
		End Property

		Public Overrides Function Clone() As System.Data.DataTable
			' The base clone copies only the schema; InitVars rebinds the column fields to the
			' clone's own columns.
			Dim cln As T516ZoomPersDataTable = CType(MyBase.Clone, T516ZoomPersDataTable)
			cln.InitVars()
			Return cln
		End Function
		''' <summary>
		''' NewRow goes through NewRowFromBuilder, so the cast holds. The row stays detached until
		''' it is passed to AddT516ZoomPersRow.
		''' </summary>
		Public Function NewT516ZoomPersRow() As T516ZoomPersRow
			Return CType(NewRow, T516ZoomPersRow)
		End Function
		''' <summary>
		''' Rows.Remove drops the row entirely rather than leaving it in the Deleted state for a
		''' later update to find.
		''' </summary>
		Public Sub RemoveT516ZoomPersRow(ByVal row As T516ZoomPersRow)
			Rows.Remove(row)
		End Sub
		Public Sub AddT516ZoomPersRow(ByVal row As T516ZoomPersRow)
			Rows.Add(row)
		End Sub
		''' <summary>
		''' Lets For Each run over the table itself, yielding its rows typed as Object.
		''' </summary>
		Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return Rows.GetEnumerator
		End Function
		''' <summary>
		''' NewRow calls this, which is why every row in this table is a T516ZoomPersRow.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New T516ZoomPersRow(builder)
		End Function
		''' <summary>
		''' DataTable uses this type when it builds row arrays, such as those returned by
		''' GetChildRows, which lets typed-array casts elsewhere in this file succeed.
		''' </summary>
		Protected Overrides Function GetRowType() As System.Type
			Return GetType(T516ZoomPersRow)
		End Function

		''' <summary>
		''' Values must follow primary-key order: PK_IdentificativoZoom, PK_SubCodiceZoom,
		''' PK_UserId, PK_Prog. Returns Nothing when no row matches.
		''' </summary>
		Public Function FindByKey(ByVal PK_IdentificativoZoom As String, _
								  ByVal PK_SubCodiceZoom As String,   _
								  ByVal PK_UserId As Integer,         _
								  ByVal PK_Prog As Integer            _
				) As T516ZoomPersRow

			Return CType(Rows.Find(New Object() {PK_IdentificativoZoom, _
												 PK_SubCodiceZoom,      _
												 PK_UserId,             _
												 PK_Prog                _
										 }      ), _
			T516ZoomPersRow   _
		 )
		End Function

	End Class
	''' <summary>
	''' Typed row for T516ZoomPers. Getters turn DBNull into a default value by catching the failed
	''' cast, so a null column and a stored default look the same to callers.
	''' </summary>
	<DebuggerStepThrough()> _
	Public Class T516ZoomPersRow
		Inherits DataRow

		Private dtT516ZoomPers As T516ZoomPersDataTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			' Cached once so that every property reads its column object through the typed table.
			dtT516ZoomPers = CType(Me.Table, T516ZoomPersDataTable)
		End Sub

		Public Property PK_IdentificativoZoom() As String
			Get
				' Casting DBNull to String throws InvalidCastException, which is caught here so
				' that a null reads as an empty string.
				Try
					Return CType(Me(dtT516ZoomPers.PK_IdentificativoZoomColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Left cuts the value to the 40-character limit, so a 45-character value keeps its
				' first 40 characters instead of failing the column's MaxLength check.
				Me(dtT516ZoomPers.PK_IdentificativoZoomColumn) = Left(Value, 40)
			End Set
		End Property
		Public Property PK_SubCodiceZoom() As String
			Get
				Try
					Return CType(Me(dtT516ZoomPers.PK_SubCodiceZoomColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Cut to the column's 5-character limit; for example, a value of 7 characters
				' keeps its first 5.
				Me(dtT516ZoomPers.PK_SubCodiceZoomColumn) = Left(Value, 5)
			End Set
		End Property
		Public Property PK_UserId() As Integer
			Get
				Try
					' DBNull fails the Integer cast and reads as 0.
					Return CType(Me(dtT516ZoomPers.PK_UserIdColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				Me(dtT516ZoomPers.PK_UserIdColumn) = Value
			End Set
		End Property
		Public Property PK_Prog() As Integer
			Get
				Try
					Return CType(Me(dtT516ZoomPers.PK_ProgColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				Me(dtT516ZoomPers.PK_ProgColumn) = Value
			End Set
		End Property
		Public Property T516_UV() As System.Byte()
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_UVColumn), System.Byte())
				Catch e As InvalidCastException
					Return Nothing
				End Try
			End Get
			Set(ByVal Value As System.Byte())
				Me(dtT516ZoomPers.T516_UVColumn) = Value
			End Set
		End Property
		Public Property T516_DUV() As Date
			Get
				Try
					' A null date reads as the zero-tick Date, which is also Date's default value.
					Return CType(Me(dtT516ZoomPers.T516_DUVColumn), Date)
				Catch e As InvalidCastException
					Return New Date(0)
				End Try
			End Get
			Set(ByVal Value As Date)
				' The zero-tick Date means no value. Setting it stores DBNull and reading DBNull
				' returns it, so the pair round-trips.
				If Value = New Date(0) Then
					Me(dtT516ZoomPers.T516_DUVColumn) = DBNull.Value
				Else
					Me(dtT516ZoomPers.T516_DUVColumn) = Value
				End If
			End Set
		End Property
		Public Property T516_SUV() As String
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_SUVColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' In VB, Nothing compares equal to an empty string, so both store DBNull; longer
				' text is cut to 10 characters.
				If Value = "" Then
					Me(dtT516ZoomPers.T516_SUVColumn) = DBNull.Value
				Else
					Me(dtT516ZoomPers.T516_SUVColumn) = Left(Value, 10)
				End If
			End Set
		End Property
		Public Property T516_Default() As Boolean
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_DefaultColumn), Boolean)
				Catch e As InvalidCastException
					Return False
				End Try
			End Get
			Set(ByVal Value As Boolean)
				Me(dtT516ZoomPers.T516_DefaultColumn) = Value
			End Set
		End Property
		Public Property T516_Top() As Integer
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_TopColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' For an Integer, Nothing equals 0, so setting 0 stores DBNull and reading it back
				' gives 0 again. For example, T516_Top = 0 leaves the column null, while T516_Top
				' = 5 stores 5.
				If Value = Nothing Then
					Me(dtT516ZoomPers.T516_TopColumn) = DBNull.Value
				Else
					Me(dtT516ZoomPers.T516_TopColumn) = Value
				End If
			End Set
		End Property
		Public Property T516_Left() As Integer
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_LeftColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' Same rule as T516_Top: 0 is stored as DBNull.
				If Value = Nothing Then
					Me(dtT516ZoomPers.T516_LeftColumn) = DBNull.Value
				Else
					Me(dtT516ZoomPers.T516_LeftColumn) = Value
				End If
			End Set
		End Property
		Public Property T516_Width() As Integer
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_WidthColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' Same rule: 0 is stored as DBNull.
				If Value = Nothing Then
					Me(dtT516ZoomPers.T516_WidthColumn) = DBNull.Value
				Else
					Me(dtT516ZoomPers.T516_WidthColumn) = Value
				End If
			End Set
		End Property
		Public Property T516_Height() As Integer
			Get
				Try
					Return CType(Me(dtT516ZoomPers.T516_HeightColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' Same rule: 0 is stored as DBNull.
				If Value = Nothing Then
					Me(dtT516ZoomPers.T516_HeightColumn) = DBNull.Value
				Else
					Me(dtT516ZoomPers.T516_HeightColumn) = Value
				End If
			End Set
		End Property

		''' <summary>
		''' Finds the relation by name on this row's table and returns the child rows whose four key
		''' values equal this row's, or an empty array when there are none.
		''' </summary>
		Public Function GetT517ColumnZoomPersRows() As T517ColumnZoomPersRow()
			Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("T516ZoomPersT517ColumnZoomPers")), T517ColumnZoomPersRow())
		End Function

	End Class
	''' <summary>
	''' Typed table for T517ColumnZoomPers. Its key is the four T516ZoomPers key columns plus
	''' PK_TableName and PK_ColName, so one T516ZoomPers row can own many rows that differ only in
	''' those two names.
	''' </summary>
	<DebuggerStepThrough()> _
	Public Class T517ColumnZoomPersDataTable
		Inherits DataTableBase
		Implements System.Collections.IEnumerable

#Region "Columns Variables"
		Private dcPK_IdentificativoZoom As DataColumn
		Private dcPK_SubCodiceZoom As DataColumn
		Private dcPK_UserId As DataColumn
		Private dcPK_Prog As DataColumn
		Private dcPK_TableName As DataColumn
		Private dcPK_ColName As DataColumn
		Private dcT517_UV As DataColumn
		Private dcT517_DUV As DataColumn
		Private dcT517_SUV As DataColumn
		Private dcT517_Width As DataColumn
		Private dcT517_VPosition As DataColumn
		Private dcT517_Visible As DataColumn
		''' <summary>
		''' Set by InitClass for a new table, or rebound by name in InitVars after deserialization
		''' or cloning.
		''' </summary>
		Private dcT517_Sort As DataColumn
		Private dcT517_Selection As DataColumn
#End Region

		Friend Sub New()
			MyBase.New("T517ColumnZoomPers")

			' Inizializza la Class
			InitClass()

			NomeDatabase = "ITFRAMEWORKTAB"
			Schema = ""
			' The child table gets OrdineAggiornamento 2, one more than its parent's 1.
			OrdineAggiornamento = 2
			ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Takes only the name; columns and key arrive through the dataset's Merge and are bound by
		''' InitVars.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			MyBase.New(table.TableName)

			NomeDatabase = "ITFRAMEWORKTAB"
			Schema = ""
			OrdineAggiornamento = 2
			ProgramNs = "Framework"
		End Sub

		' ritorna le variabile di accesso alle Colonne
		Friend Sub InitVars()
			' Lookups are by column name; a missing name leaves the field Nothing.
			dcPK_IdentificativoZoom = MyBase.Columns.Item("PK_IdentificativoZoom")
			dcPK_SubCodiceZoom = MyBase.Columns.Item("PK_SubCodiceZoom")
			dcPK_UserId = MyBase.Columns.Item("PK_UserId")
			dcPK_Prog = MyBase.Columns.Item("PK_Prog")
			dcPK_TableName = MyBase.Columns.Item("PK_TableName")
			dcPK_ColName = MyBase.Columns.Item("PK_ColName")
			dcT517_UV = MyBase.Columns.Item("T517_UV")
			dcT517_DUV = MyBase.Columns.Item("T517_DUV")
			dcT517_SUV = MyBase.Columns.Item("T517_SUV")
			dcT517_Width = MyBase.Columns.Item("T517_Width")
			dcT517_VPosition = MyBase.Columns.Item("T517_VPosition")
			dcT517_Visible = MyBase.Columns.Item("T517_Visible")
			dcT517_Sort = MyBase.Columns.Item("T517_Sort")
			dcT517_Selection = MyBase.Columns.Item("T517_Selection")
		End Sub

		' Inizializza la Class
		Private Sub InitClass()
			dcPK_IdentificativoZoom = New DataColumn("PK_IdentificativoZoom", GetType(String), Nothing, System.Data.MappingType.Element)
			dcPK_IdentificativoZoom.MaxLength = 40
			dcPK_IdentificativoZoom.AllowDBNull = False
			MyBase.Columns.Add(dcPK_IdentificativoZoom)
			dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, System.Data.MappingType.Element)
			dcPK_SubCodiceZoom.MaxLength = 5
			dcPK_SubCodiceZoom.AllowDBNull = False
			MyBase.Columns.Add(dcPK_SubCodiceZoom)
			dcPK_UserId = New DataColumn("PK_UserId", GetType(Integer), Nothing, System.Data.MappingType.Element)
			dcPK_UserId.AllowDBNull = False
			MyBase.Columns.Add(dcPK_UserId)
			dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, System.Data.MappingType.Element)
			dcPK_Prog.AllowDBNull = False
			MyBase.Columns.Add(dcPK_Prog)
			dcPK_TableName = New DataColumn("PK_TableName", GetType(String), Nothing, System.Data.MappingType.Element)
			' Same 40-character limit as PK_IdentificativoZoom; the row setter truncates to fit.
			dcPK_TableName.MaxLength = 40
			dcPK_TableName.AllowDBNull = False
			MyBase.Columns.Add(dcPK_TableName)
			dcPK_ColName = New DataColumn("PK_ColName", GetType(String), Nothing, System.Data.MappingType.Element)
			dcPK_ColName.MaxLength = 40
			dcPK_ColName.AllowDBNull = False
			MyBase.Columns.Add(dcPK_ColName)
			dcT517_UV = New DataColumn("T517_UV", GetType(System.Byte()), Nothing, System.Data.MappingType.Element)
			dcT517_UV.ReadOnly = True
			MyBase.Columns.Add(dcT517_UV)
			dcT517_DUV = New DataColumn("T517_DUV", GetType(Date), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT517_DUV)
			dcT517_SUV = New DataColumn("T517_SUV", GetType(String), Nothing, System.Data.MappingType.Element)
			dcT517_SUV.MaxLength = 10
			MyBase.Columns.Add(dcT517_SUV)
			dcT517_Width = New DataColumn("T517_Width", GetType(Integer), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT517_Width)
			dcT517_VPosition = New DataColumn("T517_VPosition", GetType(Integer), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcT517_VPosition)
			dcT517_Visible = New DataColumn("T517_Visible", GetType(Boolean), Nothing, System.Data.MappingType.Element)
			' New rows start with False instead of DBNull.
			dcT517_Visible.DefaultValue = CType(False, Boolean)
			MyBase.Columns.Add(dcT517_Visible)
			dcT517_Sort = New DataColumn("T517_Sort", GetType(String), Nothing, System.Data.MappingType.Element)
			' Holds at most one character; the row setter keeps only the first.
			dcT517_Sort.MaxLength = 1
			MyBase.Columns.Add(dcT517_Sort)
			dcT517_Selection = New DataColumn("T517_Selection", GetType(String), Nothing, System.Data.MappingType.Element)
			dcT517_Selection.MaxLength = 100
			MyBase.Columns.Add(dcT517_Selection)
			Dim PK As UniqueConstraint
			' Six-column primary key. The first four columns also form the foreign key to
			' T516ZoomPers, and FindByKey relies on the whole key.
			PK = New UniqueConstraint("UqcT517ColumnZoomPers", New DataColumn() {dcPK_IdentificativoZoom, dcPK_SubCodiceZoom, dcPK_UserId, dcPK_Prog, dcPK_TableName, dcPK_ColName}, True)
			MyBase.Constraints.Add(PK)

		End Sub

		Public ReadOnly Property PK_IdentificativoZoomColumn() As DataColumn
			Get
				Return dcPK_IdentificativoZoom
			End Get
		End Property
		Public ReadOnly Property PK_SubCodiceZoomColumn() As DataColumn
			Get
				Return dcPK_SubCodiceZoom
			End Get
		End Property
		Public ReadOnly Property PK_UserIdColumn() As DataColumn
			Get
				Return dcPK_UserId
			End Get
		End Property
		Public ReadOnly Property PK_ProgColumn() As DataColumn
			Get
				Return dcPK_Prog
			End Get
		End Property
		Public ReadOnly Property PK_TableNameColumn() As DataColumn
			Get
				Return dcPK_TableName
			End Get
		End Property
		Public ReadOnly Property PK_ColNameColumn() As DataColumn
			Get
				Return dcPK_ColName
			End Get
		End Property
		Public ReadOnly Property T517_UVColumn() As DataColumn
			Get
				Return dcT517_UV
			End Get
		End Property
		Public ReadOnly Property T517_DUVColumn() As DataColumn
			Get
				Return dcT517_DUV
			End Get
		End Property
		Public ReadOnly Property T517_SUVColumn() As DataColumn
			Get
				Return dcT517_SUV
			End Get
		End Property
		Public ReadOnly Property T517_WidthColumn() As DataColumn
			Get
				Return dcT517_Width
			End Get
		End Property
		Public ReadOnly Property T517_VPositionColumn() As DataColumn
			Get
				Return dcT517_VPosition
			End Get
		End Property
		Public ReadOnly Property T517_VisibleColumn() As DataColumn
			Get
				Return dcT517_Visible
			End Get
		End Property
		Public ReadOnly Property T517_SortColumn() As DataColumn
			Get
				Return dcT517_Sort
			End Get
		End Property
		Public ReadOnly Property T517_SelectionColumn() As DataColumn
			Get
				Return dcT517_Selection
			End Get
		End Property

		Public ReadOnly Property Count() As Integer
			Get
				Return Rows.Count
			End Get
		End Property
		''' <summary>
		''' Casts the row at the index; an out-of-range index throws from the Rows collection.
		''' </summary>
		Public Default ReadOnly Property Item(ByVal index As Integer) As T517ColumnZoomPersRow
			Get
				Return CType(Rows(index), T517ColumnZoomPersRow)
			End Get
		End Property

		Public Overrides Function Clone() As System.Data.DataTable
			' InitVars rebinds the column fields to the clone's own columns.
			Dim cln As T517ColumnZoomPersDataTable = CType(MyBase.Clone, T517ColumnZoomPersDataTable)
			cln.InitVars()
			Return cln
		End Function
		''' <summary>
		''' Typed through NewRowFromBuilder. The row stays detached until it is passed to
		''' AddT517ColumnZoomPersRow, which fails if no matching parent exists while constraints are
		''' enforced.
		''' </summary>
		Public Function NewT517ColumnZoomPersRow() As T517ColumnZoomPersRow
			Return CType(NewRow, T517ColumnZoomPersRow)
		End Function
		''' <summary>
		''' Removes the row entirely; no Deleted row remains for a later update.
		''' </summary>
		Public Sub RemoveT517ColumnZoomPersRow(ByVal row As T517ColumnZoomPersRow)
			Rows.Remove(row)
		End Sub
		Public Sub AddT517ColumnZoomPersRow(ByVal row As T517ColumnZoomPersRow)
			Rows.Add(row)
		End Sub
		Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return Rows.GetEnumerator
		End Function
		''' <summary>
		''' NewRow calls this, so every row in this table is a T517ColumnZoomPersRow.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New T517ColumnZoomPersRow(builder)
		End Function
		''' <summary>
		''' Lets the relation's child-row arrays be created with this row type.
		''' </summary>
		Protected Overrides Function GetRowType() As System.Type
			Return GetType(T517ColumnZoomPersRow)
		End Function

		''' <summary>
		''' Values go in primary-key order, ending with PK_TableName and PK_ColName. Returns Nothing
		''' when no row matches.
		''' </summary>
		Public Function FindByKey(ByVal PK_IdentificativoZoom As String, _
								  ByVal PK_SubCodiceZoom As String,   _
								  ByVal PK_UserId As Integer,         _
								  ByVal PK_Prog As Integer,           _
								  ByVal PK_TableName As String,       _
								  ByVal PK_ColName As String          _
				) As T517ColumnZoomPersRow

			Return CType(Rows.Find(New Object() {PK_IdentificativoZoom, _
												 PK_SubCodiceZoom,      _
												 PK_UserId,             _
												 PK_Prog,               _
												 PK_TableName,          _
												 PK_ColName             _
										 }      ), _
			T517ColumnZoomPersRow   _
		 )
		End Function

	End Class
	''' <summary>
	''' Typed row for T517ColumnZoomPers, with the same DBNull-to-default reads and
	''' sentinel-to-DBNull writes as T516ZoomPersRow.
	''' </summary>
	<DebuggerStepThrough()> _
	Public Class T517ColumnZoomPersRow
		Inherits DataRow

		Private dtT517ColumnZoomPers As T517ColumnZoomPersDataTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			' Cached so that properties reach their columns through the typed table.
			dtT517ColumnZoomPers = CType(Me.Table, T517ColumnZoomPersDataTable)
		End Sub

		Public Property PK_IdentificativoZoom() As String
			Get
				Try
					' A null reads as an empty string because the cast failure is caught.
					Return CType(Me(dtT517ColumnZoomPers.PK_IdentificativoZoomColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Cut to 40 characters to fit the column, the same limit the parent's matching
				' column has.
				Me(dtT517ColumnZoomPers.PK_IdentificativoZoomColumn) = Left(Value, 40)
			End Set
		End Property
		Public Property PK_SubCodiceZoom() As String
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.PK_SubCodiceZoomColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				Me(dtT517ColumnZoomPers.PK_SubCodiceZoomColumn) = Left(Value, 5)
			End Set
		End Property
		Public Property PK_UserId() As Integer
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.PK_UserIdColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				Me(dtT517ColumnZoomPers.PK_UserIdColumn) = Value
			End Set
		End Property
		Public Property PK_Prog() As Integer
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.PK_ProgColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				Me(dtT517ColumnZoomPers.PK_ProgColumn) = Value
			End Set
		End Property
		Public Property PK_TableName() As String
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.PK_TableNameColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Cut to the column's 40-character limit.
				Me(dtT517ColumnZoomPers.PK_TableNameColumn) = Left(Value, 40)
			End Set
		End Property
		Public Property PK_ColName() As String
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.PK_ColNameColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Cut to the column's 40-character limit.
				Me(dtT517ColumnZoomPers.PK_ColNameColumn) = Left(Value, 40)
			End Set
		End Property
		Public Property T517_UV() As System.Byte()
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_UVColumn), System.Byte())
				Catch e As InvalidCastException
					Return Nothing
				End Try
			End Get
			Set(ByVal Value As System.Byte())
				Me(dtT517ColumnZoomPers.T517_UVColumn) = Value
			End Set
		End Property
		Public Property T517_DUV() As Date
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_DUVColumn), Date)
				Catch e As InvalidCastException
					Return New Date(0)
				End Try
			End Get
			Set(ByVal Value As Date)
				' The zero-tick Date is stored as DBNull and reads back unchanged.
				If Value = New Date(0) Then
					Me(dtT517ColumnZoomPers.T517_DUVColumn) = DBNull.Value
				Else
					Me(dtT517ColumnZoomPers.T517_DUVColumn) = Value
				End If
			End Set
		End Property
		Public Property T517_SUV() As String
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_SUVColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Nothing and an empty string both store DBNull; other text is cut to 10
				' characters.
				If Value = "" Then
					Me(dtT517ColumnZoomPers.T517_SUVColumn) = DBNull.Value
				Else
					Me(dtT517ColumnZoomPers.T517_SUVColumn) = Left(Value, 10)
				End If
			End Set
		End Property
		Public Property T517_Width() As Integer
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_WidthColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' Setting 0 stores DBNull, since Nothing equals 0 for an Integer; reading the null
				' gives 0.
				If Value = Nothing Then
					Me(dtT517ColumnZoomPers.T517_WidthColumn) = DBNull.Value
				Else
					Me(dtT517ColumnZoomPers.T517_WidthColumn) = Value
				End If
			End Set
		End Property
		Public Property T517_VPosition() As Integer
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_VPositionColumn), Integer)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' Same rule: a position of 0 is stored as DBNull and reads back as 0.
				If Value = Nothing Then
					Me(dtT517ColumnZoomPers.T517_VPositionColumn) = DBNull.Value
				Else
					Me(dtT517ColumnZoomPers.T517_VPositionColumn) = Value
				End If
			End Set
		End Property
		Public Property T517_Visible() As Boolean
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_VisibleColumn), Boolean)
				Catch e As InvalidCastException
					Return False
				End Try
			End Get
			Set(ByVal Value As Boolean)
				Me(dtT517ColumnZoomPers.T517_VisibleColumn) = Value
			End Set
		End Property
		Public Property T517_Sort() As String
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_SortColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Nothing or an empty string stores DBNull; otherwise only the first character is
				' kept, so "abc" is stored as "a".
				If Value = "" Then
					Me(dtT517ColumnZoomPers.T517_SortColumn) = DBNull.Value
				Else
					Me(dtT517ColumnZoomPers.T517_SortColumn) = Left(Value, 1)
				End If
			End Set
		End Property
		Public Property T517_Selection() As String
			Get
				Try
					Return CType(Me(dtT517ColumnZoomPers.T517_SelectionColumn), String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Nothing or an empty string stores DBNull; other text is cut to 100 characters.
				If Value = "" Then
					Me(dtT517ColumnZoomPers.T517_SelectionColumn) = DBNull.Value
				Else
					Me(dtT517ColumnZoomPers.T517_SelectionColumn) = Left(Value, 100)
				End If
			End Set
		End Property

		''' <summary>
		''' Get follows the relation by name to the T516ZoomPers row whose four key values match
		''' this row's, returning Nothing if there is none. Set copies the given parent's four key
		''' values into this row's key columns, so it changes part of this row's primary key.
		''' </summary>
		Public Overloads Property T516ZoomPersRowParent() As T516ZoomPersRow
			Get
				Return CType(Me.GetParentRow(Me.Table.ParentRelations("T516ZoomPersT517ColumnZoomPers")), T516ZoomPersRow)
			End Get
			Set(ByVal Value As T516ZoomPersRow)
				Me.SetParentRow(Value, Me.Table.ParentRelations("T516ZoomPersT517ColumnZoomPers"))
			End Set
		End Property

	End Class

End Class
