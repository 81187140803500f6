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

  Public ReadOnly Radice As String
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
    Dim objListener As New TcpListener(IPAddress.Loopback, 0)
    objListener.Start()
    Porta = CType(objListener.LocalEndpoint, IPEndPoint).Port
    objListener.Stop()

    Lavoro = Path.Combine(Path.GetTempPath(), "B2BTests_" & Guid.NewGuid().ToString("N"))
    CartellaExe = Path.Combine(Lavoro, "exe")
    Directory.CreateDirectory(CartellaExe)
    For Each strFile As String In Directory.GetFiles(Path.Combine(Radice, "001_RALNELIAB2BLibraryServiziPresB2B", "src", "bin", "Release", "net48"))
      File.Copy(strFile, Path.Combine(CartellaExe, Path.GetFileName(strFile)))
    Next
    Dim strConfig As String = Path.Combine(CartellaExe, NOME_EXE & ".config")
    File.WriteAllText(strConfig, File.ReadAllText(strConfig).Replace("127.0.0.1:8731", "127.0.0.1:" & Porta))

    Fattura = Path.Combine(Radice, "tests", "RALNELIAB2BLibrary.Tests", "Data", "IT01234567897_00001.xml")
    Dati = Path.Combine(Lavoro, "data")
    Directory.CreateDirectory(Path.Combine(Dati, "hub", "inbox"))
    File.Copy(Fattura, Path.Combine(Dati, "hub", "inbox", "IT01234567897_00001.xml"))
    File.WriteAllText(Path.Combine(Dati, "hub", "inbox", "IT01234567897_00009.xml"), "non xml")
    Directory.CreateDirectory(Path.Combine(Lavoro, "tmp"))

    Dim objInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port {1} --data ""{2}""", Path.Combine(Radice, "stubs", "Services", "bin", "Release", "net10.0", "ServicesStub.dll"), Porta, Dati))
    objInfo.UseShellExecute = False
    objInfo.RedirectStandardOutput = True
    _servizi = Process.Start(objInfo)
    _servizi.BeginOutputReadLine()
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
    Dim strIn As String = Path.Combine(Lavoro, "in.json")
    Dim strOut As String = Path.Combine(Lavoro, "out.json")
    File.WriteAllText(strIn, strJson)
    If File.Exists(strOut) Then File.Delete(strOut)
    Dim lstArgomenti As New List(Of String) From {"/" & strMetodo, "/" & strIn, "/" & strOut}
    lstArgomenti.AddRange(astrAltri.Select(Function(s) "/" & s))
    EseguiArgomenti(lstArgomenti.ToArray())
    If Not File.Exists(strOut) Then Return Nothing
    Return JObject.Parse(File.ReadAllText(strOut))
  End Function

  Public Sub EseguiArgomenti(ParamArray astrArgomenti() As String)
    Dim objInfo As New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(CartellaExe, NOME_EXE)}.Concat(astrArgomenti).Select(Function(s) """" & s & """")))
    objInfo.UseShellExecute = False
    objInfo.EnvironmentVariables("TMPDIR") = Path.Combine(Lavoro, "tmp")
    objInfo.EnvironmentVariables("MONO_IOMAP") = "all"
    objInfo.WorkingDirectory = Lavoro
    Using objProcesso As Process = Process.Start(objInfo)
      If Not objProcesso.WaitForExit(120000) Then
        objProcesso.Kill()
        Throw New TimeoutException(String.Join(" ", astrArgomenti))
      End If
    End Using
  End Sub

  ''' <summary>
  ''' Esegue Main del programma nel processo dei test (per le finestre che aspettano l'utente): la
  ''' configurazione va accanto ai test. Alla prima finestra visibile chiama azione, poi la chiude.
  ''' </summary>
  Public Function EseguiNelProcesso(azione As Func(Of Form, Object), ParamArray astrArgomenti() As String) As Object
    File.Copy(Path.Combine(CartellaExe, NOME_EXE & ".config"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, NOME_EXE & ".config"), True)
    Dim objMain As Reflection.MethodInfo = Reflection.Assembly.LoadFrom(Path.Combine(CartellaExe, NOME_EXE)).EntryPoint
    Dim objThread As New Threading.Thread(Sub() objMain.Invoke(Nothing, New Object() {astrArgomenti}))
    objThread.SetApartmentState(Threading.ApartmentState.STA)
    objThread.Start()
    Dim objForm As Form = Nothing
    Dim dtmFine As Date = Now.AddSeconds(60)
    Do While objForm Is Nothing AndAlso objThread.IsAlive AndAlso Now < dtmFine
      Threading.Thread.Sleep(200)
      objForm = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible)
    Loop
    Dim objRisultato As Object = Nothing
    If objForm IsNot Nothing Then
      objRisultato = objForm.Invoke(Function() azione(objForm))
      objForm.Invoke(Sub() objForm.Close())
    End If
    If Not objThread.Join(30000) Then Throw New TimeoutException(String.Join(" ", astrArgomenti))
    Return objRisultato
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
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
