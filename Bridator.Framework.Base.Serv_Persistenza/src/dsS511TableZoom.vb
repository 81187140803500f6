' Defines a typed DataSet holding a single table with four string key columns and six optional
' detail columns, plus a typed row class that reads and writes those columns through properties. A
' normal construction builds the table and its columns in code. Deserialization instead rebuilds
' the table from a stored XML schema and binds the column fields afterwards. The dataset, the
' table and each row keep cached references (the table field, the column fields, the row's table
' field), and the InitVars methods refresh them whenever a copy is made by cloning or
' deserialization. The row properties map null cells to "", 0 or False on read, and map "" or 0
' back to null on write.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Collections
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Data.SqlTypes

Imports Bridator.Framework.Base.Serv_DefBase

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(), _
System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS511TableZoom
  Inherits DataSetBase


  ''' <summary>
  ''' Cached typed table. It is set by InitClass or InitVars and is Nothing when the dataset has no
  ''' table with this name.
  ''' </summary>
  Private dtS511TableZoom As S511TableZoomDataTable

#Region " Costruttore & inizializzazione "
  Public Sub New()
    MyBase.new()
    InitClass()
  End Sub

  'Serialization constructor
  Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
    ' Option Strict Off lets the Object returned by GetValue be assigned to a String without an
    ' explicit cast.
    Dim strSchema As String = info.GetValue("XmlSchema", GetType(System.String))
    If Not strSchema Is Nothing Then
      'Leggo lo schema
      Dim ds As New DataSet()
      ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
      ' The typed table is added before the Merge so that Merge, which matches tables by name,
      ' adds the schema's columns to this typed instance instead of creating a plain DataTable.
      If Not (ds.Tables("S511TableZoom") Is Nothing) Then _
        Me.Tables.Add(New S511TableZoomDataTable(ds.Tables("S511TableZoom")))
      Me.DataSetName = ds.DataSetName
      Me.EnforceConstraints = ds.EnforceConstraints
      ' MissingSchemaAction.Add copies the schema's columns and constraints into the typed table,
      ' which was created without columns.
      Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
      ' Must run after the Merge, because the column fields can only be bound once the columns
      ' exist.
      Me.InitVars()
    Else
      InitClass()
    End If

    ' Called last, once the typed table and its columns exist, so the serialized content has a
    ' place to go.
    MyBase.GetSerializationData(info, context)
  End Sub

  Friend Sub InitVars()
    ' Looks the table up by name. If that table is a plain DataTable rather than the typed class,
    ' CType throws InvalidCastException.
    dtS511TableZoom = CType(Me.Tables("S511TableZoom"), S511TableZoomDataTable)
    If Not dtS511TableZoom Is Nothing Then dtS511TableZoom.InitVars()
  End Sub

  Private Sub InitClass()
    Me.DataSetName = "dsS511TableZoom"
    Me.EnforceConstraints = True

    dtS511TableZoom = New S511TableZoomDataTable()
    Me.Tables.Add(dtS511TableZoom)

  End Sub
#End Region

#Region " Table & Relation Serialization "
  ''' <summary>
  ''' Returning False keeps Tables and Relations from being serialized as separate content, since
  ''' both constructors rebuild the table themselves.
  ''' </summary>
  Protected Overrides Function ShouldSerializeTables() As Boolean
    Return False
  End Function

  Protected Overrides Function ShouldSerializeRelations() As Boolean
    Return False
  End Function
#End Region

#Region " Nuovi metodi "
  ''' <summary>
  ''' Compares exact runtime types, so a subclass of objtype does not match. Returns the first
  ''' match, or Nothing if there is none. The DataTable is narrowed to DataTableBase at run time.
  ''' </summary>
  Public Function GetTabellaByType(ByVal objtype As Type) As Serv_DefBase.DataTableBase

    Dim tbl As DataTable
    For Each tbl In MyBase.Tables
      If Object.Equals(tbl.GetType(), objtype) Then
        Return tbl
      End If
    Next
    Return Nothing

  End Function
#End Region

#Region "Propriet\ Pubbliche"
  Public ReadOnly Property S511TableZoom() As S511TableZoomDataTable
    Get
      Return dtS511TableZoom
    End Get
  End Property
#End Region

#Region " Clone "
  '''<summary>
  ''' Clona la struttura del dataset.
  '''</summary>
  Public Overrides Function Clone() As DataSet
    Dim ds As dsS511TableZoom

    ' The cast succeeds because the base Clone creates an instance of the same runtime type.
    ' InitVars then rebinds the field to the clone's own table.
    ds = CType(MyBase.Clone(), dsS511TableZoom)
    ds.InitVars()

    Return ds
  End Function
#End Region

#Region " Data Table "
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S511TableZoomDataTable
    Inherits DataTableBase
    Implements System.Collections.IEnumerable

#Region "Dichiarazione delle colonne della tabella"

    Private dcPK_IdentificatoZoom As DataColumn
    Private dcPK_SubCodiceZoom As DataColumn
    Private dcPK_SiglaUtente As DataColumn
    Private dcPK_TableName As DataColumn
    Private dcS511_Ord As DataColumn
    Private dcS511_DB As DataColumn
    Private dcS511_SufDB As DataColumn
    Private dcS511_DTInner As DataColumn
    Private dcS511_On As DataColumn
    Private dcS511_Primary As DataColumn

#End Region

#Region " Costruttore & Inizializzazione "
    Friend Sub New()
      ' Both constructors set these four base properties to the same values, so a deserialized
      ' table and a built table carry identical settings.
      MyBase.new("S511TableZoom")
      Me.InitClass()
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 0
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub New(ByVal table As DataTable)
      ' Unlike the parameterless constructor, this one does not call InitClass. Bridator columns come
      ' from the later Merge and are bound by InitVars.
      MyBase.new(table.TableName)
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 0
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub InitVars()

      ' Columns missing from the collection leave their field as Nothing, and the matching column
      ' property then returns Nothing.
      dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
      dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
      dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
      dcPK_TableName = MyBase.Columns("PK_TableName")
      dcS511_Ord = MyBase.Columns("S511_Ord")
      dcS511_DB = MyBase.Columns("S511_DB")
      dcS511_SufDB = MyBase.Columns("S511_SufDB")
      dcS511_DTInner = MyBase.Columns("S511_DTInner")
      dcS511_On = MyBase.Columns("S511_On")
      dcS511_Primary = MyBase.Columns("S511_Primary")

    End Sub

    Private Sub InitClass()

      dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcPK_IdentificatoZoom.MaxLength = 40
      ' The four key columns reject null. The row setters for these columns never write DBNull.
      dcPK_IdentificatoZoom.AllowDBNull = False
      MyBase.Columns.Add(dcPK_IdentificatoZoom)
      dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcPK_SubCodiceZoom.MaxLength = 5
      dcPK_SubCodiceZoom.AllowDBNull = False
      MyBase.Columns.Add(dcPK_SubCodiceZoom)
      dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcPK_SiglaUtente.MaxLength = 10
      dcPK_SiglaUtente.AllowDBNull = False
      MyBase.Columns.Add(dcPK_SiglaUtente)
      dcPK_TableName = New DataColumn("PK_TableName", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcPK_TableName.MaxLength = 100
      dcPK_TableName.AllowDBNull = False
      MyBase.Columns.Add(dcPK_TableName)
      ' The integer and the remaining string columns allow null. Their setters store DBNull for 0
      ' or "".
      dcS511_Ord = New DataColumn("S511_Ord", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
      MyBase.Columns.Add(dcS511_Ord)
      dcS511_DB = New DataColumn("S511_DB", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcS511_DB.MaxLength = 40
      MyBase.Columns.Add(dcS511_DB)
      dcS511_SufDB = New DataColumn("S511_SufDB", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcS511_SufDB.MaxLength = 5
      MyBase.Columns.Add(dcS511_SufDB)
      dcS511_DTInner = New DataColumn("S511_DTInner", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcS511_DTInner.MaxLength = 200
      MyBase.Columns.Add(dcS511_DTInner)
      dcS511_On = New DataColumn("S511_On", GetType(System.String), Nothing, System.Data.MappingType.Element)
      dcS511_On.MaxLength = 400
      MyBase.Columns.Add(dcS511_On)
      dcS511_Primary = New DataColumn("S511_Primary", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      ' With this default, a new row reads False until it is set.
      dcS511_Primary.DefaultValue = False
      MyBase.Columns.Add(dcS511_Primary)
      ' The final True makes the four key columns the table's primary key, in this order.
      ' FindByKey depends on that key, and adding a row whose key already exists raises a
      ' ConstraintException while constraints are enforced.
      Me.Constraints.Add(New UniqueConstraint("UqcS511TableZoom", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_TableName}, True))
    End Sub


#End Region

#Region " public property per l'accesso alle colonne della tabella "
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
    Public ReadOnly Property PK_TableNameColumn() As DataColumn
      Get
        Return dcPK_TableName
      End Get
    End Property
    Public ReadOnly Property S511_OrdColumn() As DataColumn
      Get
        Return dcS511_Ord
      End Get
    End Property
    Public ReadOnly Property S511_DBColumn() As DataColumn
      Get
        Return dcS511_DB
      End Get
    End Property
    Public ReadOnly Property S511_SufDBColumn() As DataColumn
      Get
        Return dcS511_SufDB
      End Get
    End Property
    Public ReadOnly Property S511_DTInnerColumn() As DataColumn
      Get
        Return dcS511_DTInner
      End Get
    End Property
    Public ReadOnly Property S511_OnColumn() As DataColumn
      Get
        Return dcS511_On
      End Get
    End Property
    Public ReadOnly Property S511_PrimaryColumn() As DataColumn
      Get
        Return dcS511_Primary
      End Get
    End Property
#End Region

#Region "Public property per l'accesso tramite indici"
    Public ReadOnly Property Count() As Integer
      Get
        Return MyBase.Rows.Count
      End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As S511TableZoomRow
      Get
        ' The cast always succeeds for rows created by this table. An index outside 0 to Count - 1
        ' throws from the Rows collection.
        Return CType(MyBase.Rows(index), S511TableZoomRow)
      End Get
    End Property
#End Region

#Region " Clone "
    '''<summary>
    ''' Clona la struttura della tabella.
    '''</summary>
    Public Overrides Function Clone() As DataTable
      Dim t As S511TableZoomDataTable

      t = CType(MyBase.Clone(), S511TableZoomDataTable)
      ' Same pattern as the dataset Clone: the copied structure gets its column fields rebound to
      ' its own columns.
      t.InitVars()

      Return t
    End Function
#End Region

    Public Function NewS511TableZoomRow() As S511TableZoomRow
      ' NewRow goes through NewRowFromBuilder, so the result is a typed row. It stays detached
      ' until passed to AddS511TableZoomRow.
      Return CType(Me.NewRow, S511TableZoomRow)
    End Function

    Public Sub RemoveS511TableZoomRow(ByVal row As S511TableZoomRow)
      MyBase.Rows.Remove(row)
    End Sub

    Public Sub AddS511TableZoomRow(ByVal row As S511TableZoomRow)
      ' Adding the row runs the null checks on the key columns and the unique key check.
      MyBase.Rows.Add(row)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return MyBase.Rows.GetEnumerator
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
      ' The hook through which every row of this table becomes a typed row.
      Return New S511TableZoomRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(S511TableZoomRow)
    End Function

    Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_TableName As String) As S511TableZoomRow
      ' The values must be in key-column order (identifier, sub-code, user, table name). Returns
      ' Nothing when no row matches.
      Return CType(MyBase.Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_TableName}), S511TableZoomRow)
    End Function
  End Class
#End Region

#Region " Data Row "
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S511TableZoomRow
    Inherits DataRow


    Private dtS511TableZoom As S511TableZoomDataTable
#Region " Costruttore "
    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
      MyBase.New(rb)

      ' The builder already ties the row to its table, so Me.Table can be cast and cached here for
      ' every property below.
      dtS511TableZoom = CType(Me.Table, S511TableZoomDataTable)
    End Sub
#End Region

#Region " Get/set dei campi della tabella "

    Public Property PK_IdentificatoZoom() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.PK_IdentificatoZoomColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        ' Left trims to the column's MaxLength, so a 45-character value keeps bridator first 40.
        ' Nothing becomes "" here, never null, because key columns do not allow null.
        Me(Me.dtS511TableZoom.PK_IdentificatoZoomColumn) = Left(Value, 40)
      End Set
    End Property
    Public Property PK_SubCodiceZoom() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.PK_SubCodiceZoomColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS511TableZoom.PK_SubCodiceZoomColumn) = Left(Value, 5)
      End Set
    End Property
    Public Property PK_SiglaUtente() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.PK_SiglaUtenteColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS511TableZoom.PK_SiglaUtenteColumn) = Left(Value, 10)
      End Set
    End Property
    Public Property PK_TableName() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.PK_TableNameColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS511TableZoom.PK_TableNameColumn) = Left(Value, 100)
      End Set
    End Property
    Public Property S511_Ord() As Int32
      Get
        Try
          ' A null cell reads as 0.
          Return CType(Me(dtS511TableZoom.S511_OrdColumn), Int32)
        Catch e As InvalidCastException
          Return 0
        End Try
      End Get
      Set(ByVal Value As Int32)
        ' Stores 0 as null. Writing 0 and then reading it still returns 0, but the database value
        ' is null, so a stored 0 and a missing value look the same.
        If Value = 0 Then
          Me(Me.dtS511TableZoom.S511_OrdColumn) = Convert.DBNull
        Else
          Me(Me.dtS511TableZoom.S511_OrdColumn) = Value
        End If
      End Set
    End Property
    Public Property S511_DB() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.S511_DBColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        ' In VB, Nothing = "" is True, so both Nothing and "" are stored as null. Any other value
        ' is trimmed to the column's 40 characters.
        If Value = "" Then
          Me(Me.dtS511TableZoom.S511_DBColumn) = Convert.DBNull
        Else
          Me(Me.dtS511TableZoom.S511_DBColumn) = Left(Value, 40)
        End If
      End Set
    End Property
    Public Property S511_SufDB() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.S511_SufDBColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        ' Same null mapping as S511_DB, with values trimmed to 5 characters. For example,
        ' "ABCDEFG" is stored as "ABCDE".
        If Value = "" Then
          Me(Me.dtS511TableZoom.S511_SufDBColumn) = Convert.DBNull
        Else
          Me(Me.dtS511TableZoom.S511_SufDBColumn) = Left(Value, 5)
        End If
      End Set
    End Property
    Public Property S511_DTInner() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.S511_DTInnerColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        ' Same null mapping, with values trimmed to the column's 200 characters.
        If Value = "" Then
          Me(Me.dtS511TableZoom.S511_DTInnerColumn) = Convert.DBNull
        Else
          Me(Me.dtS511TableZoom.S511_DTInnerColumn) = Left(Value, 200)
        End If
      End Set
    End Property
    Public Property S511_On() As String
      Get
        Try
          Return CType(Me(dtS511TableZoom.S511_OnColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        ' Same null mapping, with values trimmed to the column's 400 characters.
        If Value = "" Then
          Me(Me.dtS511TableZoom.S511_OnColumn) = Convert.DBNull
        Else
          Me(Me.dtS511TableZoom.S511_OnColumn) = Left(Value, 400)
        End If
      End Set
    End Property
    Public Property S511_Primary() As Boolean
      Get
        Try
          Return CType(Me(dtS511TableZoom.S511_PrimaryColumn), Boolean)
        Catch e As InvalidCastException
          ' A null cell reads as False, the same as the column default.
          Return False
        End Try
      End Get
      Set(ByVal Value As Boolean)
        ' Stores True or False directly, so this setter never writes null.
        Me(Me.dtS511TableZoom.S511_PrimaryColumn) = Value
      End Set
    End Property
#End Region

  End Class
#End Region

End Class
