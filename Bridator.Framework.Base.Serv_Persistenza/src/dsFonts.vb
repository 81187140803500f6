' Defines two typed ADO.NET datasets that each hold one table: one maps a control name
' (PK_ControlloName) to S501_Stile, and the other maps PK_Stile to font settings and three
' descriptive strings. When a dataset is created directly, InitClass builds its table in code.
' When it is deserialized, it rebuilds the table from the serialized XML schema and then calls
' InitVars to bind the cached fields. Each table keeps one private DataColumn field per column,
' and each typed row reads and writes through those fields, so a table that is copied or rebuilt
' needs InitVars before its rows are touched. Row getters turn DBNull into "", 0 or False, and
' most setters turn "" or 0 back into DBNull, so callers cannot tell an empty value from an unset
' one.
Option Strict Off
Option Explicit On

''' <summary>
''' Typed dataset with one table that maps each control name to bridator default style.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> Public Class dsS501ControlliDefault
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

    ' DataTable 
    Private dtS501ControlliDefault As S501ControlliDefaultDataTable

#Region " Costruttori "

    ''' <summary>
    ''' Creates an empty dataset whose table, columns and key are built in code by InitClass.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. When the stream carries an XmlSchema entry, that schema decides
    ''' the table's columns and the EnforceConstraints setting; otherwise the default structure from
    ''' InitClass is used. In both cases GetSerializationData loads the row data at the end.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New()
        Dim XmlSchema As String = CStr(info.GetValue("XmlSchema", GetType(System.String)))
        If Not (XmlSchema Is Nothing) Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New Xml.XmlTextReader(New System.IO.StringReader(XmlSchema)))
            ' Adds an empty typed table first, so the Merge below fills this instance instead of
            ' creating a plain DataTable with the same name. If the schema has no such table, none
            ' is added and the S501ControlliDefault property stays Nothing.
            If Not IsNothing(ds.Tables("S501ControlliDefault")) Then Me.Tables.Add(New S501ControlliDefaultDataTable(ds.Tables("S501ControlliDefault")))
            MyBase.DataSetName = ds.DataSetName
            MyBase.EnforceConstraints = ds.EnforceConstraints
            ' Merging with MissingSchemaAction.Add copies the schema's columns and constraints
            ' into the empty typed table added above.
            MyBase.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow the Merge, because the columns exist only once they are merged and
            ' InitVars looks them up by name.
            InitVars()
        Else
            InitClass()
        End If
        ' Loads the serialized rows into the structure built above, so the table must already
        ' exist when this runs.
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Rebinds the cached table field, and through it the table's column fields, after Merge or
    ''' Clone has built the structure instead of InitClass.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS501ControlliDefault = CType(Tables("S501ControlliDefault"), S501ControlliDefaultDataTable)
        ' The table is missing when a deserialized schema did not contain it; the field then stays
        ' Nothing.
        If Not dtS501ControlliDefault Is Nothing Then dtS501ControlliDefault.InitVars()
    End Sub

    Private Sub InitClass()
        DataSetName = "dsS501ControlliDefault"
        ' A new dataset checks constraints. A dataset rebuilt from serialization takes this
        ' setting from bridator schema instead.
        EnforceConstraints = True
        ' DataTable 

        dtS501ControlliDefault = New S501ControlliDefaultDataTable()
        Tables.Add(dtS501ControlliDefault)
    End Sub

#End Region

#Region " Funzioni utilita' "

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations stops the Tables and Relations
    ''' collections from being persisted as properties; the constructors rebuild them instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns the first table whose runtime type is exactly objtype, or Nothing. A base type does
    ''' not match: GetType(S501ControlliDefaultDataTable) finds the table, while
    ''' GetType(Serv_DefBase.DataTableBase) returns Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As Serv_DefBase.DataTableBase
        Dim Tabella As System.Data.DataTable
        For Each Tabella In Tables
            If System.Object.Equals(Tabella.GetType, objtype) Then Return CType(Tabella, Serv_DefBase.DataTableBase)
        Next
        Return Nothing
    End Function

#End Region

#Region " Properties "
    ''' <summary>
    ''' Returns the field set by InitClass or InitVars. After deserializing a schema without this
    ''' table, it is Nothing.
    ''' </summary>
    Public ReadOnly Property S501ControlliDefault() As S501ControlliDefaultDataTable
        Get
            Return dtS501ControlliDefault
        End Get
    End Property

#End Region

#Region " Clone "

    Public Overrides Function Clone() As System.Data.DataSet
        ' MyBase.Clone copies the structure without any rows. InitVars then points the copy's
        ' table field at the table the copy actually holds.
        Dim cln As dsS501ControlliDefault = CType(MyBase.Clone, dsS501ControlliDefault)
        cln.InitVars()
        Return cln
    End Function

#End Region

#Region " Definizioni di Tabelle "

    ''' <summary>
    ''' Typed table with two columns. Its key column PK_ControlloName is also its primary key, and
    ''' the second column holds S501_Stile.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S501ControlliDefaultDataTable
        Inherits Serv_DefBase.DataTableBase
        Implements System.Collections.IEnumerable


        ' Colonne 
        Private dcPK_ControlloName As DataColumn
        ''' <summary>
        ''' InitClass sets these fields for a new table and InitVars sets them for a cloned or
        ''' deserialized one; every row accessor reads through them.
        ''' </summary>
        Private dcS501_Stile As DataColumn

        ''' <summary>
        ''' Builds the columns and key in code, then sets NomeDatabase, Schema, OrdineAggiornamento
        ''' and ProgramNs on the base class. The copy constructor below sets the same four values.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S501ControlliDefault")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Creates an empty table named after the source. Bridator columns and key come later from the
        ''' dataset's Merge and are bound through InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Looks each column up by name, so a column renamed in InitClass must be renamed here too.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_ControlloName = Columns("PK_ControlloName")
            Me.dcS501_Stile = Columns("S501_Stile")
        End Sub

        Private Sub InitClass()

            dcPK_ControlloName = New DataColumn("PK_ControlloName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength 40 matches the Left(Value, 40) in the row setter, so a key set through the
            ' typed property never goes over it.
            dcPK_ControlloName.MaxLength = 40
            ' With no default value and DBNull disallowed, a new row must get a control name
            ' before it is added, or Rows.Add throws.
            dcPK_ControlloName.AllowDBNull = False
            Columns.Add(dcPK_ControlloName)

            dcS501_Stile = New DataColumn("S501_Stile", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS501_Stile.MaxLength = 40
            Columns.Add(dcS501_Stile)

            ' The True argument makes this unique constraint the primary key, which Rows.Find in
            ' FindByKey needs. While constraints are enforced, adding a second row with the same
            ' control name throws a ConstraintException.
            Constraints.Add(New Data.UniqueConstraint("UqcS501ControlliDefault", New DataColumn() {dcPK_ControlloName}, True))

        End Sub

        ' Proprieta' 
        Public ReadOnly Property PK_ControlloNameColumn() As DataColumn
            Get
                Return dcPK_ControlloName
            End Get
        End Property
        Public ReadOnly Property S501_StileColumn() As DataColumn
            Get
                Return dcS501_Stile
            End Get
        End Property


        ' Proprieta' utili 
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the row at the given position; an index outside 0 to Count - 1 throws, as Rows
        ''' does.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As S501ControlliDefaultRow
            Get
                Return CType(Rows(index), S501ControlliDefaultRow)
            End Get
        End Property


        ' Clone 
        Public Overrides Function Clone() As System.Data.DataTable
            ' The copied table's column fields are rebound to bridator own columns. Otherwise the row
            ' accessors would find them unset.
            Dim cln As S501ControlliDefaultDataTable = CType(MyBase.Clone, S501ControlliDefaultDataTable)
            cln.InitVars()
            Return cln
        End Function


        ' Creatore di riga 
        Public Function NewS501ControlliDefaultRow() As S501ControlliDefaultRow
            ' NewRow goes through NewRowFromBuilder, so the result is a S501ControlliDefaultRow.
            ' The row stays detached until it is passed to AddS501ControlliDefaultRow.
            Return CType(NewRow, S501ControlliDefaultRow)
        End Function

        ' Rimuovi riga 
        Public Sub RemoveS501ControlliDefaultRow(ByVal row As S501ControlliDefaultRow)
            ' Rows.Remove drops the row outright instead of marking it Deleted, so the removal is
            ' not kept among the table's pending changes.
            Rows.Remove(row)
        End Sub

        ' Aggiungi riga 
        Public Sub AddS501ControlliDefaultRow(ByVal row As S501ControlliDefaultRow)
            ' Adding checks the non-null key and the unique constraint, so a missing or duplicate
            ' control name makes this throw.
            Rows.Add(row)
        End Sub

        ' Enumeratore 
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields DataRow objects, and callers cast them to
            ' S501ControlliDefaultRow.
            Return Rows.GetEnumerator()
        End Function


        ' Creazione di nuova riga 
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The framework calls this whenever it creates a row, so every row of this table is
            ' the typed row class.
            Return New S501ControlliDefaultRow(builder)
        End Function

        ' Tipo di nuova riga 
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S501ControlliDefaultRow)
        End Function

        ' Find by Key Fields 
        Public Function FindByKey(ByVal PK_ControlloName As String) As S501ControlliDefaultRow
            ' Searches by primary key and returns Nothing when no row has that control name. The
            ' match follows the table's CaseSensitive setting.
            Return CType(Rows.Find(New Object() {PK_ControlloName}), S501ControlliDefaultRow)
        End Function

    End Class


    ''' <summary>
    ''' Typed row whose getters hide DBNull from callers by returning "" instead.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S501ControlliDefaultRow
        Inherits DataRow

        Private dtS501ControlliDefault As S501ControlliDefaultDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so the accessors can reach its column fields.
            Me.dtS501ControlliDefault = CType(Me.Table, S501ControlliDefaultDataTable)
        End Sub

        ' Proprieta' 

        Public Property PK_ControlloName() As String
            Get
                Try
                    ' CStr of DBNull throws InvalidCastException, so a key that is not yet set
                    ' reads back as "" instead of failing.
                    Return CStr(Me(dtS501ControlliDefault.PK_ControlloNameColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' The key is cut to bridator 40-character MaxLength, so a longer value never fails the
                ' length check; a 45-character name keeps bridator first 40. Unlike the other columns,
                ' "" is stored as it is, because this column does not allow DBNull.
                Me(dtS501ControlliDefault.PK_ControlloNameColumn) = Left(Value, 40)
            End Set
        End Property

        ''' <summary>
        ''' The setter and getter mirror each other around the empty string. "", or Nothing (which
        ''' VB compares equal to ""), is stored as DBNull, and DBNull reads back as "", so an unset
        ''' style and an empty one look the same.
        ''' </summary>
        Public Property S501_Stile() As String
            Get
                Try
                    Return CStr(Me(dtS501ControlliDefault.S501_StileColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS501ControlliDefault.S501_StileColumn) = System.Convert.DBNull
                Else
                    ' A value longer than 40 characters is cut to the column's MaxLength instead
                    ' of making the assignment throw.
                    Me(dtS501ControlliDefault.S501_StileColumn) = Left(Value, 40)
                End If
            End Set
        End Property


    End Class


#End Region


End Class

''' <summary>
''' Second typed dataset, holding one table of font settings keyed by PK_Stile. It follows the same
''' construction, deserialization, cloning and lookup pattern as dsS501ControlliDefault.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough()> Public Class dsS502ValoriFonts
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

    ' DataTable 
    Private dtS502ValoriFonts As S502ValoriFontsDataTable

#Region " Costruttori "

    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    ''' <summary>
    ''' Uses the same rebuild order as the first dataset: add an empty typed table, merge the schema
    ''' into it, bind the fields with InitVars, then load the rows.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New()
        Dim XmlSchema As String = CStr(info.GetValue("XmlSchema", GetType(System.String)))
        If Not (XmlSchema Is Nothing) Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New Xml.XmlTextReader(New System.IO.StringReader(XmlSchema)))
            If Not IsNothing(ds.Tables("S502ValoriFonts")) Then Me.Tables.Add(New S502ValoriFontsDataTable(ds.Tables("S502ValoriFonts")))
            MyBase.DataSetName = ds.DataSetName
            MyBase.EnforceConstraints = ds.EnforceConstraints
            MyBase.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            InitVars()
        Else
            InitClass()
        End If
        MyBase.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Re-points the table field after Merge or Clone. When the schema lacked S502ValoriFonts, both
    ''' the field and the S502ValoriFonts property are Nothing.
    ''' </summary>
    Friend Sub InitVars()
        Me.dtS502ValoriFonts = CType(Tables("S502ValoriFonts"), S502ValoriFontsDataTable)
        If Not dtS502ValoriFonts Is Nothing Then dtS502ValoriFonts.InitVars()
    End Sub

    ''' <summary>
    ''' A dataset built here always enforces constraints, so a duplicate PK_Stile is rejected as
    ''' soon as the row is added.
    ''' </summary>
    Private Sub InitClass()
        DataSetName = "dsS502ValoriFonts"
        EnforceConstraints = True
        ' DataTable 

        dtS502ValoriFonts = New S502ValoriFontsDataTable()
        Tables.Add(dtS502ValoriFonts)
    End Sub

#End Region

#Region " Funzioni utilita' "

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same exact-type search as in the first dataset. With one table, it returns either
    ''' S502ValoriFonts or Nothing.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As Serv_DefBase.DataTableBase
        Dim Tabella As System.Data.DataTable
        For Each Tabella In Tables
            If System.Object.Equals(Tabella.GetType, objtype) Then Return CType(Tabella, Serv_DefBase.DataTableBase)
        Next
        Return Nothing
    End Function

#End Region

#Region " Properties "
    Public ReadOnly Property S502ValoriFonts() As S502ValoriFontsDataTable
        Get
            Return dtS502ValoriFonts
        End Get
    End Property

#End Region

#Region " Clone "

    Public Overrides Function Clone() As System.Data.DataSet
        ' Without InitVars the clone's S502ValoriFonts property would not point at bridator own table.
        Dim cln As dsS502ValoriFonts = CType(MyBase.Clone, dsS502ValoriFonts)
        cln.InitVars()
        Return cln
    End Function

#End Region

#Region " Definizioni di Tabelle "

    ''' <summary>
    ''' Typed table of font settings: PK_Stile is the primary key, followed by name, size, four
    ''' style flags, S502_TipoCtrl, S502_Identificativo and S502_Desc.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S502ValoriFontsDataTable
        Inherits Serv_DefBase.DataTableBase
        Implements System.Collections.IEnumerable


        ' Colonne 
        Private dcPK_Stile As DataColumn
        ''' <summary>
        ''' As in the first table, these fields come from InitClass or InitVars, and every row
        ''' accessor reads through them.
        ''' </summary>
        Private dcS502_FontName As DataColumn
        Private dcS502_FontSize As DataColumn
        Private dcS502_FontBold As DataColumn
        Private dcS502_FontItalic As DataColumn
        Private dcS502_FontUnderline As DataColumn
        Private dcS502_FontStrikethru As DataColumn
        Private dcS502_TipoCtrl As DataColumn
        Private dcS502_Identificativo As DataColumn
        Private dcS502_Desc As DataColumn

        Friend Sub New()
            MyBase.New("S502ValoriFonts")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Called by the deserialization constructor. It takes only the source table's name and no
        ''' columns; those arrive later with the dataset's Merge and are bound by InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Every column is looked up by name, so a column renamed in InitClass must be renamed here
        ''' as well.
        ''' </summary>
        Friend Sub InitVars()
            Me.dcPK_Stile = Columns("PK_Stile")
            Me.dcS502_FontName = Columns("S502_FontName")
            Me.dcS502_FontSize = Columns("S502_FontSize")
            Me.dcS502_FontBold = Columns("S502_FontBold")
            Me.dcS502_FontItalic = Columns("S502_FontItalic")
            Me.dcS502_FontUnderline = Columns("S502_FontUnderline")
            Me.dcS502_FontStrikethru = Columns("S502_FontStrikethru")
            Me.dcS502_TipoCtrl = Columns("S502_TipoCtrl")
            Me.dcS502_Identificativo = Columns("S502_Identificativo")
            Me.dcS502_Desc = Columns("S502_Desc")
        End Sub

        Private Sub InitClass()

            ' The key column allows no DBNull, and its 40-character MaxLength matches the
            ' truncation in the PK_Stile setter.
            dcPK_Stile = New DataColumn("PK_Stile", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_Stile.MaxLength = 40
            dcPK_Stile.AllowDBNull = False
            Columns.Add(dcPK_Stile)

            dcS502_FontName = New DataColumn("S502_FontName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS502_FontName.MaxLength = 30
            Columns.Add(dcS502_FontName)

            ' Decimal column with no default, so a new row's size is DBNull and the typed getter
            ' reads it as 0.
            dcS502_FontSize = New DataColumn("S502_FontSize", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
            Columns.Add(dcS502_FontSize)

            dcS502_FontBold = New DataColumn("S502_FontBold", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' The four flag columns default to False, so a new row has every flag off before any
            ' setter is called.
            dcS502_FontBold.DefaultValue = False
            Columns.Add(dcS502_FontBold)

            dcS502_FontItalic = New DataColumn("S502_FontItalic", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS502_FontItalic.DefaultValue = False
            Columns.Add(dcS502_FontItalic)

            dcS502_FontUnderline = New DataColumn("S502_FontUnderline", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS502_FontUnderline.DefaultValue = False
            Columns.Add(dcS502_FontUnderline)

            dcS502_FontStrikethru = New DataColumn("S502_FontStrikethru", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            dcS502_FontStrikethru.DefaultValue = False
            Columns.Add(dcS502_FontStrikethru)

            dcS502_TipoCtrl = New DataColumn("S502_TipoCtrl", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS502_TipoCtrl.MaxLength = 40
            Columns.Add(dcS502_TipoCtrl)

            dcS502_Identificativo = New DataColumn("S502_Identificativo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS502_Identificativo.MaxLength = 10
            Columns.Add(dcS502_Identificativo)

            dcS502_Desc = New DataColumn("S502_Desc", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS502_Desc.MaxLength = 40
            Columns.Add(dcS502_Desc)

            ' Unique constraint marked as the primary key. FindByKey depends on it, and adding a
            ' duplicate PK_Stile throws.
            Constraints.Add(New Data.UniqueConstraint("UqcS502ValoriFonts", New DataColumn() {dcPK_Stile}, True))

        End Sub

        ' Proprieta' 
        Public ReadOnly Property PK_StileColumn() As DataColumn
            Get
                Return dcPK_Stile
            End Get
        End Property
        Public ReadOnly Property S502_FontNameColumn() As DataColumn
            Get
                Return dcS502_FontName
            End Get
        End Property
        Public ReadOnly Property S502_FontSizeColumn() As DataColumn
            Get
                Return dcS502_FontSize
            End Get
        End Property
        Public ReadOnly Property S502_FontBoldColumn() As DataColumn
            Get
                Return dcS502_FontBold
            End Get
        End Property
        Public ReadOnly Property S502_FontItalicColumn() As DataColumn
            Get
                Return dcS502_FontItalic
            End Get
        End Property
        Public ReadOnly Property S502_FontUnderlineColumn() As DataColumn
            Get
                Return dcS502_FontUnderline
            End Get
        End Property
        Public ReadOnly Property S502_FontStrikethruColumn() As DataColumn
            Get
                Return dcS502_FontStrikethru
            End Get
        End Property
        Public ReadOnly Property S502_TipoCtrlColumn() As DataColumn
            Get
                Return dcS502_TipoCtrl
            End Get
        End Property
        Public ReadOnly Property S502_IdentificativoColumn() As DataColumn
            Get
                Return dcS502_Identificativo
            End Get
        End Property
        Public ReadOnly Property S502_DescColumn() As DataColumn
            Get
                Return dcS502_Desc
            End Get
        End Property


        ' Proprieta' utili 
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the row at the given position; an index outside 0 to Count - 1 throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As S502ValoriFontsRow
            Get
                Return CType(Rows(index), S502ValoriFontsRow)
            End Get
        End Property


        ' Clone 
        Public Overrides Function Clone() As System.Data.DataTable
            ' Copies the structure only; InitVars then rebinds the copy's column fields to its own
            ' columns.
            Dim cln As S502ValoriFontsDataTable = CType(MyBase.Clone, S502ValoriFontsDataTable)
            cln.InitVars()
            Return cln
        End Function


        ' Creatore di riga 
        Public Function NewS502ValoriFontsRow() As S502ValoriFontsRow
            ' Returns a detached typed row with the flag defaults already set. It needs a PK_Stile
            ' before AddS502ValoriFontsRow accepts it.
            Return CType(NewRow, S502ValoriFontsRow)
        End Function

        ' Rimuovi riga 
        Public Sub RemoveS502ValoriFontsRow(ByVal row As S502ValoriFontsRow)
            ' Drops the row instead of marking it Deleted, so no pending change records the
            ' removal.
            Rows.Remove(row)
        End Sub

        ' Aggiungi riga 
        Public Sub AddS502ValoriFontsRow(ByVal row As S502ValoriFontsRow)
            Rows.Add(row)
        End Sub

        ' Enumeratore 
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields plain DataRow objects, which callers cast to S502ValoriFontsRow.
            Return Rows.GetEnumerator()
        End Function


        ' Creazione di nuova riga 
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes every row created by this table a S502ValoriFontsRow.
            Return New S502ValoriFontsRow(builder)
        End Function

        ' Tipo di nuova riga 
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S502ValoriFontsRow)
        End Function

        ' Find by Key Fields 
        Public Function FindByKey(ByVal PK_Stile As String) As S502ValoriFontsRow
            ' Returns Nothing when no row has this PK_Stile.
            Return CType(Rows.Find(New Object() {PK_Stile}), S502ValoriFontsRow)
        End Function

    End Class


    ''' <summary>
    ''' Typed row whose getters map DBNull to "", 0 or False. Its setters store empty values as
    ''' DBNull, except for the key and the four flags.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class S502ValoriFontsRow
        Inherits DataRow

        Private dtS502ValoriFonts As S502ValoriFontsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table so every accessor can reach its column fields.
            Me.dtS502ValoriFonts = CType(Me.Table, S502ValoriFontsDataTable)
        End Sub

        ' Proprieta' 

        Public Property PK_Stile() As String
            Get
                Try
                    Return CStr(Me(dtS502ValoriFonts.PK_StileColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Cuts the key to 40 characters but never turns "" into DBNull, since the key
                ' column rejects DBNull.
                Me(dtS502ValoriFonts.PK_StileColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property S502_FontName() As String
            Get
                Try
                    Return CStr(Me(dtS502ValoriFonts.S502_FontNameColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' An empty font name is stored as DBNull. Others are cut to the 30-character
                ' MaxLength, so a 35-character name keeps bridator first 30.
                If Value = "" Then
                    Me(dtS502ValoriFonts.S502_FontNameColumn) = System.Convert.DBNull
                Else
                    Me(dtS502ValoriFonts.S502_FontNameColumn) = Left(Value, 30)
                End If
            End Set
        End Property

        Public Property S502_FontSize() As Decimal
            Get
                Try
                    ' CDec of DBNull throws InvalidCastException, so an unset size reads back as
                    ' 0.
                    Return CDec(Me(dtS502ValoriFonts.S502_FontSizeColumn))
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Decimal)
                ' Zero means "no size": setting 0 stores DBNull, so it reads back as 0 again. Any
                ' other value, such as 10.5, is stored unchanged, negative values included.
                If Value = 0 Then
                    Me(dtS502ValoriFonts.S502_FontSizeColumn) = System.Convert.DBNull
                Else
                    Me(dtS502ValoriFonts.S502_FontSizeColumn) = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Flags are stored exactly as given and never as DBNull. The getter falls back to False
        ''' only when the cell holds DBNull.
        ''' </summary>
        Public Property S502_FontBold() As Boolean
            Get
                Try
                    Return CBool(Me(dtS502ValoriFonts.S502_FontBoldColumn))
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS502ValoriFonts.S502_FontBoldColumn) = Value
            End Set
        End Property

        Public Property S502_FontItalic() As Boolean
            Get
                Try
                    Return CBool(Me(dtS502ValoriFonts.S502_FontItalicColumn))
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS502ValoriFonts.S502_FontItalicColumn) = Value
            End Set
        End Property

        Public Property S502_FontUnderline() As Boolean
            Get
                Try
                    Return CBool(Me(dtS502ValoriFonts.S502_FontUnderlineColumn))
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS502ValoriFonts.S502_FontUnderlineColumn) = Value
            End Set
        End Property

        Public Property S502_FontStrikethru() As Boolean
            Get
                Try
                    Return CBool(Me(dtS502ValoriFonts.S502_FontStrikethruColumn))
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS502ValoriFonts.S502_FontStrikethruColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Same empty-to-DBNull rule as the font name, with longer values cut to the 40-character
        ''' MaxLength.
        ''' </summary>
        Public Property S502_TipoCtrl() As String
            Get
                Try
                    Return CStr(Me(dtS502ValoriFonts.S502_TipoCtrlColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS502ValoriFonts.S502_TipoCtrlColumn) = System.Convert.DBNull
                Else
                    Me(dtS502ValoriFonts.S502_TipoCtrlColumn) = Left(Value, 40)
                End If
            End Set
        End Property

        Public Property S502_Identificativo() As String
            Get
                Try
                    Return CStr(Me(dtS502ValoriFonts.S502_IdentificativoColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' An empty identifier is stored as DBNull and reads back as "".
                If Value = "" Then
                    Me(dtS502ValoriFonts.S502_IdentificativoColumn) = System.Convert.DBNull
                Else
                    ' Truncates to the 10-character MaxLength; a 12-character value keeps bridator
                    ' first 10.
                    Me(dtS502ValoriFonts.S502_IdentificativoColumn) = Left(Value, 10)
                End If
            End Set
        End Property

        Public Property S502_Desc() As String
            Get
                Try
                    Return CStr(Me(dtS502ValoriFonts.S502_DescColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' "" becomes DBNull and longer text is cut to 40 characters, so a 50-character
                ' description keeps its first 40.
                If Value = "" Then
                    Me(dtS502ValoriFonts.S502_DescColumn) = System.Convert.DBNull
                Else
                    Me(dtS502ValoriFonts.S502_DescColumn) = Left(Value, 40)
                End If
            End Set
        End Property


    End Class


#End Region


End Class
