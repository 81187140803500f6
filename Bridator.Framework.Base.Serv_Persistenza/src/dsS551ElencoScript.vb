' Holds a typed DataSet with one table of scripts, keyed by database name plus update order, and a
' typed row class whose properties read and write those columns. The layout is either built in
' code by InitClass or, on deserialization, rebuilt from the stored "XmlSchema" string. The
' dataset caches its table, the table caches its columns, and each row caches its table, so Clone
' and deserialization must run InitVars to point those fields at the new objects. Row getters turn
' failed casts, such as reading DBNull, into defaults, while setters truncate strings to the
' column MaxLength and store DBNull for empty or zero values.
Imports System
Imports System.Xml
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports Bridator.Framework.Base.Serv_DefBase

<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS551ElencoScript
	Inherits DataSetBase

	''' <summary>
	''' Set by InitClass or InitVars and handed out by the S551ElencoScript property; it is Nothing
	''' if no table of that name exists.
	''' </summary>
	Private dtS551ElencoScript As S551ElencoScriptDataTable

#Region " Constructors "

	Public Sub New()
	MyBase.New()
		InitClass()
	End Sub

	''' <summary>
	''' Loads the schema string into a temporary DataSet, wraps the matching table in the typed
	''' class, then merges everything else in. With no schema string it falls back to the default
	''' layout. GetSerializationData runs last in both branches.
	''' </summary>
	Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
	Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
		If Not (strSchema Is Nothing) Then
			Dim ds As DataSet = New DataSet
			ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
			If Not (ds.Tables("S551ElencoScript") Is Nothing) Then
				' The wrapping constructor copies only the table name and builds no columns; the
				' columns arrive with the Merge below, which is why InitVars must run after it.
				Me.Tables.Add(New S551ElencoScriptDataTable(ds.Tables("S551ElencoScript")))
            End If
			Me.DataSetName = ds.DataSetName
			Me.EnforceConstraints = ds.EnforceConstraints
			' MissingSchemaAction.Add keeps any tables or columns in the schema that the typed
			' table does not define.
			Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
			Me.InitVars()
		Else
			Me.InitClass()
		End If
		Me.GetSerializationData(info, context)
	End Sub

#End Region

#Region " InitVars, InitClass "

	''' <summary>
	''' Rebinds by name lookup. If a table named "S551ElencoScript" exists but is not the typed
	''' class, the CType throws InvalidCastException.
	''' </summary>
	Friend Sub InitVars()
		Me.dtS551ElencoScript = CType(Tables("S551ElencoScript"), S551ElencoScriptDataTable)
		If (Not (Me.dtS551ElencoScript) Is Nothing) Then
			Me.dtS551ElencoScript.InitVars()
		End If
    End Sub

    ''' <summary>
    ''' Builds a fresh layout with constraints enforced, so the key constraint defined on the table
    ''' is checked on every row add or change.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dsS551ElencoScript"
        Me.EnforceConstraints = True
        Me.dtS551ElencoScript = New S551ElencoScriptDataTable
        Me.Tables.Add(Me.dtS551ElencoScript)
    End Sub

#End Region

#Region " Relation serialization "

    ''' <summary>
    ''' Returning False keeps the Tables collection out of property-based serialization.
    ''' </summary>
    Protected Overloads Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overloads Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

#End Region

#Region " Individua tabella per Oggetto "

    ''' <summary>
    ''' Compares exact runtime types, so passing GetType(S551ElencoScriptDataTable) returns the
    ''' table, but GetType(DataTableBase) returns Nothing because a base type never matches.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        For Each objDati As DataTable In Me.Tables
            If objDati.GetType() Is objtype Then
                Return CType(objDati, DataTableBase)
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region " DataTables "
	Public ReadOnly Property S551ElencoScript() As S551ElencoScriptDataTable
		Get
			Return Me.dtS551ElencoScript
   	End Get
	End Property

#End Region

#Region " Clone "

	''' <summary>
	''' Base Clone copies the schema without the rows; InitVars then rebinds the cached field, which
	''' would otherwise still point at the source's table.
	''' </summary>
	Public Overrides Function Clone() As DataSet
	Dim cln As dsS551ElencoScript = CType(MyBase.Clone(), dsS551ElencoScript)
		cln.InitVars()
		Return cln
    End Function
#End Region

#Region " Nested "

#Region " S551ElencoScriptDataTable "

	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class S551ElencoScriptDataTable
		Inherits DataTableBase
		Implements System.Collections.IEnumerable

			''' <summary>
			''' Cached column references, filled by InitClass when built in code or by InitVars
			''' after a clone or merge.
			''' </summary>
			Private dcPK_NomeDb As DataColumn
			Private dcPK_OrdAggiornamento As DataColumn
			Private dcS551_NomeScript As DataColumn
			Private dcS551_ScriptFramework As DataColumn
			Private dcS551_OverwriteTables As DataColumn
			Private dcS551_TablesName As DataColumn


#Region " Constructors "

		''' <summary>
		''' Builds the columns first, then sets the base-class properties; the table-wrapping
		''' constructor assigns the same values but builds no columns.
		''' </summary>
		Friend Sub New()
			MyBase.New("S551ElencoScript")
			Me.InitClass()
			Me.NomeDatabase = "ITFRAMEWORKSYS"
			Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

#End Region

		''' <summary>
		''' A column missing from the table leaves its field Nothing, and the matching row property
		''' then fails when used.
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
		''' The MaxLength values 128, 255 and 500 match the truncation done by the row setters.
		''' </summary>
		Private Sub InitClass()
			Me.dcPK_NomeDb = New DataColumn("PK_NomeDb", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcPK_NomeDb.MaxLength = 128
			Me.dcPK_NomeDb.AllowDBNull = False
			MyBase.Columns.Add(Me.dcPK_NomeDb)
			Me.dcPK_OrdAggiornamento = New DataColumn("PK_OrdAggiornamento", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			Me.dcPK_OrdAggiornamento.AllowDBNull = False
			MyBase.Columns.Add(Me.dcPK_OrdAggiornamento)
			Me.dcS551_NomeScript = New DataColumn("S551_NomeScript", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS551_NomeScript.MaxLength = 255
			Me.dcS551_NomeScript.AllowDBNull = False
			MyBase.Columns.Add(Me.dcS551_NomeScript)
			Me.dcS551_ScriptFramework = New DataColumn("S551_ScriptFramework", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
			Me.dcS551_ScriptFramework.DefaultValue = False
			MyBase.Columns.Add(Me.dcS551_ScriptFramework)
			Me.dcS551_OverwriteTables = New DataColumn("S551_OverwriteTables", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.dcS551_OverwriteTables)
			Me.dcS551_TablesName = New DataColumn("S551_TablesName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.dcS551_TablesName.MaxLength = 500
			MyBase.Columns.Add(Me.dcS551_TablesName)
			' Passing True makes the name/order pair the primary key, which Rows.Find in FindByKey
			' relies on. Adding a second row with the same pair throws ConstraintException.
			Me.Constraints.Add(New UniqueConstraint("UqcS551ElencoScript", New DataColumn() {Me.dcPK_NomeDb, Me.dcPK_OrdAggiornamento}, True))
        End Sub
#Region " Columns "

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

#End Region


#Region " Count "

		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property

#End Region

#Region " Items "

		''' <summary>
		''' An index outside 0 to Count-1 throws from the Rows collection.
		''' </summary>
		Default Public ReadOnly Property Item(ByVal index As Integer) As S551ElencoScriptRow
			Get
				Return CType(Me.Rows(index), S551ElencoScriptRow)
			End Get
   		End Property

#End Region

#Region " Clone Table"

		''' <summary>
		''' Same rebinding as the dataset Clone: without InitVars the column fields would refer to
		''' the source table's columns.
		''' </summary>
		Public Overrides Function Clone() As DataTable
		Dim cln As S551ElencoScriptDataTable = CType(MyBase.Clone(), S551ElencoScriptDataTable)
			cln.InitVars()
			Return cln
		End Function

#End Region

#Region " NewRow, Add, Remove, GetEnumerator "

		''' <summary>
		''' NewRow goes through NewRowFromBuilder, so the cast holds. The row stays detached until
		''' passed to AddS551ElencoScriptRow.
		''' </summary>
		Public Function NewS551ElencoScriptRow() As S551ElencoScriptRow
			Return CType(MyBase.NewRow(), S551ElencoScriptRow)
		End Function

		Public Sub RemoveS551ElencoScriptRow(ByVal row As S551ElencoScriptRow)
			MyBase.Rows.Remove(row)
		End Sub

		Public Sub AddS551ElencoScriptRow(ByVal row As S551ElencoScriptRow)
			MyBase.Rows.Add(row)
		End Sub

    ''' <summary>
    ''' Yields each row as an object. Callers cast to S551ElencoScriptRow to use the typed
    ''' properties.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return Rows.GetEnumerator()
    End Function

#End Region

#Region " NewRowFromBuilder, RowType "

		''' <summary>
		''' Makes every row created by this table the typed row class.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New S551ElencoScriptRow(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(S551ElencoScriptRow)
		End Function

#End Region
		
#Region " FindByKey "

		''' <summary>
		''' Key values go in constraint order, name then order, and the call returns Nothing when no
		''' row matches.
		''' </summary>
		Public Function FindByKey(ByVal PK_NomeDb As System.String, ByVal PK_OrdAggiornamento As System.Int32) As S551ElencoScriptRow
			Return CType(MyBase.Rows.Find(New Object() {PK_NomeDb, PK_OrdAggiornamento}), S551ElencoScriptRow)
		End Function

#End Region

	End Class

#End Region

#Region " S551ElencoScriptRow "

	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class S551ElencoScriptRow
		Inherits DataRow

		Private dtS551ElencoScript As S551ElencoScriptDataTable

#Region " Constructors "

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			' Caches the owning typed table so each property can use bridator column objects.
			Me.dtS551ElencoScript = CType(Me.Table, S551ElencoScriptDataTable)
        End Sub
#End Region

#Region " Field PK_NomeDb "
		Public Property PK_NomeDb() As System.String
			Get
				Try
					' A new row whose name is still DBNull fails the cast and reads as "".
					Return (CType(Me(Me.dtS551ElencoScript.PK_NomeDbColumn), String))
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set
				' Left cuts longer values, so a 130-character name is stored as its first 128
				' characters.
				Me(Me.dtS551ElencoScript.PK_NomeDbColumn) = Left(value, 128)
			End Set
		End Property

#End Region

#Region " Field PK_OrdAggiornamento "
		Public Property PK_OrdAggiornamento() As System.Int32
			Get
				Try
					' DBNull makes the cast throw InvalidCastException, which is reported as 0. An
					' unset order therefore looks like order 0.
					Return (CType(Me(Me.dtS551ElencoScript.PK_OrdAggiornamentoColumn), Integer))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set
				Me(Me.dtS551ElencoScript.PK_OrdAggiornamentoColumn) = value
			End Set
		End Property

#End Region

#Region " Field S551_NomeScript "
		Public Property S551_NomeScript() As System.String
			Get
				Try
					Return (CType(Me(Me.dtS551ElencoScript.S551_NomeScriptColumn), String))
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set
        ' In VB, Nothing also compares equal to "", so both are stored as DBNull instead of an
        ' empty string.
        If value = "" Then
          Me(Me.dtS551ElencoScript.S551_NomeScriptColumn) = Convert.DBNull
        Else
          Me(Me.dtS551ElencoScript.S551_NomeScriptColumn) = Left(value, 255)
        End If
			End Set
		End Property

#End Region

#Region " Field S551_ScriptFramework "
		Public Property S551_ScriptFramework() As System.Boolean
			Get
				Try
					' DBNull reads as False, matching the column's default of False.
					Return (CType(Me(Me.dtS551ElencoScript.S551_ScriptFrameworkColumn), Boolean))
				Catch e As InvalidCastException
          Return False
				End Try
			End Get
			Set
        Me(Me.dtS551ElencoScript.S551_ScriptFrameworkColumn) = value
			End Set
		End Property

#End Region

#Region " Field S551_OverwriteTables "
		Public Property S551_OverwriteTables() As System.Int32
			Get
				Try
					' Because the setter stores 0 as DBNull and this getter maps DBNull back to 0,
					' setting 0 and reading it back gives 0.
					Return (CType(Me(Me.dtS551ElencoScript.S551_OverwriteTablesColumn), Integer))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set
        ' Zero is stored as DBNull, so in the data it cannot be told apart from a value never set.
        If value = 0 Then
          Me(Me.dtS551ElencoScript.S551_OverwriteTablesColumn) = Convert.DBNull
        Else
          Me(Me.dtS551ElencoScript.S551_OverwriteTablesColumn) = value
        End If
			End Set
		End Property

#End Region

#Region " Field S551_TablesName "
		Public Property S551_TablesName() As System.String
			Get
				Try
					Return (CType(Me(Me.dtS551ElencoScript.S551_TablesNameColumn), String))
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set
        ' Empty or Nothing becomes DBNull; any other value is cut to 500 characters, for example
        ' 600 characters keep the first 500.
        If value = "" Then
          Me(Me.dtS551ElencoScript.S551_TablesNameColumn) = Convert.DBNull
        Else
          Me(Me.dtS551ElencoScript.S551_TablesNameColumn) = Left(value, 500)
        End If
			End Set
		End Property

#End Region

	End Class

#End Region

#End Region

End Class
