Imports GesLab.Net
Imports Microsoft.Win32

''' <summary>
''' Le voci del ribbon della finestra principale (frmInizio.5.vb): maschere figlie a istanza unica,
''' archivi sulla griglia generica, nuovo accesso, temi, verifica aggiornamenti, chiusura.
''' </summary>
Partial Public Class ScreensTests

  <Fact>
  Public Sub Ribbon_VoceDiMaschera_UnaSolaIstanzaFigliaEContatoreCheTornaAllaChiusura()
    Esegui(
      Sub(inizio)
        Dim aperte As Integer = m_ChildFormNumber
        Avvio.PremiPulsante(inizio, "Anagrafica Utenti")
        Avvio.PremiPulsante(inizio, "Anagrafica Utenti")
        Dim utenti As XfrmUtenti = Application.OpenForms.OfType(Of XfrmUtenti)().Single()
        Assert.Same(inizio, utenti.MdiParent)
        Assert.Equal(aperte + 1, m_ChildFormNumber)
        utenti.Close()
        Assert.Equal(aperte, m_ChildFormNumber)
        Avvio.PremiPulsante(inizio, "Agenda ")
        Dim agenda As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType().FullName = "LabAgenda.frmAgenda")
        Assert.Same(inizio, agenda.MdiParent)
        agenda.Close()
      End Sub)
  End Sub

  <Fact>
  Public Sub Ribbon_ArchivioSenzaMaschera_ApreLaGrigliaSullaTabella()
    Esegui(
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Pazienti")
        Assert.Equal("Bianchi Anna", RigaGriglia(1))
        Assert.Equal("BNCNNA80A41F839X", RigaGriglia(2))
        Avvio.PremiPulsante(inizio, "Comuni/ASL")
        Assert.Equal("0", RigaGriglia(0))
      End Sub)
  End Sub

  <Fact>
  Public Sub Ribbon_Login_RientraConUnAltroUtenteESullaSuaStruttura()
    srv.Esegui("Delete From Utenti Where Utente='Mario'")
    srv.Esegui("Insert Into Utenti(Utente,Password,IdStruttura,IdMedico,TipoUtente) Values('Mario','pw',1,1,2)")
    Dim avvio = New Avvio({"Admin", "admin"}, {"Mario", "pw"})
    avvio.AzionePrincipale =
      Sub(inizio)
        Avvio.PremiPulsante(inizio, "Anagrafica Utenti")
        Avvio.PremiPulsante(inizio, "Login")
        Assert.Empty(Application.OpenForms.OfType(Of XfrmUtenti)())
        Assert.Equal("Mario", inizio.stsUtente.Text)
        Assert.Equal("Centro Prova", inizio.stsAzienda.Text)
        Assert.Equal(1, CInt(Utente.IdMedico))
      End Sub
    avvio.Esegui()
  End Sub

  <Fact>
  Public Sub Ribbon_TemiAggiornamentoEChiudiProcedura()
    Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "geslab_agg_" & Guid.NewGuid.ToString("N"))
    IO.Directory.CreateDirectory(cartella)
    IO.File.WriteAllText(IO.Path.Combine(cartella, "Versione.txt"), "9.9.0.0")
    Dim indirizzo As String = HttpDownload
    Try
      Esegui(
        Sub(inizio)
          DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("Office 2019 Colorful")
          Avvio.PremiPulsante(inizio, "Salva Impostazioni")
          Assert.Equal("Office 2019 Colorful", Registry.GetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", ""))
          Avvio.PremiPulsante(inizio, "Ripristina Impostazioni Iniziali")
          Assert.Equal(SkinDefault, DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)
          Assert.Equal(SkinDefault, Registry.GetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "Skin", ""))
          HttpDownload = New Uri(cartella & "/").AbsoluteUri
          Avvio.PremiPulsante(inizio, "Aggiornamento Procedura")
          Dim avviso As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Aggiornamento Procedura")
          Assert.Contains("9.9.0.0", avviso.Controls.OfType(Of Label)().Single().Text)
          avviso.Close()
          Avvio.PremiPulsante(inizio, "Chiudi Procedura")
          Assert.True(inizio.IsDisposed)
        End Sub)
    Finally
      HttpDownload = indirizzo
      IO.Directory.Delete(cartella, True)
    End Try
  End Sub

End Class
