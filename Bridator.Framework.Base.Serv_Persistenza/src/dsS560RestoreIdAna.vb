' Defines a typed DataSet with two tables, one keyed on PK_NumIdAnaOld and the other on
' PK_NumIdIntOld, each pairing an old integer id with a new one plus a boolean flag and a further
' integer id. The outer set creates both tables and caches them in fields, each table caches its
' columns, and each row caches its table and reads and writes values through those cached columns.
' Both the deserialization constructor and Clone end by calling InitVars, so the cached fields
' point at the live tables and columns. The row properties treat 0, or False, and a null value as
' the same thing.
Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' DebuggerStepThrough makes the debugger step over this class rather than into it; Serializable
''' together with the protected constructor lets the set be rebuilt from SerializationInfo.
''' </summary>
<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS560RestoreIdAna
    Inherits DataSetBase

	''' <summary>
	''' Cached table references, set by InitClass or rebound by InitVars; the typed properties
	''' return them as they are, so a field is Nothing when its table is absent.
	''' </summary>
	Private dtS560RestoreIdAna As S560RestoreIdAnaDataTable
	Private dtS563RestoreIdInt As S563RestoreIdIntDataTable

    Public Sub New()
		MyBase.New()
		InitClass()
	End Sub

	''' <summary>
	''' Rebuilds the data set from the "XmlSchema" entry. Each table is added in bridator typed form
	''' before the merge, so the merged rows are created as typed rows.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
		' When the schema string is Nothing, the set is built fresh through InitClass instead.
		If Not (strSchema Is Nothing) Then
			Dim ds As New DataSet()
			' The schema is read into a scratch DataSet, so only its table definitions are used
			' here and no rows.
			ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
			' A table is added only when the schema names it; the table constructor taking a
			' DataTable copies just the name, so its columns arrive through the Merge below.
			If Not (ds.Tables("S560RestoreIdAna") Is Nothing) Then
				MyBase.Tables.Add(New S560RestoreIdAnaDataTable(ds.Tables("S560RestoreIdAna")))
			End If
			If Not (ds.Tables("S563RestoreIdInt") Is Nothing) Then
				MyBase.Tables.Add(New S563RestoreIdIntDataTable(ds.Tables("S563RestoreIdInt")))
			End If
			Me.DataSetName = ds.DataSetName
			Me.EnforceConstraints = ds.EnforceConstraints
			' With MissingSchemaAction.Add, Merge adds the schema's columns into the typed tables
			' already present, matched by name, and adds any other table as a plain DataTable.
			Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
			' The columns exist only after the merge, so the cached table and column fields are
			' bound here and not earlier.
			InitVars()
		Else
			InitClass()
		End If
		' Runs in both branches, after the tables exist.
		GetSerializationData(info, context)
	End Sub

	''' <summary>
	''' Rebinds the cached table fields by name and then each table's column fields; a missing table
	''' leaves its field Nothing and is skipped. The CType throws if a table of that name exists but
	''' is not of the typed class.
	''' </summary>
	Friend Sub InitVars()
		dtS560RestoreIdAna = CType(MyBase.Tables("S560RestoreIdAna"), S560RestoreIdAnaDataTable)
		If Not dtS560RestoreIdAna Is Nothing Then dtS560RestoreIdAna.InitVars()
		dtS563RestoreIdInt = CType(MyBase.Tables("S563RestoreIdInt"), S563RestoreIdIntDataTable)
		If Not dtS563RestoreIdInt Is Nothing Then dtS563RestoreIdInt.InitVars()
	End Sub

	''' <summary>
	''' Fixed schema: each table builds its own columns and key in its parameterless constructor.
	''' </summary>
	Private Sub InitClass()
		Me.DataSetName = "dsS560RestoreIdAna"
		' With constraints on, the unique key on each table's old id rejects a second row with the
		' same old id.
		Me.EnforceConstraints = True
		dtS560RestoreIdAna = New S560RestoreIdAnaDataTable()
		MyBase.Tables.Add(dtS560RestoreIdAna)
		dtS563RestoreIdInt = New S563RestoreIdIntDataTable()
		MyBase.Tables.Add(dtS563RestoreIdInt)
	End Sub

    ''' <summary>
    ''' Returns False so the Tables collection is not reported as needing serialization, since the
    ''' constructors rebuild it.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same as for tables; no relations are defined in this set.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A linear scan for the first table whose runtime type equals objtype exactly, so a subclass
    ''' of objtype does not match; Nothing is returned when no table matches. For example,
    ''' GetType(S563RestoreIdIntDataTable) returns the second table.
    ''' </summary>
    Public Overloads Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
        Dim tblBase As DataTable
        For Each tblBase In Me.Tables
            If Object.Equals(tblBase.GetType(), objtype) Then Return tblBase
        Next
        Return Nothing
    End Function


    Public ReadOnly Property S560RestoreIdAna() As S560RestoreIdAnaDataTable
		Get
			Return dtS560RestoreIdAna
		End Get
	End Property

	Public ReadOnly Property S563RestoreIdInt() As S563RestoreIdIntDataTable
		Get
			Return dtS563RestoreIdInt
		End Get
	End Property

    Public Overrides Function Clone() As DataSet
        ' The base clone copies the schema but not the rows into a new instance of this class;
        ' InitVars then points the copy's cached fields at the copy's own tables.
        Dim cln As dsS560RestoreIdAna = CType(MyBase.Clone, dsS560RestoreIdAna)
        cln.InitVars()
        Return cln
    End Function

	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class S560RestoreIdAnaDataTable
		Inherits DataTableBase
		Implements System.Collections.IEnumerable

		''' <summary>
		''' Cached columns, filled by InitClass on a new table or by InitVars after a merge or
		''' clone; the row properties read through them.
		''' </summary>
		Private dcPK_NumIdAnaOld As DataColumn
		Private dcS560_NumIdAnaNew As DataColumn
		Private dcS560_Transitorio As DataColumn
		Private dcS560_NumIdTransitorio As DataColumn

        ''' <summary>
        ''' Builds the four columns and the key, then sets the base-class settings;
        ''' OrdineAggiornamento is 0 here and 1 on the S563 table.
        ''' </summary>
        Friend Sub New()
			MyBase.New("S560RestoreIdAna")
			InitClass()
			Me.NomeDatabase = "ITFRAMEWORKSYS"
			Me.Schema = ""
			Me.OrdineAggiornamento = 0
			Me.ProgramNs = "Framework"
		End Sub

        ''' <summary>
        ''' Copies only the table name, with no columns; a schema must be merged in and InitVars
        ''' called before the typed members are used.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
			MyBase.New(table.TableName)
			Me.NomeDatabase = "ITFRAMEWORKSYS"
			Me.Schema = ""
			Me.OrdineAggiornamento = 0
			Me.ProgramNs = "Framework"
		End Sub

        ''' <summary>
        ''' Binds by column name. A column absent from the table leaves bridator field as Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_NumIdAnaOld = MyBase.Columns("PK_NumIdAnaOld")
            dcS560_NumIdAnaNew = MyBase.Columns("S560_NumIdAnaNew")
            dcS560_Transitorio = MyBase.Columns("S560_Transitorio")
            dcS560_NumIdTransitorio = MyBase.Columns("S560_NumIdTransitorio")
        End Sub

        Private Sub InitClass()
			' The old id is an Int32 that may not be null, and it becomes the primary key below.
			dcPK_NumIdAnaOld = New DataColumn("PK_NumIdAnaOld", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			dcPK_NumIdAnaOld.AllowDBNull = False
			MyBase.Columns.Add(dcPK_NumIdAnaOld)
			' The new id may be null; the row setter stores 0 as null.
			dcS560_NumIdAnaNew = New DataColumn("S560_NumIdAnaNew", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcS560_NumIdAnaNew)
			dcS560_Transitorio = New DataColumn("S560_Transitorio", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
			' New rows start with False here rather than null.
			dcS560_Transitorio.DefaultValue = False
			MyBase.Columns.Add(dcS560_Transitorio)
			dcS560_NumIdTransitorio = New DataColumn("S560_NumIdTransitorio", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcS560_NumIdTransitorio)
			' The True argument makes this unique constraint the table's primary key, which
			' FindByKey relies on.
			Me.Constraints.Add(New UniqueConstraint("UqcS560RestoreIdAna", New DataColumn() {dcPK_NumIdAnaOld}, True))
		End Sub

        Public ReadOnly Property PK_NumIdAnaOldColumn() As DataColumn
            Get
                Return dcPK_NumIdAnaOld
            End Get
        End Property

        Public ReadOnly Property S560_NumIdAnaNewColumn() As DataColumn
            Get
                Return dcS560_NumIdAnaNew
            End Get
        End Property

        Public ReadOnly Property S560_TransitorioColumn() As DataColumn
            Get
                Return dcS560_Transitorio
            End Get
        End Property

        Public ReadOnly Property S560_NumIdTransitorioColumn() As DataColumn
            Get
                Return dcS560_NumIdTransitorio
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Throws for an index outside 0 to Count-1, as Rows does; the cast works because rows are
        ''' created as S560RestoreIdAnaRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S560RestoreIdAnaRow
            Get
                Return CType(Me.Rows(index), S560RestoreIdAnaRow)
            End Get
        End Property

        ''' <summary>
        ''' For the same reason as the outer Clone, the copy's column fields are rebound to the
        ''' copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As S560RestoreIdAnaDataTable = CType(MyBase.Clone, S560RestoreIdAnaDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row is created detached, with the table's schema and defaults, and joins the table
        ''' only through AddS560RestoreIdAnaRow.
        ''' </summary>
        Public Function NewS560RestoreIdAnaRow() As S560RestoreIdAnaRow
            Return CType(Me.NewRow, S560RestoreIdAnaRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely rather than marking it deleted,
        ''' so no deletion is tracked for it.
        ''' </summary>
        Public Sub RemoveS560RestoreIdAnaRow(ByVal row As S560RestoreIdAnaRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' While constraints are enforced, a row with a null PK_NumIdAnaOld, or one matching an
        ''' existing row's, raises a constraint error.
        ''' </summary>
        Public Sub AddS560RestoreIdAnaRow(ByVal row As S560RestoreIdAnaRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates the underlying rows; each item is a S560RestoreIdAnaRow typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Together with GetRowType, this makes NewRow and loads create S560RestoreIdAnaRow
        ''' objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S560RestoreIdAnaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S560RestoreIdAnaRow)
        End Function

        ''' <summary>
        ''' Looks up by the primary key set in InitClass and returns Nothing when no row has that
        ''' old id.
        ''' </summary>
        Public Function FindByKey(ByVal PK_NumIdAnaOld As Int32) As S560RestoreIdAnaRow
            Return CType(Me.Rows.Find(New Object() {PK_NumIdAnaOld}), S560RestoreIdAnaRow)
        End Function

    End Class


	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class S560RestoreIdAnaRow
		Inherits DataRow

		''' <summary>
		''' Taken from the row's table at construction, so the properties only work once that
		''' table's column fields are bound.
		''' </summary>
		Private dtS560RestoreIdAna As S560RestoreIdAnaDataTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			dtS560RestoreIdAna = CType(Me.Table, S560RestoreIdAnaDataTable)
		End Sub

		Public Property PK_NumIdAnaOld() As Int32
			Get
				' A null value cannot be cast to Int32 and raises InvalidCastException, so a null
				' reads as 0.
				Try
					Return (CType(Me(dtS560RestoreIdAna.PK_NumIdAnaOldColumn), Int32))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Int32)
				' Stored as given, 0 included, because this column may not be null.
				Me(dtS560RestoreIdAna.PK_NumIdAnaOldColumn) = Value
			End Set
		End Property

		Public Property S560_NumIdAnaNew() As Int32
			Get
				Try
					' A null reads as 0 through the catch, and the setter writes 0 as null, so
					' setting 0 stores null and reads back as 0, while setting 7 stores and
					' returns 7.
					Return (CType(Me(dtS560RestoreIdAna.S560_NumIdAnaNewColumn), Int32))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Int32)
				' 0 stands for no value, matching the getter's 0 for null.
				If Value = 0 Then
					Me(dtS560RestoreIdAna.S560_NumIdAnaNewColumn) = System.Convert.DBNull
				Else
					Me(dtS560RestoreIdAna.S560_NumIdAnaNewColumn) = Value
				End If
			End Set
		End Property

		Public Property S560_Transitorio() As Boolean
			Get
				Try
					' A null reads as False; new rows start at False from the column default.
					Return (CType(Me(dtS560RestoreIdAna.S560_TransitorioColumn), Boolean))
				Catch e As InvalidCastException
					Return False
				End Try
			End Get
			Set(ByVal Value As Boolean)
				Me(dtS560RestoreIdAna.S560_TransitorioColumn) = Value
			End Set
		End Property

		Public Property S560_NumIdTransitorio() As Int32
			Get
				Try
					Return (CType(Me(dtS560RestoreIdAna.S560_NumIdTransitorioColumn), Int32))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Int32)
				' The same 0-as-null rule as S560_NumIdAnaNew.
				If Value = 0 Then
					Me(dtS560RestoreIdAna.S560_NumIdTransitorioColumn) = System.Convert.DBNull
				Else
					Me(dtS560RestoreIdAna.S560_NumIdTransitorioColumn) = Value
				End If
			End Set
		End Property

	End Class


	''' <summary>
	''' Laid out like S560RestoreIdAnaDataTable, for the S563 pairs keyed on PK_NumIdIntOld.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class S563RestoreIdIntDataTable
		Inherits DataTableBase
		Implements System.Collections.IEnumerable

		Private dcPK_NumIdIntOld As DataColumn
		Private dcS563_NumIdIntNew As DataColumn
		Private dcS563_Transitorio As DataColumn
		Private dcS563_NumIdTransitorio As DataColumn

        Friend Sub New()
			MyBase.New("S563RestoreIdInt")
			InitClass()
			Me.NomeDatabase = "ITFRAMEWORKSYS"
			Me.Schema = ""
			' 1 here, against 0 on the S560 table.
			Me.OrdineAggiornamento = 1
			Me.ProgramNs = "Framework"
		End Sub

        ''' <summary>
        ''' As in the other table, only the name is copied; the columns come from the merge and
        ''' InitVars binds them.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
			MyBase.New(table.TableName)
			Me.NomeDatabase = "ITFRAMEWORKSYS"
			Me.Schema = ""
			Me.OrdineAggiornamento = 1
			Me.ProgramNs = "Framework"
		End Sub

        ''' <summary>
        ''' Binds by name; a missing column leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_NumIdIntOld = MyBase.Columns("PK_NumIdIntOld")
            dcS563_NumIdIntNew = MyBase.Columns("S563_NumIdIntNew")
            dcS563_Transitorio = MyBase.Columns("S563_Transitorio")
            dcS563_NumIdTransitorio = MyBase.Columns("S563_NumIdTransitorio")
        End Sub

        Private Sub InitClass()
			dcPK_NumIdIntOld = New DataColumn("PK_NumIdIntOld", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			dcPK_NumIdIntOld.AllowDBNull = False
			MyBase.Columns.Add(dcPK_NumIdIntOld)
			dcS563_NumIdIntNew = New DataColumn("S563_NumIdIntNew", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcS563_NumIdIntNew)
			dcS563_Transitorio = New DataColumn("S563_Transitorio", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
			dcS563_Transitorio.DefaultValue = False
			MyBase.Columns.Add(dcS563_Transitorio)
			dcS563_NumIdTransitorio = New DataColumn("S563_NumIdTransitorio", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			MyBase.Columns.Add(dcS563_NumIdTransitorio)
			' Primary key on the old id, used by FindByKey.
			Me.Constraints.Add(New UniqueConstraint("UqcS563RestoreIdInt", New DataColumn() {dcPK_NumIdIntOld}, True))
		End Sub

        Public ReadOnly Property PK_NumIdIntOldColumn() As DataColumn
            Get
                Return dcPK_NumIdIntOld
            End Get
        End Property

        Public ReadOnly Property S563_NumIdIntNewColumn() As DataColumn
            Get
                Return dcS563_NumIdIntNew
            End Get
        End Property

        Public ReadOnly Property S563_TransitorioColumn() As DataColumn
            Get
                Return dcS563_Transitorio
            End Get
        End Property

        Public ReadOnly Property S563_NumIdTransitorioColumn() As DataColumn
            Get
                Return dcS563_NumIdTransitorio
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S563RestoreIdIntRow
            Get
                Return CType(Me.Rows(index), S563RestoreIdIntRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' The cached columns must be rebound on the copy before bridator typed rows are used.
            Dim cln As S563RestoreIdIntDataTable = CType(MyBase.Clone, S563RestoreIdIntDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Detached until passed to AddS563RestoreIdIntRow.
        ''' </summary>
        Public Function NewS563RestoreIdIntRow() As S563RestoreIdIntRow
            Return CType(Me.NewRow, S563RestoreIdIntRow)
        End Function

        Public Sub RemoveS563RestoreIdIntRow(ByVal row As S563RestoreIdIntRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' A duplicate or null PK_NumIdIntOld is rejected while constraints are enforced.
        ''' </summary>
        Public Sub AddS563RestoreIdIntRow(ByVal row As S563RestoreIdIntRow)
            Me.Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S563RestoreIdIntRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S563RestoreIdIntRow)
        End Function

        ''' <summary>
        ''' Returns Nothing when no row has that old id.
        ''' </summary>
        Public Function FindByKey(ByVal PK_NumIdIntOld As Int32) As S563RestoreIdIntRow
            Return CType(Me.Rows.Find(New Object() {PK_NumIdIntOld}), S563RestoreIdIntRow)
        End Function

    End Class


	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class S563RestoreIdIntRow
		Inherits DataRow

		Private dtS563RestoreIdInt As S563RestoreIdIntDataTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			' Cached once; the properties below go through this table's column fields.
			dtS563RestoreIdInt = CType(Me.Table, S563RestoreIdIntDataTable)
		End Sub

		Public Property PK_NumIdIntOld() As Int32
			Get
				Try
					' A null raises InvalidCastException on the cast and reads as 0.
					Return (CType(Me(dtS563RestoreIdInt.PK_NumIdIntOldColumn), Int32))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Int32)
				Me(dtS563RestoreIdInt.PK_NumIdIntOldColumn) = Value
			End Set
		End Property

		Public Property S563_NumIdIntNew() As Int32
			Get
				Try
					Return (CType(Me(dtS563RestoreIdInt.S563_NumIdIntNewColumn), Int32))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Int32)
				' 0 is written as null, and both a null and a loaded 0 read back as 0, so callers
				' cannot tell them apart.
				If Value = 0 Then
					Me(dtS563RestoreIdInt.S563_NumIdIntNewColumn) = System.Convert.DBNull
				Else
					Me(dtS563RestoreIdInt.S563_NumIdIntNewColumn) = Value
				End If
			End Set
		End Property

		Public Property S563_Transitorio() As Boolean
			Get
				Try
					Return (CType(Me(dtS563RestoreIdInt.S563_TransitorioColumn), Boolean))
				Catch e As InvalidCastException
					' A null reads as False.
					Return False
				End Try
			End Get
			Set(ByVal Value As Boolean)
				Me(dtS563RestoreIdInt.S563_TransitorioColumn) = Value
			End Set
		End Property

		Public Property S563_NumIdTransitorio() As Int32
			Get
				Try
					Return (CType(Me(dtS563RestoreIdInt.S563_NumIdTransitorioColumn), Int32))
				Catch e As InvalidCastException
					Return 0
				End Try
			End Get
			Set(ByVal Value As Int32)
				' 0 is stored as null, as for S563_NumIdIntNew.
				If Value = 0 Then
					Me(dtS563RestoreIdInt.S563_NumIdTransitorioColumn) = System.Convert.DBNull
				Else
					Me(dtS563RestoreIdInt.S563_NumIdTransitorioColumn) = Value
				End If
			End Set
		End Property

	End Class


End Class
