Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>
''' Copia il programma 001 (bin/Release/net48) in una cartella temporanea con la configurazione di
''' esempio rivolta a una porta libera, avvia il sostituto dei servizi (stubs/Services) su quella
''' porta con una cartella dati che riceve una fattura e un file non XML, ed esegue i /Metodi.
''' </summary>
Public Class ServiziFixture
  Implements IDisposable

  ''' <summary>
  ''' The repository root is found by walking up from the test output folder until GesLab.sln
  ''' appears.
  ''' </summary>
  Public ReadOnly Radice As String
  ''' <summary>
  ''' Per-fixture temp folder. It holds exe (the program copy), data (the services folder), tmp, and
  ''' the in.json and out.json files shared by every call.
  ''' </summary>
  Public ReadOnly Lavoro As String
  Public ReadOnly CartellaExe As String
  Public ReadOnly Dati As String
  Public ReadOnly Porta As Integer
  Public ReadOnly Fattura As String
  Private ReadOnly _servizi As Process

  Public Const NOME_EXE As String = "RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe"

  Public Sub New()
    Radice = AppDomain.CurrentDomain.BaseDirectory
    Do Until File.Exists(Path.Combine(Radice, "GesLab.sln"))
      Radice = Path.GetDirectoryName(Radice.TrimEnd(Path.DirectorySeparatorChar))
    Loop
    ' Binding port 0 on loopback lets the system pick a free port. It is read and released before
    ' the services process binds it.
    Dim objListener As New TcpListener(IPAddress.Loopback, 0)
    objListener.Start()
    Porta = CType(objListener.LocalEndpoint, IPEndPoint).Port
    objListener.Stop()

    Lavoro = Path.Combine(Path.GetTempPath(), "B2BTests_" & Guid.NewGuid().ToString("N"))
    CartellaExe = Path.Combine(Lavoro, "exe")
    Directory.CreateDirectory(CartellaExe)
    For Each strFile As String In Directory.GetFiles(Path.Combine(Radice, "RALNELIA.B2B.Library.Servizi.Pres_B2BInterop", "src", "bin", "Release", "net48"))
      File.Copy(strFile, Path.Combine(CartellaExe, Path.GetFileName(strFile)))
    Next
    Dim strConfig As String = Path.Combine(CartellaExe, NOME_EXE & ".config")
    File.WriteAllText(strConfig, File.ReadAllText(strConfig).Replace("127.0.0.1:8731", "127.0.0.1:" & Porta))

    ' Fattura points at the sample in the source tree. The inbox gets a copy plus a non-XML file,
    ' which ListErrors later reports.
    Fattura = Path.Combine(Radice, "tests", "RALNELIAB2BLibrary.Tests", "Data", "IT01234567897_00001.xml")
    Dati = Path.Combine(Lavoro, "data")
    Directory.CreateDirectory(Path.Combine(Dati, "hub", "inbox"))
    File.Copy(Fattura, Path.Combine(Dati, "hub", "inbox", "IT01234567897_00001.xml"))
    File.WriteAllText(Path.Combine(Dati, "hub", "inbox", "IT01234567897_00009.xml"), "non xml")
    Directory.CreateDirectory(Path.Combine(Lavoro, "tmp"))

    ' Output is redirected and read asynchronously, so the pipe is drained while the process runs.
    Dim objInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port {1} --data ""{2}""", Path.Combine(Radice, "stubs", "Services", "bin", "Release", "net10.0", "ServicesStub.dll"), Porta, Dati))
    objInfo.UseShellExecute = False
    objInfo.RedirectStandardOutput = True
    _servizi = Process.Start(objInfo)
    _servizi.BeginOutputReadLine()
    ' Readiness is a TCP connect retried every 200 ms. The first success leaves the loop, and
    ' after 30 s the last SocketException is rethrown.
    Dim dtmFine As Date = Now.AddSeconds(30)
    Do
      Try
        Using objClient As New TcpClient("127.0.0.1", Porta)
          Exit Do
        End Using
      Catch ex As SocketException
        If Now > dtmFine Then Throw
        Threading.Thread.Sleep(200)
      End Try
    Loop
  End Sub

  ''' <summary>Esegue il programma con /Metodo /FileIn /FileOut e gli altri argomenti; Nothing se non scrive la risposta.</summary>
  Public Function Esegui(strMetodo As String, strJson As String, ParamArray astrAltri() As String) As JObject
    ' Deleting out.json before the run means a Nothing result shows this run wrote no response.
    Dim strIn As String = Path.Combine(Lavoro, "in.json")
    Dim strOut As String = Path.Combine(Lavoro, "out.json")
    File.WriteAllText(strIn, strJson)
    If File.Exists(strOut) Then File.Delete(strOut)
    ' Every argument gets a leading "/". The order is method, input file, output file, then the
    ' extras such as user and password.
    Dim lstArgomenti As New List(Of String) From {"/" & strMetodo, "/" & strIn, "/" & strOut}
    lstArgomenti.AddRange(astrAltri.Select(Function(s) "/" & s))
    EseguiArgomenti(lstArgomenti.ToArray())
    If Not File.Exists(strOut) Then Return Nothing
    Return JObject.Parse(File.ReadAllText(strOut))
  End Function

  ''' <summary>Esegue il programma con gli argomenti dati e ne rende il codice di uscita.</summary>
  Public Function EseguiArgomenti(ParamArray astrArgomenti() As String) As Integer
    ' The exe runs under mono with each argument wrapped in quotes. TMPDIR points temp files into
    ' the work folder. MONO_IOMAP=all lets mono map Windows-style paths and letter case.
    Dim objInfo As New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(CartellaExe, NOME_EXE)}.Concat(astrArgomenti).Select(Function(s) """" & s & """")))
    objInfo.UseShellExecute = False
    objInfo.EnvironmentVariables("TMPDIR") = Path.Combine(Lavoro, "tmp")
    objInfo.EnvironmentVariables("MONO_IOMAP") = "all"
    objInfo.WorkingDirectory = Lavoro
    Using objProcesso As Process = Process.Start(objInfo)
      ' After 120 s the process is killed and a TimeoutException naming the arguments is thrown.
      If Not objProcesso.WaitForExit(120000) Then
        objProcesso.Kill()
        Throw New TimeoutException(String.Join(" ", astrArgomenti))
      End If
      Return objProcesso.ExitCode
    End Using
  End Function

  ''' <summary>
  ''' Esegue Main del programma nel processo dei test (per le finestre che aspettano l'utente): la
  ''' configurazione va accanto ai test. Alla prima finestra visibile chiama azione, poi la chiude.
  ''' </summary>
  Public Function EseguiNelProcesso(azione As Func(Of Form, Object), ParamArray astrArgomenti() As String) As Object
    ' In-process runs read the config of the test AppDomain, so the rewritten config is copied
    ' beside the test assembly and overwritten on each call.
    File.Copy(Path.Combine(CartellaExe, NOME_EXE & ".config"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, NOME_EXE & ".config"), True)
    Dim objMain As Reflection.MethodInfo = Reflection.Assembly.LoadFrom(Path.Combine(CartellaExe, NOME_EXE)).EntryPoint
    ' Main receives the argument array as its single parameter. The thread must be STA for Windows
    ' Forms.
    Dim objThread As New Threading.Thread(Sub() objMain.Invoke(Nothing, New Object() {astrArgomenti}))
    objThread.SetApartmentState(Threading.ApartmentState.STA)
    objThread.Start()
    Dim objForm As Form = Nothing
    Dim dtmFine As Date = Now.AddSeconds(60)
    ' Polls every 200 ms for up to 60 s. It stops early if the thread ends without showing a form,
    ' and then the result is Nothing.
    Do While objForm Is Nothing AndAlso objThread.IsAlive AndAlso Now < dtmFine
      Threading.Thread.Sleep(200)
      objForm = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible)
    Loop
    Dim objRisultato As Object = Nothing
    If objForm IsNot Nothing Then
      ' Both the action and Close are marshalled to the form's thread. Closing lets Main return,
      ' so Join can finish within 30 s.
      objRisultato = objForm.Invoke(Function() azione(objForm))
      objForm.Invoke(Sub() objForm.Close())
    End If
    If Not objThread.Join(30000) Then Throw New TimeoutException(String.Join(" ", astrArgomenti))
    Return objRisultato
  End Function

  ''' <summary>
  ''' Set only when Installa created the EVOL-STD folder itself, so Dispose deletes only a folder
  ''' this fixture made.
  ''' </summary>
  Private _strInstallazione As String

  ''' <summary>
  ''' Installa le procedure dove /SD_GetCredential le cerca (radice dell'unità dell'exe + EVOL-STD): drvArc.ini,
  ''' ServerConfig.Ini, il registro della Gestione Utenti con ITALMENU e ANAGRAFICA, la configurazione del menu e,
  ''' nella cartella dell'anagrafica, il sostituto di Doap_Anagrafica con il framework e le credenziali B2B
  ''' (soggetto, utente, password) nel suo Application.config.
  ''' </summary>
  Public Sub Installa(ParamArray aastrSoggetti()() As String)
    ' The folder sits at the root of the exe folder's drive; under Unix that is "/", giving
    ' "/EVOL-STD".
    Dim strEvol As String = Path.Combine(Path.GetPathRoot(CartellaExe), "EVOL-STD")
    If Not Directory.Exists(strEvol) Then _strInstallazione = strEvol
    Dim strAna As String = Path.Combine(strEvol, "ANAGRAFICA")
    Directory.CreateDirectory(Path.Combine(strEvol, "UTENTI"))
    Directory.CreateDirectory(Path.Combine(strEvol, "ITALMENU"))
    Directory.CreateDirectory(strAna)
    ' I primi due caratteri di un percorso fanno da unità: "/E" + "VOL-STD/".
    File.WriteAllText(Path.Combine(strEvol, "drvArc.ini"), "[Drive]" & vbCrLf & "ArchiviUNC=" & strEvol.Substring(0, 2) & vbCrLf)
    File.WriteAllText(Path.Combine(strEvol, "ServerConfig.Ini"), "[Instance]" & vbCrLf & "Name=0" & vbCrLf & "[0]" & vbCrLf & "MachineName=127.0.0.1" & vbCrLf)
    ' Saved as XML under the .mdb name. Each Programmi element lists every field, and fields not
    ' set in the Select stay empty.
    Dim xProgrammi As New XElement("GestioneUtenti")
    For Each astr() As String In {({"1", "ITALMENU"}), ({"2", "ANAGRAFICA"})}
      Dim x As New XElement("Programmi")
      For Each strCampo As String In "ID,Key,Year,Name,Title,Path,CompletePath,Drive,ArchiveDrive,DatiDrive,DbPrefix,FileName,NetProcedure,CreateAppDomain,SystemDb,XmlFile,SectionID,Order,External,PathRoot,Old,Show,FamilyID,Icon16x16,Icon24x24,Parameters,CatLenght,LongRel,Rel,PermEnabled,KeyDrive".Split(","c)
        Dim strValore As String = ""
        Select Case strCampo
          ' ID and Order take the number, names take the folder name, and both paths add a
          ' trailing "/".
          Case "ID", "Order" : strValore = astr(0)
          Case "Key", "Name", "Title" : strValore = astr(1)
          Case "Path", "CompletePath" : strValore = Path.Combine(strEvol, astr(1)) & "/"
          Case "NetProcedure", "CreateAppDomain", "Show", "PermEnabled" : strValore = "true"
          Case "External", "PathRoot", "Old" : strValore = "false"
          Case "SectionID", "FamilyID", "CatLenght" : strValore = "0"
        End Select
        x.Add(New XElement(strCampo, strValore))
      Next
      xProgrammi.Add(x)
    Next
    xProgrammi.Save(Path.Combine(strEvol, "UTENTI", "GestioneUtenti.mdb"))
    File.WriteAllText(Path.Combine(strEvol, "ITALMENU", "Bridator.ItalMenu.Base.Pres_ItalMenu.exe.config"),
                      "<configuration><appSettings><add key=""Internal"" value=""True""/></appSettings></configuration>")
    ' All program DLLs go into ANAGRAFICA first, then the Doap_Anagrafica DLL from the stubs build
    ' overwrites its copy.
    For Each strFile As String In Directory.GetFiles(CartellaExe, "*.dll")
      File.Copy(strFile, Path.Combine(strAna, Path.GetFileName(strFile)), True)
    Next
    File.Copy(Path.Combine(Radice, "stubs", "DoapAnagrafica", "bin", "Release", "net48", "Bridator.Anagrafica.Base.Doap_Anagrafica.dll"),
              Path.Combine(strAna, "Bridator.Anagrafica.Base.Doap_Anagrafica.dll"), True)
    Dim xImpostazioni As New XElement("appSettings", New XElement("add", New XAttribute("key", "PrefNameSpace"), New XAttribute("value", "")))
    ' Each triple adds two keys. For example, {"IT01234567897","laboratorio","pw-lab"} gives
    ' B2BUser_IT01234567897=laboratorio and B2BPassword_IT01234567897=pw-lab.
    For Each astr() As String In aastrSoggetti
      xImpostazioni.Add(New XElement("add", New XAttribute("key", "B2BUser_" & astr(0)), New XAttribute("value", astr(1))),
                        New XElement("add", New XAttribute("key", "B2BPassword_" & astr(0)), New XAttribute("value", astr(2))))
    Next
    Call New XElement("configuration", xImpostazioni).Save(Path.Combine(strAna, "Application.config"))
  End Sub

  ''' <summary>
  ''' Each cleanup step has its own Try, so one failure does not skip the rest. The services process
  ''' is killed with up to 5 s to exit, then the copied config and the work folder are removed.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    If _strInstallazione IsNot Nothing Then
      Try
        Directory.Delete(_strInstallazione, True)
      Catch ex As Exception
      End Try
    End If
    Try
      _servizi.Kill()
      _servizi.WaitForExit(5000)
    Catch ex As Exception
    End Try
    Try
      File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, NOME_EXE & ".config"))
      Directory.Delete(Lavoro, True)
    Catch ex As Exception
    End Try
  End Sub
End Class
