Option Strict Off
Option Explicit On


'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS564RisultatoCanc
    Inherits Serv_DefBase.DataSetBase

    Private dtS564RisultatoCanc As S564RisultatoCancDataTable


    Public Sub New()
        MyBase.New()
        InitClass()
    End Sub

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New()
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))

        If Not (strSchema Is Nothing) Then
            Dim ds As New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not (ds.Tables("S564RisultatoCanc") Is Nothing) Then Tables.Add(New S564RisultatoCancDataTable(ds.Tables("S564RisultatoCanc")))

            Me.DataSetName = ds.DataSetName
            Me.EnforceConstraints = ds.EnforceConstraints

            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            InitVars()
        Else

            InitClass()
        End If
        GetSerializationData(info, context)
    End Sub

    Friend Sub InitVars()
        dtS564RisultatoCanc = CType(Tables("S564RisultatoCanc"), S564RisultatoCancDataTable)

        If Not dtS564RisultatoCanc Is Nothing Then dtS564RisultatoCanc.InitVars()
    End Sub

    Private Sub InitClass()
        DataSetName = "dsS564RisultatoCanc"
        EnforceConstraints = True

        dtS564RisultatoCanc = New S564RisultatoCancDataTable()
        Tables.Add(dtS564RisultatoCanc)

    End Sub

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Public Function GetTabellaByType(ByVal objtype As Type) As Serv_DefBase.DataTableBase
        Dim tab As System.Data.DataTable
        For Each tab In Tables
            If Object.Equals(tab.GetType, objtype) Then Return CType(tab, Serv_DefBase.DataTableBase)
        Next
        Return Nothing
    End Function

    Public ReadOnly Property S564RisultatoCanc() As S564RisultatoCancDataTable
        Get
            Return dtS564RisultatoCanc
        End Get
    End Property

    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsS564RisultatoCanc = CType(MyBase.Clone(), dsS564RisultatoCanc)
        cln.InitVars()
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class S564RisultatoCancDataTable
        Inherits Serv_DefBase.DataTableBase
        Implements System.Collections.IEnumerable

        Private dcPK_Salvataggio As System.Data.DataColumn
        Private dcPK_KeyProc As System.Data.DataColumn
        Private dcPK_NumRigo As System.Data.DataColumn
        Private dcS564_Descrizione As System.Data.DataColumn
        Private dcS564_Completato As System.Data.DataColumn
        Private dcS564_Messaggio As System.Data.DataColumn
        Private dcS564_DescrSalvataggio As System.Data.DataColumn

        Friend Sub New()
            MyBase.New("S564RisultatoCanc")
            InitClass()
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            Me.NomeDatabase = "ITFRAMEWORKSYS"
            Me.Schema = ""
            Me.OrdineAggiornamento = 0
            Me.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            dcPK_Salvataggio = Columns("PK_Salvataggio")
            dcPK_KeyProc = Columns("PK_KeyProc")
            dcPK_NumRigo = Columns("PK_NumRigo")
            dcS564_Descrizione = Columns("S564_Descrizione")
            dcS564_Completato = Columns("S564_Completato")
            dcS564_Messaggio = Columns("S564_Messaggio")
            dcS564_DescrSalvataggio = Columns("S564_DescrSalvataggio")
        End Sub


        Private Sub InitClass()
            dcPK_Salvataggio = New System.Data.DataColumn("PK_Salvataggio", GetType(Integer), Nothing, System.Data.MappingType.Element)
            dcPK_Salvataggio.AllowDBNull = False
            Columns.Add(dcPK_Salvataggio)
            dcPK_KeyProc = New System.Data.DataColumn("PK_KeyProc", GetType(String), Nothing, System.Data.MappingType.Element)
            dcPK_KeyProc.MaxLength = 50
            dcPK_KeyProc.AllowDBNull = False
            Columns.Add(dcPK_KeyProc)
            dcPK_NumRigo = New System.Data.DataColumn("PK_NumRigo", GetType(Integer), Nothing, System.Data.MappingType.Element)
            dcPK_NumRigo.AllowDBNull = False
            Columns.Add(dcPK_NumRigo)
            dcS564_Descrizione = New System.Data.DataColumn("S564_Descrizione", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS564_Descrizione.MaxLength = 120
            Columns.Add(dcS564_Descrizione)
            dcS564_Completato = New System.Data.DataColumn("S564_Completato", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            dcS564_Completato.DefaultValue = False
            Columns.Add(dcS564_Completato)
            dcS564_Messaggio = New System.Data.DataColumn("S564_Messaggio", GetType(String), Nothing, System.Data.MappingType.Element)
            Columns.Add(dcS564_Messaggio)
            dcS564_DescrSalvataggio = New System.Data.DataColumn("S564_DescrSalvataggio", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS564_DescrSalvataggio.MaxLength = 100
            Columns.Add(dcS564_DescrSalvataggio)

            Constraints.Add(New System.Data.UniqueConstraint("UqcS564RisultatoCanc", _
                    New System.Data.DataColumn() {dcPK_Salvataggio, dcPK_KeyProc, dcPK_NumRigo}, True))
        End Sub


        Public ReadOnly Property PK_SalvataggioColumn() As System.Data.DataColumn
            Get
                Return dcPK_Salvataggio
            End Get
        End Property

        Public ReadOnly Property PK_KeyProcColumn() As System.Data.DataColumn
            Get
                Return dcPK_KeyProc
            End Get
        End Property

        Public ReadOnly Property PK_NumRigoColumn() As System.Data.DataColumn
            Get
                Return dcPK_NumRigo
            End Get
        End Property

        Public ReadOnly Property S564_DescrizioneColumn() As System.Data.DataColumn
            Get
                Return dcS564_Descrizione
            End Get
        End Property

        Public ReadOnly Property S564_CompletatoColumn() As System.Data.DataColumn
            Get
                Return dcS564_Completato
            End Get
        End Property

        Public ReadOnly Property S564_MessaggioColumn() As System.Data.DataColumn
            Get
                Return dcS564_Messaggio
            End Get
        End Property

        Public ReadOnly Property S564_DescrSalvataggioColumn() As System.Data.DataColumn
            Get
                Return dcS564_DescrSalvataggio
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As S564RisultatoCancRow
            Get
                Return CType(Rows(index), S564RisultatoCancRow)
            End Get
        End Property

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As S564RisultatoCancDataTable = CType(MyBase.Clone, S564RisultatoCancDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS564RisultatoCancRow() As S564RisultatoCancRow
            Return CType(NewRow(), S564RisultatoCancRow)
        End Function

        Public Sub RemoveS564RisultatoCancRow(ByVal row As S564RisultatoCancRow)
            Rows.Remove(row)
        End Sub

        Public Sub AddS564RisultatoCancRow(ByVal row As S564RisultatoCancRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New S564RisultatoCancRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S564RisultatoCancRow)
        End Function

        Public Function FindByKey(ByVal PK_Salvataggio As Integer, ByVal PK_KeyProc As String, ByVal PK_NumRigo As Integer) As S564RisultatoCancRow
            Return CType(Rows.Find(New Object() {PK_Salvataggio, PK_KeyProc, PK_NumRigo}), S564RisultatoCancRow)
        End Function
    End Class


    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class S564RisultatoCancRow
        Inherits System.Data.DataRow

        Private dtS564RisultatoCanc As S564RisultatoCancDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            dtS564RisultatoCanc = CType(Table, S564RisultatoCancDataTable)
        End Sub


        Public Property PK_Salvataggio() As Integer
            Get
                Try
                    Return CInt(Me(dtS564RisultatoCanc.PK_SalvataggioColumn))
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtS564RisultatoCanc.PK_SalvataggioColumn) = Value
            End Set
        End Property

        Public Property PK_KeyProc() As String
            Get
                Try
                    Return CStr(Me(dtS564RisultatoCanc.PK_KeyProcColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Me(dtS564RisultatoCanc.PK_KeyProcColumn) = Left(Value, 50)
            End Set
        End Property

        Public Property PK_NumRigo() As Integer
            Get
                Try
                    Return CInt(Me(dtS564RisultatoCanc.PK_NumRigoColumn))
                Catch e As System.InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(dtS564RisultatoCanc.PK_NumRigoColumn) = Value
            End Set
        End Property

        Public Property S564_Descrizione() As String
            Get
                Try
                    Return CStr(Me(dtS564RisultatoCanc.S564_DescrizioneColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS564RisultatoCanc.S564_DescrizioneColumn) = System.Convert.DBNull
                Else
                    Me(dtS564RisultatoCanc.S564_DescrizioneColumn) = Left(Value, 120)
                End If
            End Set
        End Property

        Public Property S564_Completato() As Boolean
            Get
                Try
                    Return CBool(Me(dtS564RisultatoCanc.S564_CompletatoColumn))
                Catch e As System.InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(dtS564RisultatoCanc.S564_CompletatoColumn) = Value
            End Set
        End Property

        Public Property S564_Messaggio() As String
            Get
                Try
                    Return CStr(Me(dtS564RisultatoCanc.S564_MessaggioColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS564RisultatoCanc.S564_MessaggioColumn) = System.Convert.DBNull
                Else
                    Me(dtS564RisultatoCanc.S564_MessaggioColumn) = Value
                End If
            End Set
        End Property

        Public Property S564_DescrSalvataggio() As String
            Get
                Try
                    Return CStr(Me(dtS564RisultatoCanc.S564_DescrSalvataggioColumn))
                Catch e As System.InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Me(dtS564RisultatoCanc.S564_DescrSalvataggioColumn) = System.Convert.DBNull
                Else
                    Me(dtS564RisultatoCanc.S564_DescrSalvataggioColumn) = Left(Value, 100)
                End If
            End Set
        End Property

    End Class


End Class
