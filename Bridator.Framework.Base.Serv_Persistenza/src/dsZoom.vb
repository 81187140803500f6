Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Diagnostics
Imports Microsoft.VisualBasic
Imports System.Xml
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Typed data set of the eight zoom setup tables. Every table's key starts with
''' PK_IdentificatoZoom, PK_SubCodiceZoom and PK_SiglaUtente, and every parent/child pair is tied by
''' a cascading foreign key plus a relation of the same name.
''' </summary>
<Serializable(), DebuggerStepThrough()> _
Public Class dsZoom
    Inherits Serv_DefBase.DataSetBase

    ''' <summary>
    ''' Typed handles on the eight tables. InitClass fills them for a new set, and InitVars fills
    ''' them after a schema rebuild or Clone. The public table properties return these fields
    ''' directly, so a field left Nothing shows up to callers as a Nothing table.
    ''' </summary>
    Private dtS510Zoom As S510ZoomDataTable
    Private dtS511TableZoom As S511TableZoomDataTable
    Private dtS512ColumnZoom As S512ColumnZoomDataTable
    Private dtS515Sort As S515SortDataTable
    Private dtS516Fields As S516FieldsDataTable
    Private dtS517SearchDetails As S517SearchDetailsDataTable
    Private dtS518CopyDatDetails As S518CopyDatDetailsDataTable
    Private dtS519Filters As S519FiltersDataTable

    ''' <summary>
    ''' Handles on the seven relations. Each carries the same name as the foreign key constraint
    ''' built beside it in InitClass, and those names are the strings that InitVars and the typed
    ''' row helpers look up.
    ''' </summary>
    Private drlS510ZoomS511TableZoom As DataRelation
    Private drlS510ZoomS515Sort As DataRelation
    Private drlS510ZoomS516Fields As DataRelation
    Private drlS510ZoomS519Filters As DataRelation
    ''' <summary>
    ''' The three relations that start from S511TableZoom or S516Fields pair four columns. The four
    ''' that start from S510Zoom pair only the three shared key columns.
    ''' </summary>
    Private drlS511TableZoomS512ColumnZoom As DataRelation
    Private drlS516FieldsS517SearchDetails As DataRelation
    Private drlS516FieldsS518CopyDatDetails As DataRelation

    ''' <summary>
    ''' Builds the full schema through InitClass, so a new set has all eight tables empty, each with
    ''' its primary key, plus every foreign key and relation in place.
    ''' </summary>
    Public Sub New()
        MyBase.New
        InitClass()
    End Sub

    ''' <summary>
    ''' Rebuilds the data set from a serialized stream. When the stream carries an "XmlSchema"
    ''' string, the typed tables are recreated from it. Otherwise the whole schema is built by
    ''' InitClass. On both paths the rows are read last, by GetSerializationData.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' GetValue throws a SerializationException when the "XmlSchema" entry is absent. The
        ' Nothing test below only covers an entry that is present but null.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Only an entry that holds Nothing reaches the InitClass branch. Any string takes the
        ' schema path, even one that describes fewer than the eight tables.
        If (Not (strSchema) Is Nothing) Then
            ' A separate plain DataSet reads the schema first. Its tables then act as name
            ' templates and as the merge source, without touching this instance until the merge.
            Dim ds As New DataSet
            ' ReadXmlSchema loads structure only, and the rows come later from
            ' GetSerializationData. Schema text that is not valid XML makes this call throw, and
            ' the whole constructor fails with it.
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' Each typed table is added empty before the merge, so the merge fills these typed
            ' instances instead of creating plain DataTable objects. A table missing from the
            ' schema is skipped, and bridator field stays Nothing after InitVars.
            If (Not (ds.Tables("S510Zoom")) Is Nothing) Then
                ' The new typed table takes only the name of the schema table. That shared name
                ' lets the merge below match the two and copy the columns and key into this typed
                ' instance.
                Me.Tables.Add(New S510ZoomDataTable(ds.Tables("S510Zoom")))
            End If
            ' Every remaining table follows the same two steps: check that the schema has it, then
            ' pre-add an empty typed table under the same name.
            If (Not (ds.Tables("S511TableZoom")) Is Nothing) Then
                Me.Tables.Add(New S511TableZoomDataTable(ds.Tables("S511TableZoom")))
            End If
            ' S512ColumnZoom is added whether or not S511TableZoom was found. The relation between
            ' them exists afterwards only if the merged schema carries it.
            If (Not (ds.Tables("S512ColumnZoom")) Is Nothing) Then
                Me.Tables.Add(New S512ColumnZoomDataTable(ds.Tables("S512ColumnZoom")))
            End If
            ' S515Sort is handled on its own like the others. A schema without it leaves the
            ' S515Sort property Nothing, while the other tables are still built.
            If (Not (ds.Tables("S515Sort")) Is Nothing) Then
                Me.Tables.Add(New S515SortDataTable(ds.Tables("S515Sort")))
            End If
            ' S516Fields is checked on its own as well. If it is absent, its two child tables may
            ' still be added here, but no relation to a fields table can come from the merge.
            If (Not (ds.Tables("S516Fields")) Is Nothing) Then
                Me.Tables.Add(New S516FieldsDataTable(ds.Tables("S516Fields")))
            End If
            ' S517SearchDetails is wrapped by its typed class, so rows read later are
            ' S517SearchDetailsRow objects.
            If (Not (ds.Tables("S517SearchDetails")) Is Nothing) Then
                Me.Tables.Add(New S517SearchDetailsDataTable(ds.Tables("S517SearchDetails")))
            End If
            ' S518CopyDatDetails gets the same treatment: an empty typed table now, with columns
            ' from the merge.
            If (Not (ds.Tables("S518CopyDatDetails")) Is Nothing) Then
                Me.Tables.Add(New S518CopyDatDetailsDataTable(ds.Tables("S518CopyDatDetails")))
            End If
            ' S519Filters is checked last. The order of these checks does not matter to the merge,
            ' because tables are matched by name.
            If (Not (ds.Tables("S519Filters")) Is Nothing) Then
                Me.Tables.Add(New S519FiltersDataTable(ds.Tables("S519Filters")))
            End If
            ' Taken from the schema, so the set keeps the name it had when written instead of the
            ' dsZoom name that InitClass would set.
            Me.DataSetName = ds.DataSetName
            ' Taken from the schema so constraint checking matches the serialized state rather
            ' than the True that InitClass sets.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets the merge create the columns, keys and relations. The
            ' table-wrapping constructors used above never call InitClass, so the tables have no
            ' columns until this line.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must follow the merge. Only then do the columns and relations exist for InitVars to
            ' bind by name.
            InitVars()
        Else
            ' InitClass assigns every private table and relation field itself, so InitVars is not
            ' needed on this path.
            InitClass()
        End If
        ' Runs on both paths and after the tables exist, so the serialized rows have typed tables
        ' to land in.
        Me.GetSerializationData(info, context)
    End Sub

    ''' <summary>
    ''' Rebinds every private table and relation field to the objects now in Tables and Relations,
    ''' looked up by name. Needed whenever those objects were made by something other than
    ''' InitClass, such as the schema rebuild or Clone. The names here must match those used in
    ''' InitClass.
    ''' </summary>
    Friend Overloads Sub InitVars()
        ' Tables returns Nothing for an absent name, and CType of Nothing stays Nothing. A table
        ' present under this name but of a different class would make the CType throw
        ' InvalidCastException.
        dtS510Zoom = CType(Me.Tables("S510Zoom"), S510ZoomDataTable)
        ' A table missing from the collection leaves bridator field Nothing and skips bridator column
        ' rebinding.
        If (Not (dtS510Zoom) Is Nothing) Then
            ' Without this call, the column fields of a table rebuilt from a schema stay Nothing.
            ' Every typed row property of that table would then pass Nothing to the row indexer.
            dtS510Zoom.InitVars()
        End If
        ' The remaining tables follow the same two steps: fetch by name and cast, then rebind
        ' their columns if the table exists.
        dtS511TableZoom = CType(Me.Tables("S511TableZoom"), S511TableZoomDataTable)
        If (Not (dtS511TableZoom) Is Nothing) Then
            dtS511TableZoom.InitVars()
        End If
        ' S512ColumnZoom is rebound even when S511TableZoom is missing. The checks do not depend
        ' on each other.
        dtS512ColumnZoom = CType(Me.Tables("S512ColumnZoom"), S512ColumnZoomDataTable)
        If (Not (dtS512ColumnZoom) Is Nothing) Then
            dtS512ColumnZoom.InitVars()
        End If
        dtS515Sort = CType(Me.Tables("S515Sort"), S515SortDataTable)
        If (Not (dtS515Sort) Is Nothing) Then
            dtS515Sort.InitVars()
        End If
        ' S516Fields is rebound before its two child tables. Nothing in these steps depends on
        ' that order, since each step only looks up names.
        dtS516Fields = CType(Me.Tables("S516Fields"), S516FieldsDataTable)
        If (Not (dtS516Fields) Is Nothing) Then
            dtS516Fields.InitVars()
        End If
        dtS517SearchDetails = CType(Me.Tables("S517SearchDetails"), S517SearchDetailsDataTable)
        If (Not (dtS517SearchDetails) Is Nothing) Then
            dtS517SearchDetails.InitVars()
        End If
        dtS518CopyDatDetails = CType(Me.Tables("S518CopyDatDetails"), S518CopyDatDetailsDataTable)
        If (Not (dtS518CopyDatDetails) Is Nothing) Then
            dtS518CopyDatDetails.InitVars()
        End If
        ' S519Filters is checked last. Each table is handled alone, so a schema that lacks one
        ' table still leaves the others bound.
        dtS519Filters = CType(Me.Tables("S519Filters"), S519FiltersDataTable)
        If (Not (dtS519Filters) Is Nothing) Then
            dtS519Filters.InitVars()
        End If
        ' Relation names must be the same strings as in InitClass. A name not present leaves the
        ' field without a relation.
        drlS510ZoomS511TableZoom = Me.Relations("S510ZoomS511TableZoom")
        drlS510ZoomS515Sort = Me.Relations("S510ZoomS515Sort")
        drlS510ZoomS516Fields = Me.Relations("S510ZoomS516Fields")
        drlS510ZoomS519Filters = Me.Relations("S510ZoomS519Filters")
        drlS511TableZoomS512ColumnZoom = Me.Relations("S511TableZoomS512ColumnZoom")
        drlS516FieldsS517SearchDetails = Me.Relations("S516FieldsS517SearchDetails")
        drlS516FieldsS518CopyDatDetails = Me.Relations("S516FieldsS518CopyDatDetails")
    End Sub

    ''' <summary>
    ''' Builds the schema from scratch: the eight tables first, then one foreign key and one
    ''' relation per parent/child pair. Both tables of a pair must already belong to this data set
    ''' before their constraint and relation are added.
    ''' </summary>
    Private Sub InitClass()
        ' When the set is written as XML, this name also becomes the root element name.
        Me.DataSetName = "dsZoom"
        ' With constraints on, every Rows.Add, key edit and cascade made later is checked at once
        ' against the primary keys and the foreign keys added below.
        Me.EnforceConstraints = True
        ' Each parameterless table constructor builds the columns and primary key. The column
        ' properties that the foreign keys below read are therefore already set.
        dtS510Zoom = New S510ZoomDataTable
        ' Once added, the table's DataSet is this set. That is how Table.ChildRelations and
        ' Table.ParentRelations in the row helpers reach the relations added below.
        MyBase.Tables.Add(dtS510Zoom)
        dtS511TableZoom = New S511TableZoomDataTable
        MyBase.Tables.Add(dtS511TableZoom)
        dtS512ColumnZoom = New S512ColumnZoomDataTable
        MyBase.Tables.Add(dtS512ColumnZoom)
        dtS515Sort = New S515SortDataTable
        MyBase.Tables.Add(dtS515Sort)
        ' All eight tables are added before the first foreign key, so each constraint below finds
        ' both of its tables in this set.
        dtS516Fields = New S516FieldsDataTable
        MyBase.Tables.Add(dtS516Fields)
        dtS517SearchDetails = New S517SearchDetailsDataTable
        MyBase.Tables.Add(dtS517SearchDetails)
        dtS518CopyDatDetails = New S518CopyDatDetailsDataTable
        MyBase.Tables.Add(dtS518CopyDatDetails)
        ' S519Filters is added last. It hangs directly off S510Zoom, and no relation in this set
        ' starts from it.
        dtS519Filters = New S519FiltersDataTable
        MyBase.Tables.Add(dtS519Filters)
        ' Tree of the keys: S510Zoom is the root. S511TableZoom, S515Sort, S516Fields and
        ' S519Filters hang off it on the three shared key columns. S512ColumnZoom hangs off
        ' S511TableZoom, adding PK_TableName. S517SearchDetails and S518CopyDatDetails hang off
        ' S516Fields, adding PK_Field.
        Dim fkc As ForeignKeyConstraint

        'S510ZoomS511TableZoom
        fkc = New ForeignKeyConstraint("S510ZoomS511TableZoom", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S511TableZoom.PK_IdentificatoZoomColumn, S511TableZoom.PK_SubCodiceZoomColumn, S511TableZoom.PK_SiglaUtenteColumn})
        ' The constraint belongs to the child table and points at the parent's primary key, which
        ' is the unique constraint on the same columns set in the parent table's InitClass.
        dtS511TableZoom.Constraints.Add(fkc)
        ' With AcceptRejectRule.None, AcceptChanges or RejectChanges on a parent row does not
        ' spread to bridator child rows.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' With Cascade, deleting an S510Zoom row also deletes bridator S511TableZoom rows, and through
        ' the next level their S512ColumnZoom rows. A key change on the parent is written into
        ' every child. For example, changing PK_SiglaUtente on one zoom row carries bridator tables,
        ' columns, sorts, fields, details and filters along to the new value.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' Example: changing PK_SubCodiceZoom of one S510Zoom row from A to B turns each of its
        ' S511TableZoom keys from (Z, A, U, T) into (Z, B, U, T). The S511TableZoomS512ColumnZoom
        ' cascade then carries B on to their column rows.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' The relation has the same parent and child columns as the constraint just added, so it
        ' reuses that constraint and bridator cascade rules rather than adding a second one.
        drlS510ZoomS511TableZoom = New DataRelation("S510ZoomS511TableZoom", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S511TableZoom.PK_IdentificatoZoomColumn, S511TableZoom.PK_SubCodiceZoomColumn, S511TableZoom.PK_SiglaUtenteColumn})
        ' This name is what InitVars and the rows' child and parent helpers look up. Renaming it
        ' means renaming those strings too.
        Me.Relations.Add(drlS510ZoomS511TableZoom)

        'S510ZoomS515Sort
        fkc = New ForeignKeyConstraint("S510ZoomS515Sort", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S515Sort.PK_IdentificatoZoomColumn, S515Sort.PK_SubCodiceZoomColumn, S515Sort.PK_SiglaUtenteColumn})
        ' Sort rows keep the three shared columns plus PK_Prog and PK_ColName in their own key.
        ' Only the first three point at the zoom, so many sort rows share one parent.
        dtS515Sort.Constraints.Add(fkc)
        ' Accepting or rejecting a zoom row leaves the states of its sort rows as they are. They
        ' are accepted through their own table or through the whole set.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Deleting a zoom row deletes its sort rows as well, so nothing in S515Sort is left
        ' pointing at a missing zoom.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' Example: changing PK_IdentificatoZoom on a zoom row rewrites that column in each of its
        ' sort rows, while their PK_Prog and PK_ColName stay as they are.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' GetS515SortRows on a zoom row and S510ZoomRowParent on a sort row find this relation by
        ' the name given here.
        drlS510ZoomS515Sort = New DataRelation("S510ZoomS515Sort", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S515Sort.PK_IdentificatoZoomColumn, S515Sort.PK_SubCodiceZoomColumn, S515Sort.PK_SiglaUtenteColumn})
        ' When added, the relation finds the S510Zoom primary key and the constraint just added on
        ' the same columns, so it creates no new ones.
        Me.Relations.Add(drlS510ZoomS515Sort)

        'S510ZoomS516Fields
        fkc = New ForeignKeyConstraint("S510ZoomS516Fields", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S516Fields.PK_IdentificatoZoomColumn, S516Fields.PK_SubCodiceZoomColumn, S516Fields.PK_SiglaUtenteColumn})
        ' Field rows keep the three shared columns and add PK_Field. That fourth column is what
        ' S517SearchDetails and S518CopyDatDetails point at later.
        dtS516Fields.Constraints.Add(fkc)
        ' Accepting a zoom row does not accept its field rows. Their own states stay as they are
        ' until they are accepted themselves.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Deleting a zoom row deletes its fields, and through the two relations added further
        ' down, each field's search details and copy rules as well.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' A changed zoom key is written into every field row of that zoom, and from there into
        ' their search details and copy rules, because those relations cascade too.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' GetS516FieldsRows on a zoom row and S510ZoomRowParent on a field row look up this
        ' relation by this name.
        drlS510ZoomS516Fields = New DataRelation("S510ZoomS516Fields", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S516Fields.PK_IdentificatoZoomColumn, S516Fields.PK_SubCodiceZoomColumn, S516Fields.PK_SiglaUtenteColumn})
        ' The relation reuses the S510Zoom primary key and the constraint just added, so no second
        ' constraint appears in S516Fields.
        Me.Relations.Add(drlS510ZoomS516Fields)

        'S510ZoomS519Filters
        fkc = New ForeignKeyConstraint("S510ZoomS519Filters", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S519Filters.PK_IdentificatoZoomColumn, S519Filters.PK_SubCodiceZoomColumn, S519Filters.PK_SiglaUtenteColumn})
        ' Filters hang straight off S510Zoom, not off S516Fields. Their rows are numbered per
        ' zoom, not per field.
        dtS519Filters.Constraints.Add(fkc)
        ' The accept and reject rule is None here too, so accepting a zoom row leaves the row
        ' states of its filters unchanged.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Deleting a zoom deletes its filters in one step. No field row lies between them, unlike
        ' the path to S517SearchDetails.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' Example: a new PK_SiglaUtente on a zoom row replaces the same column in each of its
        ' filters, and their PK_Prog values stay as they are.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' GetS519FiltersRows and S519FiltersRow.S510ZoomRowParent look up this relation by this
        ' name.
        drlS510ZoomS519Filters = New DataRelation("S510ZoomS519Filters", New DataColumn() {S510Zoom.PK_IdentificatoZoomColumn, S510Zoom.PK_SubCodiceZoomColumn, S510Zoom.PK_SiglaUtenteColumn}, New DataColumn() {S519Filters.PK_IdentificatoZoomColumn, S519Filters.PK_SubCodiceZoomColumn, S519Filters.PK_SiglaUtenteColumn})
        Me.Relations.Add(drlS510ZoomS519Filters)

        'S511TableZoomS512ColumnZoom
        fkc = New ForeignKeyConstraint("S511TableZoomS512ColumnZoom", New DataColumn() {S511TableZoom.PK_IdentificatoZoomColumn, S511TableZoom.PK_SubCodiceZoomColumn, S511TableZoom.PK_SiglaUtenteColumn, S511TableZoom.PK_TableNameColumn}, New DataColumn() {S512ColumnZoom.PK_IdentificatoZoomColumn, S512ColumnZoom.PK_SubCodiceZoomColumn, S512ColumnZoom.PK_SiglaUtenteColumn, S512ColumnZoom.PK_TableNameColumn})
        ' Four key columns: the three shared ones plus PK_TableName. Each S512ColumnZoom row
        ' belongs to one joined table of one zoom.
        dtS512ColumnZoom.Constraints.Add(fkc)
        ' Accepting a table row does not accept its column rows. Each keeps its own row state.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Deleting one S511TableZoom row deletes only the column rows with the same four key
        ' values. Column rows under the zoom's other tables stay.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' Example: renaming PK_TableName from T1 to T2 on a table row rewrites PK_TableName to T2
        ' in each of its column rows, keeping their PK_ColName values.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' GetS512ColumnZoomRows and S511TableZoomRowParent look up this relation by this name.
        drlS511TableZoomS512ColumnZoom = New DataRelation("S511TableZoomS512ColumnZoom", New DataColumn() {S511TableZoom.PK_IdentificatoZoomColumn, S511TableZoom.PK_SubCodiceZoomColumn, S511TableZoom.PK_SiglaUtenteColumn, S511TableZoom.PK_TableNameColumn}, New DataColumn() {S512ColumnZoom.PK_IdentificatoZoomColumn, S512ColumnZoom.PK_SubCodiceZoomColumn, S512ColumnZoom.PK_SiglaUtenteColumn, S512ColumnZoom.PK_TableNameColumn})
        ' The four parent columns are exactly the S511TableZoom primary key. Relations.Add needs a
        ' unique constraint on them and finds that key instead of creating one.
        Me.Relations.Add(drlS511TableZoomS512ColumnZoom)

        'S516FieldsS517SearchDetails
        fkc = New ForeignKeyConstraint("S516FieldsS517SearchDetails", New DataColumn() {S516Fields.PK_IdentificatoZoomColumn, S516Fields.PK_SubCodiceZoomColumn, S516Fields.PK_SiglaUtenteColumn, S516Fields.PK_FieldColumn}, New DataColumn() {S517SearchDetails.PK_IdentificatoZoomColumn, S517SearchDetails.PK_SubCodiceZoomColumn, S517SearchDetails.PK_SiglaUtenteColumn, S517SearchDetails.PK_FieldColumn})
        ' Four key columns: the three shared ones plus PK_Field. A delete on S510Zoom reaches
        ' these rows through S516Fields.
        dtS517SearchDetails.Constraints.Add(fkc)
        ' Search detail rows are accepted or rejected on their own, not together with their field
        ' row.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Deleting a field row deletes its search details. A zoom delete reaches them in two
        ' steps: first to the fields, then here.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' Changing PK_Field on a field row rewrites PK_Field in each of its search details. A zoom
        ' key change arrives here by way of S516Fields.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' GetS517SearchDetailsRows and S516FieldsRowParent look up this relation by this name.
        drlS516FieldsS517SearchDetails = New DataRelation("S516FieldsS517SearchDetails", New DataColumn() {S516Fields.PK_IdentificatoZoomColumn, S516Fields.PK_SubCodiceZoomColumn, S516Fields.PK_SiglaUtenteColumn, S516Fields.PK_FieldColumn}, New DataColumn() {S517SearchDetails.PK_IdentificatoZoomColumn, S517SearchDetails.PK_SubCodiceZoomColumn, S517SearchDetails.PK_SiglaUtenteColumn, S517SearchDetails.PK_FieldColumn})
        Me.Relations.Add(drlS516FieldsS517SearchDetails)

        'S516FieldsS518CopyDatDetails
        fkc = New ForeignKeyConstraint("S516FieldsS518CopyDatDetails", New DataColumn() {S516Fields.PK_IdentificatoZoomColumn, S516Fields.PK_SubCodiceZoomColumn, S516Fields.PK_SiglaUtenteColumn, S516Fields.PK_FieldColumn}, New DataColumn() {S518CopyDatDetails.PK_IdentificatoZoomColumn, S518CopyDatDetails.PK_SubCodiceZoomColumn, S518CopyDatDetails.PK_SiglaUtenteColumn, S518CopyDatDetails.PK_FieldColumn})
        ' Same parent key as S517SearchDetails. Deleting an S516Fields row removes both bridator search
        ' details and bridator copy rules.
        dtS518CopyDatDetails.Constraints.Add(fkc)
        ' Copy rule row states stay separate from their field's AcceptChanges and RejectChanges.
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        ' Example: deleting the field row (Z, S, U, F) deletes each copy rule whose first four key
        ' values are (Z, S, U, F), whatever its PK_Prog.
        fkc.DeleteRule = System.Data.Rule.Cascade
        ' A new PK_Field on the field row is copied into the PK_Field of each copy rule, and their
        ' PK_Prog values are left untouched.
        fkc.UpdateRule = System.Data.Rule.Cascade
        ' GetS518CopyDatDetailsRows and S516FieldsRowParent find this relation by this name.
        drlS516FieldsS518CopyDatDetails = New DataRelation("S516FieldsS518CopyDatDetails", New DataColumn() {S516Fields.PK_IdentificatoZoomColumn, S516Fields.PK_SubCodiceZoomColumn, S516Fields.PK_SiglaUtenteColumn, S516Fields.PK_FieldColumn}, New DataColumn() {S518CopyDatDetails.PK_IdentificatoZoomColumn, S518CopyDatDetails.PK_SubCodiceZoomColumn, S518CopyDatDetails.PK_SiglaUtenteColumn, S518CopyDatDetails.PK_FieldColumn})
        Me.Relations.Add(drlS516FieldsS518CopyDatDetails)

    End Sub

    ''' <summary>
    ''' InitClass creates the tables on every new instance, so the collection is reported as having
    ''' nothing to serialize.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Relations likewise come from InitClass on every new instance.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>Restituisce la datatable tipizata a partire dal Type della classe derivata di DataTableBase</summary>
    Public Overloads Function GetTabellaByType(ByVal objtype As System.Type) As Serv_DefBase.DataTableBase
        ' Compares exact runtime types, so a subclass of the requested type does not match. Each
        ' typed table class occurs at most once in this set, so the first hit is the only one.
        ' Returns Nothing when no table has that type.
        For Each dt As DataTable In Me.Tables
            ' Object.Equals on two Type objects is true only for the same runtime type. Example:
            ' GetType(S516FieldsDataTable) returns the S516Fields table, while
            ' GetType(DataTableBase) matches none of the eight tables.
            If Object.Equals(dt.GetType, objtype) Then
                ' The DataTable is narrowed to DataTableBase without an explicit cast. Option
                ' Strict Off allows this, and the conversion is checked at run time.
                Return dt
            End If
        Next
        ' Reached when the loop ends without a match, including when Tables is empty.
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing when this table was absent from a deserialized schema. Otherwise it is the table
    ''' built by InitClass or rebound by InitVars.
    ''' </summary>
    Public ReadOnly Property S510Zoom() As S510ZoomDataTable
        Get
            ' The field is returned without any lookup in Tables. It keeps pointing at the table
            ' that InitClass or InitVars last set, even if the Tables collection changes later.
            Return dtS510Zoom
        End Get
    End Property

    Public ReadOnly Property S511TableZoom() As S511TableZoomDataTable
        Get
            Return dtS511TableZoom
        End Get
    End Property

    Public ReadOnly Property S512ColumnZoom() As S512ColumnZoomDataTable
        Get
            Return dtS512ColumnZoom
        End Get
    End Property

    Public ReadOnly Property S515Sort() As S515SortDataTable
        Get
            Return dtS515Sort
        End Get
    End Property

    Public ReadOnly Property S516Fields() As S516FieldsDataTable
        Get
            Return dtS516Fields
        End Get
    End Property

    Public ReadOnly Property S517SearchDetails() As S517SearchDetailsDataTable
        Get
            Return dtS517SearchDetails
        End Get
    End Property

    Public ReadOnly Property S518CopyDatDetails() As S518CopyDatDetailsDataTable
        Get
            Return dtS518CopyDatDetails
        End Get
    End Property

    Public ReadOnly Property S519Filters() As S519FiltersDataTable
        Get
            Return dtS519Filters
        End Get
    End Property

    ''' <summary>
    ''' The base clone produces a new dsZoom holding the copied schema. InitVars then points the
    ''' clone's typed fields at the clone's own tables and relations.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As dsZoom = CType(MyBase.Clone, dsZoom)
        cln.InitVars()
        ' Clone copies structure only, so the returned set has the tables, keys and relations but
        ' no rows.
        Return cln
    End Function

    ''' <summary>
    ''' Root table: one row per zoom, sub-code and user. OrdineAggiornamento runs from 0 here to 7
    ''' in S519FiltersDataTable, and every parent table has a lower value than each of bridator children.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S510ZoomDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles, set by InitClass when the table is built here, or by InitVars when the
        ''' columns came from a merge or Clone. The row class reads and writes every value through
        ''' them.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        ''' <summary>
        ''' The three optional string columns allow DBNull, which the row setters store for an empty
        ''' string. S510_Inactive instead defaults to False.
        ''' </summary>
        Private dcS510_Where As DataColumn
        Private dcS510_KeyForm As DataColumn
        Private dcS510_Caption As DataColumn
        Private dcS510_Inactive As DataColumn

        ''' <summary>
        ''' Builds the columns and the primary key. dsZoom.InitClass uses this constructor.
        ''' </summary>
        Friend Sub New()
            ' InitVars and the schema rebuild in dsZoom find this table by this name.
            MyBase.New("S510Zoom")
            ' The columns and primary key exist once InitClass returns, before the base properties
            ' below are set.
            InitClass()
            ' NomeDatabase, Schema, OrdineAggiornamento and ProgramNs get the same values in both
            ' constructors, so a table rebuilt from a schema carries them too.
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 0 for this root table. Its child tables use 1, 3, 4 and 7, and the tables one level
            ' further down use 2, 5 and 6.
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Wraps a table named in a deserialized schema. Only the name is taken, and no columns or
        ''' key are created. These arrive through the merge in the dsZoom serialization constructor
        ''' and are bound by InitVars afterwards.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Only TableName is read from the argument. The argument table itself is not kept, and
            ' its columns come through the merge instead.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 0
            MyBase.ProgramNs = "Framework"
        End Sub

        ''' <summary>
        ''' Binds the column fields by name after the columns were created elsewhere, by the schema
        ''' merge or by Clone. A name not found leaves bridator field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcS510_Where = MyBase.Columns("S510_Where")
            dcS510_KeyForm = MyBase.Columns("S510_KeyForm")
            dcS510_Caption = MyBase.Columns("S510_Caption")
            dcS510_Inactive = MyBase.Columns("S510_Inactive")
        End Sub

        ''' <summary>
        ''' Builds the seven columns in the order that XML output and positional access see them,
        ''' then the primary key over the first three.
        ''' </summary>
        Private Sub InitClass()
            ' Each string column's MaxLength equals the Left() length used by bridator row setter.
            ' Typed assignments are therefore cut to fit instead of failing the length check.
            ' Example: a 45-character identifier is stored as bridator first 40 characters.
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            ' Key columns reject DBNull. A new row needs all bridator key values before it can be
            ' added.
            dcPK_IdentificatoZoom.AllowDBNull = False
            ' Each column is added right after its settings, so its MaxLength and AllowDBNull are
            ' in force before any row exists.
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            ' PK_SubCodiceZoom takes at most 5 characters, and the row setter cuts to the same 5.
            ' Example: ABCDEFG is stored as ABCDE.
            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            ' PK_SiglaUtente takes at most 10 characters, matched by Left(value, 10) in the row
            ' setter.
            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            ' S510_Where allows DBNull and up to 100 characters. Its setter stores DBNull for an
            ' empty string.
            dcS510_Where = New DataColumn("S510_Where", GetType(String), Nothing, MappingType.Element)
            dcS510_Where.MaxLength = 100
            MyBase.Columns.Add(dcS510_Where)

            ' S510_KeyForm is capped at 40 characters, the same length as PK_IdentificatoZoom.
            dcS510_KeyForm = New DataColumn("S510_KeyForm", GetType(String), Nothing, MappingType.Element)
            dcS510_KeyForm.MaxLength = 40
            MyBase.Columns.Add(dcS510_KeyForm)

            ' S510_Caption has the same 100-character cap as S510_Where.
            dcS510_Caption = New DataColumn("S510_Caption", GetType(String), Nothing, MappingType.Element)
            dcS510_Caption.MaxLength = 100
            MyBase.Columns.Add(dcS510_Caption)

            dcS510_Inactive = New DataColumn("S510_Inactive", GetType(Boolean), Nothing, MappingType.Element)
            ' New rows start with False rather than DBNull.
            dcS510_Inactive.DefaultValue = False
            MyBase.Columns.Add(dcS510_Inactive)

            ' The True makes this the primary key. FindByKey and the child foreign keys depend on
            ' it. While EnforceConstraints is on, a second row with the same three values raises a
            ' ConstraintException.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS510Zoom", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads these three key column properties to build the four foreign keys
        ''' that start from this table.
        ''' </summary>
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

        ''' <summary>
        ''' Rows.Count counts rows in every state, including rows marked Deleted that are not yet
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The index runs from 0 to Count - 1. The cast holds because NewRowFromBuilder makes every
        ''' row an S510ZoomRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As S510ZoomRow
            Get
                ' A deleted row is still returned here. Reading its typed properties then throws
                ' DeletedRowInaccessibleException, which the getters do not catch.
                Return CType(Rows(index), S510ZoomRow)
            End Get
        End Property

        ''' <summary>
        ''' The base clone copies the columns but not these fields. InitVars binds the fields to the
        ''' clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone creates a new S510ZoomDataTable with the same column definitions and
            ' constraints, but with no rows.
            Dim cln As S510ZoomDataTable = CType(MyBase.Clone, S510ZoomDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row stays detached until AddS510ZoomRow. Set the three key values first, since those
        ''' columns do not allow DBNull.
        ''' </summary>
        Public Function NewS510ZoomRow() As S510ZoomRow
            ' NewRow fills S510_Inactive with its default False and leaves every other column
            ' DBNull until it is set.
            Return CType(Me.NewRow(), S510ZoomRow)
        End Function

        Public Sub RemoveS510ZoomRow(ByVal row As S510ZoomRow)
            ' Rows.Remove deletes and accepts the row in one step, so no Deleted copy remains for
            ' a later update. The cascade still deletes the children, and the
            ' AcceptRejectRule.None set in dsZoom.InitClass keeps the accept from reaching them.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS510ZoomRow(ByVal row As S510ZoomRow)
            ' While constraints are enforced, Rows.Add raises NoNullAllowedException for a key
            ' column left unset and ConstraintException for a key that is already present.
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Enumerates Rows directly. Items come back as Object and need a cast to S510ZoomRow.
        ''' </summary>
        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Rows.GetEnumerator walks the rows in collection order, including deleted ones.
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Makes NewRow and loaded rows produce S510ZoomRow, which every cast to S510ZoomRow in
        ''' this file relies on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S510ZoomRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Gives the element type for the row arrays this table builds, for example through
            ' Select, so those arrays hold S510ZoomRow.
            Return GetType(S510ZoomRow)
        End Function

        ''' <summary>
        ''' Values must follow the key column order. Returns Nothing when no row matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String) As S510ZoomRow
            ' Rows.Find searches through the primary key added in InitClass. The setters cut
            ' stored keys, so a value longer than its MaxLength never matches. Example: a
            ' 45-character identifier finds nothing, even though the row was stored under its
            ' first 40 characters.
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente}), S510ZoomRow)
        End Function

    End Class

    ''' <summary>
    ''' Typed row of S510Zoom. Getters read DBNull as "", 0 or False. Setters cut strings to the
    ''' column's MaxLength, and for optional columns they store DBNull for "".
    ''' </summary>
    <DebuggerStepThrough()> Public Class S510ZoomRow
        Inherits DataRow
        ''' <summary>
        ''' Cached table handle. Every property reads its column through this field rather than
        ''' looking the column up by name.
        ''' </summary>
        Private dtS510Zoom As S510ZoomDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Cached once, so each property reads bridator column through this table.
            Me.dtS510Zoom = CType(Me.Table, S510ZoomDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                ' Casting DBNull to String throws InvalidCastException. A key not yet assigned
                ' therefore reads as "".
                Try
                    ' Only InvalidCastException is caught. Reading a deleted row throws a
                    ' different exception, which reaches the caller.
                    Return CType(Item(Me.dtS510Zoom.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' A key setter has no ""-to-DBNull step, so "" is stored as a real empty key
                ' value.
                Item(Me.dtS510Zoom.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS510Zoom.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Left returns "" for Nothing, so a Nothing key is stored as an empty string, not
                ' DBNull, and passes the AllowDBNull check.
                Item(Me.dtS510Zoom.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS510Zoom.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Example: a 12-character code keeps its first 10 characters. On a row already in
                ' the table, a new value here is also written into every child row through the
                ' cascades.
                Item(Me.dtS510Zoom.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property S510_Where() As String
            Get
                Try
                    Return CType(Item(Me.dtS510Zoom.S510_WhereColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' In VB, Nothing also equals "", so both store DBNull. Reading back gives "", so
                ' an empty caption and no caption cannot be told apart.
                If value = "" Then
                    Item(Me.dtS510Zoom.S510_WhereColumn) = System.Convert.DBNull
                Else
                    ' Left returns the whole string when it is shorter than 100 characters, so
                    ' only longer values are cut.
                    Item(Me.dtS510Zoom.S510_WhereColumn) = Left(value, 100)
                End If
            End Set
        End Property

        Public Property S510_KeyForm() As String
            Get
                Try
                    Return CType(Item(Me.dtS510Zoom.S510_KeyFormColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS510Zoom.S510_KeyFormColumn) = System.Convert.DBNull
                Else
                    ' Example: a 50-character form key is stored as its first 40 characters.
                    Item(Me.dtS510Zoom.S510_KeyFormColumn) = Left(value, 40)
                End If
            End Set
        End Property

        Public Property S510_Caption() As String
            Get
                Try
                    Return CType(Item(Me.dtS510Zoom.S510_CaptionColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS510Zoom.S510_CaptionColumn) = System.Convert.DBNull
                Else
                    ' Longer captions are cut to 100 characters, the column's MaxLength.
                    Item(Me.dtS510Zoom.S510_CaptionColumn) = Left(value, 100)
                End If
            End Set
        End Property

        Public Property S510_Inactive() As Boolean
            Get
                Try
                    ' DBNull reads as False, the same as a stored False.
                    Return CType(Item(Me.dtS510Zoom.S510_InactiveColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given. Unlike the optional strings there is no mapping to DBNull, so
                ' False is stored as a real False.
                Item(Me.dtS510Zoom.S510_InactiveColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The relation name must match the one added in dsZoom.InitClass. Returns an empty array
        ''' when the zoom has no joined tables.
        ''' </summary>
        Public Function GetS511TableZoomRows() As S511TableZoomRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S510ZoomS511TableZoom")), S511TableZoomRow())
        End Function

        Public Function GetS515SortRows() As S515SortRow()
            ' Returns the S515Sort rows whose three key columns equal this zoom's key. The element
            ' type of the array comes from S515SortDataTable.GetRowType.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S510ZoomS515Sort")), S515SortRow())
        End Function

        Public Function GetS516FieldsRows() As S516FieldsRow()
            ' Returns the fields of this zoom, matched on the three shared key columns only. Their
            ' details need GetS517SearchDetailsRows or GetS518CopyDatDetailsRows on each field.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S510ZoomS516Fields")), S516FieldsRow())
        End Function

        Public Function GetS519FiltersRows() As S519FiltersRow()
            ' Returns the filters of this zoom, which differ from each other by PK_Prog. The array
            ' is empty, not Nothing, when the zoom has no filters.
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S510ZoomS519Filters")), S519FiltersRow())
        End Function

    End Class

    ''' <summary>
    ''' Tables joined by a zoom, one row per PK_TableName within a zoom. It is a child of S510Zoom
    ''' and the parent of S512ColumnZoom.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S511TableZoomDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles bound by InitClass or InitVars. S511TableZoomRow reads and writes through
        ''' them.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        ''' <summary>
        ''' PK_TableName is the fourth key column and the extra parent column of the
        ''' S511TableZoomS512ColumnZoom relation.
        ''' </summary>
        Private dcPK_TableName As DataColumn
        Private dcS511_Ord As DataColumn
        Private dcS511_DB As DataColumn
        Private dcS511_SufDB As DataColumn
        Private dcS511_DTInner As DataColumn
        Private dcS511_On As DataColumn
        Private dcS511_Primary As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the dsZoom serialization constructor look up this table by this
            ' name.
            MyBase.New("S511TableZoom")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 1 places this table right after S510Zoom (0) and before its child S512ColumnZoom
            ' (2).
            MyBase.OrdineAggiornamento = 1
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read from the schema table. OrdineAggiornamento gets the same 1 as
            ' in the parameterless constructor.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            ' As in the other tables, this constructor creates no columns. They come from the
            ' merge and are bound by InitVars.
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 1
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            ' Each name must match the column name used in InitClass. A mismatch leaves the field
            ' Nothing, and a row property that uses it then passes Nothing to the row indexer.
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

        ''' <summary>
        ''' Ten columns: four key strings, one optional integer, four optional strings and one
        ''' Boolean flag, followed by the primary key.
        ''' </summary>
        Private Sub InitClass()
            ' The three shared key columns repeat the S510Zoom definitions (same names, types,
            ' lengths and AllowDBNull False), so the foreign key pairs them column by column with
            ' matching types.
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            ' PK_TableName allows up to 100 characters, and the row setter cuts at 100 as well.
            dcPK_TableName = New DataColumn("PK_TableName", GetType(String), Nothing, MappingType.Element)
            dcPK_TableName.MaxLength = 100
            dcPK_TableName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_TableName)

            ' S511_Ord is an Integer, so it has no MaxLength. It allows DBNull, which is what the
            ' row setter stores for 0.
            dcS511_Ord = New DataColumn("S511_Ord", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS511_Ord)

            ' S511_DB is capped at 40 characters and S511_SufDB below at 5.
            dcS511_DB = New DataColumn("S511_DB", GetType(String), Nothing, MappingType.Element)
            dcS511_DB.MaxLength = 40
            MyBase.Columns.Add(dcS511_DB)

            dcS511_SufDB = New DataColumn("S511_SufDB", GetType(String), Nothing, MappingType.Element)
            dcS511_SufDB.MaxLength = 5
            MyBase.Columns.Add(dcS511_SufDB)

            ' S511_DTInner holds up to 200 characters and S511_On up to 400, the longest string
            ' column in this table.
            dcS511_DTInner = New DataColumn("S511_DTInner", GetType(String), Nothing, MappingType.Element)
            dcS511_DTInner.MaxLength = 200
            MyBase.Columns.Add(dcS511_DTInner)

            dcS511_On = New DataColumn("S511_On", GetType(String), Nothing, MappingType.Element)
            dcS511_On.MaxLength = 400
            MyBase.Columns.Add(dcS511_On)

            ' The only Boolean column here. It starts False on a new row.
            dcS511_Primary = New DataColumn("S511_Primary", GetType(Boolean), Nothing, MappingType.Element)
            dcS511_Primary.DefaultValue = False
            MyBase.Columns.Add(dcS511_Primary)

            ' Four-column primary key, which is also the parent key of the
            ' S511TableZoomS512ColumnZoom relation.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS511TableZoom", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_TableName}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads the four key column properties to build the foreign key from
        ''' S510Zoom and the one to S512ColumnZoom.
        ''' </summary>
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

        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted that are not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S511TableZoomRow
            Get
                ' The cast holds because NewRowFromBuilder below always produces an
                ' S511TableZoomRow.
                Return CType(Rows(index), S511TableZoomRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' MyBase.Clone builds a new table of this class with the same columns and constraints
            ' and no rows. InitVars then binds its fields.
            Dim cln As S511TableZoomDataTable = CType(MyBase.Clone, S511TableZoomDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS511TableZoomRow() As S511TableZoomRow
            ' The new row is detached. S511_Primary starts False, and all other columns stay
            ' DBNull until set.
            Return CType(Me.NewRow(), S511TableZoomRow)
        End Function

        Public Sub RemoveS511TableZoomRow(ByVal row As S511TableZoomRow)
            ' Removes the row outright instead of marking it Deleted. Its S512ColumnZoom rows are
            ' deleted through the cascade, and AcceptRejectRule.None keeps this row's accept from
            ' spreading to them.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS511TableZoomRow(ByVal row As S511TableZoomRow)
            ' All four key columns must be set first. The first three must also match an S510Zoom
            ' row, or the foreign key throws InvalidConstraintException while constraints are
            ' enforced.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Lets For Each run over the table itself. The items arrive as Object and need a cast
            ' to S511TableZoomRow.
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates, whether by NewRow or by loading, is an
            ' S511TableZoomRow, which the casts in this class rely on.
            Return New S511TableZoomRow(builder)
        End Function

        ''' <summary>
        ''' The arrays that GetChildRows builds for rows of this table take their element type from
        ''' here. That is why casting them to S511TableZoomRow() works.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S511TableZoomRow)
        End Function

        ''' <summary>
        ''' Values must be given in key order, with PK_TableName last. Returns Nothing when no row
        ''' matches.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_TableName As String) As S511TableZoomRow
            ' Example: to find table T of zoom Z, sub-code S and user U, pass (Z, S, U, T). A
            ' value longer than its MaxLength never matches, because the setters cut the stored
            ' keys.
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_TableName}), S511TableZoomRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S511TableZoomRow
        Inherits DataRow
        ''' <summary>
        ''' Table handle taken once in the constructor. All properties reach their columns through
        ''' it.
        ''' </summary>
        Private dtS511TableZoom As S511TableZoomDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row builder has already set Me.Table, so the cast holds for every row made by
            ' S511TableZoomDataTable.
            Me.dtS511TableZoom = CType(Me.Table, S511TableZoomDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    ' DBNull comes back as "". Only InvalidCastException is handled here.
                    Return CType(Item(Me.dtS511TableZoom.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. On a row in the table, this change also moves the row's
                ' S512ColumnZoom rows, because that relation cascades updates.
                Item(Me.dtS511TableZoom.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Left returns "" for Nothing, so this setter never sets the key to DBNull.
                Item(Me.dtS511TableZoom.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Changing only this column on a row in the table can break the link to S510Zoom.
                ' While constraints are enforced, a value with no matching zoom row throws
                ' InvalidConstraintException.
                Item(Me.dtS511TableZoom.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_TableName() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.PK_TableNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Example: a 120-character table name keeps its first 100 characters, and those
                ' 100 are what a later FindByKey must be given to match.
                Item(Me.dtS511TableZoom.PK_TableNameColumn) = Left(value, 100)
            End Set
        End Property

        Public Property S511_Ord() As Integer
            Get
                Try
                    ' DBNull reads as 0 through the caught InvalidCastException.
                    Return CType(Item(Me.dtS511TableZoom.S511_OrdColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                ' 0 is stored as DBNull, and DBNull reads back as 0. An order of 0 and no order
                ' are therefore the same value.
                If value = 0 Then
                    Item(Me.dtS511TableZoom.S511_OrdColumn) = System.Convert.DBNull
                Else
                    ' Any non-zero value, negative ones included, is stored as given.
                    Item(Me.dtS511TableZoom.S511_OrdColumn) = value
                End If
            End Set
        End Property

        Public Property S511_DB() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.S511_DBColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS511TableZoom.S511_DBColumn) = System.Convert.DBNull
                Else
                    ' Cut to 40 characters. An empty value or Nothing was already turned into
                    ' DBNull just above.
                    Item(Me.dtS511TableZoom.S511_DBColumn) = Left(value, 40)
                End If
            End Set
        End Property

        Public Property S511_SufDB() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.S511_SufDBColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS511TableZoom.S511_SufDBColumn) = System.Convert.DBNull
                Else
                    ' Example: a 7-character suffix keeps its first 5 characters.
                    Item(Me.dtS511TableZoom.S511_SufDBColumn) = Left(value, 5)
                End If
            End Set
        End Property

        Public Property S511_DTInner() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.S511_DTInnerColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS511TableZoom.S511_DTInnerColumn) = System.Convert.DBNull
                Else
                    ' Up to 200 characters are kept.
                    Item(Me.dtS511TableZoom.S511_DTInnerColumn) = Left(value, 200)
                End If
            End Set
        End Property

        Public Property S511_On() As String
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.S511_OnColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS511TableZoom.S511_OnColumn) = System.Convert.DBNull
                Else
                    ' Up to 400 characters are kept, the column's MaxLength.
                    Item(Me.dtS511TableZoom.S511_OnColumn) = Left(value, 400)
                End If
            End Set
        End Property

        Public Property S511_Primary() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS511TableZoom.S511_PrimaryColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given, False included. This setter never writes DBNull, though DBNull
                ' would read as False.
                Item(Me.dtS511TableZoom.S511_PrimaryColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Array of this table's joined columns, matched on all four key columns. Empty when none
        ''' exist.
        ''' </summary>
        Public Function GetS512ColumnZoomRows() As S512ColumnZoomRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S511TableZoomS512ColumnZoom")), S512ColumnZoomRow())
        End Function

        ''' <summary>
        ''' Setting a parent copies bridator three key values into this row's key columns. Reading gives
        ''' Nothing when no S510Zoom row has the matching key.
        ''' </summary>
        Public Property S510ZoomRowParent() As S510ZoomRow
            Get
                ' PK_TableName plays no part in this lookup. Only the first three key columns are
                ' compared.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S510ZoomS511TableZoom")), S510ZoomRow)
            End Get
            Set(ByVal value As S510ZoomRow)
                ' Passing Nothing sets the three shared key columns to DBNull, which AllowDBNull
                ' False refuses while constraints are enforced. A parent row from another data set
                ' makes SetParentRow throw.
                Me.SetParentRow(value, Me.Table.ParentRelations("S510ZoomS511TableZoom"))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Columns of one joined table. The five-column key adds PK_ColName to the S511TableZoom key.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S512ColumnZoomDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Handles on all 24 columns, bound by InitClass or InitVars. S512ColumnZoomRow uses them
        ''' for every read and write.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_TableName As DataColumn
        ''' <summary>
        ''' PK_ColName is the fifth key column and the only key column not shared with
        ''' S511TableZoom.
        ''' </summary>
        Private dcPK_ColName As DataColumn
        Private dcS512_Include As DataColumn
        Private dcS512_Riporto As DataColumn
        Private dcS512_Visible As DataColumn
        Private dcS512_Caption As DataColumn
        Private dcS512_NumberDigits As DataColumn
        Private dcS512_DecimalDigits As DataColumn
        Private dcS512_ShowGroupSeparator As DataColumn
        Private dcS512_NegativeValue As DataColumn
        Private dcS512_Combo As DataColumn
        Private dcS512_DateFormat As DataColumn
        Private dcS512_Format As DataColumn
        Private dcS512_VPosition As DataColumn
        Private dcS512_Chars As DataColumn
        Private dcS512_MaxLength As DataColumn
        Private dcS512_ColonnaDisplay As DataColumn
        Private dcS512_GroupBy As DataColumn
        Private dcS512_CustomFormat As DataColumn
        Private dcS512_AliasForColNameDuplicate As DataColumn
        Private dcS512_Check As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the schema rebuild use this name to find the table.
            MyBase.New("S512ColumnZoom")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 2: after its parent S511TableZoom (1) and before S515Sort (3).
            MyBase.OrdineAggiornamento = 2
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read from the schema table. The 24 columns come through the merge.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 2
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            ' Every name here must match the one used in InitClass. Renaming a column means
            ' changing both places.
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_TableName = MyBase.Columns("PK_TableName")
            dcPK_ColName = MyBase.Columns("PK_ColName")
            dcS512_Include = MyBase.Columns("S512_Include")
            dcS512_Riporto = MyBase.Columns("S512_Riporto")
            dcS512_Visible = MyBase.Columns("S512_Visible")
            dcS512_Caption = MyBase.Columns("S512_Caption")
            dcS512_NumberDigits = MyBase.Columns("S512_NumberDigits")
            dcS512_DecimalDigits = MyBase.Columns("S512_DecimalDigits")
            dcS512_ShowGroupSeparator = MyBase.Columns("S512_ShowGroupSeparator")
            dcS512_NegativeValue = MyBase.Columns("S512_NegativeValue")
            dcS512_Combo = MyBase.Columns("S512_Combo")
            dcS512_DateFormat = MyBase.Columns("S512_DateFormat")
            dcS512_Format = MyBase.Columns("S512_Format")
            dcS512_VPosition = MyBase.Columns("S512_VPosition")
            dcS512_Chars = MyBase.Columns("S512_Chars")
            dcS512_MaxLength = MyBase.Columns("S512_MaxLength")
            dcS512_ColonnaDisplay = MyBase.Columns("S512_ColonnaDisplay")
            dcS512_GroupBy = MyBase.Columns("S512_GroupBy")
            dcS512_CustomFormat = MyBase.Columns("S512_CustomFormat")
            dcS512_AliasForColNameDuplicate = MyBase.Columns("S512_AliasForColNameDuplicate")
            dcS512_Check = MyBase.Columns("S512_Check")
        End Sub

        ''' <summary>
        ''' Builds the five key columns, then nineteen optional columns, then the primary key.
        ''' </summary>
        Private Sub InitClass()
            ' The first four key columns repeat the definitions in S511TableZoom, so the
            ' four-column foreign key can pair them with matching types.
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            dcPK_TableName = New DataColumn("PK_TableName", GetType(String), Nothing, MappingType.Element)
            dcPK_TableName.MaxLength = 100
            dcPK_TableName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_TableName)

            dcPK_ColName = New DataColumn("PK_ColName", GetType(String), Nothing, MappingType.Element)
            ' The column name may be up to 200 characters here. The setter cuts it to the same
            ' length.
            dcPK_ColName.MaxLength = 200
            dcPK_ColName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_ColName)

            ' This table has nine Boolean columns. Each starts False on a new row, and none has a
            ' DBNull mapping in its setter.
            dcS512_Include = New DataColumn("S512_Include", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_Include.DefaultValue = False
            MyBase.Columns.Add(dcS512_Include)

            dcS512_Riporto = New DataColumn("S512_Riporto", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_Riporto.DefaultValue = False
            MyBase.Columns.Add(dcS512_Riporto)

            dcS512_Visible = New DataColumn("S512_Visible", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_Visible.DefaultValue = False
            MyBase.Columns.Add(dcS512_Visible)

            ' S512_Caption takes 40 characters, against 100 for S510_Caption.
            dcS512_Caption = New DataColumn("S512_Caption", GetType(String), Nothing, MappingType.Element)
            dcS512_Caption.MaxLength = 40
            MyBase.Columns.Add(dcS512_Caption)

            ' Six integer columns here allow DBNull and have no default. Their row setters store
            ' DBNull for 0.
            dcS512_NumberDigits = New DataColumn("S512_NumberDigits", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS512_NumberDigits)

            dcS512_DecimalDigits = New DataColumn("S512_DecimalDigits", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS512_DecimalDigits)

            dcS512_ShowGroupSeparator = New DataColumn("S512_ShowGroupSeparator", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_ShowGroupSeparator.DefaultValue = False
            MyBase.Columns.Add(dcS512_ShowGroupSeparator)

            dcS512_NegativeValue = New DataColumn("S512_NegativeValue", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_NegativeValue.DefaultValue = False
            MyBase.Columns.Add(dcS512_NegativeValue)

            dcS512_Combo = New DataColumn("S512_Combo", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_Combo.DefaultValue = False
            MyBase.Columns.Add(dcS512_Combo)

            dcS512_DateFormat = New DataColumn("S512_DateFormat", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS512_DateFormat)

            ' S512_Format holds up to 100 characters. S512_CustomFormat below holds 50.
            dcS512_Format = New DataColumn("S512_Format", GetType(String), Nothing, MappingType.Element)
            dcS512_Format.MaxLength = 100
            MyBase.Columns.Add(dcS512_Format)

            dcS512_VPosition = New DataColumn("S512_VPosition", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS512_VPosition)

            dcS512_Chars = New DataColumn("S512_Chars", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS512_Chars)

            ' S512_MaxLength is an ordinary integer column. Nothing in this file reads it to set a
            ' DataColumn.MaxLength.
            dcS512_MaxLength = New DataColumn("S512_MaxLength", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(dcS512_MaxLength)

            dcS512_ColonnaDisplay = New DataColumn("S512_ColonnaDisplay", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_ColonnaDisplay.DefaultValue = False
            MyBase.Columns.Add(dcS512_ColonnaDisplay)

            dcS512_GroupBy = New DataColumn("S512_GroupBy", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_GroupBy.DefaultValue = False
            MyBase.Columns.Add(dcS512_GroupBy)

            dcS512_CustomFormat = New DataColumn("S512_CustomFormat", GetType(String), Nothing, MappingType.Element)
            dcS512_CustomFormat.MaxLength = 50
            MyBase.Columns.Add(dcS512_CustomFormat)

            ' S512_AliasForColNameDuplicate holds up to 50 characters, far fewer than the 200
            ' allowed for PK_ColName.
            dcS512_AliasForColNameDuplicate = New DataColumn("S512_AliasForColNameDuplicate", GetType(String), Nothing, MappingType.Element)
            dcS512_AliasForColNameDuplicate.MaxLength = 50
            MyBase.Columns.Add(dcS512_AliasForColNameDuplicate)

            dcS512_Check = New DataColumn("S512_Check", GetType(Boolean), Nothing, MappingType.Element)
            dcS512_Check.DefaultValue = False
            ' Only this column carries the ColonnaDisplay extended property, set to True. The
            ' S512_ColonnaDisplay column has none.
            dcS512_Check.ExtendedProperties.Add("ColonnaDisplay", True)
            MyBase.Columns.Add(dcS512_Check)

            ' Five-column primary key. No child relation starts from this table.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS512ColumnZoom", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_TableName, dcPK_ColName}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads these key column properties and uses the first four for the
        ''' foreign key to S511TableZoom.
        ''' </summary>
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

        Public ReadOnly Property S512_IncludeColumn() As DataColumn
            Get
                Return dcS512_Include
            End Get
        End Property

        Public ReadOnly Property S512_RiportoColumn() As DataColumn
            Get
                Return dcS512_Riporto
            End Get
        End Property

        Public ReadOnly Property S512_VisibleColumn() As DataColumn
            Get
                Return dcS512_Visible
            End Get
        End Property

        Public ReadOnly Property S512_CaptionColumn() As DataColumn
            Get
                Return dcS512_Caption
            End Get
        End Property

        Public ReadOnly Property S512_NumberDigitsColumn() As DataColumn
            Get
                Return dcS512_NumberDigits
            End Get
        End Property

        Public ReadOnly Property S512_DecimalDigitsColumn() As DataColumn
            Get
                Return dcS512_DecimalDigits
            End Get
        End Property

        Public ReadOnly Property S512_ShowGroupSeparatorColumn() As DataColumn
            Get
                Return dcS512_ShowGroupSeparator
            End Get
        End Property

        Public ReadOnly Property S512_NegativeValueColumn() As DataColumn
            Get
                Return dcS512_NegativeValue
            End Get
        End Property

        Public ReadOnly Property S512_ComboColumn() As DataColumn
            Get
                Return dcS512_Combo
            End Get
        End Property

        Public ReadOnly Property S512_DateFormatColumn() As DataColumn
            Get
                Return dcS512_DateFormat
            End Get
        End Property

        Public ReadOnly Property S512_FormatColumn() As DataColumn
            Get
                Return dcS512_Format
            End Get
        End Property

        Public ReadOnly Property S512_VPositionColumn() As DataColumn
            Get
                Return dcS512_VPosition
            End Get
        End Property

        Public ReadOnly Property S512_CharsColumn() As DataColumn
            Get
                Return dcS512_Chars
            End Get
        End Property

        Public ReadOnly Property S512_MaxLengthColumn() As DataColumn
            Get
                Return dcS512_MaxLength
            End Get
        End Property

        Public ReadOnly Property S512_ColonnaDisplayColumn() As DataColumn
            Get
                Return dcS512_ColonnaDisplay
            End Get
        End Property

        Public ReadOnly Property S512_GroupByColumn() As DataColumn
            Get
                Return dcS512_GroupBy
            End Get
        End Property

        Public ReadOnly Property S512_CustomFormatColumn() As DataColumn
            Get
                Return dcS512_CustomFormat
            End Get
        End Property

        Public ReadOnly Property S512_AliasForColNameDuplicateColumn() As DataColumn
            Get
                Return dcS512_AliasForColNameDuplicate
            End Get
        End Property

        Public ReadOnly Property S512_CheckColumn() As DataColumn
            Get
                Return dcS512_Check
            End Get
        End Property

        ''' <summary>
        ''' Includes rows marked Deleted until they are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S512ColumnZoomRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row of this table an
                ' S512ColumnZoomRow.
                Return CType(Rows(index), S512ColumnZoomRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' The base clone copies the columns and the five-column key but no rows. InitVars then
            ' binds the copy's fields to its own columns.
            Dim cln As S512ColumnZoomDataTable = CType(MyBase.Clone, S512ColumnZoomDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS512ColumnZoomRow() As S512ColumnZoomRow
            ' The nine Boolean columns come back False, and all others are DBNull until set.
            Return CType(Me.NewRow(), S512ColumnZoomRow)
        End Function

        Public Sub RemoveS512ColumnZoomRow(ByVal row As S512ColumnZoomRow)
            ' Removes the row outright rather than marking it Deleted. No relation starts from
            ' this table, so nothing cascades.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS512ColumnZoomRow(ByVal row As S512ColumnZoomRow)
            ' All five key columns must be set, and the first four must match an S511TableZoom row
            ' while constraints are enforced, or Rows.Add throws.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' For Each over the table yields the rows as Object, deleted ones included.
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row built here is an S512ColumnZoomRow, and the casts in this class depend on
            ' that.
            Return New S512ColumnZoomRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Row arrays built for this table, such as those returned by GetS512ColumnZoomRows,
            ' get this element type.
            Return GetType(S512ColumnZoomRow)
        End Function

        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_TableName As String, ByVal PK_ColName As String) As S512ColumnZoomRow
            ' Arguments follow the five key columns in order, with PK_ColName last.
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_TableName, PK_ColName}), S512ColumnZoomRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S512ColumnZoomRow
        Inherits DataRow
        ''' <summary>
        ''' Table handle cached at construction and used by every property.
        ''' </summary>
        Private dtS512ColumnZoom As S512ColumnZoomDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS512ColumnZoom = CType(Me.Table, S512ColumnZoomDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    ' DBNull comes back as "" through the caught cast. A deleted row still throws.
                    Return CType(Item(Me.dtS512ColumnZoom.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. A key change on a column row in the table must keep the first four
                ' values matching an S511TableZoom row, or the foreign key throws while
                ' constraints are enforced.
                Item(Me.dtS512ColumnZoom.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS512ColumnZoom.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS512ColumnZoom.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_TableName() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.PK_TableNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 100 characters. A name that differs from every parent's PK_TableName
                ' leaves this row without a parent, and that throws while constraints are
                ' enforced.
                Item(Me.dtS512ColumnZoom.PK_TableNameColumn) = Left(value, 100)
            End Set
        End Property

        Public Property PK_ColName() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.PK_ColNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Example: a 210-character column name keeps its first 200 characters, so two
                ' names that differ only after character 200 collide on the primary key under the
                ' same table.
                Item(Me.dtS512ColumnZoom.PK_ColNameColumn) = Left(value, 200)
            End Set
        End Property

        Public Property S512_Include() As Boolean
            Get
                Try
                    ' DBNull reads as False, the same as a stored False.
                    Return CType(Item(Me.dtS512ColumnZoom.S512_IncludeColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given. False is a real value here, not DBNull.
                Item(Me.dtS512ColumnZoom.S512_IncludeColumn) = value
            End Set
        End Property

        Public Property S512_Riporto() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_RiportoColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Item(Me.dtS512ColumnZoom.S512_RiportoColumn) = value
            End Set
        End Property

        Public Property S512_Visible() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_VisibleColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Item(Me.dtS512ColumnZoom.S512_VisibleColumn) = value
            End Set
        End Property

        Public Property S512_Caption() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_CaptionColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS512ColumnZoom.S512_CaptionColumn) = System.Convert.DBNull
                Else
                    ' Captions longer than 40 characters are cut to 40.
                    Item(Me.dtS512ColumnZoom.S512_CaptionColumn) = Left(value, 40)
                End If
            End Set
        End Property

        Public Property S512_NumberDigits() As Integer
            Get
                Try
                    ' DBNull reads as 0.
                    Return CType(Item(Me.dtS512ColumnZoom.S512_NumberDigitsColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Every optional integer of this row stores DBNull for 0 and reads DBNull back as
                ' 0. Example: setting S512_DecimalDigits to 0 leaves the column DBNull, and the
                ' getter then returns 0.
                If value = 0 Then
                    Item(Me.dtS512ColumnZoom.S512_NumberDigitsColumn) = System.Convert.DBNull
                Else
                    Item(Me.dtS512ColumnZoom.S512_NumberDigitsColumn) = value
                End If
            End Set
        End Property

        Public Property S512_DecimalDigits() As Integer
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_DecimalDigitsColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                If value = 0 Then
                    Item(Me.dtS512ColumnZoom.S512_DecimalDigitsColumn) = System.Convert.DBNull
                Else
                    Item(Me.dtS512ColumnZoom.S512_DecimalDigitsColumn) = value
                End If
            End Set
        End Property

        Public Property S512_ShowGroupSeparator() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_ShowGroupSeparatorColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Item(Me.dtS512ColumnZoom.S512_ShowGroupSeparatorColumn) = value
            End Set
        End Property

        Public Property S512_NegativeValue() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_NegativeValueColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Item(Me.dtS512ColumnZoom.S512_NegativeValueColumn) = value
            End Set
        End Property

        Public Property S512_Combo() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_ComboColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Item(Me.dtS512ColumnZoom.S512_ComboColumn) = value
            End Set
        End Property

        Public Property S512_DateFormat() As Integer
            Get
                Try
                    ' S512_DateFormat reads DBNull as 0, and its setter turns 0 into DBNull, so
                    ' the two are a single state.
                    Return CType(Item(Me.dtS512ColumnZoom.S512_DateFormatColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                If value = 0 Then
                    Item(Me.dtS512ColumnZoom.S512_DateFormatColumn) = System.Convert.DBNull
                Else
                    Item(Me.dtS512ColumnZoom.S512_DateFormatColumn) = value
                End If
            End Set
        End Property

        Public Property S512_Format() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_FormatColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS512ColumnZoom.S512_FormatColumn) = System.Convert.DBNull
                Else
                    ' Cut to 100, the column's MaxLength.
                    Item(Me.dtS512ColumnZoom.S512_FormatColumn) = Left(value, 100)
                End If
            End Set
        End Property

        Public Property S512_VPosition() As Integer
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_VPositionColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                If value = 0 Then
                    Item(Me.dtS512ColumnZoom.S512_VPositionColumn) = System.Convert.DBNull
                Else
                    ' Any non-zero value is stored. 0 cannot be told apart from a value never set.
                    Item(Me.dtS512ColumnZoom.S512_VPositionColumn) = value
                End If
            End Set
        End Property

        Public Property S512_Chars() As Integer
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_CharsColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                If value = 0 Then
                    Item(Me.dtS512ColumnZoom.S512_CharsColumn) = System.Convert.DBNull
                Else
                    Item(Me.dtS512ColumnZoom.S512_CharsColumn) = value
                End If
            End Set
        End Property

        Public Property S512_MaxLength() As Integer
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_MaxLengthColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                If value = 0 Then
                    Item(Me.dtS512ColumnZoom.S512_MaxLengthColumn) = System.Convert.DBNull
                Else
                    ' Example: setting S512_MaxLength to 30 stores 30. Setting it back to 0 stores
                    ' DBNull, which reads as 0 again.
                    Item(Me.dtS512ColumnZoom.S512_MaxLengthColumn) = value
                End If
            End Set
        End Property

        Public Property S512_ColonnaDisplay() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_ColonnaDisplayColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' A plain Boolean column. Its setter stores the value unchanged.
                Item(Me.dtS512ColumnZoom.S512_ColonnaDisplayColumn) = value
            End Set
        End Property

        Public Property S512_GroupBy() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_GroupByColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                Item(Me.dtS512ColumnZoom.S512_GroupByColumn) = value
            End Set
        End Property

        Public Property S512_CustomFormat() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_CustomFormatColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS512ColumnZoom.S512_CustomFormatColumn) = System.Convert.DBNull
                Else
                    ' Cut to 50 characters.
                    Item(Me.dtS512ColumnZoom.S512_CustomFormatColumn) = Left(value, 50)
                End If
            End Set
        End Property

        Public Property S512_AliasForColNameDuplicate() As String
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_AliasForColNameDuplicateColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS512ColumnZoom.S512_AliasForColNameDuplicateColumn) = System.Convert.DBNull
                Else
                    ' Cut to 50 characters. An empty value or Nothing became DBNull above.
                    Item(Me.dtS512ColumnZoom.S512_AliasForColNameDuplicateColumn) = Left(value, 50)
                End If
            End Set
        End Property

        Public Property S512_Check() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS512ColumnZoom.S512_CheckColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given. The row never touches the ColonnaDisplay extended property set
                ' on this column in InitClass.
                Item(Me.dtS512ColumnZoom.S512_CheckColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Parent found through the four-column key, including PK_TableName. Setting it copies all
        ''' four values into this row.
        ''' </summary>
        Public Property S511TableZoomRowParent() As S511TableZoomRow
            Get
                ' All four values, PK_TableName included, must match the parent. PK_ColName plays
                ' no part.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S511TableZoomS512ColumnZoom")), S511TableZoomRow)
            End Get
            Set(ByVal value As S511TableZoomRow)
                ' Passing Nothing sets the four key columns to DBNull, which AllowDBNull False
                ' refuses while constraints are enforced.
                Me.SetParentRow(value, Me.Table.ParentRelations("S511TableZoomS512ColumnZoom"))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Sort entries of a zoom. The key holds both PK_Prog and PK_ColName, so one PK_Prog may hold
    ''' several columns and one column may appear under several PK_Prog values.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S515SortDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles bound by InitClass or InitVars and used by S515SortRow.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        ''' <summary>
        ''' PK_Prog and PK_ColName are both in the primary key, but neither is used by the relation
        ''' to S510Zoom.
        ''' </summary>
        Private dcPK_Prog As DataColumn
        Private dcPK_ColName As DataColumn
        Private dcS515_Sort As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the schema rebuild look up the table by this name.
            MyBase.New("S515Sort")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 3: after S512ColumnZoom (2), before S516Fields (4), and above its parent's 0.
            MyBase.OrdineAggiornamento = 3
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read. The six columns arrive through the merge.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 3
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            ' Names must match InitClass exactly. Columns returns Nothing for any name that does
            ' not.
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcPK_ColName = MyBase.Columns("PK_ColName")
            dcS515_Sort = MyBase.Columns("S515_Sort")
        End Sub

        ''' <summary>
        ''' Six columns: five in the primary key and one optional sort string.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            ' PK_Prog is an Integer key column. Because DBNull is refused here, 0 is a stored
            ' value, unlike in the optional integer columns of S512ColumnZoom.
            dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)

            dcPK_ColName = New DataColumn("PK_ColName", GetType(String), Nothing, MappingType.Element)
            ' Capped at 40 here, against 200 for S512ColumnZoom.PK_ColName. The setter cuts to 40
            ' as well.
            dcPK_ColName.MaxLength = 40
            dcPK_ColName.AllowDBNull = False
            MyBase.Columns.Add(dcPK_ColName)

            ' S515_Sort holds up to 10 characters and allows DBNull.
            dcS515_Sort = New DataColumn("S515_Sort", GetType(String), Nothing, MappingType.Element)
            dcS515_Sort.MaxLength = 10
            MyBase.Columns.Add(dcS515_Sort)

            ' Example: rows (Z, S, U, 1, ColA) and (Z, S, U, 1, ColB) can coexist, but a second
            ' (Z, S, U, 1, ColA) raises ConstraintException while constraints are enforced.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS515Sort", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Prog, dcPK_ColName}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads the first three key column properties to build the foreign key
        ''' from S510Zoom.
        ''' </summary>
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

        ''' <summary>
        ''' Includes rows marked Deleted that are not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S515SortRow
            Get
                Return CType(Rows(index), S515SortRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' A structural copy with no rows. InitVars binds the copy's fields to its own columns.
            Dim cln As S515SortDataTable = CType(MyBase.Clone, S515SortDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS515SortRow() As S515SortRow
            ' Detached until AddS515SortRow. All six columns start DBNull, since this table sets
            ' no default values.
            Return CType(Me.NewRow(), S515SortRow)
        End Function

        Public Sub RemoveS515SortRow(ByVal row As S515SortRow)
            ' Removes the row outright. No relation starts here, so no other table changes.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS515SortRow(ByVal row As S515SortRow)
            ' PK_Prog and PK_ColName must be set along with the three shared keys, and the shared
            ' keys must match an S510Zoom row while constraints are enforced.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S515SortRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(S515SortRow)
        End Function

        ''' <summary>
        ''' PK_Prog comes before PK_ColName, matching the key order.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Prog As Integer, ByVal PK_ColName As String) As S515SortRow
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Prog, PK_ColName}), S515SortRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S515SortRow
        Inherits DataRow
        Private dtS515Sort As S515SortDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already an S515SortDataTable here, because only that table's
            ' NewRowFromBuilder creates this row class.
            Me.dtS515Sort = CType(Me.Table, S515SortDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS515Sort.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. On a row in the table, the new value must still match an S510Zoom
                ' row.
                Item(Me.dtS515Sort.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS515Sort.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS515Sort.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS515Sort.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS515Sort.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_Prog() As Integer
            Get
                Try
                    ' DBNull reads as 0, for example on a new row before PK_Prog is set.
                    Return CType(Item(Me.dtS515Sort.PK_ProgColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                ' PK_Prog has no 0-to-DBNull step. 0 is a valid stored key value here, unlike in
                ' the optional integer columns.
                Item(Me.dtS515Sort.PK_ProgColumn) = value
            End Set
        End Property

        Public Property PK_ColName() As String
            Get
                Try
                    Return CType(Item(Me.dtS515Sort.PK_ColNameColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Example: a 45-character column name keeps its first 40 characters.
                ' S512ColumnZoom would keep up to 200 of the same name, so the two stored names
                ' can differ.
                Item(Me.dtS515Sort.PK_ColNameColumn) = Left(value, 40)
            End Set
        End Property

        Public Property S515_Sort() As String
            Get
                Try
                    Return CType(Item(Me.dtS515Sort.S515_SortColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS515Sort.S515_SortColumn) = System.Convert.DBNull
                Else
                    ' Cut to 10 characters. An empty value or Nothing became DBNull above.
                    Item(Me.dtS515Sort.S515_SortColumn) = Left(value, 10)
                End If
            End Set
        End Property

        Public Property S510ZoomRowParent() As S510ZoomRow
            Get
                ' Matches the three shared key columns of this sort row against the S510Zoom key.
                ' The result is Nothing when the zoom is missing.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S510ZoomS515Sort")), S510ZoomRow)
            End Get
            Set(ByVal value As S510ZoomRow)
                ' Setting copies the zoom's three key values here. PK_Prog and PK_ColName keep
                ' their values.
                Me.SetParentRow(value, Me.Table.ParentRelations("S510ZoomS515Sort"))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Fields of a zoom, one row per PK_Field. It is a child of S510Zoom and the parent of
    ''' S517SearchDetails and S518CopyDatDetails.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S516FieldsDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles bound by InitClass or InitVars. S516FieldsRow and dsZoom.InitClass read
        ''' them.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        ''' <summary>
        ''' PK_Field is the fourth key column and the extra parent column for both child relations.
        ''' </summary>
        Private dcPK_Field As DataColumn
        Private dcS516_NKey As DataColumn
        Private dcS516_Ilin As DataColumn
        Private dcS516_Routine As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the schema rebuild look up the table by this name.
            MyBase.New("S516Fields")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 4: above its parent's 0 and below its children S517SearchDetails (5) and
            ' S518CopyDatDetails (6).
            MyBase.OrdineAggiornamento = 4
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read. The columns and the key come through the merge.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 4
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            ' Names must match InitClass. A missing name leaves its field Nothing.
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Field = MyBase.Columns("PK_Field")
            dcS516_NKey = MyBase.Columns("S516_NKey")
            dcS516_Ilin = MyBase.Columns("S516_Ilin")
            dcS516_Routine = MyBase.Columns("S516_Routine")
        End Sub

        ''' <summary>
        ''' Seven columns, four key strings and three short optional strings, then the primary key.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            ' PK_Field is capped at 24 characters. Both child tables repeat that length for their
            ' own PK_Field.
            dcPK_Field = New DataColumn("PK_Field", GetType(String), Nothing, MappingType.Element)
            dcPK_Field.MaxLength = 24
            dcPK_Field.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Field)

            ' S516_NKey, S516_Ilin and S516_Routine are capped at 2, 3 and 5 characters, and each
            ' allows DBNull.
            dcS516_NKey = New DataColumn("S516_NKey", GetType(String), Nothing, MappingType.Element)
            dcS516_NKey.MaxLength = 2
            MyBase.Columns.Add(dcS516_NKey)

            dcS516_Ilin = New DataColumn("S516_Ilin", GetType(String), Nothing, MappingType.Element)
            dcS516_Ilin.MaxLength = 3
            MyBase.Columns.Add(dcS516_Ilin)

            dcS516_Routine = New DataColumn("S516_Routine", GetType(String), Nothing, MappingType.Element)
            dcS516_Routine.MaxLength = 5
            MyBase.Columns.Add(dcS516_Routine)

            ' Four-column primary key. Both child relations start from it.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS516Fields", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Field}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass uses these four key column properties for the two child foreign keys,
        ''' and the first three for the link to S510Zoom.
        ''' </summary>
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
        ''' Includes rows marked Deleted that are not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S516FieldsRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row an S516FieldsRow.
                Return CType(Rows(index), S516FieldsRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' Copies the columns and key but no rows. InitVars then binds the fields.
            Dim cln As S516FieldsDataTable = CType(MyBase.Clone, S516FieldsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS516FieldsRow() As S516FieldsRow
            ' A detached row with every column DBNull, since this table sets no default values.
            Return CType(Me.NewRow(), S516FieldsRow)
        End Function

        Public Sub RemoveS516FieldsRow(ByVal row As S516FieldsRow)
            ' Removes the row outright. The cascade deletes its search details and copy rules, and
            ' AcceptRejectRule.None keeps this row's accept from reaching them.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS516FieldsRow(ByVal row As S516FieldsRow)
            ' All four key columns must be set, and the first three must match an S510Zoom row
            ' while constraints are enforced.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' For Each over the table yields the rows as Object, deleted ones included.
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S516FieldsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Row arrays built for this table, such as the one from S510ZoomRow.GetS516FieldsRows,
            ' get this element type.
            Return GetType(S516FieldsRow)
        End Function

        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Field As String) As S516FieldsRow
            ' Arguments are in key order with PK_Field last. Nothing is returned when no field
            ' matches.
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Field}), S516FieldsRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S516FieldsRow
        Inherits DataRow
        ''' <summary>
        ''' Table handle cached at construction.
        ''' </summary>
        Private dtS516Fields As S516FieldsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS516Fields = CType(Me.Table, S516FieldsDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. On a row in the table, the change must still match an S510Zoom row,
                ' and the cascades also write it into this field's search details and copy rules.
                Item(Me.dtS516Fields.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS516Fields.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS516Fields.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_Field() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.PK_FieldColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Example: a 30-character field name keeps its first 24 characters. The same name
                ' in S517_Field could keep 25.
                Item(Me.dtS516Fields.PK_FieldColumn) = Left(value, 24)
            End Set
        End Property

        Public Property S516_NKey() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.S516_NKeyColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS516Fields.S516_NKeyColumn) = System.Convert.DBNull
                Else
                    ' Cut to 2 characters, the column's MaxLength. "" or Nothing stores DBNull.
                    Item(Me.dtS516Fields.S516_NKeyColumn) = Left(value, 2)
                End If
            End Set
        End Property

        Public Property S516_Ilin() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.S516_IlinColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS516Fields.S516_IlinColumn) = System.Convert.DBNull
                Else
                    ' Cut to 3 characters. An empty value or Nothing became DBNull.
                    Item(Me.dtS516Fields.S516_IlinColumn) = Left(value, 3)
                End If
            End Set
        End Property

        Public Property S516_Routine() As String
            Get
                Try
                    Return CType(Item(Me.dtS516Fields.S516_RoutineColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS516Fields.S516_RoutineColumn) = System.Convert.DBNull
                Else
                    ' Cut to 5 characters, like the routine columns in S517SearchDetails,
                    ' S518CopyDatDetails and S519Filters.
                    Item(Me.dtS516Fields.S516_RoutineColumn) = Left(value, 5)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Search details of this field, matched on all four key columns. Empty when there are
        ''' none.
        ''' </summary>
        Public Function GetS517SearchDetailsRows() As S517SearchDetailsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S516FieldsS517SearchDetails")), S517SearchDetailsRow())
        End Function

        ''' <summary>
        ''' Copy rules of this field. Deleting this row deletes them through the cascade.
        ''' </summary>
        Public Function GetS518CopyDatDetailsRows() As S518CopyDatDetailsRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("S516FieldsS518CopyDatDetails")), S518CopyDatDetailsRow())
        End Function

        Public Property S510ZoomRowParent() As S510ZoomRow
            Get
                ' Looks up the zoom on the first three key columns. PK_Field is ignored here.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S510ZoomS516Fields")), S510ZoomRow)
            End Get
            Set(ByVal value As S510ZoomRow)
                ' Passing Nothing sets the three shared key columns to DBNull, which AllowDBNull
                ' False refuses while constraints are enforced.
                Me.SetParentRow(value, Me.Table.ParentRelations("S510ZoomS516Fields"))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Search details of one field, numbered by PK_Prog within that field.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S517SearchDetailsDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles bound by InitClass or InitVars and used by S517SearchDetailsRow.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_Field As DataColumn
        ''' <summary>
        ''' PK_Prog is the fifth key column. It numbers the details of one field.
        ''' </summary>
        Private dcPK_Prog As DataColumn
        Private dcS517_IsDes As DataColumn
        Private dcS517_Routine As DataColumn
        Private dcS517_Field As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the schema rebuild use this name.
            MyBase.New("S517SearchDetails")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 5, above its parent S516Fields (4).
            MyBase.OrdineAggiornamento = 5
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read from the schema table.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 5
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Field = MyBase.Columns("PK_Field")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcS517_IsDes = MyBase.Columns("S517_IsDes")
            dcS517_Routine = MyBase.Columns("S517_Routine")
            dcS517_Field = MyBase.Columns("S517_Field")
        End Sub

        ''' <summary>
        ''' Eight columns: five in the key, one Boolean and two optional strings.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            dcPK_Field = New DataColumn("PK_Field", GetType(String), Nothing, MappingType.Element)
            dcPK_Field.MaxLength = 24
            dcPK_Field.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Field)

            ' PK_Prog refuses DBNull, so every detail row needs a number. 0 is allowed and stored
            ' as 0.
            dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)

            ' S517_IsDes starts False on a new row.
            dcS517_IsDes = New DataColumn("S517_IsDes", GetType(Boolean), Nothing, MappingType.Element)
            dcS517_IsDes.DefaultValue = False
            MyBase.Columns.Add(dcS517_IsDes)

            ' S517_Routine is capped at 5 characters and allows DBNull.
            dcS517_Routine = New DataColumn("S517_Routine", GetType(String), Nothing, MappingType.Element)
            dcS517_Routine.MaxLength = 5
            MyBase.Columns.Add(dcS517_Routine)

            dcS517_Field = New DataColumn("S517_Field", GetType(String), Nothing, MappingType.Element)
            ' S517_Field allows 25 characters, while PK_Field allows 24.
            dcS517_Field.MaxLength = 25
            MyBase.Columns.Add(dcS517_Field)

            ' Five-column primary key: the S516Fields key plus PK_Prog.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS517SearchDetails", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Field, dcPK_Prog}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads the first four key columns for the foreign key to S516Fields.
        ''' </summary>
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
        ''' Includes rows marked Deleted that are not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S517SearchDetailsRow
            Get
                Return CType(Rows(index), S517SearchDetailsRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' The copy keeps the five-column key but no rows.
            Dim cln As S517SearchDetailsDataTable = CType(MyBase.Clone, S517SearchDetailsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS517SearchDetailsRow() As S517SearchDetailsRow
            ' S517_IsDes starts False, and all other columns are DBNull.
            Return CType(Me.NewRow(), S517SearchDetailsRow)
        End Function

        Public Sub RemoveS517SearchDetailsRow(ByVal row As S517SearchDetailsRow)
            ' Removes the row outright. Nothing cascades from this table.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS517SearchDetailsRow(ByVal row As S517SearchDetailsRow)
            ' The first four key values must match an S516Fields row while constraints are
            ' enforced, and PK_Prog must be set too.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S517SearchDetailsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Row arrays from S516FieldsRow.GetS517SearchDetailsRows get this element type.
            Return GetType(S517SearchDetailsRow)
        End Function

        ''' <summary>
        ''' PK_Field comes before PK_Prog, matching the key order. S515Sort takes PK_Prog before bridator
        ''' name column.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Field As String, ByVal PK_Prog As Integer) As S517SearchDetailsRow
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Field, PK_Prog}), S517SearchDetailsRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S517SearchDetailsRow
        Inherits DataRow
        ''' <summary>
        ''' Table handle cached at construction.
        ''' </summary>
        Private dtS517SearchDetails As S517SearchDetailsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS517SearchDetails = CType(Me.Table, S517SearchDetailsDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. While constraints are enforced, the new value must still match the
                ' parent field's key.
                Item(Me.dtS517SearchDetails.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS517SearchDetails.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS517SearchDetails.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_Field() As String
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.PK_FieldColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 24 characters, the same length as S516Fields.PK_Field, so a cut value can
                ' still match the parent.
                Item(Me.dtS517SearchDetails.PK_FieldColumn) = Left(value, 24)
            End Set
        End Property

        Public Property PK_Prog() As Integer
            Get
                Try
                    ' DBNull reads as 0, for example on a new row before the number is set.
                    Return CType(Item(Me.dtS517SearchDetails.PK_ProgColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Stored as given. 0 is a real key value.
                Item(Me.dtS517SearchDetails.PK_ProgColumn) = value
            End Set
        End Property

        Public Property S517_IsDes() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.S517_IsDesColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given. Boolean columns have no DBNull mapping.
                Item(Me.dtS517SearchDetails.S517_IsDesColumn) = value
            End Set
        End Property

        Public Property S517_Routine() As String
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.S517_RoutineColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS517SearchDetails.S517_RoutineColumn) = System.Convert.DBNull
                Else
                    ' Cut to 5 characters.
                    Item(Me.dtS517SearchDetails.S517_RoutineColumn) = Left(value, 5)
                End If
            End Set
        End Property

        Public Property S517_Field() As String
            Get
                Try
                    Return CType(Item(Me.dtS517SearchDetails.S517_FieldColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS517SearchDetails.S517_FieldColumn) = System.Convert.DBNull
                Else
                    ' Example: a 26-character field name keeps its first 25 characters here, one
                    ' more than PK_Field would keep.
                    Item(Me.dtS517SearchDetails.S517_FieldColumn) = Left(value, 25)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Parent found through the four-column key, including PK_Field.
        ''' </summary>
        Public Property S516FieldsRowParent() As S516FieldsRow
            Get
                ' All four values, PK_Field included, must equal the parent's. PK_Prog plays no
                ' part.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S516FieldsS517SearchDetails")), S516FieldsRow)
            End Get
            Set(ByVal value As S516FieldsRow)
                ' Setting copies the field's four key values. Nothing sets them to DBNull, which
                ' the columns refuse while constraints are enforced.
                Me.SetParentRow(value, Me.Table.ParentRelations("S516FieldsS517SearchDetails"))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Copy rules of one field. The key has the same shape as S517SearchDetails: the field key plus
    ''' PK_Prog.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S518CopyDatDetailsDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles bound by InitClass or InitVars and used by S518CopyDatDetailsRow.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        Private dcPK_Field As DataColumn
        Private dcPK_Prog As DataColumn
        ''' <summary>
        ''' S518_FieldRead and S518_FieldWrite are plain optional strings. No constraint ties them
        ''' to S516Fields.PK_Field.
        ''' </summary>
        Private dcS518_FieldRead As DataColumn
        Private dcS518_FieldWrite As DataColumn
        Private dcS518_Routine As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the schema rebuild use this name.
            MyBase.New("S518CopyDatDetails")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 6, above its parent S516Fields (4) and just below S519Filters (7).
            MyBase.OrdineAggiornamento = 6
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read. The merge brings the columns.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 6
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Field = MyBase.Columns("PK_Field")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcS518_FieldRead = MyBase.Columns("S518_FieldRead")
            dcS518_FieldWrite = MyBase.Columns("S518_FieldWrite")
            dcS518_Routine = MyBase.Columns("S518_Routine")
        End Sub

        ''' <summary>
        ''' Eight columns: five key columns and three optional strings, with no Boolean and no
        ''' default value.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            dcPK_Field = New DataColumn("PK_Field", GetType(String), Nothing, MappingType.Element)
            dcPK_Field.MaxLength = 24
            dcPK_Field.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Field)

            ' PK_Prog refuses DBNull, like the other key columns.
            dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)

            dcS518_FieldRead = New DataColumn("S518_FieldRead", GetType(String), Nothing, MappingType.Element)
            ' The read and write field names share PK_Field's 24-character limit.
            dcS518_FieldRead.MaxLength = 24
            MyBase.Columns.Add(dcS518_FieldRead)

            dcS518_FieldWrite = New DataColumn("S518_FieldWrite", GetType(String), Nothing, MappingType.Element)
            dcS518_FieldWrite.MaxLength = 24
            MyBase.Columns.Add(dcS518_FieldWrite)

            ' S518_Routine is capped at 5 characters.
            dcS518_Routine = New DataColumn("S518_Routine", GetType(String), Nothing, MappingType.Element)
            dcS518_Routine.MaxLength = 5
            MyBase.Columns.Add(dcS518_Routine)

            ' Example: within (Z, S, U, F) each PK_Prog can appear only once. Two copy rules may
            ' share a PK_Prog only when their field keys differ.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS518CopyDatDetails", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Field, dcPK_Prog}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads the first four of these for the foreign key to S516Fields.
        ''' </summary>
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

        Public ReadOnly Property S518_FieldReadColumn() As DataColumn
            Get
                Return dcS518_FieldRead
            End Get
        End Property

        Public ReadOnly Property S518_FieldWriteColumn() As DataColumn
            Get
                Return dcS518_FieldWrite
            End Get
        End Property

        Public ReadOnly Property S518_RoutineColumn() As DataColumn
            Get
                Return dcS518_Routine
            End Get
        End Property

        ''' <summary>
        ''' Includes rows marked Deleted that are not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S518CopyDatDetailsRow
            Get
                Return CType(Rows(index), S518CopyDatDetailsRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' Structure only: the columns and the key, no rows.
            Dim cln As S518CopyDatDetailsDataTable = CType(MyBase.Clone, S518CopyDatDetailsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS518CopyDatDetailsRow() As S518CopyDatDetailsRow
            ' All eight columns start DBNull, since this table sets no default values.
            Return CType(Me.NewRow(), S518CopyDatDetailsRow)
        End Function

        Public Sub RemoveS518CopyDatDetailsRow(ByVal row As S518CopyDatDetailsRow)
            ' Removes the row outright. Nothing cascades from this table.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS518CopyDatDetailsRow(ByVal row As S518CopyDatDetailsRow)
            ' The four parent key values must match an S516Fields row while constraints are
            ' enforced, and PK_Prog must be set.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S518CopyDatDetailsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Row arrays from S516FieldsRow.GetS518CopyDatDetailsRows get this element type.
            Return GetType(S518CopyDatDetailsRow)
        End Function

        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Field As String, ByVal PK_Prog As Integer) As S518CopyDatDetailsRow
            ' Arguments are in key order with PK_Prog last. Nothing is returned when no copy rule
            ' matches.
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Field, PK_Prog}), S518CopyDatDetailsRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S518CopyDatDetailsRow
        Inherits DataRow
        ''' <summary>
        ''' Table handle cached at construction.
        ''' </summary>
        Private dtS518CopyDatDetails As S518CopyDatDetailsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS518CopyDatDetails = CType(Me.Table, S518CopyDatDetailsDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. On a row in the table, the four parent key values must still match a
                ' field.
                Item(Me.dtS518CopyDatDetails.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS518CopyDatDetails.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS518CopyDatDetails.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_Field() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.PK_FieldColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 24, the length S516Fields uses, so a cut value can still match its
                ' parent.
                Item(Me.dtS518CopyDatDetails.PK_FieldColumn) = Left(value, 24)
            End Set
        End Property

        Public Property PK_Prog() As Integer
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.PK_ProgColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Stored as given. 0 is a real key value.
                Item(Me.dtS518CopyDatDetails.PK_ProgColumn) = value
            End Set
        End Property

        Public Property S518_FieldRead() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.S518_FieldReadColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS518CopyDatDetails.S518_FieldReadColumn) = System.Convert.DBNull
                Else
                    ' Example: a 30-character name keeps its first 24 characters.
                    Item(Me.dtS518CopyDatDetails.S518_FieldReadColumn) = Left(value, 24)
                End If
            End Set
        End Property

        Public Property S518_FieldWrite() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.S518_FieldWriteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS518CopyDatDetails.S518_FieldWriteColumn) = System.Convert.DBNull
                Else
                    ' Cut to 24 characters, like S518_FieldRead.
                    Item(Me.dtS518CopyDatDetails.S518_FieldWriteColumn) = Left(value, 24)
                End If
            End Set
        End Property

        Public Property S518_Routine() As String
            Get
                Try
                    Return CType(Item(Me.dtS518CopyDatDetails.S518_RoutineColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS518CopyDatDetails.S518_RoutineColumn) = System.Convert.DBNull
                Else
                    ' Cut to 5 characters.
                    Item(Me.dtS518CopyDatDetails.S518_RoutineColumn) = Left(value, 5)
                End If
            End Set
        End Property

        Public Property S516FieldsRowParent() As S516FieldsRow
            Get
                ' Matches all four key columns up to PK_Field against S516Fields. The result is
                ' Nothing when no field matches.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S516FieldsS518CopyDatDetails")), S516FieldsRow)
            End Get
            Set(ByVal value As S516FieldsRow)
                ' Setting copies the four key values. PK_Prog and the other columns stay as they
                ' are.
                Me.SetParentRow(value, Me.Table.ParentRelations("S516FieldsS518CopyDatDetails"))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Filters of a zoom, numbered by PK_Prog across the whole zoom. The key is the three shared
    ''' columns plus PK_Prog, with no field column.
    ''' </summary>
    <DebuggerStepThrough()> Public Class S519FiltersDataTable
        Inherits DataTableBase
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column handles bound by InitClass or InitVars and used by S519FiltersRow.
        ''' </summary>
        Private dcPK_IdentificatoZoom As DataColumn
        Private dcPK_SubCodiceZoom As DataColumn
        Private dcPK_SiglaUtente As DataColumn
        ''' <summary>
        ''' PK_Prog numbers the filters of one zoom and is the only key column beyond the three
        ''' shared ones.
        ''' </summary>
        Private dcPK_Prog As DataColumn
        Private dcS519_IsDes As DataColumn
        Private dcS519_Ilin As DataColumn
        Private dcS519_NKey As DataColumn
        Private dcS519_Routine As DataColumn
        Private dcS519_Field As DataColumn

        Friend Sub New()
            ' dsZoom.InitVars and the schema rebuild use this name.
            MyBase.New("S519Filters")
            InitClass()
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            ' 7, the highest value in this set.
            MyBase.OrdineAggiornamento = 7
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Only the name is read. The columns come from the merge.
            MyBase.New(table.TableName)
            MyBase.NomeDatabase = "ITFRAMEWORKSYS"
            MyBase.Schema = ""
            MyBase.OrdineAggiornamento = 7
            MyBase.ProgramNs = "Framework"
        End Sub

        Friend Sub InitVars()
            dcPK_IdentificatoZoom = MyBase.Columns("PK_IdentificatoZoom")
            dcPK_SubCodiceZoom = MyBase.Columns("PK_SubCodiceZoom")
            dcPK_SiglaUtente = MyBase.Columns("PK_SiglaUtente")
            dcPK_Prog = MyBase.Columns("PK_Prog")
            dcS519_IsDes = MyBase.Columns("S519_IsDes")
            dcS519_Ilin = MyBase.Columns("S519_Ilin")
            dcS519_NKey = MyBase.Columns("S519_NKey")
            dcS519_Routine = MyBase.Columns("S519_Routine")
            dcS519_Field = MyBase.Columns("S519_Field")
        End Sub

        ''' <summary>
        ''' Nine columns: four key columns, one Boolean and four optional strings.
        ''' </summary>
        Private Sub InitClass()
            dcPK_IdentificatoZoom = New DataColumn("PK_IdentificatoZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_IdentificatoZoom.MaxLength = 40
            dcPK_IdentificatoZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_IdentificatoZoom)

            dcPK_SubCodiceZoom = New DataColumn("PK_SubCodiceZoom", GetType(String), Nothing, MappingType.Element)
            dcPK_SubCodiceZoom.MaxLength = 5
            dcPK_SubCodiceZoom.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SubCodiceZoom)

            dcPK_SiglaUtente = New DataColumn("PK_SiglaUtente", GetType(String), Nothing, MappingType.Element)
            dcPK_SiglaUtente.MaxLength = 10
            dcPK_SiglaUtente.AllowDBNull = False
            MyBase.Columns.Add(dcPK_SiglaUtente)

            dcPK_Prog = New DataColumn("PK_Prog", GetType(Integer), Nothing, MappingType.Element)
            dcPK_Prog.AllowDBNull = False
            MyBase.Columns.Add(dcPK_Prog)

            ' S519_IsDes starts False on a new row.
            dcS519_IsDes = New DataColumn("S519_IsDes", GetType(Boolean), Nothing, MappingType.Element)
            dcS519_IsDes.DefaultValue = False
            MyBase.Columns.Add(dcS519_IsDes)

            ' S519_Ilin and S519_NKey repeat the 3- and 2-character limits of S516_Ilin and
            ' S516_NKey.
            dcS519_Ilin = New DataColumn("S519_Ilin", GetType(String), Nothing, MappingType.Element)
            dcS519_Ilin.MaxLength = 3
            MyBase.Columns.Add(dcS519_Ilin)

            dcS519_NKey = New DataColumn("S519_NKey", GetType(String), Nothing, MappingType.Element)
            dcS519_NKey.MaxLength = 2
            MyBase.Columns.Add(dcS519_NKey)

            dcS519_Routine = New DataColumn("S519_Routine", GetType(String), Nothing, MappingType.Element)
            dcS519_Routine.MaxLength = 5
            MyBase.Columns.Add(dcS519_Routine)

            ' S519_Field is capped at 25 characters, like S517_Field.
            dcS519_Field = New DataColumn("S519_Field", GetType(String), Nothing, MappingType.Element)
            dcS519_Field.MaxLength = 25
            MyBase.Columns.Add(dcS519_Field)

            ' Four-column primary key. Two filters of the same zoom cannot share a PK_Prog.
            MyBase.Constraints.Add(New UniqueConstraint("UqcS519Filters", New DataColumn() {dcPK_IdentificatoZoom, dcPK_SubCodiceZoom, dcPK_SiglaUtente, dcPK_Prog}, True))
        End Sub

        ''' <summary>
        ''' dsZoom.InitClass reads the first three of these for the foreign key to S510Zoom.
        ''' </summary>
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

        Public ReadOnly Property S519_IsDesColumn() As DataColumn
            Get
                Return dcS519_IsDes
            End Get
        End Property

        Public ReadOnly Property S519_IlinColumn() As DataColumn
            Get
                Return dcS519_Ilin
            End Get
        End Property

        Public ReadOnly Property S519_NKeyColumn() As DataColumn
            Get
                Return dcS519_NKey
            End Get
        End Property

        Public ReadOnly Property S519_RoutineColumn() As DataColumn
            Get
                Return dcS519_Routine
            End Get
        End Property

        Public ReadOnly Property S519_FieldColumn() As DataColumn
            Get
                Return dcS519_Field
            End Get
        End Property

        ''' <summary>
        ''' Includes rows marked Deleted that are not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As S519FiltersRow
            Get
                Return CType(Rows(index), S519FiltersRow)
            End Get
        End Property

        Public Overrides Function Clone() As DataTable
            ' Copies the columns and the four-column key, but no rows.
            Dim cln As S519FiltersDataTable = CType(MyBase.Clone, S519FiltersDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Function NewS519FiltersRow() As S519FiltersRow
            ' S519_IsDes starts False, and all other columns are DBNull.
            Return CType(Me.NewRow(), S519FiltersRow)
        End Function

        Public Sub RemoveS519FiltersRow(ByVal row As S519FiltersRow)
            ' Removes the row outright. Nothing cascades from this table.
            Me.Rows.Remove(row)
        End Sub

        Public Sub AddS519FiltersRow(ByVal row As S519FiltersRow)
            ' PK_Prog must be set, and the three shared keys must match an S510Zoom row while
            ' constraints are enforced.
            Me.Rows.Add(row)
        End Sub

        Public Shadows Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New S519FiltersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Row arrays from S510ZoomRow.GetS519FiltersRows get this element type.
            Return GetType(S519FiltersRow)
        End Function

        ''' <summary>
        ''' PK_Prog is last, and Nothing is returned when no filter has that number.
        ''' </summary>
        Public Function FindByKey(ByVal PK_IdentificatoZoom As String, ByVal PK_SubCodiceZoom As String, ByVal PK_SiglaUtente As String, ByVal PK_Prog As Integer) As S519FiltersRow
            Return CType(Rows.Find(New Object() {PK_IdentificatoZoom, PK_SubCodiceZoom, PK_SiglaUtente, PK_Prog}), S519FiltersRow)
        End Function

    End Class

    <DebuggerStepThrough()> Public Class S519FiltersRow
        Inherits DataRow
        ''' <summary>
        ''' Table handle cached at construction.
        ''' </summary>
        Private dtS519Filters As S519FiltersDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.dtS519Filters = CType(Me.Table, S519FiltersDataTable)
        End Sub

        Public Property PK_IdentificatoZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.PK_IdentificatoZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                ' Cut to 40. On a row in the table, the value must still match an S510Zoom row.
                Item(Me.dtS519Filters.PK_IdentificatoZoomColumn) = Left(value, 40)
            End Set
        End Property

        Public Property PK_SubCodiceZoom() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.PK_SubCodiceZoomColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS519Filters.PK_SubCodiceZoomColumn) = Left(value, 5)
            End Set
        End Property

        Public Property PK_SiglaUtente() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.PK_SiglaUtenteColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                Item(Me.dtS519Filters.PK_SiglaUtenteColumn) = Left(value, 10)
            End Set
        End Property

        Public Property PK_Prog() As Integer
            Get
                Try
                    ' DBNull reads as 0, for example on a new row before PK_Prog is set.
                    Return CType(Item(Me.dtS519Filters.PK_ProgColumn), Integer)
                Catch e As InvalidCastException
                    Return 0
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Stored as given. 0 is a valid filter number.
                Item(Me.dtS519Filters.PK_ProgColumn) = value
            End Set
        End Property

        Public Property S519_IsDes() As Boolean
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.S519_IsDesColumn), Boolean)
                Catch e As InvalidCastException
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given. DBNull would read as False.
                Item(Me.dtS519Filters.S519_IsDesColumn) = value
            End Set
        End Property

        Public Property S519_Ilin() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.S519_IlinColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS519Filters.S519_IlinColumn) = System.Convert.DBNull
                Else
                    ' Cut to 3 characters.
                    Item(Me.dtS519Filters.S519_IlinColumn) = Left(value, 3)
                End If
            End Set
        End Property

        Public Property S519_NKey() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.S519_NKeyColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS519Filters.S519_NKeyColumn) = System.Convert.DBNull
                Else
                    ' Example: a 4-character value keeps its first 2 characters.
                    Item(Me.dtS519Filters.S519_NKeyColumn) = Left(value, 2)
                End If
            End Set
        End Property

        Public Property S519_Routine() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.S519_RoutineColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS519Filters.S519_RoutineColumn) = System.Convert.DBNull
                Else
                    ' Cut to 5 characters.
                    Item(Me.dtS519Filters.S519_RoutineColumn) = Left(value, 5)
                End If
            End Set
        End Property

        Public Property S519_Field() As String
            Get
                Try
                    Return CType(Item(Me.dtS519Filters.S519_FieldColumn), String)
                Catch e As InvalidCastException
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                If value = "" Then
                    Item(Me.dtS519Filters.S519_FieldColumn) = System.Convert.DBNull
                Else
                    ' Cut to 25 characters.
                    Item(Me.dtS519Filters.S519_FieldColumn) = Left(value, 25)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Parent found through the three shared key columns. Setting it copies those values into
        ''' this row.
        ''' </summary>
        Public Property S510ZoomRowParent() As S510ZoomRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("S510ZoomS519Filters")), S510ZoomRow)
            End Get
            Set(ByVal value As S510ZoomRow)
                ' Passing Nothing sets the three shared key columns to DBNull, which they refuse
                ' while constraints are enforced.
                Me.SetParentRow(value, Me.Table.ParentRelations("S510ZoomS519Filters"))
            End Set
        End Property

    End Class

End Class
