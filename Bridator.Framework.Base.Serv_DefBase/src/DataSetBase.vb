''' <summary>
''' DataSet base di tutti i dataset tipizzati: suffisso del nome database, sigla utente,
''' maiuscolo delle stringhe e aggancio per le variazioni delle colonne di riferimento.
''' </summary>
<Serializable()>
Public Class DataSetBase
  Inherits DataSet

  Private _strSuffissoNomeDatabase As String = ""
  Private _strSiglaUtente As String = ""
  Private _bolUcaseString As Boolean = False

  Public Sub New()
    MyBase.New()
  End Sub

  Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
    MyBase.New(info, context)
  End Sub

  ''' <summary>
  ''' Racchiude il nome del database secondo il motore configurato: [NOME] per SQL Server,
  ''' `NOME` per MySql, "NOME" per Postgree. Un nome gia' racchiuso resta com'e'.
  ''' </summary>
  Public Shared Function TrattaNomeDb(ByVal strNomeDb As String) As String
    If String.IsNullOrEmpty(strNomeDb) Then Return strNomeDb
    If strNomeDb.StartsWith("[") OrElse strNomeDb.StartsWith("`") OrElse strNomeDb.StartsWith("""") Then Return strNomeDb
    Select Case DbConfig.ReadDbSetting.TipoSql
      Case DbConfig.enSupportedSql.MySql
        Return "`" & strNomeDb & "`"
      Case DbConfig.enSupportedSql.Postgree
        Return """" & strNomeDb & """"
      Case Else
        Return "[" & strNomeDb & "]"
    End Select
  End Function

  Public Property SuffissoNomeDatabase() As String
    Get
      Return _strSuffissoNomeDatabase
    End Get
    Set(ByVal Value As String)
      _strSuffissoNomeDatabase = Value
    End Set
  End Property

  Public Property SiglaUtente() As String
    Get
      Return _strSiglaUtente
    End Get
    Set(ByVal Value As String)
      _strSiglaUtente = Value
    End Set
  End Property

  Public Property UcaseString() As Boolean
    Get
      Return _bolUcaseString
    End Get
    Set(ByVal Value As Boolean)
      _bolUcaseString = Value
    End Set
  End Property

  ''' <summary>
  ''' Chiamato quando cambia il valore di una colonna di riferimento; i dataset derivati lo
  ''' ridefiniscono per ricalcolare le colonne collegate.
  ''' </summary>
  Public Overridable Sub Column_Changed(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
  End Sub

End Class
