Option Strict Off
Option Explicit On

Imports Bridator.Framework.Base.Serv_DefBase

'''<summary>
''' Dataset associato alle tabelle RES_VisualStile-S501_ControlliDefault, RES_VisualStile-S502_ValoriFonts, RES_VisualStile-S503_ValoriColore e RES_VisualStile-S504_ValoriDefault.
'''</summary>
<Serializable(), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class dsFontsColore
  Inherits DataSetBase

#Region "Tabelle"

#Region "tabella S501_ControlliDefault."
  Private dtS501ControlliDefault As S501ControlliDefaultDataTable
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S501ControlliDefaultDataTable
    Inherits DataTableBase
    Implements IEnumerable

#Region "Definizione colonne"
    Private dcPK_ControlloName As DataColumn
    Private dcS501_Stile As DataColumn
#End Region

    Friend Sub New()
      MyBase.New("S501ControlliDefault")
      Call InitClass()
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 0
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub New(ByVal table As DataTable)
      MyBase.New(table.TableName)
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 0
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub InitVars()
      Me.dcPK_ControlloName = MyBase.Columns("PK_ControlloName")
      Me.dcS501_Stile = MyBase.Columns("S501_Stile")
    End Sub

    Private Sub InitClass()
      Me.dcPK_ControlloName = New DataColumn("PK_ControlloName", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcPK_ControlloName.MaxLength = 40
      Me.dcPK_ControlloName.AllowDBNull = False
      MyBase.Columns.Add(Me.dcPK_ControlloName)
      Me.dcS501_Stile = New DataColumn("S501_Stile", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS501_Stile.MaxLength = 40
      MyBase.Columns.Add(Me.dcS501_Stile)
      Dim udiS501ControlliDefault As UniqueConstraint = New UniqueConstraint("UqcS501ControlliDefault", New DataColumn() {Me.dcPK_ControlloName}, True)
      Me.Constraints.Add(udiS501ControlliDefault)
    End Sub

#Region "Metodi per il recupero delle singole colonne della tabella"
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

#End Region

    ''' <summary>
    ''' Restituisce il numero di righe attualmente presenti nella tabella.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
      Get
        Return MyBase.Rows.Count
      End Get
    End Property

#Region "Metodi standard di accesso alla tabella"
    Public Default ReadOnly Property Item(ByVal index As Integer) As S501ControlliDefaultRow
      Get
        Return MyBase.Rows(index)
      End Get
    End Property

    Public Overrides Function Clone() As DataTable
      Dim cln As S501ControlliDefaultDataTable = CType(MyBase.Clone, S501ControlliDefaultDataTable)
      cln.InitVars()
      Return cln
    End Function

    Public Function NewS501ControlliDefaultRow() As S501ControlliDefaultRow
      Return CType(MyBase.NewRow, S501ControlliDefaultRow)
    End Function

    Public Sub RemoveS501ControlliDefaultRow(ByVal row As S501ControlliDefaultRow)
      MyBase.Rows.Remove(row)
    End Sub

    Public Sub AddS501ControlliDefaultRow(ByVal row As S501ControlliDefaultRow)
      MyBase.Rows.Add(row)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return MyBase.Rows.GetEnumerator
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New S501ControlliDefaultRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(S501ControlliDefaultRow)
    End Function

    Public Function FindByKey(ByVal PK_ControlloName As String) As S501ControlliDefaultRow
      Return Rows.Find(New Object() {PK_ControlloName})
    End Function

#End Region

  End Class


  ''' <summary>
  ''' Rappresenta i campi associati alla tabella S501_ControlliDefault.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S501ControlliDefaultRow
    Inherits DataRow

#Region "Dichiarazioni"
    Private dtS501ControlliDefault As S501ControlliDefaultDataTable
#End Region

#Region "Metodi standard delle righe"
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      '
      Me.dtS501ControlliDefault = Me.Table
    End Sub
#End Region

#Region "Metodi per il recupero delle colonne e delle relazioni associate alla riga"
    Public Property PK_ControlloName() As String
      Get
        Try
          Return CType(Me(Me.dtS501ControlliDefault.PK_ControlloNameColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS501ControlliDefault.PK_ControlloNameColumn) = Left(Value, 40)
      End Set
    End Property

    Public Property S501_Stile() As String
      Get
        Try
          Return CType(Me(Me.dtS501ControlliDefault.S501_StileColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS501ControlliDefault.S501_StileColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS501ControlliDefault.S501_StileColumn) = Left(Value, 40)
        End If
      End Set
    End Property


    Public Function GetS504ValoriDefaultRows() As S504ValoriDefaultRow()
      Return CType(Me.GetChildRows(Me.Table.ChildRelations("S501ControlliDefaultS504ValoriDefault")), S504ValoriDefaultRow())
    End Function

    Public Property S502ValoriFontsRowParent() As S502ValoriFontsRow
      Get
        Return CType(Me.GetParentRow(Me.Table.ParentRelations("S502ValoriFontsS501ControlliDefault")), S502ValoriFontsRow)
      End Get
      Set(ByVal Value As S502ValoriFontsRow)
        Me.SetParentRow(Value, Me.Table.ParentRelations("S502ValoriFontsS501ControlliDefault"))
      End Set
    End Property

#End Region

  End Class


  Private dtS502ValoriFonts As S502ValoriFontsDataTable
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S502ValoriFontsDataTable
    Inherits DataTableBase
    Implements IEnumerable

#Region "Definizione colonne"
    Private dcPK_Stile As DataColumn
    Private dcS502_FontName As DataColumn
    Private dcS502_FontSize As DataColumn
    Private dcS502_FontBold As DataColumn
    Private dcS502_FontItalic As DataColumn
    Private dcS502_FontUnderline As DataColumn
    Private dcS502_FontStrikethru As DataColumn
    Private dcS502_TipoCtrl As DataColumn
    Private dcS502_Identificativo As DataColumn
    Private dcS502_Desc As DataColumn
#End Region

    Friend Sub New()
      MyBase.New("S502ValoriFonts")
      Call InitClass()
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 1
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub New(ByVal table As DataTable)
      MyBase.New(table.TableName)
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 1
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub InitVars()
      Me.dcPK_Stile = MyBase.Columns("PK_Stile")
      Me.dcS502_FontName = MyBase.Columns("S502_FontName")
      Me.dcS502_FontSize = MyBase.Columns("S502_FontSize")
      Me.dcS502_FontBold = MyBase.Columns("S502_FontBold")
      Me.dcS502_FontItalic = MyBase.Columns("S502_FontItalic")
      Me.dcS502_FontUnderline = MyBase.Columns("S502_FontUnderline")
      Me.dcS502_FontStrikethru = MyBase.Columns("S502_FontStrikethru")
      Me.dcS502_TipoCtrl = MyBase.Columns("S502_TipoCtrl")
      Me.dcS502_Identificativo = MyBase.Columns("S502_Identificativo")
      Me.dcS502_Desc = MyBase.Columns("S502_Desc")
    End Sub

    Private Sub InitClass()
      Me.dcPK_Stile = New DataColumn("PK_Stile", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcPK_Stile.MaxLength = 40
      Me.dcPK_Stile.AllowDBNull = False
      MyBase.Columns.Add(Me.dcPK_Stile)
      Me.dcS502_FontName = New DataColumn("S502_FontName", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS502_FontName.MaxLength = 30
      MyBase.Columns.Add(Me.dcS502_FontName)
      Me.dcS502_FontSize = New DataColumn("S502_FontSize", GetType(System.Decimal), Nothing, System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.dcS502_FontSize)
      Me.dcS502_FontBold = New DataColumn("S502_FontBold", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.dcS502_FontBold.DefaultValue = False
      MyBase.Columns.Add(Me.dcS502_FontBold)
      Me.dcS502_FontItalic = New DataColumn("S502_FontItalic", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.dcS502_FontItalic.DefaultValue = False
      MyBase.Columns.Add(Me.dcS502_FontItalic)
      Me.dcS502_FontUnderline = New DataColumn("S502_FontUnderline", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.dcS502_FontUnderline.DefaultValue = False
      MyBase.Columns.Add(Me.dcS502_FontUnderline)
      Me.dcS502_FontStrikethru = New DataColumn("S502_FontStrikethru", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.dcS502_FontStrikethru.DefaultValue = False
      MyBase.Columns.Add(Me.dcS502_FontStrikethru)
      Me.dcS502_TipoCtrl = New DataColumn("S502_TipoCtrl", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS502_TipoCtrl.MaxLength = 40
      MyBase.Columns.Add(Me.dcS502_TipoCtrl)
      Me.dcS502_Identificativo = New DataColumn("S502_Identificativo", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS502_Identificativo.MaxLength = 10
      MyBase.Columns.Add(Me.dcS502_Identificativo)
      Me.dcS502_Desc = New DataColumn("S502_Desc", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS502_Desc.MaxLength = 40
      MyBase.Columns.Add(Me.dcS502_Desc)
      Dim udiS502ValoriFonts As UniqueConstraint = New UniqueConstraint("UqcS502ValoriFonts", New DataColumn() {Me.dcPK_Stile}, True)
      Me.Constraints.Add(udiS502ValoriFonts)
    End Sub

#Region "Metodi per il recupero delle singole colonne della tabella"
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

#End Region

    ''' <summary>
    ''' Restituisce il numero di righe attualmente presenti nella tabella.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
      Get
        Return MyBase.Rows.Count
      End Get
    End Property

#Region "Metodi standard di accesso alla tabella"
    Public Default ReadOnly Property Item(ByVal index As Integer) As S502ValoriFontsRow
      Get
        Return MyBase.Rows(index)
      End Get
    End Property

    Public Overrides Function Clone() As DataTable
      Dim cln As S502ValoriFontsDataTable = CType(MyBase.Clone, S502ValoriFontsDataTable)
      cln.InitVars()
      Return cln
    End Function

    Public Function NewS502ValoriFontsRow() As S502ValoriFontsRow
      Return CType(MyBase.NewRow, S502ValoriFontsRow)
    End Function

    Public Sub RemoveS502ValoriFontsRow(ByVal row As S502ValoriFontsRow)
      MyBase.Rows.Remove(row)
    End Sub

    Public Sub AddS502ValoriFontsRow(ByVal row As S502ValoriFontsRow)
      MyBase.Rows.Add(row)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return MyBase.Rows.GetEnumerator
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New S502ValoriFontsRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(S502ValoriFontsRow)
    End Function

    Public Function FindByKey(ByVal PK_Stile As String) As S502ValoriFontsRow
      Return Rows.Find(New Object() {PK_Stile})
    End Function

#End Region

  End Class


  ''' <summary>
  ''' Rappresenta i campi associati alla tabella S502_ValoriFonts.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S502ValoriFontsRow
    Inherits DataRow

#Region "Dichiarazioni"
    Private dtS502ValoriFonts As S502ValoriFontsDataTable
#End Region

#Region "Metodi standard delle righe"
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      '
      Me.dtS502ValoriFonts = Me.Table
    End Sub
#End Region

#Region "Metodi per il recupero delle colonne e delle relazioni associate alla riga"
    Public Property PK_Stile() As String
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.PK_StileColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS502ValoriFonts.PK_StileColumn) = Left(Value, 40)
      End Set
    End Property

    Public Property S502_FontName() As String
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_FontNameColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS502ValoriFonts.S502_FontNameColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS502ValoriFonts.S502_FontNameColumn) = Left(Value, 30)
        End If
      End Set
    End Property

    Public Property S502_FontSize() As Decimal
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_FontSizeColumn), Decimal)
        Catch e As InvalidCastException
          Return 0
        End Try
      End Get
      Set(ByVal Value As Decimal)
        If Value = 0 Then
          Me(Me.dtS502ValoriFonts.S502_FontSizeColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS502ValoriFonts.S502_FontSizeColumn) = Value
        End If
      End Set
    End Property

    Public Property S502_FontBold() As Boolean
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_FontBoldColumn), Boolean)
        Catch e As InvalidCastException
          Return False
        End Try
      End Get
      Set(ByVal Value As Boolean)
        Me(Me.dtS502ValoriFonts.S502_FontBoldColumn) = Value
      End Set
    End Property

    Public Property S502_FontItalic() As Boolean
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_FontItalicColumn), Boolean)
        Catch e As InvalidCastException
          Return False
        End Try
      End Get
      Set(ByVal Value As Boolean)
        Me(Me.dtS502ValoriFonts.S502_FontItalicColumn) = Value
      End Set
    End Property

    Public Property S502_FontUnderline() As Boolean
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_FontUnderlineColumn), Boolean)
        Catch e As InvalidCastException
          Return False
        End Try
      End Get
      Set(ByVal Value As Boolean)
        Me(Me.dtS502ValoriFonts.S502_FontUnderlineColumn) = Value
      End Set
    End Property

    Public Property S502_FontStrikethru() As Boolean
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_FontStrikethruColumn), Boolean)
        Catch e As InvalidCastException
          Return False
        End Try
      End Get
      Set(ByVal Value As Boolean)
        Me(Me.dtS502ValoriFonts.S502_FontStrikethruColumn) = Value
      End Set
    End Property

    Public Property S502_TipoCtrl() As String
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_TipoCtrlColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS502ValoriFonts.S502_TipoCtrlColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS502ValoriFonts.S502_TipoCtrlColumn) = Left(Value, 40)
        End If
      End Set
    End Property

    Public Property S502_Identificativo() As String
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_IdentificativoColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS502ValoriFonts.S502_IdentificativoColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS502ValoriFonts.S502_IdentificativoColumn) = Left(Value, 10)
        End If
      End Set
    End Property

    Public Property S502_Desc() As String
      Get
        Try
          Return CType(Me(Me.dtS502ValoriFonts.S502_DescColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS502ValoriFonts.S502_DescColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS502ValoriFonts.S502_DescColumn) = Left(Value, 40)
        End If
      End Set
    End Property


    Public Function GetS501ControlliDefaultRows() As S501ControlliDefaultRow()
      Return CType(Me.GetChildRows(Me.Table.ChildRelations("S502ValoriFontsS501ControlliDefault")), S501ControlliDefaultRow())
    End Function

    Public Property S503ValoriColoreRowParent() As S503ValoriColoreRow
      Get
        Return CType(Me.GetParentRow(Me.Table.ParentRelations("S503ValoriColoreS502ValoriFonts")), S503ValoriColoreRow)
      End Get
      Set(ByVal Value As S503ValoriColoreRow)
        Me.SetParentRow(Value, Me.Table.ParentRelations("S503ValoriColoreS502ValoriFonts"))
      End Set
    End Property

#End Region

  End Class


  Private dtS503ValoriColore As S503ValoriColoreDataTable
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S503ValoriColoreDataTable
    Inherits DataTableBase
    Implements IEnumerable

#Region "Definizione colonne"
    Private dcPK_TipoCtrl As DataColumn
    Private dcPK_Identificativo As DataColumn
    Private dcS503_BackColorArg As DataColumn
    Private dcS503_ForeColorArg As DataColumn
    Private dcS503_BrightnessAdjust As DataColumn
#End Region

    Friend Sub New()
      MyBase.New("S503ValoriColore")
      Call InitClass()
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 2
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub New(ByVal table As DataTable)
      MyBase.New(table.TableName)
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 2
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub InitVars()
      Me.dcPK_TipoCtrl = MyBase.Columns("PK_TipoCtrl")
      Me.dcPK_Identificativo = MyBase.Columns("PK_Identificativo")
      Me.dcS503_BackColorArg = MyBase.Columns("S503_BackColorArg")
      Me.dcS503_ForeColorArg = MyBase.Columns("S503_ForeColorArg")
      Me.dcS503_BrightnessAdjust = MyBase.Columns("S503_BrightnessAdjust")
    End Sub

    Private Sub InitClass()
      Me.dcPK_TipoCtrl = New DataColumn("PK_TipoCtrl", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcPK_TipoCtrl.MaxLength = 40
      Me.dcPK_TipoCtrl.AllowDBNull = False
      MyBase.Columns.Add(Me.dcPK_TipoCtrl)
      Me.dcPK_Identificativo = New DataColumn("PK_Identificativo", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcPK_Identificativo.MaxLength = 10
      Me.dcPK_Identificativo.AllowDBNull = False
      MyBase.Columns.Add(Me.dcPK_Identificativo)
      Me.dcS503_BackColorArg = New DataColumn("S503_BackColorArg", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS503_BackColorArg.MaxLength = 20
      MyBase.Columns.Add(Me.dcS503_BackColorArg)
      Me.dcS503_ForeColorArg = New DataColumn("S503_ForeColorArg", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS503_ForeColorArg.MaxLength = 20
      MyBase.Columns.Add(Me.dcS503_ForeColorArg)
      Me.dcS503_BrightnessAdjust = New DataColumn("S503_BrightnessAdjust", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
      Me.dcS503_BrightnessAdjust.DefaultValue = False
      MyBase.Columns.Add(Me.dcS503_BrightnessAdjust)
      Dim udiS501ControlliDefaultS504ValoriDefault As UniqueConstraint = New UniqueConstraint("UqcS503ValoriColore", New DataColumn() {Me.dcPK_TipoCtrl, Me.dcPK_Identificativo}, True)
      Me.Constraints.Add(udiS501ControlliDefaultS504ValoriDefault)
    End Sub

#Region "Metodi per il recupero delle singole colonne della tabella"
    Public ReadOnly Property PK_TipoCtrlColumn() As DataColumn
      Get
        Return dcPK_TipoCtrl
      End Get
    End Property

    Public ReadOnly Property PK_IdentificativoColumn() As DataColumn
      Get
        Return dcPK_Identificativo
      End Get
    End Property

    Public ReadOnly Property S503_BackColorArgColumn() As DataColumn
      Get
        Return dcS503_BackColorArg
      End Get
    End Property

    Public ReadOnly Property S503_ForeColorArgColumn() As DataColumn
      Get
        Return dcS503_ForeColorArg
      End Get
    End Property

    Public ReadOnly Property S503_BrightnessAdjustColumn() As DataColumn
      Get
        Return dcS503_BrightnessAdjust
      End Get
    End Property

#End Region

    ''' <summary>
    ''' Restituisce il numero di righe attualmente presenti nella tabella.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
      Get
        Return MyBase.Rows.Count
      End Get
    End Property

#Region "Metodi standard di accesso alla tabella"
    Public Default ReadOnly Property Item(ByVal index As Integer) As S503ValoriColoreRow
      Get
        Return MyBase.Rows(index)
      End Get
    End Property

    Public Overrides Function Clone() As DataTable
      Dim cln As S503ValoriColoreDataTable = CType(MyBase.Clone, S503ValoriColoreDataTable)
      cln.InitVars()
      Return cln
    End Function

    Public Function NewS503ValoriColoreRow() As S503ValoriColoreRow
      Return CType(MyBase.NewRow, S503ValoriColoreRow)
    End Function

    Public Sub RemoveS503ValoriColoreRow(ByVal row As S503ValoriColoreRow)
      MyBase.Rows.Remove(row)
    End Sub

    Public Sub AddS503ValoriColoreRow(ByVal row As S503ValoriColoreRow)
      MyBase.Rows.Add(row)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return MyBase.Rows.GetEnumerator
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New S503ValoriColoreRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(S503ValoriColoreRow)
    End Function

    Public Function FindByKey(ByVal PK_TipoCtrl As String, ByVal PK_Identificativo As String) As S503ValoriColoreRow
      Return Rows.Find(New Object() {PK_TipoCtrl, PK_Identificativo})
    End Function

#End Region

  End Class


  ''' <summary>
  ''' Rappresenta i campi associati alla tabella S503_ValoriColore.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S503ValoriColoreRow
    Inherits DataRow

#Region "Dichiarazioni"
    Private dtS503ValoriColore As S503ValoriColoreDataTable
#End Region

#Region "Metodi standard delle righe"
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      '
      Me.dtS503ValoriColore = Me.Table
    End Sub
#End Region

#Region "Metodi per il recupero delle colonne e delle relazioni associate alla riga"
    Public Property PK_TipoCtrl() As String
      Get
        Try
          Return CType(Me(Me.dtS503ValoriColore.PK_TipoCtrlColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS503ValoriColore.PK_TipoCtrlColumn) = Left(Value, 40)
      End Set
    End Property

    Public Property PK_Identificativo() As String
      Get
        Try
          Return CType(Me(Me.dtS503ValoriColore.PK_IdentificativoColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS503ValoriColore.PK_IdentificativoColumn) = Left(Value, 10)
      End Set
    End Property

    Public Property S503_BackColorArg() As String
      Get
        Try
          Return CType(Me(Me.dtS503ValoriColore.S503_BackColorArgColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS503ValoriColore.S503_BackColorArgColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS503ValoriColore.S503_BackColorArgColumn) = Left(Value, 20)
        End If
      End Set
    End Property

    Public Property S503_ForeColorArg() As String
      Get
        Try
          Return CType(Me(Me.dtS503ValoriColore.S503_ForeColorArgColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS503ValoriColore.S503_ForeColorArgColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS503ValoriColore.S503_ForeColorArgColumn) = Left(Value, 20)
        End If
      End Set
    End Property

    Public Property S503_BrightnessAdjust() As Boolean
      Get
        Try
          Return CType(Me(Me.dtS503ValoriColore.S503_BrightnessAdjustColumn), Boolean)
        Catch e As InvalidCastException
          Return False
        End Try
      End Get
      Set(ByVal Value As Boolean)
        Me(Me.dtS503ValoriColore.S503_BrightnessAdjustColumn) = Value
      End Set
    End Property


    Public Function GetS502ValoriFontsRows() As S502ValoriFontsRow()
      Return CType(Me.GetChildRows(Me.Table.ChildRelations("S503ValoriColoreS502ValoriFonts")), S502ValoriFontsRow())
    End Function

#End Region

  End Class


  Private dtS504ValoriDefault As S504ValoriDefaultDataTable
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S504ValoriDefaultDataTable
    Inherits DataTableBase
    Implements IEnumerable

#Region "Definizione colonne"
    Private dcPK_ControlloName As DataColumn
    Private dcPK_PropertyName As DataColumn
    Private dcS504_PropertyValue As DataColumn
#End Region

    Friend Sub New()
      MyBase.New("S504ValoriDefault")
      Call InitClass()
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 3
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub New(ByVal table As DataTable)
      MyBase.New(table.TableName)
      '
      Me.NomeDatabase = "ITFRAMEWORKSYS"
      Me.Schema = ""
      Me.OrdineAggiornamento = 3
      Me.ProgramNs = "Framework"
    End Sub

    Friend Sub InitVars()
      Me.dcPK_ControlloName = MyBase.Columns("PK_ControlloName")
      Me.dcPK_PropertyName = MyBase.Columns("PK_PropertyName")
      Me.dcS504_PropertyValue = MyBase.Columns("S504_PropertyValue")
    End Sub

    Private Sub InitClass()
      Me.dcPK_ControlloName = New DataColumn("PK_ControlloName", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcPK_ControlloName.MaxLength = 40
      Me.dcPK_ControlloName.AllowDBNull = False
      MyBase.Columns.Add(Me.dcPK_ControlloName)
      Me.dcPK_PropertyName = New DataColumn("PK_PropertyName", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcPK_PropertyName.MaxLength = 40
      Me.dcPK_PropertyName.AllowDBNull = False
      MyBase.Columns.Add(Me.dcPK_PropertyName)
      Me.dcS504_PropertyValue = New DataColumn("S504_PropertyValue", GetType(System.String), Nothing, System.Data.MappingType.Element)
      Me.dcS504_PropertyValue.MaxLength = 40
      MyBase.Columns.Add(Me.dcS504_PropertyValue)
      Dim udiS502ValoriFonts As UniqueConstraint = New UniqueConstraint("UqcS504ValoriDefault", New DataColumn() {Me.dcPK_ControlloName, Me.dcPK_PropertyName}, True)
      Me.Constraints.Add(udiS502ValoriFonts)
    End Sub

#Region "Metodi per il recupero delle singole colonne della tabella"
    Public ReadOnly Property PK_ControlloNameColumn() As DataColumn
      Get
        Return dcPK_ControlloName
      End Get
    End Property

    Public ReadOnly Property PK_PropertyNameColumn() As DataColumn
      Get
        Return dcPK_PropertyName
      End Get
    End Property

    Public ReadOnly Property S504_PropertyValueColumn() As DataColumn
      Get
        Return dcS504_PropertyValue
      End Get
    End Property

#End Region

    ''' <summary>
    ''' Restituisce il numero di righe attualmente presenti nella tabella.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
      Get
        Return MyBase.Rows.Count
      End Get
    End Property

#Region "Metodi standard di accesso alla tabella"
    Public Default ReadOnly Property Item(ByVal index As Integer) As S504ValoriDefaultRow
      Get
        Return MyBase.Rows(index)
      End Get
    End Property

    Public Overrides Function Clone() As DataTable
      Dim cln As S504ValoriDefaultDataTable = CType(MyBase.Clone, S504ValoriDefaultDataTable)
      cln.InitVars()
      Return cln
    End Function

    Public Function NewS504ValoriDefaultRow() As S504ValoriDefaultRow
      Return CType(MyBase.NewRow, S504ValoriDefaultRow)
    End Function

    Public Sub RemoveS504ValoriDefaultRow(ByVal row As S504ValoriDefaultRow)
      MyBase.Rows.Remove(row)
    End Sub

    Public Sub AddS504ValoriDefaultRow(ByVal row As S504ValoriDefaultRow)
      MyBase.Rows.Add(row)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return MyBase.Rows.GetEnumerator
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New S504ValoriDefaultRow(builder)
    End Function

    Protected Overrides Function GetRowType() As System.Type
      Return GetType(S504ValoriDefaultRow)
    End Function

    Public Function FindByKey(ByVal PK_ControlloName As String, ByVal PK_PropertyName As String) As S504ValoriDefaultRow
      Return Rows.Find(New Object() {PK_ControlloName, PK_PropertyName})
    End Function

#End Region

  End Class


  ''' <summary>
  ''' Rappresenta i campi associati alla tabella S504_ValoriDefault.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThrough()> _
  Public Class S504ValoriDefaultRow
    Inherits DataRow

#Region "Dichiarazioni"
    Private dtS504ValoriDefault As S504ValoriDefaultDataTable
#End Region

#Region "Metodi standard delle righe"
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      '
      Me.dtS504ValoriDefault = Me.Table
    End Sub
#End Region

#Region "Metodi per il recupero delle colonne e delle relazioni associate alla riga"
    Public Property PK_ControlloName() As String
      Get
        Try
          Return CType(Me(Me.dtS504ValoriDefault.PK_ControlloNameColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS504ValoriDefault.PK_ControlloNameColumn) = Left(Value, 40)
      End Set
    End Property

    Public Property PK_PropertyName() As String
      Get
        Try
          Return CType(Me(Me.dtS504ValoriDefault.PK_PropertyNameColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        Me(Me.dtS504ValoriDefault.PK_PropertyNameColumn) = Left(Value, 40)
      End Set
    End Property

    Public Property S504_PropertyValue() As String
      Get
        Try
          Return CType(Me(Me.dtS504ValoriDefault.S504_PropertyValueColumn), String)
        Catch e As InvalidCastException
          Return ""
        End Try
      End Get
      Set(ByVal Value As String)
        If Value = "" Then
          Me(Me.dtS504ValoriDefault.S504_PropertyValueColumn) = System.Convert.DBNull
        Else
          Me(Me.dtS504ValoriDefault.S504_PropertyValueColumn) = Left(Value, 40)
        End If
      End Set
    End Property

    Public Property S501ControlliDefaultRowParent() As S501ControlliDefaultRow
      Get
        Return CType(Me.GetParentRow(Me.Table.ParentRelations("S501ControlliDefaultS504ValoriDefault")), S501ControlliDefaultRow)
      End Get
      Set(ByVal Value As S501ControlliDefaultRow)
        Me.SetParentRow(Value, Me.Table.ParentRelations("S501ControlliDefaultS504ValoriDefault"))
      End Set
    End Property

#End Region

  End Class

#End Region

#End Region

#Region "Relazioni"
  Private drlS501ControlliDefaultS504ValoriDefault As DataRelation
  Private drlS502ValoriFontsS501ControlliDefault As DataRelation
  Private drlS503ValoriColoreS502ValoriFonts As DataRelation
#End Region

#Region "Standard New/Init method"
  Public Sub New()
    MyBase.New()
    '
    Call InitClass()
  End Sub

  Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                    ByVal context As System.Runtime.Serialization.StreamingContext)
    MyBase.New()
    '
    Dim strSchema As String = info.GetValue("XmlSchema", GetType(System.String))
    '
    If Not strSchema Is Nothing Then
      Dim ds = New DataSet
      '
      Dim xtr As New Xml.XmlTextReader(New System.IO.StringReader(strSchema))
      xtr.XmlResolver = Nothing
      ds.ReadXmlSchema(xtr)
      If Not (ds.Tables("S501ControlliDefault") Is Nothing) Then Me.Tables.Add(New S501ControlliDefaultDataTable(ds.Tables("S501ControlliDefault")))
      If Not (ds.Tables("S502ValoriFonts") Is Nothing) Then Me.Tables.Add(New S502ValoriFontsDataTable(ds.Tables("S502ValoriFonts")))
      If Not (ds.Tables("S503ValoriColore") Is Nothing) Then Me.Tables.Add(New S503ValoriColoreDataTable(ds.Tables("S503ValoriColore")))
      If Not (ds.Tables("S504ValoriDefault") Is Nothing) Then Me.Tables.Add(New S504ValoriDefaultDataTable(ds.Tables("S504ValoriDefault")))
      Me.DataSetName = ds.DataSetName
      Me.EnforceConstraints = ds.EnforceConstraints
      Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
      '
      Call InitVars()
    Else
      Call InitClass()
    End If
    MyBase.GetSerializationData(info, context)
  End Sub

  Friend Sub InitVars()
    '
    Me.dtS501ControlliDefault = MyBase.Tables("S501ControlliDefault")
    If Not Me.dtS501ControlliDefault Is Nothing Then Me.dtS501ControlliDefault.InitVars()
    '
    Me.dtS502ValoriFonts = MyBase.Tables("S502ValoriFonts")
    If Not Me.dtS502ValoriFonts Is Nothing Then Me.dtS502ValoriFonts.InitVars()
    '
    Me.dtS503ValoriColore = MyBase.Tables("S503ValoriColore")
    If Not Me.dtS503ValoriColore Is Nothing Then Me.dtS503ValoriColore.InitVars()
    '
    Me.dtS504ValoriDefault = MyBase.Tables("S504ValoriDefault")
    If Not Me.dtS504ValoriDefault Is Nothing Then Me.dtS504ValoriDefault.InitVars()
    '
    Me.drlS501ControlliDefaultS504ValoriDefault = MyBase.Relations("S501ControlliDefaultS504ValoriDefault")
    Me.drlS502ValoriFontsS501ControlliDefault = MyBase.Relations("S502ValoriFontsS501ControlliDefault")
    Me.drlS503ValoriColoreS502ValoriFonts = MyBase.Relations("S503ValoriColoreS502ValoriFonts")
  End Sub

  Private Sub InitClass()
    MyBase.DataSetName = "dsFontsColore"
    MyBase.EnforceConstraints = True
    '
    Me.dtS501ControlliDefault = New S501ControlliDefaultDataTable()
    MyBase.Tables.Add(Me.dtS501ControlliDefault)
    '
    Me.dtS502ValoriFonts = New S502ValoriFontsDataTable()
    MyBase.Tables.Add(Me.dtS502ValoriFonts)
    '
    Me.dtS503ValoriColore = New S503ValoriColoreDataTable()
    MyBase.Tables.Add(Me.dtS503ValoriColore)
    '
    Me.dtS504ValoriDefault = New S504ValoriDefaultDataTable()
    MyBase.Tables.Add(Me.dtS504ValoriDefault)
    '
    'Relazione 1-->N Tabella S501_ControlliDefault e Tabella S504_ValoriDefault
    '
    Dim fkcCM01 As ForeignKeyConstraint = _
          New ForeignKeyConstraint("S501ControlliDefaultS504ValoriDefault", New DataColumn() {Me.S501ControlliDefault.PK_ControlloNameColumn}, New DataColumn() {Me.S504ValoriDefault.PK_ControlloNameColumn})
    Me.dtS504ValoriDefault.Constraints.Add(fkcCM01)
    fkcCM01.AcceptRejectRule = System.Data.AcceptRejectRule.None
    fkcCM01.DeleteRule = System.Data.Rule.Cascade
    fkcCM01.UpdateRule = System.Data.Rule.Cascade
    '
    Me.drlS501ControlliDefaultS504ValoriDefault = _
          New DataRelation("S501ControlliDefaultS504ValoriDefault", New DataColumn() {Me.S501ControlliDefault.PK_ControlloNameColumn}, New DataColumn() {Me.S504ValoriDefault.PK_ControlloNameColumn})
    MyBase.Relations.Add(Me.drlS501ControlliDefaultS504ValoriDefault)
    '
    'Relazione 1-->N Tabella S502_ValoriFonts e Tabella S501_ControlliDefault
    '
    Dim fkcCM02 As ForeignKeyConstraint = _
          New ForeignKeyConstraint("S502ValoriFontsS501ControlliDefault", New DataColumn() {Me.S502ValoriFonts.PK_StileColumn}, New DataColumn() {Me.S501ControlliDefault.S501_StileColumn})
    Me.dtS501ControlliDefault.Constraints.Add(fkcCM02)
    fkcCM02.AcceptRejectRule = System.Data.AcceptRejectRule.None
    fkcCM02.DeleteRule = System.Data.Rule.None
    fkcCM02.UpdateRule = System.Data.Rule.None
    '
    Me.drlS502ValoriFontsS501ControlliDefault = _
          New DataRelation("S502ValoriFontsS501ControlliDefault", New DataColumn() {Me.S502ValoriFonts.PK_StileColumn}, New DataColumn() {Me.S501ControlliDefault.S501_StileColumn})
    MyBase.Relations.Add(Me.drlS502ValoriFontsS501ControlliDefault)
    '
    'Relazione 1-->N Tabella S503_ValoriColore e Tabella S502_ValoriFonts
    '
    Dim fkcCM03 As ForeignKeyConstraint = _
          New ForeignKeyConstraint("S503ValoriColoreS502ValoriFonts", New DataColumn() {Me.S503ValoriColore.PK_TipoCtrlColumn, Me.S503ValoriColore.PK_IdentificativoColumn}, New DataColumn() {Me.S502ValoriFonts.S502_TipoCtrlColumn, Me.S502ValoriFonts.S502_IdentificativoColumn})
    Me.dtS502ValoriFonts.Constraints.Add(fkcCM03)
    fkcCM03.AcceptRejectRule = System.Data.AcceptRejectRule.None
    fkcCM03.DeleteRule = System.Data.Rule.None
    fkcCM03.UpdateRule = System.Data.Rule.None
    '
    Me.drlS503ValoriColoreS502ValoriFonts = _
          New DataRelation("S503ValoriColoreS502ValoriFonts", New DataColumn() {Me.S503ValoriColore.PK_TipoCtrlColumn, Me.S503ValoriColore.PK_IdentificativoColumn}, New DataColumn() {Me.S502ValoriFonts.S502_TipoCtrlColumn, Me.S502ValoriFonts.S502_IdentificativoColumn})
    MyBase.Relations.Add(Me.drlS503ValoriColoreS502ValoriFonts)
  End Sub

  Protected Overrides Function ShouldSerializeTables() As Boolean
    Return False
  End Function

  Protected Overrides Function ShouldSerializeRelations() As Boolean
    Return False
  End Function

  Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
    Dim dt As DataTable
    '
    For Each dt In Me.Tables
      If Object.Equals(dt.GetType, objtype) Then Return dt
    Next
    Return Nothing
  End Function
#End Region

  '
  ' Tabelle n --> 1 (Padre)
  '
  Public ReadOnly Property S501ControlliDefault() As S501ControlliDefaultDataTable
    Get
      Return Me.dtS501ControlliDefault
    End Get
  End Property

  Public ReadOnly Property S502ValoriFonts() As S502ValoriFontsDataTable
    Get
      Return Me.dtS502ValoriFonts
    End Get
  End Property

  Public ReadOnly Property S503ValoriColore() As S503ValoriColoreDataTable
    Get
      Return Me.dtS503ValoriColore
    End Get
  End Property

  Public ReadOnly Property S504ValoriDefault() As S504ValoriDefaultDataTable
    Get
      Return Me.dtS504ValoriDefault
    End Get
  End Property

  Public Overrides Function Clone() As DataSet
    Dim cln As dsFontsColore = CType(MyBase.Clone, dsFontsColore)
    '
    cln.InitVars()
    Return cln
  End Function

End Class
