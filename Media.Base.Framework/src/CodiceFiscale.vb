''' <summary>
'''   Controllo del codice fiscale e della partita IVA; estrazione della data di nascita dal codice fiscale
''' </summary>
Public Class CodiceFiscale

  Private Const Mesi As String = "ABCDEHLMPRST"
  ' cifre sostituite da lettere nei codici omocodici
  Private Const Omocodia As String = "LMNPQRSTUV"
  ' valori dei caratteri in posizione dispari (0-9 poi A-Z)
  Private Shared ReadOnly ValoriDispari() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

  Private mCodice As String = ""

  Public Sub New()
  End Sub

  Public Sub New(ByVal codice As String)
    mCodice = If(codice, "").Trim.ToUpper
  End Sub

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      Check
  '    DESCRIZIONE :      True se il codice fiscale ha forma e carattere di controllo corretti
  ' --------------------------------------------------------------------------------------------------------
  Public Function Check(ByVal codice As String) As Boolean
    codice = If(codice, "").Trim.ToUpper
    If Not System.Text.RegularExpressions.Regex.IsMatch(codice, "^[A-Z]{6}[0-9LMNPQRSTUV]{2}[ABCDEHLMPRST][0-9LMNPQRSTUV]{2}[A-Z][0-9LMNPQRSTUV]{3}[A-Z]$") Then Return False
    Dim somma As Integer = 0
    For i As Integer = 0 To 14
      Dim c As Char = codice(i)
      Dim indice As Integer = If(Char.IsDigit(c), AscW(c) - AscW("0"c), AscW(c) - AscW("A"c))
      If i Mod 2 = 0 Then
        somma += ValoriDispari(indice)
      Else
        somma += indice
      End If
    Next
    Return codice(15) = ChrW(AscW("A"c) + somma Mod 26)
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      Verifica_PartitaIva
  '    DESCRIZIONE :      True se la partita IVA ha 11 cifre e cifra di controllo corretta
  ' --------------------------------------------------------------------------------------------------------
  Public Function Verifica_PartitaIva(ByVal piva As String) As Boolean
    piva = If(piva, "").Trim
    If Not System.Text.RegularExpressions.Regex.IsMatch(piva, "^[0-9]{11}$") Then Return False
    Dim somma As Integer = 0
    For i As Integer = 0 To 9
      Dim cifra As Integer = AscW(piva(i)) - AscW("0"c)
      If i Mod 2 = 1 Then
        cifra *= 2
        If cifra > 9 Then cifra -= 9
      End If
      somma += cifra
    Next
    Return (10 - somma Mod 10) Mod 10 = AscW(piva(10)) - AscW("0"c)
  End Function

  ' anno di nascita a due cifre
  Public Function EstraiAnnoNascita2() As Integer
    Return CInt(Cifre(mCodice.Substring(6, 2)))
  End Function

  Public Function EstraiMeseNascita() As Integer
    Return Mesi.IndexOf(mCodice(8)) + 1
  End Function

  ' per le donne il giorno è aumentato di 40
  Public Function EstraiGiornoNascita() As Integer
    Dim giorno As Integer = CInt(Cifre(mCodice.Substring(9, 2)))
    Return If(giorno > 40, giorno - 40, giorno)
  End Function

  Private Shared Function Cifre(ByVal testo As String) As String
    Dim risultato As String = ""
    For Each c As Char In testo
      risultato &= If(Char.IsDigit(c), c, ChrW(AscW("0"c) + Omocodia.IndexOf(c)))
    Next
    Return risultato
  End Function

End Class
