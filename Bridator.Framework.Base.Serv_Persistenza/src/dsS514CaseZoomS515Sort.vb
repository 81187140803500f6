Imports System.Xml
Imports Bridator.Framework.Base.Serv_DefBase

#Region "Dataset per la gestione delle caratteristiche degli zoom"
'''<summary>
''' DataSet per la gestione delle persistenze dello zoom. In questo DataSet sono
''' incapsulate tutte le caratteristiche legate allo Zoom provenienti dal database
''' come Dimensioni, Colori, ... ma anche la configurazione dello zoom, in base
''' alle specifiche di ogni utente. In pratica ogni utente può, per ogni zoom,
''' cambiare la disposizione dei campi, il sort, l'allineamento, e cosi' via.
''' </summary>
<Serializable(), DebuggerStepThrough()> Public Class dsS514CaseZoom
    Inherits DataSetBase

#Region "	Fields	"
    Private dtS514CaseZoom As S514CaseZoomDataTable
#End Region

#Region "Constructor"
    '''<summary>
    ''' Costruttore della classe senza parametri. Inizializza la classe stessa.
    ''' </summary>
    ''' <remarks>Richiama la routine "InitClass" per creare ed inizializzare i vari
    ''' elementi della classe.
    ''' </remarks>
    Public Sub New()
        InitClass()
    End Sub

    '''<summary>
    ''' Costruttore della classe da 'SerializationInfo' e 'StreamingContext'
    ''' </summary>
    ''' <remarks>
    ''' SerializationInfo contiene tutti i dati necessiari a ricostruire la class
    ''' mentre 'StreamingContext' contiene il source ed lo stream della seriazzazione.
    ''' </remarks>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        'Primo Stadio: lettura dello schema XML.
        'Crea una variabile temporanea per leggere lo schema XML e lo carica nella
        'variabile temporanea
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)

        ' GetValue throws if the "XmlSchema" entry is absent. A Nothing value falls back to
        ' InitClass, which builds the empty typed table with bridator full definition.
        If Not (strSchema Is Nothing) Then
            'Secondo Stadio: creazione e successivo popolamento della variabile temporanea.
            Dim ds As New System.Data.DataSet()
            Dim xtr As New XmlTextReader(New System.IO.StringReader(strSchema))
            ' With DTD processing prohibited, a serialized schema that contains a DOCTYPE makes
            ' ReadXmlSchema fail with an XmlException, and no DTD or entity in it is ever read.
            xtr.DtdProcessing = DtdProcessing.Prohibit
            ds.ReadXmlSchema(xtr)

            'Assegna le varie colonne alla datatable del dataset
            If (Not (ds.Tables("S514CaseZoom") Is Nothing)) Then
                ' The table-copy constructor takes only the source table's name and builds no
                ' columns. The typed table must be added before Merge so that Merge fills this
                ' table by name instead of adding a plain DataTable.
                Tables.Add(New S514CaseZoomDataTable(ds.Tables("S514CaseZoom")))

            End If

            DataSetName = ds.DataSetName
            ' The flag is taken from the serialized set because InitClass, which sets it True,
            ' does not run on this path.
            EnforceConstraints = ds.EnforceConstraints
            ' At this point ds holds only the schema, so Merge adds columns and constraints,
            ' including the primary key, but no rows.
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars must follow Merge because the columns do not exist before it, and every
            ' column field would stay Nothing.
            InitVars()
        Else
            'Inizia ad inizializzare la classe
            InitClass()
        End If

        ' This runs last and in both branches, so the serialized rows land in a typed table that
        ' is already defined. They are built through NewRowFromBuilder and come back as
        ' S514CaseZoomRow.
        GetSerializationData(info, context)
    End Sub
#End Region

#Region "DataSet Standard"
    Friend Sub InitVars()
        ' CType yields Nothing when no table of this name exists. The guard then skips column
        ' binding, and the S514CaseZoom property returns Nothing.
        dtS514CaseZoom = CType(Tables("S514CaseZoom"), S514CaseZoomDataTable)
        If Not dtS514CaseZoom Is Nothing Then
            dtS514CaseZoom.InitVars()
        End If

    End Sub

    Private Sub InitClass()
        DataSetName = "dsS514CaseZoom"
        EnforceConstraints = True

        dtS514CaseZoom = New S514CaseZoomDataTable
        Tables.Add(dtS514CaseZoom)

    End Sub

    ''' <summary>
    ''' Returning False keeps the Tables and Relations collections from being serialized as
    ''' properties. The tables are rebuilt from the "XmlSchema" entry in the serialization
    ''' constructor instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Public Overloads Function GetTabellaByType(ByVal objtype As System.Type) As Serv_DefBase.DataTableBase
        'Verifica il tipo degli oggetti messi in collection e verifica
        'se lo stesso e' uguale al tipo richiesto
        For Each ogTable As DataTable In Tables
            ' Only an exact type match counts, so a subclass of objtype does not match. The first
            ' matching table is returned, and Nothing if there is none.
            If ogTable.GetType.Equals(objtype) Then
                Return ogTable
            End If
        Next

        Return Nothing
    End Function
#End Region

#Region "DataTable"
    '''<summary>
    ''' Proprieta' Read Only per la definizione dei dati del DataTable "S514CaseZoom"
    '''</summary>
    ReadOnly Property S514CaseZoom() As S514CaseZoomDataTable
        Get
            ' This is Nothing after deserialization when the schema carried no S514CaseZoom table.
            Return dtS514CaseZoom
        End Get
    End Property

#End Region

#Region "Clone"
    ''' <summary>
    ''' Restituisce una copia della classe corrente
    ''' </summary>
    ''' <returns>Copia della classe chiamante</returns>
    Overrides Function Clone() As DataSet
        Dim ods As dsS514CaseZoom
        ods = CType(MyBase.Clone(), dsS514CaseZoom)
        ' InitVars rebinds the copy's field by table name, so it points to the table inside the
        ' copy and not to the source's table.
        ods.InitVars()
        Return ods
    End Function
#End Region

#Region "S514CaseZoom"
    '''<summary>
    ''' Definizione della DataTable per la definizione dello zoom.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S514CaseZoomDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        '''<summary>
        ''' Rappresenta il codice identificativo per la definizione dello zoom
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        '''<summary>
        ''' Rappresenta il subcodice identificativo per la definizione dello zoom
        ''' </summary>
        Private dcPK_SubCodiceZoom As DataColumn
        '''<summary>
        ''' Rappresenta il codice della sigla utente inserita nel sistema (NON DEVE CONTERE CARATTERI JOLLY)
        ''' </summary>
        Private dcPK_SiglaUtente As DataColumn
        '''<summary>
        ''' Rappresenta il nome della tabella utilizzata per la creazione dello zoom
        ''' </summary>
        Private dcPK_TableName As DataColumn
        '''<summary>
        ''' Rappresenta il nome della colonna utilizzata per la creazione dello zoom
        ''' </summary>
        Private dcPK_ColName As DataColumn
        '''<summary>
        ''' Rappresenta il Progressivo per la definizione dello zoom
        ''' </summary>
        Private dcPK_Prog As DataColumn
        '''<summary>
        ''' Rappresenta la definizione 'maschera' della colonna della lista per lo zoom (valori di selezione)
        ''' </summary>
        Private dcS514_Valore As DataColumn
        '''<summary>
        ''' Rappresenta la colonna associata per la ricerca (Opearaziona AND con le colonne dello stesso progressivo)
        ''' </summary>
        Private dcS514_Campo As DataColumn

        Friend Sub New()
            MyBase.New("S514CaseZoom")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Only the source table's name is used. The metadata must equal that of the parameterless
        ''' constructor so a deserialized table carries the same database and update order as a new
        ''' one.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

#Region "Constructor "
        ''' <summary>
        ''' Columns(name) returns Nothing for a missing column, so this only binds fields. A column
        ''' absent from the deserialized schema leaves bridator field Nothing and fails on the first row
        ''' property that uses it.
        ''' </summary>
        Friend Sub InitVars()
            'verifica l'esistenza della colonna PK_IdentificatoZoom
            dcPK_IdentificatoZoom = Columns("PK_IdentificatoZoom")
            'verifica l'esistenza della colonna PK_SubCodiceZoom
            dcPK_SubCodiceZoom = Columns("PK_SubCodiceZoom")
            'verifica l'esistenza della colonna PK_SiglaUtente
            dcPK_SiglaUtente = Columns("PK_SiglaUtente")
            'verifica l'esistenza della colonna PK_TableName
            dcPK_TableName = Columns("PK_TableName")
            'verifica l'esistenza della colonna PK_ColName
            dcPK_ColName = Columns("PK_ColName")
            'verifica l'esistenza della colonna PK_Prog
            dcPK_Prog = Columns("PK_Prog")
            'verifica l'esistenza della colonna S514_Valore
            dcS514_Valore = Columns("S514_Valore")
            'verifica l'esistenza della colonna S514_Campo
            dcS514_Campo = Columns("S514_Campo")
        End Sub

        Private Sub InitClass()

            'creazione colonna PK_IdentificatoZoom
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            Columns.Add(dcPK_IdentificatoZoom)

            'creazione colonna PK_SubCodiceZoom
            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            Columns.Add(dcPK_SubCodiceZoom)

            'creazione colonna PK_SiglaUtente
            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            Columns.Add(dcPK_SiglaUtente)

            'creazione colonna PK_TableName
            dcPK_TableName = New DataColumn("PK_TableName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_TableName.MaxLength = 100
            dcPK_TableName.AllowDBNull = False
            Columns.Add(dcPK_TableName)

            'creazione colonna PK_ColName
            dcPK_ColName = New DataColumn("PK_ColName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_ColName.MaxLength = 200
            dcPK_ColName.AllowDBNull = False
            Columns.Add(dcPK_ColName)

            'creazione colonna PK_Prog
            dcPK_Prog = New DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            Columns.Add(dcPK_Prog)

            'creazione colonna S514_Valore
            dcS514_Valore = New DataColumn("S514_Valore", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS514_Valore.MaxLength = 100
            Columns.Add(dcS514_Valore)

            'creazione colonna S514_Campo
            dcS514_Campo = New DataColumn("S514_Campo", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS514_Campo.MaxLength = 100
            Columns.Add(dcS514_Campo)


            ' The True argument makes these six columns the primary key, which Rows.Find needs.
            ' Their order here is the order FindByKey must pass values in.
            Constraints.Add(New System.Data.UniqueConstraint("UqcS514CaseZoom", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_TableName, dcPK_ColName, dcPK_Prog}, True))

        End Sub
#End Region

#Region "Properties"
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

        Public ReadOnly Property PK_ColNameColumn() As DataColumn
            Get
                Return dcPK_ColName
            End Get
        End Property

        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property

        Public ReadOnly Property S514_ValoreColumn() As DataColumn
            Get
                Return dcS514_Valore
            End Get
        End Property

        Public ReadOnly Property S514_CampoColumn() As DataColumn
            Get
                Return dcS514_Campo
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Int32) As S514CaseZoomRow
            Get
                ' An index outside 0 to Count - 1 raises an IndexOutOfRangeException.
                Return CType(Rows(index), S514CaseZoomRow)
            End Get
        End Property
#End Region
        '''<summary>
        ''' Restituisce una copia della classe corrente
        ''' </summary>
        ''' <returns>Copia della classe chiamante</returns>
        Public Overrides Function Clone() As DataTable
            Dim odt As S514CaseZoomDataTable
            odt = CType(MyBase.Clone(), S514CaseZoomDataTable)
            ' InitVars rebinds the column fields to the columns of the copy.
            odt.InitVars()
            Return odt
        End Function

        Public Function NewS514CaseZoomRow() As S514CaseZoomRow
            ' The row stays detached until it is passed to AddS514CaseZoomRow. Until then it is
            ' not counted, found or enumerated.
            Return CType(NewRow(), S514CaseZoomRow)
        End Function

        Public Sub RemoveS514CaseZoomRow(ByVal row As S514CaseZoomRow)
            ' Rows.Remove drops the row outright instead of marking it Deleted, so a later update
            ' driven by row state sees no deletion for it.
            Rows.Remove(row)
        End Sub

        Public Sub AddS514CaseZoomRow(ByVal row As S514CaseZoomRow)
            ' Add checks the key. A duplicate raises a ConstraintException, and an unset key
            ' column raises a NoNullAllowedException because every PK column has AllowDBNull
            ' False.
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator _
             Implements System.Collections.IEnumerable.GetEnumerator
            ' This enumerates plain DataRow items. Adding or removing rows during a For Each over
            ' the table raises an InvalidOperationException.
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates, whether through NewRow, Merge or deserialization, is
            ' built here. This is what makes the casts to S514CaseZoomRow elsewhere hold.
            Return New S514CaseZoomRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S514CaseZoomRow)
        End Function

        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_TableName As String, ByVal PK_ColName As String, ByVal PK_Prog As Int32) As S514CaseZoomRow
            ' Returns Nothing when no row has this key.
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_TableName, PK_ColName, PK_Prog}), S514CaseZoomRow)
        End Function

    End Class
#End Region

#Region "S514CaseZoomRow"
    <DebuggerStepThrough()> _
    Public Class S514CaseZoomRow
        Inherits DataRow

        Private dtS514CaseZoom As S514CaseZoomDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row keeps bridator owning table to reach the column objects. Those fields must
            ' already be bound by InitClass or InitVars, or the properties fail.
            dtS514CaseZoom = CType(Table, S514CaseZoomDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    ' An unset column holds DBNull, which fails the cast. The catch turns it into
                    ' "", so an unset value and an empty string read the same.
                    Return CType(Item(dtS514CaseZoom.PK_IdentificatoZoomColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Truncating to the MaxLength of 40 keeps the assignment from raising the length
                ' error. Two keys that differ only after character 40 become equal, and adding the
                ' second raises a ConstraintException.
                Item(dtS514CaseZoom.PK_IdentificatoZoomColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(dtS514CaseZoom.PK_SubCodiceZoomColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS514CaseZoom.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(dtS514CaseZoom.PK_SiglaUtenteColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS514CaseZoom.PK_SiglaUtenteColumn) = Left(Value, 10)
            End Set
        End Property

        Public Property PK_TableName() As String
            Get
                Try
                    Return CType(Item(dtS514CaseZoom.PK_TableNameColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Key values that differ only after character 100 become equal once truncated and
                ' collide on the unique key.
                Item(dtS514CaseZoom.PK_TableNameColumn) = Left(Value, 100)
            End Set
        End Property

        Public Property PK_ColName() As String
            Get
                Try
                    Return CType(Item(dtS514CaseZoom.PK_ColNameColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS514CaseZoom.PK_ColNameColumn) = Left(Value, 200)
            End Set
        End Property

        Public Property PK_Prog() As Int32
            Get
                Try
                    ' An unset PK_Prog reads as 0 and cannot be told apart from a stored 0.
                    Return CType(Item(dtS514CaseZoom.PK_ProgColumn), Int32)
                Catch ex As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Item(dtS514CaseZoom.PK_ProgColumn) = Value
            End Set
        End Property

        Public Property S514_Valore() As String
            Get
                Try
                    Return CType(Item(dtS514CaseZoom.S514_ValoreColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' In Visual Basic, comparing with "" is also true for Nothing, so both Nothing and
                ' "" are stored as DBNull, and the getter returns "" for both.
                If Value = "" Then
                    Item(dtS514CaseZoom.S514_ValoreColumn) = System.Convert.DBNull
                Else
                    Item(dtS514CaseZoom.S514_ValoreColumn) = Left(Value, 100)
                End If
            End Set
        End Property

        Public Property S514_Campo() As String
            Get
                Try
                    Return CType(Item(dtS514CaseZoom.S514_CampoColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                If Value = "" Then
                    Item(dtS514CaseZoom.S514_CampoColumn) = System.Convert.DBNull
                Else
                    Item(dtS514CaseZoom.S514_CampoColumn) = Left(Value, 100)
                End If
            End Set
        End Property
    End Class
#End Region
End Class
#End Region

#Region "Dataset per la gestione delle caratteristiche SORT degli zoom"
'''<summary>
''' DataSet per la gestione delle persistenze dello zoom. In questo DataSet sono
''' incapsulate tutte le caratteristiche legate allo Zoom provenienti dal database
''' come Dimensioni, Colori, ... ma anche la configurazione dello zoom, in base
''' alle specifiche di ogni utente. In pratica ogni utente può, per ogni zoom,
''' cambiare la disposizione dei campi, il sort, l'allineamento, e cosi' via.
''' </summary>
<Serializable(), DebuggerStepThrough()> Public Class dsS515Sort
    Inherits DataSetBase

#Region "	Fields	"
    Private dtS515Sort As S515SortDataTable
#End Region

#Region "Constructor"
    '''<summary>
    ''' Costruttore della classe senza parametri. Inizializza la classe stessa.
    ''' </summary>
    ''' <remarks>Richiama la routine "InitClass" per creare ed inizializzare i vari
    ''' elementi della classe.
    ''' </remarks>
    Public Sub New()
        InitClass()
    End Sub

    '''<summary>
    ''' Costruttore della classe da 'SerializationInfo' e 'StreamingContext'
    ''' </summary>
    ''' <remarks>
    ''' SerializationInfo contiene tutti i dati necessiari a ricostruire la class
    ''' mentre 'StreamingContext' contiene il source ed lo stream della seriazzazione.
    ''' </remarks>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        'Primo Stadio: lettura dello schema XML.
        'Crea una variabile temporanea per leggere lo schema XML e lo carica nella
        'variabile temporanea
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)

        If Not (strSchema Is Nothing) Then
            'Secondo Stadio: creazione e successivo popolamento della variabile temporanea.
            Dim ds As New System.Data.DataSet()
            Dim xtr As New XmlTextReader(New System.IO.StringReader(strSchema))
            ' As in dsS514CaseZoom, a DOCTYPE in the serialized schema makes ReadXmlSchema fail
            ' with an XmlException.
            xtr.DtdProcessing = DtdProcessing.Prohibit
            ds.ReadXmlSchema(xtr)

            'Assegna le varie colonne alla datatable del dataset
            If (Not (ds.Tables("S515Sort") Is Nothing)) Then
                ' The typed table must be added before Merge so that the schema columns go into
                ' S515SortDataTable and not into a plain DataTable of the same name.
                Tables.Add(New S515SortDataTable(ds.Tables("S515Sort")))

            End If

            DataSetName = ds.DataSetName
            EnforceConstraints = ds.EnforceConstraints
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars must follow Merge because the columns only exist after the schema has been
            ' merged.
            InitVars()
        Else
            'Inizia ad inizializzare la classe
            InitClass()
        End If

        ' The rows are loaded only after the typed table and bridator columns exist, so they come back
        ' as S515SortRow.
        GetSerializationData(info, context)
    End Sub
#End Region

#Region "DataSet Standard"
    Friend Sub InitVars()
        dtS515Sort = CType(Tables("S515Sort"), S515SortDataTable)
        If Not dtS515Sort Is Nothing Then
            dtS515Sort.InitVars()
        End If

    End Sub

    Private Sub InitClass()
        DataSetName = "dsS515Sort"
        EnforceConstraints = True

        dtS515Sort = New S515SortDataTable
        Tables.Add(dtS515Sort)

    End Sub

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Public Overloads Function GetTabellaByType(ByVal objtype As System.Type) As Serv_DefBase.DataTableBase
        'Verifica il tipo degli oggetti messi in collection e verifica
        'se lo stesso e' uguale al tipo richiesto
        For Each ogTable As DataTable In Tables
            If ogTable.GetType.Equals(objtype) Then
                Return ogTable
            End If
        Next

        Return Nothing
    End Function
#End Region

#Region "DataTable"
    '''<summary>
    ''' Proprieta' Read Only per la definizione dei dati del DataTable "S515Sort"
    '''</summary>
    ReadOnly Property S515Sort() As S515SortDataTable
        Get
            Return dtS515Sort
        End Get
    End Property
#End Region

#Region "Clone"
    ''' <summary>
    ''' Restituisce una copia della classe corrente
    ''' </summary>
    ''' <returns>Copia della classe chiamante</returns>
    Overrides Function Clone() As DataSet
        Dim ods As dsS515Sort
        ods = CType(MyBase.Clone(), dsS515Sort)
        ' InitVars rebinds the field to the table held by the copy.
        ods.InitVars()
        Return ods
    End Function
#End Region

#Region "S515Sort"
    '''<summary>
    ''' Definizione della DataTable per la definizione dello zoom.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Class S515SortDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        '''<summary>
        ''' Rappresenta il codice identificativo per la definizione dello zoom
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        '''<summary>
        ''' Rappresenta il subcodice identificativo per la definizione dello zoom
        ''' </summary>
        Private dcPK_SubCodiceZoom As DataColumn
        '''<summary>
        ''' Rappresenta il codice della sigla utente inserita nel sistema (NON DEVE CONTERE CARATTERI JOLLY)
        ''' </summary>
        Private dcPK_SiglaUtente As DataColumn
        '''<summary>
        ''' Rappresenta il Progressivo per la definizione dello zoom
        ''' </summary>
        Private dcPK_Prog As DataColumn
        '''<summary>
        ''' Rappresenta il nome della colonna utilizzata per la creazione dello zoom
        ''' </summary>
        Private dcPK_ColName As DataColumn
        '''<summary>
        ''' Rappresenta l'ordinamento della colonna per lo zoom
        ''' </summary>
        Private dcS515_Sort As DataColumn


        Friend Sub New()
            MyBase.New("S515Sort")
            InitClass()
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            NomeDatabase = "ITFRAMEWORKSYS"
            Schema = ""
            OrdineAggiornamento = 0
            ProgramNs = "Framework"
        End Sub

#Region "Constructor "
        ''' <summary>
        ''' A column missing from the schema leaves bridator field Nothing, and no error is raised here.
        ''' </summary>
        Friend Sub InitVars()
            'verifica l'esistenza della colonna PK_IdentificatoZoom
            dcPK_IdentificatoZoom = Columns("PK_IdentificatoZoom")
            'verifica l'esistenza della colonna PK_SubCodiceZoom
            dcPK_SubCodiceZoom = Columns("PK_SubCodiceZoom")
            'verifica l'esistenza della colonna PK_SiglaUtente
            dcPK_SiglaUtente = Columns("PK_SiglaUtente")
            'verifica l'esistenza della colonna PK_Prog
            dcPK_Prog = Columns("PK_Prog")
            'verifica l'esistenza della colonna PK_ColName
            dcPK_ColName = Columns("PK_ColName")
            'verifica l'esistenza della colonna S515_Sort
            dcS515_Sort = Columns("S515_Sort")

        End Sub

        Private Sub InitClass()

            'creazione colonna PK_IdentificatoZoom
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            Columns.Add(dcPK_IdentificatoZoom)

            'creazione colonna PK_SubCodiceZoom
            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            Columns.Add(dcPK_SubCodiceZoom)

            'creazione colonna PK_SiglaUtente
            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            Columns.Add(dcPK_SiglaUtente)

            'creazione colonna PK_Prog
            dcPK_Prog = New DataColumn("PK_Prog", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            Columns.Add(dcPK_Prog)

            'creazione colonna PK_ColName
            dcPK_ColName = New DataColumn("PK_ColName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            ' This column allows only 40 characters, against 200 in S514CaseZoom. A 60-character
            ' column name is stored here as bridator first 40 characters.
            dcPK_ColName.MaxLength = 40
            dcPK_ColName.AllowDBNull = False
            Columns.Add(dcPK_ColName)

            'creazione colonna S515_Sort
            dcS515_Sort = New DataColumn("S515_Sort", GetType(System.String), Nothing, System.Data.MappingType.Element)
            dcS515_Sort.MaxLength = 10
            Columns.Add(dcS515_Sort)


            ' Here PK_Prog comes before PK_ColName, unlike S514CaseZoom where PK_ColName precedes
            ' PK_Prog. Values passed to FindByKey must follow this order.
            Constraints.Add(New System.Data.UniqueConstraint("UqcS515Sort", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Prog, dcPK_ColName}, True))

        End Sub
#End Region

#Region "Properties"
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

        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property

        Public ReadOnly Property PK_ColNameColumn() As DataColumn
            Get
                Return dcPK_ColName
            End Get
        End Property

        Public ReadOnly Property S515_SortColumn() As DataColumn
            Get
                Return dcS515_Sort
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Int32) As S515SortRow
            Get
                Return CType(Rows(index), S515SortRow)
            End Get
        End Property
#End Region
        '''<summary>
        ''' Restituisce una copia della classe corrente
        ''' </summary>
        ''' <returns>Copia della classe chiamante</returns>
        Public Overrides Function Clone() As DataTable
            Dim odt As S515SortDataTable
            odt = CType(MyBase.Clone(), S515SortDataTable)
            odt.InitVars()
            Return odt
        End Function

        Public Function NewS515SortRow() As S515SortRow
            Return CType(NewRow(), S515SortRow)
        End Function

        Public Sub RemoveS515SortRow(ByVal row As S515SortRow)
            ' The row is removed outright, not marked Deleted, so no deletion is left in the row
            ' state.
            Rows.Remove(row)
        End Sub

        Public Sub AddS515SortRow(ByVal row As S515SortRow)
            Rows.Add(row)
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator _
             Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S515SortRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S515SortRow)
        End Function

        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Prog As Int32, ByVal PK_ColName As String) As S515SortRow
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Prog, PK_ColName}), S515SortRow)
        End Function

    End Class
#End Region

#Region "S515SortRow"
    <DebuggerStepThrough()> _
    Public Class S515SortRow
        Inherits DataRow

        Private dtS515Sort As S515SortDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            dtS515Sort = CType(Table, S515SortDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Item(dtS515Sort.PK_IdentificatoZoomColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS515Sort.PK_IdentificatoZoomColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(dtS515Sort.PK_SubCodiceZoomColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS515Sort.PK_SubCodiceZoomColumn) = Left(Value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(dtS515Sort.PK_SiglaUtenteColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS515Sort.PK_SiglaUtenteColumn) = Left(Value, 10)
            End Set
        End Property

        Public Property PK_Prog() As Int32
            Get
                Try
                    Return CType(Item(dtS515Sort.PK_ProgColumn), Int32)
                Catch ex As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal Value As Int32)
                Item(dtS515Sort.PK_ProgColumn) = Value
            End Set
        End Property

        Public Property PK_ColName() As String
            Get
                Try
                    Return CType(Item(dtS515Sort.PK_ColNameColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                Item(dtS515Sort.PK_ColNameColumn) = Left(Value, 40)
            End Set
        End Property

        Public Property S515_Sort() As String
            Get
                Try
                    Return CType(Item(dtS515Sort.S515_SortColumn), String)
                Catch ex As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal Value As String)
                ' Both Nothing and "" are stored as DBNull, and the getter reads them back as "".
                If Value = "" Then
                    Item(dtS515Sort.S515_SortColumn) = System.Convert.DBNull
                Else
                    Item(dtS515Sort.S515_SortColumn) = Left(Value, 10)
                End If
            End Set
        End Property

    End Class
#End Region
End Class
#End Region
