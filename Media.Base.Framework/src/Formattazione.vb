''' <summary>
'''   Classe per la formattazione del contenuto delle colonne
''' </summary>
Public Class Formattazione

#Region "Enumerazioni"
  ''' <summary>
  ''' Chooses the conversion in Formatta. Generico_2D is handled exactly like CampoDecimal, and the
  ''' members take consecutive values starting from 0.
  ''' </summary>
  Public Enum TipoFor
    CampoDate = 0
    CampoHourMinute
    CampoHourMinuteSecond
    CampoSingle
    CampoLong
    CampoInteger
    CampoDouble
    CampoDecimal
    CampoText
    Generico_2D
  End Enum
#End Region

#Region "Dichiarazioni Private"

  Private Shared ReadOnly mClassName As String = System.Reflection.MethodBase.GetCurrentMethod().ReflectedType.Name

#End Region

#Region "Metodi"
  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      Formatta
  '    DESCRIZIONE :      Formatta il dato in base ad un formato specificato TipoFor
  ' --------------------------------------------------------------------------------------------------------

  Public Shared Function Formatta(ByVal valore As String, ByVal formato As TipoFor, Optional ByVal simbolo As String = "", Optional ByVal decimali As Short = 0) As String
    'Controllo null
    If (ControlloValorizzazioneStringa.IsNullOrTrimEmpty(valore)) Then Return valore
    ' Each case parses valore with the current culture and rewrites it. Nothing here catches
    ' errors, so text that fails to parse throws FormatException to the caller.
    Select Case formato
      Case TipoFor.CampoDate
        ' In a custom format, "/" and ":" are replaced by the culture's date and time separators,
        ' so the output follows the machine's settings.
        Return Date.Parse(valore).ToString("dd/MM/yyyy")

      Case TipoFor.CampoHourMinute
        Return Date.Parse(valore).ToString("HH:mm")

      Case TipoFor.CampoHourMinuteSecond
        Return Date.Parse(valore).ToString("HH:mm:ss")

      ' simbolo and decimali are ignored here, and the result always has two decimals.
      Case TipoFor.CampoSingle
        Return Single.Parse(valore).ToString("0.00")

      Case TipoFor.CampoLong
        ' The symbol and every "." are removed before parsing, then the symbol comes back as a
        ' literal prefix with no space. For example, valore "€1.234" with simbolo "€" parses as
        ' 1234 and is printed as € followed by 1234 grouped with the culture's separator.
        Return Long.Parse(EliminaSimboloValuta(valore, simbolo)).ToString(simbolo & "#,##0")

      Case TipoFor.CampoInteger
        Return Integer.Parse(EliminaSimboloValuta(valore, simbolo)).ToString(simbolo & "#,##0")

      Case TipoFor.CampoDouble
        valore = EliminaSimboloValuta(valore, simbolo)
        If (decimali > 0) Then
          valore = Double.Parse(valore).ToString("#,##0." & Stringhe.DuplicaCarattere(decimali, "0"c))
        Else
          valore = Double.Parse(valore).ToString("#,##0")
        End If
        ' Unlike the Long and Integer cases, the symbol is added with a space, after formatting.
        If (simbolo.Length > 0) Then valore = simbolo & " " & valore
        Return valore

      Case TipoFor.CampoDecimal, TipoFor.Generico_2D
        valore = EliminaSimboloValuta(valore, simbolo)
        If (decimali > 0) Then
          valore = Decimal.Parse(valore).ToString("#,##0." & Stringhe.DuplicaCarattere(decimali, "0"c))
        Else
          valore = Decimal.Parse(valore).ToString("#,##0")
        End If
        If (simbolo.Length > 0) Then valore = simbolo & " " & valore
        Return valore

      Case Else
        Return valore
    End Select
  End Function

  ''' <summary>
  ''' Produces a fixed-width, zero-padded number that uses "." as the decimal separator. Trace with
  ''' width 8, valore "1.234,5" and decimali 2: "1234,5", then "1234,500", cut to "1234,50", padded
  ''' to "01234,50", and finally "01234.50". With rimuoviSimbolodecimali the comma is dropped first,
  ''' and the result is "00123450".
  ''' </summary>
  Public Shared Function FormattaWithZeri(ByVal numeroCaratteri As Short, ByVal valore As String, Optional ByVal decimali As Short = 0, Optional ByVal rimuoviSimbolodecimali As Boolean = False) As String
    'Controllo null
    If (ControlloValorizzazioneStringa.IsNullOrTrimEmpty(valore)) Then valore = "0"
    'Rimuovo eventuale formattazione es: 1.000 -> 1000
    valore = EliminaPuntiMigliaia(valore)

    'Controllo presenza svirgolatura
    Dim i As Integer = valore.IndexOf(",")
    'Carattere da riempire
    If (i > 0) Then
      ' Appending decimali zeros before cutting at the comma position + decimali + 1 both pads
      ' short fractions and truncates long ones without rounding: "3,14159" with 2 gives "3,14".
      If (decimali > 0) Then
        valore &= New String("0"c, decimali)
        valore = valore.Substring(0, i + decimali + 1)
      Else
        valore = valore.Substring(0, i)
      End If
    Else
      If (decimali > 0) Then
        ' Whole numbers get a comma and decimali zeros, so "42" with 2 becomes "42,00".
        valore = valore & "," & New String("0"c, decimali)
      End If
    End If

    'Rimuovo il separatore decimale
    If (rimuoviSimbolodecimali) Then
      valore = valore.Replace(",", "")
    End If
    ' When the number is too wide, its fractional part and separator are dropped first: width 5
    ' turns "1234,50" into "1234", which is later padded to "01234".
    If (valore.Length > numeroCaratteri And decimali > 0) Then
      If (Not rimuoviSimbolodecimali) Then valore = valore.Substring(0, valore.Length - decimali - 1) _
      Else valore = valore.Substring(0, valore.Length - decimali)
    End If
    'Riempimento stringa con 0
    If (valore.Length > numeroCaratteri) Then
      ' If it is still too wide, the value is replaced by zeros that keep the separator layout.
      ' This needs numeroCaratteri of at least decimali + 1, or New String receives a negative
      ' count.
      If (decimali > 0 And Not rimuoviSimbolodecimali) Then
        valore = New String("0"c, numeroCaratteri - decimali - 1S) & "." & New String("0"c, decimali)
      Else
        valore = New String("0"c, numeroCaratteri)
      End If
    Else
      Dim s As String = ""
      ' A minus sign is moved in front of the padding, so "-42" at width 5 becomes "-0042". The
      ' sign is taken to be the first character.
      If (valore.Contains("-")) Then
        s = "-"
        valore = valore.Substring(1)
      End If
      valore = s & New String("0"c, numeroCaratteri - s.Length - valore.Length) & valore
    End If
    valore = ReplaceVirgolaDecimali(valore)

    Return valore
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      EliminaPuntiMigliaia
  '    DESCRIZIONE :      Elimina eventuali punti che separano le migliaia della stringa specificata
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function EliminaPuntiMigliaia(ByVal valore As String) As String
    ' Removes every ".", so input must use the comma as its decimal separator: "12.5" becomes
    ' "125".
    If (valore.Contains(".")) Then valore = valore.Replace(".", "")
    Return valore
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      EliminaSimboloValuta
  '    DESCRIZIONE :      Elimina il simbolo della valuta dalla stringa specificata
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function EliminaSimboloValuta(ByVal valore As String, Optional ByVal simbolo As String = "") As String
    ' Every occurrence of simbolo is removed, then the thousands dots.
    If (simbolo.Length <> 0) Then
      If (valore.Contains(simbolo)) Then
        valore = valore.Replace(simbolo, "")
      End If
    End If
    Return EliminaPuntiMigliaia(valore)
  End Function


  Public Shared Function ReplaceVirgolaDecimali(ByVal valore As String) As String
    ' Turns every comma into a dot.
    If valore.Contains(",") Then valore = valore.Replace(",", ".")
    Return valore
  End Function
#End Region

End Class
