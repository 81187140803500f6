' Holds one typed table of rows, each with an integer key, three required text fields (component,
' class, method) and five optional text fields of up to 5 characters. The set, the table class and
' the row class work as a chain. The set owns the table. The table creates and caches its columns
' and makes rows of the typed row class. Each row keeps a reference to its table to reach those
' cached columns. The default constructor builds the layout in code. The deserialization
' constructor and Clone instead take the layout from an existing structure and then call InitVars,
' so the cached column fields must be rebound before any typed row property is used.
Imports Bridator.Framework.Base.Serv_DefBase

'''<summary>
'''Contiene le distinte componenti e i metodi da invocare.
'''</summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS553ComponentiApplicativo
    Inherits DataSetBase
#Region " Variabili private "
    ''' <summary>
    ''' Points at the set's only table. InitClass sets it when the set is built from code; InitVars
    ''' sets it after deserialization or Clone. It stays Nothing if the schema had no table with
    ''' this name.
    ''' </summary>
    Private dtS553ComponentiApplicativo As S553ComponentiApplicativoDataTable
#End Region

#Region " New "
    ''' <summary>
    ''' Builds an empty set whose table already has bridator columns and bridator key constraint.
    ''' </summary>
    Public Sub New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Rebuilds the set from serialized form. The table layout comes from the "XmlSchema" string
    ''' when one is present, otherwise from code, and the rows are loaded only after the layout and
    ''' the column fields are in place.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = info.GetValue("XmlSchema", GetType(String))
        If Not strSchema Is Nothing Then
            Dim ds As New DataSet
            ' The reader prohibits DTDs and has no resolver, so reading the schema string does not
            ' expand DTDs or fetch outside resources.
            Dim reader As New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema))
            reader.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            reader.XmlResolver = Nothing
            ds.ReadXmlSchema(reader)
            ' The typed table is added with only its name. The Merge below, using
            ' MissingSchemaAction.Add, copies the schema's columns and constraints into this table
            ' because the names match.
            If Not ds.Tables("S553ComponentiApplicativo") Is Nothing Then Tables.Add(New S553ComponentiApplicativoDataTable(ds.Tables("S553ComponentiApplicativo")))
            DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars has to come after Merge, because before the merge the table has no columns
            ' to bind.
            InitVars()
        Else
            ' Without a schema string the layout is built in code, exactly as the default
            ' constructor builds it.
            InitClass()
        End If
        ' Rows are read last, into a table whose columns and key already exist.
        GetSerializationData(info, context)
    End Sub
#End Region

#Region " InitVars / InitClass "
    ''' <summary>
    ''' Rebinds the cached table by its name and then lets the table rebind its column fields. If
    ''' the table is missing, the field stays Nothing and the table-level step is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS553ComponentiApplicativo = Tables("S553ComponentiApplicativo")
        If Not Me.dtS553ComponentiApplicativo Is Nothing Then Me.dtS553ComponentiApplicativo.InitVars()
    End Sub

    Private Sub InitClass()
        DataSetName = "dsS553ComponentiApplicativo"
        ' With constraints enforced, the unique key is checked as each row is added or changed,
        ' not later.
        Me.EnforceConstraints = True
        Me.dtS553ComponentiApplicativo = New S553ComponentiApplicativoDataTable
        Tables.Add(Me.dtS553ComponentiApplicativo)
    End Sub
#End Region

#Region " ShouldSerialize "
    ''' <summary>
    ''' Returning False keeps the Tables collection out of property-based serialization; the table
    ''' layout is rebuilt from code or from the schema string instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returning False here likewise keeps the Relations collection out of property-based
    ''' serialization.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
#End Region

#Region " Public methods "
    ''' <summary>
    ''' Compares exact runtime types, so a base type such as DataTableBase never matches. For
    ''' example, GetType(S553ComponentiApplicativoDataTable) returns the one table, and any other
    ''' type returns Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim tabella As DataTable
        For Each tabella In Me.Tables
            If Object.Equals(tabella.GetType(), objtype) Then Return CType(tabella, DataTableBase)
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S553ComponentiApplicativo() As S553ComponentiApplicativoDataTable
        Get
            Return Me.dtS553ComponentiApplicativo
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The base Clone copies the structure into a new instance of this class. InitVars then
        ' binds that instance's fields to its own table, not to this set's table.
        Dim ds As dsS553ComponentiApplicativo = CType(MyBase.Clone(), dsS553ComponentiApplicativo)
        ds.InitVars()
        Return ds
    End Function
#End Region

#Region " Classe S553ComponentiApplicativoDataTable "
    '''<summary>
    '''Tabella che definisce i componenti dell'applicativo e i metodi presenti all'interno.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S553ComponentiApplicativoDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

#Region " Variabili private "
        ''' <summary>
        ''' Column references are cached so the row properties can reach columns without name
        ''' lookups. InitClass creates them, and InitVars rebinds them by name when the columns came
        ''' from a merged schema or from Clone.
        ''' </summary>
        Private dcPK_OrdAggiornamento As DataColumn
        Private dcS553_Componente As DataColumn
        Private dcS553_Classe As DataColumn
        Private dcS553_Metodo As DataColumn
        Private dcS553_Param1 As DataColumn
        Private dcS553_Param2 As DataColumn
        Private dcS553_Param3 As DataColumn
        Private dcS553_Param4 As DataColumn
        Private dcS553_Param5 As DataColumn
#End Region

#Region " New "
        ''' <summary>
        ''' Builds the columns and key before setting the base-class properties, so a table made
        ''' this way is complete and ready for rows.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S553ComponentiApplicativo")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Only the name is taken from the given table, and no columns are created. This
        ''' constructor relies on the caller's Merge and InitVars to supply and bind the columns.
        ''' The base-class properties are set to the same values as in the default constructor, so
        ''' both paths produce the same settings.
        ''' </summary>
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub
#End Region

#Region " InitVars / InitClass "
        ''' <summary>
        ''' Looks columns up by name, so the names must match those created in InitClass and those
        ''' in any merged schema.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_OrdAggiornamento = Columns("PK_OrdAggiornamento")
            dcS553_Componente = Columns("S553_Componente")
            dcS553_Classe = Columns("S553_Classe")
            dcS553_Metodo = Columns("S553_Metodo")
            dcS553_Param1 = Columns("S553_Param1")
            dcS553_Param2 = Columns("S553_Param2")
            dcS553_Param3 = Columns("S553_Param3")
            dcS553_Param4 = Columns("S553_Param4")
            dcS553_Param5 = Columns("S553_Param5")
        End Sub

        Private Sub InitClass()
            ' The key column has no default value. A new row's key is therefore null, and adding
            ' the row fails until PK_OrdAggiornamento is set.
            dcPK_OrdAggiornamento = New DataColumn("PK_OrdAggiornamento", GetType(Integer), Nothing, System.Data.MappingType.Element)
            dcPK_OrdAggiornamento.AllowDBNull = False
            Columns.Add(dcPK_OrdAggiornamento)
            dcS553_Componente = New DataColumn("S553_Componente", GetType(String), Nothing, System.Data.MappingType.Element)
            ' MaxLength matches the truncation length in the row setter, so values written through
            ' the typed property always fit.
            dcS553_Componente.MaxLength = 100
            dcS553_Componente.AllowDBNull = False
            Columns.Add(dcS553_Componente)
            dcS553_Classe = New DataColumn("S553_Classe", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Classe.MaxLength = 100
            dcS553_Classe.AllowDBNull = False
            Columns.Add(dcS553_Classe)
            dcS553_Metodo = New DataColumn("S553_Metodo", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Metodo.MaxLength = 50
            dcS553_Metodo.AllowDBNull = False
            Columns.Add(dcS553_Metodo)
            ' The five parameter columns allow null, so an empty string written through their
            ' setters clears them instead of being rejected.
            dcS553_Param1 = New DataColumn("S553_Param1", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Param1.MaxLength = 5
            Columns.Add(dcS553_Param1)
            dcS553_Param2 = New DataColumn("S553_Param2", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Param2.MaxLength = 5
            Columns.Add(dcS553_Param2)
            dcS553_Param3 = New DataColumn("S553_Param3", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Param3.MaxLength = 5
            Columns.Add(dcS553_Param3)
            dcS553_Param4 = New DataColumn("S553_Param4", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Param4.MaxLength = 5
            Columns.Add(dcS553_Param4)
            dcS553_Param5 = New DataColumn("S553_Param5", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS553_Param5.MaxLength = 5
            Columns.Add(dcS553_Param5)
            ' Passing True makes this unique constraint the table's primary key, which Rows.Find
            ' in FindByKey depends on. A second row with the same PK_OrdAggiornamento is rejected
            ' when added.
            Constraints.Add(New UniqueConstraint("UqcS553ComponentiApplicativo", New DataColumn() {dcPK_OrdAggiornamento}, True))
        End Sub
#End Region

#Region " Ambient Properties "
        Public ReadOnly Property PK_OrdAggiornamentoColumn() As DataColumn
            Get
                Return dcPK_OrdAggiornamento
            End Get
        End Property

        Public ReadOnly Property S553_ComponenteColumn() As DataColumn
            Get
                Return dcS553_Componente
            End Get
        End Property

        Public ReadOnly Property S553_ClasseColumn() As DataColumn
            Get
                Return dcS553_Classe
            End Get
        End Property

        Public ReadOnly Property S553_MetodoColumn() As DataColumn
            Get
                Return dcS553_Metodo
            End Get
        End Property

        Public ReadOnly Property S553_Param1Column() As DataColumn
            Get
                Return dcS553_Param1
            End Get
        End Property

        Public ReadOnly Property S553_Param2Column() As DataColumn
            Get
                Return dcS553_Param2
            End Get
        End Property

        Public ReadOnly Property S553_Param3Column() As DataColumn
            Get
                Return dcS553_Param3
            End Get
        End Property

        Public ReadOnly Property S553_Param4Column() As DataColumn
            Get
                Return dcS553_Param4
            End Get
        End Property

        Public ReadOnly Property S553_Param5Column() As DataColumn
            Get
                Return dcS553_Param5
            End Get
        End Property
#End Region

#Region " Righe nella tabella "
        ''' <summary>
        ''' Counts every row in the collection, including any already marked Deleted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes from 0 to Count - 1. The cast succeeds because NewRowFromBuilder makes every row
        ''' of this table a typed row.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S553ComponentiApplicativoRow
            Get
                Return CType(Rows(index), S553ComponentiApplicativoRow)
            End Get
        End Property
#End Region

#Region " Clone "
        ''' <summary>
        ''' The copy has structure only, so bridator column fields must be rebound as in the data set
        ''' Clone.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim dt As S553ComponentiApplicativoDataTable = CType(MyBase.Clone(), S553ComponentiApplicativoDataTable)
            dt.InitVars()
            Return dt
        End Function
#End Region

#Region " New / Remove / Add "
        ''' <summary>
        ''' The row starts detached and joins the table only through
        ''' AddS553ComponentiApplicativoRow. Bridator typed properties work before then because the row
        ''' already knows bridator table.
        ''' </summary>
        Public Function NewS553ComponentiApplicativoRow() As S553ComponentiApplicativoRow
            Return CType(NewRow(), S553ComponentiApplicativoRow)
        End Function

        Public Sub RemoveS553ComponentiApplicativoRow(ByVal row As S553ComponentiApplicativoRow)
            ' Rows.Remove drops the row outright instead of marking it Deleted, so no pending
            ' deletion is kept for later persistence.
            Rows.Remove(row)
        End Sub

        Public Sub AddS553ComponentiApplicativoRow(ByVal row As S553ComponentiApplicativoRow)
            ' The row must come from NewS553ComponentiApplicativoRow on this table. Adding it
            ' checks the not-null and unique-key rules; for example, a second row with key 3 is
            ' refused when one with key 3 already exists.
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Enumerates the underlying rows. Each item is an S553ComponentiApplicativoRow typed
            ' only as Object, so callers cast it.
            Return Rows.GetEnumerator()
        End Function
#End Region

#Region " NewRowFromBuilder / GetRowType "
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow and row loading both go through this method, so every row in the table is of
            ' the typed row class.
            Return New S553ComponentiApplicativoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S553ComponentiApplicativoRow)
        End Function
#End Region

#Region " FindBy... "
        ''' <summary>
        ''' Returns Nothing when no row has the key. The lookup uses the primary key set by the
        ''' unique constraint, which on the deserialization path comes from the merged schema.
        ''' </summary>
        Public Function FindByKey(ByVal PK_OrdAggiornamento As Integer) As S553ComponentiApplicativoRow
            Return CType(Rows.Find(New Object() {PK_OrdAggiornamento}), S553ComponentiApplicativoRow)
        End Function
#End Region

    End Class
#End Region

#Region " Classe S553ComponentiApplicativoRow "
    '''<summary>
    '''Tabella che definisce i componenti dell'applicativo e i metodi presenti all'interno.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S553ComponentiApplicativoRow
        Inherits DataRow

#Region " Variabili private "
        ''' <summary>
        ''' Cached once at construction, so the properties reach the table's column fields without
        ''' casting Table on each access.
        ''' </summary>
        Private dtS553ComponentiApplicativo As S553ComponentiApplicativoDataTable
#End Region

#Region " New "
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row builder has already attached the row to its table, so Me.Table is available
            ' here even though the row is still detached from Rows.
            dtS553ComponentiApplicativo = CType(Me.Table, S553ComponentiApplicativoDataTable)
        End Sub
#End Region

#Region " Ambient Properties "
        Public Property PK_OrdAggiornamento() As Integer
            Get
                ' A null key fails the cast to Integer and reads as 0. An unset key therefore
                ' looks the same as a stored key of 0.
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.PK_OrdAggiornamentoColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtS553ComponentiApplicativo.PK_OrdAggiornamentoColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Null reads back as "". Writing "" or Nothing stores null, which this column's not-null
        ''' rule rejects. Longer text is cut to 100 characters without notice; for example, a
        ''' 120-character name keeps bridator first 100.
        ''' </summary>
        Public Property S553_Componente() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_ComponenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_ComponenteColumn) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_ComponenteColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same null and truncation handling as S553_Componente, with the same 100-character limit.
        ''' Storing null through an empty string breaks this column's not-null rule.
        ''' </summary>
        Public Property S553_Classe() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_ClasseColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_ClasseColumn) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_ClasseColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The limit here is 50 characters, so a 60-character method name keeps its first 50. An
        ''' empty string stores null, which the not-null rule rejects.
        ''' </summary>
        Public Property S553_Metodo() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_MetodoColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_MetodoColumn) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_MetodoColumn) = Left(Value, 50)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Reads null as "". This column allows null, so assigning "" or Nothing clears it. Longer
        ''' text is cut to 5 characters; for example, "ABCDEFG" is stored as "ABCDE".
        ''' </summary>
        Public Property S553_Param1() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_Param1Column), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_Param1Column) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_Param1Column) = Left(Value, 5)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Behaves like S553_Param1: nullable, read as "" when null, and cut to 5 characters.
        ''' </summary>
        Public Property S553_Param2() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_Param2Column), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_Param2Column) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_Param2Column) = Left(Value, 5)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Behaves like S553_Param1: nullable, read as "" when null, and cut to 5 characters.
        ''' </summary>
        Public Property S553_Param3() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_Param3Column), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_Param3Column) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_Param3Column) = Left(Value, 5)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Behaves like S553_Param1: nullable, read as "" when null, and cut to 5 characters.
        ''' </summary>
        Public Property S553_Param4() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_Param4Column), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_Param4Column) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_Param4Column) = Left(Value, 5)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Behaves like S553_Param1. A 6-character value such as "ABCDEF" keeps "ABCDE", and ""
        ''' clears the column.
        ''' </summary>
        Public Property S553_Param5() As String
            Get
                Try
                    Return CType(Me(dtS553ComponentiApplicativo.S553_Param5Column), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS553ComponentiApplicativo.S553_Param5Column) = Convert.DBNull
                Else
                    Me(dtS553ComponentiApplicativo.S553_Param5Column) = Left(Value, 5)
                End If
            End Set
        End Property
#End Region

    End Class
#End Region

End Class
