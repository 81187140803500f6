' Defines a typed DataSet with one table whose rows are keyed by four string columns plus an
' integer counter, together with a typed row class that exposes each column as a property. Normal
' construction builds the columns in code. Deserialization rebuilds them from the XML schema in
' the serialization data, and both that path and Clone finish with InitVars so the cached
' DataColumn fields refer to the new instance's columns. FindByKey and every row property depend
' on those cached fields. String setters trim values to each column's MaxLength, and getters map
' DBNull to "", 0 or False according to the property's type.
Imports Bridator.Framework.Base.Serv_Defbase
Imports Bridator.Framework.Base.Serv_Defbase.DataSetBase
Imports Bridator.Framework.Base.Serv_Defbase.DataTableBase
Imports Bridator.Framework.Base.Serv_Defbase.DataRowBase
Imports system.xml
Imports system.io

''' <summary>
''' Serializable exposes the protected deserialization constructor, and DebuggerStepThrough has the
''' debugger step over the class.
''' </summary>
<Serializable(),System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS517SearchDetails
	inherits DataSetBase

    ''' <summary>
    ''' Set by InitClass or InitVars; stays Nothing when Tables has no table named
    ''' S517SearchDetails.
    ''' </summary>
    Private dtS517SearchDetails as S517SearchDetailsDataTable

    Public Sub New()
        Call InitClass()
    End Sub
    
    ''' <summary>
    ''' When the "XmlSchema" entry is present, the structure is taken entirely from it, so the table
    ''' ends up with what that schema declares rather than what InitClass would add.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = CType (info.GetValue("XmlSchema", GetType(String)),String)
        If Not (strSchema Is Nothing)  Then
            'costruiamo il dataset temporaneo per id schema in ingresso
            Dim dsTmp as New DataSet
            Dim xtrSchema As New XmlTextReader(New StringReader(strSchema))
            ' With no resolver, external resources named in the schema are not fetched while
            ' reading it.
            xtrSchema.XmlResolver = Nothing
            dsTmp.ReadXmlSchema(xtrSchema)
            ' The table is created empty under the schema's name; bridator columns come from the Merge
            ' below, not from InitClass.
            If not (dsTmp.Tables("S517SearchDetails") Is Nothing) Then Me.Tables.Add (New S517SearchDetailsDataTable(dsTmp.Tables("S517SearchDetails")))
            ' Name and constraint enforcement follow the incoming schema rather than the values
            ' InitClass sets.
            Me.DataSetName = dsTmp.DataSetName
            Me.EnforceConstraints = dsTmp.EnforceConstraints
            ' Merge matches tables by name, so the schema's columns and constraints land in the
            ' typed table added above instead of in a new plain DataTable.
            Me.Merge(dsTmp,False, System.Data.MissingSchemaAction.Add)
            ' This must follow Merge, because before it the table has no columns to bind.
            Call InitVars
        Else
            Call InitClass
        End If
        ' Called on both branches, after Tables has reached its final shape.
        GetSerializationData(info, context)
    End Sub
    
    ''' <summary>
    ''' Cast by name, then the table's own column fields are rebound as well.
    ''' </summary>
    Friend Sub InitVars()
        dtS517SearchDetails = CType (Me.Tables.Item("S517SearchDetails"), S517SearchDetailsDataTable)
        If Not (dtS517SearchDetails Is Nothing)  Then dtS517SearchDetails.InitVars
    End Sub
    
    Private Overloads Sub InitClass()
        Me.DataSetName = "dsS517SearchDetails"
        ' While enforced, a duplicate five-part key throws ConstraintException when a row is added
        ' or edited.
        Me.EnforceConstraints = true
        
    
	    dtS517SearchDetails = New S517SearchDetailsDataTable
        Me.Tables.Add(dtS517SearchDetails)
        
    End Sub
    
    ''' <summary>
    ''' Returning False keeps Tables from being persisted; the structure comes from InitClass or the
    ''' schema instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ShouldSerializeTables = False
    End Function
    
    ''' <summary>
    ''' The same applies to Relations; none are defined here.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ShouldSerializeRelations = False
    End Function

    ''' <summary>
    ''' Matches runtime types exactly, returning the first hit; a base type such as DataTableBase
    ''' matches nothing, so the result is Nothing, as it is for an empty Tables.
    ''' </summary>
    Public Function GetTabellaByType(ByVal objtype As System.Type) As DataTableBase
        Dim dtTabella As Data.DataTable
        For Each dtTabella In Me.Tables
            If Object.Equals(dtTabella.GetType(), objType) Then
                GetTabellaByType = Ctype(dtTabella,DataTableBase)
                Exit Function
            End If
        Next
        GetTabellaByType = Nothing
    End Function


    Public ReadOnly Property S517SearchDetails as S517SearchDetailsDataTable
        Get
            Return dtS517SearchDetails
        End Get
    End Property
    
    ''' <summary>
    ''' MyBase.Clone yields a structure-only copy of this type; InitVars makes the copy's cached
    ''' table field refer to the copy's own table.
    ''' </summary>
    Public overrides Function Clone() as Data.DataSet
	    dim dsS517SearchDetails as dsS517SearchDetails
	    
	    dsS517SearchDetails=CType(MyBase.Clone,dsS517SearchDetails)
	    dsS517SearchDetails.InitVars
	    return dsS517SearchDetails
	    
    End Function
	
    ''' <summary>
    ''' The typed table keeps its DataColumn objects in fields and creates only S517SearchDetailsRow
    ''' rows.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S517SearchDetailsDataTable
    	Inherits DataTableBase
	Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Filled by InitClass on the code path, or by InitVars after Merge or Clone.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_Field As DataColumn
        Private dcPK_Prog As DataColumn
        Private dcS517_IsDes As DataColumn
        Private dcS517_Routine As DataColumn
        Private dcS517_Field As DataColumn
        
        ''' <summary>
        ''' Builds an empty table with bridator columns and key; the settings below must match those in
        ''' the other constructor.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S517SearchDetails")
            InitClass()
        
        'propriteta
			NomeDatabase= "ITFRAMEWORKSYS"
			Schema="" 'DataBaseName.SchemaName
			OrdineAggiornamento=0

            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Only the table's name is used; InitClass is skipped, so the column fields stay Nothing
        ''' until InitVars.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
    	    MyBase.New(Table.TableName)
    	    
    	    'propriteta
        	NomeDatabase= "ITFRAMEWORKSYS"
        	Schema="" 'DataBaseName.SchemaName
        	OrdineAggiornamento=0

            ProgramNs = "Framework"
        End Sub
        
        Friend Sub InitVars()
            ' Column lookups by name; if a column is missing, bridator field is Nothing and the
            ' matching row property fails.
            dcPK_IdentificatoZoom   = Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom   = Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente   = Columns("PK_SiglaUtente")
            dcPK_Field   = Columns("PK_Field")
            dcPK_Prog   = Columns("PK_Prog")
            dcS517_IsDes         = Columns("S517_IsDes")
            dcS517_Routine      = Columns("S517_Routine")
            dcS517_Field         = Columns("S517_Field")
        End Sub
        
        ''' <summary>
        ''' The string columns carry MaxLength limits, and the row setters keep within them through
        ''' Left.
        ''' </summary>
        Private Sub InitClass()
            
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, System.Data.MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, System.Data.MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, System.Data.MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            Columns.Add(dcPK_SiglaUtente)

            dcPK_Field = New DataColumn("PK_Field", GetType(String), Nothing, System.Data.MappingType.Element)
            dcPK_Field.MaxLength = 24
            dcPK_Field.AllowDBNull = False
            Columns.Add(dcPK_Field)

            ' The fifth key part lets rows share the four string values, for example PK_Prog 1 and
            ' 2 under the same PK_Field.
            dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, System.Data.MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            Columns.Add(dcPK_Prog)

            dcS517_IsDes = New DataColumn("S517_IsDes", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            ' New rows start at False instead of DBNull.
            dcS517_IsDes.DefaultValue=false
            Columns.Add(dcS517_IsDes)

            dcS517_Routine = New DataColumn("S517_Routine", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS517_Routine.MaxLength = 5
            Columns.Add(dcS517_Routine)

            dcS517_Field = New DataColumn("S517_Field", GetType(String), Nothing, System.Data.MappingType.Element)
            ' One character longer than PK_Field (24); bridator setter cuts values to 25.
            dcS517_Field.MaxLength = 25
            Columns.Add(dcS517_Field)

            ' True makes the five columns the primary key that Rows.Find uses.
            Constraints.Add(new UniqueConstraint("UqcS517SearchDetails",new DataColumn(){dcPK_IdentificatoZoom,DcPK_SubCodiceZoom,dcPK_SiglaUtente,dcPK_Field,dcPK_Prog},True))

        End Sub
        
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

        Public ReadOnly Property PK_FieldColumn() As DataColumn
            Get
                Return dcPK_Field
            End Get
        End Property

        Public ReadOnly Property PK_ProgColumn() As DataColumn
            Get
                Return dcPK_Prog
            End Get
        End Property

        Public ReadOnly Property S517_IsDesColumn() As DataColumn
            Get
                Return dcS517_IsDes
            End Get
        End Property

        Public ReadOnly Property S517_RoutineColumn() As DataColumn
            Get
                Return dcS517_Routine
            End Get
        End Property

        Public ReadOnly Property S517_FieldColumn() As DataColumn
            Get
                Return dcS517_Field
            End Get
        End Property

        ''' <summary>
        ''' Includes rows marked Deleted until changes are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Rows throws for an index outside 0 to Count-1.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S517SearchDetailsRow
            Get
                Return CType(Rows(index), S517SearchDetailsRow)
            End Get
        End Property

        ''' <summary>
        ''' The copy has the same structure and no rows; InitVars rebinds its fields to its own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim F As S517SearchDetailsDataTable = CType(MyBase.Clone(), S517SearchDetailsDataTable)
            F.InitVars()
            Return F
        End Function

        ''' <summary>
        ''' Typed through NewRowFromBuilder; the row stays detached until it is added.
        ''' </summary>
        Public Function NewS517SearchDetailsRow() As S517SearchDetailsRow
            Return CType(Me.NewRow, S517SearchDetailsRow)
        End Function
            
        ''' <summary>
        ''' Removes the row outright, so no Deleted state is left for pending changes.
        ''' </summary>
        Public Sub RemoveS517SearchDetailsRow(ByVal row As S517SearchDetailsRow)
            Rows.Remove(Row)
        End Sub
        
        ''' <summary>
        ''' Add rejects DBNull in any key column and, under enforced constraints, a repeated key.
        ''' </summary>
        Public Sub AddS517SearchDetailsRow(ByVal row As S517SearchDetailsRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Items come out as DataRow and need a cast.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' DataTable calls this whenever it makes a row, so every row here is typed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S517SearchDetailsRow(builder)
        End Function

        ''' <summary>
        ''' DataTable uses this type when it builds row arrays, for example for Select results.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S517SearchDetailsRow)
        End Function
        
        ''' <summary>
        ''' Key values go in constraint order, with PK_Prog passed as Integer to match bridator column
        ''' type. Returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente as String,ByVal PK_Field As String, ByVal PK_Prog As Integer) As S517SearchDetailsRow

             Return CType(Rows.Find(new Object(){PK_IdentificatoZoom,PK_SubCodiceZoom,PK_SiglaUtente,PK_Field,PK_Prog}), S517SearchDetailsRow)

        End Function
   End Class
    
    <System.Diagnostics.DebuggerStepThrough()> _
	Public Class S517SearchDetailsRow
        Inherits DataRow
        
        Private dtS517SearchDetails As S517SearchDetailsDataTable
        
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Table is already set by the builder, so the owning table can be cached for the
            ' properties.
            dtS517SearchDetails = CType(Me.Table, S517SearchDetailsDataTable)
        End Sub
        
		Public Property PK_IdentificatoZoom() As String
			Get
				Try 
                    ' DBNull fails the String cast, and the getter returns "" instead.
                    Return CType(Me(dtS517SearchDetails.PK_IdentificatoZoomColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                ' Values over 40 characters are cut, so MaxLength is never exceeded.
                Me(dtS517SearchDetails.PK_IdentificatoZoomColumn) = Left(value,40)
			End Set
		End Property
		
		Public Property PK_SubCodiceZoom() As String
			Get
				Try 
                    Return CType(Me(dtS517SearchDetails.PK_SubCodiceZoomColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                ' For example, "ABCDEFG" is stored as "ABCDE".
                Me(dtS517SearchDetails.PK_SubCodiceZoomColumn) = Left(value,5)
			End Set
		End Property

		Public Property PK_SiglaUtente() As String
			Get
				Try 
                    Return CType(Me(dtS517SearchDetails.PK_SiglaUtenteColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                Me(dtS517SearchDetails.PK_SiglaUtenteColumn) = Left(value, 10)
			End Set
		End Property

		Public Property PK_Field() As String
			Get
				Try 
                    Return CType(Me(dtS517SearchDetails.PK_FieldColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                Me(dtS517SearchDetails.PK_FieldColumn) = Left(value, 24)
			End Set
		End Property
		
		
		Public Property PK_Prog() As Integer
			Get
				Try 
                    ' A DBNull value, as in a new row before PK_Prog is set, fails the Integer
                    ' cast and reads as 0.
                    Return CType(Me(dtS517SearchDetails.PK_ProgColumn), Integer)
				Catch e As InvalidCastException
                    Return 0
                End Try
			End Get
			Set(ByVal Value As Integer)
                ' Stored unchanged, since an Integer has no length to trim.
                Me(dtS517SearchDetails.PK_ProgColumn) = Value
			End Set
		End Property

        Public Property S517_IsDes() As Boolean
            Get
                Try
                    ' A DBNull value reads as False, the same as the column's default.
                    Return CType(Me(dtS517SearchDetails.S517_IsDesColumn), Boolean)
                Catch e As InvalidCastException
                    Return false
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' A Boolean has no empty state, so this setter never stores DBNull.
                Me(dtS517SearchDetails.S517_IsDesColumn) = value
            End Set
        End Property
        
        Public Property S517_Routine() As String
            Get
                Try
                    Return CType(Me(dtS517SearchDetails.S517_RoutineColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Both "" and Nothing compare equal to "" in VB, so either one clears the column
                ' to DBNull.
                If value = "" then 
                    Me(dtS517SearchDetails.S517_RoutineColumn)  = System.Convert.DBNull
                Else
                    Me(dtS517SearchDetails.S517_RoutineColumn) = Left(value, 5)
                End If
            End Set
        End Property
        Public Property S517_Field() As String
            Get
                Try
                    Return CType(Me(dtS517SearchDetails.S517_FieldColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' An empty string or Nothing is stored as DBNull, which reads back as "".
                If value = "" then 
                    Me(dtS517SearchDetails.S517_FieldColumn)  = System.Convert.DBNull
                Else
                    ' A 26-character value keeps bridator first 25 characters.
                    Me(dtS517SearchDetails.S517_FieldColumn) = Left(value, 25)
                End If
            End Set
        End Property

   End Class

End Class
