' Defines a typed ADO.NET DataSet holding one table, S552TabVersArc, whose ten string columns are
' keyed by PK_NomeTabella. The nested table class builds the column schema and primary key,
' creates typed rows through NewRowFromBuilder, and looks rows up by key. The row class exposes
' each column as a String property that reads DBNull back as "" and stores "" as DBNull, cutting
' values to the column length. The outer DataSet either creates the table on construction or
' rebuilds it from an XML schema string when deserialized. Its InitVars must run after any path
' that replaces the table, so that the cached table and column fields point at the live objects.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Runtime.Serialization

Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Serializable, together with the protected constructor that reads an "XmlSchema" string, lets
''' instances be rebuilt through binary serialization.
''' </summary>
<DebuggerStepThrough(), _
 Serializable()> _
Public Class dsS552TabVersArc
    Inherits DataSetBase

    '********************************************************************************
	<DebuggerStepThrough()> _
	Public Class S552TabVersArcDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

		''' <summary>
		''' Cached column references, so accessors avoid lookup by name. InitClass sets them on a
		''' fresh table, and InitVars sets them after cloning or deserialization.
		''' </summary>
		Private dcPK_NomeTabella As DataColumn
		Private dcS552_NomeDb As DataColumn
        Private dcS552_NomeNumeroDb As DataColumn
        Private dcS552_NomeElencoDbArc As DataColumn
        Private dcS552_NomeVersMajor As DataColumn
        Private dcS552_NomeVersMinor As DataColumn
        Private dcS552_NomeVersRevision As DataColumn
        Private dcS552_NomeVersUpdateDate As DataColumn
        Private dcS552_NomeVersUpdateState As DataColumn
        Private dcS552_NomeScriptAggTab As DataColumn

		''' <summary>
		''' Used for a fresh table: InitClass builds all ten columns and the key before the
		''' inherited settings below are assigned.
		''' </summary>
		Friend Sub New()
            MyBase.New("S552TabVersArc")
			InitClass()
            nomeDatabase = "ITFRAMEWORKSYS"
            schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Used while deserializing: only the name is taken from the schema table and no columns
		''' are created here. They arrive when the DataSet merges the schema, after which InitVars
		''' binds the fields. The inherited settings match the parameterless constructor.
		''' </summary>
		Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            nomeDatabase = "ITFRAMEWORKSYS"
            schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
		End Sub

		''' <summary>
		''' Looks columns up by name, so a column absent from the table leaves its field Nothing,
		''' and any later use of that field fails.
		''' </summary>
		Friend Sub InitVars()
			dcPK_NomeTabella = Columns("PK_NomeTabella")
			dcS552_NomeDb = Columns("S552_NomeDb")
            dcS552_NomeNumeroDb = Columns("S552_NomeNumeroDb")
            dcS552_NomeElencoDbArc = Columns("S552_NomeElencoDbArc")
            dcS552_NomeVersMajor = Columns("S552_NomeVersMajor")
            dcS552_NomeVersMinor = Columns("S552_NomeVersMinor")
            dcS552_NomeVersRevision = Columns("S552_NomeVersRevision")
            dcS552_NomeVersUpdateDate = Columns("S552_NomeVersUpdateDate")
            dcS552_NomeVersUpdateState = Columns("S552_NomeVersUpdateState")
            dcS552_NomeScriptAggTab = Columns("S552_NomeScriptAggTab")
        End Sub

		Private Sub InitClass()
			' Column lengths here match the truncation in the row setters: 128 for names, 30 for
			' the version fields and 255 for the script name. PK_NomeTabella, S552_NomeDb,
			' S552_NomeElencoDbArc and the three version-number columns reject nulls. The update
			' date, update state, script and S552_NomeNumeroDb columns accept them.
			dcPK_NomeTabella = New DataColumn("PK_NomeTabella", GetType(String), Nothing, MappingType.Element)
            dcPK_NomeTabella.MaxLength = 128
			dcPK_NomeTabella.AllowDBNull = False
			Columns.Add(dcPK_NomeTabella)
			dcS552_NomeDb = New DataColumn("S552_NomeDb", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeDb.MaxLength = 128
			dcS552_NomeDb.AllowDBNull = False
            Columns.Add(dcS552_NomeDb)
            dcS552_NomeNumeroDb = New DataColumn("S552_NomeNumeroDb", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeNumeroDb.MaxLength = 128
            Columns.Add(dcS552_NomeNumeroDb)
            dcS552_NomeElencoDbArc = New DataColumn("S552_NomeElencoDbArc", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeElencoDbArc.MaxLength = 128
            dcS552_NomeElencoDbArc.AllowDBNull = False
            Columns.Add(dcS552_NomeElencoDbArc)
            dcS552_NomeVersMajor = New DataColumn("S552_NomeVersMajor", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeVersMajor.MaxLength = 30
            dcS552_NomeVersMajor.AllowDBNull = False
            Columns.Add(dcS552_NomeVersMajor)
            dcS552_NomeVersMinor = New DataColumn("S552_NomeVersMinor", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeVersMinor.MaxLength = 30
            dcS552_NomeVersMinor.AllowDBNull = False
            Columns.Add(dcS552_NomeVersMinor)
            dcS552_NomeVersRevision = New DataColumn("S552_NomeVersRevision", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeVersRevision.MaxLength = 30
            dcS552_NomeVersRevision.AllowDBNull = False
            Columns.Add(dcS552_NomeVersRevision)
            dcS552_NomeVersUpdateDate = New DataColumn("S552_NomeVersUpdateDate", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeVersUpdateDate.MaxLength = 30
            Columns.Add(dcS552_NomeVersUpdateDate)
            dcS552_NomeVersUpdateState = New DataColumn("S552_NomeVersUpdateState", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeVersUpdateState.MaxLength = 30
            Columns.Add(dcS552_NomeVersUpdateState)
            dcS552_NomeScriptAggTab = New DataColumn("S552_NomeScriptAggTab", GetType(String), Nothing, MappingType.Element)
            dcS552_NomeScriptAggTab.MaxLength = 255
            Columns.Add(dcS552_NomeScriptAggTab)
            ' The True argument makes this constraint the table's primary key, which is what lets
            ' FindByKey use Rows.Find. While constraints are enforced, adding a second row with
            ' the same PK_NomeTabella raises a ConstraintException.
            Constraints.Add(New UniqueConstraint("UqcS552TabVersArc", New DataColumn() {dcPK_NomeTabella}, True))

		End Sub

		Public ReadOnly Property PK_NomeTabellaColumn() As DataColumn
			Get
				Return dcPK_NomeTabella
			End Get
		End Property
		Public ReadOnly Property S552_NomeDbColumn() As DataColumn
			Get
				Return dcS552_NomeDb
            End Get
        End Property
        Public ReadOnly Property S552_NomeNumeroDbColumn() As DataColumn
            Get
                Return dcS552_NomeNumeroDb
            End Get
        End Property
        Public ReadOnly Property S552_NomeElencoDbArcColumn() As DataColumn
            Get
                Return dcS552_NomeElencoDbArc
            End Get
        End Property
        Public ReadOnly Property S552_NomeVersMajorColumn() As DataColumn
            Get
                Return dcS552_NomeVersMajor
            End Get
        End Property
        Public ReadOnly Property S552_NomeVersMinorColumn() As DataColumn
            Get
                Return dcS552_NomeVersMinor
            End Get
        End Property
        Public ReadOnly Property S552_NomeVersRevisionColumn() As DataColumn
            Get
                Return dcS552_NomeVersRevision
            End Get
        End Property
        Public ReadOnly Property S552_NomeVersUpdateDateColumn() As DataColumn
            Get
                Return dcS552_NomeVersUpdateDate
            End Get
        End Property
        Public ReadOnly Property S552_NomeVersUpdateStateColumn() As DataColumn
            Get
                Return dcS552_NomeVersUpdateState
            End Get
        End Property
        Public ReadOnly Property S552_NomeScriptAggTabColumn() As DataColumn
            Get
                Return dcS552_NomeScriptAggTab
            End Get
        End Property

		Public ReadOnly Property Count() As Integer
			Get
				Return Rows.Count
			End Get
		End Property
		''' <summary>
		''' Casts the row at the index; an index outside 0 to Count - 1 makes Rows raise an
		''' exception. The cast holds because NewRowFromBuilder creates every row as this type.
		''' </summary>
		Public Default ReadOnly Property Item(ByVal index As Integer) As S552TabVersArcRow
			Get
				Return (CType(Rows(index), S552TabVersArcRow))
			End Get
		End Property

        Public Overrides Function Clone() As DataTable
            Dim cln As S552TabVersArcDataTable = CType(MyBase.Clone, S552TabVersArcDataTable)
            ' The base clone copies only the structure. InitVars rebinds the column fields to the
            ' clone's own columns so that bridator accessors do not use the source's.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The new row is detached: it belongs to no Rows collection until AddS552TabVersArcRow.
        ''' Only when it is added is it checked against the key and the non-null columns.
        ''' </summary>
        Public Function NewS552TabVersArcRow() As S552TabVersArcRow
            Return (CType(NewRow, S552TabVersArcRow))
        End Function

        Public Sub RemoveS552TabVersArcRow(ByVal row As S552TabVersArcRow)
            Rows.Remove(row)
        End Sub

        Public Sub AddS552TabVersArcRow(ByVal row As S552TabVersArcRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates Rows, so For Each over the table yields DataRow objects that can be cast to
        ''' S552TabVersArcRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator
        End Function

		''' <summary>
		''' Called whenever the table makes a row, so every row it holds is an S552TabVersArcRow and
		''' the casts in this file succeed.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
			Return New S552TabVersArcRow(builder)
		End Function

		Protected Overrides Function GetRowType() As System.Type
			Return GetType(S552TabVersArcRow)
		End Function

		''' <summary>
		''' Returns Nothing when no row has that key. Stored keys are cut to 128 characters, so a
		''' search with a longer name finds nothing, even for a row added with that same value. For
		''' example, a 200-character name is stored as its first 128 characters but searched for in
		''' full.
		''' </summary>
		Public Function FindByKey(ByVal PK_NomeTabella As String) As S552TabVersArcRow
			Return CType(Rows.Find(New Object() {PK_NomeTabella}), S552TabVersArcRow)
		End Function

	End Class

	'********************************************************************************
	<DebuggerStepThrough()> _
	Public Class S552TabVersArcRow
		Inherits DataRow

		''' <summary>
		''' Typed parent table, cached once at construction so each property can reach the column
		''' fields without casting Table.
		''' </summary>
		Dim dtS552TabVersArc As S552TabVersArcDataTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)
			dtS552TabVersArc = CType(Table, S552TabVersArcDataTable)
		End Sub

		''' <summary>
		''' Each getter converts the cell to String under Option Strict Off. A DBNull cell cannot
		''' convert and raises InvalidCastException, which the getter turns into "", so callers
		''' cannot tell a null from an empty string. Left also returns "" for Nothing, so a Nothing
		''' key is stored as "".
		''' </summary>
		Public Property PK_NomeTabella() As String
			Get
				Try
					Return Me(dtS552TabVersArc.PK_NomeTabellaColumn)
				Catch e As InvalidCastException
					Return ""
				End Try
			End Get
			Set(ByVal Value As String)
				' Unlike the other setters, the key is never turned into DBNull, because the
				' column does not allow nulls. Left truncates to the column's MaxLength so the
				' assignment does not throw. For example, a 200-character name keeps bridator first 128
				' characters, so two long names sharing that prefix collide on the key.
				Me(dtS552TabVersArc.PK_NomeTabellaColumn) = Left(Value, 128)
			End Set
        End Property
        Public Property S552_NomeDb() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeDbColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Nothing also compares equal to "" in Visual Basic, so both store DBNull. This
                ' column disallows nulls, so an empty value here cannot end up in a row held by
                ' the table.
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeDbColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeDbColumn) = Left(Value, 128)
                End If
            End Set
        End Property
        Public Property S552_NomeNumeroDb() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeNumeroDbColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' This column accepts nulls, so "" round-trips: the setter stores DBNull and the
                ' getter turns it back into "".
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeNumeroDbColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeNumeroDbColumn) = Left(Value, 128)
                End If
            End Set
        End Property
        Public Property S552_NomeElencoDbArc() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeElencoDbArcColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeElencoDbArcColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeElencoDbArcColumn) = Left(Value, 128)
                End If
            End Set
        End Property
        Public Property S552_NomeVersMajor() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeVersMajorColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeVersMajorColumn) = System.Convert.DBNull
                Else
                    ' Truncates to 30, the column's MaxLength. For example, "1" is stored whole,
                    ' while a 40-character value keeps only its first 30 characters.
                    Me(dtS552TabVersArc.S552_NomeVersMajorColumn) = Left(Value, 30)
                End If
            End Set
        End Property
        Public Property S552_NomeVersMinor() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeVersMinorColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeVersMinorColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeVersMinorColumn) = Left(Value, 30)
                End If
            End Set
        End Property
        Public Property S552_NomeVersRevision() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeVersRevisionColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeVersRevisionColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeVersRevisionColumn) = Left(Value, 30)
                End If
            End Set
        End Property
        Public Property S552_NomeVersUpdateDate() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeVersUpdateDateColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeVersUpdateDateColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeVersUpdateDateColumn) = Left(Value, 30)
                End If
            End Set
        End Property
        Public Property S552_NomeVersUpdateState() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeVersUpdateStateColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeVersUpdateStateColumn) = System.Convert.DBNull
                Else
                    Me(dtS552TabVersArc.S552_NomeVersUpdateStateColumn) = Left(Value, 30)
                End If
            End Set
        End Property
        Public Property S552_NomeScriptAggTab() As String
            Get
                Try
                    Return Me(dtS552TabVersArc.S552_NomeScriptAggTabColumn)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS552TabVersArc.S552_NomeScriptAggTabColumn) = System.Convert.DBNull
                Else
                    ' 255 matches the longer MaxLength that InitClass gives the script column.
                    Me(dtS552TabVersArc.S552_NomeScriptAggTabColumn) = Left(Value, 255)
                End If
            End Set
        End Property

	End Class


	''' <summary>
	''' Cached table. InitVars refreshes it from Tables after deserialization or cloning, because
	''' those paths produce a different table object.
	''' </summary>
	Private dtS552TabVersArc As S552TabVersArcDataTable

	''' <summary>
	''' Builds the default schema directly; the serialization constructor below is the other way in.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitClass()
	End Sub

	''' <summary>
	''' Rebuilds the schema from the "XmlSchema" string stored in the serialization info. A
	''' temporary DataSet parses it and the typed table is added under the same name. Merge with
	''' MissingSchemaAction.Add then copies the schema's columns and constraints into that table,
	''' and InitVars binds the fields. Without a schema string, InitClass builds the default schema.
	''' Either way, GetSerializationData then loads the serialized data into the tables now present.
	''' </summary>
	Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
		Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
		If Not (strSchema Is Nothing) Then
			Dim ds As New DataSet()
			ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))

			' Only a table named S552TabVersArc becomes the typed class; any other table in the
			' schema is added by Merge as a plain table.
			If Not (ds.Tables("S552TabVersArc") Is Nothing) Then Tables.Add(New S552TabVersArcDataTable(ds.Tables("S552TabVersArc")))

			Me.DataSetName = ds.DataSetName
			' Taken from the schema so the rebuilt set keeps the sender's constraint setting
			' rather than the default.
			Me.EnforceConstraints = ds.EnforceConstraints
			Me.Merge(ds, False, MissingSchemaAction.Add)
			InitVars()
		Else
			InitClass()
		End If
		MyBase.GetSerializationData(info, context)
	End Sub

	''' <summary>
	''' If no table of that name is present, the field stays Nothing and the S552TabVersArc property
	''' returns Nothing.
	''' </summary>
	Friend Sub InitVars()
		dtS552TabVersArc = CType(Tables("S552TabVersArc"), S552TabVersArcDataTable)
		If Not (dtS552TabVersArc Is Nothing) Then dtS552TabVersArc.InitVars()
	End Sub

	Private Sub InitClass()
		DataSetName = "dsS552TabVersArc"
        ' With constraints enforced, the primary key and non-null rules are checked as rows are
        ' added or changed.
        EnforceConstraints = True
        dtS552TabVersArc = New S552TabVersArcDataTable
		Tables.Add(dtS552TabVersArc)
	End Sub

	''' <summary>
	''' Returning False tells the base DataSet not to serialize the Tables collection as a property.
	''' The table is recreated by InitClass or from the schema string instead.
	''' </summary>
	Protected Overrides Function ShouldSerializeTables() As Boolean
		Return False
	End Function

	''' <summary>
	''' Returning False likewise skips the Relations collection as a serialized property.
	''' </summary>
	Protected Overrides Function ShouldSerializeRelations() As Boolean
		Return False
	End Function

	''' <summary>
	''' Compares exact runtime types, so a subclass of the requested type does not match, and
	''' Nothing is returned when no table matches. In the default schema, only
	''' GetType(S552TabVersArcDataTable) finds a table.
	''' </summary>
	Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
		Dim dt As DataTable
		For Each dt In Tables
			If dt.GetType.Equals(objtype) Then Return CType(dt, DataTableBase)
		Next
		Return Nothing
    End Function

	Public ReadOnly Property S552TabVersArc() As S552TabVersArcDataTable
		Get
			Return dtS552TabVersArc
		End Get
	End Property

	Public Overrides Function Clone() As DataSet
		Dim cln As dsS552TabVersArc = CType(MyBase.Clone, dsS552TabVersArc)
		' Rebinds the table field and bridator column fields to the cloned table.
		cln.InitVars()
		Return cln
	End Function

End Class
