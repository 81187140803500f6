Imports System.IO
Imports Bridator.Framework.Base.Pres_FileDialog

''' <summary>
''' Each test method gets a fresh instance, so each one works in its own temporary root, with its
''' own folder tree and logon file, and Dispose removes that root afterwards.
''' </summary>
Public Class PresFileDiaTests
  Implements IDisposable

  ''' <summary>
  ''' The GUID suffix keeps separate runs from sharing a directory.
  ''' </summary>
  Private ReadOnly _strRoot As String = Path.Combine(Path.GetTempPath(), "fw005_" & Guid.NewGuid.ToString("N"))

  Public Sub New()
    ' Le finestre personalizzate leggono l'unita' dati della postazione remota da
    ' <LocalApplicationData>/Quatelor/ItalMenuLogon.xml (sotto Mono: $XDG_DATA_HOME).
    Dim strXdg As String = Path.Combine(_strRoot, "xdg")
    Directory.CreateDirectory(Path.Combine(strXdg, "Quatelor"))
    Environment.SetEnvironmentVariable("XDG_DATA_HOME", strXdg)
    ' A fallback user name is set only when the environment has none, so an existing value is left
    ' as it is.
    If Environment.GetEnvironmentVariable("USERNAME") Is Nothing Then Environment.SetEnvironmentVariable("USERNAME", "studio.mario")
    ' The logon file points the data drive at a Dati folder under the root, which the tests never
    ' create.
    File.WriteAllText(Path.Combine(strXdg, "Quatelor", "ItalMenuLogon.xml"), "<logon><logicaldrivedati>" & Path.Combine(_strRoot, "Dati") & "</logicaldrivedati></logon>")
    Dim objAzzera As New TsPlusUtility()
    ' The tree Documenti\Fatture holds two files with different extensions. The open-file filter
    ' must keep lettera.txt and drop conto.xml, and the zip test expects exactly these two
    ' entries.
    Directory.CreateDirectory(Path.Combine(_strRoot, "Documenti", "Fatture"))
    File.WriteAllText(Path.Combine(_strRoot, "Documenti", "lettera.txt"), "testo")
    File.WriteAllText(Path.Combine(_strRoot, "Documenti", "conto.xml"), "<a/>")
  End Sub

  ''' <summary>
  ''' The recursive delete also removes the xdg folder and any archives written by the zip test.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    Directory.Delete(_strRoot, True)
  End Sub

  ''' <summary>
  ''' Find with True searches nested containers too. Indexing (0) throws when no control has that
  ''' name, so a renamed control fails here instead of on a null.
  ''' </summary>
  Friend Shared Function Ctl(Of T As Control)(ByVal frm As Form, ByVal strNome As String) As T
    Return CType(frm.Controls.Find(strNome, True)(0), T)
  End Function

  ''' <summary>
  ''' The parent is expanded before its children are read. First throws InvalidOperationException
  ''' when no child carries the given text.
  ''' </summary>
  Private Shared Function _Nodo(ByVal objPadre As TreeNode, ByVal strTesto As String) As TreeNode
    objPadre.Expand()
    Return objPadre.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = strTesto)
  End Function

  <Fact>
  Public Sub CartellaPersonalizzata_ScegliLaCartellaEConferma()
    ' Risposta is created before ShowDialog so that its timer fires inside the modal loop. Both
    ' resources are disposed when the Using block ends.
    Using dlg As New BridatorFolderBrowserDialog(True, _strRoot), objRisp As New Risposta(DialogResult.OK)
      dlg.Description = "Cartella delle fatture"
      ' Setting Azione takes the place of Risposta's own button press, so the lambda must close
      ' the dialog itself, here through btnConferma.
      objRisp.Azione = Sub(f)
                         Dim tvw As TreeView = Ctl(Of TreeView)(f, "tvwFolders")
                         ' The path starts at the first top node and goes through Documenti to
                         ' Fatture. The SelectedPath assertion shows that this maps to the root's
                         ' Documenti\Fatture.
                         tvw.SelectedNode = _Nodo(_Nodo(tvw.Nodes(0), "Documenti"), "Fatture")
                         Ctl(Of Button)(f, "btnConferma").PerformClick()
                       End Sub
      Assert.Equal(DialogResult.OK, dlg.ShowDialog())
      ' Risposta gathers every non-empty control text, so the Description is found only if the
      ' dialog shows it in a control.
      Assert.Contains("Cartella delle fatture", objRisp.Testi)
      Assert.Equal(Path.Combine(_strRoot, "Documenti", "Fatture"), dlg.SelectedPath)
    End Using
    Using dlg As New BridatorFolderBrowserDialog(True, _strRoot), objRisp As New Risposta(DialogResult.Cancel)
      objRisp.Azione = Sub(f) Ctl(Of Button)(f, "btnCancella").PerformClick()
      ' After Cancel, SelectedPath stays empty even though the same root was given.
      Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
      Assert.Equal("", dlg.SelectedPath)
    End Using
  End Sub

  <Fact>
  Public Sub ApriFilePersonalizzato_ElencaIlFiltroERestituisceIlFile()
    Using dlg As New BridatorOpenFileDialog(True, _strRoot), objRisp As New Risposta(DialogResult.OK)
      ' Filter pairs read as description|pattern. The listing must keep lettera.txt and leave out
      ' conto.xml, so the *.txt pair is the one in effect.
      dlg.Filter = "Testo|*.txt|Tutti|*.*"
      ' The list is filled inside the timer callback while the dialog is open, and is only read
      ' after ShowDialog returns.
      Dim colElenco As New List(Of String)
      objRisp.Azione = Sub(f)
                         Dim tvw As TreeView = Ctl(Of TreeView)(f, "tvwFolders")
                         tvw.SelectedNode = _Nodo(tvw.Nodes(0), "Documenti")
                         For Each itm As ListViewItem In Ctl(Of ListView)(f, "lvwExplorer").Items
                           colElenco.Add(itm.Text)
                         Next
                         ' Only a bare name is typed. FileName below shows that it is joined to
                         ' the folder selected in the tree.
                         Ctl(Of TextBox)(f, "txtFileName").Text = "lettera.txt"
                         Ctl(Of Button)(f, "btnOK").PerformClick()
                       End Sub
      Assert.Equal(DialogResult.OK, dlg.ShowDialog())
      Assert.Contains("lettera.txt", colElenco)
      Assert.DoesNotContain("conto.xml", colElenco)
      Assert.Equal(Path.Combine(_strRoot, "Documenti", "lettera.txt"), dlg.FileName)
      ' Reading "testo" back through OpenFile shows that the stream opens the file written in the
      ' constructor.
      Using sr As New StreamReader(dlg.OpenFile)
        Assert.Equal("testo", sr.ReadToEnd)
      End Using
    End Using
  End Sub

  <Fact>
  Public Sub SalvaFilePersonalizzato_AggiungeLEstensione()
    Using dlg As New BridatorSaveFileDialog(True, _strRoot), objRisp As New Risposta(DialogResult.OK)
      dlg.Filter = "Xml|*.xml"
      dlg.DefaultExt = "xml"
      ' With AddExtension set and DefaultExt "xml", the name "nuova" typed without an extension
      ' becomes Fatture\nuova.xml.
      dlg.AddExtension = True
      objRisp.Azione = Sub(f)
                         Dim tvw As TreeView = Ctl(Of TreeView)(f, "tvwFolders")
                         tvw.SelectedNode = _Nodo(_Nodo(tvw.Nodes(0), "Documenti"), "Fatture")
                         Ctl(Of TextBox)(f, "txtFileName").Text = "nuova"
                         Ctl(Of Button)(f, "btnOK").PerformClick()
                       End Sub
      Assert.Equal(DialogResult.OK, dlg.ShowDialog())
      Assert.Equal(Path.Combine(_strRoot, "Documenti", "Fatture", "nuova.xml"), dlg.FileName)
    End Using
  End Sub

  <Fact>
  Public Sub Explorer_SiApreSulleCartelleDellUnita()
    ' Cancel is only the fallback result: the Azione closes the form directly with f.Close.
    Using dlg As New BridatorExporer(_strRoot), objRisp As New Risposta(DialogResult.Cancel)
      Dim colCartelle As New List(Of String)
      objRisp.Azione = Sub(f)
                         ' The one-element array just names the tvwFoldersSaas tree. Only the
                         ' children of its first node are collected.
                         For Each tvw As TreeView In {Ctl(Of TreeView)(f, "tvwFoldersSaas")}
                           For Each n As TreeNode In tvw.Nodes(0).Nodes
                             colCartelle.Add(n.Text)
                           Next
                         Next
                         f.Close()
                       End Sub
      dlg.ShowDialog()
      Assert.Contains("Documenti", colCartelle)
    End Using
  End Sub

  <Fact>
  Public Sub Zip_ComprimeCartelleEFileConLaFinestraDiAvanzamento()
    Dim objZip As New clsGestZip
    Dim colIndirizzi As New Microsoft.VisualBasic.Collection
    colIndirizzi.Add(Path.Combine(_strRoot, "Documenti"))
    Dim strZip As String = Path.Combine(_strRoot, "archivio.zip")
    Assert.True(objZip.NewZip(strZip, colIndirizzi))
    Assert.Equal(strZip, objZip.FileNameZip)
    ' ContenutoZip with False lists the entry names. Sorting makes the check independent of
    ' archive order. Only the two files appear, not the empty Fatture folder.
    Dim colVoci As ArrayList = New Bridator.Framework.Base.Serv_Utility.GestZip().ContenutoZip(strZip, False)
    Assert.Equal(New String() {"conto.xml", "lettera.txt"}, colVoci.Cast(Of String).OrderBy(Function(v) v).ToArray)
    ' Un secondo archivio con lo stesso nome prende il suffisso (2).
    Assert.True(objZip.NewZip(strZip, colIndirizzi))
    ' The first archivio.zip already exists, so the second call writes archivio(2).zip and
    ' FileNameZip reports the new name.
    Assert.Equal(Path.Combine(_strRoot, "archivio(2).zip"), objZip.FileNameZip)
  End Sub

End Class
