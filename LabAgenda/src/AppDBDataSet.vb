Imports System.Data.SqlClient

''' <summary>
''' Dataset tipizzato dell'agenda: gli appuntamenti e i medici delle strutture (tabelle Appuntamenti e
''' MediciStruttura del database di GesLab).
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
Public Class AppDBDataSet
  Inherits DataSet

  ''' <summary>
  ''' Both tables are created with the dataset and are never replaced, so the properties below
  ''' always return the same instances.
  ''' </summary>
  Private ReadOnly tableAppuntamenti As New AppuntamentiDataTable
  Private ReadOnly tableMediciStruttura As New MediciStrutturaDataTable

  Public Sub New()
    DataSetName = "AppDBDataSet"
    Tables.Add(tableAppuntamenti)
    Tables.Add(tableMediciStruttura)
  End Sub

  Public ReadOnly Property Appuntamenti As AppuntamentiDataTable
    Get
      Return tableAppuntamenti
    End Get
  End Property

  Public ReadOnly Property MediciStruttura As MediciStrutturaDataTable
    Get
      Return tableMediciStruttura
    End Get
  End Property

  ''' <summary>
  ''' Colonne di Appuntamenti lette dalla scheduler (mappature di frmAgenda); ID è l'identità del database.
  ''' </summary>
  Public Class AppuntamentiDataTable
    Inherits DataTable

    Public Sub New()
      MyBase.New("Appuntamenti")
      ' ID is the table's only key; the other columns carry no constraints, so null values are
      ' accepted in memory.
      Dim colId As DataColumn = Columns.Add("ID", GetType(Integer))
      colId.AutoIncrement = True
      ' Rows added in memory get IDs -1, -2, -3, … and so never collide with the positive
      ' identities read from the database. After Update, the INSERT returns the real ID and the
      ' adapter writes it back into the row.
      colId.AutoIncrementSeed = -1
      colId.AutoIncrementStep = -1
      Columns.Add("UserId", GetType(Integer))
      Columns.Add("Status", GetType(Integer))
      Columns.Add("Soggetto", GetType(String))
      Columns.Add("Descrizione", GetType(String))
      Columns.Add("Label", GetType(Integer))
      Columns.Add("StartTime", GetType(DateTime))
      Columns.Add("EndTime", GetType(DateTime))
      Columns.Add("Location", GetType(String))
      Columns.Add("AllDay", GetType(Boolean))
      Columns.Add("EventType", GetType(Integer))
      Columns.Add("RecurrenceInfo", GetType(String))
      Columns.Add("ReminderInfo", GetType(String))
      Columns.Add("ContactInfo", GetType(String))
      Columns.Add("IdPaziente", GetType(Integer))
      ' With a primary key, a Fill that does not clear the table first refreshes rows that have
      ' the same ID instead of duplicating them.
      PrimaryKey = {colId}
    End Sub
  End Class

  Public Class MediciStrutturaDataTable
    Inherits DataTable

    Public Sub New()
      MyBase.New("MediciStruttura")
      ' Columns.Add returns the new column, so idMedico is added and made the key in a single
      ' step; two rows with the same idMedico cannot coexist.
      PrimaryKey = {Columns.Add("idMedico", GetType(Integer))}
      Columns.Add("idStruttura", GetType(Integer))
      Columns.Add("Nominativo", GetType(String))
      Columns.Add("Obsoleto", GetType(Boolean))
    End Sub
  End Class

End Class

Namespace AppDBDataSetTableAdapters

  ''' <summary>
  ''' Legge e scrive gli appuntamenti; la connessione si apre ad ogni chiamata con Privato.GetConnectionString.
  ''' </summary>
  <System.ComponentModel.DesignerCategory("code")>
  Public Class AppuntamentiTableAdapter
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' The list excludes ID, which is an identity column. It is shared by the SELECT and the
    ''' INSERT, so its order must stay the same as the order of the parameters in VALUES.
    ''' </summary>
    Private Const Campi As String = "[UserId], [Status], [Soggetto], [Descrizione], [Label], [StartTime], [EndTime], [Location], [AllDay], [EventType], [RecurrenceInfo], [ReminderInfo], [ContactInfo], [IdPaziente]"

    Public Property ClearBeforeFill As Boolean = True

    Public Function Fill(ByVal dataTable As AppDBDataSet.AppuntamentiDataTable) As Integer
      ' When False, rows already present are kept and merged through the primary key with those
      ' that are read.
      If ClearBeforeFill Then dataTable.Clear()
      ' Given a connection string, the adapter opens and closes its own connection for this single
      ' Fill.
      Using adapter As New SqlDataAdapter("SELECT [ID], " & Campi & " FROM [Appuntamenti]", Privato.GetConnectionString())
        Return adapter.Fill(dataTable)
      End Using
    End Function

    ''' <summary>
    ''' Scrive nel database le righe aggiunte, modificate e cancellate; le righe nuove ricevono l'ID assegnato
    ''' dal database.
    ''' </summary>
    Public Function Update(ByVal dataTable As AppDBDataSet.AppuntamentiDataTable) As Integer
      ' cn is not opened here: adapter.Update opens it for the duration of the call and closes it
      ' again afterwards.
      Using cn As New SqlConnection(Privato.GetConnectionString()), adapter As New SqlDataAdapter
        ' The SCOPE_IDENTITY result is aliased as ID so that it maps onto the row's ID column and
        ' replaces the negative temporary value.
        adapter.InsertCommand = New SqlCommand("INSERT INTO [Appuntamenti] (" & Campi & ") VALUES (@UserId, @Status, @Soggetto, @Descrizione, @Label, @StartTime, @EndTime, @Location, @AllDay, @EventType, @RecurrenceInfo, @ReminderInfo, @ContactInfo, @IdPaziente); SELECT SCOPE_IDENTITY() AS ID", cn)
        AggiungiParametri(adapter.InsertCommand)
        adapter.UpdateCommand = New SqlCommand("UPDATE [Appuntamenti] SET [UserId] = @UserId, [Status] = @Status, [Soggetto] = @Soggetto, [Descrizione] = @Descrizione, [Label] = @Label, [StartTime] = @StartTime, [EndTime] = @EndTime, [Location] = @Location, [AllDay] = @AllDay, [EventType] = @EventType, [RecurrenceInfo] = @RecurrenceInfo, [ReminderInfo] = @ReminderInfo, [ContactInfo] = @ContactInfo, [IdPaziente] = @IdPaziente WHERE [ID] = @Original_ID", cn)
        AggiungiParametri(adapter.UpdateCommand)
        ' The Original version is used because it is the ID the database knows. For deleted rows
        ' it is the only readable version.
        adapter.UpdateCommand.Parameters.Add("@Original_ID", SqlDbType.Int, 0, "ID").SourceVersion = DataRowVersion.Original
        adapter.DeleteCommand = New SqlCommand("DELETE FROM [Appuntamenti] WHERE [ID] = @Original_ID", cn)
        adapter.DeleteCommand.Parameters.Add("@Original_ID", SqlDbType.Int, 0, "ID").SourceVersion = DataRowVersion.Original
        ' Only rows that are added, modified or deleted are sent; the returned value is the number
        ' of rows written. An UPDATE or DELETE that touches no row raises DBConcurrencyException.
        Return adapter.Update(dataTable)
      End Using
    End Function

    ''' <summary>
    ''' Each parameter takes its value from the row column of the same name; it is used by both
    ''' INSERT and UPDATE.
    ''' </summary>
    Private Shared Sub AggiungiParametri(ByVal cmd As SqlCommand)
      cmd.Parameters.Add("@UserId", SqlDbType.Int, 0, "UserId")
      cmd.Parameters.Add("@Status", SqlDbType.Int, 0, "Status")
      ' Soggetto and Location are sent with at most 50 characters; for text columns with size 0
      ' the size follows the value.
      cmd.Parameters.Add("@Soggetto", SqlDbType.NVarChar, 50, "Soggetto")
      cmd.Parameters.Add("@Descrizione", SqlDbType.NVarChar, 0, "Descrizione")
      cmd.Parameters.Add("@Label", SqlDbType.Int, 0, "Label")
      cmd.Parameters.Add("@StartTime", SqlDbType.DateTime, 0, "StartTime")
      cmd.Parameters.Add("@EndTime", SqlDbType.DateTime, 0, "EndTime")
      cmd.Parameters.Add("@Location", SqlDbType.NVarChar, 50, "Location")
      cmd.Parameters.Add("@AllDay", SqlDbType.Bit, 0, "AllDay")
      cmd.Parameters.Add("@EventType", SqlDbType.Int, 0, "EventType")
      cmd.Parameters.Add("@RecurrenceInfo", SqlDbType.NVarChar, 0, "RecurrenceInfo")
      cmd.Parameters.Add("@ReminderInfo", SqlDbType.NVarChar, 0, "ReminderInfo")
      cmd.Parameters.Add("@ContactInfo", SqlDbType.NVarChar, 0, "ContactInfo")
      cmd.Parameters.Add("@IdPaziente", SqlDbType.Int, 0, "IdPaziente")
    End Sub

  End Class

  ''' <summary>
  ''' Legge i medici della struttura corrente (Privato.IdStruttura; 0 = tutte le strutture).
  ''' </summary>
  <System.ComponentModel.DesignerCategory("code")>
  Public Class MediciStrutturaTableAdapter
    Inherits System.ComponentModel.Component

    Public Property ClearBeforeFill As Boolean = True

    Public Function Fill(ByVal dataTable As AppDBDataSet.MediciStrutturaDataTable, ByVal idStruttura As Integer) As Integer
      If ClearBeforeFill Then dataTable.Clear()
      ' When idStruttura is 0 the first condition is true for every row and all doctors are read;
      ' for example, 3 returns only the doctors of structure 3.
      Using adapter As New SqlDataAdapter("SELECT [idMedico], [idStruttura], [Nominativo], [Obsoleto] FROM [MediciStruttura] WHERE @idStruttura = 0 OR [idStruttura] = @idStruttura", Privato.GetConnectionString())
        adapter.SelectCommand.Parameters.AddWithValue("@idStruttura", idStruttura)
        Return adapter.Fill(dataTable)
      End Using
    End Function

  End Class

End Namespace
