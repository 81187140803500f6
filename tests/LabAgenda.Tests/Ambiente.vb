Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Stand-in SQL Server avviato su una porta libera con il database dbGesLab e le tabelle dell'agenda
''' (stesso testo DDL di XfrmCreaDb); GesLab.Ini accanto al programma punta a questo server.
''' </summary>
Public Class Ambiente
  Implements IDisposable

  ''' <summary>
  ''' The server process launched in the constructor and stopped in Dispose.
  ''' </summary>
  Private ReadOnly server As Process
  ''' <summary>
  ''' A unique temporary folder per fixture for server data and saved layouts, deleted in Dispose.
  ''' </summary>
  Private ReadOnly cartellaDati As String = Path.Combine(Path.GetTempPath(), "agenda_" & Guid.NewGuid.ToString("N"))
  Public ReadOnly Porta As Integer
  ''' <summary>
  ''' The program reads its connection settings from this file next to the executable.
  ''' </summary>
  Private ReadOnly FileIni As String = Path.Combine(Application.StartupPath, "GesLab.Ini")
  ''' <summary>
  ''' The exact text written to FileIni. Dispose compares the file against it, so it depends only on
  ''' the port.
  ''' </summary>
  Private ReadOnly Property Ini As String
    Get
      Return $"SERVER=127.0.0.1,{Porta}{vbCrLf}USER=sa{vbCrLf}"
    End Get
  End Property

  ''' <summary>
  ''' Binding port 0 lets the OS choose a free port, which is released again before the server
  ''' process binds it.
  ''' </summary>
  Public Sub New()
    Dim l As New TcpListener(IPAddress.Loopback, 0)
    l.Start()
    Porta = CType(l.LocalEndpoint, IPEndPoint).Port
    l.Stop()
    Directory.CreateDirectory(cartellaDati)
    ' Five levels above the test assembly folder is taken as the root that holds the server
    ' project build.
    Dim radice As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Ambiente).Assembly.Location), "..", "..", "..", "..", ".."))
    Dim dll As String = Path.Combine(radice, "stubs", "SqlServer", "bin", "Release", "net10.0", "SqlServerStub.dll")
    server = Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --port {Porta} --data ""{cartellaDati}""") With {.UseShellExecute = False})
    Dim inizio As Date = Now
    ' Tries a TCP connection every 200 ms until the server accepts. After 30 seconds the
    ' SocketException is rethrown.
    Do
      Try
        Using c As New TcpClient("127.0.0.1", Porta)
        End Using
        Exit Do
      Catch ex As SocketException
        If (Now - inizio).TotalSeconds > 30 Then Throw
        Threading.Thread.Sleep(200)
      End Try
    Loop
    ' The ini must be written and read before any Privato.GetConnectionString call, including the
    ' table creation below.
    File.WriteAllText(FileIni, Ini)
    Privato.Leggi_File_Ini()
    ' A trailing separator is added because callers append file names directly.
    Privato.PercorsoLayout = Path.Combine(cartellaDati, "Layout") & Path.DirectorySeparatorChar
    Directory.CreateDirectory(Privato.PercorsoLayout)
    ' The database is created through master with explicit credentials, since dbGesLab does not
    ' exist yet. Esegui then uses the program's own connection string.
    Using cn As New SqlConnection($"Data Source=127.0.0.1,{Porta};Initial Catalog=master;User ID=sa;Password=x")
      cn.Open()
      Call New SqlCommand("CREATE DATABASE [dbGesLab]", cn).ExecuteNonQuery()
    End Using
    For Each ddl As String In Tabelle
      Esegui(ddl)
    Next
  End Sub

  ' CREATE TABLE di Pazienti, Proprietari, MediciStruttura e Appuntamenti come in XfrmCreaDb
  Private Shared ReadOnly Tabelle() As String = {
    "CREATE TABLE [dbo].[Pazienti]([idPaziente] [int] IDENTITY(1,1) NOT NULL,[Nominativo] [nvarchar](100) NULL,[Indirizzo] [nvarchar](100) NULL,[Cap] [nvarchar](5) NULL,[Localita] [nvarchar](50) NULL,[Provincia] [nvarchar](2) NULL,[CFPaziente] [nvarchar](16) NULL,[Telefono] [nvarchar](20) NULL,[DataNascita] [datetime] NULL,[DocumentoIdentita] [nvarchar](30) NULL,[Note] [varchar](max) NULL,[Obsoleto] [bit] NULL) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]",
    "CREATE TABLE [dbo].[Proprietari]([idProprietario] [int] IDENTITY(1,1) NOT NULL,[Codice] [nvarchar](10) NULL,[RagioneSociale] [nvarchar](100) NULL,[Indirizzo] [nvarchar](70) NULL,[Cap] [nvarchar](5) NULL,[Localita] [nvarchar](50) NULL,[Pr] [nvarchar](2) NULL,[PIva] [nvarchar](11) NULL,[CFProprietario] [nvarchar](16) NULL,[NomeTitolare] [nvarchar](100) NULL,[CFTitolare] [nvarchar](16) NULL,[CodiceRegione] [nvarchar](3) NULL,[CodiceAsl] [nvarchar](3) NULL,[CodiceSSA] [nvarchar](6) NULL,[UserAccesso] [nvarchar](15) NULL,[PasswordAccesso] [nvarchar](15) NULL,[PincodeAccesso] [nvarchar](15) NULL,[TipoProprietario] [int] NULL,[Obsoleto] [bit] NULL,[CodiceVecchioProgramma] [int] NULL,[ProgressivoFileC] [int] NULL,[ProgressivoFileCaComm] [int] NULL,[Distretto] [nvarchar](5) NULL,[ImportoTicket] [decimal](10, 2) NULL,[ImportoQuotaFissa] [decimal](10, 2) NULL,[QuotaTettoCalcoloQuotaFissa] [decimal](10, 2) NULL,[AddebitoBollo] [bit] NULL,[CodicePresidio] [nvarchar](6) NULL,[CodiceBrancaTettiSpesa] [nvarchar](4) NULL,[CodiceVisitaBrancaCaComm] [nvarchar](2) NULL,[CodBranca] [nvarchar](3) NULL,[DescRicevuta1] [nvarchar](120) NULL,[DescRicevuta2] [nvarchar](120) NULL,[DescRicevuta3] [nvarchar](120) NULL) ON [PRIMARY];",
    "CREATE TABLE [dbo].[MediciStruttura]([idMedico] [int] IDENTITY(1,1) NOT NULL,[idStruttura] [int] NULL,[Nominativo] [nvarchar](100) NULL,[Obsoleto] [bit] NULL) ON [PRIMARY];",
    "CREATE TABLE [dbo].[Appuntamenti]([ID] [Int] IDENTITY(1, 1) Not NULL,[UserId] [Int] NULL,[Status] [Int] NULL,[Soggetto] [nvarchar](50) NULL,[Descrizione] [ntext] NULL,[Label] [Int] NULL,[StartTime] [datetime2](7) NULL,[EndTime] [datetime2](7) NULL,[Location] [nvarchar](50) NULL,[AllDay] [bit] NULL,[EventType] [Int] NULL,[RecurrenceInfo] [ntext] NULL,[ReminderInfo] [ntext] NULL,[Price] [money] NULL,[ContactInfo] [ntext] NULL,[PercentComplete] [Int] NULL,[AppIDs] [nvarchar](max) NULL,[IdPaziente] [Int] NULL,[CodiceAccesso] [nvarchar](15) NULL,PRIMARY KEY CLUSTERED ([ID] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"}

  Public Sub Esegui(ByVal sql As String, ParamArray valori() As Object)
    Using cn As New SqlConnection(Privato.GetConnectionString()), cmd As New SqlCommand(sql, cn)
      For i As Integer = 0 To valori.Length - 1
        cmd.Parameters.AddWithValue("@p" & i, valori(i))
      Next
      cn.Open()
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Uses the same positional binding as Esegui. Fill opens and closes the connection itself and
  ''' may return no rows.
  ''' </summary>
  Public Function Leggi(ByVal sql As String, ParamArray valori() As Object) As DataTable
    Dim dt As New DataTable
    Using adapter As New SqlDataAdapter(sql, Privato.GetConnectionString())
      For i As Integer = 0 To valori.Length - 1
        adapter.SelectCommand.Parameters.AddWithValue("@p" & i, valori(i))
      Next
      adapter.Fill(dt)
    End Using
    Return dt
  End Function

  ''' <summary>Svuota le tabelle e inserisce due strutture, tre medici e tre appuntamenti.</summary>
  Public Sub DatiDiProva()
    ' Rows are deleted and the tables kept, so IDENTITY counters keep growing and callers fetch
    ' ids by name.
    For Each t As String In {"Appuntamenti", "MediciStruttura", "Proprietari", "Pazienti"}
      Esegui("DELETE FROM " & t)
    Next
    Esegui("INSERT INTO Pazienti (Nominativo, CFPaziente, Obsoleto) VALUES ('ESPOSITO CIRO', 'SPSCRI80A01F839V', 0)")
    Esegui("INSERT INTO Proprietari (Codice, RagioneSociale, Localita) VALUES ('L1', 'Laboratorio Uno', 'Napoli'), ('L2', 'Laboratorio Due', 'Salerno')")
    ' The structure ids are read after insertion to link the medici: BIANCHI ANNA and ROSSI MARIO
    ' to Laboratorio Uno, and VERDI LUCA to Laboratorio Due.
    Dim id1 As Integer = IdStruttura("Laboratorio Uno"), id2 As Integer = IdStruttura("Laboratorio Due")
    Esegui("INSERT INTO MediciStruttura (idStruttura, Nominativo, Obsoleto) VALUES (@p0, 'BIANCHI ANNA', 0), (@p0, 'ROSSI MARIO', 0), (@p1, 'VERDI LUCA', 0)", id1, id2)
    ' UserId holds the medico id. ESPOSITO CIRO (BIANCHI) and RUSSO ANNA (ROSSI) are both today
    ' from 09:00 to 09:30, and ROMANO PIA (ROSSI) is tomorrow from 10:00 to 10:30.
    Esegui("INSERT INTO Appuntamenti (UserId, Soggetto, StartTime, EndTime, Label, Status, AllDay, EventType) VALUES (@p0, 'ESPOSITO CIRO', @p2, @p3, 0, 0, 0, 0), (@p1, 'RUSSO ANNA', @p2, @p3, 0, 0, 0, 0), (@p1, 'ROMANO PIA', @p4, @p5, 0, 0, 0, 0)",
           IdMedico("BIANCHI ANNA"), IdMedico("ROSSI MARIO"), Today.AddHours(9), Today.AddHours(9.5), Today.AddDays(1).AddHours(10), Today.AddDays(1).AddHours(10.5))
  End Sub

  ''' <summary>
  ''' Rows(0) throws when no structure has that name; if several match, the first returned row is
  ''' used.
  ''' </summary>
  Public Function IdStruttura(ByVal nome As String) As Integer
    Return CInt(Leggi("SELECT idProprietario FROM Proprietari WHERE RagioneSociale = @p0", nome).Rows(0)(0))
  End Function

  Public Function IdMedico(ByVal nome As String) As Integer
    Return CInt(Leggi("SELECT idMedico FROM MediciStruttura WHERE Nominativo = @p0", nome).Rows(0)(0))
  End Function

  ''' <summary>
  ''' Runs once, after all tests of the collection.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    ' il file accanto al programma si toglie solo se è ancora quello scritto qui
    If File.Exists(FileIni) AndAlso File.ReadAllText(FileIni) = Ini Then File.Delete(FileIni)
    ' Removes any parameters file that a test left behind.
    File.Delete(Path.Combine(Application.StartupPath, Privato.NomeFileParametri))
    ' Kills the server only if it is still running, then waits up to 5 seconds so the data folder
    ' is freed. An IOException from files still in use is ignored.
    If Not server.HasExited Then server.Kill()
    server.WaitForExit(5000)
    Try
      Directory.Delete(cartellaDati, True)
    Catch ex As IOException
    End Try
  End Sub

End Class

''' <summary>
''' xUnit shares one Ambiente across every class marked Collection("Agenda"). Together with the
''' assembly attribute that turns off parallel runs, the tests use the single server one after
''' another.
''' </summary>
<CollectionDefinition("Agenda")>
Public Class AgendaCollection
  Implements ICollectionFixture(Of Ambiente)
End Class

''' <summary>
''' Risposte ai dialoghi modali: un timer della stessa finestra attende che il dialogo sia aperto e poi
''' preme i suoi pulsanti.
''' </summary>
Public Module Dialoghi

  ''' <summary>
  ''' The typed form of the general overload below.
  ''' </summary>
  Public Sub QuandoAperto(Of T As Form)(ByVal azione As Action(Of T))
    QuandoAperto(Function(f) TypeOf f Is T, Sub(f) azione(DirectCast(f, T)))
  End Sub

  ' i messaggi (MessageBox di Mono, un solo pulsante OK): si annota il testo e si preme OK
  Public Sub QuandoMessaggio(ByVal testi As List(Of String))
    ' The message box is matched by the name of its type. Its private fields msgbox_text and
    ' buttons are read by reflection, and the first non-null button is clicked.
    QuandoAperto(Function(f) f.GetType.Name = "MessageBoxForm",
                 Sub(f)
                   Dim campo = Function(nome As String) f.GetType.GetField(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   testi.Add(CStr(campo("msgbox_text")))
                   CType(campo("buttons"), Button()).First(Function(b) b IsNot Nothing).PerformClick()
                 End Sub)
  End Sub

  ''' <summary>
  ''' Must be called before the action that opens the dialog. A WinForms Timer ticks on the UI
  ''' thread, and a modal dialog's loop keeps pumping ticks while ShowDialog blocks. Every 100 ms
  ''' the timer looks for a visible open form matching trova. On the first match it stops and
  ''' disposes itself before running azione, so each registration handles one form and nested
  ''' dialogs need their own.
  ''' </summary>
  Public Sub QuandoAperto(ByVal trova As Func(Of Form, Boolean), ByVal azione As Action(Of Form))
    Dim timer As New Timer With {.Interval = 100}
    AddHandler timer.Tick, Sub()
                             Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso trova(x))
                             If f Is Nothing Then Exit Sub
                             timer.Stop()
                             timer.Dispose()
                             azione(f)
                           End Sub
    timer.Start()
  End Sub

  ' preme la voce del ribbon come l'utente: il pulsante della barra che la mostra
  Public Sub Premi(ByVal ribbon As Control, ByVal voce As DevExpress.XtraBars.BarItem)
    ' Collects every ToolStrip inside the ribbon and clicks the first item whose text equals the
    ' bar item's caption. First throws if no such item is shown.
    Dim tutte As New List(Of ToolStrip)
    Dim cerca As Action(Of Control) = Sub(c)
                                        If TypeOf c Is ToolStrip Then tutte.Add(CType(c, ToolStrip))
                                        For Each figlio As Control In c.Controls
                                          cerca(figlio)
                                        Next
                                      End Sub
    cerca(ribbon)
    tutte.SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)).First(Function(i) i.Text = voce.Caption).PerformClick()
  End Sub

  ''' <summary>
  ''' Pumps messages for ms milliseconds so pending handlers and timers run, with short sleeps
  ''' between DoEvents calls.
  ''' </summary>
  Public Sub Attendi(Optional ByVal ms As Integer = 200)
    Dim fine As Date = Now.AddMilliseconds(ms)
    Do While Now < fine
      Application.DoEvents()
      Threading.Thread.Sleep(10)
    Loop
  End Sub

End Module
