Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports GesLab.Net

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gli stand-in di stubs/ che i test avviano (dotnet sulla dll della build Release) su una porta libera;
''' Avvia attende che la porta data risponda (30 s).
''' </summary>
Public Module StandIn
  ''' <summary>
  ''' Port 0 makes the system pick a free loopback port; it is read from the bound endpoint and the
  ''' listener is then released.
  ''' </summary>
  Public Function PortaLibera() As Integer
    Dim l As New TcpListener(IPAddress.Loopback, 0)
    l.Start()
    PortaLibera = CType(l.LocalEndpoint, IPEndPoint).Port
    l.Stop()
  End Function

  Public Function Avvia(cartella As String, dll As String, argomenti As String, porta As Integer) As Process
    ' Climbs from the test assembly's folder up to the folder holding GesLab.sln, which is the
    ' base for the stubs path.
    Dim radice As String = Path.GetDirectoryName(GetType(ServerSql).Assembly.Location)
    Do Until File.Exists(Path.Combine(radice, "GesLab.sln"))
      radice = Path.GetDirectoryName(radice)
    Loop
    Dim percorso As String = Path.Combine(radice, "stubs", cartella, "bin", "Release", "net10.0", dll)
    ' Runs the built dll through the dotnet host, with the path quoted so spaces survive; with no
    ' shell, the returned Process is the dotnet process itself.
    Dim server As Process = Process.Start(New ProcessStartInfo("dotnet", $"""{percorso}"" {argomenti}") With {.UseShellExecute = False})
    Dim inizio As Date = Now
    ' Tries a TCP connection every 200 ms; the first one that succeeds means the server is
    ' listening. After 30 s the process is killed and the last SocketException is rethrown.
    Do
      Try
        Using c As New TcpClient("127.0.0.1", porta)
        End Using
        Return server
      Catch ex As SocketException
        If (Now - inizio).TotalSeconds > 30 Then server.Kill() : Throw
        Thread.Sleep(200)
      End Try
    Loop
  End Function
End Module

''' <summary>
''' Stand-in SQL Server vuoto su una porta libera; GesLab.Ini accanto al programma (Application.StartupPath)
''' punta a questo server. Alla fine il server si ferma e GesLab.Ini torna com'era.
''' </summary>
Public Class ServerSql
  Implements IDisposable

  Private ReadOnly server As Process
  ''' <summary>
  ''' Folder for this instance's data, handed to the server with --data and removed in Dispose.
  ''' </summary>
  Private ReadOnly cartellaDati As String = Path.Combine(Path.GetTempPath(), "geslab_" & Guid.NewGuid.ToString("N"))
  Private ReadOnly fileIni As String = Path.Combine(Application.StartupPath, "GesLab.Ini")
  ''' <summary>
  ''' Dispose deletes this file named after the machine.
  ''' </summary>
  Private ReadOnly fileStanza As String = Path.Combine(Application.StartupPath, Environment.MachineName & "_Stanza.Ini")
  Private ReadOnly iniPrecedente As String
  Public ReadOnly Porta As Integer

  Public Sub New()
    Porta = StandIn.PortaLibera()
    Directory.CreateDirectory(cartellaDati)
    ' The server is running and reachable before GesLab.Ini is pointed at its port.
    server = StandIn.Avvia("SqlServer", "SqlServerStub.dll", $"--port {Porta} --data ""{cartellaDati}""", Porta)
    ' The old contents are kept so Dispose can write them back; Nothing means there was no file,
    ' and Dispose deletes it.
    If File.Exists(fileIni) Then iniPrecedente = File.ReadAllText(fileIni)
    File.WriteAllText(fileIni, $"Server=127.0.0.1,{Porta}{vbCrLf}User=sa{vbCrLf}")
  End Sub

  Public ReadOnly Property FileGesLabIni As String
    Get
      Return fileIni
    End Get
  End Property

  Public Function Leggi(ByVal sql As String, ParamArray valori() As Object) As DataTable
    Dim dt As New DataTable
    ' Values are bound as @p0, @p1… by their position in valori, so the SQL has to use those
    ' names.
    Using adapter As New SqlDataAdapter(sql, $"Data Source=127.0.0.1,{Porta};Initial Catalog=dbGesLab;User ID=sa;Password=x")
      For i As Integer = 0 To valori.Length - 1
        adapter.SelectCommand.Parameters.AddWithValue("@p" & i, valori(i))
      Next
      adapter.Fill(dt)
    End Using
    Return dt
  End Function

  Public Sub Esegui(ByVal sql As String, ParamArray valori() As Object)
    Using cn As New SqlConnection($"Data Source=127.0.0.1,{Porta};Initial Catalog=dbGesLab;User ID=sa;Password=x"), cmd As New SqlCommand(sql, cn)
      For i As Integer = 0 To valori.Length - 1
        cmd.Parameters.AddWithValue("@p" & i, valori(i))
      Next
      cn.Open()
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Try
      ' Kill on a process that has already exited raises InvalidOperationException; it is
      ' swallowed so the ini file is still restored.
      server.Kill()
      server.WaitForExit(5000)
    Catch ex As InvalidOperationException
    End Try
    If iniPrecedente Is Nothing Then File.Delete(fileIni) Else File.WriteAllText(fileIni, iniPrecedente)
    File.Delete(fileStanza)
    Try
      ' A failure to delete the data folder does not fail the test.
      Directory.Delete(cartellaDati, True)
    Catch ex As IOException
    End Try
  End Sub
End Class

''' <summary>
''' Avvia la procedura come My.Application (frmInizio su un thread STA con il suo ciclo di messaggi) e
''' risponde alle finestre che si aprono: accesso con le credenziali date (poi Esci), nuova password,
''' struttura (Esci, o SceltaStruttura), messaggi (primo pulsante, testo registrato). Mostrata la finestra principale
''' esegue l'azione del test e la chiude.
''' </summary>
Public Class Avvio
  ''' <summary>
  ''' Each entry is a user/password pair used for one login window; once the queue is empty, the
  ''' login is cancelled.
  ''' </summary>
  Public ReadOnly Credenziali As New Queue(Of String())
  Public NuovaPassword As String = ""
  ''' <summary>
  ''' By default, the structure window is left through its exit button.
  ''' </summary>
  Public SceltaStruttura As Action(Of frmSelezionaStruttura) = Sub(s) s.btnEsci.PerformClick()
  Public AzionePrincipale As Action(Of frmInizio)
  Public ReadOnly Finestre As New List(Of String)
  Public ReadOnly Messaggi As New List(Of String)
  Public PrincipaleMostrata As Boolean
  Public UtenteInStato As String = ""
  ''' <summary>
  ''' Forms already answered, so each appearance of a form gets one answer.
  ''' </summary>
  Private ReadOnly gestite As New HashSet(Of Form)
  Private principale As frmInizio
  Private errore As Exception

  Public Sub New(ParamArray credenziali()() As String)
    For Each c As String() In credenziali
      Me.Credenziali.Enqueue(c)
    Next
  End Sub

  Public Function Esegui() As Avvio
    ' WinForms needs an STA thread with its own message loop; the timer is created on that thread,
    ' so Rispondi runs inside that loop.
    Dim t As New Thread(
      Sub()
        Try
          Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
          AddHandler timer.Tick, AddressOf Rispondi
          timer.Start()
          principale = New frmInizio
          AddHandler principale.Shown, Sub() PrincipaleMostrata = True
          Application.Run(principale)
          timer.Dispose()
        Catch ex As Exception
          errore = ex
        End Try
      End Sub)
    t.SetApartmentState(ApartmentState.STA)
    t.IsBackground = True
    t.Start()
    ' After 3 minutes the UI thread is asked to leave its loop, gets 20 s to do so, and the test
    ' fails with the list of windows seen.
    If Not t.Join(TimeSpan.FromMinutes(3)) Then
      principale.BeginInvoke(New MethodInvoker(AddressOf Application.ExitThread))
      t.Join(TimeSpan.FromSeconds(20))
      Assert.True(False, "la procedura non si è chiusa; finestre: " & String.Join(", ", Finestre))
    End If
    ' An exception recorded on the UI thread is rethrown here, wrapped.
    If errore IsNot Nothing Then Throw New Exception("errore nella procedura", errore)
    Return Me
  End Function

  ''' <summary>Preme il pulsante della barra multifunzione che ha il testo dato.</summary>
  Public Shared Sub PremiPulsante(ByVal contenitore As Control, ByVal testo As String)
    ' Searches the control tree depth first, checking each ToolStrip's items for an exact text
    ' match.
    For Each c As Control In contenitore.Controls
      Dim barra = TryCast(c, ToolStrip)
      Dim pulsante = If(barra Is Nothing, Nothing, barra.Items.Cast(Of ToolStripItem)().FirstOrDefault(Function(i) i.Text = testo))
      If pulsante IsNot Nothing Then pulsante.PerformClick() : Exit Sub
      PremiPulsante(c, testo)
    Next
  End Sub

  Private Sub Rispondi(sender As Object, e As EventArgs)
    Try
      RispondiAlleFinestre()
    Catch ex As Exception
      errore = ex
      ' Any failure ends the message loop, so Esegui returns and rethrows it.
      Application.ExitThread()
    End Try
  End Sub

  Private Sub RispondiAlleFinestre()
    ' una finestra nascosta (chiusa o tra due ShowDialog) torna da gestire quando riappare
    gestite.RemoveWhere(Function(x) x.IsDisposed OrElse Not x.Visible)
    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
      If Not f.Visible OrElse gestite.Contains(f) Then Continue For
      If f Is principale Then
        ' The main window is answered only after Shown and while no other visible form is open, so
        ' the action runs after login and dialogs are done.
        If Not PrincipaleMostrata OrElse Application.OpenForms.Cast(Of Form).Any(Function(x) x IsNot principale AndAlso x.Visible) Then Continue For
        gestite.Add(f)
        ' The status bar text is saved before the action runs.
        UtenteInStato = principale.stsUtente.Text
        ' fuori dal Tick, perché i messaggi aperti dall'azione ricevano a loro volta risposta
        principale.BeginInvoke(New MethodInvoker(
          Sub()
            Try
              If AzionePrincipale IsNot Nothing Then AzionePrincipale(principale)
            Catch ex As Exception
              errore = ex
            End Try
            principale.Close()
          End Sub))
        Continue For
      End If
      gestite.Add(f)
      Finestre.Add(f.GetType().Name)
      ' Select Case True runs only the first case that matches.
      Select Case True
        Case TypeOf f Is frmLogin
          Dim login As frmLogin = CType(f, frmLogin)
          If Credenziali.Count = 0 Then
            login.btnAnnulla.PerformClick()
          Else
            Dim c As String() = Credenziali.Dequeue()
            login.txtUtente.Text = c(0)
            login.txtPassword.Text = c(1)
            login.btnOk.PerformClick()
          End If
        Case TypeOf f Is XfrmNewPassword
          Dim nuova As XfrmNewPassword = CType(f, XfrmNewPassword)
          nuova.txtNewPwd.Text = NuovaPassword
          nuova.txtNewPwd2.Text = NuovaPassword
          ' The click is queued rather than made inside the Tick.
          nuova.BeginInvoke(New MethodInvoker(AddressOf nuova.btnSalva.PerformClick))
        Case TypeOf f Is frmSelezionaStruttura
          SceltaStruttura(CType(f, frmSelezionaStruttura))
        Case f.GetType().Name = "MessageBoxForm"
          ' The message text is read by reflection from msgbox_text; without that field, the
          ' window title is used instead.
          Dim testo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
          Messaggi.Add(If(testo Is Nothing, f.Text, CStr(testo.GetValue(f))))
          ' Clicks the leftmost button.
          f.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First().PerformClick()
      End Select
    Next
  End Sub
End Class
