' Defines a typed DataSet with one keyed table, S505Controls, plus a typed row class whose
' properties turn database nulls into 0, False or an empty string. A new set gets its table and
' columns from InitClass. A deserialized set instead rebuilds the table from the XML schema stored
' in the stream, merges that schema in, then calls InitVars so the cached table and column fields
' point at what the set really holds. Clone follows the same rule and runs InitVars on the copy.
' Rows are created through the table's NewRowFromBuilder, and each row keeps a reference to its
' table to reach the column objects.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Collections
Imports System.Data
Imports System.Runtime.Serialization
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Holds one table, reached through the S505Controls property; the field dtS505Controls must point
''' at the instance actually in Tables, which the constructors and Clone take care of.
''' </summary>
<Serializable(), _
 DebuggerStepThrough()> _
Public Class dsControls
    Inherits DataSetBase

    ' DataTables
    Private dtS505Controls As S505ControlsDataTable

    ' Costruttori
    Public Sub New()
        ' Builds the table and its columns from scratch; the deserializing constructor falls back
        ' to the same call when the stream carries no schema.
        InitClass()
    End Sub

    ''' <summary>
    ''' Runs when a serialized set is read back: the stored schema decides which tables exist, then
    ''' GetSerializationData loads the rows from the same info.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' Se non posso rimandarlo al mittente lo darà a chi può
        ' Solo uno schema può garantirmi di essere certo di quali tabelle sto prendendo

        Dim xmlSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        Dim dsTemp As DataSet

        ' With no schema in the stream, the set is built with bridator default table instead.
        If Not xmlSchema Is Nothing Then
            ' A throwaway set parses the schema, so its table definitions can be read without
            ' touching this instance.
            dsTemp = New DataSet()
            dsTemp.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(xmlSchema)))

            ' The table is added empty here; bridator columns arrive with the Merge below, so it
            ' must be in Tables under this name before merging.
            If Not (dsTemp.Tables("S505Controls") Is Nothing) Then Tables.Add(New S505ControlsDataTable(dsTemp.Tables("S505Controls")))


            ' Name and constraint switch are taken from the stored schema so the rebuilt set
            ' matches what was written.
            DataSetName = dsTemp.DataSetName
            EnforceConstraints = dsTemp.EnforceConstraints

            ' dsTemp holds only schema, so nothing but structure is merged;
            ' MissingSchemaAction.Add lets the schema's columns be created on the empty
            ' S505ControlsDataTable added above.
            Merge(dsTemp, False, MissingSchemaAction.Add)
            ' Must follow the Merge: only now do the columns exist, so this binds the table field
            ' and its column fields.
            InitVars()
        Else
            InitClass()
        End If
        ' Runs on both branches and loads data into whatever tables are now in place, so the
        ' tables must be set up before this call.
        GetSerializationData(info, context)
    End Sub

    ' Mi occupo di sistemare if riferimenti dopo il clone o la lettura
    Friend Overloads Sub InitVars()
        ' Looks the table up by name; if it is absent the field becomes Nothing and the table's
        ' own InitVars is skipped.
        dtS505Controls = CType(Tables("S505Controls"), S505ControlsDataTable)
        If Not (dtS505Controls Is Nothing) Then dtS505Controls.InitVars()
    End Sub

    ' Mi occupo di creare da zero l'oggetto
    Private Sub InitClass()
        DataSetName = "dsControls"
        EnforceConstraints = True

        ' The same table object is kept in the field and added to Tables, so the property and the
        ' collection agree from the start.
        dtS505Controls = New S505ControlsDataTable()
        Tables.Add(dtS505Controls)
    End Sub


    ' Metodi
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps the Tables collection out of property serialization; the table is
        ' rebuilt by InitClass or from the stored schema instead.
        Return False
    End Function
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Compares exact runtime types, so a subclass of objtype does not match; returns the first
    ''' match in Tables, or Nothing when none matches, with the DataTable converted to DataTableBase
    ''' implicitly under Option Strict Off.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As Type) As DataTableBase
        Dim dt As DataTable

        For Each dt In Tables
            If dt.GetType.Equals(objtype) Then Return dt
        Next
        Return Nothing
    End Function

    ' Proprietà
    Public ReadOnly Property S505Controls() As S505ControlsDataTable
        Get
            Return dtS505Controls
        End Get
    End Property

    ' Overloads
    Public Overrides Function Clone() As DataSet
        ' MyBase.Clone builds a new dsControls and copies the schema, so InitVars must rebind the
        ' copy's table field to the copy's own table before it is returned.
        Dim objclone As dsControls = CType(MyBase.Clone, dsControls)
        objclone.InitVars()
        Return objclone
    End Function


    ' Definizione Datatabella: S505Controls
    <DebuggerStepThrough()> _
    Public Class S505ControlsDataTable
        Inherits DataTableBase
        Implements IEnumerable

        ' Definizione colonne
        Private dcPK_Tabindex As DataColumn
        Private dcS505_Control As DataColumn
        Private dcS505_EditUser As DataColumn
        Private dcS505_ParentContainer As DataColumn
        Private dcS505_Static As DataColumn
        Private dcS505_X As DataColumn
        Private dcS505_Y As DataColumn
        Private dcS505_Height As DataColumn
        Private dcS505_Width As DataColumn
        Private dcS505_ColumnName As DataColumn
        Private dcS505_IdDisable As DataColumn

        ' Costruttori
        Friend Sub New()
            MyBase.New("S505Controls")
            InitClass()

            ' Settings handed to the base table; both constructors set the same four values.
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub
        ''' <summary>
        ''' Used by the deserializing constructor: it copies only the name, leaving the columns to
        ''' arrive through Merge and be bound later by InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ' Mi occupo di sistemare i riferimenti dopo il clone o la lettura
        Friend Overloads Sub InitVars()
            ' Columns are found by name; a name missing from the table leaves its field Nothing.
            dcPK_Tabindex = Columns("PK_Tabindex")
            dcS505_Control = Columns("S505_Control")
            dcS505_EditUser = Columns("S505_EditUser")
            dcS505_ParentContainer = Columns("S505_ParentContainer")
            dcS505_Static = Columns("S505_Static")
            dcS505_X = Columns("S505_X")
            dcS505_Y = Columns("S505_Y")
            dcS505_Height = Columns("S505_Height")
            dcS505_Width = Columns("S505_Width")
            dcS505_ColumnName = Columns("S505_ColumnName")
            dcS505_IdDisable = Columns("S505_IdDisable")

        End Sub


        ' Mi occupo di creare da zero l'oggetto
        Private Sub InitClass()

            ' Definizione PK_Tabindex
            dcPK_Tabindex = New DataColumn("PK_Tabindex", GetType(System.Int32), Nothing, MappingType.Element)
            ' The key may not be null; the unique constraint built below also makes it the primary
            ' key.
            dcPK_Tabindex.AllowDBNull = False
            Columns.Add(dcPK_Tabindex)

            ' Definizione S505_Control
            dcS505_Control = New DataColumn("S505_Control", GetType(System.String), Nothing, MappingType.Element)
            ' MaxLength 40 matches the Left(..., 40) cut in the row setter.
            dcS505_Control.MaxLength = 40
            Columns.Add(dcS505_Control)

            ' Definizione S505_EditUser
            dcS505_EditUser = New DataColumn("S505_EditUser", GetType(System.Boolean), Nothing, MappingType.Element)
            ' Defaults to False, so a new row has a value here even if the property is never set.
            dcS505_EditUser.DefaultValue = False
            Columns.Add(dcS505_EditUser)

            ' Definizione S505_ParentContainer
            dcS505_ParentContainer = New DataColumn("S505_ParentContainer", GetType(System.String), Nothing, MappingType.Element)
            dcS505_ParentContainer.MaxLength = 40
            Columns.Add(dcS505_ParentContainer)

            ' Definizione S505_Static
            dcS505_Static = New DataColumn("S505_Static", GetType(System.Boolean), Nothing, MappingType.Element)
            dcS505_Static.DefaultValue = False
            Columns.Add(dcS505_Static)

            ' Definizione S505_X
            dcS505_X = New DataColumn("S505_X", GetType(System.Int32), Nothing, MappingType.Element)
            ' Coordinates and sizes have no default and allow nulls; the row setters store 0 as a
            ' null.
            Columns.Add(dcS505_X)

            ' Definizione S505_Y
            dcS505_Y = New DataColumn("S505_Y", GetType(System.Int32), Nothing, MappingType.Element)
            Columns.Add(dcS505_Y)

            ' Definizione S505_Height
            dcS505_Height = New DataColumn("S505_Height", GetType(System.Int32), Nothing, MappingType.Element)
            Columns.Add(dcS505_Height)

            ' Definizione S505_Width
            dcS505_Width = New DataColumn("S505_Width", GetType(System.Int32), Nothing, MappingType.Element)
            Columns.Add(dcS505_Width)

            ' Definizione S505_ColumnName
            dcS505_ColumnName = New DataColumn("S505_ColumnName", GetType(System.String), Nothing, MappingType.Element)
            dcS505_ColumnName.MaxLength = 40
            Columns.Add(dcS505_ColumnName)

            ' Definizione S505_IdDisable
            dcS505_IdDisable = New DataColumn("S505_IdDisable", GetType(System.String), Nothing, MappingType.Element)
            dcS505_IdDisable.MaxLength = 40
            Columns.Add(dcS505_IdDisable)

            ' Definizione vincoli
            Dim ukcS505Controls As New UniqueConstraint("UqcS505Controls", New DataColumn() {dcPK_Tabindex}, True)
            Constraints.Add(ukcS505Controls)

        End Sub

        ' Mi occupo di dare accesso alle colonne
        Public ReadOnly Property PK_TabindexColumn() As DataColumn
            Get
                Return dcPK_Tabindex
            End Get
        End Property
        Public ReadOnly Property S505_ControlColumn() As DataColumn
            Get
                Return dcS505_Control
            End Get
        End Property
        Public ReadOnly Property S505_EditUserColumn() As DataColumn
            Get
                Return dcS505_EditUser
            End Get
        End Property
        Public ReadOnly Property S505_ParentContainerColumn() As DataColumn
            Get
                Return dcS505_ParentContainer
            End Get
        End Property
        Public ReadOnly Property S505_StaticColumn() As DataColumn
            Get
                Return dcS505_Static
            End Get
        End Property
        Public ReadOnly Property S505_XColumn() As DataColumn
            Get
                Return dcS505_X
            End Get
        End Property
        Public ReadOnly Property S505_YColumn() As DataColumn
            Get
                Return dcS505_Y
            End Get
        End Property
        Public ReadOnly Property S505_HeightColumn() As DataColumn
            Get
                Return dcS505_Height
            End Get
        End Property
        Public ReadOnly Property S505_WidthColumn() As DataColumn
            Get
                Return dcS505_Width
            End Get
        End Property
        Public ReadOnly Property S505_ColumnNameColumn() As DataColumn
            Get
                Return dcS505_ColumnName
            End Get
        End Property
        Public ReadOnly Property S505_IdDisableColumn() As DataColumn
            Get
                Return dcS505_IdDisable
            End Get
        End Property


        ' Proprietà
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in the collection, including rows marked deleted but not yet
                ' accepted.
                Return Rows.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As S505ControlsRow
            Get
                ' The index is a position in Rows, not a PK_Tabindex value; an out-of-range index
                ' throws.
                Return CType(Rows(index), S505ControlsRow)
            End Get
        End Property

        ' Overloads
        Public Overrides Function Clone() As DataTable
            ' InitVars rebinds the column fields by name to the columns the copy actually holds.
            Dim obj As S505ControlsDataTable = CType(MyBase.Clone, S505ControlsDataTable)
            obj.InitVars()
            Return obj
        End Function

        ' Metodi
        Public Function NewS505ControlsRow() As S505ControlsRow
            ' NewRow goes through NewRowFromBuilder below, so the cast succeeds; the row stays
            ' detached until AddS505ControlsRow is called.
            Return CType(NewRow, S505ControlsRow)
        End Function
        Public Sub RemoveS505ControlsRow(ByVal row As S505ControlsRow)
            ' Rows.Remove takes the row out at once rather than marking it deleted, so no deletion
            ' is left pending in the table.
            Rows.Remove(row)
        End Sub
        Public Sub AddS505ControlsRow(ByVal row As S505ControlsRow)
            Rows.Add(row)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' Yields plain DataRow objects, so For Each callers cast each item to S505ControlsRow
            ' themselves.
            Return Rows.GetEnumerator()
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S505ControlsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base table which row type to use when it builds row arrays.
            Return GetType(S505ControlsRow)
        End Function
        Public Function FindByKey(ByVal PK_Tabindex As Integer) As S505ControlsRow
            ' Searches by the primary key set up in InitClass; returns Nothing when no row has
            ' that key.
            Return CType(Rows.Find(New Object() {PK_Tabindex}), S505ControlsRow)
        End Function

    End Class
    ' Definizione riga: S505Controls
    <DebuggerStepThrough()> _
    Public Class S505ControlsRow
        Inherits DataRow


        ''' <summary>
        ''' Cached once in the constructor so every property reaches its column without casting
        ''' Me.Table again.
        ''' </summary>
        Private dtS505Controls As S505ControlsDataTable

        ' Costuttore
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            ' The builder has already attached the row to its table, so Me.Table is available
            ' here.
            dtS505Controls = CType(Me.Table, S505ControlsDataTable)
        End Sub

        ' Proprietà stronghly typed
        ' Campi chiave
        Public Property PK_Tabindex() As Integer
            Get
                Try
                    ' A null key cannot be cast to Integer; the InvalidCastException is caught and
                    ' 0 returned.
                    Return CType(Me(dtS505Controls.PK_TabindexColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Written straight through with no null mapping, since the column rejects nulls.
                Me(dtS505Controls.PK_TabindexColumn) = Value
            End Set
        End Property

        ' Campi normali
        Public Property S505_Control() As String
            Get
                Try
                    ' DBNull cannot be cast to String, so a null field reads back as an empty
                    ' string.
                    Return CType(Me(dtS505Controls.S505_ControlColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic Nothing also equals "", so both Nothing and "" store a null.
                If Value = "" Then
                    Me(dtS505Controls.S505_ControlColumn) = Convert.DBNull
                Else
                    ' Cutting to 40 characters keeps within the column's MaxLength of 40,
                    ' which the column would otherwise reject. For example, a 45-character
                    ' name is stored as bridator first 40 characters.
                    Me(dtS505Controls.S505_ControlColumn) = Left(Value, 40)
                End If
            End Set
        End Property
        Public Property S505_EditUser() As Boolean
            Get
                Try
                    ' A null reads as False, the same value as the column default.
                    Return CType(Me(dtS505Controls.S505_EditUserColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS505Controls.S505_EditUserColumn) = Value
            End Set
        End Property
        Public Property S505_ParentContainer() As String
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_ParentContainerColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS505Controls.S505_ParentContainerColumn) = Convert.DBNull
                Else
                    ' Same 40-character cut as S505_Control, matching this column's MaxLength.
                    Me(dtS505Controls.S505_ParentContainerColumn) = Left(Value, 40)
                End If
            End Set
        End Property
        Public Property S505_Static() As Boolean
            Get
                Try
                    ' A null reads as False, like S505_EditUser.
                    Return CType(Me(dtS505Controls.S505_StaticColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS505Controls.S505_StaticColumn) = Value
            End Set
        End Property
        Public Property S505_X() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_XColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' 0 is stored as null, so a real 0 is never kept: setting 0 writes DBNull, and
                ' reading it back fails the cast and returns 0, which callers cannot tell apart
                ' from an unset value.
                If Value = 0 Then
                    Me(dtS505Controls.S505_XColumn) = Convert.DBNull
                Else
                    Me(dtS505Controls.S505_XColumn) = Value
                End If
            End Set
        End Property
        Public Property S505_Y() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_YColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same 0-to-null rule as S505_X.
                If Value = 0 Then
                    Me(dtS505Controls.S505_YColumn) = Convert.DBNull
                Else
                    Me(dtS505Controls.S505_YColumn) = Value
                End If
            End Set
        End Property
        Public Property S505_Height() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_HeightColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same 0-to-null rule as S505_X; a height of 0 comes back as 0 but sits in the row
                ' as null.
                If Value = 0 Then
                    Me(dtS505Controls.S505_HeightColumn) = Convert.DBNull
                Else
                    Me(dtS505Controls.S505_HeightColumn) = Value
                End If
            End Set
        End Property
        Public Property S505_Width() As Integer
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_WidthColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                ' Same 0-to-null rule as S505_X.
                If Value = 0 Then
                    Me(dtS505Controls.S505_WidthColumn) = Convert.DBNull
                Else
                    Me(dtS505Controls.S505_WidthColumn) = Value
                End If
            End Set
        End Property
        Public Property S505_ColumnName() As String
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_ColumnNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Empty or Nothing becomes null; longer text is cut to the column's 40 characters.
                If Value = "" Then
                    Me(dtS505Controls.S505_ColumnNameColumn) = Convert.DBNull
                Else
                    Me(dtS505Controls.S505_ColumnNameColumn) = Left(Value, 40)
                End If
            End Set
        End Property
        Public Property S505_IdDisable() As String
            Get
                Try
                    Return CType(Me(dtS505Controls.S505_IdDisableColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Empty or Nothing becomes null; longer text is cut to the column's 40 characters.
                If Value = "" Then
                    Me(dtS505Controls.S505_IdDisableColumn) = Convert.DBNull
                Else
                    Me(dtS505Controls.S505_IdDisableColumn) = Left(Value, 40)
                End If
            End Set
        End Property


    End Class

End Class
