Imports System.IO
Imports Bridator.Framework.Base.Pres_Utility
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Persistenza

''' <summary>
''' Forms and helpers are driven directly or through Risposta, which answers modal boxes from a
''' timer.
''' </summary>
Public Class PresUtilityTests

  ''' <summary>Controllo della form per nome (i controlli del designer sono Friend).</summary>
  Friend Shared Function Ctl(Of T As Control)(ByVal frm As Form, ByVal strNome As String) As T
    Return CType(frm.Controls.Find(strNome, True)(0), T)
  End Function

  ''' <summary>
  ''' Each test reloads the message catalog into the global DbConfig, because Messaggi texts come
  ''' from it.
  ''' </summary>
  Public Sub New()
    Dim objCfg As New DbConfig
    Dim dsMsg As New dsS520Messaggi
    Call New LoadMessaggiDesing().ReadMessaggi(dsMsg)
    objCfg.Messaggi = dsMsg
    DbConfig.LoadDbSetting(objCfg)
  End Sub

  <Fact>
  Public Sub Messaggi_MostraIlTestoDelCatalogoERestituisceLaRisposta()
    Messaggi.Caption = "Prova"
    ' Messaggio blocks until its box is closed, so Risposta must be running first to press No.
    Using objRisp As New Risposta(DialogResult.No)
      Assert.Equal(DialogResult.No, Messaggi.Messaggio(ServMessaggi.UtentiAttPrg, MessageBoxButtons.YesNo, "Contabilita'"))
      ' The catalog text gets the argument "Contabilita'" in place of its placeholder, and its two
      ' sentences are joined by NewLine.
      Assert.Contains("Ci sono altri utenti che stanno usando Contabilita'." & ControlChars.NewLine & "Chiudere il programma sulle altre postazioni e riprovare.", objRisp.Testi)
    End Using
    Using objRisp As New Risposta(DialogResult.OK)
      ' Without a buttons argument the box answers OK, and the file name fills the placeholder.
      Assert.Equal(DialogResult.OK, Messaggi.Messaggio(ServMessaggi.FileNotFound, "a.txt"))
      Assert.Contains("File a.txt non trovato.", objRisp.Testi)
    End Using
  End Sub

  <Fact>
  Public Sub FrmInfo_MostraLeInformazioniECreaLoZip()
    Dim strZip As String = Path.Combine(Path.GetTempPath(), "LogErrori.zip")
    ' The fixed archive path is cleared beforehand, so its existence after the click can only come
    ' from btnZip.
    If File.Exists(strZip) Then File.Delete(strZip)
    Using frm As New FrmInfo(False)
      frm.Show()
      ' DoEvents runs the pending messages from Show, so the form's controls are filled before
      ' they are read.
      Application.DoEvents()
      Assert.Contains("Computer: " & Environment.MachineName, Ctl(Of TextBox)(frm, "txtSystemInfo").Text)
      Assert.False(Ctl(Of Button)(frm, "btnHotWeb").Visible)
      Ctl(Of Button)(frm, "btnZip").PerformClick()
      Assert.True(File.Exists(strZip))
      ' The archive holds only Info.log, written in the temp folder.
      Assert.Equal(New String() {"Info.log"}, New Bridator.Framework.Base.Serv_Utility.GestZip().ContenutoZip(strZip, False).Cast(Of String).ToArray)
      Ctl(Of Button)(frm, "btnCopia").PerformClick()
      ' The log is read with the default encoding and must contain the whole text shown in
      ' txtSystemInfo.
      Assert.Contains(Ctl(Of TextBox)(frm, "txtSystemInfo").Text, File.ReadAllText(Path.Combine(Path.GetTempPath(), "Info.log"), Text.Encoding.Default))
      Ctl(Of Button)(frm, "btnChiudi").PerformClick()
      ' btnChiudi leaves the form hidden but not disposed; the Using block disposes it.
      Assert.False(frm.Visible)
    End Using
  End Sub

  <Fact>
  Public Sub SplashScreen_MostraTitoloEMessaggio()
    Using frm As New SplashScreen("Avvio", "Caricamento archivi")
      frm.Show()
      Application.DoEvents()
      Assert.True(frm.Visible)
      Assert.Equal("Avvio", Ctl(Of Label)(frm, "lblTitolo").Text)
      Assert.Equal("Caricamento archivi", Ctl(Of Label)(frm, "lblMessaggio").Text)
      Assert.Equal(FormBorderStyle.None, frm.FormBorderStyle)
    End Using
  End Sub

  <Fact>
  Public Sub Combo_DatasetDeiValoriPerLaComboBox()
    Dim colValori As New Dictionary(Of String, String) From {{"M", "Maschio"}, {"F", "Femmina"}}
    Dim ds As dsS002ValoriCombo = CType(GestioneCombo.GetDsCombo("SESSO", colValori), dsS002ValoriCombo)
    Using frm As New Form, cbo As New ComboBox
      frm.Controls.Add(cbo)
      cbo.DataSource = ds.S002ValoriCombo
      cbo.DisplayMember = "S002_Descrizione"
      cbo.ValueMember = "PK_Codice"
      ' The form is shown so the ComboBox binds; setting SelectedValue "F" then selects the row
      ' whose description is Femmina.
      frm.Show()
      cbo.SelectedValue = "F"
      Assert.Equal("Femmina", cbo.Text)
      ' F is the second dictionary entry and gets order 1, which fits numbering in insertion order
      ' from zero.
      Assert.Equal(1, ds.S002ValoriCombo.FindByKey("SESSO", "F").S002_Ordinamento)
    End Using
  End Sub

  <Fact>
  Public Sub ScrollBars_SpostanoLAreaDelPannello()
    Using frm As New Form With {.Size = New Drawing.Size(200, 200)}, pnl As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
      pnl.Controls.Add(New Label With {.Location = New Drawing.Point(0, 0), .Size = New Drawing.Size(2000, 2000)})
      frm.Controls.Add(pnl)
      frm.Show()
      ' Traced values: code 277 with 1 moves the vertical position to -24, and with 3 a further
      ' 240 to -264. Code 276 with 1 moves the horizontal position to -10 and leaves the vertical
      ' one alone. Code 8 changes nothing.
      GestioneScrollBars.ScrollChange(pnl, 277, 1)
      Assert.Equal(-24, pnl.AutoScrollPosition.Y)
      GestioneScrollBars.ScrollChange(pnl, 277, 3)
      Assert.Equal(-264, pnl.AutoScrollPosition.Y)
      GestioneScrollBars.ScrollChange(pnl, 276, 1)
      Assert.Equal(-10, pnl.AutoScrollPosition.X)
      Assert.Equal(-264, pnl.AutoScrollPosition.Y)
      GestioneScrollBars.ScrollChange(pnl, 8, 1)
      Assert.Equal(-264, pnl.AutoScrollPosition.Y)
      ' SetScrollInitPosition brings both axes back to the origin.
      GestioneScrollBars.SetScrollInitPosition(pnl)
      Assert.Equal(Drawing.Point.Empty, pnl.AutoScrollPosition)
    End Using
  End Sub

  <Fact>
  Public Sub Databinding_PosizioneSaltaLeRigheCancellate()
    Dim ds As New dsS520Messaggi
    ds.S520Messaggi.Rows.Add("A", 0, 0, 0, "a")
    ds.S520Messaggi.Rows.Add("B", 0, 0, 0, "b")
    ds.S520Messaggi.Rows.Add("C", 0, 0, 0, "c")
    ds.AcceptChanges()
    ds.S520Messaggi.FindByKey("B").Delete()
    Using frm As New Form
      ' The default view hides the deleted row B, so position 1 is row C. GetBindingPosition
      ' returns 2, the index of C in the table's Rows.
      frm.BindingContext(ds, "S520Messaggi").Position = 1
      Assert.Equal(2, BridatorDatabinding.GetBindingPosition(frm, ds, "S520Messaggi"))
    End Using
  End Sub

  <Fact>
  Public Sub CreateProcess_AvviaIlProgrammaConGliArgomenti()
    Dim strOut As String = Path.Combine(Path.GetTempPath(), "fw006_" & Guid.NewGuid.ToString("N") & ".txt")
    ' ExitCode is read right after construction, which only works if the last True argument makes
    ' the constructor wait for the process to exit.
    Dim objProc As New CreateProcess("/bin/sh", Nothing, False, False, "-c ""echo avviato > " & strOut & """", ProcessWindowStyle.Normal, True)
    Assert.Equal(0, objProc.Process.ExitCode)
    Assert.Equal("avviato", File.ReadAllText(strOut).Trim)
    File.Delete(strOut)
    ' A program that does not exist must make the constructor throw, whatever the exception type.
    Assert.ThrowsAny(Of Exception)(Sub()
                                     Dim objErr As New CreateProcess("/non/esiste.exe", Nothing, False, False, "", ProcessWindowStyle.Normal, True)
                                   End Sub)
  End Sub

  <Fact>
  Public Sub Guida_SenzaFileDeiRichiami_ApreIlManualeDallIndice()
    ' Senza CHM.Xml la guida lo dice e apre il manuale senza pagina; il lanciatore scrive i suoi argomenti.
    Dim strRadice As String = Path.Combine(Path.GetTempPath(), "fw006_" & Guid.NewGuid.ToString("N"))
    Dim strProc As String = strRadice & "\EVOL-STD\PROVA"
    Directory.CreateDirectory(strProc & "\Manuale")
    File.WriteAllText(strProc & "\Manuale\Index.htm", "<html/>")
    Directory.CreateDirectory(strRadice & "\EVOL-STD\MelrotroMenu")
    Dim strLancio As String = strRadice & "/EVOL-STD/MelrotroMenu/Bridator.MelrotroMenu.Base.Pres_Sheet.exe"
    ' The fake launcher is a shell script that writes the arguments it receives to argomenti.txt,
    ' so the call made by ShowHelp can be checked.
    File.WriteAllText(strLancio, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & strRadice & "/argomenti.txt""" & vbLf)
    ' Without the execute bit the script could not be started as the launcher.
    Process.Start("chmod", "+x """ & strLancio & """").WaitForExit()
    Try
      Using objRisp As New Risposta(DialogResult.OK)
        GestioneChm.ShowHelp(strProc, GestioneChm.TipoHtm.Manuale)
        Assert.Contains("File di configurazione della guida (CHM.Xml) non trovato.", objRisp.Testi)
      End Using
      Dim strArgomenti As String = Path.Combine(strRadice, "argomenti.txt")
      ' The launcher runs on its own, so the file is polled for up to 50 times 100 ms, until it
      ' holds the "False" argument.
      For intAttesa As Integer = 1 To 50
        If File.Exists(strArgomenti) AndAlso File.ReadAllText(strArgomenti).Contains("False") Then Exit For
        Threading.Thread.Sleep(100)
      Next
      ' The last three arguments must be the manual's Index.htm, False and 1.
      Assert.EndsWith("Index.htm False 1", File.ReadAllText(strArgomenti).Trim)
    Finally
      Directory.Delete(strRadice, True)
    End Try
  End Sub

  <Fact>
  Public Sub AppDomain_EsegueUnMetodoInUnNuovoDominioConLaConfigurazione()
    Dim strBase As String = AppDomain.CurrentDomain.BaseDirectory
    Dim strCfg As String = Path.Combine(Path.GetTempPath(), "fw006_" & Guid.NewGuid.ToString("N") & ".config")
    ' The configuration for the new domain defines only an empty PrefNameSpace.
    File.WriteAllText(strCfg, "<configuration><appSettings><add key=""PrefNameSpace"" value=""""/></appSettings></configuration>")
    Try
      ' Esegui of Bersaglio runs with argument "ciao" in a new domain, based at this directory and
      ' using the temporary configuration.
      Dim objRet As Object = New GestioneAppDomain().InvokeMethodIntoAppDomain(strBase, strCfg,
        GetType(Bersaglio).Assembly.Location, GetType(Bersaglio).FullName, "Esegui", "ciao")
      Dim astrRet() As String = CType(objRet, String())
      Assert.NotEqual(AppDomain.CurrentDomain.FriendlyName, astrRet(0))
      Assert.Equal("ciao", astrRet(1))
      ' The catalog text comes back with its placeholder unfilled, which shows that the new domain
      ' can read the message catalog.
      Assert.Equal("File [#1] non trovato.", astrRet(2))
    Finally
      File.Delete(strCfg)
    End Try
  End Sub

End Class

''' <summary>Programma eseguito dentro il nuovo AppDomain.</summary>
Public Class Bersaglio
  ''' <summary>
  ''' Returns the name of the running domain, the argument unchanged and the FileNotFound catalog
  ''' text, so the caller can check all three from outside.
  ''' </summary>
  Public Function Esegui(ByVal strArg As String) As String()
    Dim objCfg As DbConfig = DbConfig.ReadDbSetting
    Return New String() {AppDomain.CurrentDomain.FriendlyName, strArg, CStr(objCfg.FoundRowMessagio(ServMessaggi.FileNotFound)("S520_Text"))}
  End Function
End Class
