''' <summary>
''' Programma installato, come lo descrive la Gestione Utenti.
''' </summary>
<Serializable()>
Public Class Program
    ''' <summary>
    ''' Backing field for CompletePath; the setter keeps it empty or ending with the directory
    ''' separator.
    ''' </summary>
    Private _strCompletePath As String = ""

    ''' <summary>
    ''' String properties start as empty strings, so a new instance reads "" from them rather than
    ''' Nothing unless a caller assigns Nothing.
    ''' </summary>
    Public Property ArchiveDrive As String = ""
    Public Property CatLenght As Integer
    ''' <summary>Percorso senza unita' disco, sempre con il separatore finale se valorizzato.</summary>
    Public Property CompletePath() As String
        Get
            Return _strCompletePath
        End Get
        Set(ByVal Value As String)
            ' For example, "Dati\Fiscali" is stored as "Dati\Fiscali\" on Windows, while "Dati\"
            ' is kept as it is; Nothing also skips the append, because VB string comparison treats
            ' it as empty.
            If Value <> String.Empty AndAlso (Not Value.EndsWith(IO.Path.DirectorySeparatorChar)) Then Value &= IO.Path.DirectorySeparatorChar
            _strCompletePath = Value
        End Set
    End Property
    Public Property CreateAppDomain As Boolean
    Public Property DbPrefix As String = ""
    Public Property Drive As String = ""
    Public Property External As Boolean
    Public Property FamilyID As Integer
    Public Property FileName As String = ""
    Public Property ID As Integer
    Public Property Icon16x16 As String = ""
    Public Property Icon24x24 As String = ""
    Public Property Key As String = ""
    Public Property LastError As String = ""
    Public Property LongRel As String = ""
    Public Property Name As String = ""
    Public Property NetProcedure As Boolean
    Public Property Old As Boolean
    Public Property Order As Integer
    Public Property Parameters As String = ""
    ''' <summary>
    ''' Inside this class this property hides System.IO.Path, so the CompletePath setter must write
    ''' IO.Path in full.
    ''' </summary>
    Public Property Path As String = ""
    Public Property PathRoot As Boolean
    Public Property PermEnabled As Boolean
    Public Property Rel As String = ""
    Public Property SectionID As Integer
    Public Property Show As Boolean
    Public Property SystemDb As String = ""
    Public Property Title As String = ""
    Public Property XmlFile As String = ""
    Public Property Year As String = ""
End Class
