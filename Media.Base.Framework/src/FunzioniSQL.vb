Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
'''   Classe di supporto all'applicazione.
'''   Contiene le funzioni inerenti al database.
''' </summary>
Public Class FunzioniSQL

#Region "Enumerazioni"
  ''' <summary>
  ''' Testo and Numerico share the values of Stringa and Numero, so ValQ treats them the same way.
  ''' </summary>
  Public Enum Tipo_Campo As Short
    Stringa = 0
    Numero = 1
    Data = 2
    Ora = 3
    Booleano = 4
    DataLeggi = 5
    Testo = Stringa
    Numerico = Numero
  End Enum
#End Region

#Region "Costruttore"
#End Region

  ''' <summary>
  ''' True for Nothing and for DBNull.Value, the value data readers return for SQL NULL. Anything
  ''' else, including an empty string, gives False.
  ''' </summary>
  Public Shared Function IsCampoNullo(ByVal dato As Object) As Boolean
    If dato Is Nothing Then Return True
    Dim oDataBaseNull As DBNull = TryCast(dato, DBNull)
    If oDataBaseNull Is Nothing Then
      Return False
    Else
      Return True
    End If
  End Function

  ''' <summary>
  ''' Accepts values that Date.Parse can read from their text under the current culture and whose
  ''' year, taken through CDate, is 1900 or later. Date.MinValue therefore counts as invalid, and
  ''' the SQL helpers turn it into NULL.
  ''' </summary>
  Public Shared Function IsDataValida(ByVal Data As Object) As Boolean
    Dim Data1 As Date = Nothing
    If Not IsCampoNullo(Data) Then
      Try
        Data1 = Date.Parse(Data.ToString())
      Catch ex As FormatException
        Return False
      Catch ex As Exception
        Return False
      End Try
      If CDate(Data).Year < 1900 Then
        Return False
      End If
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Works like IsDataValida but without the year limit, so "14:30" is accepted.
  ''' </summary>
  Public Shared Function IsOraValida(ByVal Data As Object) As Boolean
    Dim Dataora As Date = Nothing
    If Not IsCampoNullo(Data) Then
      Try
        Dataora = Date.Parse(Data.ToString())
        Return True
      Catch ex As FormatException
        Return False
      Catch ex As Exception
        Return False
      End Try
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Quotes text as an SQL literal and doubles embedded quotes: l'auto becomes 'l''auto'.
  ''' </summary>
  Public Shared Function SqlFindString(ByVal stringa As String) As String
    If stringa Is Nothing OrElse stringa = String.Empty Then Return "''"
    Return "'" & stringa.Replace("'", "''") & "'"
  End Function

  ''' <summary>
  ''' Maps the field values 1 to n onto the items of stringa: "'A','B'" gives (CASE f WHEN 1 THEN
  ''' 'A' WHEN 2 THEN 'B' ELSE '' END). Items are inserted verbatim, so they must already be SQL
  ''' literals.
  ''' </summary>
  Public Shared Function SqlChoose(ByVal field As String, ByVal stringa As String, Optional ByVal delim As Char = ",") As String
    Dim vst() As String = stringa.Split(delim)
    Dim strIn As String = "("
    For i As Integer = 0 To vst.Length - 1
      If i = 0 Then strIn &= "CASE " & field
      strIn &= " WHEN " & (i + 1).ToString & " THEN " & vst(i).ToString
    Next i
    strIn &= " ELSE '' END)"
    Return strIn
  End Function

  ''' <summary>
  ''' All three parts are inserted verbatim, so they must already be valid SQL.
  ''' </summary>
  Public Shared Function SqlCondizione(ByVal expr As String, ByVal truepart As String, ByVal falsepart As String) As String
    Return "(CASE WHEN (" & expr & ") THEN " & truepart & " ELSE " & falsepart & " END)"
  End Function

  ''' <summary>
  ''' CONVERT style 112 gives yyyymmdd text, so comparing it with the yyyyMMdd literal compares
  ''' whole days and ignores the time. An invalid date gives IS NULL for "=" and IS NOT NULL for any
  ''' other operator.
  ''' </summary>
  Public Shared Function SqlReadData(ByVal field As String, ByVal operatore As String, ByVal data As Object) As String
    If Not IsDataValida(data) Then
      If operatore = "=" Then
        Return field & " IS NULL"
      Else
        Return field & " IS NOT NULL"
      End If
    Else
      Return "CONVERT(CHAR(8)," & field & ",112)" & operatore & "'" & CType(data, Date).ToString("yyyyMMdd") & "'"
    End If
  End Function

  ''' <summary>
  ''' Two valid bounds give an inclusive BETWEEN, one valid bound becomes &gt;= or &lt;=, and with
  ''' neither the filter only excludes NULLs.
  ''' </summary>
  Public Shared Function SqlDataFindBetween(ByVal Field As String, ByVal dataDal As Object, ByVal dataAl As Object) As String
    Dim Dada As Date
    Dim Data1 As Date
    If IsDataValida(dataDal) AndAlso IsDataValida(dataAl) Then
      Dada = CType(dataDal, Date)
      Data1 = CType(dataAl, Date)
      Return "(CONVERT(CHAR(8)," & Field & ",112) BETWEEN '" & Dada.ToString("yyyyMMdd") & "' AND '" & Data1.ToString("yyyyMMdd") & "')"
    ElseIf IsDataValida(dataDal) Then
      Return SqlReadData(Field, ">=", dataDal)
    ElseIf IsDataValida(dataAl) Then
      Return SqlReadData(Field, "<=", dataAl)
    Else
      Return Field & " IS NOT NULL"
    End If
  End Function

  ''' <summary>
  ''' Checks one fixed date against a range held in two columns, each cut to yyyymmdd text.
  ''' </summary>
  Public Shared Function SqlFindBetween(ByVal data As Date, ByVal fieldDal As String, ByVal fieldAl As String) As String
    Return "(" & ValQ(data, Tipo_Campo.DataLeggi) & " BETWEEN CONVERT(CHAR(8)," & fieldDal & ",112) AND CONVERT(CHAR(8)," & fieldAl & ",112))"
  End Function

  ''' <summary>
  ''' Turns a value into SQL literal text according to Tipo. Empty or invalid input gives '0', NULL,
  ''' IS NULL or '', depending on the kind.
  ''' </summary>
  Public Shared Function ValQ(ByVal value As Object, Optional ByVal Tipo As Tipo_Campo = Tipo_Campo.Stringa) As String
    Select Case Tipo
      Case Tipo_Campo.Numero
        If IsCampoNullo(value) OrElse value.ToString() = String.Empty Then Return "'0'"
        ' Commas become dots, so 3,5 becomes '3.5'.
        Return "'" & value.ToString().Replace(",", ".").Replace("'", "''") & "'"
      Case Tipo_Campo.Data
        If Not IsDataValida(value) Then Return "NULL"
        Return "'" & CType(value, Date).ToString("yyyyMMdd") & "'"
      Case Tipo_Campo.DataLeggi
        ' Gives IS NULL rather than NULL so that the result reads as a condition after a field
        ' name.
        If Not IsDataValida(value) Then Return "IS NULL"
        Return "'" & CType(value, Date).ToString("yyyyMMdd") & "'"
      Case Tipo_Campo.Ora
        If Not IsOraValida(value) Then Return "NULL"
        ' The escaped colons stay literal whatever the culture's time separator is.
        Return "'" & If(TypeOf value Is Date, CType(value, Date), Date.Parse(value.ToString())).ToString("HH\:mm\:ss") & "'"
      Case Tipo_Campo.Booleano
        ' CBool throws for text it can't convert.
        If IsCampoNullo(value) OrElse CBool(value) = False Then Return "'0'"
        Return "'1'"
      Case Else
        If IsCampoNullo(value) OrElse value.ToString() = String.Empty Then Return "''"
        Return "'" & value.ToString().Replace("'", "''") & "'"
    End Select
  End Function

End Class
