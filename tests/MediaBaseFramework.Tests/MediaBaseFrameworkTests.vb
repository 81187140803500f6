Imports System.IO
Imports System.Xml
Imports Media.Base.Framework

Public Class MediaBaseFrameworkTests

  ''' <summary>
  ''' ValQ renders each value as SQL literal text according to the Tipo_Campo given. An embedded
  ''' apostrophe is doubled inside the quotes. DBNull becomes an empty quoted string.
  ''' </summary>
  <Fact>
  Public Sub ValQ_QuotaTestiNumeriDateEBooleani()
    Assert.Equal("'L''Aquila'", FunzioniSQL.ValQ("L'Aquila", FunzioniSQL.Tipo_Campo.Stringa))
    Assert.Equal("''", FunzioniSQL.ValQ(DBNull.Value, FunzioniSQL.Tipo_Campo.Stringa))
    ' For Numero the comma decimal separator is turned into a dot: "12,50" becomes '12.50'.
    Assert.Equal("'12.50'", FunzioniSQL.ValQ("12,50", FunzioniSQL.Tipo_Campo.Numero))
    ' A date is written as eight digits, year then month then day. The test expects the 1800-01-01
    ' date to come back as an unquoted NULL.
    Assert.Equal("'20240305'", FunzioniSQL.ValQ(New Date(2024, 3, 5), FunzioniSQL.Tipo_Campo.Data))
    Assert.Equal("NULL", FunzioniSQL.ValQ(New Date(1800, 1, 1), FunzioniSQL.Tipo_Campo.Data))
    ' True is written as the quoted digit 1.
    Assert.Equal("'1'", FunzioniSQL.ValQ(True, FunzioniSQL.Tipo_Campo.Booleano))
  End Sub

  <Fact>
  Public Sub ValQ_OraLettaDaUnaColonnaTime()
    ' A TimeSpan is accepted for Ora and written as hh:mm:ss in quotes, e.g. 8h30m becomes
    ' '08:30:00'.
    Assert.Equal("'08:30:00'", FunzioniSQL.ValQ(New TimeSpan(8, 30, 0), FunzioniSQL.Tipo_Campo.Ora))
  End Sub

  <Fact>
  Public Sub SqlDataFindBetween_UsaSoloLeDateValide()
    ' With both dates the column is compared as eight-digit text with BETWEEN. With only a start
    ' date a >= test is used. With neither date only IS NOT NULL remains. Nothing passed for a
    ' Date is its default value, and the function treats that as missing.
    Assert.Equal("(CONVERT(CHAR(8),D,112) BETWEEN '20240101' AND '20240131')",
                 FunzioniSQL.SqlDataFindBetween("D", New Date(2024, 1, 1), New Date(2024, 1, 31)))
    Assert.Equal("CONVERT(CHAR(8),D,112)>='20240101'", FunzioniSQL.SqlDataFindBetween("D", New Date(2024, 1, 1), Nothing))
    Assert.Equal("D IS NOT NULL", FunzioniSQL.SqlDataFindBetween("D", Nothing, Nothing))
  End Sub

  <Fact>
  Public Sub Formatta_DecimaliEZeri()
    ' it-IT fixes the thousands and decimal separators the expected strings rely on. The Finally
    ' block restores the thread's culture so later tests on the same thread are not affected.
    Dim it = Globalization.CultureInfo.GetCultureInfo("it-IT")
    Dim old = Threading.Thread.CurrentThread.CurrentCulture
    Threading.Thread.CurrentThread.CurrentCulture = it
    Try
      ' "1234,5" with two decimals and a currency symbol gives "€ 1.234,50". An empty input gives
      ' an empty string rather than a zero.
      Assert.Equal("€ 1.234,50", Formattazione.Formatta("1234,5", Formattazione.TipoFor.CampoDecimal, "€", 2))
      Assert.Equal("", Formattazione.Formatta("", Formattazione.TipoFor.CampoDecimal))
      ' The width counts every character. "12,5" becomes 12.50 (5 characters), padded to 7 as
      ' "0012.50". With the final flag True the separator is dropped, so width 6 gives "001250".
      ' For "-42" the sign stays in front of the zeros.
      Assert.Equal("0012.50", Formattazione.FormattaWithZeri(7, "12,5", 2))
      Assert.Equal("001250", Formattazione.FormattaWithZeri(6, "12,5", 2, True))
      Assert.Equal("-0042", Formattazione.FormattaWithZeri(5, "-42"))
    Finally
      Threading.Thread.CurrentThread.CurrentCulture = old
    End Try
  End Sub

  <Fact>
  Public Sub Formatta_InteroELungoZero()
    ' Zero stays "0" for both integer and long formats instead of turning blank.
    Assert.Equal("0", Formattazione.Formatta("0", Formattazione.TipoFor.CampoInteger))
    Assert.Equal("0", Formattazione.Formatta("0", Formattazione.TipoFor.CampoLong))
  End Sub

  <Fact>
  Public Sub GestoreFiles_ControlliEPercorsi()
    ' A blank path counts as empty. A GUID-named path under the temp folder does not exist. An
    ' empty config name is rejected as a parameter error.
    Assert.Throws(Of EccezionePercorsoVuoto)(Sub() GestoreFiles.ControlloPercorsoVuoto("  "))
    Assert.Throws(Of EccezioneFileNonTrovato)(Sub() GestoreFiles.ControlloEsistenzaFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)))
    Assert.Throws(Of EccezioneParametroNonValido)(Sub() GestoreFiles.CreaNomeFileConfig(""))
    ' StripFileName keeps the trailing separator, and StripPathName keeps only the name.
    Assert.Equal("C:\Dati\", GestoreFiles.StripFileName("C:\Dati\file.txt"))
    Assert.Equal("file.txt", GestoreFiles.StripPathName("C:\Dati\file.txt"))
    Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
    ' ControlloEsistenzaCartella creates the missing folder, which the next assert checks.
    GestoreFiles.ControlloEsistenzaCartella(dir)
    Assert.True(Directory.Exists(dir))
  End Sub

  <Fact>
  Public Sub Crittografia_FileConnessioneScrittoERiletto()
    ' The six values are written to the connection file and read back by key. A key that was not
    ' written yields "".
    Crittografia.SerializeConnString("srv", "utente", "pwd", "srv2", "utente2", "pwd2")
    Assert.Equal("srv", Crittografia.DeserializeConnString("Server"))
    Assert.Equal("pwd2", Crittografia.DeserializeConnString("PasswordII"))
    Assert.Equal("", Crittografia.DeserializeConnString("Altro"))
    ' The Base64 encryption must change the text and decrypt back with the same key.
    Dim enc = Crittografia.Encrypt64("testo segreto", "chiave")
    Assert.NotEqual("testo segreto", enc)
    Assert.Equal("testo segreto", Crittografia.Decrypt64(enc, "chiave"))
  End Sub

  <Fact>
  Public Sub CodiceFiscale_ControlloEDataDiNascita()
    ' Check validates the code passed to it, not the one given to the constructor. Lower case is
    ' accepted, and a wrong final character is rejected. The birth fields come from the
    ' constructor's code: two-digit year 80, month 1, day 1.
    Dim cf As New CodiceFiscale("VRDLGU80A41H501U")
    Assert.True(cf.Check("rssmra85t10a562s"))
    Assert.False(cf.Check("RSSMRA85T10A562T"))
    Assert.Equal(80, cf.EstraiAnnoNascita2())
    Assert.Equal(1, cf.EstraiMeseNascita())
    Assert.Equal(1, cf.EstraiGiornoNascita())
    ' The two VAT numbers differ only in the last digit, so only the check digit decides the
    ' result.
    Assert.True(cf.Verifica_PartitaIva("01234567897"))
    Assert.False(cf.Verifica_PartitaIva("01234567890"))
  End Sub

End Class
