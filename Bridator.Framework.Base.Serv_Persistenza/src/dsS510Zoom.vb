' Defines a typed ADO.NET DataSet holding one table, S510Zoom, with a typed table class and a
' typed row class nested inside it. The dataset either builds the table in code through InitClass
' or, when deserialized, rebuilds it from an XML schema string. Any path that creates the table
' without its own InitClass must then call InitVars, so the cached column fields point at the
' table's real columns before the row properties use them. Row setters trim strings to each
' column's MaxLength and store empty optional text as DBNull, and the getters turn DBNull back
' into "" or False.
Imports System.Data
Imports System.Xml
Imports System.IO
Imports System.Runtime.Serialization
Imports Bridator.Framework.Base.Serv_DefBase


<Serializable(), System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS510Zoom
    Inherits Bridator.Framework.Base.Serv_DefBase.DataSetBase

    ''' <summary>
    ''' Cached typed reference to the single table; it stays Nothing if no table named S510Zoom
    ''' exists, for example after deserializing a schema that lacks it.
    ''' </summary>
    Private dtS510Zoom As S510ZoomDataTable
    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub
    ''' <summary>
    ''' Rebuilds the dataset from a serialization payload. When an "XmlSchema" entry is present, the
    ''' schema is read into a throwaway DataSet. The typed table is added with only its name, and
    ''' Merge with MissingSchemaAction.Add then copies the columns into it. That temporary DataSet
    ''' holds schema only and no rows. InitVars then binds the fields, and GetSerializationData
    ''' loads the serialized data last, once the schema exists.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        Dim schema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not schema Is Nothing Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(schema)))
            ' The typed table is added only if the schema names it, so a schema without S510Zoom
            ' leaves dtS510Zoom as Nothing after InitVars.
            If (ds.Tables("S510Zoom") IsNot Nothing) Then
                MyBase.Tables.Add(New S510ZoomDataTable(ds.Tables("S510Zoom")))
            End If

            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            InitVars()
        Else

            InitClass()

        End If
        Me.GetSerializationData(info, context)
    End Sub

#Region "       ***  Funzioni ed utilities di InitClass  ***                    "
    ''' <summary>
    ''' Rebinds the cached table field by name and lets the table rebind its column fields. It is
    ''' needed after deserialization and after Clone, where the tables are not the ones InitClass
    ''' created.
    ''' </summary>
    Friend Sub InitVars()
        dtS510Zoom = CType(MyBase.Tables("S510Zoom"), S510ZoomDataTable)
        If Not dtS510Zoom Is Nothing Then
            dtS510Zoom.InitVars()
        End If

    End Sub
    ''' <summary>
    ''' Builds the schema in code for a new, empty dataset. With EnforceConstraints on, a duplicate
    ''' three-part key raises a ConstraintException as soon as the row is added.
    ''' </summary>
    Private Sub InitClass()

        MyBase.DataSetName = "dsS510Zoom"

        MyBase.EnforceConstraints = True

        'Tabella S510Zoom
        Me.dtS510Zoom = New S510ZoomDataTable()
        MyBase.Tables.Add(dtS510Zoom)

    End Sub

#End Region

#Region "       ***  Funzioni richiamate dal Deserializzatore  ****                 "
    ''' <summary>
    ''' Returning False keeps the Tables and Relations collections from being persisted as
    ''' properties, because the constructors rebuild them from code or from the schema.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Compares exact runtime types, so a table whose type derives from objtype does not match. It
    ''' returns Nothing when no table matches or the dataset has no tables.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As Type) As Serv_DefBase.DataTableBase
        Dim myTab As DataTable
        For Each myTab In Me.Tables
            If myTab.GetType().Equals(objtype) Then
                Return CType(CObj(myTab), Serv_DefBase.DataTableBase)
            End If
        Next
        Return Nothing
    End Function

#Region "       ***  Definizioni Tabelle del DataSet  ***                           "
    Public ReadOnly Property S510Zoom() As S510ZoomDataTable
        Get
            Return dtS510Zoom
        End Get
    End Property


#End Region


    ''' <summary>
    ''' Scatena al clonazione del dataset cosa che non sempre avviene
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As DataSet

        ' The cast relies on the base clone creating an instance of this same runtime type.
        Dim newDataset As dsS510Zoom = CType(MyBase.Clone(), dsS510Zoom)
        ' This points the clone's column fields at bridator own table rather than at the source's.
        newDataset.InitVars()

        Return newDataset

    End Function

#Region "      *********  Definizione delle tabelle         ******            "


#Region "      Tabella S510Zoom         "

    ''' <summary>
    ''' Typed wrapper over the S510Zoom table. The three PK_ columns form its primary key, and the
    ''' other columns are optional text plus one Boolean flag.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S510ZoomDataTable
        Inherits Bridator.Framework.Base.Serv_DefBase.DataTableBase : Implements IEnumerable

        Private dcPK_IdentificatoZoom As DataColumn

        Private dcPK_SubCodiceZoom As DataColumn

        Private dcPK_SiglaUtente As DataColumn

        Private dcS510_Where As DataColumn

        Private dcS510_KeyForm As DataColumn

        Private dcS510_Caption As DataColumn

        Private dcS510_Inactive As DataColumn

#Region "       ***  Inizializzazione Tabella  ****                                 "

        Friend Sub New()
            MyBase.New("S510Zoom")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"

        End Sub

        ''' <summary>
        ''' Used by the deserializing dataset constructor. It sets only the name and the four base
        ''' settings and builds no columns, so columns must come from a later Merge and be bound
        ''' with InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"

        End Sub

        ''' <summary>
        ''' Looks each column up by name. A column missing from the table leaves its field as
        ''' Nothing, and the matching row property would then fail.
        ''' </summary>
        Friend Sub InitVars()


            Me.dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")


            Me.dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")

            Me.dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")

            Me.dcS510_Where = MyBase.Columns("S510_Where")

            Me.dcS510_KeyForm = MyBase.Columns("S510_KeyForm")

            Me.dcS510_Caption = MyBase.Columns("S510_Caption")


            Me.dcS510_Inactive = MyBase.Columns("S510_Inactive")


        End Sub

        Private Sub InitClass()

            'PK_IdentificatoZoom
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' MaxLength is enforced by ADO.NET when a value is stored. The row setters cut values
            ' with Left so they stay within these limits.
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            'PK_SubCodiceZoom
            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            'PK_SiglaUtente
            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            'Where
            dcS510_Where = New DataColumn("S510_Where", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS510_Where.MaxLength = 100
            MyBase.Columns.Add(dcS510_Where)

            'KeyForm
            dcS510_KeyForm = New DataColumn("S510_KeyForm", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS510_KeyForm.MaxLength = 40
            MyBase.Columns.Add(dcS510_KeyForm)

            'Caption
            dcS510_Caption = New DataColumn("S510_Caption", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS510_Caption.MaxLength = 100
            MyBase.Columns.Add(dcS510_Caption)

            'Inactive
            dcS510_Inactive = New DataColumn("S510_Inactive", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
            ' A new row starts with False here, so the flag is not DBNull unless it is set to
            ' DBNull explicitly.
            dcS510_Inactive.DefaultValue = False
            MyBase.Columns.Add(dcS510_Inactive)

            'Vincolo di univocità del valore 
            Me.Constraints.Add(New UniqueConstraint("UqcS510Zoom", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente}, True))

        End Sub
#End Region

#Region "       ***  Definizioni delle colonne  ***         "

        Public ReadOnly Property PK_IdentificatoZoomColumn() As DataColumn
            Get
                Return dcPK_IdentificatoZoom
            End Get
        End Property


        Public ReadOnly Property PK_SubCodiceZoomColumn() As DataColumn
            Get
                Return dcPK_SubCodiceZoom
            End Get
        End Property


        Public ReadOnly Property PK_SiglaUtenteColumn() As DataColumn
            Get
                Return dcPK_SiglaUtente
            End Get
        End Property


        Public ReadOnly Property S510_WhereColumn() As DataColumn
            Get
                Return dcS510_Where
            End Get
        End Property


        Public ReadOnly Property S510_KeyFormColumn() As DataColumn
            Get
                Return dcS510_KeyForm
            End Get
        End Property


        Public ReadOnly Property S510_CaptionColumn() As DataColumn
            Get
                Return dcS510_Caption
            End Get
        End Property


        Public ReadOnly Property S510_InactiveColumn() As DataColumn
            Get
                Return dcS510_Inactive
            End Get
        End Property

#End Region


        Public ReadOnly Property Count() As Integer
            Get
                Return MyBase.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Out-of-range indexes fail in the underlying Rows collection rather than returning
        ''' Nothing.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S510ZoomRow
            Get
                Return CType(MyBase.Rows(index), S510ZoomRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable


            ' As with the dataset, the clone gets new DataColumn objects, so InitVars must point
            ' the fields at them; otherwise the clone's rows would index the source table's
            ' columns.
            Dim newDataTable As S510ZoomDataTable = CType(MyBase.Clone(), S510ZoomDataTable)
            newDataTable.InitVars()
            Return newDataTable

        End Function

        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder makes every row of this table an
        ''' S510ZoomRow.
        ''' </summary>
        Public Function NewS510ZoomRow() As S510ZoomRow
            Return CType(Me.NewRow(), S510ZoomRow)
        End Function

        Public Sub RemoveS510ZoomRow(ByVal row As S510ZoomRow)
            MyBase.Rows.Remove(row)
        End Sub

        Public Sub AddS510ZoomRow(ByVal row As S510ZoomRow)

            MyBase.Rows.Add(row)

        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Together with GetRowType, this makes NewRow, Rows and the row enumerator yield
        ''' S510ZoomRow objects, so the casts elsewhere in the table hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S510ZoomRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S510ZoomRow)
        End Function

        ''' <summary>
        ''' The values must follow the primary key's column order: identifier, sub-code, user code.
        ''' It returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String) As S510ZoomRow
            Return CType(MyBase.Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente}), S510ZoomRow)
        End Function

    End Class


#End Region

#Region "       ***  Definizioni della riga della tabella S510Zoom  ****           "
    ''' <summary>
    ''' Classe che implementa la dichiarazione formale delle strutture della tabella S510Zoom
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S510ZoomRow
        Inherits DataRow

        ''' <summary>
        ''' Taken from the row's own table when the row is built, so each property reads its column
        ''' through that table's cached fields.
        ''' </summary>
        Private dtS510Zoom As S510ZoomDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            dtS510Zoom = CType(Me.Table, S510ZoomDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                ' Casting DBNull to String throws InvalidCastException, so a null value reads as
                ' "".
                Try
                    Return CType(Me(dtS510Zoom.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get
            Set(ByVal Value As String)

                ' Left cuts to column length, so a 45-character identifier keeps bridator first 40.
                ' Left turns Nothing into "", so the non-null key is never set to null here.
                Me(dtS510Zoom.PK_IdentificatoZoomColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String

            Get

                Try
                    Return CType(Me(dtS510Zoom.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get
            Set(ByVal Value As String)
                ' Left keeps the first 5 characters, so "ABCDEFG" is stored as "ABCDE".
                Me(dtS510Zoom.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String

            Get
                Try
                    Return CType(Me(dtS510Zoom.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get
            Set(ByVal Value As String)
                ' Values longer than 10 characters keep only their first 10.
                Me(dtS510Zoom.PK_SiglaUtenteColumn) = Left(Value, 10)
            End Set
        End Property


        ''' <summary>
        ''' Proprietà Where Vedi campo WHERE del file.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property S510_Where() As String
            Get
                Try
                    Return CType(Me(dtS510Zoom.S510_WhereColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get
            Set(ByVal Value As String)
                ' Nothing also compares equal to "" here, so both store DBNull. The getter then
                ' returns "" again, so an empty value round-trips.
                If Value = "" Then
                    Me(dtS510Zoom.S510_WhereColumn) = Convert.DBNull
                Else
                    ' A 120-character clause is stored as its first 100 characters.
                    Me(dtS510Zoom.S510_WhereColumn) = Left(Value, 100)
                End If

            End Set
        End Property

        ''' <summary>
        ''' Proprietà KeyForm Vedi campo KEYFORM del file.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property S510_KeyForm() As String
            Get
                Try
                    Return CType(Me(dtS510Zoom.S510_KeyFormColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get
            Set(ByVal Value As String)
                ' As with S510_Where, an empty or Nothing value clears the column to DBNull
                ' instead of storing "".
                If Value = "" Then
                    Me(dtS510Zoom.S510_KeyFormColumn) = Convert.DBNull
                Else
                    Me(dtS510Zoom.S510_KeyFormColumn) = Left(Value, 40)
                End If

            End Set
        End Property


        ''' <summary>
        ''' Proprietà Caption Vedi campo CAPTION del file.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property S510_Caption() As String
            Get
                Try
                    Return CType(Me(dtS510Zoom.S510_CaptionColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try

            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS510Zoom.S510_CaptionColumn) = Convert.DBNull
                Else
                    ' Captions longer than 100 characters keep only their first 100.
                    Me(dtS510Zoom.S510_CaptionColumn) = Left(Value, 100)
                End If

            End Set
        End Property

        ''' <summary>
        ''' Proprietà Inattivo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property S510_Inactive() As Boolean
            Get
                Try
                    ' DBNull in the flag reads as False through the caught InvalidCastException.
                    Return CType(Me(dtS510Zoom.S510_InactiveColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try

            End Get
            Set(ByVal Value As Boolean)
                Me(dtS510Zoom.S510_InactiveColumn) = Value
            End Set

        End Property


    End Class

#End Region

#End Region


    End Class
