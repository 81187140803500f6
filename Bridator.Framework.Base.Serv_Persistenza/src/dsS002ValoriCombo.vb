''' <summary>
''' Typed data set holding one table of drop-down values. The debugger steps over bridator members, and
''' it can be rebuilt from serialized state by the protected constructor.
''' </summary>
<Serializable(), DebuggerStepThrough()> Public Class dsS002ValoriCombo
	Inherits Serv_DefBase.DataSetBase

#Region " Public Constructor "

	''' <summary>
	''' Builds the default layout through InitClass: the data set name, constraint checking, and one
	''' typed table with five columns and a two-column key.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Me.InitClass()
	End Sub

	''' <summary>
	''' Follows the same steps as the dsS001CampiCombo deserialization constructor. A schema entry
	''' supplies the table, otherwise InitClass builds it, and GetSerializationData runs last so
	''' rows land in an existing schema.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		Dim strSchema As String
		strSchema = CStr(info.GetValue("XmlSchema", GetType(System.String)))
		If Not strSchema Is Nothing Then
			Dim ds As DataSet
			ds = New DataSet
			ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
			' Wrapped only if the schema names "S002ValoriCombo". The table constructor copies
			' just the name, and the Merge below adds the columns.
			If Not ds.Tables("S002ValoriCombo") Is Nothing Then Me.Tables.Add(New S002ValoriComboDataTable(ds.Tables("S002ValoriCombo")))
			Me.DataSetName = ds.DataSetName
			Me.EnforceConstraints = ds.EnforceConstraints
			Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
			' Must follow the merge, since the column fields are found by name.
			Me.InitVars()
		Else
			Me.InitClass()
		End If
		Me.GetSerializationData(info, context)
	End Sub

#End Region

#Region " Private Column Vars "

	''' <summary>
	''' Stays Nothing when a deserialized schema lacked the table, and the S002ValoriCombo property
	''' then returns Nothing.
	''' </summary>
	Private dtS002ValoriCombo As S002ValoriComboDataTable

#End Region

#Region " Public Constraint Vars "

#End Region

	''' <summary>
	''' Rebinds the typed fields after deserialization or Clone; the Nothing check skips column
	''' binding when the table is absent.
	''' </summary>
	Friend Sub InitVars()
		Me.dtS002ValoriCombo = CType(Me.Tables("S002ValoriCombo"), S002ValoriComboDataTable)
		If Not Me.dtS002ValoriCombo Is Nothing Then Me.dtS002ValoriCombo.InitVars()
	End Sub

	Private Sub InitClass()
		Me.DataSetName = "dsS002ValoriCombo"
		' Turns on checking of the two-column unique key as rows are added or changed.
		Me.EnforceConstraints = True

		Me.dtS002ValoriCombo = New S002ValoriComboDataTable()
		Me.Tables.Add(Me.dtS002ValoriCombo)

	End Sub

#Region "ShouldSerialize"

	''' <summary>
	''' Returning False here and below keeps Tables and Relations from being persisted as property
	''' values.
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
	''' Exact runtime-type match; with no match the function ends without a Return and yields
	''' Nothing.
	''' </summary>
	Public Function GetTabellaByType(ByVal objtype As Type) As Serv_DefBase.DataTableBase
		For Each tbl As DataTable In Me.Tables
			If tbl.GetType.Equals(objtype) Then Return CType(tbl, Serv_DefBase.DataTableBase)
		Next
	End Function

#End Region

#Region " Public Table Readonly Property "

	Public ReadOnly Property S002ValoriCombo() As S002ValoriComboDataTable
		Get
			Return Me.dtS002ValoriCombo
		End Get
	End Property

#End Region

	''' <summary>
	''' The base Clone copies the schema only; InitVars then binds the copy's typed field to its own
	''' table.
	''' </summary>
	Public Overrides Function Clone() As System.Data.DataSet
		Dim cln As dsS002ValoriCombo = CType(MyBase.Clone, dsS002ValoriCombo)
		cln.InitVars()
		Return cln
	End Function

#Region " Table Class "

	''' <summary>
	'''Represents the strongly named DataTable class.
	''' </summary>
	<DebuggerStepThrough()> Public Class S002ValoriComboDataTable
		Inherits Serv_DefBase.DataTableBase
		Implements System.Collections.IEnumerable

#Region " Column Vars "
		''' <summary>
		''' Set by InitClass for a new table or by name in InitVars.
		''' </summary>
		Private dcPK_TabCombo As DataColumn
		Private dcPK_Codice As DataColumn
		Private dcS002_Descrizione As DataColumn
		Private dcS002_Ordinamento As DataColumn
		Private dcS002_CodiceDescrizione As DataColumn

#End Region

		Friend Sub New()
			MyBase.New("S002ValoriCombo")
			Me.InitClass()

			NomeDatabase = "ITFRAMEWORKSYS"
			Schema = ""
			OrdineAggiornamento = 0
			ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Copies only the name. The columns come from the data set's Merge, and the fields are
		''' bound by InitVars.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
			MyBase.New(table.TableName)

			NomeDatabase = "ITFRAMEWORKSYS"
			Schema = ""
			OrdineAggiornamento = 0
			ProgramNs = "Framework"
		End Sub

		Friend Sub InitVars()
			Me.dcPK_TabCombo = MyBase.Columns("PK_TabCombo")
			Me.dcPK_Codice = MyBase.Columns("PK_Codice")
			Me.dcS002_Descrizione = MyBase.Columns("S002_Descrizione")
			Me.dcS002_Ordinamento = MyBase.Columns("S002_Ordinamento")
			Me.dcS002_CodiceDescrizione = MyBase.Columns("S002_CodiceDescrizione")
		End Sub

		Private Sub InitClass()

			' Both key columns reject DBNull, which new rows start with, so PK_TabCombo and
			' PK_Codice must be set before the row is added.
			Me.dcPK_TabCombo = New DataColumn("PK_TabCombo", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcPK_TabCombo.MaxLength = 50
				dcPK_TabCombo.AllowDBNull = False
			MyBase.Columns.Add(dcPK_TabCombo)

			Me.dcPK_Codice = New DataColumn("PK_Codice", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcPK_Codice.MaxLength = 10
				dcPK_Codice.AllowDBNull = False
			MyBase.Columns.Add(dcPK_Codice)

			' This and the next two columns are nullable, and their setters store DBNull for "" or
			' 0.
			Me.dcS002_Descrizione = New DataColumn("S002_Descrizione", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcS002_Descrizione.MaxLength = 100
			MyBase.Columns.Add(dcS002_Descrizione)

			' Int32 with no default value, so a new row holds DBNull, which the getter reads as 0.
			Me.dcS002_Ordinamento = New DataColumn("S002_Ordinamento", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcS002_Ordinamento)

			Me.dcS002_CodiceDescrizione = New DataColumn("S002_CodiceDescrizione", GetType(System.String), Nothing, System.Data.MappingType.Element)
				dcS002_CodiceDescrizione.MaxLength = 60
				' Only this column carries the "ColonnaDisplay" extended property, set to True.
				dcS002_CodiceDescrizione.ExtendedProperties.Add("ColonnaDisplay", True)
			MyBase.Columns.Add(dcS002_CodiceDescrizione)

			' True makes the pair the primary key used by FindByKey. Adding "X","1" twice raises a
			' constraint error, while "X","1" and "X","2" can coexist.
			Constraints.Add(New UniqueConstraint("UqcS002ValoriCombo", New DataColumn() {dcPK_TabCombo, dcPK_Codice}, True))

		End Sub

#Region " Column Readonly Property "

		Public ReadOnly Property PK_TabComboColumn() As DataColumn
			Get
				Return Me.dcPK_TabCombo
			End Get
		End Property

		Public ReadOnly Property PK_CodiceColumn() As DataColumn
			Get
				Return Me.dcPK_Codice
			End Get
		End Property

		Public ReadOnly Property S002_DescrizioneColumn() As DataColumn
			Get
				Return Me.dcS002_Descrizione
			End Get
		End Property

		Public ReadOnly Property S002_OrdinamentoColumn() As DataColumn
			Get
				Return Me.dcS002_Ordinamento
			End Get
		End Property

		Public ReadOnly Property S002_CodiceDescrizioneColumn() As DataColumn
			Get
				Return Me.dcS002_CodiceDescrizione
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
		''' The index is zero-based; an index at or past Count raises an error from the row
		''' collection.
		''' </summary>
		Default Public ReadOnly Property Item(ByVal index As Integer) As S002ValoriComboRow
			Get
				Return CType(MyBase.Rows(index), S002ValoriComboRow)
			End Get
		End Property

#End Region

		''' <summary>
		''' InitVars rebinds the copy's column fields to the columns held in its own collection.
		''' </summary>
		Public Overrides Function Clone() As System.Data.DataTable
			Dim cln As S002ValoriComboDataTable = CType(MyBase.Clone, S002ValoriComboDataTable)
			cln.InitVars()
			Return cln
		End Function

		''' <summary>
		''' The cast holds because NewRow builds rows through NewRowFromBuilder. The row stays
		''' detached until AddS002ValoriComboRow.
		''' </summary>
		Public Function NewS002ValoriComboRow() As S002ValoriComboRow
			Return CType(MyBase.NewRow, S002ValoriComboRow)
		End Function

		Public Sub RemoveS002ValoriComboRow(ByVal row As S002ValoriComboRow)
			MyBase.Rows.Remove(row)
		End Sub

		Public Sub AddS002ValoriComboRow(ByVal row As S002ValoriComboRow)
			MyBase.Rows.Add(row)
		End Sub

		Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return MyBase.Rows.GetEnumerator
		End Function

		''' <summary>
		''' Every row the table creates comes through here, which the casts in Item and
		''' NewS002ValoriComboRow rely on.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New S002ValoriComboRow(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(S002ValoriComboRow)
		End Function

		''' <summary>
		''' Pass PK_TabCombo and then PK_Codice; the method returns Nothing with no match. PK_Codice
		''' is stored cut to 10 characters, so a 12-character code searched as given finds nothing.
		''' </summary>
		Public Function FindByKey(ByVal PK_TabCombo As String, ByVal PK_Codice As String) As S002ValoriComboRow
			Return CType(Me.Rows.Find(New Object() {PK_TabCombo, PK_Codice}), S002ValoriComboRow)
		End Function

#End Region

	End Class

#End Region

#Region " Row Class "

	''' <summary>
	'''Represents strongly named DataRow class.
	''' </summary>
	<DebuggerStepThrough()> Public Class S002ValoriComboRow
		Inherits DataRow

		''' <summary>
		''' The owning table, cast once so each property reaches its column directly.
		''' </summary>
		Private dtS002ValoriCombo As S002ValoriComboDataTable

		''' <summary>
		''' Caches the owning table so the accessors reach columns through bridator typed fields.
		''' </summary>
		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			Me.dtS002ValoriCombo = CType(Me.Table, S002ValoriComboDataTable)
		End Sub

		''' <summary>
		''' DBNull reads as "" because the failing cast is caught. The setter truncates to
		''' MaxLength, so a 60-character value keeps bridator first 50 characters.
		''' </summary>
		Public Property PK_TabCombo() As String
			Get
				Try
					Return CType(Me(Me.dtS002ValoriCombo.PK_TabComboColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
					' Left returns "" for Nothing, so assigning Nothing stores "" rather than
					' DBNull.
					Me(Me.dtS002ValoriCombo.PK_TabComboColumn) = Microsoft.VisualBasic.Left(Value, 50)
			End Set
		End Property

		''' <summary>
		''' Same pattern with a 10-character cut. Together with PK_TabCombo it forms the key that
		''' FindByKey searches.
		''' </summary>
		Public Property PK_Codice() As String
			Get
				Try
					Return CType(Me(Me.dtS002ValoriCombo.PK_CodiceColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
					Me(Me.dtS002ValoriCombo.PK_CodiceColumn) = Microsoft.VisualBasic.Left(Value, 10)
			End Set
		End Property

		Public Property S002_Descrizione() As String
			Get
				Try
					Return CType(Me(Me.dtS002ValoriCombo.S002_DescrizioneColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Nothing also equals "" in VB, so both store DBNull. Read back, either gives "",
				' so a cleared value and an unset one match.
				If Value = "" Then
						Me(Me.dtS002ValoriCombo.S002_DescrizioneColumn) = Convert.DBNull
				Else
						Me(Me.dtS002ValoriCombo.S002_DescrizioneColumn) = Microsoft.VisualBasic.Left(Value, 100)
				End If
			End Set
		End Property

		Public Property S002_Ordinamento() As Integer
			Get
				Try
					Return CType(Me(Me.dtS002ValoriCombo.S002_OrdinamentoColumn), System.Int32)
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Integer)
				' Zero is stored as DBNull and DBNull reads as 0, so 0 cannot be told apart from
				' an unset value. Values such as -5 or 7 are stored as given.
				If Value = 0 Then
						Me(Me.dtS002ValoriCombo.S002_OrdinamentoColumn) = Convert.DBNull
				Else
						Me(Me.dtS002ValoriCombo.S002_OrdinamentoColumn) = Value
				End If
			End Set
		End Property

		Public Property S002_CodiceDescrizione() As String
			Get
				Try
					Return CType(Me(Me.dtS002ValoriCombo.S002_CodiceDescrizioneColumn), System.String)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Same empty-to-DBNull rule as S002_Descrizione, with a 60-character cut.
				If Value = "" Then
						Me(Me.dtS002ValoriCombo.S002_CodiceDescrizioneColumn) = Convert.DBNull
				Else
						Me(Me.dtS002ValoriCombo.S002_CodiceDescrizioneColumn) = Microsoft.VisualBasic.Left(Value, 60)
				End If
			End Set
		End Property

	End Class

#End Region

End Class
