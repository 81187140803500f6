' Defines a typed DataSet holding one table whose rows are keyed by four string columns, plus a
' typed row class that exposes each column as a property. The dataset either builds the table and
' its columns in code through InitClass, or, when deserialized, rebuilds them from the XML schema
' stored in the serialization data and then calls InitVars. Construction, deserialization and
' Clone all have to leave the cached DataColumn fields pointing at that instance's own columns,
' because FindByKey and every row property reach columns only through those fields. Row setters
' cut strings to each column's MaxLength before storing them, and getters turn DBNull into an
' empty string.
Imports Bridator.Framework.Base.Serv_Defbase
Imports Bridator.Framework.Base.Serv_Defbase.DataSetBase
Imports Bridator.Framework.Base.Serv_Defbase.DataTableBase
Imports Bridator.Framework.Base.Serv_Defbase.DataRowBase
Imports system.xml
Imports system.io

''' <summary>
''' Serializable makes the protected deserialization constructor reachable, and DebuggerStepThrough
''' has the debugger step over this class's code.
''' </summary>
<Serializable(),System.Diagnostics.DebuggerStepThrough()> _
Public Class dsS516Fields
	inherits DataSetBase

    ''' <summary>
    ''' Returned by the S516Fields property; it is set by InitClass or InitVars and stays Nothing
    ''' when Tables holds no table named S516Fields.
    ''' </summary>
    Private dtS516Fields as S516FieldsDataTable

    Public Sub New()
        Call InitClass()
    End Sub
    
    ''' <summary>
    ''' On the deserialization path the structure comes from the string stored under "XmlSchema",
    ''' not from InitClass, so the table gets exactly the columns and constraint that schema
    ''' declares.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        Dim strSchema As String = CType (info.GetValue("XmlSchema", GetType(String)),String)
        If Not (strSchema Is Nothing)  Then
            'costruiamo il dataset temporaneo per id schema in ingresso
            Dim dsTmp as New DataSet
            Dim xtrSchema As New XmlTextReader(New StringReader(strSchema))
            ' With XmlResolver set to Nothing, the reader does not fetch external resources that
            ' the schema refers to.
            xtrSchema.XmlResolver = Nothing
            dsTmp.ReadXmlSchema(xtrSchema)
            ' This table is built from the name only and has no columns yet; the Merge below adds
            ' bridator columns, key and constraint from the schema.
            If not (dsTmp.Tables("S516Fields") Is Nothing) Then Me.Tables.Add (New S516FieldsDataTable(dsTmp.Tables("S516Fields")))
            ' The name and constraint enforcement are copied from the incoming schema, so they
            ' need not be "dsS516Fields" and True.
            Me.DataSetName = dsTmp.DataSetName
            Me.EnforceConstraints = dsTmp.EnforceConstraints
            ' With preserveChanges False and MissingSchemaAction.Add, schema items missing here
            ' are added by name into the typed table added above.
            Me.Merge(dsTmp,False, System.Data.MissingSchemaAction.Add)
            ' Binds the cached fields only after Merge, when the columns exist; a column missing
            ' from the schema leaves bridator field Nothing.
            Call InitVars
        Else
            ' With no schema in the data, the code-built structure is used instead.
            Call InitClass
        End If
        ' Runs in both branches, once Tables has its final shape.
        GetSerializationData(info, context)
    End Sub
    
    ''' <summary>
    ''' Called after every step that replaces the table objects (deserialization and Clone), so that
    ''' both this field and the table's column fields refer to this instance.
    ''' </summary>
    Friend Sub InitVars()
        dtS516Fields = CType (Me.Tables.Item("S516Fields"), S516FieldsDataTable)
        If Not (dtS516Fields Is Nothing)  Then dtS516Fields.InitVars
    End Sub
    
    ''' <summary>
    ''' Builds the structure in code; the table name set in the table constructor is the one that
    ''' InitVars and the deserialization constructor look up.
    ''' </summary>
    Private Overloads Sub InitClass()
        Me.DataSetName = "dsS516Fields"
        ' With constraints enforced, adding or editing a row that repeats the four-column key
        ' throws ConstraintException.
        Me.EnforceConstraints = true
        
    
	    dtS516Fields= New S516FieldsDataTable
        Me.Tables.Add(dtS516Fields)
        
    End Sub
    
    ''' <summary>
    ''' Returning False keeps the Tables property from being persisted; the tables are rebuilt by
    ''' InitClass or from the schema instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ShouldSerializeTables = False
    End Function
    
    ''' <summary>
    ''' The same applies to Relations; this dataset defines none.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ShouldSerializeRelations = False
    End Function

    ''' <summary>
    ''' Returns the first table whose runtime type equals objtype exactly, so
    ''' GetType(S516FieldsDataTable) finds the table while GetType(DataTableBase) returns Nothing.
    ''' Also returns Nothing when Tables is empty.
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


    Public ReadOnly Property S516Fields as S516FieldsDataTable
        Get
            Return dtS516Fields
        End Get
    End Property
    
    ''' <summary>
    ''' MyBase.Clone copies the schema into a new instance, so InitVars points the copy's cached
    ''' field at the table held in bridator own Tables. No rows are copied.
    ''' </summary>
    Public overrides Function Clone() as Data.DataSet
	    dim dsS516Fields as dsS516Fields
	    
	    dsS516Fields=CType(MyBase.Clone,dsS516Fields)
	    dsS516Fields.InitVars
	    return dsS516Fields
	    
    End Function
	
    ''' <summary>
    ''' The typed table caches its DataColumn objects so that row properties avoid name lookups, and
    ''' it makes every row it creates an S516FieldsRow.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class S516FieldsDataTable
    	Inherits DataTableBase
	Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These fields are filled by InitClass on the code path, or by InitVars after Merge or
        ''' Clone.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_Field As DataColumn
        Private dcS516_NKey As DataColumn
        Private dcS516_Ilin As DataColumn
        Private dcS516_Routine As DataColumn
        
        ''' <summary>
        ''' Builds an empty table with bridator columns and key. The settings below are repeated in the
        ''' other constructor and must stay in step with it.
        ''' </summary>
        Friend Sub New()
            MyBase.New("S516Fields")
            InitClass()
        
        'propriteta
			NomeDatabase= "ITFRAMEWORKSYS"
			Schema="" 'DataBaseName.SchemaName
			OrdineAggiornamento=0

            ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' The given table only supplies the name; InitClass is not called, so every column field
        ''' stays unset until InitVars runs.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
    	    MyBase.New(Table.TableName)
    	    
    	    'propriteta
        	NomeDatabase= "ITFRAMEWORKSYS"
        	Schema="" 'DataBaseName.SchemaName
        	OrdineAggiornamento=0

            ProgramNs = "Framework"
        End Sub
        
        ''' <summary>
        ''' Rebinds each field by column name; Clone calls this so that a copy's fields point at its
        ''' own columns and not at the source table's.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_IdentificatoZoom   = Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom   = Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente   = Columns("PK_SiglaUtente")
            dcPK_Field   = Columns("PK_Field")
            dcS516_NKey         = Columns("S516_NKey")
            dcS516_Ilin         = Columns("S516_Ilin")
            dcS516_Routine      = Columns("S516_Routine")
        End Sub
        
        ''' <summary>
        ''' String columns get a MaxLength, so DataColumn rejects longer values with an
        ''' ArgumentException; the row setters trim with Left to stay inside that limit.
        ''' </summary>
        Private Sub InitClass()
            
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, System.Data.MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            ' Key columns refuse DBNull, so all four must be set before a row can be added.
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

            ' Non-key columns allow DBNull, which their row setters store for an empty string.
            dcS516_NKey = New DataColumn("S516_NKey", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS516_NKey.MaxLength = 2
            Columns.Add(dcS516_NKey)

            dcS516_Ilin = New DataColumn("S516_Ilin", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS516_Ilin.MaxLength = 3
            Columns.Add(dcS516_Ilin)

            dcS516_Routine = New DataColumn("S516_Routine", GetType(String), Nothing, System.Data.MappingType.Element)
            dcS516_Routine.MaxLength = 5
            Columns.Add(dcS516_Routine)

            ' Passing True makes these four columns the primary key, which Rows.Find in FindByKey
            ' needs.
            Constraints.Add(new UniqueConstraint("UqcS516Fields",new DataColumn(){dcPK_IdentificatoZoom,DcPK_SubCodiceZoom,dcPK_SiglaUtente,dcPK_Field},True))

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

        Public ReadOnly Property S516_NKeyColumn() As DataColumn
            Get
                Return dcS516_NKey
            End Get
        End Property

        Public ReadOnly Property S516_IlinColumn() As DataColumn
            Get
                Return dcS516_Ilin
            End Get
        End Property

        Public ReadOnly Property S516_RoutineColumn() As DataColumn
            Get
                Return dcS516_Routine
            End Get
        End Property

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count-1 throws from Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S516FieldsRow
            Get
                Return CType(Rows(index), S516FieldsRow)
            End Get
        End Property

        ''' <summary>
        ''' MyBase.Clone returns an empty copy of this table type with the same structure; InitVars
        ''' then rebinds the copy's fields.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim F As S516FieldsDataTable = CType(MyBase.Clone(), S516FieldsDataTable)
            F.InitVars()
            Return F
        End Function

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds; the row stays detached until
        ''' AddS516FieldsRow is called.
        ''' </summary>
        Public Function NewS516FieldsRow() As S516FieldsRow
            Return CType(Me.NewRow, S516FieldsRow)
        End Function
            
        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted, so the removal does
        ''' not appear among pending changes.
        ''' </summary>
        Public Sub RemoveS516FieldsRow(ByVal row As S516FieldsRow)
            Rows.Remove(Row)
        End Sub
        
        ''' <summary>
        ''' Adding checks for DBNull in the key columns and, while constraints are enforced, that
        ''' the key is unique.
        ''' </summary>
        Public Sub AddS516FieldsRow(ByVal row As S516FieldsRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Yields plain DataRow objects, so callers cast each one to S516FieldsRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S516FieldsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S516FieldsRow)
        End Function
        
        ''' <summary>
        ''' Arguments go in the constraint's column order; returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente as String,ByVal PK_Field As String) As S516FieldsRow

             Return CType(Rows.Find(new Object(){PK_IdentificatoZoom,PK_SubCodiceZoom,PK_SiglaUtente,PK_Field}), S516FieldsRow)

        End Function
   End Class
    
    ''' <summary>
    ''' The typed row reads and writes each column through the owning table's cached column fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
	Public Class S516FieldsRow
        Inherits DataRow
        
        Private dtS516Fields As S516FieldsDataTable
        
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so Table can be cast and
            ' cached here.
            dtS516Fields = CType(Me.Table, S516FieldsDataTable)
        End Sub
        
		Public Property PK_IdentificatoZoom() As String
			Get
				Try 
                    ' Reading DBNull, as in a new row or a null column, makes this cast throw
                    ' InvalidCastException, which the getter turns into "".
                    Return CType(Me(dtS516Fields.PK_IdentificatoZoomColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                ' Left keeps at most 40 characters, so a 45-character value stores its first 40
                ' and MaxLength is never exceeded.
                Me(dtS516Fields.PK_IdentificatoZoomColumn) = Left(value,40)
			End Set
		End Property
		
		Public Property PK_SubCodiceZoom() As String
			Get
				Try 
                    Return CType(Me(dtS516Fields.PK_SubCodiceZoomColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                Me(dtS516Fields.PK_SubCodiceZoomColumn) = Left(value,5)
			End Set
		End Property

		Public Property PK_SiglaUtente() As String
			Get
				Try 
                    Return CType(Me(dtS516Fields.PK_SiglaUtenteColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                Me(dtS516Fields.PK_SiglaUtenteColumn) = Left(value, 10)
			End Set
		End Property

		Public Property PK_Field() As String
			Get
				Try 
                    Return CType(Me(dtS516Fields.PK_FieldColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                Me(dtS516Fields.PK_FieldColumn) = Left(value, 24)
			End Set
		End Property
		
		Public Property S516_NKey() As String
			Get
				Try 
                    Return CType(Me(dtS516Fields.S516_NKeyColumn), String)
				Catch e As InvalidCastException
                    Return ""
                End Try
			End Get
			Set(ByVal Value As String)
                ' In VB, both "" and Nothing compare equal to "", so either one stores DBNull, and
                ' the getter reads it back as "".
                If value = "" then 
                    Me(dtS516Fields.S516_NKeyColumn)  = System.Convert.DBNull
                Else
                    ' For example, "ABC" is stored as "AB".
                    Me(dtS516Fields.S516_NKeyColumn) = Left(value, 2)    
                End If
			End Set
		End Property

        Public Property S516_Ilin() As String
            Get
                Try
                    Return CType(Me(dtS516Fields.S516_IlinColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" then 
                    Me(dtS516Fields.S516_IlinColumn)  = System.Convert.DBNull
                Else
                    ' Values longer than 3 characters are cut, so "ABCD" becomes "ABC".
                    Me(dtS516Fields.S516_IlinColumn) = Left(value, 3)
                End If
            End Set
        End Property
        
        Public Property S516_Routine() As String
            Get
                Try
                    Return CType(Me(dtS516Fields.S516_RoutineColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" then 
                    Me(dtS516Fields.S516_RoutineColumn)  = System.Convert.DBNull
                Else
                    ' At most 5 characters are kept, matching the column's MaxLength.
                    Me(dtS516Fields.S516_RoutineColumn) = Left(value, 5)
                End If
            End Set
        End Property

   End Class

End Class
