Imports System.IO
Imports System.Threading
Imports GesLab.Net

''' <summary>
''' Il gestore posta frmEmail avviato come la procedura con i suoi tre argomenti (operatore, utente, database):
''' ConfEmail.Ini accanto al programma punta SMTP= a 127.0.0.1, dove lo stand-in dei servizi ascolta sulla porta 25
''' del codice; il file del destinatario sta in Temp\ della cartella corrente.
''' </summary>
Public Class EmailTests

  <Fact>
  Public Sub Email_InviaConAllegato_ArrivaAlServerSmtp()
    ' Each run gets its own folder under the system temp path, named with a fresh GUID, so runs
    ' never share files. The Temp subfolder is created first because the recipient file is written
    ' into it.
    Dim dati As String = Path.Combine(Path.GetTempPath(), "posta_" & Guid.NewGuid.ToString("N"))
    Directory.CreateDirectory(Path.Combine(dati, "Temp"))
    ' The services process is told to write into the data folder and to take SMTP on port 25; 25
    ' is also passed as the last argument of StandIn.Avvia. Whatever mail it receives is read back
    ' later from the mail subfolder of this same folder.
    Dim server As Process = StandIn.Avvia("Services", "ServicesStub.dll", $"--port {StandIn.PortaLibera()} --data ""{dati}"" --smtp 25", 25)
    ' The configuration goes next to the program, not into the data folder, so Finally has to
    ' delete it separately.
    Dim conf As String = Path.Combine(Application.StartupPath, "ConfEmail.Ini")
    ' The working directory is saved because the mail form reads Temp\ relative to it, and Finally
    ' puts it back.
    Dim cartella As String = Environment.CurrentDirectory
    Dim messaggi As New List(Of String)
    Try
      File.WriteAllText(conf, $"NOME=Laboratorio{vbCrLf}EMAIL=laboratorio@geslab.local{vbCrLf}SMTP=127.0.0.1{vbCrLf}")
      Dim allegato As String = Path.Combine(dati, "referto.txt")
      File.WriteAllText(allegato, "referto di prova")
      ' The file name starts with 7, the first argument later passed to Main. ATTACH holds the
      ' full path of the attachment written just above.
      File.WriteAllText(Path.Combine(dati, "Temp", "7_FileEmail.txt"),
                        $"EMAILDESTINATARIO=mario.rossi@example.it{vbCrLf}NOMEDESTINATARIO=Mario Rossi{vbCrLf}OGGETTO=Referto{vbCrLf}ATTACH={allegato}{vbCrLf}")
      ' The directory is switched only after every file is written, so the relative Temp path
      ' resolves inside the data folder.
      Environment.CurrentDirectory = dati

      ' premuto is shared across timer ticks, so Send is pressed only once. Every tick runs on the
      ' same thread as the form.
      Dim premuto As Boolean
      ' The application runs on its own STA thread, which Windows Forms needs. The test thread
      ' only waits on Join.
      Dim t As New Thread(
        Sub()
          ' A Windows Forms timer created on this thread ticks inside the message loop that Main
          ' starts. Its handler can therefore reach the forms directly, every 200 ms.
          Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
          AddHandler timer.Tick,
            Sub()
              ' ToList copies OpenForms first, because pressing a button can close a form while
              ' the loop is running.
              For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not f.Visible Then Continue For
                If TypeOf f Is frmEmail AndAlso Not premuto Then
                  premuto = True
                  Dim email As frmEmail = CType(f, frmEmail)
                  ' BeginInvoke posts the click instead of running it inside the tick. The send,
                  ' and any message box it raises, run after this handler returns.
                  email.BeginInvoke(New MethodInvoker(AddressOf email.SendMessage.PerformClick))
                ElseIf f.GetType().Name = "MessageBoxForm" Then
                  ' The text of the message box is read from its non-public msgbox_text field
                  ' through reflection. The collected texts also go into the failure message of
                  ' the Join assertion.
                  Dim testo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                  messaggi.Add(CStr(testo.GetValue(f)))
                  ' Pressing the box's first button dismisses it, so the modal call returns and
                  ' the form can go on.
                  f.Controls.OfType(Of Button)().First().PerformClick()
                End If
              Next
            End Sub
          timer.Start()
          ' Main blocks until the application closes. Only then is the timer disposed.
          Global.GesLab.Net.My.MyApplication.Main({"7", "Mario", "dbGesLab"})
          timer.Dispose()
        End Sub)
      t.SetApartmentState(ApartmentState.STA)
      t.IsBackground = True
      t.Start()
      ' Join waits at most one minute, so a form that never closes fails the test instead of
      ' hanging it. IsBackground keeps a stuck thread from holding the process open.
      Assert.True(t.Join(TimeSpan.FromMinutes(1)), "il gestore posta non si è chiuso; messaggi: " & String.Join(" | ", messaggi))

      ' The data folder is new, so the first message received is read back as 1.eml.
      Dim eml As String = File.ReadAllText(Path.Combine(dati, "mail", "1.eml"))
      Assert.Contains("X-Envelope-To: <mario.rossi@example.it>", eml)
      Assert.Contains("Subject: Referto", eml)
      Assert.Contains("filename=referto.txt", eml)
      ' The attachment is checked in the mail in Base64: the ASCII bytes of its text, encoded.
      Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("referto di prova")), eml)
      ' la registrazione in dbEmail.mdb (OleDb, non implementato da Mono) fallisce dopo l'invio: un solo messaggio
      Assert.Single(messaggi)
    Finally
      ' The working directory is restored before the data folder is deleted, so that folder is no
      ' longer the process's current directory.
      Environment.CurrentDirectory = cartella
      File.Delete(conf)
      ' After Kill, the test waits up to 5 seconds for the process to exit, so it releases the
      ' data folder before Directory.Delete.
      server.Kill()
      server.WaitForExit(5000)
      Directory.Delete(dati, True)
    End Try
  End Sub

  <Fact>
  Public Sub Email_SenzaConfigurazioneMittenteVuoto_AvvisaELaFinestraResta()
    Dim dati As String = Path.Combine(Path.GetTempPath(), "posta_" & Guid.NewGuid.ToString("N"))
    Directory.CreateDirectory(Path.Combine(dati, "Temp"))
    ' Deleting ConfEmail.Ini leaves the sender without configuration, which is the case under
    ' test.
    File.Delete(Path.Combine(Application.StartupPath, "ConfEmail.Ini"))
    Dim cartella As String = Environment.CurrentDirectory
    Dim messaggi As New List(Of String)
    Try
      ' The recipient file has no name and no attachment, only an address and a subject.
      File.WriteAllText(Path.Combine(dati, "Temp", "7_FileEmail.txt"), $"EMAILDESTINATARIO=mario.rossi@example.it{vbCrLf}OGGETTO=Referto{vbCrLf}")
      Environment.CurrentDirectory = dati

      Dim premuto As Boolean
      Dim t As New Thread(
        Sub()
          Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
          AddHandler timer.Tick,
            Sub()
              For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not f.Visible Then Continue For
                ' The first tick presses Send. Later ticks close the window, but only once a
                ' message has been collected, so Main can return.
                If TypeOf f Is frmEmail Then
                  Dim email As frmEmail = CType(f, frmEmail)
                  If Not premuto Then
                    premuto = True
                    email.BeginInvoke(New MethodInvoker(AddressOf email.SendMessage.PerformClick))
                  ElseIf messaggi.Count > 0 Then
                    email.BeginInvoke(New MethodInvoker(AddressOf email.CloseButton.PerformClick))
                  End If
                ElseIf f.GetType().Name = "MessageBoxForm" Then
                  Dim testo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                  messaggi.Add(CStr(testo.GetValue(f)))
                  f.Controls.OfType(Of Button)().First().PerformClick()
                Else
                  messaggi.Add(f.GetType().Name)
                  f.Close()
                End If
              Next
            End Sub
          timer.Start()
          Global.GesLab.Net.My.MyApplication.Main({"7", "Mario", "dbGesLab"})
          timer.Dispose()
        End Sub)
      t.SetApartmentState(ApartmentState.STA)
      t.IsBackground = True
      t.Start()
      Assert.True(t.Join(TimeSpan.FromMinutes(1)), "il gestore posta non si è chiuso; messaggi: " & String.Join(" | ", messaggi))

      ' il mittente vuoto è un indirizzo non valido: un avviso, nessun errore non gestito
      Assert.Single(messaggi)
      Assert.StartsWith("Indirizzo email non valido", messaggi(0))
    Finally
      Environment.CurrentDirectory = cartella
      Directory.Delete(dati, True)
    End Try
  End Sub
End Class
