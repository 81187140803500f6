''' <summary>
''' Typed data set holding one table that lists which form fields are drop-down lists. The debugger
''' steps over bridator members, and it can be rebuilt from serialized state by the protected
''' constructor.
''' </summary>
<Serializable(), DebuggerStepThrough()> Public Class dsS001CampiCombo
	Inherits Serv_DefBase.DataSetBase

#Region " Public Constructor "

	''' <summary>
	''' Builds the default layout through InitClass: the data set name, constraint checking, and one
	''' typed table whose own InitClass creates six columns and the three-column key.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Me.InitClass()
	End Sub

	''' <summary>
	''' Rebuilds the data set from serialized state. With an "XmlSchema" entry the table and bridator
	''' columns come from that schema; without it the default layout from InitClass is used.
	''' GetSerializationData runs last so the rows land in a schema that already exists.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		Dim strSchema As String
		strSchema = CStr(info.GetValue("XmlSchema", GetType(System.String)))
		If Not strSchema Is Nothing Then
			Dim ds As DataSet
			ds = New DataSet
			ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
			' The typed table is wrapped only when the schema names "S001CampiCombo". Its table
			' constructor copies just the name, so the table starts with no columns.
			If Not ds.Tables("S001CampiCombo") Is Nothing Then Me.Tables.Add(New S001CampiComboDataTable(ds.Tables("S001CampiCombo")))
			Me.DataSetName = ds.DataSetName
			Me.EnforceConstraints = ds.EnforceConstraints
			' Merging with MissingSchemaAction.Add copies the schema's columns and constraints
			' into the table of the same name added above. This is how that typed table gets its
			' columns.
			Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
			' InitVars must follow the merge because it finds the columns by name, and they do not
			' exist before the merge.
			Me.InitVars()
		Else
			Me.InitClass()
		End If
		Me.GetSerializationData(info, context)
	End Sub

#End Region

#Region " Private Column Vars "

	''' <summary>
	''' Set by InitClass or InitVars. It stays Nothing when a deserialized schema had no table of
	''' that name, and the S001CampiCombo property then returns Nothing.
	''' </summary>
	Private dtS001CampiCombo As S001CampiComboDataTable

#End Region

#Region " Public Constraint Vars "

#End Region

	''' <summary>
	''' Rebinds the typed fields after deserialization or Clone, when the tables exist but the
	''' fields do not yet point at them. The Nothing check skips column binding when the table is
	''' absent.
	''' </summary>
	Friend Sub InitVars()
		Me.dtS001CampiCombo = CType(Me.Tables("S001CampiCombo"), S001CampiComboDataTable)
		If Not Me.dtS001CampiCombo Is Nothing Then Me.dtS001CampiCombo.InitVars()
	End Sub

	Private Sub InitClass()
		Me.DataSetName = "dsS001CampiCombo"
		' With constraint checking on, the unique key is checked as rows are added or changed.
		Me.EnforceConstraints = True

		Me.dtS001CampiCombo = New S001CampiComboDataTable()
		Me.Tables.Add(Me.dtS001CampiCombo)

	End Sub

#Region "ShouldSerialize"

	''' <summary>
	''' Returning False here and below keeps the Tables and Relations collections from being
	''' persisted as property values; the constructors build the table themselves.
	''' </summary>
	Protected Overrides Function ShouldSerializeTables() As Boolean
		Return False
	End Function

	Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return False
	End Function

#End Region

#Region "GetTabellaByType"

	''' <summary>
	''' Matches the exact runtime type, so a derived table type does not match. With no match the
	''' loop ends without a Return, and the function yields Nothing.
	''' </summary>
	Public Function GetTabellaByType(ByVal objtype As Type) As Serv_DefBase.DataTableBase
		For Each tbl As DataTable In Me.Tables
			If tbl.GetType.Equals(objtype) Then Return CType(tbl, Serv_DefBase.DataTableBase)
		Next
	End Function

#End Region

#Region " Public Table Readonly Property "

	Public ReadOnly Property S001CampiCombo() As S001CampiComboDataTable
		Get
			Return Me.dtS001CampiCombo
		End Get
	End Property

#End Region

	''' <summary>
	''' The base Clone copies the schema but no rows. InitVars then points the copy's typed field at
	''' the table in the copy's own collection.
	''' </summary>
	Public Overrides Function Clone() As System.Data.DataSet
		Dim cln As dsS001CampiCombo = CType(MyBase.Clone, dsS001CampiCombo)
		cln.InitVars()
		Return cln
	End Function

#Region " Table Class "

	''' <summary>
	'''Represents the strongly named DataTable class.
	''' </summary>
	<DebuggerStepThrough()> Public Class S001CampiComboDataTable
		Inherits Serv_DefBase.DataTableBase
		Implements System.Collections.IEnumerable

#Region " Column Vars "
		''' <summary>
		''' Filled by InitClass for a new table or by InitVars by name; the Column properties below
		''' hand them out.
		''' </summary>
		Private dcPK_SorgDb As DataColumn
		Private dcPK_SorgTbl As DataColumn
		Private dcPK_SorgCampo As DataColumn
		Private dcS001_TabCombo As DataColumn
		Private dcS001_ValorePred As DataColumn
		Private dcS001_ConsNonSel As DataColumn

#End Region

		''' <summary>
		''' The new-table path builds the columns and key here, then sets the same four base-class
		''' values as the constructor below.
		''' </summary>
		Friend Sub New()
			MyBase.New("S001CampiCombo")
			Me.InitClass()

			NomeDatabase = "ITFRAMEWORKSYS"
			Schema = ""
			OrdineAggiornamento = 0
			ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Takes only the name of the given table and adds no columns. The columns arrive through
		''' the data set's Merge, and the fields are bound through InitVars.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			MyBase.New(table.TableName)

			NomeDatabase = "ITFRAMEWORKSYS"
			Schema = ""
			OrdineAggiornamento = 0
			ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Looks columns up by name. A column missing from a deserialized schema leaves bridator field
		''' Nothing.
		''' </summary>
		Friend Sub InitVars()
			Me.dcPK_SorgDb = MyBase.Columns("PK_SorgDb")
			Me.dcPK_SorgTbl = MyBase.Columns("PK_SorgTbl")
			Me.dcPK_SorgCampo = MyBase.Columns("PK_SorgCampo")
			Me.dcS001_TabCombo = MyBase.Columns("S001_TabCombo")
			Me.dcS001_ValorePred = MyBase.Columns("S001_ValorePred")
			Me.dcS001_ConsNonSel = MyBase.Columns("S001_ConsNonSel")
		End Sub

		Private Sub InitClass()

			' The three key columns reject DBNull, and a new row holds DBNull there. All three
			' setters must therefore run before the row is added, or adding it raises an error.
			Me.dcPK_SorgDb = New DataColumn("PK_SorgDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcPK_SorgDb.MaxLength = 15
				dcPK_SorgDb.AllowDBNull = False
			MyBase.Columns.Add(dcPK_SorgDb)

			Me.dcPK_SorgTbl = New DataColumn("PK_SorgTbl", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcPK_SorgTbl.MaxLength = 40
				dcPK_SorgTbl.AllowDBNull = False
			MyBase.Columns.Add(dcPK_SorgTbl)

			Me.dcPK_SorgCampo = New DataColumn("PK_SorgCampo", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcPK_SorgCampo.MaxLength = 40
				dcPK_SorgCampo.AllowDBNull = False
			MyBase.Columns.Add(dcPK_SorgCampo)

			' Also non-null, which is why its setter stores "" instead of DBNull for empty input.
			Me.dcS001_TabCombo = New DataColumn("S001_TabCombo", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcS001_TabCombo.MaxLength = 20
				dcS001_TabCombo.AllowDBNull = False
			MyBase.Columns.Add(dcS001_TabCombo)

			' The only nullable string column; its setter turns empty input into DBNull.
			Me.dcS001_ValorePred = New DataColumn("S001_ValorePred", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcS001_ValorePred.MaxLength = 10
			MyBase.Columns.Add(dcS001_ValorePred)

			Me.dcS001_ConsNonSel = New DataColumn("S001_ConsNonSel", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
				' With this default a new row reads False without ever being set.
				dcS001_ConsNonSel.DefaultValue = False
			MyBase.Columns.Add(dcS001_ConsNonSel)

			' The final True makes these three columns the primary key that FindByKey searches.
			' Adding a second row with the same three values, say "A","B","C" twice, raises a
			' constraint error.
			Constraints.Add(New UniqueConstraint("UqcS001CampiCombo", New DataColumn() {dcPK_SorgDb, dcPK_SorgTbl, dcPK_SorgCampo}, True))

		End Sub

#Region " Column Readonly Property "

		Public ReadOnly Property PK_SorgDbColumn() As DataColumn
			Get
				Return Me.dcPK_SorgDb
			End Get
		End Property

		Public ReadOnly Property PK_SorgTblColumn() As DataColumn
			Get
				Return Me.dcPK_SorgTbl
			End Get
		End Property

		Public ReadOnly Property PK_SorgCampoColumn() As DataColumn
			Get
				Return Me.dcPK_SorgCampo
			End Get
		End Property

		Public ReadOnly Property S001_TabComboColumn() As DataColumn
			Get
				Return Me.dcS001_TabCombo
			End Get
		End Property

		Public ReadOnly Property S001_ValorePredColumn() As DataColumn
			Get
				Return Me.dcS001_ValorePred
			End Get
		End Property

		Public ReadOnly Property S001_ConsNonSelColumn() As DataColumn
			Get
				Return Me.dcS001_ConsNonSel
			End Get
		End Property

#End Region

#Region " Public Methods "

#Region " Indexers "

		Public ReadOnly Property Count() As Integer
			Get
				Return MyBase.Rows.Count
			End Get
		End Property

		''' <summary>
		''' The index is zero-based over Rows; an index at or past Count raises an error from the
		''' row collection.
		''' </summary>
		Default Public ReadOnly Property Item(ByVal index As Integer) As S001CampiComboRow
			Get
				Return CType(MyBase.Rows(index), S001CampiComboRow)
			End Get
		End Property

#End Region

		''' <summary>
		''' InitVars rebinds the copy's column fields to the columns held in the copy's own
		''' collection.
		''' </summary>
		Public Overrides Function Clone() As System.Data.DataTable
			Dim cln As S001CampiComboDataTable = CType(MyBase.Clone, S001CampiComboDataTable)
			cln.InitVars()
			Return cln
		End Function

		''' <summary>
		''' NewRow goes through NewRowFromBuilder, so the cast holds. The row stays detached until
		''' it is passed to AddS001CampiComboRow.
		''' </summary>
		Public Function NewS001CampiComboRow() As S001CampiComboRow
			Return CType(MyBase.NewRow, S001CampiComboRow)
		End Function

		Public Sub RemoveS001CampiComboRow(ByVal row As S001CampiComboRow)
			MyBase.Rows.Remove(row)
		End Sub

		Public Sub AddS001CampiComboRow(ByVal row As S001CampiComboRow)
			MyBase.Rows.Add(row)
		End Sub

		Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return MyBase.Rows.GetEnumerator
		End Function

		''' <summary>
		''' Every row the table creates comes through here, which is what lets Item and
		''' NewS001CampiComboRow cast to the row type.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New S001CampiComboRow(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(S001CampiComboRow)
		End Function

		''' <summary>
		''' Pass the values in key order PK_SorgDb, PK_SorgTbl, PK_SorgCampo; the method returns
		''' Nothing when no row matches. The setters store truncated keys, so searching with an
		''' uncut 20-character PK_SorgDb finds nothing.
		''' </summary>
		Public Function FindByKey(ByVal PK_SorgDb As String, ByVal PK_SorgTbl As String, ByVal PK_SorgCampo As String) As S001CampiComboRow
			Return CType(Me.Rows.Find(New Object() {PK_SorgDb, PK_SorgTbl, PK_SorgCampo}), S001CampiComboRow)
		End Function

#End Region

	End Class

#End Region

#Region " Row Class "

	''' <summary>
	'''Represents strongly named DataRow class.
	''' </summary>
	<DebuggerStepThrough()> Public Class S001CampiComboRow
		Inherits DataRow

		''' <summary>
		''' The owning table, cast once at construction so each property reaches its column without
		''' another cast.
		''' </summary>
		Private dtS001CampiCombo As S001CampiComboDataTable

		''' <summary>
		''' Caches the owning table so every accessor reaches bridator column through the typed field.
		''' </summary>
		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			Me.dtS001CampiCombo = CType(Me.Table, S001CampiComboDataTable)
		End Sub

		''' <summary>
		''' The cast of DBNull throws InvalidCastException, so an unset value reads as "". The
		''' setter cuts the value to MaxLength: a 20-character value is stored as bridator first 15
		''' characters instead of raising an error.
		''' </summary>
		Public Property PK_SorgDb() As String
			Get
				Try
					Return CType(Me(Me.dtS001CampiCombo.PK_SorgDbColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
					' Left returns "" for Nothing, so assigning Nothing stores "" rather than
					' DBNull.
					Me(Me.dtS001CampiCombo.PK_SorgDbColumn) = Microsoft.VisualBasic.Left(Value, 15)
			End Set
		End Property

		''' <summary>
		''' Same pattern as PK_SorgDb, with a 40-character cut.
		''' </summary>
		Public Property PK_SorgTbl() As String
			Get
				Try
					Return CType(Me(Me.dtS001CampiCombo.PK_SorgTblColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
					Me(Me.dtS001CampiCombo.PK_SorgTblColumn) = Microsoft.VisualBasic.Left(Value, 40)
			End Set
		End Property

		Public Property PK_SorgCampo() As String
			Get
				Try
					Return CType(Me(Me.dtS001CampiCombo.PK_SorgCampoColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
					Me(Me.dtS001CampiCombo.PK_SorgCampoColumn) = Microsoft.VisualBasic.Left(Value, 40)
			End Set
		End Property

		Public Property S001_TabCombo() As String
			Get
				Try
					Return CType(Me(Me.dtS001CampiCombo.S001_TabComboColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' A Nothing string equals "" in VB, so Nothing also takes this branch. Both
				' branches store a string because the column rejects DBNull.
				If Value = "" Then
						Me(Me.dtS001CampiCombo.S001_TabComboColumn) = ""
				Else
						Me(Me.dtS001CampiCombo.S001_TabComboColumn) = Microsoft.VisualBasic.Left(Value, 20)
				End If
			End Set
		End Property

		Public Property S001_ValorePred() As String
			Get
				Try
					Return CType(Me(Me.dtS001CampiCombo.S001_ValorePredColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Empty input becomes DBNull, which the getter reads back as "", so an unset value
				' and "" look the same to callers.
				If Value = "" Then
						Me(Me.dtS001CampiCombo.S001_ValorePredColumn) = Convert.DBNull
				Else
						Me(Me.dtS001CampiCombo.S001_ValorePredColumn) = Microsoft.VisualBasic.Left(Value, 10)
				End If
			End Set
		End Property

		Public Property S001_ConsNonSel() As Boolean
			Get
				Try
					' The column defaults to False, so DBNull appears here only if it was written
					' through the indexer; the catch then reads it as False.
					Return CType(Me(Me.dtS001CampiCombo.S001_ConsNonSelColumn), System.Boolean)
				Catch e As InvalidCastException
					Return False
				End Try
			End Get
			Set(ByVal Value As Boolean)
					Me(Me.dtS001CampiCombo.S001_ConsNonSelColumn) = Value
			End Set
		End Property

	End Class

#End Region

End Class
