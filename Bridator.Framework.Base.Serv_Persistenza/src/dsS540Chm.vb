' Defines a typed DataSet with one table, S540Chm, keyed by the string column PK_Form, together
' with the typed table and row classes that wrap it. The parameterless constructor builds the
' table and its columns in code. The serialization constructor instead rebuilds them from an XML
' schema string and merges that schema in. Either way, dtS540Chm and the table's column fields
' must be filled at the end, because the S540Chm property and every row property read those cached
' references instead of looking columns up by name.
Imports Bridator.Framework.Base.Serv_DefBase
Imports System.Runtime.Serialization
Imports System.IO
Imports System.Xml

''' <summary>
''' Serializable lets the set pass through runtime serialization, which comes back through the
''' protected constructor below. DebuggerStepThrough makes the debugger step over this code.
''' </summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS540Chm
    Inherits DataSetBase

    Private dtS540Chm As S540ChmDataTable

    Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ' serialization constructor
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New()

        ' When the stored schema is Nothing, the set falls back to building its own layout with
        ' InitClass.
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(String))

        If Not strSchema Is Nothing Then
            Dim ds As DataSet = New DataSet()
            ' The schema is parsed into a throwaway DataSet only to learn the table layout and
            ' set-level settings; no rows are read here.
            ds.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))

            ' init contained tables
            If Not ds.Tables("S540Chm") Is Nothing Then
                ' The copying constructor gives the table bridator name only, with no columns or
                ' key. The columns arrive through the Merge below, so InitVars must run after
                ' Merge.
                Tables.Add(New S540ChmDataTable(ds.Tables("S540Chm")))
            End If

            ' Copied from the schema so the rebuilt set matches the serialized one instead of the
            ' InitClass defaults.
            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints

            ' MissingSchemaAction.Add lets Merge create the columns that the name-only table
            ' lacks.
            Merge(ds, False, MissingSchemaAction.Add)

            ' Binds dtS540Chm and the column fields to the merged columns; without it they stay
            ' Nothing and every row property fails.
            InitVars()
        Else
            InitClass()
        End If
        ' Runs last, so that whatever it reads from info lands in tables and columns that already
        ' exist.
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Refreshes the cached table and column references by name. If the set has no S540Chm table,
    ''' the field becomes Nothing and the table step is skipped; a table of another type makes the
    ''' CType throw.
    ''' </summary>
    Friend Sub InitVars()
        dtS540Chm = CType(Tables("S540Chm"), S540ChmDataTable)
        If Not dtS540Chm Is Nothing Then dtS540Chm.InitVars()
    End Sub

    ''' <summary>
    ''' Builds the set from scratch: a fixed name, constraints enforced, and a fresh table whose
    ''' columns and key come from its own InitClass.
    ''' </summary>
    Private Sub InitClass()
        DataSetName = "dsS540Chm"
        EnforceConstraints = True

        dtS540Chm = New S540ChmDataTable()
        Tables.Add(dtS540Chm)
    End Sub

    ''' <summary>
    ''' Returning False keeps DataSet's property serialization from writing the Tables collection,
    ''' since the constructors here rebuild it.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns the first table whose runtime type equals objtype exactly, so neither a base type
    ''' nor a derived type matches. Returns Nothing when no table matches.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
        For Each tab As DataTable In Tables
            If tab.GetType.Equals(objtype) Then
                Return CType(tab, DataTableBase)
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S540Chm() As S540ChmDataTable
        Get
            Return dtS540Chm
        End Get
    End Property

    ''' <summary>
    ''' InitVars makes the clone's cached fields refer to its own table and columns instead of
    ''' leaving them unset or pointing elsewhere.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsS540Chm = CType(MyBase.Clone, dsS540Chm)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The column fields are filled either by InitClass, when the table is built in code, or by
    ''' InitVars, once the columns exist; S540ChmRow reads them through the column properties.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S540ChmDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        Private dcPK_Form As DataColumn
        Private dcS540_Title As DataColumn
        Private dcS540_Aiuto As DataColumn
        Private dcS540_Manuale As DataColumn
        Private dcS540_IstrMin As DataColumn

        ''' <summary>
        ''' Builds the columns and key through InitClass. The DataTable overload below skips
        ''' InitClass and relies on the caller's Merge for bridator columns.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S540Chm")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Only the source table's name is taken; its columns and constraints are not copied here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Each column is looked up by name, and a column missing from the table leaves its field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_Form = Columns("PK_Form")
            dcS540_Title = Columns("S540_Title")
            dcS540_Aiuto = Columns("S540_Aiuto")
            dcS540_Manuale = Columns("S540_Manuale")
            dcS540_IstrMin = Columns("S540_IstrMin")
        End Sub

        ''' <summary>
        ''' PK_Form is required and holds at most 100 characters; S540_Title allows 200 and the
        ''' other three columns 100.
        ''' </summary>
        Private Sub InitClass()
            dcPK_Form = New DataColumn("PK_Form", GetType(String), Nothing, MappingType.Element)
            dcPK_Form.MaxLength = 100
            dcPK_Form.AllowDBNull = False
            Columns.Add(dcPK_Form)
            dcS540_Title = New DataColumn("S540_Title", GetType(String), Nothing, MappingType.Element)
            dcS540_Title.MaxLength = 200
            Columns.Add(dcS540_Title)
            dcS540_Aiuto = New DataColumn("S540_Aiuto", GetType(String), Nothing, MappingType.Element)
            dcS540_Aiuto.MaxLength = 100
            Columns.Add(dcS540_Aiuto)
            dcS540_Manuale = New DataColumn("S540_Manuale", GetType(String), Nothing, MappingType.Element)
            dcS540_Manuale.MaxLength = 100
            Columns.Add(dcS540_Manuale)
            dcS540_IstrMin = New DataColumn("S540_IstrMin", GetType(String), Nothing, MappingType.Element)
            dcS540_IstrMin.MaxLength = 100
            Columns.Add(dcS540_IstrMin)

            ' The final True makes PK_Form the primary key, which FindByKey depends on and which
            ' rejects a second row with the same PK_Form.
            Constraints.Add(New UniqueConstraint("UqcS540Chm", New DataColumn() {dcPK_Form}, True))
        End Sub

        Public ReadOnly Property PK_FormColumn() As DataColumn
            Get
                Return dcPK_Form
            End Get
        End Property

        Public ReadOnly Property S540_TitleColumn() As DataColumn
            Get
                Return dcS540_Title
            End Get
        End Property

        Public ReadOnly Property S540_AiutoColumn() As DataColumn
            Get
                Return dcS540_Aiuto
            End Get
        End Property

        Public ReadOnly Property S540_ManualeColumn() As DataColumn
            Get
                Return dcS540_Manuale
            End Get
        End Property

        Public ReadOnly Property S540_IstrMinColumn() As DataColumn
            Get
                Return dcS540_IstrMin
            End Get
        End Property


        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property


        ''' <summary>
        ''' The index is a position in Rows, from 0 to Count - 1, not a key; FindByKey looks a row
        ''' up by PK_Form.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S540ChmRow
            Get
                Return CType(Rows(index), S540ChmRow)
            End Get
        End Property

        ''' <summary>
        ''' Rebinds the column fields to the copy's columns, as the set's Clone does.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As S540ChmDataTable = CType(MyBase.Clone, S540ChmDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The new row has the table's columns but is not in Rows until AddS540ChmRow is called;
        ''' NewRowFromBuilder is what makes it an S540ChmRow.
        ''' </summary>
        Public Function NewS540ChmRow() As S540ChmRow
            Return CType(Me.NewRow, S540ChmRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it deleted, so no pending deletion
        ''' is kept for it.
        ''' </summary>
        Public Sub RemoveS540ChmRow(ByVal row As S540ChmRow)
            Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The unique key is checked here, so adding a row whose PK_Form is already present throws.
        ''' </summary>
        Public Sub AddS540ChmRow(ByVal row As S540ChmRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Every row this table creates comes through here, which is why the casts to S540ChmRow
        ''' elsewhere succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S540ChmRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S540ChmRow)
        End Function

        ''' <summary>
        ''' Returns Nothing when no row has that PK_Form.
        ''' </summary>
        Public Function FindByKey(ByVal PK_Form As String) As S540ChmRow
            Return CType(Rows.Find(New Object() {PK_Form}), S540ChmRow)
        End Function


    End Class

    ''' <summary>
    ''' Each getter turns a null cell into an empty string instead of throwing, and each setter cuts
    ''' the value to the column's MaxLength.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S540ChmRow
        Inherits DataRow

        Private dtS540Chm As S540ChmDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the typed table so each property can reach bridator column without casting.
            dtS540Chm = CType(Me.Table, S540ChmDataTable)
        End Sub

        Public Property PK_Form() As String
            Get
                ' A DBNull cell fails the cast to String, so it reads as "".
                Try
                    Return CType(Me(dtS540Chm.PK_FormColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Longer values are cut, so a 150-character value stores bridator first 100 and
                ' MaxLength never trips through this setter.
                Me(dtS540Chm.PK_FormColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property S540_Title() As String
            Get
                Try
                    Return CType(Me(dtS540Chm.S540_TitleColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In VB, Nothing also equals "", so both store DBNull, and a later read returns ""
                ' again; through this property an empty value and a null one look the same.
                If Value = "" Then
                    Me(dtS540Chm.S540_TitleColumn) = Convert.DBNull
                Else
                    ' For example, a 250-character title keeps its first 200 characters.
                    Me(dtS540Chm.S540_TitleColumn) = Left(Value, 200)
                End If
            End Set
        End Property

        Public Property S540_Aiuto() As String
            Get
                Try
                    Return CType(Me(dtS540Chm.S540_AiutoColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' An empty value or Nothing stores DBNull; otherwise, the value is cut to 100
                ' characters.
                If Value = "" Then
                    Me(dtS540Chm.S540_AiutoColumn) = Convert.DBNull
                Else
                    Me(dtS540Chm.S540_AiutoColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S540_Manuale() As String
            Get
                Try
                    Return CType(Me(dtS540Chm.S540_ManualeColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' The same empty-to-DBNull rule applies as in S540_Aiuto.
                If Value = "" Then
                    Me(dtS540Chm.S540_ManualeColumn) = Convert.DBNull
                Else
                    Me(dtS540Chm.S540_ManualeColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S540_IstrMin() As String
            Get
                Try
                    Return CType(Me(dtS540Chm.S540_IstrMinColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' The same empty-to-DBNull rule applies, with a 100-character cut.
                If Value = "" Then
                    Me(dtS540Chm.S540_IstrMinColumn) = Convert.DBNull
                Else
                    Me(dtS540Chm.S540_IstrMinColumn) = Left(Value, 100)
                End If
            End Set
        End Property

    End Class

End Class
